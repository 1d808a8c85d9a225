''' <summary>
''' Takes a text typed twice and, on OK, copies it to the shared pubHeslo with pubHesloOK set to
''' "ANO", but only when both boxes match and the text is longer than three characters; cancel
''' empties pubHeslo and sets "NE".
''' </summary>
Public Class frmHeslo
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        If txtHeslo.Text = txtOvereni.Text Then
            ' Matching entries of three characters or fewer do nothing, and the form stays open
            ' without a message.
            If Len(txtHeslo.Text) > 3 Then
                pubHeslo = txtHeslo.Text
                pubHesloOK = "ANO"
                Me.Close()
            End If
        Else
            MsgBox("Heslo a Ověření se neshodují!", vbExclamation, "Prosím oprav")
            txtHeslo.Text = ""
            txtOvereni.Text = ""
            txtHeslo.Select()
        End If
    End Sub

    Private Sub cmdESC_Click(sender As Object, e As System.EventArgs) Handles cmdESC.Click
        pubHeslo = ""
        pubHesloOK = "NE"
        Me.Close()
    End Sub

    Private Sub frmHeslo_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        txtHeslo.Text = ""
        txtOvereni.Text = ""
        txtHeslo.Select()

    End Sub

End Class
