' Renders the day grid as plain text in RichTextBox1, undoes a single edit to the shared grid, and
' lists or copies the files of a remote directory. Undo needs RückgängigVorbereitenEintrag to run
' first, because that routine saves a cell position and its textfeld value into module fields.
' RückgängigMachenEintrag later reads those fields and writes the value back. It then calls
' DateiSpeichern, uploads the file, and checks the result against the grid. Both listing routines
' add names to Form24.DataGridView1 using the same name filter: one goes through a WinSCP session
' and the other through an FTP ListDirectory request. The backup routine lists the directory over
' SFTP and downloads each entry into a backup folder under heimpfad.
Imports WinSCP

Partial Module Module1

    ''' <summary>
    ''' Builds one line per DataGridView2 row: the first column is trimmed and cut to a fixed width,
    ''' the second column follows it, and lines are joined with vbLf. dateiladenblockflagge stays 1
    ''' while this runs and is reset to 0 at the end.
    ''' </summary>
    Public Sub TagesansichtInRichtextboxAbbilden()

        dateiladenblockflagge = 1
        Dim textinhalt As String = ""
        ' The loop runs from 1 to Rows.Count, so each cell is read at row index i - 1.
        For i As Object = 1 To Form1.DataGridView2.Rows.Count
            Dim eintragtext As String = ""
            Dim eintragzeit As String = ""
            ' Each of the four checks below removes one trailing character whose code is 13 or
            ' less (tab, CR, LF and similar), so at most four are stripped. Spaces (code 32) are
            ' kept.
            eintragtext = Form1.DataGridView2.Item(0, i - 1).Value
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            ' The time column gets the same four-pass trailing strip.
            eintragzeit = Form1.DataGridView2.Item(1, i - 1).Value
            If Len(eintragzeit) >= 1 Then
                If Asc(Right(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Left(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Right(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Left(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Right(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Left(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Right(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Left(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            ' The check is case-sensitive. Text without "am" or "pm" is padded to 6 characters;
            ' other text is padded to 9. For example, "10:15" becomes "10:15 " and "10:15 am"
            ' becomes "10:15 am ".
            If InStr(eintragtext, "am") = 0 And InStr(eintragtext, "pm") = 0 Then
                While Len(eintragtext) < 6
                    eintragtext = eintragtext & " "
                End While
            Else
                While Len(eintragtext) < 9
                    eintragtext = eintragtext & " "
                End While
            End If
            ' The text keeps 9 characters only when "am" or "pm" sits at positions 7 to 8;
            ' otherwise it is cut to 6. For example, "Team" is padded to 9, fails the position
            ' test and ends as "Team  ", and "Meeting" becomes "Meetin".
            If Len(eintragtext) > 6 Then
                If (Len(eintragtext) >= 9) And (Mid(eintragtext, 7, 2) = "am" Or Mid(eintragtext, 7, 2) = "pm") Then
                    eintragtext = Left(eintragtext, 9)
                Else
                    eintragtext = Left(eintragtext, 6)
                End If
            End If
            ' Control characters exposed by the cut are stripped again from the end. The padding
            ' spaces stay, so the column width holds.
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Right(eintragtext, 1)) <= 13 Then
                    eintragtext = Left(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            ' Up to four leading control characters are removed from the text here, and then up to
            ' four from the time.
            If Len(eintragtext) >= 1 Then
                If Asc(Left(eintragtext, 1)) <= 13 Then
                    eintragtext = Right(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Left(eintragtext, 1)) <= 13 Then
                    eintragtext = Right(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Left(eintragtext, 1)) <= 13 Then
                    eintragtext = Right(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragtext) >= 1 Then
                If Asc(Left(eintragtext, 1)) <= 13 Then
                    eintragtext = Right(eintragtext, Len(eintragtext) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Left(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Right(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Left(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Right(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If

            If Len(eintragzeit) >= 1 Then
                If Asc(Left(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Right(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            If Len(eintragzeit) >= 1 Then
                If Asc(Left(eintragzeit, 1)) <= 13 Then
                    eintragzeit = Right(eintragzeit, Len(eintragzeit) - 1)
                End If
            End If
            ' Text and time are joined with no separator; the fixed-width padding is what lines
            ' the times up.
            textinhalt = textinhalt & eintragtext & eintragzeit & vbLf
        Next
        ' The vbLf after the last row goes first. Each end is then checked twice for one vbLf and
        ' one vbCr. With no rows, textinhalt stays empty and none of the checks change it.
        If Right(textinhalt, 1) = vbLf Then
            textinhalt = Left(textinhalt, Len(textinhalt) - 1)
        End If
        If Left(textinhalt, 1) = vbLf Then
            textinhalt = Right(textinhalt, Len(textinhalt) - 1)
        End If
        If Right(textinhalt, 1) = vbCr Then
            textinhalt = Left(textinhalt, Len(textinhalt) - 1)
        End If
        If Left(textinhalt, 1) = vbCr Then
            textinhalt = Right(textinhalt, Len(textinhalt) - 1)
        End If
        If Right(textinhalt, 1) = vbLf Then
            textinhalt = Left(textinhalt, Len(textinhalt) - 1)
        End If
        If Left(textinhalt, 1) = vbLf Then
            textinhalt = Right(textinhalt, Len(textinhalt) - 1)
        End If
        If Right(textinhalt, 1) = vbCr Then
            textinhalt = Left(textinhalt, Len(textinhalt) - 1)
        End If
        If Left(textinhalt, 1) = vbCr Then
            textinhalt = Right(textinhalt, Len(textinhalt) - 1)
        End If
        Form1.RichTextBox1.Text = textinhalt
        dateiladenblockflagge = 0
    End Sub

    ''' <summary>
    ''' Saves the current cell position (zelleX, zelleY) and its textfeld value, which
    ''' RückgängigMachenEintrag later writes back, and enables Label45.
    ''' </summary>
    Public Sub RückgängigVorbereitenEintrag()

        Form1.Label45.Enabled = True
        eintragkopiecol = zelleX
        eintragkopierow = zelleY
        eintrageinzelkopie = textfeld(zelleX, zelleY)

    End Sub

    ''' <summary>
    ''' Calls Downloaden and DateiLaden, then selects the saved cell. If CheckBox1 is checked and
    ''' textfeld at meineaktuellezelleX/Y no longer equals meinaktuellereintrag, it shows a message
    ''' and exits before changing anything.
    ''' </summary>
    Public Sub RückgängigMachenEintrag()
        Dim intext As String = ""
        Downloaden()
        DateiLaden()
        Form1.DataGridView1.CurrentCell = Form1.DataGridView1.Item(eintragkopiecol, eintragkopierow)
        If (meinaktuellereintrag <> textfeld(meineaktuellezelleX, meineaktuellezelleY)) And Form1.CheckBox1.Checked = True Then
            If optionenglisch = 0 Then
                MsgBox("Der Eintrag hat sich inzwischen geändert und Sie dürfen den Eintrag nicht rückgängig machen.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eintrag Rückgängig")
            Else
                MsgBox("The cell has changed in the meantime. You are not allowed to undo your entry.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Undo")
            End If
            Exit Sub
        End If
        ' The value being replaced is kept in eintrageinzelkopie2 and becomes eintrageinzelkopie
        ' at the label below. A second call therefore writes that value back into the same saved
        ' cell.
        eintrageinzelkopie2 = textfeld(eintragkopiecol, eintragkopierow)
        textfeld(eintragkopiecol, eintragkopierow) = eintrageinzelkopie
        intext = eintrageinzelkopie
        ' Stores the entry at zelleX, zelleY and its position as the baseline that the check above
        ' compares against on a later call.
        meinaktuellereintrag = textfeld(zelleX, zelleY)
        meineaktuellezelleX = zelleX
        meineaktuellezelleY = zelleY

        zeigebild = "0"
        ' The cell reads: flag character, "¤", user, "¤", time, "¤", text, optionally a tab and
        ' more. "0¤u1¤10:15¤Hi" gives user "u1", time "10:15", text "Hi".
        Dim bildinhalt = InStr(intext, "¤")
        ' Without any "¤", the parsing is skipped and the text part counts as empty. With one, the
        ' first two characters (the flag and the separator after it) are dropped.
        If bildinhalt <> 0 Then
            zeigebild = Left(intext, 1)
            intext = Right(intext, Len(intext) - 2)
        Else
            zeigebild = "0"
            zeigetext = ""
            GoTo weiter
        End If

        Dim intextbenutzer = InStr(intext, "¤")
        If intextbenutzer <> 0 Then
            zeigebenutzer = Left(intext, intextbenutzer - 1)
            ' Drops the user and the "¤".
            intext = Right(intext, Len(intext) - intextbenutzer)
        End If
        Dim intextzeit = InStr(intext, "¤")
        If intextzeit <> 0 Then
            zeigeeintragzeit = Left(intext, intextzeit - 1)
            intext = Right(intext, Len(intext) - intextzeit)
        End If

        ' The text part ends at the first tab; without a tab it runs to the end of the string.
        Dim intexttext = InStr(intext, vbTab)
        If intexttext <> 0 Then
            zeigetext = Left(intext, intexttext - 1)
        Else
            zeigetext = intext
        End If
