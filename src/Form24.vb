''' <summary>
''' Lists the documents on a remote server in DataGridView1 and lets the user open, upload, rename
''' and delete them over SFTP or FTP, as chosen by transfertyp. The work runs through shared
''' module-level state: heimpfad is the local folder, webdatei is the file name the transfer
''' routines act on, and serverzugriffverweigernflagge carries the result of the name check. After a
''' change on the server, a timestamp is saved and uploaded. Timer1 compares a freshly downloaded
''' timestamp with the one taken at load and reloads the list when they differ. Upload and rename
''' save webdatei first and restore it when they finish.
''' </summary>
Public Class Form24


    ''' <summary>
    ''' Setting a radio button's Checked here can raise its CheckedChanged handler, which saves the
    ''' options and refreshes the list before the rest of the load runs.
    ''' </summary>
    Private Sub Form24_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackgroundImage = Form1.BackgroundImage

        If cloudaufsteigendsortierenflagge = 1 Then RadioButton1.Checked = True Else RadioButton2.Checked = True

        If optionenglisch = 1 Then
            Me.Text = "CALDALIX-Web-Client Document Server"
            RadioButton1.Text = "ascending"
            RadioButton2.Text = "descending"
            GroupBox1.Text = "Sort"
            Label4.Text = "Open Document from Server"
            Label1.Text = "Save Document on Server"
            Label6.Text = "Rename Document on Server"
            Label2.Text = "Delete Document on Server"
            Label3.Text = "Settings of this Forum"
            Label5.Text = "Delete all Local Files"
        End If

        ' The timestamp read here becomes clouddateizeitalt, the baseline that Timer1_Tick
        ' compares against to detect changes made by other clients.
        CloudDateiZeitDownstreamen()
        clouddateizeitalt = clouddateizeit
    End Sub

    ''' <summary>
    ''' Form4 is rebuilt only when the forum timestamp differs from forumdateizeitalt. Its Button23
    ''' is hidden when benutzerlistefreischaltung is 0 and shown for any other value.
    ''' </summary>
    Private Sub Form24_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ForumDateiZeitDownstreamen()

        If forumdateizeitalt <> forumdateizeit Then Form4Vorbereiten()

        If benutzerlistefreischaltung = 0 Then
            Form4.Button23.Visible = False
        Else
            Form4.Button23.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The grid takes the width left over after the button column, the label column and margins.
    ''' For example, with width 800, grid left 10, button 40 and label 200, it gets
    ''' 800-20-20-40-200-10 = 510. Buttons sit 10 px right of the grid, labels directly after the
    ''' buttons, and GroupBox1 sits 10 px below Button5.
    ''' </summary>
    Private Sub Form24_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        DataGridView1.Width = Me.Width - (DataGridView1.Left * 2) - 20 - Button1.Width - Label4.Width - 10
        DataGridView1.Height = Me.Height - (DataGridView1.Top * 2) - 50

        Button1.Left = DataGridView1.Left + DataGridView1.Width + 10
        Label4.Left = Button1.Left + Button1.Width
        Button2.Left = Button1.Left
        Button3.Left = Button1.Left
        Label2.Left = Label4.Left
        Label1.Left = Label4.Left
        Button4.Left = Button1.Left
        Label3.Left = Label4.Left
        Button6.Left = Button1.Left
        Label6.Left = Label4.Left
        Button5.Left = Button1.Left
        Label5.Left = Label4.Left
        GroupBox1.Left = Button4.Left
        GroupBox1.Top = Button5.Top + Button5.Height + 10

    End Sub

    ''' <summary>
    ''' The button and a double-click on the grid share Button1Drücken, so both download and open
    ''' the document the same way.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Button1Drücken()

    End Sub

    ''' <summary>
    ''' Uploads a chosen local file: it copies the file into heimpfad, checks its name against the
    ''' list, transfers it, publishes a new timestamp, refreshes the list and calls
    ''' DateiSofortLöschen.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim UploadDateiname, auslesedateiname As String
        Dim l As Object

        UploadDateiname = ""

        OpenFileDialog1.InitialDirectory = heimpfad

        If optionenglisch = 0 Then
            OpenFileDialog1.Filter = "Dokumente|*.docx;*.doc;*.jpg;*.jpeg;*.bmp;*.png;*.gif;*.txt;*.rtf;*.pdf;*.odt"
            OpenFileDialog1.Title = "Dokument auf CALDALIX-Web-Client-Dokumente-Server Speichern"
        Else
            OpenFileDialog1.Filter = "Documents|*.docx;*.doc;*.jpg;*.jpeg;*.bmp;*.png;*.gif;*.txt;*.rtf;*.pdf;*.odt"
            OpenFileDialog1.Title = "Save Document on CALDALIX-Web-Client-Document-Server"
        End If

        OpenFileDialog1.FileName = ""

        OpenFileDialog1.ShowDialog()
        UploadDateiname = OpenFileDialog1.FileName

        auslesedateiname = UploadDateiname

        ' Cancelling the dialog leaves FileName empty, so nothing is changed or uploaded.
        If UploadDateiname = "" Then Exit Sub

        SetAttr(auslesedateiname, vbNormal)

        Dim altewebdatei As String

        altewebdatei = webdatei

        ' Cuts the path at the first separator on each pass until only the bare name remains, for
        ' example "C:\a\b.pdf" becomes "a\b.pdf" and then "b.pdf".
        While InStr(UploadDateiname, Path.DirectorySeparatorChar)

            l = InStr(UploadDateiname, Path.DirectorySeparatorChar)
            If l <> 0 Then UploadDateiname = Strings.Right(UploadDateiname, Len(UploadDateiname) - l)

        End While

        webdatei = UploadDateiname

        ' This is a case-insensitive prefix test against heimpfad. A file picked from inside
        ' heimpfad is used where it is, and any other file is copied there under its bare name.
        If UCase(Strings.Left(auslesedateiname, Len(heimpfad))) <> UCase(heimpfad) Then

            ' Clearing the attribute may fail when no file of that name exists yet, so errors are
            ' ignored for this one call. The handler is re-armed so that a failing FileCopy jumps
            ' to FehlerDokumentSpeichern.
            On Error Resume Next
            SetAttr(heimpfad + "\" + webdatei, vbNormal)
            On Error GoTo FehlerDokumentSpeichern
            FileCopy(auslesedateiname, heimpfad + "\" + webdatei)
        End If

        ' A non-admin is refused if the bare name already appears in the grid, and webdatei is
        ' restored before leaving.
        PrüfenExistDokumentAufServer()

        If serverzugriffverweigernflagge = 1 Then
            webdatei = altewebdatei
            If optionenglisch = 0 Then
                MsgBox("Ein Dokument mit diesem Namen existiert bereits auf dem Server. Nur Administratoren dürfen dieses Dokument überschreiben.", vbCritical, "Dokument in CALDALIX-Web-Client Speichern")
            Else
                MsgBox("A document with this name already exists on the Server. Administrators only are allowed to overwrite this document.", vbCritical, "Save Document on CALDALIX-Web-Client Server")
            End If
            Exit Sub
        End If

        ' Only the values "SFTP" and "FTP" trigger a transfer. For the timestamp upload below, any
        ' value other than "SFTP" takes the FTP branch.
        Me.Cursor = Cursors.WaitCursor

        If transfertyp = "SFTP" Then DateiHochladenSFTP()
        If transfertyp = "FTP" Then DateiHochladenFTP()

        Me.Cursor = Cursors.Default

        ' webdatei is restored before the timestamp and list routines run, so they see the value
        ' they had before the upload.
        webdatei = altewebdatei

        CloudDateiZeitSpeichern()

        If transfertyp = "SFTP" Then CloudDateiZeitHochladenSFTP() Else CloudDateiZeitHochladenFTP()

        DokumenteAufServerAnzeigen()

        DateiSofortLöschen()


        Exit Sub

' Reached from errors raised after the handler is armed. It restores webdatei and the cursor
' before reporting the failure.
FehlerDokumentSpeichern:
        webdatei = altewebdatei
        Me.Cursor = Cursors.Default
        If optionenglisch = 0 Then
            Response = MsgBox("Der Dateitransfer ist fehlgeschlagen.", vbCritical, "Dokument in CALDALIX-Web-Client Speichern")
        Else
            Response = MsgBox("The file could not be uploaded.", vbCritical, "Save Document on CALDALIX-Web-Client Server")
        End If
    End Sub

    ''' <summary>
    ''' Downloads the selected document into heimpfad and opens it with its associated program. A
    ''' failure to start that program is ignored by On Error Resume Next.
    ''' </summary>
    Private Sub Button1Drücken()

        DokumentDownloaden()
        On Error Resume Next
        Process.Start(heimpfad + "\" + dokumentname)
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Button1Drücken()

    End Sub

    ''' <summary>
    ''' Only users whose benutzertyp is "admin" get as far as the confirmation and the server
    ''' delete.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If benutzertyp <> "admin" Then
            If optionenglisch = 0 Then
                MsgBox("Nur Administratoren dürfen Dokumente im CALDALIX-Web löschen.", vbCritical, "Dokument in CALDALIX-Web-Client Löschen")
            Else
                MsgBox("Only Administrators only are allowed to delete Documents from the CALDALIX-Web-Client-Document Server.", vbCritical, "Delete Document on CALDALIX-Web-Client Server")
            End If
            Exit Sub
        End If

        Button3Drücken()

    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. After the delete, a new timestamp is published so that
    ''' other clients' timers reload their lists.
    ''' </summary>
    Private Sub Button3Drücken()

        If optionenglisch = 0 Then
            Response = MsgBox("Soll das ausgewählte Dokument wirklich gelöscht werden?", vbQuestion + vbYesNo + vbDefaultButton2, "Dokument Löschen")
        Else
            Response = MsgBox("Are you sure you want to delete this document?", vbQuestion + vbYesNo + vbDefaultButton2, "Delete Document")
        End If

        If Response = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        If transfertyp = "SFTP" Then ServerDateiLöschenSFTP()
        If transfertyp = "FTP" Then ServerDateiLöschenFTP()

        Me.Cursor = Cursors.Default

        CloudDateiZeitSpeichern()

        If transfertyp = "SFTP" Then CloudDateiZeitHochladenSFTP() Else CloudDateiZeitHochladenFTP()

        DokumenteAufServerAnzeigen()

    End Sub

    ''' <summary>
    ''' A right-click deletes by going through Button3_Click, so the admin check still applies.
    ''' Nothing happens while Button3 is disabled.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Button3.Enabled Then

                Button3_Click(sender, e)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Scans column 0 of every grid row for a cell equal to webdatei. The flag ends as 1 only for a
    ''' non-admin with a matching name, so an empty grid or an admin user always leaves it 0.
    ''' </summary>
    Private Sub PrüfenExistDokumentAufServer()
        Dim n As Integer
        Dim dateizahl As Integer


        serverzugriffverweigernflagge = 0

        dateizahl = DataGridView1.Rows.Count
        For n = 0 To dateizahl - 1
            If webdatei = DataGridView1(0, n).Value And benutzertyp <> "admin" Then serverzugriffverweigernflagge = 1
        Next

    End Sub

    ''' <summary>
    ''' Fills Form26 with the current passwords and online state, then shows it modally.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Form26.TextBox2.Text = passwortadmin
        Form26.TextBox3.Text = passwortschreiben
        Form26.TextBox4.Text = passwortlesen

        If forumonlineflagge = "1" Then
            Form26.CheckBox1.Checked = True
        Else
            Form26.CheckBox1.Checked = False
        End If

        Form26.ShowDialog()

    End Sub

    ''' <summary>
    ''' Switching the selection raises this handler and RadioButton2's handler. Both set the flag to
    ''' the same value, so the options are saved and the list refreshed twice.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        If RadioButton1.Checked = True Then cloudaufsteigendsortierenflagge = 1 Else cloudaufsteigendsortierenflagge = 0

        OptionenSpeichern()

        DokumenteAufServerAnzeigen()

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        If RadioButton2.Checked = True Then cloudaufsteigendsortierenflagge = 0 Else cloudaufsteigendsortierenflagge = 1

        OptionenSpeichern()

        DokumenteAufServerAnzeigen()

    End Sub

    ''' <summary>
    ''' There is no Handles clause here; Button5 is wired to Button5_Click_1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DokumenteAufServerAnzeigen()

    End Sub

    ''' <summary>
    ''' Renames a server document: it downloads the current copy, lets Form29 supply the new name,
    ''' runs the same duplicate check as upload, renames the local file, uploads it, deletes on the
    ''' server and publishes a new timestamp.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim altewebdatei As String

        altewebdatei = webdatei

        DokumentDownloadenOhneÜberschreibenRückfrage()

        dokumentumbenennenabbruchflagge = 0

        Form29.TextBox1.Text = dokumentname
        Form29.ShowDialog()

        ' If Form29 reports an abort, the routine leaves before any local or server change.
        If dokumentumbenennenabbruchflagge = 1 Then Exit Sub

        PrüfenExistDokumentAufServer()

        If serverzugriffverweigernflagge = 1 Then
            webdatei = altewebdatei
            If optionenglisch = 0 Then
                MsgBox("Ein Dokument mit diesem Namen existiert bereits auf dem Server. Nur Administratoren dürfen dieses Dokument überschreiben.", vbCritical, "Dokument in CALDALIX-Web-Client Speichern")
            Else
                MsgBox("A document with this name already exists on the Server. Only Administrators are allowed to overwrite this Document.", vbCritical, "Save Document on CALDALIX-Web-Client Server")
            End If
            Exit Sub
        End If

        ' From here on, errors such as a failed local rename go to FehlerDokumentUmbenennen, which
        ' shows the runtime error text.
        On Error GoTo FehlerDokumentUmbenennen

        Rename(heimpfad + "\" + dokumentname, heimpfad + "\" + webdatei)

        Me.Cursor = Cursors.WaitCursor

        If transfertyp = "SFTP" Then DateiHochladenSFTP()
        If transfertyp = "FTP" Then DateiHochladenFTP()

        If transfertyp = "SFTP" Then ServerDateiLöschenSFTP()
        If transfertyp = "FTP" Then ServerDateiLöschenFTP()

        Me.Cursor = Cursors.Default

        CloudDateiZeitSpeichern()

        If transfertyp = "SFTP" Then CloudDateiZeitHochladenSFTP() Else CloudDateiZeitHochladenFTP()

        webdatei = altewebdatei
        DokumenteAufServerAnzeigen()

        webdatei = altewebdatei

        Exit Sub

FehlerDokumentUmbenennen:
        webdatei = altewebdatei
        Me.Cursor = Cursors.Default
        If optionenglisch = 0 Then
            MsgBox(ErrorToString(), vbCritical, "FehlerDokumentUmbenennen")
        Else
            MsgBox(ErrorToString(), vbCritical, "Error")
        End If
    End Sub


    ''' <summary>
    ''' Polls for changes to the server. Once the form is hidden, including after Close, each tick
    ''' returns at once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If Me.Visible = False Then Exit Sub

        ' An offline flag set elsewhere is consumed and reset here. The form is hidden and closed
        ' first, and DoEvents lets that take effect before the message box appears.
        If cloudofflineflagge = 1 Then
            cloudofflineflagge = 0
            Me.Visible = False
            Close()
            Application.DoEvents()
            If optionenglisch = 0 Then
                MsgBox("Das Forum Web-Client-Dokumente-Server ist offline.", vbExclamation, "Forum Offline")
            Else
                MsgBox("The forum Web-Client-Document-Server is offline.", vbExclamation, "Forum offline")
            End If
            Exit Sub
        End If

        CloudDateiZeitDownstreamen()

        ' When the timestamp changed, forumnummer -4 selects the document-server forum for
        ' VersionBestimmen and LadeProzess. Non-admins are then shut out if the reloaded
        ' forumonlineflagge is not "1".
        If clouddateizeitalt <> clouddateizeit Then

            forumnummer = -4                        'Das es sich um ein Dateiserverforum handelt

            VersionBestimmen()
            LadeProzess()

            If forumonlineflagge <> "1" And benutzertyp <> "admin" Then
                Me.Visible = False
                Close()
                Application.DoEvents()

                If optionenglisch = 0 Then
                    MsgBox("Das Forum Web-Client-Dokumente-Server ist offline.", vbExclamation, "Forum Offline")
                Else
                    MsgBox("The forum Web-Client-Document-Server is offline.", vbExclamation, "Forum offline")
                End If
                Exit Sub
            End If

            DokumenteAufServerAnzeigen()

        End If

    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. Only the local copies are removed by
    ''' LokaleDokumenteLöschen, and the server list is left untouched.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        If optionenglisch = 0 Then
            Response = MsgBox("Sollen wirklich alle kopierten Dateien im lokalen Heimpfad gelöscht werden?", vbQuestion + vbYesNo + vbDefaultButton2, "Löschen")
        Else
            Response = MsgBox("Are you sure to delete all local files of your homepath?", vbQuestion + vbYesNo + vbDefaultButton2, "Delete")
        End If

        If Response = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Module2_AutoSuch.LokaleDokumenteLöschen()
        Me.Cursor = Cursors.Default

    End Sub
End Class
