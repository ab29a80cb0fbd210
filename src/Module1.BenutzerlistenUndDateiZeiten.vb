' Shows users who are logged on and off in the two grids on Form22, reads decoded file times from
' the server, and saves and uploads the local file-time files. Times arrive as "dd.mm.yyyy
' hh:mm:ss". When optionenglisch is not 0 they are rewritten as "mm/dd/yyyy" with a 12-hour clock
' and an am/pm suffix. Each download method splits the second CRLF-terminated line out of
' servertext, passes it through akodiert to MailFelderDekodieren, and stores aunkodiert as
' webdateizeit, forumdateizeit or clouddateizeit. ForumDateiZeitSpeichern writes that same
' two-line layout into the file that the forum upload methods send.
Partial Module Module1


    ''' <summary>
    ''' Read as the number of rows for the first grid, and assigned to an Integer, so it must hold a
    ''' value that converts to a whole number.
    ''' </summary>
    Public anzahlangemeldeterbenutzer As Object


    ''' <summary>
    ''' Fills DataGridView1 from the logon list and then DataGridView2 from the exit list, reading
    ''' benutzername and benutzerzeit from index 1 up to the count. A grid gets a header row only
    ''' when its count is not 0, so an empty list leaves that grid with no rows at all.
    ''' </summary>
    Public Sub BenutzerAnUndAbmeldungenZeigen()
        BenutzerListeDownloaden()
        ' Clearing first keeps repeated calls from stacking rows under the old ones.
        Form22.DataGridView1.Rows.Clear()
        Dim txt As String
        Dim txt1 As String
        Dim buser As Integer = 0
        Dim bNr As Integer = 0
        buser = anzahlangemeldeterbenutzer
        ' With a count of 0 the grid stays empty. With a negative count the header row is added
        ' but the loop body never runs.
        If buser <> 0 Then
            ' optionenglisch = 0 selects German and shows benutzerzeit unchanged. Any other value selects
            ' the US format.
            If optionenglisch = 0 Then
                Form22.DataGridView1.Rows.Add("Angemeldete Benutzer", "Anmeldezeit")
            Else
                Form22.DataGridView1.Rows.Add("Users online", "Log-on")
            End If
            For bNr = 1 To buser
                If optionenglisch = 0 Then
                    Form22.DataGridView1.Rows.Add(benutzername(bNr), benutzerzeit(bNr))
                Else
                    ' benutzerzeit(bNr) is read as "dd.mm.yyyy hh:mm:ss". Characters 12 to 19 hold the
                    ' time. On a shorter string Mid returns less or "", and the row shows partial
                    ' text.
                    txt = Mid(benutzerzeit(bNr), 12, 8)
                    txt1 = benutzerzeit(bNr)
                    ' The date part is rebuilt from characters 4-5 (month), 1-2 (day) and 7-10
                    ' (year), so "dd.mm.yyyy" becomes "mm/dd/yyyy".
                    txt1 = Mid(txt1, 4, 2) & "/" & Mid(txt1, 1, 2) & "/" & Mid(txt1, 7, 4)
                    ' Hour 00 becomes 12 am, 01-11 keep their digits with am, 12 keeps its digits
                    ' with pm, 13-23 drop by twelve with pm, and 24 becomes 12 am. For example
                    ' "14:05:09" becomes "02:05:09 pm" and "00:30:00" becomes "12:30:00 am". Any
                    ' other first two characters, including an empty string, match no branch and
                    ' leave txt unchanged with no suffix.
                    If Mid(txt, 1, 2) = "00" Then
                        txt = "12" + Mid(txt, 3, 6) + " am"
                    ElseIf Mid(txt, 1, 2) = "01" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "02" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "03" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "04" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "05" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "06" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "07" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "08" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "09" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "10" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "11" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "12" Then
                        txt = txt + " pm"
                    ElseIf Mid(txt, 1, 2) = "13" Then
                        txt = "01" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "14" Then
                        txt = "02" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "15" Then
                        txt = "03" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "16" Then
                        txt = "04" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "17" Then
                        txt = "05" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "18" Then
                        txt = "06" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "19" Then
                        txt = "07" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "20" Then
                        txt = "08" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "21" Then
                        txt = "09" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "22" Then
                        txt = "10" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "23" Then
                        txt = "11" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "24" Then
                        txt = "12" + Mid(txt, 3, 6) + " am"
                    End If
                    ' Date and time are joined by a single space, for example "mm/dd/yyyy 02:05:09
                    ' pm".
                    txt1 = txt1 & " " & txt
                    Form22.DataGridView1.Rows.Add(benutzername(bNr), txt1)
                End If
            Next
        End If
        BenutzerExitListeDownloaden()
        Form22.DataGridView2.Rows.Clear()
        ' The second list reads benutzername and benutzerzeit again, counted by anzahlabgemeldeterbenutzer,
        ' so the first grid must be filled before BenutzerExitListeDownloaden runs.
        buser = anzahlabgemeldeterbenutzer
        If buser <> 0 Then
            If optionenglisch = 0 Then
                Form22.DataGridView2.Rows.Add("Abgemeldete Benutzer", "Abmeldezeit")
            Else
                Form22.DataGridView2.Rows.Add("Users offline", "Log-off")
            End If
            ' Uses the same date reordering and hour table as the first grid, applied to the exit
            ' times.
            For bNr = 1 To buser
                If optionenglisch = 0 Then
                    Form22.DataGridView2.Rows.Add(benutzername(bNr), benutzerzeit(bNr))
                Else
                    txt = Mid(benutzerzeit(bNr), 12, 8)
                    txt1 = benutzerzeit(bNr)
                    txt1 = Mid(txt1, 4, 2) & "/" & Mid(txt1, 1, 2) & "/" & Mid(txt1, 7, 4)
                    If Mid(txt, 1, 2) = "00" Then
                        txt = "12" + Mid(txt, 3, 6) + " am"
                    ElseIf Mid(txt, 1, 2) = "01" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "02" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "03" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "04" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "05" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "06" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "07" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "08" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "09" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "10" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "11" Then
                        txt = txt + " am"
                    ElseIf Mid(txt, 1, 2) = "12" Then
                        txt = txt + " pm"
                    ElseIf Mid(txt, 1, 2) = "13" Then
                        txt = "01" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "14" Then
                        txt = "02" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "15" Then
                        txt = "03" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "16" Then
                        txt = "04" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "17" Then
                        txt = "05" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "18" Then
                        txt = "06" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "19" Then
                        txt = "07" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "20" Then
                        txt = "08" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "21" Then
                        txt = "09" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "22" Then
                        txt = "10" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "23" Then
                        txt = "11" + Mid(txt, 3, 6) + " pm"
                    ElseIf Mid(txt, 1, 2) = "24" Then
                        txt = "12" + Mid(txt, 3, 6) + " am"
                    End If
                    txt1 = txt1 & " " & txt
                    Form22.DataGridView2.Rows.Add(benutzername(bNr), txt1)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the three text buffers, downloads from downloadAdresse, and parses servertext once
    ''' the download call returns. When keineverbindungzumserverflagge is 1 it returns early and
    ''' leaves webdateizeit unchanged.
    ''' </summary>
    Public Sub WebDateiZeitDownstreamen()
        Dim position As Object
        servertext = ""
        servertext1 = ""
        servertext2 = ""
        DownloadString(downloadAdresse)
        If keineverbindungzumserverflagge = 1 Then
            Exit Sub
        End If
        ' Right keeps Len - position - 1 characters, which drops the line plus both CR and LF. For
        ' "AB" CRLF "CD" CRLF "rest" (12 characters) InStr gives 3, servertext1 becomes "AB", and
        ' 8 characters remain. The second pass then yields "CD" and leaves "rest".
        position = InStr(servertext, vbCrLf)
        If position <> 0 Then
            servertext1 = Left(servertext, position - 1)
            servertext = Right(servertext, Len(servertext) - position - 1)
            position = InStr(servertext, vbCrLf)
            ' Only the second line is decoded. Without a second CRLF the time variable keeps its
            ' previous value.
            If position <> 0 Then
                servertext2 = Left(servertext, position - 1)
                servertext = Right(servertext, Len(servertext) - position - 1)
                ' MailFelderDekodieren works through the shared akodiert and aunkodiert fields, so
                ' the result has to be copied out right after the call.
                akodiert = servertext2
                MailFelderDekodieren()
                webdateizeit = aunkodiert
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the address from the SFTP root and path only when transfertyp is exactly "SFTP", and
    ''' uses the FTP settings otherwise. Parsing matches WebDateiZeitDownstreamen, with the result
    ''' going to forumdateizeit.
    ''' </summary>
    Public Sub ForumDateiZeitDownstreamen()
        Dim position As Object
        Dim webadresse As String
        servertext = ""
        servertext1 = ""
        servertext2 = ""
        If transfertyp = "SFTP" Then
            webadresse = SFTPdomainadresseroot + "/" + SFTPwebpfad + "/" + ("caldalix-web-ft.trm")
        Else
            webadresse = FTPdomainadresseroot + "/" + FTPwebpfad + "/" + ("caldalix-web-ft.trm")
        End If
        DownloadStringForumDateiZeit(webadresse)
        If keineverbindungzumserverflagge = 1 Then
            Exit Sub
        End If
        position = InStr(servertext, vbCrLf)
        If position <> 0 Then
            servertext1 = Left(servertext, position - 1)
            servertext = Right(servertext, Len(servertext) - position - 1)
            position = InStr(servertext, vbCrLf)
            If position <> 0 Then
                servertext2 = Left(servertext, position - 1)
                servertext = Right(servertext, Len(servertext) - position - 1)
                akodiert = servertext2
                MailFelderDekodieren()
                forumdateizeit = aunkodiert
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the forum variant, but it reads the ct file through DownloadStringForumDateiZeit and
    ''' stores the decoded second line in clouddateizeit.
    ''' </summary>
    Public Sub CloudDateiZeitDownstreamen()
        Dim position As Object
        Dim webadresse As String
        servertext = ""
        servertext1 = ""
        servertext2 = ""
        If transfertyp = "SFTP" Then
            webadresse = SFTPdomainadresseroot + "/" + SFTPwebpfad + "/" + ("caldalix-web-ct.trm")
        Else
            webadresse = FTPdomainadresseroot + "/" + FTPwebpfad + "/" + ("caldalix-web-ct.trm")
        End If
        DownloadStringForumDateiZeit(webadresse)
        If keineverbindungzumserverflagge = 1 Then
            Exit Sub
        End If
        position = InStr(servertext, vbCrLf)
        If position <> 0 Then
            servertext1 = Left(servertext, position - 1)
            servertext = Right(servertext, Len(servertext) - position - 1)
            position = InStr(servertext, vbCrLf)
            If position <> 0 Then
                servertext2 = Left(servertext, position - 1)
                servertext = Right(servertext, Len(servertext) - position - 1)
                akodiert = servertext2
                MailFelderDekodieren()
                clouddateizeit = aunkodiert
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uploads the local forum time file to FTPAdresse under FTPwebpfad with the stored FTP
    ''' credentials.
    ''' </summary>
    Public Sub ForumDateiZeitHochladenFTP()
        ' Any upload error jumps to weiter, where it is reported. ForumDateiZeitSofortLöschen runs
        ' on both paths.
        On Error GoTo weiter
        My.Computer.Network.UploadFile(heimpfad & "/caldalix-web-ft.trm", FTPAdresse & "/" & FTPwebpfad & "/caldalix-web-ft.trm", FTPUserName, FTPPassword)
        ForumDateiZeitSofortLöschen()
        ' Without this Exit Sub a successful upload would fall through into the handler, show an
        ' error box and delete the local file a second time.
        Exit Sub
weiter:
        ' In German mode the box title is the method name; in English mode it is "Error".
        ' ErrorToString supplies the text of the error that was caught.
        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "ForumDateiZeitHochladenFTP")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If
        ForumDateiZeitSofortLöschen()
    End Sub
    ''' <summary>
    ''' Same flow as the forum FTP upload, but for the ct file, with CloudDateiZeitSofortLöschen as
    ''' the cleanup.
    ''' </summary>
    Public Sub CloudDateiZeitHochladenFTP()
        On Error GoTo weiter
        My.Computer.Network.UploadFile(heimpfad & "/caldalix-web-ct.trm", FTPAdresse & "/" & FTPwebpfad & "/caldalix-web-ct.trm", FTPUserName, FTPPassword)
        CloudDateiZeitSofortLöschen()
        Exit Sub
weiter:
        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "CloudDateiZeitHochladenFTP")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If
        CloudDateiZeitSofortLöschen()
    End Sub
    ''' <summary>
    ''' Uploads the forum time file over SFTP with WinSCP. Session.Open fails unless the server's
    ''' host key matches SFTPSshHostKeyFingerprint.
    ''' </summary>
    Public Sub ForumDateiZeitHochladenSFTP()
        Try
            Dim sessionOptions As New WinSCP.SessionOptions
            With sessionOptions
                .Protocol = WinSCP.Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                .SshHostKeyFingerprint =
                    SFTPSshHostKeyFingerprint
            End With
            Using session As New WinSCP.Session
                session.Open(sessionOptions)
                Dim transferOptions As New WinSCP.TransferOptions
                ' Binary mode sends the bytes unchanged, so line endings in the file stay CRLF as
                ' the download parser expects.
                transferOptions.TransferMode = WinSCP.TransferMode.Binary
                Dim transferResult As WinSCP.TransferOperationResult
                ' The third PutFiles argument False leaves the local file in place, so deleting it
                ' is left to ForumDateiZeitSofortLöschen below.
                transferResult = session.PutFiles(heimpfad & "\caldalix-web-ft.trm", "/" & SFTPwebpfad & "/caldalix-web-ft.trm", False, transferOptions)
                ' Check throws if any transfer failed. The Catch reports that and any connection or
                ' host-key error.
                transferResult.Check()
            End Using
        Catch ex As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "ForumDateiZeitHochladenSFTP")
            Else
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
            End If
        End Try
        ' This runs after both success and failure, because the Catch does not rethrow.
        ForumDateiZeitSofortLöschen()
    End Sub
    ''' <summary>
    ''' SFTP upload of the ct file, with the same options, checks and cleanup as the forum variant.
    ''' </summary>
    Public Sub CloudDateiZeitHochladenSFTP()
        Try
            Dim sessionOptions As New WinSCP.SessionOptions
            With sessionOptions
                .Protocol = WinSCP.Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                .SshHostKeyFingerprint =
                    SFTPSshHostKeyFingerprint
            End With
            Using session As New WinSCP.Session
                session.Open(sessionOptions)
                Dim transferOptions As New WinSCP.TransferOptions
                transferOptions.TransferMode = WinSCP.TransferMode.Binary
                Dim transferResult As WinSCP.TransferOperationResult
                transferResult = session.PutFiles(heimpfad & "\caldalix-web-ct.trm", "/" & SFTPwebpfad & "/caldalix-web-ct.trm", False, transferOptions)
                transferResult.Check()
            End Using
        Catch ex As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "CloudDateiZeitHochladenSFTP")
            Else
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
            End If
        End Try
        CloudDateiZeitSofortLöschen()
    End Sub
    Public Sub ForumDateiZeitSpeichern()
        Dim filenumber As Integer
        On Error GoTo lfehler
        ' The file number is fixed at 1, so if that number is already open FileOpen raises an
        ' error and control jumps to lfehler without writing anything.
        filenumber = 1
        FileOpen(filenumber, heimpfad & "\caldalix-web-ft.trm", OpenMode.Output)
        Print(filenumber, "CALDALIX-WebFile")
        Print(filenumber, vbCrLf)
        Dim cdatum As String
        ' Date.Now is converted to a String in the current culture's format. The downloads decode
        ' whatever text was stored, and the grid code expects the "dd.mm.yyyy hh:mm:ss" layout.
        cdatum = Date.Now
        ' forumdateizeit is set to the plain text before encoding, so the local value equals what
        ' a later forum download would decode.
        forumdateizeit = cdatum
        aunkodiert = (cdatum)
        MailFelderKodieren()
        Print(filenumber, akodiert)
        Print(filenumber, vbCrLf)
        ' FileClose with no arguments closes every file opened through FileOpen, and the handler
        ' calls it too, so a failed write may leave a partly written file on disk.
        FileClose()
        Exit Sub
lfehler:
        FileClose()
    End Sub
End Module