weiter:
        ' intext now holds only the text part, and the reloaded grid cell is compared against it
        ' below.
        intext = zeigetext
        eintrageinzelkopie = eintrageinzelkopie2
        ' The upload runs only when CheckBox1 is checked. transfertyp chooses SFTP or FTP, and any
        ' other value uploads nothing.
        DateiSpeichern()
        If Form1.CheckBox1.Checked = True Then
            Form1.Cursor = Cursors.WaitCursor
            If transfertyp = "SFTP" Then
                DateiHochladenSFTP()
            End If
            If transfertyp = "FTP" Then
                DateiHochladenFTP()
            End If
            Form1.Cursor = Cursors.Default
        End If

        ' Latenzzeit and LadeProzess run once. They run a second time when the cell is in column
        ' 12 of the last row (zeilenmax - 1) and the transfer type is FTP.
        Latenzzeit()
        LadeProzess()
        If ((zelleX = 12) And (zelleY = zeilenmax - 1) And transfertyp = "FTP") Then
            Latenzzeit()
            LadeProzess()
        End If

        Form1.RichTextBox1.Text = Form1.DataGridView1.Item(eintragkopiecol, eintragkopierow).Value

        If optionzellenmehrzeilig = "2" Then
            RichtextboxInTagesansichtAbbilden()
        End If


        ' If the reloaded cell differs from the text part, forumneuflagge = 1 shows a forum
        ' message; otherwise the views turn OrangeRed and a rejection message appears. A match
        ' resets both views to white.
        If Form1.DataGridView1.Item(eintragkopiecol, eintragkopierow).Value <> intext Then

            If forumneuflagge = 1 Then
                If optionenglisch = 0 Then
                    MsgBox("Problem bei der Initialisierung des Forums.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Eintragen")
                Else
                    MsgBox("There is an issue while initializing the forum.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Enter")
                End If
            Else
                Form1.RichTextBox1.BackColor = Color.OrangeRed
                Form1.DataGridView2.BackgroundColor = Color.OrangeRed
                If optionenglisch = 0 Then
                    MsgBox("Der Eintrag wurde nicht angenommen.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FehlerEintragen")
                Else
                    MsgBox("The entry has been rejected.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        Else
            Form1.RichTextBox1.BackColor = Color.White
            Form1.DataGridView2.BackgroundColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Opens a WinSCP session from the SFTP module fields and lists SFTPwebpfad. It adds every name
    ''' to Form24's grid except names ending in ".trm", ".", "..", ".htaccess" and "PDF" in any
    ''' letter case. It returns 0 on success. On any exception it shows ErrorToString and returns 1,
    ''' and rows added before the failure stay in the grid.
    ''' </summary>
    Public Function GetSFTPFiles() As Integer
        Try
            ' Setup session options
            Dim sessionOptions As New SessionOptions
            With sessionOptions
                .Protocol = Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
            End With
            Using session As New Session
                ' Connect
                session.Open(sessionOptions)

                Dim directory As RemoteDirectoryInfo
                directory = session.ListDirectory(SFTPwebpfad)
                For Each fileInfo As RemoteFileInfo In directory.Files
                    If Right(fileInfo.Name, 4) <> ".trm" And fileInfo.Name <> "." And fileInfo.Name <> ".." And fileInfo.Name <> ".htaccess" And UCase(fileInfo.Name) <> "PDF" Then
                        Form24.DataGridView1.Rows.Add(fileInfo.Name)
                    End If
                Next
            End Using
            Return 0 ' Success
        Catch e As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString(), vbCritical, "Fehler")
            Else
                MsgBox(ErrorToString(), vbCritical, "Error")
            End If
            Return 1 ' Error
        End Try
    End Function

    ''' <summary>
    ''' Reads the FTP listing one name per line until ReadLine returns Nothing. Every name goes into
    ''' the returned array, but only names passing the same filter as the SFTP listing reach
    ''' Form24's grid. There is no Try here, so request or network errors reach the caller.
    ''' </summary>
    Public Function GetFTPFiles(ByVal folder As String, ByVal userName As String, ByVal password As String) As String()
        Dim request As Net.FtpWebRequest = Net.WebRequest.Create(folder)
        request.Method = Net.WebRequestMethods.Ftp.ListDirectory
        request.Credentials = New Net.NetworkCredential(userName, password)
        Dim filenames As New List(Of String)
        Using response As Net.WebResponse = request.GetResponse()
            Using reader As New StreamReader(response.GetResponseStream())
                Dim filename As String = reader.ReadLine()
                While filename IsNot Nothing
                    filenames.Add(filename)
                    If Right(filename, 4) <> ".trm" And filename <> "." And filename <> ".." And filename <> ".htaccess" And UCase(filename) <> "PDF" Then
                        Form24.DataGridView1.Rows.Add(filename)
                    End If
                    filename = reader.ReadLine()
                End While
            End Using
        End Using
        Return filenames.ToArray()
    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns an Object holding 0 on success or 1 after the
    ''' error message.
    ''' </summary>
    Public Function SFTPBackup()
        Try
            ' Setup session options
            Dim sessionOptions As New SessionOptions
            With sessionOptions
                .Protocol = Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
            End With
            Using session As New Session
                ' Connect
                session.Open(sessionOptions)
                Dim directory As RemoteDirectoryInfo
                directory = session.ListDirectory(SFTPwebpfad)
                ' The listing uses the session, but each file is fetched separately by
                ' DownloadFile. The URL is SFTPdomainadresseroot, SFTPwebpfad and the name, and
                ' the directory credentials are used. The file is saved as heimpfad\backup\name.
                ' Unlike the listings, ".trm" and "PDF" entries are copied too. The first failed
                ' download ends the loop and returns 1.
                For Each fileInfo As RemoteFileInfo In directory.Files
                    If fileInfo.Name <> "." And fileInfo.Name <> ".." And fileInfo.Name <> ".htaccess" Then
                        My.Computer.Network.DownloadFile(SFTPdomainadresseroot & "/" & SFTPwebpfad & "/" & fileInfo.Name, heimpfad & "\backup\" & fileInfo.Name, SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
                    End If
                Next
            End Using
            Return 0 ' Success
        Catch e As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString(), vbCritical, "Fehler")
            Else
                MsgBox(ErrorToString(), vbCritical, "Error")
            End If
            Return 1 ' Error
        End Try
    End Function

End Module
