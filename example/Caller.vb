' An example of the caller's part, which is not in this code: it writes FUNKCE and that
' function's inputs to the "Microsoft"/"EP" settings, starts EP.exe, waits for it to end
' and prints VYSLEDEK.   Usage: Caller FUNKCE [NAME=VALUE ...]
Module Caller
    Sub Main(args As String())
        SaveSetting("Microsoft", "EP", "FUNKCE", args(0))
        For Each pair As String In args.Skip(1)
            Dim i As Integer = pair.IndexOf("="c)
            SaveSetting("Microsoft", "EP", pair.Substring(0, i), pair.Substring(i + 1))
        Next
        Process.Start("mono", """" & AppDomain.CurrentDomain.BaseDirectory & "EP.exe""").WaitForExit()
        Console.WriteLine(GetSetting("Microsoft", "EP", "VYSLEDEK", ""))
    End Sub
End Module
