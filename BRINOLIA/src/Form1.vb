''' <summary>
''' Opens frmLUPA as a modal dialog owned by this form when cmdLUPA is clicked.
''' </summary>
Public Class Form1
    Private Sub cmdLUPA_Click(sender As System.Object, e As System.EventArgs) Handles cmdLUPA.Click
        frmLUPA.ShowDialog(Me)
    End Sub
End Class
