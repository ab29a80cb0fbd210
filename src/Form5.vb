Option Explicit On
''' <summary>
''' Login dialog for one forum: the user picks an access level with three radio buttons, enters a
''' password, and on a match the main form Form1 is set up for that level and this dialog closes.
''' Module-level state links it to the rest of the program: passwortspeicher keeps saved passwords
''' per forum, with forumnummer selecting the row and columns 1, 2 and 3 holding the admin, write
''' and read-only passwords, and benutzertyp records the level granted. Both the OK button and Enter
''' in the password box run Button1Druecken. Cancel sets forumwahlabbruchflagge and closes. Password
''' masking is reset to "*" on load and by each dialog button, and Button4 toggles it.
''' </summary>
Public Class Form5

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Masking is restored first so the next time the dialog opens it starts hidden, whatever
        ' Button4 left behind.
        optionpasswortanzeigen = "0"
        ' Passwort im Klartext nicht anzeigen
        TextBox1.PasswordChar = "*"

        ' Setting this flag to 1 is the only signal this form gives that the login was abandoned
        ' rather than completed.
        forumwahlabbruchflagge = 1
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        optionpasswortanzeigen = "0"
        ' Passwort im Klartext nicht anzeigen
        TextBox1.PasswordChar = "*"

        ' The mask is reset before checking, so even a failed attempt leaves the password hidden
        ' again.
        Button1Druecken()

    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        optionpasswortanzeigen = "0"
        ' Passwort im Klartext nicht anzeigen
        TextBox1.PasswordChar = "*"

        ' Shrinks the form to end 50 pixels below CheckBox1. For example, a Top of 200 and a
        ' Height of 17 give a form height of 267.
        Me.Height = CheckBox1.Top + CheckBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        ' Only 0 gives the German title; any other value gives the English one.
        If optionenglisch = 0 Then
            Me.Text = "Anmeldung von " & System.Environment.UserName & " in Forum " & forumname
        Else
            Me.Text = "Access for " & System.Environment.UserName & " to forum " & forumname
        End If

        TextBox1.Text = ""

        ' Unlike the title, the control captions change only for exactly 1. Any other nonzero
        ' value keeps the designer captions.
        If optionenglisch = 1 Then
            Button2.Text = "Cancel"
            GroupBox1.Text = "You are accessing as"
            RadioButton2.Text = "User with Write Access"
            RadioButton3.Text = "User with Read Only Access"
            GroupBox2.Text = "Your password is"
            CheckBox1.Text = "Save password"
        End If

        ' Bedingt True oder False setzen
        If optionallepasswortespeichern = 0 Then
            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = True
        End If
        ' Prefills from column 2, the write-access slot, whichever radio button is checked when
        ' the form opens. The CheckedChanged handlers below swap in the matching slot once the
        ' selection changes.
        TextBox1.Text = passwortspeicher(forumnummer, 2)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox(passwortadmin, MsgBoxStyle.Information, "passwortadmin")
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the same login path as Button1, but without the mask reset that Button1_Click
        ' does.
        If e.KeyCode = Keys.Enter Then
            Button1Druecken()
        End If
    End Sub

    ''' <summary>
    ''' Public, so other code can trigger a login attempt with whatever is currently in the password
    ''' box and radio buttons.
    ''' </summary>
    Public Sub Button1Druecken()

        ' The save-passwords option is stored before the password is checked, so it changes even
        ' when the attempt fails.
        If CheckBox1.Checked = True Then
            optionallepasswortespeichern = 1
        Else
            optionallepasswortespeichern = 0
        End If

        ' Textfelder löschen
        Form1.DataGridView1.Rows.Clear()
        Dim I As Object
        On Error Resume Next
        For I = 0 To zeilenmax
            Form1.DataGridView1.Rows.RemoveAt(I)
        Next I

        ' Textfelder mit leeren Inhalten wie zu Anfang erzeugen
        Dim AddRow(0) As String
        AddRow(0) = ""
        On Error Resume Next
        ' Refills the grid with zeilenmax single-column empty rows (1 to zeilenmax inclusive).
        ' Because On Error Resume Next stays active for the rest of this method, any runtime error
        ' in the later steps is skipped and execution goes on with the next statement.
        For I = 1 To zeilenmax
            Form1.DataGridView1.Rows.Add(AddRow)
        Next I
        Form1.DataGridView1.Refresh()

        ' Cleared before the password check, so a failed attempt also resets it along with the
        ' emptied grid.
        foruminitialisierenflagge = 0

        ' The admin level accepts either of two passwords. The check order matters: the first
        ' branch whose radio button is checked and whose password matches wins, and otherwise the
        ' error message is shown and the dialog stays open.
        If RadioButton1.Checked = True And (TextBox1.Text = passwortadmin Or TextBox1.Text = cpamasterpasswort) Then
            ' A password is written back only to the column of the level that was granted: 1 for
            ' admin, 2 for write, 3 for read-only.
            If CheckBox1.Checked = True Then
                passwortspeicher(forumnummer, 1) = TextBox1.Text
            End If

            ' benutzertyp holds one of "admin", "schreiben" or "lesen", depending on the branch
            ' taken.
            benutzertyp = "admin"
            If optionenglisch = 0 Then
                Form1.Label1.Text = "Administratorzugriff"
            Else
                Form1.Label1.Text = "Administrator Access"
            End If
            Form1.Label2.Text = forumname
            Form1.Label39.Enabled = True
            Form1.PictureBox1.Enabled = True
            Form1.PictureBox2.Enabled = True
            Form1.PictureBox3.Enabled = True

            Form1.Label80.Enabled = True
            Form1.Label75.Enabled = True
            Form1.Label76.Enabled = True
            Form1.Label77.Enabled = True
            Form1.Label78.Enabled = True
            Form1.Label79.Enabled = True
            Form1.Label46.Enabled = True
            Form1.Label47.Enabled = True
            Form1.Label48.Enabled = True
            Form1.CheckBox1.Checked = True

            Form1.Label40.Enabled = True
            Form1.Label42.Enabled = True
            Form1.Label43.Enabled = True

            Form1.Label49.Enabled = True
            Form1.Label50.Enabled = True
            Form1.Label51.Enabled = True
            Form1.Label52.Enabled = True
            Form1.Label53.Enabled = True
            Form1.Label54.Enabled = True
            Form1.Label55.Enabled = True
            Form1.Label56.Enabled = True
            Form1.Label57.Enabled = True
            Form1.Label58.Enabled = True
            Form1.Label59.Enabled = True
            Form1.Label60.Enabled = True
            Form1.Label62.Enabled = True
            Form1.Label63.Enabled = True

            Form1.Label72.Enabled = True
            Form1.Label73.Enabled = True
            Form1.Label74.Enabled = True
            Form1.Label81.Enabled = True
            Form1.Label83.Enabled = True
            Form1.Label85.Enabled = True

            ' Only the admin branch can show Form1.CheckBox1, and only when forumonlineflagge is
            ' not "1". The other two levels always hide it.
            If forumonlineflagge = "1" Then
                Form1.CheckBox1.Visible = False
            Else
                Form1.CheckBox1.Visible = True
            End If

            Form1.CheckBox1.Checked = True

            Form1.Label88.Visible = False
            Form1.Label89.Visible = False

            Form1.Visible = True
            Form1.Refresh()

            textfeldaltLöschen()

            ' All three branches set this flag and then switch Form1 to its third tab (index 2).
            gitterladenerzwingenflagge = 1
            Form1.TabControl1.SelectTab(2)
            ' The admin and write levels set benutzerlistefreischaltung to 1. The read-only branch
            ' leaves it unchanged.
            benutzerlistefreischaltung = 1
            Me.Close()
        ElseIf RadioButton2.Checked = True And TextBox1.Text = passwortschreiben Then

            If CheckBox1.Checked = True Then
                passwortspeicher(forumnummer, 2) = TextBox1.Text
            End If

            benutzertyp = "schreiben"
            If optionenglisch = 0 Then
                Form1.Label1.Text = "Schreibzugriff"
            Else
                Form1.Label1.Text = "Write Access"
            End If
            Form1.Label2.Text = forumname

            Form1.Label39.Enabled = True
            Form1.PictureBox1.Enabled = True
            Form1.PictureBox2.Enabled = True
            Form1.PictureBox3.Enabled = True

            ' The write level gets the same controls as admin, except that Label75 to Label80 and
            ' the group below (Label72 to 74, 81, 83, 85) are disabled.
            Form1.Label80.Enabled = False
            Form1.Label75.Enabled = False
            Form1.Label76.Enabled = False
            Form1.Label77.Enabled = False
            Form1.Label78.Enabled = False
            Form1.Label79.Enabled = False
            Form1.Label46.Enabled = True
            Form1.Label47.Enabled = True
            Form1.Label48.Enabled = True
            Form1.CheckBox1.Checked = True

            Form1.Label40.Enabled = True
            Form1.Label42.Enabled = True
            Form1.Label43.Enabled = True

            Form1.Label49.Enabled = True
            Form1.Label50.Enabled = True
            Form1.Label51.Enabled = True
            Form1.Label52.Enabled = True
            Form1.Label53.Enabled = True
            Form1.Label54.Enabled = True
            Form1.Label55.Enabled = True
            Form1.Label56.Enabled = True
            Form1.Label57.Enabled = True
            Form1.Label58.Enabled = True
            Form1.Label59.Enabled = True
            Form1.Label60.Enabled = True
            Form1.Label62.Enabled = True
            Form1.Label63.Enabled = True

            Form1.Label72.Enabled = False
            Form1.Label73.Enabled = False
            Form1.Label74.Enabled = False
            Form1.Label81.Enabled = False
            Form1.Label83.Enabled = False
            Form1.Label85.Enabled = False

            Form1.CheckBox1.Visible = False
            Form1.CheckBox1.Checked = True
            Form1.Label88.Visible = False
            Form1.Label89.Visible = False

            Form1.Visible = True
            Form1.Refresh()

            textfeldaltLöschen()

            gitterladenerzwingenflagge = 1
            Form1.TabControl1.SelectTab(2)
            benutzerlistefreischaltung = 1

            Me.Close()
        ElseIf RadioButton3.Checked = True And TextBox1.Text = passwortlesen Then

            If CheckBox1.Checked = True Then
                passwortspeicher(forumnummer, 3) = TextBox1.Text
            End If

            benutzertyp = "lesen"
            If optionenglisch = 0 Then
                Form1.Label1.Text = "Lesezugriff"
            Else
                Form1.Label1.Text = "Read Only"
            End If
            Form1.Label2.Text = forumname

            ' The read-only level disables every control that the other two levels enable,
            ' including the picture boxes.
            Form1.Label39.Enabled = False
            Form1.PictureBox1.Enabled = False
            Form1.PictureBox2.Enabled = False
            Form1.PictureBox3.Enabled = False
            Form1.Label80.Enabled = False
            Form1.Label75.Enabled = False
            Form1.Label76.Enabled = False
            Form1.Label77.Enabled = False
            Form1.Label78.Enabled = False
            Form1.Label79.Enabled = False
            Form1.Label46.Enabled = False
            Form1.Label47.Enabled = False
            Form1.Label48.Enabled = False
            Form1.CheckBox1.Checked = True

            Form1.Label40.Enabled = False
            Form1.Label42.Enabled = False
            Form1.Label43.Enabled = False

            Form1.Label49.Enabled = False
            Form1.Label50.Enabled = False
            Form1.Label51.Enabled = False
            Form1.Label52.Enabled = False
            Form1.Label53.Enabled = False
            Form1.Label54.Enabled = False
            Form1.Label55.Enabled = False
            Form1.Label56.Enabled = False
            Form1.Label57.Enabled = False
            Form1.Label58.Enabled = False
            Form1.Label59.Enabled = False
            Form1.Label60.Enabled = False
            Form1.Label62.Enabled = False
            Form1.Label63.Enabled = False

            Form1.Label72.Enabled = False
            Form1.Label73.Enabled = False
            Form1.Label74.Enabled = False
            Form1.Label81.Enabled = False
            Form1.Label83.Enabled = False
            Form1.Label85.Enabled = False

            Form1.CheckBox1.Visible = False
            Form1.CheckBox1.Checked = True
            Form1.Label88.Visible = False
            Form1.Label89.Visible = False

            Form1.Visible = True
            Form1.Refresh()

            textfeldaltLöschen()

            gitterladenerzwingenflagge = 1
            Form1.TabControl1.SelectTab(2)

            ' The dialog closes only after a successful login. A wrong password keeps it open for
            ' another try.
            Me.Close()

        Else
            ' Shown when no branch matched, which also covers a correct password entered with the
            ' wrong access level selected.
            If optionenglisch = 0 Then
                MsgBox("Das Passwort ist falsch!", MsgBoxStyle.Critical, "Anmeldung im Forum")
            Else
                MsgBox("The password entered is incorrect!", MsgBoxStyle.Critical, "Access to Forum")
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Passwort anzeigen on/off
        If optionpasswortanzeigen = "0" Then
            ' The flag is kept as the string "0" or "1", not as a number.
            optionpasswortanzeigen = "1"
            ' Passwort im Klartext anzeigen
            TextBox1.PasswordChar = ""
        Else
            optionpasswortanzeigen = "0"
            ' Passwort im Klartext nicht anzeigen
            TextBox1.PasswordChar = "*"
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        ' For forum number -4 the password box keeps its contents when the selection changes. For
        ' any other number it is overwritten with the saved password for the chosen level, even if
        ' that is empty.
        If forumnummer <> -4 Then
            TextBox1.Text = passwortspeicher(forumnummer, 1)
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Same rule as RadioButton1, using the write-access slot (column 2).
        If forumnummer <> -4 Then
            TextBox1.Text = passwortspeicher(forumnummer, 2)
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Same rule again, using the read-only slot (column 3).
        If forumnummer <> -4 Then
            TextBox1.Text = passwortspeicher(forumnummer, 3)
        End If
    End Sub
End Class
