' Handles the exit-list bookkeeping, startup checks and the reaction to a clicked grid cell for
' the Windows Forms client. BenutzerExitAbmelden removes the current user from the exit list and
' writes the rest, encoded, to a local web file. It may upload that file, and it always deletes it
' afterwards. Startup code gets a decimal serial number from the Windows volume through WMI,
' enforces a minimum version and ends the program if another process has the same name.
' ZelleAnklicken shows the clicked cell in the editor and the label, and in day view
' RichtextboxInTagesansichtAbbilden splits the text into time and text columns.
Imports System.Management

Partial Module Module1

    ''' <summary>
    ''' Clears slots 1 to 1000 before BenutzerExitListeDownloaden runs, so no earlier name stays in
    ''' a slot unless it is set again.
    ''' </summary>
    Public Sub BenutzerExitAbmelden()
        Dim u, y, v, i, k As Object, vn As String
        Dim j As Integer
        For j = 1 To 1000
            benutzername(j) = ""
        Next
        Call BenutzerExitListeDownloaden()
        ' The key has the form "name (ip)" and is compared case-insensitively below.
        vn = System.Environment.UserName & " (" & benutzeripadresse & ")"
        y = anzahlabgemeldeterbenutzer
        ' With no count set, y becomes 0 and the loops below do nothing, so the file holds only
        ' the marker and the timestamp.
        If y = Nothing Then y = 0
        ' A matching "user (ip)" entry is removed by shifting later names and their benutzerzeit values
        ' down one slot.
        For u = 1 To y
            If UCase(vn) = UCase(benutzername(u)) Then
                For v = u To y - 1
                    benutzername(v) = benutzername(v + 1)
                    benutzerzeit(v) = benutzerzeit(v + 1)
                Next
                benutzername(v) = ""
            End If
        Next
        ' Each blank name within 1..y lowers the count, so one removed entry turns y = 5 into 4
        ' for the write loop.
        v = y
        For i = y To 1 Step -1
            If benutzername(i) = "" Then
                v = v - 1
            End If
        Next
        y = v
On Error GoTo Fehler
        forumnummer = -3
        Call VersionBestimmen()
        ' The file holds the marker line, then the encoded current time, then one name line and
        ' one time line per entry, each ended by CR LF. Every value goes through aunkodiert,
        ' MailFelderKodieren and akodiert in that order.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output)
        Print(1, "CALDALIX-WebFile")
        Print(1, Chr(13) & Chr(10))
        aunkodiert = Date.Now
        Call MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))
        For k = 1 To y
            aunkodiert = benutzername(k)
            Call MailFelderKodieren()
            Print(1, akodiert)
            Print(1, Chr(13) & Chr(10))
            aunkodiert = benutzerzeit(k)
            Call MailFelderKodieren()
            Print(1, akodiert)
            Print(1, Chr(13) & Chr(10))
        Next
        FileClose()
Ende:
        ' An error from here on is not sent back to Ende, which would repeat it endlessly.
        On Error Resume Next
        ' Uploads only when CheckBox1 is checked, and only if transfertyp is exactly "SFTP" or
        ' "FTP"; any other value uploads nothing, but the local file is still deleted.
        If Form1.CheckBox1.Checked = True Then
            Form1.Cursor = Cursors.WaitCursor
            If transfertyp = "SFTP" Then Call DateiHochladenSFTP()
            If transfertyp = "FTP" Then Call DateiHochladenFTP()
            Form1.Cursor = Cursors.Default
        End If
        Call DateiSofortLöschen()
        Exit Sub
' A write failure closes the file and still goes on at Ende, so the upload and the deletion run
' even on a partly written file.
Fehler:
        FileClose()
        Resume Ende
    End Sub
    ''' <summary>
    ''' Each of these three deleters ignores errors, so calling one when its file is missing does
    ''' nothing.
    ''' </summary>
    Public Sub DateiSofortLöschen()
