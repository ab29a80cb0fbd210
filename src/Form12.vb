''' <summary>
''' Displays the forum's notice text and link, which only the admin user type can edit. Loading
''' copies the shared notice text, link and mandatory flag into the controls and sizes the window by
''' user type. Saving writes them back, stores and optionally uploads the data, then reloads.
''' Button3 opens the link if it is an absolute web address.
''' </summary>
Public Class Form12
    Private Sub Form12_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Height = TextBox2.Top + TextBox2.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage
        TextBox1.Text = hinweistextzuforum
        TextBox2.Text = hinweislinkzuforum

        ' The flag is kept as the string "1" or "0"; any value other than "1" shows the box
        ' unticked.
        If optionhinweiszuforumobligatzeigen = "1" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If


        If optionenglisch = 0 Then

            Me.Text = "Hinweis zum Forum " & forumname


        Else
            Me.Text = "Infotext of Forum " & forumname
            CheckBox1.Text = "obligate"
            Button1.Text = "Save"
            Button2.Text = "Cancel"
            Button3.Text = "Follow Link"
        End If

        If benutzertyp = "admin" Then
            TextBox1.ReadOnly = False
            TextBox2.ReadOnly = False
            Button1.Visible = True
            Button2.Visible = True
            CheckBox1.Visible = True

            Me.Width = Button1.Left + Button1.Width + 24
        End If

        ' A user type other than these three skips both blocks, keeping the designer's layout and
        ' editability.
        If benutzertyp = "schreiben" Or benutzertyp = "lesen" Then
            TextBox1.ReadOnly = True
            TextBox2.ReadOnly = True
            Button1.Visible = False
            Button2.Visible = False
            CheckBox1.Visible = False

            Me.Width = TextBox1.Left + TextBox1.Width + 24
        End If

        ' Centering comes after the width change so that the resized window is the one centered.
        Me.CenterToScreen()


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        hinweistextzuforum = TextBox1.Text
        hinweislinkzuforum = TextBox2.Text

        If CheckBox1.Checked Then
            optionhinweiszuforumobligatzeigen = "1"
        Else
            optionhinweiszuforumobligatzeigen = "0"
        End If

        DateiSpeichern()

        If Form1.CheckBox1.Checked Then
            Form1.Cursor = Cursors.WaitCursor
            ' A transfertyp other than "SFTP" or "FTP" uploads nothing, although saving and
            ' reloading still run.
            If transfertyp = "SFTP" Then
                DateiHochladenSFTP()
            End If
            If transfertyp = "FTP" Then
                DateiHochladenFTP()
            End If
            Form1.Cursor = Cursors.Default
        End If

        Latenzzeit()
        LadeProzess()

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo FehlerLinkÖffnen

        Dim link As Uri = Nothing
        ' Only absolute http or https addresses are opened; anything else raises error 5 and, like
        ' a failure in Process.Start, ends in the message at FehlerLinkÖffnen.
        If Not Uri.TryCreate(TextBox2.Text, UriKind.Absolute, link) OrElse (link.Scheme <> Uri.UriSchemeHttp AndAlso link.Scheme <> Uri.UriSchemeHttps) Then
            Err.Raise(5)
        End If

        Process.Start(link.AbsoluteUri)
        ' Exit Sub keeps a successful launch from falling through into the error message below.
        Exit Sub
FehlerLinkÖffnen:
        If optionenglisch = 0 Then
            ' ErrorToString gives the message of the error just raised, including error 5 for a
            ' rejected address.
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Folge Link")

        Else
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Follow Link")
        End If

    End Sub
End Class
