''' <summary>
''' Runs the main forum window. The first Load performs a fixed startup chain and hands control to
''' Form4, and after that Form1 is shown or hidden around the logins. While Form1 is visible, Timer1
''' polls the time of the server copy of the forum file and rebuilds DataGridView1 through
''' LadeProzess when it changes, keeping the selected cell. Label handlers funnel into a few shared
''' paths. Cell entries go through Eintragen with a one-character marker in zeigebildeintragen.
''' Whole-forum changes reload first when online, snapshot the forum, edit textfeld and then save,
''' upload and reload through ForumSpeichernUndLaden. Most state lives in shared variables such as
''' textfeld, zelleX, zelleY, forumname and the option flags, so the order in which a handler sets
''' them matters.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Der Programmstart läuft nur einmal je Prozess.
    ''' </summary>
    Private Shared programmgestartetflagge As Integer = 0

    ''' <summary>
    ''' The flag is Shared, so it holds for every Form1 instance in the process. It is set before
    ''' the first step, so any later Load event returns at once.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If programmgestartetflagge = 1 Then Exit Sub
        programmgestartetflagge = 1

        ' Each step runs to completion on the UI thread before the next one starts, so the program
        ' does not respond to input until Form4 is shown.
        HeimpfadBestimmen()
        OptionenLaden()
        PrüfenAufFrühereProgrammInstanz()
        WindowsPfadBestimmen()
        SeriennummerBestimmen()
        VersionBestimmen()
        IPAdresseVonHKEYLesen()
        ' IPAdresseAuslesen runs only when programmerststartflagge equals 1, and always after the
        ' registry value has already been read.
        If programmerststartflagge = 1 Then IPAdresseAuslesen()
        LokaleServerKonfigurationLaden()
        LokaleServerKonfigurationInterpretieren()
        ' Refresh paints Form10 immediately. The message loop does not run again until Load
        ' returns, so without it the window would stay blank during the remaining steps.
        Form10.Visible = True
        Form10.Refresh()
        LadeDalveTraKonfiguration()
        MindestVersionnummerPrüfen()
        BenutzerAnmelden()
        BenutzerExitAbmelden()
        AllePassworteLaden()
        FeiertagKonfigurationLaden()
        BildschirmPruefung()
        PrüfeAufPdfSharpImHeimpfad()
        ' Form4 is prepared and shown last. Form1 still becomes visible after Load and is then
        ' hidden in Form1_Shown while Form4 is open.
        Form4Vorbereiten()
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Shown is raised only after the first display of the form, so this hide happens only at
    ''' startup; later switches call Hide directly.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Nach dem Start steht die Forumauswahl vorn; Form1 erscheint erst nach der Anmeldung.
        If Form4.Visible Then Me.Hide()
    End Sub

    ''' <summary>
    ''' Closing has three outcomes. It returns at once when an earlier instance was found. It
    ''' cancels and hides when a login was aborted while Form4 is open. Otherwise it saves and ends
    ''' the process.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' PrüfenAufFrühereProgrammInstanz beendet das Programm selbst.
        If previousinstanceflagge = 1 Then Exit Sub
        ' Eine abgebrochene Anmeldung (PassworteAbfragen) schließt Form1; die Forumauswahl bleibt offen.
        If forumwahlabbruchflagge = 1 And Form4.Visible Then
            ' Cancelling keeps this Form1 object and its state alive, so the same window can be
            ' shown again after a later login.
            e.Cancel = True
            Me.Hide()
            Exit Sub
        End If
        ' The timer is stopped first so that no tick can reload the grid while the user is signed
        ' off and the files are written. End then terminates the process together with Form4 and
        ' every other form.
        Timer1.Enabled = False
        BenutzerAbmelden()
        BenutzerExitAnmelden()
        OptionenSpeichern()
        AllePassworteSpeichern()
        FeiertageKonfigurationSpeichern()
        End
    End Sub

    ''' <summary>
    ''' Because Timer1 is tied to visibility, every Hide (at startup and when returning to the forum
    ''' selection) stops the polling, and every Show restarts it.
    ''' </summary>
    Private Sub Form1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Die Live-Aktualisierung läuft nur, solange das Forum nach der Anmeldung angezeigt wird.
        If Me.Visible = True Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each guard below returns with Timer1 still running, so a skipped tick is simply tried
        ' again at the next interval.
        If Me.Visible = False Then Exit Sub
        ' Während ein Eintrag geschrieben wird, wird nicht geladen.
        If dateiladenblockflagge = 1 Then Exit Sub
        ' Ohne Online arbeitet Form1 nur mit der lokalen Datei.
        If CheckBox1.Checked = False Then Exit Sub

        ' Meldungen beim Laden halten den Timer an, damit er sich nicht selbst überholt.
        Timer1.Enabled = False

        ' The comparison below reads webdateizeit after this call. Timer1 stays disabled for the
        ' whole block, so a slow download cannot overlap with the next tick.
        WebDateiZeitDownstreamen()

        ' Neu laden, wenn die Forumdatei auf dem Server neuer ist oder das Gitter neu gezeichnet
        ' werden muss (nach der Anmeldung in Form5).
        If webdateizeit <> altewebdateizeit Or gitterladenerzwingenflagge = 1 Then
            ' -1 stands for "no selected cell". GitterZelleWählen returns at once on a negative
            ' value, so in that case nothing is selected after the reload.
            Dim spalte As Integer = -1
            Dim zeile As Integer = -1
            If DataGridView1.CurrentCell IsNot Nothing Then
                spalte = DataGridView1.CurrentCell.ColumnIndex
                zeile = DataGridView1.CurrentCell.RowIndex
            End If

            ' Column and row are saved before LadeProzess because rebuilding the grid can change
            ' or clear CurrentCell. They are reapplied afterwards.
            LadeProzess()
            ' The force flag is cleared right after the reload, so one request for a forced redraw
            ' causes exactly one reload.
            gitterladenerzwingenflagge = 0

            ' Die gewählte Zelle bleibt gewählt.
            GitterZelleWählen(spalte, zeile)
        End If

        ' The timer is turned back on only if the form is still visible. Otherwise it stays off,
        ' which matches what VisibleChanged sets for a hidden form.
        If Me.Visible = True Then Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Selects a cell only when both indexes lie inside the current grid, and On Error Resume Next
    ''' swallows any exception from the assignment. Example: a saved position of column 14, row 32
    ''' after reloading a forum with 13 columns leaves the selection unchanged.
    ''' </summary>
    Private Sub GitterZelleWählen(ByVal spalte As Integer, ByVal zeile As Integer)
        On Error Resume Next
        If spalte < 0 Or zeile < 0 Then Exit Sub
        If spalte >= DataGridView1.Columns.Count Or zeile >= DataGridView1.Rows.Count Then Exit Sub
        DataGridView1.CurrentCell = DataGridView1.Item(spalte, zeile)
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks on the DataGridView row or column headers report -1 and are ignored, so a header
        ' click never changes zelleX or zelleY.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        ' zelleX ist die Spalte, zelleY die Zeile der gewählten Zelle.
        zelleX = e.ColumnIndex
        zelleY = e.RowIndex
        ' ZelleAnklicken works on the pair set just above, which is why both are assigned before
        ' the call.
        ZelleAnklicken()
    End Sub

    '------------------------------------------------------------------------ Eintragen

    Private Sub Label39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label39.Click
        TextVeröffentlichen()
    End Sub

    Private Sub Label57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label57.Click
        TextVeröffentlichen()
    End Sub

    Private Sub TextVeröffentlichen()
        ' In der Tagesansicht ist DataGridView2 das Eingabefeld; sein Inhalt geht zuerst in die
        ' RichTextBox1, deren Text Eintragen veröffentlicht.
        If optionzellenmehrzeilig = "2" Then
            ' EndEdit commits a cell that is still in edit mode. Without it, the last typed value
            ' would not reach RichTextBox1 before Eintragen publishes.
            DataGridView2.EndEdit()
            TagesansichtInRichtextboxAbbilden()
        End If
        Eintragen()
    End Sub

    '------------------------------------------------------------------------ Markierungen

    Private Sub Label46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label46.Click
        ' The marker labels pass one-character codes: "0" to "9", "A" and "B". EintragKopieren
        ' later reads the marker back as the first character of the stored cell string.
        EintragMarkieren("0")
    End Sub

    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
        EintragMarkieren("1")
    End Sub

    Private Sub Label48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label48.Click
        EintragMarkieren("2")
    End Sub

    Private Sub Label49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label49.Click
        EintragMarkieren("3")
    End Sub

    Private Sub Label50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label50.Click
        EintragMarkieren("4")
    End Sub

    Private Sub Label51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label51.Click
        EintragMarkieren("5")
    End Sub

    Private Sub Label52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label52.Click
        EintragMarkieren("6")
    End Sub

    Private Sub Label53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label53.Click
        EintragMarkieren("7")
    End Sub

    Private Sub Label54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label54.Click
        EintragMarkieren("8")
    End Sub

    Private Sub Label55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label55.Click
        EintragMarkieren("9")
    End Sub

    Private Sub Label56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label56.Click
        EintragMarkieren("A")
    End Sub

    Private Sub Label83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label83.Click
        ' Rote Nadel: nur Administratoren dürfen die Markierung danach noch ändern.
        EintragMarkieren("B")
    End Sub

    ''' <summary>
    ''' The marker reaches Eintragen through the shared zeigebildeintragen rather than as a
    ''' parameter, so it must be set before the call. The text stays whatever RichTextBox1 already
    ''' holds.
    ''' </summary>
    Private Sub EintragMarkieren(ByVal markierung As String)
        ' Der Text der Zelle steht nach dem Anklicken in der RichTextBox1.
        zeigebildeintragen = markierung
        Eintragen()
    End Sub

    '------------------------------------------------------------------------ Eintrag bearbeiten

    Private Sub Label40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label40.Click
        ' Ausschneiden: kopieren, dann löschen
        EintragKopieren()
        ' Copying has to come first, because EintragLöschen empties RichTextBox1 and writes an
        ' empty entry.
        EintragLöschen()
    End Sub

    Private Sub Label41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label41.Click
        EintragKopieren()
    End Sub

    Private Sub Label42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label42.Click
        ' Text aus der Zwischenablage, Markierung aus zwischenablagebild
        RichTextBox1.Text = My.Computer.Clipboard.GetText()
        ' Text and marker come from different sources. The text comes from the system clipboard,
        ' which other programs can change. The marker comes from the last EintragKopieren in this
        ' program.
        zeigebildeintragen = zwischenablagebild
        Eintragen()
        ' In day view, the pasted text is mirrored from RichTextBox1 into DataGridView2. This is
        ' the opposite direction to TextVeröffentlichen.
        If optionzellenmehrzeilig = "2" Then
            RichtextboxInTagesansichtAbbilden()
        End If
    End Sub

    Private Sub Label43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.Click
        EintragLöschen()
    End Sub

    Private Sub EintragKopieren()
        Dim eintragtext As String = ""
        On Error Resume Next
        ' Under On Error Resume Next, an invalid zelleX or zelleY leaves eintragtext empty, and
        ' the clipboard is then cleared. A cell whose Value is Nothing also compares equal to ""
        ' in Visual Basic.
        eintragtext = DataGridView1.Item(zelleX, zelleY).Value
        zwischenablagebild = Strings.Left(textfeld(zelleX, zelleY), 1)
        ' Clipboard.SetText rejects an empty string, so an empty cell clears the clipboard
        ' instead.
        If eintragtext = "" Then
            My.Computer.Clipboard.Clear()
        Else
            My.Computer.Clipboard.SetText(eintragtext)
        End If
    End Sub

    Private Sub EintragLöschen()
        RichTextBox1.Text = ""
        ' Deleting is written as an ordinary entry with empty text and marker "0", so it goes
        ' through Eintragen like any other entry.
        zeigebildeintragen = "0"
        Eintragen()
        If optionzellenmehrzeilig = "2" Then
            RichtextboxInTagesansichtAbbilden()
        End If
    End Sub

    Private Sub Label44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.Click
        ' Form18 collects the search input. EintragSuchen runs only when the dialog closes with
        ' OK; the same applies to Label67.
        If Form18.ShowDialog() = DialogResult.OK Then EintragSuchen()
    End Sub

    Private Sub Label67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label67.Click
        If Form18.ShowDialog() = DialogResult.OK Then EintragSuchen()
    End Sub

    Private Sub Label45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label45.Click
        RückgängigMachenEintrag()
    End Sub

    '------------------------------------------------------------------------ Ansicht

    Private Sub Label66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label66.Click
        ZeigeInfo()
    End Sub

    Private Sub Label68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label68.Click
        ' Zeit, zu der die Forumdatei zuletzt geschrieben wurde
        Form9.Label1.Text = webdateizeit
        Form9.ShowDialog()
    End Sub

    Private Sub Label69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label69.Click
        Form12.ShowDialog()
    End Sub

    Private Sub Label70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label70.Click
        Form8.ShowDialog()
    End Sub

    Private Sub Label71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label71.Click
        ' Any failure of Process.Start, such as no program being registered to open the link, is
        ' reported with the error text in the current language.
        On Error GoTo FehlerLinkÖffnen
        ' Kontaktseite aus dem Lizenztext (Form11)
        Process.Start("https://www.musterverlag.example/caldalix-web-client/kontakt.php")
        ' Exit Sub keeps the normal path from falling through into the error handler label.
        Exit Sub
FehlerLinkÖffnen:
        If optionenglisch = 0 Then
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Folge Link")
        Else
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Follow Link")
        End If
    End Sub

    Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label32.Click
        SchriftformatUmschalten()
    End Sub

    Private Sub Label64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label64.Click
        SchriftformatUmschalten()
    End Sub

    Private Sub SchriftformatUmschalten()
        ' Any value other than "klein" switches to "klein", so an unexpected stored value becomes
        ' "klein" on the first click.
        If schriftformat = "klein" Then
            schriftformat = "gross"
        Else
            schriftformat = "klein"
        End If
        ' The option is written before the reload, so the new size is kept even if loading the
        ' forum fails.
        OptionenSpeichern()
        ' DateiLaden stellt mit BildgroesseEinstellen Schrift und Symbole ein; alle Zellen werden
        ' neu gezeichnet, damit sie die Symbole der neuen Größe zeigen.
        textfeldaltLöschen()
        LadeProzess()
    End Sub

    Private Sub Label33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label33.Click
        ZellgrößeUmschalten()
    End Sub

    Private Sub Label65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label65.Click
        ZellgrößeUmschalten()
    End Sub

    Private Sub ZellgrößeUmschalten()
        ' Turning autosize off also calls BildgroesseEinstellen. Turning it on only calls
        ' GitterAutoSizeBeiBedarfWiederEinschalten.
        If optionzellbreiteautosize = 1 Then
            optionzellbreiteautosize = 0
            GitterAutoSizeAbschalten()
            BildgroesseEinstellen()
        Else
            optionzellbreiteautosize = 1
            GitterAutoSizeBeiBedarfWiederEinschalten()
        End If
    End Sub

    Private Sub Label86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label86.Click
        ' 0 stands for German and 1 for English. Any nonzero value switches to 0.
        If optionenglisch = 0 Then
            optionenglisch = 1
        Else
            optionenglisch = 0
        End If
        OptionenSpeichern()
        ' Form1Ausrichten ruft bei Englisch Form1Englisch auf; Deutsch gilt wieder nach dem Neustart.
        Form1Ausrichten()
    End Sub

    '------------------------------------------------------------------------ Forum

    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
        ' Zurück zur Forumauswahl; Form4 wird neu gefüllt, wenn ein Forum inzwischen geändert wurde.
        Timer1.Enabled = False

        ' The comparison below reads forumdateizeit after this download. Form4 is rebuilt only
        ' when the value differs from forumdateizeitalt, so an unchanged selection list is not
        ' refilled on every return.
        ForumDateiZeitDownstreamen()

        If forumdateizeitalt <> forumdateizeit Then Form4Vorbereiten()

        ' A value of 0 hides Button23 on Form4, and any other value shows it.
        If benutzerlistefreischaltung = 0 Then
            Form4.Button23.Visible = False
        Else
            Form4.Button23.Visible = True
        End If

        ' Form4 is shown before Form1 hides, and hiding stops Timer1 through VisibleChanged.
        Form4.Show()
        Me.Hide()
    End Sub

    Private Sub Label92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label92.Click
        ' Neue Anmeldung im selben Forum; bei Abbruch schließt PassworteAbfragen Form1 und die
        ' Forumauswahl bleibt offen.
        Form4.Show()
        ' Form4 is shown first for the case where PassworteAbfragen closes Form1 on an abort.
        ' FormClosing then finds Form4 visible together with forumwahlabbruchflagge and only hides
        ' Form1 instead of ending the program.
        VersionBestimmen()
        PassworteAbfragen()
    End Sub

    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label30.Click
        DruckvorschauZeigen()
    End Sub

    Private Sub Label90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label90.Click
        ForumAlsPDFDrucken()
    End Sub

    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
        ' Any value other than "landscape" switches to "landscape". The label icon is taken from
        ' PictureBox13 or PictureBox14 to show the new choice, and the choice is saved at once.
        If druckformat = "landscape" Then
            druckformat = "portrait"
            Label31.Image = PictureBox14.Image
        Else
            druckformat = "landscape"
            Label31.Image = PictureBox13.Image
        End If
        OptionenSpeichern()
    End Sub

    Private Sub Label80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label80.Click

        ' Form26 is filled from the current forum before it opens as a modal dialog.
        ' forumonlineflagge is compared as the string "1". optionzellenmehrzeilig "2" selects
        ' RadioButton3, "1" selects RadioButton2 and every other value selects RadioButton1.
        Form26.TextBox1.Text = forumname
        Form26.TextBox2.Text = passwortadmin
        Form26.TextBox3.Text = passwortschreiben
        Form26.TextBox4.Text = passwortlesen

        If forumonlineflagge = "1" Then
            Form26.CheckBox1.Checked = True
        Else
            Form26.CheckBox1.Checked = False
        End If

        If optionzellenmehrzeilig = "2" Then
            Form26.RadioButton3.Checked = True
        ElseIf optionzellenmehrzeilig = "1" Then
            Form26.RadioButton2.Checked = True
        Else
            Form26.RadioButton1.Checked = True
        End If

        Form26.ShowDialog()

    End Sub

    Private Sub Label76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label76.Click
        ForumKopieren()
    End Sub

    Private Sub Label75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label75.Click
        ' Ausschneiden: kopieren, dann das ganze Forum samt Kopfzeile und Kopfspalte löschen
        If ForumVorÄnderungLaden() = False Then Exit Sub
        ' After the reload, the forum is copied for a later paste and snapshotted for a restore
        ' before anything is deleted.
        ForumKopieren()
        ForumSichern()
        ' ForumLöschenRoutine reads the shared Response as the answer to the question that Label85
        ' asks. Setting Yes here makes it clear the header row and header column as well.
        Response = MsgBoxResult.Yes
        ForumLöschenRoutine()
    End Sub

    Private Sub Label77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label77.Click
        Dim spalte, zeile As Integer

        ' Ohne vorheriges Kopieren oder Ausschneiden gibt es nichts einzufügen.
        If IsNothing(kopieforumname) Then Exit Sub
        If ForumVorÄnderungLaden() = False Then Exit Sub
        ' The target forum is snapshotted before it is overwritten, so Label81 can undo the paste.
        ForumSichern()

        ' All 15 by 33 cells are copied, including the ones ZellenKopieren set to "" beyond the
        ' size of the copied forum. Cells of a larger target forum outside that area are therefore
        ' cleared as well.
        For spalte = 0 To 14
            For zeile = 0 To 32
                textfeld(spalte, zeile) = textfeldkopie(spalte, zeile)
            Next
        Next
        forumname = kopieforumname
        forumonlineflagge = kopieforumonlineflagge
        passwortadmin = kopiepasswortadmin
        passwortschreiben = kopiepasswortschreiben
        passwortlesen = kopiepasswortlesen
        kalenderflagge = kalenderflaggekopie

        ' True also writes and uploads the -ft stamp, because name, online status and passwords
        ' may now differ from what Form4 shows.
        ForumSpeichernUndLaden(True)
    End Sub

    Private Sub Label85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label85.Click
        ' Ja löscht auch Kopfzeile und Kopfspalte, Nein nur die übrigen Zellen.
        If optionenglisch = 0 Then
            Response = MsgBox("Sollen auch die Kopfzeile und die Kopfspalte gelöscht werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Forum löschen")
        Else
            Response = MsgBox("Do you want to clear the header row and the header column as well?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Clear Forum")
        End If
        If Response = MsgBoxResult.Cancel Then Exit Sub

        If ForumVorÄnderungLaden() = False Then Exit Sub
        ForumSichern()
        ForumLöschenRoutine()
    End Sub

    Private Sub Label81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label81.Click
        Dim spalte, zeile As Integer

        ' Wiederhergestellt wird nur der gesicherte Stand desselben Forums.
        If IsNothing(wiederherstellenforumnummer) Then Exit Sub
        ' The snapshot belongs to the forum number it was taken in. No reload happens first, so
        ' the snapshot replaces the whole forum, including entries written since it was taken.
        If wiederherstellenforumnummer <> forumnummer Then Exit Sub

        For spalte = 0 To 14
            For zeile = 0 To 32
                textfeld(spalte, zeile) = textfeldwiederherstellen(spalte, zeile)
            Next
        Next
        forumname = wiederherstellenforumname
        forumonlineflagge = wiederherstellenforumonlineflagge
        passwortadmin = wiederherstellenpasswortadmin
        passwortschreiben = wiederherstellenpasswortschreiben
        passwortlesen = wiederherstellenpasswortlesen
        kalenderflagge = kalenderflaggewiederherstellen

        ForumSpeichernUndLaden(True)
    End Sub

    ''' <summary>
    ''' Zellen, Name, Flaggen und Passworte des Forums in die Kopie (Forum kopieren).
    ''' </summary>
    Private Sub ForumKopieren()
        ' The copy buffer is not tied to a forum number, so a forum copied in one forum can be
        ' pasted into another.
        ZellenKopieren(textfeldkopie)
        kopieforumname = forumname
        kopieforumonlineflagge = forumonlineflagge
        kopiepasswortadmin = passwortadmin
        kopiepasswortschreiben = passwortschreiben
        kopiepasswortlesen = passwortlesen
        kalenderflaggekopie = kalenderflagge
    End Sub

    ''' <summary>
    ''' Kopiert die Zellen dieses Forums nach ziel; der Rest von textfeld kann von einem größeren
    ''' Forum stammen und wird in ziel geleert.
    ''' </summary>
    Private Sub ZellenKopieren(ByVal ziel(,) As String)
        ' ziel is an array, which is a reference type, so ByVal still lets the loop fill the
        ' caller's array. The array must already have at least 15 by 33 elements.
        Dim spalte, zeile As Integer
        For spalte = 0 To 14
            For zeile = 0 To 32
                ' Example: with spaltenmax 13 and zeilenmax 32, columns 0 to 12 and rows 0 to 31
                ' are copied, while columns 13 and 14 and row 32 become "".
                If spalte < spaltenmax And zeile < zeilenmax Then
                    ziel(spalte, zeile) = textfeld(spalte, zeile)
                Else
                    ziel(spalte, zeile) = ""
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sichert den Stand vor Ausschneiden, Einfügen oder Löschen für Forum wiederherstellen.
    ''' </summary>
    Private Sub ForumSichern()
        ' Only one snapshot exists, so each cut, paste or clear overwrites the previous one.
        ZellenKopieren(textfeldwiederherstellen)
        wiederherstellenforumnummer = forumnummer
        wiederherstellenforumname = forumname
        wiederherstellenforumonlineflagge = forumonlineflagge
        wiederherstellenpasswortadmin = passwortadmin
        wiederherstellenpasswortschreiben = passwortschreiben
        wiederherstellenpasswortlesen = passwortlesen
        kalenderflaggewiederherstellen = kalenderflagge
    End Sub

    ''' <summary>
    ''' Online wird das Forum vor einer Änderung neu geladen, damit die Einträge anderer erhalten
    ''' bleiben. False, wenn keine Forumdatei geladen werden konnte.
    ''' </summary>
    Private Function ForumVorÄnderungLaden() As Boolean
        ' Offline nothing is reloaded and the result is True. Online, a failed load makes the
        ' caller stop, so a forum that was not loaded is never saved.
        If CheckBox1.Checked = True Then
            LadeProzess()
            If keinedateiflagge = 1 Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Speichern, online hochladen und neu laden wie in ForumLöschenRoutine; mit
    ''' forumdateizeitflagge auch den -ft Stempel, damit Form4 Name und Status neu zeigt.
    ''' </summary>
    Private Sub ForumSpeichernUndLaden(Optional ByVal forumdateizeitflagge As Boolean = False)

        ' The local file is written first in every mode. For the file itself, an upload happens
        ' only online and only when transfertyp is exactly "SFTP" or "FTP".
        DateiSpeichern()

        If CheckBox1.Checked = True Then
            Cursor = Cursors.WaitCursor

            If transfertyp = "SFTP" Then DateiHochladenSFTP()
            If transfertyp = "FTP" Then DateiHochladenFTP()

            If forumdateizeitflagge = True Then
                ForumDateiZeitSpeichern()
                ' For the stamp, every transfertyp other than "SFTP" takes the FTP upload.
                If transfertyp = "SFTP" Then ForumDateiZeitHochladenSFTP() Else ForumDateiZeitHochladenFTP()
            End If

            Cursor = Cursors.Default
        End If

        ' Latenzzeit runs before the reload in both modes, and LadeProzess then rebuilds the grid
        ' from the saved forum.
        Latenzzeit()
        LadeProzess()

    End Sub

    '------------------------------------------------------------------------ Datum

    Private Sub Label34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label34.Click
        KalenderBlättern(-7)
    End Sub

    Private Sub Label35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label35.Click
        KalenderBlättern(-1)
    End Sub

    Private Sub Label36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label36.Click
        ' Heute (nur im Forum des laufenden Jahres freigegeben)
        kalenderjahr = Val(forumname)
        kalendermonat = Date.Now.Month
        kalendertag = Date.Now.Day
        KalenderZelleWählen()
    End Sub

    Private Sub Label37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label37.Click
        KalenderBlättern(1)
    End Sub

    Private Sub Label38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label38.Click
        KalenderBlättern(7)
    End Sub

    Private Sub KalenderBlättern(ByVal schritt As Integer)
        ' startmonat and starttag are declared without a type. They only keep the starting day so
        ' it can be restored.
        Dim startmonat, starttag

        ' Ausgangspunkt ist der gewählte Tag, sonst der 1. Januar.
        kalenderjahr = Val(forumname)
        ' Only columns 1 to 12 and rows 1 to 31 count as a day, so a selected header cell falls
        ' back to 1 January.
        If zelleX >= 1 And zelleX <= 12 And zelleY >= 1 And zelleY <= 31 Then
            kalendermonat = zelleX
            kalendertag = zelleY
        Else
            kalendermonat = 1
            kalendertag = 1
        End If
        startmonat = kalendermonat
        starttag = kalendertag

        ' Schritt values other than -7, -1, 1 and 7 leave the date unchanged.
        If schritt = -7 Then SiebenTageZurückblättern()
        If schritt = -1 Then Zurückblättern()
        If schritt = 1 Then Vorblättern()
        If schritt = 7 Then SiebenTageVorblättern()

        ' Das Forum zeigt nur ein Jahr; über den Jahreswechsel wird nicht geblättert.
        If kalenderjahr <> Val(forumname) Then
            ' If a step leaves the forum's year, for example one week forward from 30 December,
            ' the selection returns to the start day.
            kalenderjahr = Val(forumname)
            kalendermonat = startmonat
            kalendertag = starttag
        End If

        KalenderZelleWählen()
    End Sub

    Private Sub KalenderZelleWählen()
        ' Spalte ist der Monat, Zeile der Tag.
        zelleX = kalendermonat
        zelleY = kalendertag
        GitterZelleWählen(zelleX, zelleY)
        ZelleAnklicken()
    End Sub

    ''' <summary>
    ''' Builds one stored entry: the marker, the user name with benutzeripadresse, the current time
    ''' as a culture-dependent string and the text, separated by ¤ and ended by a tab. Example:
    ''' KalenderEintrag("0", "Mai") gives "0¤" followed by user, address, time and then "¤Mai" and a
    ''' tab.
    ''' </summary>
    Private Function KalenderEintrag(ByVal markierung As String, ByVal eintragtext As String) As String
        ' Aufbau wie in Eintragen und Feiertagebestimmen: Markierung¤Benutzer (Adresse)¤Zeit¤Text, Tab
        Return markierung & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤" & eintragtext & vbTab
    End Function

    Private Sub Label78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label78.Click
        Dim monatsnamen() As String
        Dim spalte, zeile As Integer

        ' Nur Kalenderforen (32 Zeilen)
        If zeilenmax < 31 Then Exit Sub
        If ForumVorÄnderungLaden() = False Then Exit Sub

        If optionenglisch = 0 Then
            monatsnamen = New String() {"Januar", "Februar", "März", "April", "Mai", "Juni", "Juli", "August", "September", "Oktober", "November", "Dezember"}
        Else
            monatsnamen = New String() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}
        End If

        ' Monatsnamen in Zeile 0, Tageszahlen in Spalte 0
        For spalte = 1 To 12
            ' Header cells are overwritten, not added to, and each gets marker "0". spalte - 1
            ' maps column 1 to the first month name.
            textfeld(spalte, 0) = KalenderEintrag("0", monatsnamen(spalte - 1))
        Next
        For zeile = 1 To 31
            textfeld(0, zeile) = KalenderEintrag("0", CStr(zeile))
        Next
        ' kalenderflagge travels with copy, paste and restore. The save below is called without
        ' True, so the -ft stamp is not rewritten.
        kalenderflagge = 1

        ForumSpeichernUndLaden()
    End Sub

    Private Sub Label74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label74.Click
        Dim monat, tag As Integer

        If zeilenmax < 31 Then Exit Sub
        If ForumVorÄnderungLaden() = False Then Exit Sub

        ' Tage, die es im Jahr des Forums nicht gibt (29. Februar außer im Schaltjahr, 30. und
        ' 31. Februar, 31. April ...), schiebt Wochentagbestimmung in den nächsten Monat.
        kalenderjahr = Val(forumname)
        ' Only days 29 to 31 are tested, because every month has at least 28. Example: in 2023, 29
        ' February moves to 1 March, so its cell gets marker "E" with empty text; in 2024 the day
        ' stays in February and is left alone.
        For monat = 1 To 12
            For tag = 29 To 31
                kalendermonat = monat
                kalendertag = tag
                Wochentagbestimmung()
                If kalendermonat <> monat Then
                    ' The cell is overwritten with a fresh entry instead of having the entry
                    ' placed in front of its history.
                    textfeld(monat, tag) = KalenderEintrag("E", "")
                End If
            Next
        Next

        ForumSpeichernUndLaden()
    End Sub

    Private Sub Label72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label72.Click
        Dim altesbild As String

        If zeilenmax < 31 Then Exit Sub

        ' Form13 setzt die Flagge mit OK auf 0 und mit Abbrechen auf 1; Schließen über das Kreuz
        ' gilt als Abbruch.
        kalenderbestimmenabbruchflagge = 1
        Form13.ShowDialog()
        If kalenderbestimmenabbruchflagge = 1 Then Exit Sub
        ' The holiday configuration is saved as soon as the dialog is confirmed, even if the forum
        ' cannot be loaded afterwards.
        FeiertageKonfigurationSpeichern()

        If ForumVorÄnderungLaden() = False Then Exit Sub

        ' zeigebildeintragen is borrowed to pass marker "C" to the helpers below and is restored
        ' afterwards, so the shared marker is left as it was.
        altesbild = zeigebildeintragen
        zeigebildeintragen = "C"
        kalenderjahr = Val(forumname)

        ' Zuerst die Wochenenden, damit ein Feiertag am Wochenende seinen Namen behält.
        If Form13.CheckBox22.Checked = True Then WochenendenEintragen()

        If optionenglisch = 0 Then
            ' optionenglisch chooses between the German and the English holiday routine.
            Feiertagebestimmen()
        Else
            FeiertagebestimmenEnglisch()
        End If

        zeigebildeintragen = altesbild

        ForumSpeichernUndLaden()
    End Sub

    ''' <summary>
    ''' Writes weekend names with the current zeigebildeintragen marker, replacing whatever entry
    ''' the cell held. Wochentagbestimmung receives month and day through the shared variables and
    ''' sets wochentag.
    ''' </summary>
    Private Sub WochenendenEintragen()
        Dim monat, tag As Integer
        For monat = 1 To 12
            For tag = 1 To 31
                kalendermonat = monat
                kalendertag = tag
                Wochentagbestimmung()
                ' Ein Tag, den es nicht gibt, ist in den nächsten Monat gewandert.
                If kalendermonat = monat And kalendertag = tag Then
                    If wochentag = "Sa" Then
                        If optionenglisch = 0 Then
                            textfeld(monat, tag) = KalenderEintrag(zeigebildeintragen, "Samstag")
                        Else
                            textfeld(monat, tag) = KalenderEintrag(zeigebildeintragen, "Saturday")
                        End If
                    End If
                    If wochentag = "So" Then
                        If optionenglisch = 0 Then
                            textfeld(monat, tag) = KalenderEintrag(zeigebildeintragen, "Sonntag")
                        Else
                            textfeld(monat, tag) = KalenderEintrag(zeigebildeintragen, "Sunday")
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub Label73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label73.Click
        Dim vorschlag As String = ""
        Dim ferientag As Date

        If zeilenmax < 31 Then Exit Sub

        ' Vorschlag ist der gewählte Tag.
        If zelleX >= 1 And zelleX <= 12 And zelleY >= 1 And zelleY <= 31 Then
            ' Format "d" gives the short date of the current culture. In a German setting, 3 March
            ' 2024 appears as 03.03.2024.
            vorschlag = Format(DateSerial(Val(forumname), zelleX, zelleY), "d")
        End If

        ferientagebestimmenabbruchflagge = 0
        If optionenglisch = 0 Then
            ersterferientag = InputBox("Erster Ferientag:", "Ferientage eintragen", vorschlag)
        Else
            ersterferientag = InputBox("First day of the vacation:", "Allocate Vacation Days", vorschlag)
        End If
        ' InputBox returns "" both for Cancel and for an empty input, so either one stops the
        ' function.
        If ersterferientag = "" Then ferientagebestimmenabbruchflagge = 1

        If ferientagebestimmenabbruchflagge = 0 Then
            If optionenglisch = 0 Then
                letzterferientag = InputBox("Letzter Ferientag:", "Ferientage eintragen", ersterferientag)
            Else
                letzterferientag = InputBox("Last day of the vacation:", "Allocate Vacation Days", ersterferientag)
            End If
            If letzterferientag = "" Then ferientagebestimmenabbruchflagge = 1
        End If

        If ferientagebestimmenabbruchflagge = 1 Then Exit Sub

        ' IsDate here and CDate below use the current culture, so the dates must be typed in the
        ' local date format.
        If IsDate(ersterferientag) = False Or IsDate(letzterferientag) = False Then
            If optionenglisch = 0 Then
                MsgBox("Das Datum ist ungültig.", MsgBoxStyle.Critical, "Ferientage eintragen")
            Else
                MsgBox("The date is not valid.", MsgBoxStyle.Critical, "Allocate Vacation Days")
            End If
            Exit Sub
        End If

        If ForumVorÄnderungLaden() = False Then Exit Sub

        ' Jeder Tag vom ersten bis zum letzten Ferientag im Jahr des Forums bekommt die Markierung D;
        ' die bisherigen Einträge bleiben in der Historie der Zelle.
        ferientag = CDate(ersterferientag)
        ' If the last day lies before the first, the loop does not run, but the forum is still
        ' saved and reloaded.
        Do While ferientag <= CDate(letzterferientag)
            ' Example: 28 December to 3 January in the forum of 2024 marks only 28 to 31 December.
            If ferientag.Year = Val(forumname) Then
                If optionenglisch = 0 Then
                    ' The new entry is placed in front of the cell's string, so the newest entry
                    ' comes first and its tab separates it from the older ones.
                    textfeld(ferientag.Month, ferientag.Day) = KalenderEintrag("D", "Ferien") & textfeld(ferientag.Month, ferientag.Day)
                Else
                    textfeld(ferientag.Month, ferientag.Day) = KalenderEintrag("D", "Vacation") & textfeld(ferientag.Month, ferientag.Day)
                End If
            End If
            ferientag = ferientag.AddDays(1)
        Loop

        ForumSpeichernUndLaden()
    End Sub

    '------------------------------------------------------------------------ Tagesansicht

    Private Sub Label58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label58.Click
        ' Neue Zeile unter der gewählten Zeile der Tagesansicht
        Dim zeile As Integer
        ' EndEdit commits a pending edit before the rows shift.
        DataGridView2.EndEdit()
        zeile = DataGridView2.Rows.Count
        ' Without a current cell, the new row is appended at the end.
        If DataGridView2.CurrentCell IsNot Nothing Then zeile = DataGridView2.CurrentCell.RowIndex + 1
        ' The two empty values fill the time column and the text column of the new row.
        DataGridView2.Rows.Insert(zeile, "", "")
        DataGridView2.CurrentCell = DataGridView2.Item(0, zeile)
    End Sub

    Private Sub Label59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label59.Click
        ' Gewählte Zeile der Tagesansicht entfernen
        If DataGridView2.CurrentCell Is Nothing Then Exit Sub
        DataGridView2.EndEdit()
        ' The guard above ensures a current row exists before RemoveAt.
        DataGridView2.Rows.RemoveAt(DataGridView2.CurrentCell.RowIndex)
    End Sub

    Private Sub Label60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label60.Click
        UhrzeitKopieren()
        UhrzeitLöschen()
    End Sub

    Private Sub Label61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label61.Click
        UhrzeitKopieren()
    End Sub

    Private Sub Label62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label62.Click
        Dim zeit As String
        If DataGridView2.CurrentCell Is Nothing Then Exit Sub
        DataGridView2.EndEdit()
        ' Line breaks are removed, so multi-line clipboard text stays on one line in the time
        ' column.
        zeit = Replace(Replace(My.Computer.Clipboard.GetText(), vbCr, ""), vbLf, "")
        DataGridView2.Item(0, DataGridView2.CurrentCell.RowIndex).Value = Trim(zeit)
    End Sub

    Private Sub Label63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label63.Click
        UhrzeitLöschen()
    End Sub

    Private Sub UhrzeitKopieren()
        Dim zeit As String
        If DataGridView2.CurrentCell Is Nothing Then Exit Sub
        DataGridView2.EndEdit()
        ' For an empty cell, Value is Nothing, and Trim turns that into "".
        zeit = Trim(CStr(DataGridView2.Item(0, DataGridView2.CurrentCell.RowIndex).Value))
        If zeit = "" Then
            My.Computer.Clipboard.Clear()
        Else
            My.Computer.Clipboard.SetText(zeit)
        End If
    End Sub

    Private Sub UhrzeitLöschen()
        If DataGridView2.CurrentCell Is Nothing Then Exit Sub
        DataGridView2.EndEdit()
        DataGridView2.Item(0, DataGridView2.CurrentCell.RowIndex).Value = ""
    End Sub

    Private Sub Label79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label79.Click
        Dim zeile As Integer
        Dim eingabe As String

        ' The label has two modes: in day view it normalises the times, otherwise it inserts the
        ' stamp text.
        If optionzellenmehrzeilig = "2" Then
            ' Uhrzeiten der Tagesansicht in die Form bringen, die RichtextboxInTagesansichtAbbilden
            ' erkennt: "hh.mm " oder "hh:mm am ".
            DataGridView2.EndEdit()
            For zeile = 0 To DataGridView2.Rows.Count - 1
                If Trim(CStr(DataGridView2.Item(0, zeile).Value)) <> "" Then
                    DataGridView2.Item(0, zeile).Value = UhrzeitFormatieren(CStr(DataGridView2.Item(0, zeile).Value))
                End If
            Next
        Else
            ' Stempel einfügen; OptionenSpeichern speichert den Stempeltext in zwei Teilen zu
            ' höchstens 100 Zeichen.
            If optionenglisch = 0 Then
                eingabe = InputBox("Stempeltext:", "Stempel einfügen", stempeltext)
            Else
                eingabe = InputBox("Stamp text:", "Insert Stamp", stempeltext)
            End If
            If eingabe = "" Then Exit Sub
            ' Example: a 150-character input gives a first part of 100 characters and a second
            ' part of 50. For 100 characters or fewer, Mid from position 101 returns "".
            stempeltext = Strings.Left(eingabe, 200)
            stempeltextteil1 = Strings.Left(stempeltext, 100)
            stempeltextteil2 = Mid(stempeltext, 101)
            OptionenSpeichern()
            ' SelectedText inserts at the caret and replaces any selection, and Focus returns the
            ' caret to RichTextBox1.
            RichTextBox1.SelectedText = stempeltext
            RichTextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Parses one time string. It lower-cases and trims the input, removes an am or pm suffix and
    ''' turns ":" and "," into ".". Any input that cannot be read as a time is returned unchanged.
    ''' </summary>
    Private Function UhrzeitFormatieren(ByVal zeit As String) As String
        Dim rest As String
        Dim position As Integer
        Dim stunden, minuten, stunden12 As Integer
        Dim nachmittag As Integer = 0
        Dim vormittag As Integer = 0

        rest = LCase(Trim(zeit))
        If Strings.Right(rest, 2) = "pm" Then nachmittag = 1
        If Strings.Right(rest, 2) = "am" Then vormittag = 1
        If nachmittag = 1 Or vormittag = 1 Then rest = Trim(Strings.Left(rest, Len(rest) - 2))
        rest = Replace(Replace(rest, ":", "."), ",", ".")

        ' Nur Ziffern mit höchstens einem Trennzeichen gelten als Uhrzeit; alles andere bleibt.
        If rest = "" Or rest Like "*[!0-9.]*" Or Len(rest) - Len(Replace(rest, ".", "")) > 1 Then Return zeit

        ' There are three input forms. With a separator, "9.5" gives 9 hours and 5 minutes. Up to
        ' two digits are hours only. Three or four digits use the last two as minutes, so "930"
        ' gives 9 hours and 30 minutes.
        position = InStr(rest, ".")
        If position <> 0 Then
            stunden = Val(Strings.Left(rest, position - 1))
            minuten = Val(Mid(rest, position + 1))
        ElseIf Len(rest) <= 2 Then
            stunden = Val(rest)
            minuten = 0
        Else
            ' 930 oder 1430
            stunden = Val(Strings.Left(rest, Len(rest) - 2))
            minuten = Val(Strings.Right(rest, 2))
        End If
        ' pm adds 12 to hours below 12, and 12 am becomes 0, so "2:30 pm" gives 14 hours and 30
        ' minutes.
        If nachmittag = 1 And stunden < 12 Then stunden = stunden + 12
        If vormittag = 1 And stunden = 12 Then stunden = 0
        ' Values out of range return the input unchanged. Examples: "25", "9.75", or "12345",
        ' which would give 123 hours.
        If stunden > 23 Or minuten > 59 Then Return zeit

        ' German output is 24-hour with a trailing space, for example "14.30 ".
        If optionenglisch = 0 Then
            Return Format(stunden, "00") & "." & Format(minuten, "00") & " "
        End If
        ' English output is 12-hour: 14 hours become "02:30 pm " and 0 hours become "12:00 am ".
        stunden12 = stunden Mod 12
        If stunden12 = 0 Then stunden12 = 12
        If stunden < 12 Then
            Return Format(stunden12, "00") & ":" & Format(minuten, "00") & " am "
        Else
            Return Format(stunden12, "00") & ":" & Format(minuten, "00") & " pm "
        End If
    End Function
End Class
