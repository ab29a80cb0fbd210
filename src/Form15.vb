' Lets the user edit the server connection settings for either SFTP or FTP, and from there
' initialize the forums, back them up to a local folder, or restore them from that folder. The
' form reads and writes settings held outside this class, such as transfertyp, the passwords, the
' latency and the access option. Saving writes them through SFTPKonfigurationSpeichern or
' FTPKonfigurationSpeichern and sets mindestversionnummer. Initialize, list, backup and restore
' all refuse to run while mindestversionnummer is empty. Restore first calls BackupDatumBestimmen,
' then clears the server's web directory, then uploads every file from heimpfad\backup.
Imports WinSCP

Public Class Form15
    ''' <summary>
    ''' Set to 0 or 1 by each call of BackupDatumBestimmen. It has no declared type, so it holds an
    ''' Object. ButtonEinspielenDrücken stops the restore when it is 1.
    ''' </summary>
    Private backupnonexistentflagge
    ''' <summary>
    ''' The backup time shown in the restore prompt. BackupDatumBestimmen writes it as "dd.MM.yyyy
    ''' HH:mm:ss", or in English as "MM/dd/yyyy" followed by a 12-hour time with am or pm.
    ''' </summary>
    Private backupdatum As String

    ''' <summary>
    ''' Button2 and Button3 run the same restore. The protocol used comes from transfertyp, not from
    ''' which button was clicked.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ButtonEinspielenDrücken()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ButtonEinspielenDrücken()
    End Sub

    ''' <summary>
    ''' Button1 and Button4 share ButtonBackupDrücken in the same way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ButtonBackupDrücken()
    End Sub

    ''' <summary>
    ''' Sizes and captions the form, enables only the group for the active protocol, and copies the
    ''' shared settings into the controls.
    ''' </summary>
    Private Sub Form15_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cuts the form off 50 pixels below the bottom edge of GroupBox1.
        Me.Height = GroupBox1.Top + GroupBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        ' For SFTP, GroupBox5 is disabled. For any other transfertyp, GroupBox1 is disabled.
        If transfertyp = "SFTP" Then
            GroupBox5.Enabled = False
        Else
            GroupBox1.Enabled = False
        End If

        Dim verzeichnisadresse As String = downloadAdresse
        ' Drops webdatei and the one separator before it from the download address. With
        ' "a/b/c.txt" (9 characters) and webdatei "c.txt" (5), Left keeps 9 - 5 - 1 = 3
        ' characters, giving "a/b".
        verzeichnisadresse = Microsoft.VisualBasic.Left(verzeichnisadresse, Len(verzeichnisadresse) - Len(webdatei) - 1)
        If optionenglisch = 0 Then
            Me.Text = "CALDALIX-Web Konfiguration " & verzeichnisadresse
        Else
            Me.Text = "CALDALIX-Web Configuration " & verzeichnisadresse
        End If

        If transfertyp = "SFTP" Then

            TextBox1.Text = SFTPPassword
            TextBox2.Text = SFTPSshHostKeyFingerprint
            TextBox3.Text = cpamasterpasswort


            ' From here until Load ends, errors are skipped. If the stored latency lies outside
            ' the track bar's range, the assignment fails and the bar keeps its designer value.
            On Error Resume Next
            ' Val reads the number at the start of the text. Save writes it with Str, which adds a
            ' leading space for positive values, so " 250" reads back as 250.
            TrackBar1.Value = Val(latenzintervall)
            If optionenglisch = 0 Then
                ' Str also supplies the space between the word and the number, so the caption
                ' reads "Latenzzeit 250 Millisekunden".
                GroupBox7.Text = "Latenzzeit" & Str(TrackBar1.Value) & " Millisekunden"
            Else
                GroupBox7.Text = "Latency" & Str(TrackBar1.Value) & " milliseconds"
            End If

            ' Only the exact text "0" leaves the box unchecked. Any other value checks it.
            If optionzugriffipabhängig = "0" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If

        Else

            ' The FTP group has no host key field. It shows only the FTP password and the master
            ' password.
            TextBox6.Text = FTPPassword
            TextBox4.Text = cpamasterpasswort

            On Error Resume Next
            TrackBar2.Value = Val(latenzintervall)
            If optionenglisch = 0 Then
                GroupBox9.Text = "Latenzzeit" & Str(TrackBar2.Value) & " Millisekunden"
            Else
                GroupBox9.Text = "Latency" & Str(TrackBar2.Value) & " milliseconds"
            End If

            If optionzugriffipabhängig = "0" Then
                CheckBox2.Checked = False
            Else
                CheckBox2.Checked = True
            End If

        End If

        ' All four password boxes are masked whichever protocol is active. Buttons 9 to 12 each
        ' unmask one of them.
        TextBox1.PasswordChar = "*"
        TextBox3.PasswordChar = "*"
        TextBox6.PasswordChar = "*"
        TextBox4.PasswordChar = "*"

        ' This runs after the captions set above. In English it therefore replaces the window
        ' title, which loses the address, and both latency captions, which lose their number.
        If optionenglisch = 1 Then

            Me.Text = "Server Configuration"
            Button13.Text = "Save"
            Button14.Text = "Cancel"
            Button15.Text = "Close"
            GroupBox12.Text = "Licensee (Organization/Company)"
            GroupBox13.Text = "Licensee (Organization/Company)"
            GroupBox2.Text = "SFTP Password"
            GroupBox8.Text = "FTP Password"
            GroupBox4.Text = "CALDALIX-Web-Masterpassword"
            GroupBox6.Text = "CALDALIX-Web-Masterpassword"
            GroupBox7.Text = "Latency"
            GroupBox9.Text = "Latency"
            GroupBox10.Text = "Access to Server"
            GroupBox11.Text = "Access to Server"
            CheckBox1.Text = "CALDALIX-Web address based"
            CheckBox2.Text = "CALDALIX-Web address based"
            Button7.Text = "List"
            Button8.Text = "List"
            Button5.Text = "Initialize"
            Button6.Text = "Initialize"
            Button2.Text = "Restore"
            Button3.Text = "Restore"
            Button1.Text = "Back-up"
            Button4.Text = "Back-up"

        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ButtonBackupDrücken()
    End Sub

    ''' <summary>
    ''' Keeps the German caption in step with the slider. In English the caption stays "Latency"
    ''' while dragging.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        If optionenglisch = 0 Then
            GroupBox7.Text = "Latenzzeit" & Str(TrackBar1.Value) & " Millisekunden"
        End If
    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs) Handles TrackBar2.Scroll
        If optionenglisch = 0 Then
            GroupBox9.Text = "Latenzzeit" & Str(TrackBar2.Value) & " Millisekunden"
        End If
    End Sub

    ''' <summary>
    ''' Initialize for the second group. It matches Button5_Click line for line.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' mindestversionnummer is only filled by Save, so an empty value means no configuration
        ' has been saved yet.
        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie die Foren initialisieren.", MsgBoxStyle.Exclamation, "Initialisieren")
            Else
                MsgBox("Please save the configuration of the server prior to initializing.", MsgBoxStyle.Exclamation, "Initialization")
            End If
            Exit Sub
        End If

        If optionenglisch = 0 Then
            Response = MsgBox("Sollen alle Foren initialisiert werden?" & vbNewLine & vbNewLine & "Sicherheitshinweis: Beim Initialisieren werden alle Inhalte der Foren gelöscht.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Foren Initialisieren")
        Else
            Response = MsgBox("Should all forum be initialized?" & vbNewLine & vbNewLine & "Notice: Initialization formats and clears all forums.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Initialize Forums")
        End If
        If Response = MsgBoxResult.Yes Then
            'Yes
            AlleForenInitialisieren()
        End If

        ' ConfigSperreAnlegen runs when versionexpressconfig is 1 whether the user answered Yes or
        ' No. The form closes in both cases.
        If versionexpressconfig = 1 Then
            ConfigSperreAnlegen()
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Initialize for the other group. The gate, prompt, lock step and close are the same as in
    ''' Button6_Click.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie die Foren initialisieren.", MsgBoxStyle.Exclamation, "Initialisieren")
            Else
                MsgBox("Please save the configuration of the server prior to initializing.", MsgBoxStyle.Exclamation, "Initialization")
            End If
            Exit Sub
        End If

        If optionenglisch = 0 Then
            Response = MsgBox("Sollen alle Foren initialisiert werden?" & vbNewLine & vbNewLine & "Sicherheitshinweis: Beim Initialisieren werden alle Inhalte der Foren gelöscht.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Foren Initialisieren")
        Else
            Response = MsgBox("Should all forum be initialized?" & vbNewLine & vbNewLine & "Notice: Initialization formats and clears all forums.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Initialize Forums")
        End If
        If Response = MsgBoxResult.Yes Then
            'Yes
            AlleForenInitialisieren()
        End If

        If versionexpressconfig = 1 Then
            ConfigSperreAnlegen()
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Button7 and Button8 both open Form21 as a modal dialog, after the same saved-configuration
    ''' check.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie die CALDALIX-Web-Liste anlegen.", MsgBoxStyle.Exclamation, "Serverzugriff")
            Else
                MsgBox("Please save the configuration of the server prior to creating a list of CALDALIX-Web addresses.", MsgBoxStyle.Exclamation, "Server Access")
            End If
            Exit Sub
        End If
        Form21.ShowDialog()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie die CALDALIX-Web-Liste anlegen.", MsgBoxStyle.Exclamation, "Serverzugriff")
            Else
                MsgBox("Please save the configuration of the server prior to creating a list of CALDALIX-Web addresses.", MsgBoxStyle.Exclamation, "Server Access")
            End If
            Exit Sub
        End If
        Form21.ShowDialog()
    End Sub

    ''' <summary>
    ''' Buttons 9 to 12 reveal a password by clearing its mask character. The mask comes back only
    ''' when Load runs again.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        TextBox3.PasswordChar = ""
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        TextBox4.PasswordChar = ""
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        TextBox1.PasswordChar = ""
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        TextBox6.PasswordChar = ""
    End Sub

    ''' <summary>
    ''' Save copies the controls of the active protocol's group into the shared settings, stores
    ''' them, reports the minimum client version and closes.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click

        If transfertyp = "SFTP" Then

            ' VersionBestimmen runs with forumnummer set to 0. The versionnummer read afterwards
            ' becomes mindestversionnummer.
            forumnummer = 0
            VersionBestimmen()

            SFTPPassword = TextBox1.Text
            SFTPSshHostKeyFingerprint = TextBox2.Text
            cpamasterpasswort = TextBox3.Text
            lizenznehmer = TextBox5.Text
            ' Stored through Str, so it keeps a leading space, which Val skips when Load reads it
            ' back.
            latenzintervall = Str(TrackBar1.Value)
            If CheckBox1.Checked = False Then
                optionzugriffipabhängig = "0"
            Else
                optionzugriffipabhängig = "1"
            End If

            'Version, die zuerst aktualisiert werden muss.
            mindestversionnummer = versionnummer

            ' Every shared value above is assigned before this save call runs. Setting
            ' mindestversionnummer also unlocks the other buttons.
            SFTPKonfigurationSpeichern()

            If optionenglisch = 0 Then
                MsgBox("Mindestanforderung an die CALDALIX-Web-Arbeitsplätze:" & vbNewLine & "Version " & mindestversionnummer, MsgBoxStyle.Information, "Mindestanforderung")
            Else
                MsgBox("Minimum requirements for the CALDALIX-Web-Clients:" & vbNewLine & "Release " & mindestversionnummer, MsgBoxStyle.Information, "Minimum Requirements")
            End If

            Me.Close()

        Else

            ' The FTP branch follows the same steps. It uses TextBox6, TextBox4, TextBox7,
            ' TrackBar2 and CheckBox2, and has no host key field.
            forumnummer = 0
            VersionBestimmen()

            FTPPassword = TextBox6.Text
            cpamasterpasswort = TextBox4.Text
            lizenznehmer = TextBox7.Text
            latenzintervall = Str(TrackBar2.Value)
            If CheckBox2.Checked = False Then
                optionzugriffipabhängig = "0"
            Else
                optionzugriffipabhängig = "1"
            End If

            'Version, die zuerst aktualisiert werden muss.
            mindestversionnummer = versionnummer

            FTPKonfigurationSpeichern()

            If optionenglisch = 0 Then
                MsgBox("Mindestanforderung an die CALDALIX-Web-Arbeitsplätze:" & vbNewLine & "Version " & mindestversionnummer, MsgBoxStyle.Information, "Mindestanforderung")
            Else
                MsgBox("Minimum requirements for the CALDALIX-Web-Clients:" & vbNewLine & "Release " & mindestversionnummer, MsgBoxStyle.Information, "Minimum Requirements")
            End If

            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Closes Form4, then End stops the whole application at once without running any further Close
    ''' handlers of this form.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Form4.Close()
        End
    End Sub

    ''' <summary>
    ''' Closes without copying anything from the controls, so the shared settings keep their earlier
    ''' values.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Empties the local backup folder, then fills it from the server with SFTPBackup or FTPBackup,
    ''' showing a wait cursor while it works.
    ''' </summary>
    Private Sub ButtonBackupDrücken()
        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie ein Backup anlegen.", MsgBoxStyle.Exclamation, "Backup")
            Else
                MsgBox("Please save the configuration of the server prior to backup all forums.", MsgBoxStyle.Exclamation, "Backup")
            End If
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' MkDir fails when the folder already exists, and that error is skipped here. Every later
        ' error jumps to FehlerBackup, which shows it and resets the cursor.
        On Error Resume Next
        MkDir(heimpfad & "\backup")
        On Error GoTo FehlerBackup

        ' Deletes every file in the backup folder and its subfolders, but not the subfolders
        ' themselves. The folder then holds only what this backup writes, and a later restore
        ' uploads all of it.
        For Each loDatei As String In My.Computer.FileSystem.GetFiles(heimpfad & "\backup", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            My.Computer.FileSystem.DeleteFile(loDatei)
        Next

        If transfertyp = "SFTP" Then
            SFTPBackup()
        Else
            ' Stores the FTP address and web path, joined with "/", in netzpfad and passes it on
            ' together with the FTP credentials.
            netzpfad = FTPAdresse & "/" & FTPwebpfad
            FTPBackup(netzpfad, FTPUserName, FTPPassword)
        End If

        Me.Cursor = Cursors.Default

        Exit Sub
FehlerBackup:
        Me.Cursor = Cursors.Default
        If optionenglisch = 0 Then
            MsgBox(ErrorToString(), vbCritical, "Fehler")
        Else
            MsgBox(ErrorToString(), vbCritical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Restores all forums. It checks that a saved configuration and a backup exist, asks for
    ''' confirmation, removes the files on the server, then uploads each file from heimpfad\backup.
    ''' </summary>
    Private Sub ButtonEinspielenDrücken()
        Dim dateiname As String
        Dim i

        If mindestversionnummer = "" Then
            If optionenglisch = 0 Then
                MsgBox("Bitte speichern Sie zuerst die Serverkonfiguration ab, bevor Sie ein Backup einspielen.", MsgBoxStyle.Exclamation, "Backup Einspielen")
            Else
                MsgBox("Please save the configuration of the server prior to restoring all forums from a backup.", MsgBoxStyle.Exclamation, "Restore from Backup")
            End If
            Exit Sub
        End If
        ' BackupDatumBestimmen must run before the checks below, because it sets both
        ' backupnonexistentflagge and backupdatum.
        BackupDatumBestimmen()
        ' A 1 here means the marker file caldalix-web-00.trm in the backup folder could not be
        ' read.
        If backupnonexistentflagge = 1 Then
            If optionenglisch = 0 Then
                MsgBox("Es wurde noch kein Backup angelegt, das eingespielt werden könnte.", MsgBoxStyle.Critical, "Backup Einspielen")
            Else
                MsgBox("There is no backup for restoring all forums.", MsgBoxStyle.Critical, "Restore from Backup")
            End If
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter does not start the
        ' irreversible restore.
        If optionenglisch = 0 Then
            Response = MsgBox("Soll das Backup aller Foren vom " & backupdatum & " eingespielt werden?" & vbNewLine & vbNewLine & "Sicherheitshinweis: Dieser Vorgang ist nicht umkehrbar.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Backup Einspielen")
        Else
            Response = MsgBox("Should all forums be restored from the back-up from " & backupdatum & "?" & vbNewLine & vbNewLine & "Notice: This process is irreversible.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Restore from Back-up")
        End If
        ' Only No cancels. Yes goes on to the deletion and upload.
        If Response = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' For SFTP, one session lists SFTPwebpfad and deletes each entry except ".", ".." and
        ' ".htaccess" through AlleServerDateienLöschenSFTP. If that session fails, the error is
        ' shown and the upload loop still runs.
        If transfertyp = "SFTP" Then
            Try

                ' Open a connection to the SFTP server.
                Dim sessionOptions As New SessionOptions

                With sessionOptions
                    .Protocol = Protocol.Sftp
                    .HostName = SFTPHostName
                    .UserName = SFTPUserName
                    .Password = SFTPPassword
                    .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
                End With

                Using session As New Session

                    session.Open(sessionOptions)

                    Dim directoryInfo As RemoteDirectoryInfo
                    directoryInfo = session.ListDirectory(SFTPwebpfad)
                    ' Loop to drop all files
                    For Each fileInfo As RemoteFileInfo In directoryInfo.Files
                        If (fileInfo.Name <> ".") And (fileInfo.Name <> "..") And (fileInfo.Name <> ".htaccess") Then
                            AlleServerDateienLöschenSFTP(fileInfo.Name)
                        End If
                    Next
                End Using

            Catch ex As Exception
                MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Fehler")
            End Try

            ' Loop to save all backup file onto the web-Server
            For Each backupdatei As String In My.Computer.FileSystem.GetFiles(heimpfad & "\backup", FileIO.SearchOption.SearchAllSubDirectories, "*.*")

                ' Each file gets its own session. An error for one file is shown, and the restore
                ' stops there.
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

                        ' Binary mode copies the bytes unchanged, with no line-ending conversion.
                        Dim transferOptions As New TransferOptions
                        transferOptions.TransferMode = TransferMode.Binary

                        ' Finds the last path separator. For "C:\h\backup\x.trm" (17 characters) i
                        ' ends at 12, and Right keeps the 5 characters "x.trm". Without a separator
                        ' i ends at 0 and the whole name is kept.
                        For i = Len(backupdatei) To 1 Step -1
                            If Mid(backupdatei, i, 1) = "\" Or Mid(backupdatei, i, 1) = "/" Then Exit For
                        Next i
                        dateiname = Microsoft.VisualBasic.Right(backupdatei, Len(backupdatei) - i)

                        Dim transferResult As TransferOperationResult
                        ' The False argument keeps the local source file after upload. Files found
                        ' in subfolders go to the flat web directory, so two files with the same
                        ' name end as one on the server.
                        transferResult = session.PutFiles(backupdatei, "/" & SFTPwebpfad & "/" & dateiname, False, transferOptions)
                        ' Throw on any error
                        transferResult.Check()

                    End Using

                Catch ex As Exception
                    MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Fehler")
                    Exit For
                End Try

            Next
        Else
            ' The FTP branch uses the same order: delete on the server, then upload flat by file
            ' name. The first error is shown and stops the restore.
            Try
                ' In this branch, the deletion and all uploads share one Try, so an exception
                ' anywhere stops the remaining uploads. Each upload sends the FTP user name and
                ' password.
                AlleServerDateienLöschenFTP()
                For Each loDatei As String In My.Computer.FileSystem.GetFiles(heimpfad & "\backup", FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    For i = Len(loDatei) To 1 Step -1
                        If Mid(loDatei, i, 1) = "\" Or Mid(loDatei, i, 1) = "/" Then Exit For
                    Next i
                    dateiname = Microsoft.VisualBasic.Right(loDatei, Len(loDatei) - i)
                    My.Computer.Network.UploadFile(loDatei, FTPAdresse & "/" & FTPwebpfad & "/" & dateiname, FTPUserName, FTPPassword)
                Next
            Catch ex As Exception
                MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Fehler")
            End Try
        End If

        ' Reached after both branches, because their errors are caught above, so the cursor is
        ' always reset here.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the marker file's time into backupdatum in the display format for the current
    ''' language, or sets backupnonexistentflagge to 1 when the file cannot be read.
    ''' </summary>
    Private Sub BackupDatumBestimmen()

        ' Cleared on each call, so an earlier failed lookup does not block a later restore.
        backupnonexistentflagge = 0

        On Error GoTo KeinBackup
        ' The marker file's date and time stand for the date of the whole backup. If the file is
        ' missing, the error jumps to KeinBackup.
        backupdatum = FileSystem.FileDateTime(heimpfad & "\backup\" & "caldalix-web-00.trm").ToString("dd.MM.yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)

        If optionenglisch = 1 Then
            ' The Date is text as "dd.MM.yyyy HH:mm:ss", whatever the regional settings. In that
            ' form the day is at 1, the month at 4, the year at 7 and the time at 12.
            Dim TZeitstunde As String = Mid(backupdatum, 12, 8)
            ' Moves the month in front of the day and uses "/" as the separator, turning the
            ' "dd.MM.yyyy" part into "MM/dd/yyyy".
            backupdatum = Mid(backupdatum, 4, 2) + "/" + Mid(backupdatum, 1, 2) + "/" + Mid(backupdatum, 7, 4)
            ' Converts the 24-hour time. "14:05:09" becomes "02:05:09 pm", "12" gets pm, "00"
            ' becomes "12" with am, and hours "01" to "11" keep their digits and get am.
            If Mid(TZeitstunde, 1, 2) = "00" Then
                ' Midnight is shown as 12 with am. "00:30:00" becomes "12:30:00 am".
                TZeitstunde = "12" + Mid(TZeitstunde, 3, 6) + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "01" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "02" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "03" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "04" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "05" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "06" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "07" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "08" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "09" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "10" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "11" Then
                TZeitstunde = TZeitstunde + " am"
            ElseIf Mid(TZeitstunde, 1, 2) = "12" Then
                ' Noon keeps its digits and gets pm. "12:10:00" becomes "12:10:00 pm".
                TZeitstunde = TZeitstunde + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "13" Then
                ' Hours 13 to 23 subtract 12 and get pm. "23:59:59" becomes "11:59:59 pm".
                TZeitstunde = "01" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "14" Then
                TZeitstunde = "02" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "15" Then
                TZeitstunde = "03" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "16" Then
                TZeitstunde = "04" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "17" Then
                TZeitstunde = "05" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "18" Then
                TZeitstunde = "06" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "19" Then
                TZeitstunde = "07" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "20" Then
                TZeitstunde = "08" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "21" Then
                TZeitstunde = "09" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "22" Then
                TZeitstunde = "10" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "23" Then
                TZeitstunde = "11" + Mid(TZeitstunde, 3, 6) + " pm"
            ElseIf Mid(TZeitstunde, 1, 2) = "24" Then
                TZeitstunde = "12" + Mid(TZeitstunde, 3, 6) + " am"
            End If
            ' Joins the converted date and time with a single space.
            backupdatum = backupdatum & " " & TZeitstunde
        End If

        Exit Sub
' Reached from any error after On Error GoTo. backupdatum keeps whatever value it held before.
KeinBackup:
        backupnonexistentflagge = 1
    End Sub

    ''' <summary>
    ''' Opens Form27 as a modal dialog.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Form27.ShowDialog()
    End Sub

End Class
