''' <summary>
''' Single-box variant: OK stores whatever was typed, even an empty text, in pubHeslo with
''' pubHesloOK set to "ANO", with no length or confirmation check; cancel clears pubHeslo and sets
''' "NE".
''' </summary>
Public Class frmHeslo2
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        pubHeslo = txtHeslo.Text
        pubHesloOK = "ANO"
        Me.Close()
    End Sub

    Private Sub cmdESC_Click(sender As Object, e As System.EventArgs) Handles cmdESC.Click
        pubHeslo = ""
        pubHesloOK = "NE"
        Me.Close()
    End Sub

    Private Sub frmHeslo2_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        txtHeslo.Text = ""
        txtHeslo.Select()
    End Sub
End Class
