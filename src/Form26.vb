Public Class Form26

    Private Sub Form26_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackgroundImage = Form1.BackgroundImage

        TextBox1.Text = forumname
        TextBox2.Text = passwortadmin
        TextBox3.Text = passwortschreiben
        TextBox4.Text = passwortlesen

        If forumonlineflagge = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        If optionzellenmehrzeilig = "2" Then
            RadioButton3.Checked = True
        ElseIf optionzellenmehrzeilig = "1" Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        ' The document server (forum -4) has no cells, so the cell layout is offered for forums
        ' only.
        If forumnummer = -4 Then
            GroupBox5.Visible = False
            Me.Height = CheckBox1.Top + CheckBox1.Height + 50
        Else
            GroupBox5.Visible = True
            Me.Height = GroupBox5.Top + GroupBox5.Height + 50
        End If

        If optionenglisch = 0 Then
            If forumnummer = -4 Then
                Me.Text = "Einstellungen des CALDALIX-Web-Client-Dokumente-Servers"
            Else
                Me.Text = "Einstellungen des Forums " & forumname
            End If
        Else
            If forumnummer = -4 Then
                Me.Text = "Settings of the CALDALIX-Web-Client Document Server"
            Else
                Me.Text = "Settings of the Forum " & forumname
            End If
            GroupBox1.Text = "Name of the Forum"
            GroupBox2.Text = "Password for Administrators"
            GroupBox3.Text = "Password for Write Access"
            GroupBox4.Text = "Password for Read Only Access"
            CheckBox1.Text = "Forum is online"
            GroupBox5.Text = "Cells of the Forum"
            RadioButton1.Text = "Single line"
            RadioButton2.Text = "Several lines"
            RadioButton3.Text = "Time table"
            Button1.Text = "Save"
            Button2.Text = "Cancel"
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Cursor = Cursors.WaitCursor
        ' Keeps the live update of Form1 from loading the file while it is written.
        dateiladenblockflagge = 1

        ' webdatei and the grid size follow forumnummer again (caldalix-web-dk.trm for -4).
        VersionBestimmen()

        ' Online, a forum is reloaded first, so the cells written by others since the last load
        ' are kept in the saved file. The settings below replace what the reload read.
        If forumnummer <> -4 And Form1.CheckBox1.Checked = True Then
            LadeProzess()
            If keinedateiflagge = 1 Then
                dateiladenblockflagge = 0
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        forumname = TextBox1.Text
        passwortadmin = TextBox2.Text
        passwortschreiben = TextBox3.Text
        passwortlesen = TextBox4.Text

        If CheckBox1.Checked = True Then
            forumonlineflagge = "1"
        Else
            forumonlineflagge = "0"
        End If

        If forumnummer <> -4 Then
            If RadioButton1.Checked = True Then optionzellenmehrzeilig = "0"
            If RadioButton2.Checked = True Then optionzellenmehrzeilig = "1"
            If RadioButton3.Checked = True Then optionzellenmehrzeilig = "2"
        End If

        DateiSpeichern()

        If forumnummer = -4 Then

            ' The document server is always saved on the server, with the -ct stamp for the open
            ' document lists and the -ft stamp for Form4.
            If transfertyp = "SFTP" Then DateiHochladenSFTP()
            If transfertyp = "FTP" Then DateiHochladenFTP()

            CloudDateiZeitSpeichern()
            If transfertyp = "SFTP" Then CloudDateiZeitHochladenSFTP() Else CloudDateiZeitHochladenFTP()

            ForumDateiZeitSpeichern()
            If transfertyp = "SFTP" Then ForumDateiZeitHochladenSFTP() Else ForumDateiZeitHochladenFTP()

        Else

            If Form1.CheckBox1.Checked = True Then
                If transfertyp = "SFTP" Then DateiHochladenSFTP()
                If transfertyp = "FTP" Then DateiHochladenFTP()

                ForumDateiZeitSpeichern()
                If transfertyp = "SFTP" Then ForumDateiZeitHochladenSFTP() Else ForumDateiZeitHochladenFTP()
            End If

            Latenzzeit()
            LadeProzess()

        End If

        dateiladenblockflagge = 0
        Me.Cursor = Cursors.Default

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

End Class
