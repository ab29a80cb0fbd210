' Lays out the main calendar window from global option values and translates its captions to
' English. It also downloads a remote address list into a list box and a combined text.
' Form1Ausrichten calls Form1Englisch first when optionenglisch is 1, then sets cell wrapping,
' grid positions and which toolbar labels are enabled. IPAdressListeDownstreamen fills servertext
' through DownloadStringIPAdressen, then decodes it line by line through the shared variables
' akodiert and aunkodiert.
Option Strict Off
Option Explicit On

Partial Module Module1

    ''' <summary>
    ''' Set to 1 by IPAdressListeDownstreamen when the address list cannot be fetched, and reset to
    ''' 0 before each attempt.
    ''' </summary>
    Public keinelizenznehmerdateiflagge As Object
    ''' <summary>
    ''' Reset to 0 at the start of IPAdressListeDownstreamen; nothing else in this module reads it.
    ''' </summary>
    Public idadresseblockflagge As Object
    ''' <summary>
    ''' Must equal 1, together with the year check on forumname, for the "Today" label Label36 to be
    ''' enabled.
    ''' </summary>
    Public kalenderflagge As Object

    ''' <summary>
    ''' Derives layout and enabled states purely from globals, so call it again after
    ''' optionzellenmehrzeilig, zeilenmax, forumname, kalenderflagge or benutzertyp change. Errors
    ''' are ignored, so a missing control only skips that one statement.
    ''' </summary>
    Public Sub Form1Ausrichten()
        On Error Resume Next
        If optionenglisch = 1 Then
            Form1Englisch()
        End If
        ' Both "1" and "2" turn on wrapping in all three grids and make the text box multiline.
        ' Any other value gives single-line cells and a single-line box.
        If optionzellenmehrzeilig = "1" Or optionzellenmehrzeilig = "2" Then
            Form1.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Form2.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Form23.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Form1.RichTextBox1.Multiline = True
            Form1.RichTextBox1.ScrollBars = RichTextBoxScrollBars.Vertical
        Else
            Form1.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
            Form2.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
            Form23.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
            Form1.RichTextBox1.Multiline = False
            Form1.RichTextBox1.ScrollBars = RichTextBoxScrollBars.None
        End If

        'nach rechts pfeil versuchen
        If zeilenmax = 32 Then
            Form1.Label34.Enabled = True
            Form1.Label35.Enabled = True
            ' Val reads the leading digits of the forum name, so a non-numeric name gives 0 and
            ' never matches the current year.
            If Val(forumname) = Date.Now.Year And kalenderflagge = 1 Then
                Form1.Label36.Enabled = True
            Else
                Form1.Label36.Enabled = False
            End If
            Form1.Label37.Enabled = True
            Form1.Label38.Enabled = True
        Else
            Form1.Label34.Enabled = False
            Form1.Label35.Enabled = False
            Form1.Label36.Enabled = False
            Form1.Label37.Enabled = False
            Form1.Label38.Enabled = False
        End If

        ' The grid is stacked directly under the text box and fills the form height minus a
        ' 60-pixel margin, so resizing either control moves the grid.
        Form1.DataGridView1.Top = Form1.RichTextBox1.Top + Form1.RichTextBox1.Height 'self-adjusting size
        Form1.DataGridView1.Height = Form1.Height - Form1.DataGridView1.Top - 60 'self-adjusting size

        ' In mode "2" DataGridView2 takes the text box's place and DataGridView1 sits to its
        ' right. For example, with a form width of 1000, Left 10 and a text box width of 200,
        ' DataGridView1 gets Left 210 and Width 1000 − 20 − 200 − 16 = 764. In the other branch it
        ' would get 1000 − 20 − 12 = 968.
        If optionzellenmehrzeilig = "2" Then
            Form1.DataGridView2.Left = Form1.RichTextBox1.Left
            Form1.DataGridView2.Width = Form1.RichTextBox1.Width
            Form1.DataGridView1.Left = Form1.DataGridView2.Left + Form1.DataGridView2.Width
            Form1.DataGridView1.Width = Form1.Width - Form1.DataGridView2.Left * 2 - Form1.DataGridView2.Width - 16
            Form1.Label58.Enabled = True
            Form1.Label59.Enabled = True
            Form1.Label60.Enabled = True
            Form1.Label61.Enabled = True
            Form1.Label62.Enabled = True
            Form1.Label63.Enabled = True
            Form1.DataGridView2.Visible = True
            Form1.RichTextBox1.Visible = False
            ' DataGridView2 copies the top and height of DataGridView1, which were computed above,
            ' so this must come after them.
            Form1.DataGridView2.Top = Form1.DataGridView1.Top 'self-adjusting size
            Form1.DataGridView2.Height = Form1.DataGridView1.Height
        Else
            Form1.DataGridView2.Visible = False
            Form1.RichTextBox1.Visible = True
            Form1.DataGridView1.Left = Form1.RichTextBox1.Left
            Form1.DataGridView1.Width = Form1.Width - Form1.DataGridView1.Left * 2 - 12
            Form1.Label58.Enabled = False
            Form1.Label59.Enabled = False
            Form1.Label60.Enabled = False
            Form1.Label61.Enabled = False
            Form1.Label62.Enabled = False
            Form1.Label63.Enabled = False
        End If

        'Nachrichtenlabel anbieten
        On Error Resume Next
        ' Repeats the Label36 rule with zeilenmax = 32 folded in. Because this runs last, it
        ' decides the final state of the "Today" label.
        If Val(forumname) = Date.Now.Year And zeilenmax = 32 And kalenderflagge = 1 Then
            Form1.Label36.Enabled = True
        Else
            Form1.Label36.Enabled = False
        End If

        ' With Option Strict Off, the numeric comparison with 2 picks the same case as the string
        ' "2" above. Label79 then switches between the time-formatting icon and the stamp icon.
        If optionzellenmehrzeilig = 2 Then
            Form1.Label79.Image = Form1.PictureBox46.Image 'Uhrzeiten formatieren icon
            If optionenglisch = 0 Then
                Form1.Label18.Text = "Uhrzeiten Formatieren"
            Else
                Form1.Label18.Text = "Formatting Time of Day"
            End If
        Else
            Form1.Label79.Image = Form1.PictureBox47.Image 'Stempel einfuegen icon
            If optionenglisch = 0 Then
                Form1.Label18.Text = "Stempel Einfügen"
            Else
                Form1.Label18.Text = "Insert Stamp"
            End If
        End If

        ' If zeilenmax is below 31, Label79 is disabled and the admin check is skipped. Otherwise
        ' only the user type "admin" enables it.
        If zeilenmax < 31 Then
            Form1.Label79.Enabled = False
            Exit Sub
        End If
        If benutzertyp = "admin" Then
            Form1.Label79.Enabled = True
        Else
            Form1.Label79.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the tooltips and captions of Form1 with English text. Nothing here restores the
    ''' German text, so switching back must set those captions elsewhere.
    ''' </summary>
    Public Sub Form1Englisch()

        'In this form, the sentences are translated from german to English

        Form1.ToolTip1.SetToolTip(Form1.RichTextBox1, "Textbox")
        Form1.ToolTip1.SetToolTip(Form1.Label29, "Select a Forum")
        Form1.ToolTip1.SetToolTip(Form1.Label30, "Printer Preview")
        Form1.ToolTip1.SetToolTip(Form1.Label31, "Printer Settings")
        Form1.ToolTip1.SetToolTip(Form1.Label32, "Letter Format")
        Form1.ToolTip1.SetToolTip(Form1.Label33, "Adapt Cell Size")
        Form1.Label3.Text = "Select a Forum"
        Form1.Label4.Text = "Printer Preview"
        Form1.Label5.Text = "Printer Settings"
        Form1.Label25.Text = "Letter Format"
        Form1.Label26.Text = "Adapt Size of Cells"

        Form1.ToolTip1.SetToolTip(Form1.Label90, "Print to PDF")
        Form1.Label91.Text = "Print to PDF"
        Form1.ToolTip1.SetToolTip(Form1.Label34, "Page through the Calendar, previous week")
        Form1.ToolTip1.SetToolTip(Form1.Label35, "Page through the Calendar, previous day")
        Form1.ToolTip1.SetToolTip(Form1.Label36, "Today")
        Form1.ToolTip1.SetToolTip(Form1.Label37, "Page through the Calendar, next day")
        Form1.ToolTip1.SetToolTip(Form1.Label38, "Page through the Calendar, next week")
        Form1.ToolTip1.SetToolTip(Form1.Label39, "Enter and Publish Text")
        Form1.Label20.Text = "Enter and Publish Text"
        Form1.ToolTip1.SetToolTip(Form1.Label40, "Cut Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label41, "Copy Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label42, "Paste Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label43, "Clear Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label44, "Search Entry")
        Form1.Label21.Text = "Edit Entry"
        Form1.ToolTip1.SetToolTip(Form1.Label45, "Undo Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label46, "Delete Mark")
        Form1.ToolTip1.SetToolTip(Form1.Label47, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label48, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label49, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label50, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label51, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label52, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label53, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label54, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label55, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label56, "Mark Entry")
        Form1.ToolTip1.SetToolTip(Form1.Label83, "Only Administrators may change an entry marked with a red pin")
        Form1.Label84.Text = "Administrator Mark"
        Form1.Label22.Text = "Undo Entry"
        Form1.Label23.Text = "Mark Entry"
        Form1.ToolTip1.SetToolTip(Form1.Label57, "Enter and Publish Text")
        Form1.Label27.Text = "Enter and Publish Text"
        Form1.ToolTip1.SetToolTip(Form1.Label58, "Insert Time")
        Form1.Label6.Text = "Insert Time"
        Form1.ToolTip1.SetToolTip(Form1.Label59, "Remove Time")
        Form1.Label7.Text = "Remove Time"
        Form1.ToolTip1.SetToolTip(Form1.Label60, "Cut Time")
        Form1.ToolTip1.SetToolTip(Form1.Label61, "Copy Time")
        Form1.ToolTip1.SetToolTip(Form1.Label62, "Paste Time")
        Form1.ToolTip1.SetToolTip(Form1.Label63, "Clear Time")
        Form1.Label8.Text = "Edit Time"
        Form1.ToolTip1.SetToolTip(Form1.Label64, "Letter Format")
        Form1.Label9.Text = "Letter Format"
        Form1.ToolTip1.SetToolTip(Form1.Label65, "Adapt Cell Size")
        Form1.Label10.Text = "Adapt Cell Size"

        Form1.ToolTip1.SetToolTip(Form1.Label86, "Select Language")
        Form1.Label87.Text = "Language German"

        Form1.ToolTip1.SetToolTip(Form1.Label92, "Login/Password")
        Form1.Label93.Text = "Login/Password"

        Form1.ToolTip1.SetToolTip(Form1.Label66, "Cell History")
        Form1.Label11.Text = "Cell History"
        Form1.ToolTip1.SetToolTip(Form1.Label67, "Search Entry")
        Form1.Label24.Text = "Search Entry"
        Form1.ToolTip1.SetToolTip(Form1.Label68, "Recent Write Access")
        Form1.Label12.Text = "Recent Write Access"
        Form1.ToolTip1.SetToolTip(Form1.Label69, "Infotext of this Forum")
        Form1.Label13.Text = "Infotext of this Forum"
        Form1.ToolTip1.SetToolTip(Form1.Label70, "About the application")
        Form1.Label14.Text = "About the application"
        Form1.ToolTip1.SetToolTip(Form1.Label71, "Help")
        Form1.Label28.Text = "Help"
        Form1.ToolTip1.SetToolTip(Form1.Label72, "Allocate weekends and holidays")
        Form1.ToolTip1.SetToolTip(Form1.Label73, "Allocate vacation days")
        Form1.ToolTip1.SetToolTip(Form1.Label74, "Allocate missing days")
        Form1.Label15.Text = "Allocate weekends, holidays and vacation days"
        Form1.Label15.Top = 30
        Form1.ToolTip1.SetToolTip(Form1.Label75, "Cut Forum")
        Form1.ToolTip1.SetToolTip(Form1.Label76, "Copy Forum")
        Form1.ToolTip1.SetToolTip(Form1.Label77, "Paste Forum")
        Form1.ToolTip1.SetToolTip(Form1.Label85, "Clear Forum")
        Form1.Label16.Text = "Edit Forum"
        Form1.ToolTip1.SetToolTip(Form1.Label81, "Restore Forum")
        Form1.Label82.Text = "Restore Forum"
        Form1.ToolTip1.SetToolTip(Form1.Label78, "Format Calendar")
        Form1.Label17.Text = "Format Calendar"
        Form1.ToolTip1.SetToolTip(Form1.Label79, "Format Time of Day or Insert Stamp")
        ' Repeats the caption choice made in Form1Ausrichten, so Label18 matches the current cell
        ' mode even when this runs alone.
        If optionzellenmehrzeilig = 2 Then
            Form1.Label18.Text = "Formatting Time of Day" 'English
        Else
            Form1.Label18.Text = "Insert Stamp"
        End If

        Form1.ToolTip1.SetToolTip(Form1.Label80, "Settings of the Forum")
        Form1.Label19.Text = "Settings of the Forum"

        'Tab Seite
        Form1.TabControl1.TabPages(1).Text = "    DATE    "
        ' Only tab pages at indexes 1 to 4 are renamed; the page at index 0 keeps its caption.
        Form1.TabControl1.TabPages(2).Text = "    ENTER    "
        Form1.TabControl1.TabPages(3).Text = "    TIME TABLE    "
        Form1.TabControl1.TabPages(4).Text = "    VIEW    "

        ' The window title includes the licensee name held in lizenznehmer.
        Form1.Text = "CALDALIX-Web-Client for " & lizenznehmer
    End Sub

    ''' <summary>
    ''' Builds the list file path for the chosen transfer type and downloads it. Each non-empty line
    ''' is decoded and added both to Form21.ListBox1 and to IPAdressGesamtliste, joined by CRLF.
    ''' </summary>
    Public Sub IPAdressListeDownstreamen()
        idadresseblockflagge = 0

        Dim pfad As String
        ' Any transfer type other than "SFTP" uses the FTP root and web path.
        If transfertyp = "SFTP" Then
            pfad = SFTPdomainadresseroot & "/" & SFTPwebpfad & "/caldalix-web-ip.trm"
        Else
            pfad = FTPdomainadresseroot & "/" & FTPwebpfad & "/caldalix-web-ip.trm"
        End If
        ' The list box and both text accumulators are cleared first, so a failed download leaves
        ' them empty rather than stale.
        Form21.ListBox1.Items.Clear()
        IPAdressGesamtliste = ""
        servertext = ""
        keinelizenznehmerdateiflagge = 0
        DownloadStringIPAdressen(pfad)
        ' This flag is read after the download call; when it is 1, the user gets a message and
        ' keinelizenznehmerdateiflagge is set to 1 before returning.
        If keineverbindungzumserverflagge = 1 Then
            If optionenglisch = 0 Then
                MsgBox("Es wird keine CALDALIX-Web-Adressliste gefunden.", MsgBoxStyle.Critical, "FehlerIPAdressListe")
            Else
                MsgBox("No CALDALIX-Web address list has been found.", MsgBoxStyle.Critical, "Error")
            End If


            keinelizenznehmerdateiflagge = 1
            Exit Sub
        End If
        Dim teilstring As String
        Dim zeilenstart As Object = 1
        ' Splits servertext on CRLF by repeatedly cutting off the first line. For example, with
        ' "ab" & CRLF & "cd" (length 6), InStr gives 3, teilstring becomes "ab", and Right keeps 6
        ' − 3 − 1 = 2 characters, "cd". The next pass finds no CRLF, takes "cd" whole, and the
        ' loop ends because zeilenstart is 0.
        Do Until zeilenstart = 0
            zeilenstart = InStr(servertext, vbCrLf)
            If zeilenstart <> 0 Then
                teilstring = Left(servertext, zeilenstart - 1)
                servertext = Right(servertext, Len(servertext) - zeilenstart - 1)
            Else
                teilstring = servertext
            End If
            ' MailFelderDekodieren works on the shared variables: the line goes in through
            ' akodiert and the result is read back from aunkodiert. Empty lines, such as one after
            ' a trailing CRLF, are skipped.
            akodiert = teilstring
            If akodiert <> "" Then
                MailFelderDekodieren()
                Form21.ListBox1.Items.Add(aunkodiert)
                IPAdressGesamtliste = IPAdressGesamtliste & aunkodiert & vbCrLf
            End If
        Loop
        ' Every decoded line was appended with CRLF, so the final separator is removed to leave
        ' lines joined only between entries.
        If Right(IPAdressGesamtliste, 2) = vbCrLf Then
            IPAdressGesamtliste = Left(IPAdressGesamtliste, Len(IPAdressGesamtliste) - 2)
        End If
    End Sub

End Module
