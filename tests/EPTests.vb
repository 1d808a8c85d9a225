' Each FUNKCE and its error paths: EP.exe runs as its caller starts it, the settings written,
' its password dialog answered with xdotool as a user would, VYSLEDEK and HOTOVO read back.

Public Class EPTests
    ''' <summary>
    ''' Passed as PODPISOSOBY in the signing tests, which type the matching password; any other
    ''' password must fail EP's equality check.
    ''' </summary>
    Private Const Signature As String = "c1_69_37_92_3a_ea_1f_a0_47_79_a4_71_de_20_f3_6f_78_19_c5_bc" ' Jan, heslo1
    ''' <summary>
    ''' A fresh folder per test instance, used as EP's working directory so the watcher sees only
    ''' what that run creates.
    ''' </summary>
    Private ReadOnly work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "EPTests" & Guid.NewGuid().ToString("N"))).FullName

    <Fact>
    Public Sub VytvorPodpis_CreatesThePersonSignatureFromNameAndPassword()
        ' The dialog takes the password twice. Tab moves between the fields, and the final Tab
        ' space presses the control after the second field.
        Dim result = RunEP("VytvorPodpis", {"JMENOOSOBY", "Jan"},
                           Sub(ep) Answer("^HESLO", "type heslo1", "key Tab", "type heslo1", "key Tab space"))
        Assert.Equal(PersonSignature("Jan", "heslo1"), result)
        Assert.Equal({"c:\Temp"}, written) ' the password is hashed in memory and written to no file
    End Sub

    <Fact>
    Public Sub FrmHeslo_DifferentEntriesClearBothFields()
        Dim result = RunEP("VytvorPodpis", {"JMENOOSOBY", "Jan"},
                           Sub(ep)
                               ' Two different entries bring up a message window whose title
                               ' starts with Pros; it is dismissed and the password dialog is
                               ' answered again.
                               Answer("^HESLO", "type abcd", "key Tab", "type abce", "key Tab space")
                               Answer("^Pros", "key space")
                               ' Clicks at that point inside the dialog before retyping; the
                               ' result must come from heslo2 alone.
                               Answer("^HESLO", "mousemove --window {0} 220 25 click 1", "type heslo2", "key Tab", "type heslo2", "key Tab space")
                           End Sub)
        Assert.Equal(PersonSignature("Jan", "heslo2"), result)
    End Sub

    <Fact>
    Public Sub FrmHeslo_ShortEntriesLeaveItOpen_CancelGivesNEPROVEDENO()
        Dim result = RunEP("VytvorPodpis", {"JMENOOSOBY", "Jan"},
                           Sub(ep)
                               ' Three-character entries do not close the dialog, so 1.5 s later
                               ' the process must still be running.
                               Answer("^HESLO", "type abc", "key Tab", "type abc", "key Tab space")
                               Threading.Thread.Sleep(1500)
                               Assert.False(ep.HasExited)
                               ' Tab space with nothing typed ends the run with NEPROVEDENO, as
                               ' asserted below.
                               Answer("^HESLO", "key Tab space")
                           End Sub)
        Assert.Equal("NEPROVEDENO", result)
    End Sub

    <Fact>
    Public Sub PODEPSAT_OVERIT_SignedFileVerifiesUntilTheFileOrPersonSignatureChanges()
        Dim file = Path.Combine(work, "smlouva.txt")
        System.IO.File.WriteAllText(file, "Smlouva o dílo")
        ' PODEPSAT's dialog has a single password field.
        Dim signed = RunEP("PODEPSAT", {"SOUBOR", file, "JMENOOSOBY", "Jan", "PODPISOSOBY", Signature},
                           Sub(ep) Answer("^HESLO", "type heslo1", "key Tab space"))
        ' Three lines of 40 digits joined by CR LF, as fPodepsat builds them.
        Assert.Matches("^\d{40}\r\n\d{40}\r\n\d{40}$", signed)
        Assert.Equal({"c:\Temp"}, written)

        Assert.Equal("OK", RunEP("OVERIT", {"SOUBOR", file, "PODPISSOUBORU", signed, "PODPISOSOBY", Signature}))
        ' Dropping the first three characters leaves 38 hex characters once the underscores go, so
        ' the length check answers NE.
        Assert.Equal("NE", RunEP("OVERIT", {"SOUBOR", file, "PODPISSOUBORU", signed, "PODPISOSOBY", Signature.Substring(3)}))
        ' Any change to the file changes its SHA-1, so the same signature no longer verifies.
        System.IO.File.AppendAllText(file, ".")
        Assert.Equal("NE", RunEP("OVERIT", {"SOUBOR", file, "PODPISSOUBORU", signed, "PODPISOSOBY", Signature}))
    End Sub

    <Fact>
    Public Sub PODEPSATtext_OVERITtext_SignedTextVerifiesUntilTheTextChanges()
        Dim signed = RunEP("PODEPSATtext", {"TEXT", "Schváleno", "JMENOOSOBY", "Jan", "PODPISOSOBY", Signature},
                           Sub(ep) Answer("^HESLO", "type heslo1", "key Tab space"))
        Assert.Matches("^\d{40}\r\n\d{40}\r\n\d{40}$", signed)
        Assert.Equal({"c:\Temp", "c:\Temp\AVG4.txt"}, written) ' the text's scratch file alone

        Assert.Equal("OK", RunEP("OVERITtext", {"TEXT", "Schváleno", "PODPISSOUBORU", signed, "PODPISOSOBY", Signature}))
        ' A different text gives a different digest, so the signature fails.
        Assert.Equal("NE", RunEP("OVERITtext", {"TEXT", "Zamítnuto", "PODPISSOUBORU", signed, "PODPISOSOBY", Signature}))
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsItsMessageAndGivesNEPROVEDENO()
        Dim result = RunEP("PODEPSATtext", {"TEXT", "Schváleno", "JMENOOSOBY", "Jan", "PODPISOSOBY", Signature},
                           Sub(ep)
                               Answer("^HESLO", "type heslo9", "key Tab space")
                               ' A wrong password brings up a message titled starting with Chybn
                               ' before the run ends.
                               Answer("^Chybn", "key space")
                           End Sub)
        Assert.Equal("NEPROVEDENO", result)
    End Sub

    ''' <summary>
    ''' Rebuilds the expected signature without EP: the same hashed layout, as lowercase hex pairs
    ''' joined by underscores.
    ''' </summary>
    Private Shared Function PersonSignature(name As String, password As String) As String
        Dim personFile = name & Environment.NewLine & password & Environment.NewLine & "BflmPsvz40+" & Environment.NewLine
        Using sha As SHA1 = SHA1.Create()
            Return String.Join("_", sha.ComputeHash(Encoding.UTF8.GetBytes(personFile)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' Filled from the watcher's Created events with names relative to work.
    ''' </summary>
    Private ReadOnly written As New List(Of String) ' what EP.exe created in its working folder

    ' Writes FUNKCE and its inputs (name, value, ...), starts EP.exe, answers its windows and returns VYSLEDEK.
    Private Function RunEP(funkce As String, inputs As String(), Optional answer As Action(Of Process) = Nothing) As String
        ' inputs is a flat list of name, value, name, value; each pair becomes one setting under
        ' the same section EP reads.
        SaveSetting("Microsoft", "EP", "FUNKCE", funkce)
        For i = 0 To inputs.Length - 1 Step 2
            SaveSetting("Microsoft", "EP", inputs(i), inputs(i + 1))
        Next
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EP.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = work}
        ' The watcher is created before EP starts, so the folder EP makes while loading is also
        ' reported.
        Using watcher As New FileSystemWatcher(work) With {.EnableRaisingEvents = True}, ep = Process.Start(start)
            AddHandler watcher.Created, Sub(sender, e) written.Add(e.Name)
            Try
                ' The callback drives the dialogs while EP waits on them; EP must then end within
                ' 60 s.
                If answer IsNot Nothing Then answer(ep)
                Assert.True(ep.WaitForExit(60000), "EP.exe did not end")
            Finally
                ' Kills EP if an assertion failed while it was still running, so no process
                ' outlives the test.
                If Not ep.HasExited Then ep.Kill()
            End Try
        End Using
        ' Every tested path must finish with HOTOVO = ANO; a run that ends without setting it
        ' fails here.
        Assert.Equal("ANO", GetSetting("Microsoft", "EP", "HOTOVO", ""))
        Return GetSetting("Microsoft", "EP", "VYSLEDEK", "")
    End Function

    ' Waits for the window whose title matches, focuses it and runs the xdotool commands on it ({0} is the window).
    Private Shared Sub Answer(title As String, ParamArray commands As String())
        Dim window As String = Nothing
        ' Polls up to 60 times at 500 ms intervals, about 30 s, for the window to appear.
        For tries = 1 To 60
            window = Xdotool("search --onlyvisible --name " & title)
            If window IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.True(window IsNot Nothing, "no window " & title)
        ' A search may list several window ids, one per line; the first is used.
        window = window.Split(ChrW(10))(0)
        ' Focuses the window and waits for the focus before running the given commands; {0} in a
        ' command becomes the window id.
        For Each subcommand In {"windowfocus --sync {0}"}.Concat(commands)
            Assert.True(Xdotool(String.Format(subcommand, window)) IsNot Nothing, "xdotool " & subcommand)
        Next
    End Sub

    ' Runs xdotool and returns what it printed, or Nothing when it failed (a search that found no window).
    Private Shared Function Xdotool(arguments As String) As String
        Dim start As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using x = Process.Start(start)
            ' Reading the output asynchronously before waiting keeps a full pipe from stalling
            ' xdotool.
            Dim output = x.StandardOutput.ReadToEndAsync()
            If Not x.WaitForExit(30000) Then x.Kill()
            ' Returns Nothing on a non-zero exit, or when xdotool did not finish within 30 s and
            ' was killed.
            Return If(x.HasExited AndAlso x.ExitCode = 0, output.Result.Trim(), Nothing)
        End Using
    End Function
End Class