On Error Resume Next
        Kill(heimpfad & "\" & webdatei)
    End Sub
    Public Sub ForumDateiZeitSofortLöschen()
On Error Resume Next
        Kill(heimpfad & "\caldalix-web-ft.trm")
    End Sub
    Public Sub CloudDateiZeitSofortLöschen()
On Error Resume Next
        Kill(heimpfad & "\caldalix-web-ct.trm")
    End Sub
    Public Sub SeriennummerBestimmen()
        seriennummerhexadezimal = GetVolumeSerialNumber(windowspfad)
        ' Str turns the hex text into a number and returns it in decimal with a leading space for
        ' non-negative values, e.g. "1A" gives " 26", which the next line trims to "26".
        seriennummer = Str("&H" & seriennummerhexadezimal)
        If Left(seriennummer, 1) = " " Then seriennummer = Right(seriennummer, Len(seriennummer) - 1)
    End Sub
    Public Sub WindowsPfadBestimmen()
        windowspfad = System.Environment.GetEnvironmentVariable("windir")
        windowssystempfad = System.Environment.SystemDirectory
    End Sub
    ''' <summary>
    ''' Only the first character of the path is used, e.g. "C:\Windows" queries Win32_LogicalDisk
    ''' "C:". An empty string is returned when the letter check fails or no VolumeSerialNumber
    ''' property is found.
    ''' </summary>
    Public Function GetVolumeSerialNumber(ByVal driveLetter As String) As String
        If driveLetter.Length > 1 Then
            driveLetter = driveLetter.Substring(0, 1)
        End If
        driveLetter = UCase(driveLetter)
        Dim DriveLetters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If DriveLetters.IndexOf(driveLetter) > 0 Then
            If driveLetter.Length = 1 Then
                Dim objVol As New ManagementObject("Win32_LogicalDisk.DeviceID=""" & driveLetter & ":""")
                For Each objValue As PropertyData In objVol.Properties
                    If objValue.Name = "VolumeSerialNumber" Then
                        Return objValue.Value.ToString
                    End If
                Next
            End If
        End If
        Return ""
    End Function
    Public Sub MindestVersionnummerPrüfen()
        ' Val compares the strings as decimal numbers, so "3.2" (3.2) counts as newer than "3.15"
        ' (3.15).
        If Val(versionnummer) < Val(mindestversionnummer) Then
            If optionenglisch = 0 Then
                MsgBox("Installieren Sie die Version " & mindestversionnummer & " von CALDALIX-Web-Client.", MsgBoxStyle.Critical, "Versionsprüfung")
            Else
                MsgBox("Please install Release " & mindestversionnummer & " of CALDALIX-Web-Client.", MsgBoxStyle.Critical, "Release")
            End If
            ' After the message the user is signed off, then End stops the process at once,
            ' without further form events.
            Call BenutzerAbmelden()
            Call BenutzerExitAnmelden()
            End
        End If
    End Sub
    Public Sub ZelleAnklicken()
        ' Reset first, so that an index error skipped by On Error Resume Next leaves an empty
        ' value rather than the one from the previous cell.
        zeigebildeintragen = ""
On Error Resume Next
        zeigebildeintragen = Left(textfeld(zelleX, zelleY), 1)
        Call BeschreibbarkeitDerZellePrüfen()
On Error Resume Next
        Form1.RichTextBox1.Text = Form1.DataGridView1.Item(zelleX, zelleY).Value
        Form1.RichTextBox1.Focus()
        Form1.RichTextBox1.BackColor = Color.White
        Form1.DataGridView2.BackgroundColor = Color.White
        ' Row 0 or column 0 is a header cell, so only forumname is shown.
        If zelleX = 0 Or zelleY = 0 Then
            Form1.Label2.Text = forumname
            Exit Sub
        Else
            Dim tag As String
            Dim monat As String
            ' In the calendar, columns are months, rows are days and forumname holds the year.
            If forumnummer > 12 And zelleX > 0 And kalenderflagge = 1 Then
                ' Str pads non-negative numbers with a leading space, which is trimmed here;
                ' zelleX = 3 and zelleY = 5 give "5.3.<year>" in German and "3/5/<year>" in
                ' English.
                tag = Str(zelleY)
                If Left(tag, 1) = " " Then tag = Right(tag, Len(tag) - 1)
                monat = Str(zelleX)
                If Left(monat, 1) = " " Then monat = Right(monat, Len(monat) - 1)
                kalendertag = zelleY
                kalendermonat = zelleX
                kalenderjahr = Val(forumname)
                Call Wochentagbestimmung()
                Call WochennummerBestimmen()
                If optionenglisch = 0 Then
                    Form1.Label2.Text = wochentag & ", " & tag & "." & monat & "." & forumname & ", KW " & wochennummer
                Else
                    Form1.Label2.Text = wochentagenglisch & ", " & monat & "/" & tag & "/" & forumname & ", CW " & wochennummer
                End If
                ' Cells past a month's last day show only the year; day 29 of February counts as
                ' valid only when kalenderschaltjahr is not 0.
                If zelleX = 2 And zelleY = 29 And kalenderschaltjahr = 0 Then Form1.Label2.Text = forumname
                If zelleX = 2 And zelleY = 30 Then Form1.Label2.Text = forumname
                If zelleX = 2 And zelleY = 31 Then Form1.Label2.Text = forumname
                If zelleX = 4 And zelleY = 31 Then Form1.Label2.Text = forumname
                If zelleX = 6 And zelleY = 31 Then Form1.Label2.Text = forumname
                If zelleX = 9 And zelleY = 31 Then Form1.Label2.Text = forumname
                If zelleX = 11 And zelleY = 31 Then Form1.Label2.Text = forumname
            End If
        End If
        ' In mode "2" the text is also shown in the day grid, and focus moves to the text column
        ' of its first row.
        If optionzellenmehrzeilig = "2" Then
            Call RichtextboxInTagesansichtAbbilden()
            Form1.DataGridView2.Focus()
            Form1.DataGridView2.CurrentCell = Form1.DataGridView2.Item(1, 0)
        End If
    End Sub
    Public Sub PrüfenAufFrühereProgrammInstanz()
        previousinstanceflagge = 0
        If PrevInstance() Then
            ' Both branches end the program; IsAdministrator only chooses which message is shown.
            Dim benutzerinformation As New Module1.GetUserInformation
            Dim prevIsAdmin As Boolean = benutzerinformation.IsAdministrator
            If prevIsAdmin = False Then
                If optionenglisch = 0 Then
                    MsgBox("Es läuft bereits eine Instanz dieses Programms.", MsgBoxStyle.Exclamation, Diagnostics.Process.GetCurrentProcess.ProcessName)
                Else
                    MsgBox("An instance of this program is already running.", MsgBoxStyle.Exclamation, Diagnostics.Process.GetCurrentProcess.ProcessName)
                End If
                previousinstanceflagge = 1
                Form1.Close()
                End
            Else
                If optionenglisch = 0 Then
                    MsgBox("Starten Sie CALDALIX-Web-Client bitte noch einmal neu.", MsgBoxStyle.Exclamation, Diagnostics.Process.GetCurrentProcess.ProcessName)
                Else
                    MsgBox("Please restart CALDALIX-Web-Client.", MsgBoxStyle.Exclamation, Diagnostics.Process.GetCurrentProcess.ProcessName)
                End If
                previousinstanceflagge = 1
                Form1.Close()
                End
            End If
        End If
    End Sub
    Public Function PrevInstance() As Boolean
        ' The array includes this process, so UBound > 0 means at least two processes share the
        ' name; when only this one runs, UBound is 0 and the result is False.
        PrevInstance = (UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0)
    End Function
    Public Sub RichtextboxInTagesansichtAbbilden()
        Dim position2
        Dim servertext1 As String
        dateiladenblockflagge = 1
        servertext = Form1.RichTextBox1.Text
        Form1.DataGridView2.Rows.Clear()
        position2 = 1
        While position2 <> 0
            ' Each piece that ends in Chr(10) keeps that character in servertext1. The last piece,
            ' which has none, is handled in the Else branch and ends the loop, so a text ending in
            ' a line feed adds an empty final row.
            position2 = InStr(servertext, Chr(10))
            If position2 <> 0 Then
                servertext1 = Left(servertext, position2)
                servertext = Right(servertext, Len(servertext) - position2)
                Dim zeit As String
                zeit = servertext1
                ' And binds tighter than Or, which gives four cases: a number with a dot at
                ' position 3, six leading blanks, nine leading blanks, or "am"/"pm" at positions 7
                ' and 8. "08.30 Talk" splits off "08.30 ", while "08:30 am Call" splits off the
                ' nine characters "08:30 am ".
                If Len(zeit) >= 6 And Val(zeit) > 0 And Mid(zeit, 3, 1) = "." Or Len(zeit) >= 6 And Left(zeit, 6) = "      " Or Len(zeit) >= 9 And Left(zeit, 9) = "         " Or Len(zeit) >= 9 And (Mid(zeit, 7, 2) = "am" Or Mid(zeit, 7, 2) = "pm") Then
                    If Mid(zeit, 7, 2) = "am" Or Mid(zeit, 7, 2) = "pm" Then
                        zeit = Left(zeit, 9)
                        servertext1 = Right(servertext1, Len(servertext1) - 9)
                    Else
                        zeit = Left(zeit, 6)
                        servertext1 = Right(servertext1, Len(servertext1) - 6)
                    End If
                End If
                ' When no prefix was split off, the time column gets six blanks and the whole line
                ' stays in the text column.
                If zeit = servertext1 Then zeit = "      "
                Form1.DataGridView2.Rows.Add(zeit, servertext1)
            Else
                servertext1 = servertext
                Dim zeit As String
                zeit = servertext1
                ' The same split as above, applied to the final piece, which has no line feed.
                If Len(zeit) >= 6 And Val(zeit) > 0 And Mid(zeit, 3, 1) = "." Or Len(zeit) >= 6 And Left(zeit, 6) = "      " Or Len(zeit) >= 9 And Left(zeit, 9) = "         " Or Len(zeit) >= 9 And (Mid(zeit, 7, 2) = "am" Or Mid(zeit, 7, 2) = "pm") Then
                    If Mid(zeit, 7, 2) = "am" Or Mid(zeit, 7, 2) = "pm" Then
                        zeit = Left(zeit, 9)
                        servertext1 = Right(servertext1, Len(servertext1) - 9)
                    Else
                        zeit = Left(zeit, 6)
                        servertext1 = Right(servertext1, Len(servertext1) - 6)
                    End If
                End If
                If zeit = servertext1 Then zeit = "      "
                Form1.DataGridView2.Rows.Add(zeit, servertext1)
            End If
        End While
        dateiladenblockflagge = 0
    End Sub
End Module
