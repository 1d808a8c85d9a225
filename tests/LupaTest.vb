' The text typed into BRINOLIA's main window shows in the LUPA window opened from it.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class LupaTest
    <Fact>
    Public Sub LupaShowsTheMainWindowText()
        Dim main As BRINOLIA.Form1 = BRINOLIA.My.MyProject.Forms.Form1
        Dim lupa As BRINOLIA.frmLUPA = BRINOLIA.My.MyProject.Forms.frmLUPA
        Dim shown As String = Nothing
        AddHandler lupa.Shown, Sub()
                                   shown = lupa.txtLUPA.Text
                                   lupa.Close()
                               End Sub
        main.Show()
        main.TextBig.Text = "první řádek" & vbCrLf & "druhý řádek"
        main.cmdLUPA.PerformClick()
        main.Close()
        Assert.Equal("první řádek" & vbCrLf & "druhý řádek", shown)
    End Sub
End Class
