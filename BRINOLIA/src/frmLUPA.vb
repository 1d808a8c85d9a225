''' <summary>
''' On load, copies the text of Form1's TextBig into txtLUPA and puts the caret at the start with
''' nothing selected.
''' </summary>
Public Class frmLUPA

    Private Sub txtLUPA_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLUPA.TextChanged

    End Sub

    Private Sub frmLUPA_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        txtLUPA.Text = Form1.TextBig.Text
        txtLUPA.SelectionStart = 0
        txtLUPA.SelectionLength = 0

    End Sub
End Class
