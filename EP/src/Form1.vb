Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class Form1

    ''' <summary>
    ''' Runs once per process: it resets the result keys, reads the request from the
    ''' "Microsoft"/"EP" settings, runs the handler named by FUNKCE and exits. HOTOVO is set to NE
    ''' and VYSLEDEK is emptied before any work. A caller that finds HOTOVO = ANO therefore knows
    ''' the VYSLEDEK beside it came from this run. Each handler ends the process itself with End. An
    ''' unknown or empty FUNKCE falls through to the final End with HOTOVO still NE and VYSLEDEK
    ''' empty.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next
        Dim FUNKCE As String
        Dim JMENOOSOBY As String
        Dim PODPISOSOBY As String
        Dim SOUBOR As String
        Dim PODPISSOUBORU As String
        Dim TEXT As String

        ' Creates the folder for the scratch files that fPodepsatText and fOveritText write; On
        ' Error Resume Next lets this fail silently when the folder already exists.
        MkDir("c:\Temp")

        SaveSetting("Microsoft", "EP", "HOTOVO", "NE")
        SaveSetting("Microsoft", "EP", "VYSLEDEK", "")

        FUNKCE = GetSetting("Microsoft", "EP", "FUNKCE", "")
        SOUBOR = GetSetting("Microsoft", "EP", "SOUBOR", "")
        PODPISSOUBORU = GetSetting("Microsoft", "EP", "PODPISSOUBORU", "")
        JMENOOSOBY = GetSetting("Microsoft", "EP", "JMENOOSOBY", "")
        PODPISOSOBY = GetSetting("Microsoft", "EP", "PODPISOSOBY", "")
        TEXT = GetSetting("Microsoft", "EP", "TEXT", "")

        ' FUNKCE is compared exactly and case-sensitively; each handler ends the process, so no
        ' second If is reached after a match.
        If FUNKCE = "VytvorPodpis" Then
            Call fVytvorPodpis(JMENOOSOBY)
        End If

        If FUNKCE = "PODEPSAT" Then
            Call fPodepsat(SOUBOR, JMENOOSOBY, PODPISOSOBY)
        End If

        If FUNKCE = "OVERIT" Then
            Call fOverit(SOUBOR, PODPISSOUBORU, PODPISOSOBY)
        End If

        If FUNKCE = "PODEPSATtext" Then
            Call fPodepsatText(TEXT, JMENOOSOBY, PODPISOSOBY)
        End If

        If FUNKCE = "OVERITtext" Then
            Call fOveritText(TEXT, PODPISSOUBORU, PODPISOSOBY)
        End If

        End



    End Sub

    ''' <summary>
    ''' Creates the person signature. It takes the SHA-1 of the name, the password from frmHeslo and
    ''' a fixed string, each followed by Environment.NewLine, and writes it as 20 lowercase hex
    ''' pairs joined by underscores to VYSLEDEK and the clipboard. fPodepsat and fPodepsatText
    ''' recompute the same hash to check a password against this signature, so the hashed layout
    ''' must stay identical in all three. Because Environment.NewLine is part of the input, the same
    ''' name and password give a different signature where the newline differs.
    ''' </summary>
    Private Sub fVytvorPodpis(ByVal JMENOOSOBY As String)

        Try
            Dim TMP As String
            Dim Pozice As Integer
            Dim RETEZEC As String
            Dim A As Integer

            ' Reset before the dialog opens, so a password counts as confirmed only if the dialog
            ' changes pubHesloOK from NE; otherwise the run ends with NEPROVEDENO.
            pubHesloOK = "NE"
            Call New frmHeslo().ShowDialog()
            If pubHesloOK = "NE" Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                End
            End If


            TMP = SHA1CalcText(JMENOOSOBY & Environment.NewLine & pubHeslo & Environment.NewLine & "BflmPsvz40+" & Environment.NewLine)

            Pozice = 1
            RETEZEC = ""

            ' Takes the pairs at positions 1, 3, ..., 37, each followed by "_". The 20th pair
            ' (characters 39-40) is appended after the loop, so there is no trailing underscore
            ' and the result is 59 characters.
            For A = 1 To 19
                RETEZEC = RETEZEC & Mid(TMP, Pozice, 2) & "_"
                Pozice = Pozice + 2
            Next

            RETEZEC = RETEZEC & Mid(TMP, 39, 2)

            SaveSetting("Microsoft", "EP", "VYSLEDEK", RETEZEC)
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")

            Clipboard.Clear()
            Clipboard.SetText(RETEZEC)

            End

        Catch
            ' Any exception, including one from the dialog or the clipboard, still reports
            ' NEPROVEDENO with HOTOVO = ANO, so the caller sees a finished run.
            SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Signs a file for a person. It first checks that the typed password reproduces the given
    ''' person signature. It then mixes the file's SHA-1 with that signature into 120 decimal
    ''' digits, returned as three lines of 40. fOverit undoes each step using only the person
    ''' signature, which is why the recomputed hash must equal PODPISOSOBY exactly here.
    ''' </summary>
    Private Sub fPodepsat(ByVal SOUBOR As String, ByVal JMENOOSOBY As String, ByVal PODPISOSOBY As String)

        Try

            Dim [CHAR] As String
            Dim POZICE As Integer
            Dim PODEPSANYTEXT As String
            Dim PODEPSOBY1 As String
            Dim SHA1 As String
            Dim VYSLEDEK As String
            Dim PODEPSOBY2 As String

            ' The file is hashed before the password is asked, so a missing or unreadable file
            ' goes straight to Catch and NEPROVEDENO without showing the dialog.
            SHA1 = SHA1CalcFile(SOUBOR)

            pubHesloOK = "NE"
            ' Uses the same pubHesloOK/pubHeslo handshake as fVytvorPodpis, with frmHeslo2 as the
            ' dialog.
            Call New frmHeslo2().ShowDialog()
            If pubHesloOK = "NE" Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                End
            End If


            ' Must match the layout in fVytvorPodpis byte for byte; otherwise no password would
            ' reproduce a stored signature.
            PODEPSOBY1 = SHA1CalcText(JMENOOSOBY & Environment.NewLine & pubHeslo & Environment.NewLine & "BflmPsvz40+" & Environment.NewLine)


            ' Stripping the separators turns the 59-character underscore form into the 40 hex
            ' characters SHA1CalcText returns.
            PODEPSOBY2 = Replace(PODPISOSOBY, "_", "")

            If Len(PODEPSOBY2) <> 40 Then
                MsgBox("Chybně zadán podpis osoby!", vbExclamation, "Chyba")
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                End
            End If


            ' This is a case-sensitive comparison against lowercase hex, so a signature supplied
            ' in upper case is rejected even with the right password.
            If PODEPSOBY1 <> PODEPSOBY2 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                MsgBox("Heslo nesedí k podpisu osoby!", vbExclamation, "Chybné heslo")
                End
            End If

            PODEPSANYTEXT = ""
            POZICE = 1

            ' Each of the 40 positions combines the code of the file-hash character and of the
            ' signature character into one number. Both strings are lowercase hex (codes 48-57 and
            ' 97-102), so the value lies between 896-102-2*108 = 578 and 896-48-2*54 = 740 and
            ' always has three digits. For example, 'a' (97) with '0' (48) gives 896-97-108 = 691,
            ' stored reversed as "196". Forty triples make the 120 digits read below.
            For i = 1 To 40
                ' [CHAR] is a String, so the Integer result becomes its decimal text before
                ' StrReverse.
                [CHAR] = 896 - Asc(Mid(SHA1, POZICE, 1)) - 2 * (Asc(Mid(PODEPSOBY1, POZICE, 1)) + 6)
                PODEPSANYTEXT = PODEPSANYTEXT & StrReverse([CHAR])
                POZICE = POZICE + 1
            Next


            VYSLEDEK = ""
            POZICE = 1

            ' Each Mid yields one digit character, converted to Integer for fVYMEN, and the
            ' one-digit result is appended, so the length stays 120. For example, "196" becomes
            ' "620".
            For i = 1 To 120
                VYSLEDEK = VYSLEDEK & fVYMEN(Mid(PODEPSANYTEXT, POZICE, 1))
                POZICE = POZICE + 1
            Next

            ' fOverit undoes this whole-string reversal with its own StrReverse after dropping
            ' non-digits.
            VYSLEDEK = StrReverse(VYSLEDEK)

            ' Splits the digits into three 40-digit lines joined by CR LF; verification discards
            ' the line breaks because they are not digits.
            VYSLEDEK = Mid(VYSLEDEK, 1, 40) & vbCrLf & Mid(VYSLEDEK, 41, 40) & vbCrLf & Mid(VYSLEDEK, 81, 40)


            SaveSetting("Microsoft", "EP", "VYSLEDEK", VYSLEDEK)
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")

            Clipboard.Clear()
            Clipboard.SetText(VYSLEDEK)

            End

        Catch
            SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
            End

        End Try

    End Sub


    ''' <summary>
    ''' Works like fPodepsat, but for a text instead of a file. The text is written to a scratch
    ''' file and hashed from there, so the digest covers the bytes StreamWriter writes (UTF-8
    ''' without a byte order mark by default). fOveritText writes its text the same way, so equal
    ''' texts give equal digests.
    ''' </summary>
    Private Sub fPodepsatText(ByVal TEXTTEXT As String, ByVal JMENOOSOBY As String, ByVal PODPISOSOBY As String)

        Try

            Dim [CHAR] As String
            Dim POZICE As Integer
            Dim PODEPSANYTEXT As String
            Dim PODEPSOBY1 As String
            Dim SHA1 As String
            Dim VYSLEDEK As String
            Dim PODEPSOBY2 As String

            ' Opening the writer fails if the folder from Form1_Load is missing, which leads to
            ' Catch and NEPROVEDENO.
            Dim objWriter As New System.IO.StreamWriter("c:\Temp\AVG4.txt")
            objWriter.Write(TEXTTEXT)
            objWriter.Close()

            SHA1 = SHA1CalcFile("c:\Temp\AVG4.txt")
            ' The scratch file is deleted right after hashing, before the password dialog opens.
            Kill("c:\Temp\AVG4.txt")


            pubHesloOK = "NE"
            Call New frmHeslo2().ShowDialog()
            If pubHesloOK = "NE" Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                End
            End If

            ' From here on the steps repeat fPodepsat exactly; a change to the formula or digit
            ' mapping must be made in both methods and reversed in fOverit and fOveritText.
            PODEPSOBY1 = SHA1CalcText(JMENOOSOBY & Environment.NewLine & pubHeslo & Environment.NewLine & "BflmPsvz40+" & Environment.NewLine)


            PODEPSOBY2 = Replace(PODPISOSOBY, "_", "")

            If Len(PODEPSOBY2) <> 40 Then
                MsgBox("Chybně zadán podpis osoby!", vbExclamation, "Chyba")
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                End
            End If


            If PODEPSOBY1 <> PODEPSOBY2 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                MsgBox("Heslo nesedí k podpisu osoby!", vbExclamation, "Chybné heslo")
                End
            End If

            PODEPSANYTEXT = ""
            POZICE = 1

            For i = 1 To 40
                [CHAR] = 896 - Asc(Mid(SHA1, POZICE, 1)) - 2 * (Asc(Mid(PODEPSOBY1, POZICE, 1)) + 6)
                PODEPSANYTEXT = PODEPSANYTEXT & StrReverse([CHAR])
                POZICE = POZICE + 1
            Next


            VYSLEDEK = ""
            POZICE = 1

            For i = 1 To 120
                VYSLEDEK = VYSLEDEK & fVYMEN(Mid(PODEPSANYTEXT, POZICE, 1))
                POZICE = POZICE + 1
            Next

            VYSLEDEK = StrReverse(VYSLEDEK)

            VYSLEDEK = Mid(VYSLEDEK, 1, 40) & vbCrLf & Mid(VYSLEDEK, 41, 40) & vbCrLf & Mid(VYSLEDEK, 81, 40)


            SaveSetting("Microsoft", "EP", "VYSLEDEK", VYSLEDEK)
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")

            Clipboard.Clear()
            Clipboard.SetText(VYSLEDEK)

            End

        Catch
            SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
            End
        End Try

    End Sub
    ''' <summary>
    ''' Maps one digit to another through a fixed table. The ten images are all distinct, and
    ''' fODVYMEN is its exact inverse, so a signature's digits can be mapped back one by one. Any
    ''' value outside 0-9 returns 99999; the signing loops pass only the digits of their triples.
    ''' </summary>
    Public Function fVYMEN(ByVal cislo As Integer) As Integer

        Dim DECODED As Integer = 99999

        If cislo = 0 Then DECODED = 1
        If cislo = 1 Then DECODED = 6
        If cislo = 2 Then DECODED = 7
        If cislo = 3 Then DECODED = 3
        If cislo = 4 Then DECODED = 8
        If cislo = 5 Then DECODED = 9
        If cislo = 6 Then DECODED = 0
        If cislo = 7 Then DECODED = 5
        If cislo = 8 Then DECODED = 4
        If cislo = 9 Then DECODED = 2

        Return DECODED

    End Function

    ''' <summary>
    ''' Verifies a file signature made by fPodepsat using only the person signature, with no
    ''' password dialog. It undoes the digit mapping and reversal, recovers each triple and checks
    ''' it against the file's current SHA-1. VYSLEDEK is OK only when all 40 triples match and the
    ''' hash rebuilt from them equals the file's hash. Malformed input gives NE; an exception
    ''' outside the inner loop gives NEPROVEDENO.
    ''' </summary>
    Private Sub fOverit(ByVal SOUBOR As String, ByVal PODPISSOUBORU As String, ByVal PODPISOSOBY As String)

        Try

            Dim POZICE As Integer
            Dim POCETSHOD As Integer
            Dim [CHAR] As String
            Dim PODEPSANYTEXT As String
            Dim PODEPSANYTEXT2 As String
            Dim SHA1 As String
            Dim VYMAZANO As String

            ' Accepts the signature with or without underscores. After stripping it must be 40
            ' characters; a signature missing its first pair and separator leaves 38 and gives NE.
            PODPISOSOBY = Replace(PODPISOSOBY, "_", "")

            If Len(PODPISOSOBY) <> 40 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                Clipboard.SetText("NE")
                End
            End If

            ' A missing file throws here and reaches the outer Catch, giving NEPROVEDENO rather
            ' than NE.
            SHA1 = SHA1CalcFile(SOUBOR)

            VYMAZANO = ""
            ' Keeps only the characters IsNumeric accepts one at a time, which drops the CR LF
            ' between the three lines and any other separators.
            For i = 1 To Len(PODPISSOUBORU)
                If IsNumeric(Mid(PODPISSOUBORU, i, 1)) Then
                    VYMAZANO = VYMAZANO & Mid(PODPISSOUBORU, i, 1)
                End If
            Next i

            PODPISSOUBORU = VYMAZANO

            PODPISSOUBORU = StrReverse(PODPISSOUBORU)

            If Len(PODPISSOUBORU) <> 120 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                Clipboard.SetText("NE")
                End
            End If


            PODEPSANYTEXT = ""

            ' fODVYMEN reverses fVYMEN digit by digit, so "620" becomes "196" again.
            For i = 1 To 120
                PODEPSANYTEXT = PODEPSANYTEXT & fODVYMEN(Mid(PODPISSOUBORU, i, 1))
            Next

            POCETSHOD = 0
            PODEPSANYTEXT2 = ""
            POZICE = 1

            ' If CInt or Chr throws on a malformed triple, this inner Catch stops the loop at that
            ' position; POCETSHOD then stays below 40 and the result is NE, not NEPROVEDENO.
            Try

                For i = 1 To 40

                    ' Un-reverses the triple, for example "196" back to "691".
                    [CHAR] = StrReverse(Mid(PODEPSANYTEXT, POZICE, 3))

                    ' Recomputes the signing formula from the current file hash and the supplied
                    ' person signature. It matches only where both characters equal those used at
                    ' signing.
                    If 896 - Asc(Mid(SHA1, i, 1)) - 2 * (Asc(Mid(PODPISOSOBY, i, 1)) + 6) = CInt([CHAR]) Then
                        POCETSHOD = POCETSHOD + 1
                    End If

                    ' Solves the formula for the file-hash character: 691 with signature '0' gives
                    ' 896-691-108 = 97, the code of 'a'. The 40 characters rebuild the hash that
                    ' was signed.
                    PODEPSANYTEXT2 = PODEPSANYTEXT2 & Chr(896 - CInt([CHAR]) - 2 * (Asc(Mid(PODPISOSOBY, i, 1)) + 6))
                    POZICE = POZICE + 3
                Next

            Catch
            End Try
            Clipboard.Clear()

            If POCETSHOD = 40 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "OK")
                Clipboard.SetText("OK")
            Else
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                Clipboard.SetText("NE")
            End If

            ' Runs after the count check and can only turn OK into NE.
            If SHA1 <> PODEPSANYTEXT2 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                Clipboard.SetText("NE")
            End If

            ' HOTOVO is written after VYSLEDEK, so a caller that sees ANO reads the final result.
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")

            End

        Catch
            SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same checks as fOverit, but takes the digest from the text, written to a scratch
    ''' file the same way fPodepsatText does.
    ''' </summary>
    Private Sub fOveritText(ByVal TEXTTEXT As String, ByVal PODPISSOUBORU As String, ByVal PODPISOSOBY As String)

        Try

            Dim POZICE As Integer
            Dim POCETSHOD As Integer
            Dim [CHAR] As String
            Dim PODEPSANYTEXT As String
            Dim PODEPSANYTEXT2 As String
            Dim SHA1 As String
            Dim VYMAZANO As String

            PODPISOSOBY = Replace(PODPISOSOBY, "_", "")

            ' The length check runs before anything is written to disk.
            If Len(PODPISOSOBY) <> 40 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                Clipboard.SetText("NE")
                End
            End If


            ' Uses its own scratch name, separate from the one used when signing.
            Dim objWriter As New System.IO.StreamWriter("c:\Temp\AVG6.txt")
            objWriter.Write(TEXTTEXT)
            objWriter.Close()

            SHA1 = SHA1CalcFile("c:\Temp\AVG6.txt")
            Kill("c:\Temp\AVG6.txt")

            VYMAZANO = ""
            For i = 1 To Len(PODPISSOUBORU)
                If IsNumeric(Mid(PODPISSOUBORU, i, 1)) Then
                    VYMAZANO = VYMAZANO & Mid(PODPISSOUBORU, i, 1)
                End If
            Next i

            PODPISSOUBORU = VYMAZANO

            PODPISSOUBORU = StrReverse(PODPISSOUBORU)

            If Len(PODPISSOUBORU) <> 120 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
                Clipboard.Clear()
                Clipboard.SetText("NE")
                End
            End If


            PODEPSANYTEXT = ""

            For i = 1 To 120
                PODEPSANYTEXT = PODEPSANYTEXT & fODVYMEN(Mid(PODPISSOUBORU, i, 1))
            Next

            POCETSHOD = 0
            PODEPSANYTEXT2 = ""
            POZICE = 1

            Try

                For i = 1 To 40

                    [CHAR] = StrReverse(Mid(PODEPSANYTEXT, POZICE, 3))


                    If 896 - Asc(Mid(SHA1, i, 1)) - 2 * (Asc(Mid(PODPISOSOBY, i, 1)) + 6) = CInt([CHAR]) Then
                        POCETSHOD = POCETSHOD + 1
                    End If

                    PODEPSANYTEXT2 = PODEPSANYTEXT2 & Chr(896 - CInt([CHAR]) - 2 * (Asc(Mid(PODPISOSOBY, i, 1)) + 6))


                    POZICE = POZICE + 3
                Next

            Catch
            End Try
            Clipboard.Clear()

            If POCETSHOD = 40 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "OK")
                Clipboard.SetText("OK")
            Else
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                Clipboard.SetText("NE")
            End If

            If SHA1 <> PODEPSANYTEXT2 Then
                SaveSetting("Microsoft", "EP", "VYSLEDEK", "NE")
                Clipboard.SetText("NE")
            End If

            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")

            End

        Catch
            SaveSetting("Microsoft", "EP", "VYSLEDEK", "NEPROVEDENO")
            SaveSetting("Microsoft", "EP", "HOTOVO", "ANO")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Inverse of fVYMEN for the digits 0-9; any other value returns 99999.
    ''' </summary>
    Public Function fODVYMEN(ByVal cislo As Integer) As Integer

        Dim DECODED As Integer = 99999

        If cislo = 1 Then DECODED = 0
        If cislo = 6 Then DECODED = 1
        If cislo = 7 Then DECODED = 2
        If cislo = 3 Then DECODED = 3
        If cislo = 8 Then DECODED = 4
        If cislo = 9 Then DECODED = 5
        If cislo = 0 Then DECODED = 6
        If cislo = 5 Then DECODED = 7
        If cislo = 4 Then DECODED = 8
        If cislo = 2 Then DECODED = 9

        Return DECODED

    End Function


    ''' <summary>
    ''' Returns the file's SHA-1 as 40 lowercase hex characters. Both objects are disposed, which
    ''' releases the file before the Kill in the text methods.
    ''' </summary>
    Function SHA1CalcFile(ByVal filepath As String) As String

        Using filestream As New FileStream(filepath, FileMode.Open, FileAccess.Read)
            Using SHA1Manager As New SHA1CryptoServiceProvider()
                Dim sha1HashData As Byte() = SHA1Manager.ComputeHash(filestream)
                Return ByteArrayToString(sha1HashData)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the text, so the result for a given string does not depend on the
    ''' system code page.
    ''' </summary>
    Function SHA1CalcText(ByVal text As String) As String

        Using SHA1Manager As New SHA1CryptoServiceProvider()
            Return ByteArrayToString(SHA1Manager.ComputeHash(Encoding.UTF8.GetBytes(text)))
        End Using

    End Function

    ''' <summary>
    ''' Produces two hex characters per byte, lowercased at the end. The signature comparisons rely
    ''' on that lowercase form, and so does the 578-740 range of the signing formula.
    ''' </summary>
    Private Function ByteArrayToString(ByVal arrInput() As Byte) As String

        Dim sb As New StringBuilder(arrInput.Length * 2)
        For i As Integer = 0 To arrInput.Length - 1
            sb.Append(arrInput(i).ToString("X2"))
        Next

        Return sb.ToString().ToLower

    End Function


End Class
