''' <summary>
''' Edits the local server settings. Loading shows the current transfer type, address, users,
''' password and SFTP host. Button1 copies the values back into the shared variables, stores them
''' and passes them to LokaleServerKonfigurationInterpretieren before closing. Button2 closes
''' without changing anything.
''' </summary>
Public Class Form27

    Private Sub Form27_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackgroundImage = Form1.BackgroundImage

        ' Any transfertyp other than FTP, including an empty one, shows SFTP as selected.
        If transfertyp = "FTP" Then
            RadioButton2.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        TextBox1.Text = domainadresse
        TextBox2.Text = domainbenutzername
        ' Only the user and password of the current transfer type are shown.
        If transfertyp = "FTP" Then
            TextBox3.Text = FTPverzeichnisbenutzer
            TextBox4.Text = FTPverzeichnispasswort
        Else
            TextBox3.Text = SFTPverzeichnisbenutzer
            TextBox4.Text = SFTPverzeichnispasswort
        End If
        TextBox5.Text = SFTPHostName

        If optionenglisch = 1 Then
            Me.Text = "Local Server Configuration"
            GroupBox1.Text = "Transfer Type"
            GroupBox2.Text = "Web Address of the CALDALIX-Web Directory"
            GroupBox3.Text = "Domain User"
            GroupBox4.Text = "Directory User"
            GroupBox5.Text = "Directory Password"
            GroupBox6.Text = "SFTP Host Name"
            Button2.Text = "Cancel"
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If RadioButton1.Checked = True Then
            transfertyp = "SFTP"
        Else
            transfertyp = "FTP"
        End If

        domainadresse = TextBox1.Text
        ' Each stored field holds at most 100 characters, so a longer address is split into two
        ' parts; LokaleServerKonfigurationLaden joins them again.
        If Microsoft.VisualBasic.Len(domainadresse) > 100 Then
            domainadresseteil1 = Microsoft.VisualBasic.Left(domainadresse, 100)
            ' For a 130-character address, part 1 gets the first 100 characters and part 2 the
            ' remaining 30.
            domainadresseteil2 = Microsoft.VisualBasic.Right(domainadresse, Microsoft.VisualBasic.Len(domainadresse) - 100)
        Else
            domainadresseteil1 = domainadresse
            domainadresseteil2 = ""
        End If

        domainbenutzername = TextBox2.Text
        SFTPverzeichnisbenutzer = TextBox3.Text
        ' One user and password are stored for both SFTP and FTP, whichever type is selected.
        FTPverzeichnisbenutzer = TextBox3.Text
        SFTPverzeichnispasswort = TextBox4.Text
        FTPverzeichnispasswort = TextBox4.Text
        SFTPHostName = TextBox5.Text

        ' The values are stored first and then passed to LokaleServerKonfigurationInterpretieren,
        ' both before the form closes.
        LokaleServerKonfigurationSpeichern()
        LokaleServerKonfigurationInterpretieren()

        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

End Class
