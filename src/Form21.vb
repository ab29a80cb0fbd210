''' <summary>
''' Edits the list of web addresses kept on the server. Loading downloads the list and shows it.
''' Button1 and Button2 add and remove entries only in ListBox1. Button3 writes the whole list to a
''' local file, uploads it and deletes the local copy. Nothing reaches the server until Button3, and
''' Button4 closes and drops the edits.
''' </summary>
Public Class Form21

    Private Sub Form21_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackgroundImage = Form1.BackgroundImage

        TextBox1.Text = ""

        If optionenglisch = 1 Then
            Me.Text = "CALDALIX-Web Address List"
            GroupBox1.Text = "New CALDALIX-Web Address"
            Button1.Text = "Add"
            Button2.Text = "Remove"
            Button3.Text = "Save"
            Button4.Text = "Cancel"
        End If

        ' Fills ListBox1 with the decoded lines of the server's address list.
        Me.Cursor = Cursors.WaitCursor
        IPAdressListeDownstreamen()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Empty input is ignored, but duplicates are not checked, so the same address can be added
        ' twice.
        If TextBox1.Text = "" Then Exit Sub

        ListBox1.Items.Add(TextBox1.Text)
        TextBox1.Text = ""

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' SelectedIndex is -1 when nothing is selected, so the click then does nothing.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i As Integer

        ' Forum number -1 is set before VersionBestimmen so that webdatei names the address list
        ' file.
        forumnummer = -1
        VersionBestimmen()

        On Error GoTo FehlerAdresslisteSpeichern

        ' One encoded address per line and no header line: IPAdressListeDownstreamen decodes
        ' every non-empty line as an address.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output)
        For i = 0 To ListBox1.Items.Count - 1
            ' Each item passes through aunkodiert and comes back encoded in akodiert.
            aunkodiert = ListBox1.Items(i)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, Chr(13) & Chr(10))
        Next
        FileClose(1)

        Me.Cursor = Cursors.WaitCursor
        ' A transfertyp other than exactly SFTP or FTP uploads nothing, but the local file is
        ' still deleted.
        If transfertyp = "SFTP" Then DateiHochladenSFTP()
        If transfertyp = "FTP" Then DateiHochladenFTP()
        Me.Cursor = Cursors.Default

        DateiSofortLöschen()

        Me.Close()
        Exit Sub

FehlerAdresslisteSpeichern:

        ' On failure the local file is closed and deleted, and the form stays open with its list,
        ' so Save can be pressed again.
        FileClose(1)
        DateiSofortLöschen()
        Me.Cursor = Cursors.Default

        If optionenglisch = 0 Then
            MsgBox("Die CALDALIX-Web-Adressliste konnte nicht gespeichert werden.", MsgBoxStyle.Critical, "FehlerIPAdressListe")
        Else
            MsgBox("The CALDALIX-Web address list could not be saved.", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Me.Close()

    End Sub

End Class
