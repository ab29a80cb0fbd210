''' <summary>
''' Login dialog for the document server: the user picks one of three roles (admin, write,
''' read-only), types a password, and confirming compares it with the shared password for that role.
''' A match sets the shared role variable, enables a role-specific set of Form24 buttons, optionally
''' keeps the password in row 21 of the shared password store (column 1 admin, 2 write, 3 read) and
''' closes the form. Loading prefills the box from that store, and picking a role refills it. Cancel
''' sets a shared abort flag instead.
''' </summary>
Public Class Form25
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Masking is reset before validating, so the shared show-password flag and the box agree
        ' whatever the outcome.
        optionpasswortanzeigen = "0"
        TextBox1.PasswordChar = "*"
        Button1DrueckenForm25()


        ' Cleared first, then set to 1 only when the forum is not online and the login did not
        ' yield admin.
        cloudofflineflagge = 0

        ' These steps run after Button1DrueckenForm25 and whether or not the password matched,
        ' since that method returns no result; benutzertyp therefore already holds the login
        ' outcome when tested below.
        forumnummer = -4
        VersionBestimmen()
        LadeProzess()
        If Not (forumonlineflagge = "1") And Not (benutzertyp = "admin") Then
            cloudofflineflagge = 1
        End If

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click


        ' Toggles between masked and plain text, keeping the shared flag and PasswordChar in step.
        If optionpasswortanzeigen = "0" Then
            optionpasswortanzeigen = "1"
            TextBox1.PasswordChar = ""
        Else
            optionpasswortanzeigen = "0"
            TextBox1.PasswordChar = "*"
        End If


    End Sub

    Private Sub Form25_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        optionpasswortanzeigen = "0"
        TextBox1.PasswordChar = "*"
        ' Shrinks the form so it ends 50 pixels below the save-password checkbox.
        Me.Height = CheckBox1.Top + CheckBox1.Height + 50


        Me.BackgroundImage = Form1.BackgroundImage


        If optionenglisch = 0 Then
            Me.Text = "Anmeldung von " & System.Environment.UserName & " in Forum CALDALIX-Web-Client-Dokumente-Server"
        Else
            Me.Text = System.Environment.UserName & " accessing CALDALIX-Web-Client-Document Server"

        End If
        TextBox1.Text = ""
        ' From here on, any runtime error in this handler is skipped and execution continues with
        ' the next statement.
        On Error Resume Next
        ' While the forum is offline, only the admin role can be chosen.
        If forumonlineflagge = 0 Then
            RadioButton1.Checked = True
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
        Else
            RadioButton2.Enabled = True
            RadioButton3.Enabled = True

        End If
        If optionenglisch = 1 Then
            Me.Text = "Access to CALDALIX-Web-Client Document Server"
            Button2.Text = "Cancel"
            GroupBox1.Text = "You are accessing as"
            GroupBox2.Text = "Your Password is"
            RadioButton2.Text = "User with Write Access"
            RadioButton3.Text = "User with Read Only Access"
            CheckBox1.Text = "Save password"


        End If
        If optionallepasswortespeichern = 0 Then
            CheckBox1.Checked = False
        Else
            CheckBox1.Checked = True


        End If
        ' Checking the write role raises its CheckedChanged handler, which fills the box from
        ' column 2 before the next line sets it again.
        If RadioButton2.Enabled Then RadioButton2.Checked = True

        If RadioButton1.Checked Then TextBox1.Text = passwortspeicher(21, 1) Else TextBox1.Text = passwortspeicher(21, 2)

    End Sub
    Sub Button1DrueckenForm25()

        ' The save choice is stored globally even if the password turns out wrong.
        If CheckBox1.Checked = True Then
            optionallepasswortespeichern = 1
        Else
            optionallepasswortespeichern = 0
        End If


        ' Admin accepts either of two passwords; e.g. admin selected and the master password typed
        ' gives benutzertyp "admin" with all five Form24 buttons enabled.
        If RadioButton1.Checked = True And (TextBox1.Text = passwortadmin Or TextBox1.Text = cpamasterpasswort) Then
            If CheckBox1.Checked = True Then
                passwortspeicher(21, 1) = TextBox1.Text
            End If
            benutzertyp = "admin"
            Form24.Button1.Enabled = True
            Form24.Button2.Enabled = True
            Form24.Button3.Enabled = True
            Form24.Button4.Enabled = True
            Form24.Button6.Enabled = True
            benutzerlistefreischaltung = 1

            Me.Close()
            Exit Sub
        End If
        ' Write role enables Form24 buttons 1, 2 and 6 but not 3 and 4.
        If RadioButton2.Checked = True And TextBox1.Text = passwortschreiben Then
            If CheckBox1.Checked = True Then
                passwortspeicher(21, 2) = TextBox1.Text
            End If

            benutzertyp = "schreiben"
            Form24.Button1.Enabled = True
            Form24.Button2.Enabled = True
            Form24.Button3.Enabled = False
            Form24.Button4.Enabled = False
            Form24.Button6.Enabled = True
            benutzerlistefreischaltung = 1

            Me.Close()
            Exit Sub

        End If

        ' Read-only enables just button 1 and, unlike the other roles, leaves
        ' benutzerlistefreischaltung unchanged.
        If RadioButton3.Checked = True And TextBox1.Text = passwortlesen Then
            If CheckBox1.Checked = True Then
                passwortspeicher(21, 3) = TextBox1.Text
            End If


            benutzertyp = "lesen"
            Form24.Button1.Enabled = True
            Form24.Button2.Enabled = False
            Form24.Button3.Enabled = False
            Form24.Button4.Enabled = False
            Form24.Button6.Enabled = False
            Me.Close()
            Exit Sub

        End If
        ' Reached only when no role and password pair matched; the dialog stays open for another
        ' try.
        If optionenglisch = 0 Then
            MsgBox("Das Passwort ist falsch!", MsgBoxStyle.Critical, "Anmeldung im Forum CALDALIX-Web-Client-Dokumente-Server")
        Else
            MsgBox("The password entered is incorrect!", MsgBoxStyle.Critical, "Access to CALDALIX-Web-Client Document Server")

        End If


    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        optionpasswortanzeigen = "0"
        TextBox1.PasswordChar = "*"
        ' Tells the caller the user backed out rather than logged in.
        forumwahlabbruchflagge = 1
        Me.Close()

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the password box acts like the confirm button.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If

    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Switching role loads that role's saved password, if any, into the box.
        TextBox1.Text = passwortspeicher(21, 1)

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TextBox1.Text = passwortspeicher(21, 2)

    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TextBox1.Text = passwortspeicher(21, 3)

    End Sub

End Class
