''' <summary>
''' Nachschlagen und Ansicht: Suche, Historie, letzter
''' Schreibzugriff, Infotext, Über das Programm, Schriftformat, Zellgröße, Sprache und neue
''' Anmeldung, von Form1 aus nach der Anmeldung, gegen die Server dieses Rechners.
''' </summary>
Public Module Ansicht

    ''' <summary>
    ''' Builds one stored entry: a code digit, the user name with the loopback address, the time and
    ''' the text, joined by "¤" and ended by a tab. Entries appended one after another in a single
    ''' cell make up that cell's history, and the search and history tests below read them in the
    ''' order they are written here.
    ''' </summary>
    Private Function Eintrag(ByVal code As String, ByVal benutzer As String, ByVal zeit As String, ByVal text As String) As String
        Return code & "¤" & benutzer & " (127.0.0.1)¤" & zeit & "¤" & text & vbTab
    End Function

    ''' <summary>Forum n neu auf dem Server, mit drei Zellen; Zelle (4, 5) hat zwei Einträge.</summary>
    Private Sub ForumMitEinträgen(ByVal n As Integer, ByVal name As String)
        ' ForumEinrichten has already uploaded the forum with every cell empty, so the three
        ' filled cells only reach the server through the second save and upload below.
        ForumEinrichten(n, name)
        ' The tests expect the code digit to choose the symbol: entries with 5 show PictureBox20,
        ' entries with 3 show PictureBox22 and entries with 1 show PictureBox24.
        textfeld(2, 3) = Eintrag("3", "Anna", "01.02.2026 10:00:00", "Probe alt")
        textfeld(4, 5) = Eintrag("5", "Bert", "03.02.2026 09:00:00", "Probe neu") & Eintrag("1", "Anna", "01.01.2026 08:00:00", "Probe ganz alt")
        textfeld(6, 7) = Eintrag("1", "Anna", "02.02.2026 08:00:00", "Anderes")
        ' The local file has to be written before the upload, because DateiHochladenSFTP sends
        ' what DateiSpeichern produced.
        DateiSpeichern()
        DateiHochladenSFTP()
    End Sub

    ''' <summary>Zeilen eines Ergebnisgitters (Form23, Form2) als Text, Spalten mit "|" getrennt.</summary>
    Private Function Zeilen(ByVal f As Form, ByVal erste As Integer) As String
        ' Returns one string per grid row, built from every cell from column erste onward.
        Dim liste As New List(Of String)
        For Each r As DataGridViewRow In Steuerelement(Of DataGridView)(f, "DataGridView1").Rows
            ' CStr turns an empty cell value into an empty string, so empty cells still take their
            ' place between the "|" separators; a row with "a", "b", "c" and erste 1 gives "b|c".
            liste.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Skip(erste).Select(Function(c) CStr(c.Value))))
        Next
        Return String.Join(";", liste)
    End Function

    Private Function Bilder(ByVal f As Form, ByVal spalte As Integer) As List(Of Image)
        ' The cast fails for any cell in that column that is not a TextAndImageCell. Image falls
        ' back to the column's image when the cell has none of its own.
        Return Steuerelement(Of DataGridView)(f, "DataGridView1").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.Cells(spalte), DalveTra.Module2.TextAndImageCell).Image).ToList()
    End Function

    ''' <summary>
    ''' Only queues the Form18 step. The caller must then click the label that opens Form18, and the
    ''' step fills it in and submits the search.
    ''' </summary>
    Private Sub Suchen(ByVal text As String, ByVal benutzer As String, ByVal neuestezuerst As Boolean)
        Dialoge.Bedienen("Form18", Sub(f)
                                       Steuerelement(Of TextBox)(f, "TextBox1").Text = text
                                       Steuerelement(Of TextBox)(f, "TextBox2").Text = benutzer
                                       Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = neuestezuerst
                                       KnopfDrücken(f, "Button1")
                                   End Sub)
    End Sub

    <Test>
    Public Sub SucheListetDieTrefferNeuesteZuerst()
        ' Each test rebuilds forum 9 with its own name, so no test depends on data left by
        ' another.
        ForumMitEinträgen(9, "Suchforum")
        Try
            ForumÖffnen(9, 2, "schreiben9")
            Dim treffer As String = ""
            Dim symbole As List(Of Image) = Nothing
            Suchen("Probe", "", True)
            ' This handler is queued before the click, so it is waiting when Form23 opens after
            ' the Form18 step has submitted the search.
            Dialoge.Bedienen("Form23", Sub(f)
                                           treffer = Zeilen(f, 1)
                                           symbole = Bilder(f, 2)
                                           f.Close()
                                       End Sub)
            Klick(F1().Label44)
            ' Only "Probe neu" appears for cell (4, 5), not its older entry as well, and "Anderes"
            ' does not match the search text. The first column gives the row and then the column,
            ' so cell (4, 5) shows as "5.4.".
            Gleich("5.4.|Probe neu|03.02.2026 09:00:00|Bert (127.0.0.1);3.2.|Probe alt|01.02.2026 10:00:00|Anna (127.0.0.1)", treffer, "Treffer in Form23")
            ' Reference comparison: the grid must show the very Image objects of Form1's picture
            ' boxes, not copies of them.
            Prüfen(symbole(0) Is F1().PictureBox20.Image AndAlso symbole(1) Is F1().PictureBox22.Image, "Symbole der Treffer")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub SucheImKalenderMitWochentagUndOhneTreffer()
        ' The forum name "2026" makes the result carry that year and a weekday, as in "So,
        ' 5.4.2026".
        ForumMitEinträgen(14, "2026")
        Try
            ForumÖffnen(14, 3, "lesen14")
            Dim treffer As String = ""
            ' An empty search text with the user Bert, oldest first, matches only Bert's entry.
            Suchen("", "Bert", False)
            Dialoge.Bedienen("Form23", Sub(f)
                                           treffer = Zeilen(f, 1)
                                           f.Close()
                                       End Sub)
            Klick(F1().Label67)
            Gleich("So, 5.4.2026|Probe neu|03.02.2026 09:00:00|Bert (127.0.0.1)", treffer, "Treffer mit Wochentag")

            ' Clearing the list means Last() below refers to the message from this second search.
            Dialoge.Gesehen.Clear()
            Suchen("gibt es nicht", "", False)
            ' With no hits a message box appears instead of Form23, and it is answered with OK.
            Dialoge.Klicken("OK")
            Klick(F1().Label67)
            Prüfen(Dialoge.Gesehen.Last().Contains("Es wurde kein passender Eintrag gefunden."), "Meldung ohne Treffer: " & String.Join(" / ", Dialoge.Gesehen))
            Prüfen(Not Dialoge.Gesehen.Any(Function(g) g.StartsWith("Form23")), "Form23 ohne Treffer gezeigt")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub HistorieZeigtAlleEinträgeDerZelle()
        ForumMitEinträgen(9, "Historienforum")
        Try
            ForumÖffnen(9, 2, "schreiben9")
            ' The history belongs to the current cell, so cell (4, 5) must be selected before
            ' Label66 opens Form2.
            ZelleKlicken(4, 5)
            Dim einträge As String = ""
            Dim symbole As List(Of Image) = Nothing
            Dialoge.Bedienen("Form2", Sub(f)
                                          einträge = Zeilen(f, 0)
                                          symbole = Bilder(f, 0)
                                          f.Close()
                                      End Sub)
            Klick(F1().Label66)
            ' Both entries of the cell appear, in the order they were stored, with the columns
            ' text, user and time.
            Gleich("Probe neu|Bert (127.0.0.1)|03.02.2026 09:00:00;Probe ganz alt|Anna (127.0.0.1)|01.01.2026 08:00:00", einträge, "Historie in Form2")
            Prüfen(symbole(0) Is F1().PictureBox20.Image AndAlso symbole(1) Is F1().PictureBox24.Image, "Symbole der Historie")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub LetzterSchreibzugriffZeigtDieZeitDerForumsdatei()
        ForumMitEinträgen(9, "Zeitforum")
        Try
            ForumÖffnen(9, 3, "lesen9")
            Dim zeit As String = ""
            Dialoge.Bedienen("Form9", Sub(f)
                                          zeit = Steuerelement(Of Label)(f, "Label1").Text
                                          f.Close()
                                      End Sub)
            Klick(F1().Label68)
            akodiert = File.ReadAllLines(Serverdatei("caldalix-web-09.trm"))(1) : MailFelderDekodieren()
            Gleich(aunkodiert, zeit, "Zeit in Form9")
        Finally
            F1().Hide()
        End Try
    End Sub

    ''' <summary>
    ''' Gibt Form12 frei: Mono räumt sie sonst erst beim Prozessende im Finalisierer ab, wenn ihre
    ''' Schriften schon fort sind, und bricht dort ab.
    ''' </summary>
    Private Sub Form12Freigeben()
        ' Setting a My.Forms entry to Nothing disposes the default instance, and the next access
        ' creates a new form.
        DalveTra.My.MyProject.Forms.Form12 = Nothing
    End Sub

    <Test>
    Public Sub InfotextSpeichertDerAdminUndLinksNurHttp()
        ForumEinrichten(9, "Infoforum")
        Try
            ForumÖffnen(9, 1, "admin9")
            Dialoge.Bedienen("Form12", Sub(f)
                                           Steuerelement(Of TextBox)(f, "TextBox1").Text = "Treffen am Montag"
                                           Steuerelement(Of TextBox)(f, "TextBox2").Text = "https://localhost/info"
                                           KnopfDrücken(f, "Button1")
                                       End Sub)
            Klick(F1().Label69)
            Dim zeilen = File.ReadAllLines(Serverdatei("caldalix-web-09.trm"))
            akodiert = zeilen(8) : EintragDekodieren()
            Gleich("Treffen am Montag", aunkodiert, "Infotext auf dem Server")
            akodiert = zeilen(9) : EintragDekodieren()
            Gleich("https://localhost/info", aunkodiert, "Link auf dem Server")

            ' "Folge Link" öffnet nur http(s); anderes wird vor dem Öffnen mit Fehler 5 abgewiesen.
            Dialoge.Bedienen("Form12", Sub(f)
                                           Steuerelement(Of TextBox)(f, "TextBox2").Text = "file:///etc/passwd"
                                           KnopfDrücken(f, "Button3")
                                       End Sub)
            ' The error message about the link is answered first, and only then is the next Form12
            ' step, pressing Button2, taken.
            Dialoge.Klicken("OK")
            Dialoge.Bedienen("Form12", Sub(f) KnopfDrücken(f, "Button2"))
            Klick(F1().Label69)
            Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains(": Folge Link | " & ErrorToString(5))), "Meldung zu einem file-Link: " & String.Join(" / ", Dialoge.Gesehen))
            ' Zero means that every queued dialog step was consumed, so none was left over for a
            ' later test.
            Gleich(0, Dialoge.Offen(), "Offene Schritte")
        Finally
            Form12Freigeben()
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub ÜberDasProgrammZeigtVersionUndLizenznehmer()
        ForumEinrichten(9, "Aboutforum")
        Try
            ForumÖffnen(9, 3, "lesen9")
            Dim text As String = ""
            Dim imfenster As Boolean = False
            Dialoge.Bedienen("Form8", Sub(f)
                                          text = Steuerelement(Of Label)(f, "Label1").Text
                                          ' Checks that the label's bounds lie wholly inside the
                                          ' form's client area.
                                          imfenster = f.ClientRectangle.Contains(Steuerelement(Of Label)(f, "Label1").Bounds)
                                          f.Close()
                                      End Sub)
            Klick(F1().Label70)
            Prüfen(text.Contains("Version: " & versionnummer) AndAlso text.Contains(vbCrLf & Abläufe.Lizenznehmer), "Text von Form8: " & text)
            Prüfen(imfenster, "Der Text von Form8 ragt aus dem Fenster")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub SchriftformatKleinUndGrossGespeichert()
        ForumMitEinträgen(9, "Schriftforum")
        ' OptionenLaden runs first so that the two values set after it are not overwritten.
        ' Starting from "gross" means Label32 really has to change the size.
        OptionenLaden()
        optionenglisch = 0
        schriftformat = "gross"
        Try
            ForumÖffnen(9, 2, "schreiben9")
            Klick(F1().Label32)
            Gleich(8, F1().DataGridView1.DefaultCellStyle.Font.Size, "Schrift klein")
            Prüfen(Forumdatei.Bild(2, 3) Is F1().PictureBox32.Image, "Kleines Symbol in der Zelle")
            ' The variable is cleared before reloading, so the expected "klein" can only come from
            ' the stored options.
            schriftformat = ""
            OptionenLaden()
            Gleich("klein", schriftformat, "Schriftformat nach dem Neustart")

            Klick(F1().Label64)
            Gleich(16, F1().DataGridView1.DefaultCellStyle.Font.Size, "Schrift groß")
            Prüfen(Forumdatei.Bild(2, 3) Is F1().PictureBox22.Image, "Großes Symbol in der Zelle")
            schriftformat = ""
            OptionenLaden()
            Gleich("gross", schriftformat, "Schriftformat nach dem zweiten Neustart")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub ZellgrößeAutomatischEinUndAus()
        ForumMitEinträgen(9, "Zellforum")
        ' Wie nach dem Start: der Start setzt die Option nicht.
        optionzellbreiteautosize = Nothing
        Try
            ForumÖffnen(9, 2, "schreiben9")
            Klick(F1().Label33)
            Gleich(1, optionzellbreiteautosize, "Automatische Zellgröße")
            Gleich(DataGridViewAutoSizeColumnsMode.AllCells, F1().DataGridView1.AutoSizeColumnsMode, "Spaltenbreite automatisch")
            ' Mono zeichnet den Text nur, wenn neben dem Symbol und in der Zeilenhöhe Platz für ihn ist.
            Dim zelle = CType(F1().DataGridView1.Item(2, 3), DalveTra.Module2.TextAndImageCell)
            ' Reproduces the sizing of TextAndImageCell.GetPreferredSize: the width must hold the
            ' image and the text side by side, and the height must hold the text plus the 5 points
            ' of margins.
            Dim text = TextRenderer.MeasureText(CStr(zelle.Value), zelle.InheritedStyle.Font)
            Prüfen(zelle.Size.Width >= zelle.Image.Width + text.Width AndAlso zelle.Size.Height >= text.Height + 5, "Zelle " & zelle.Size.ToString() & " zu klein für Symbol und Text " & text.ToString())
            Klick(F1().Label65)
            Gleich(0, optionzellbreiteautosize, "Feste Zellgröße")
            Gleich(DataGridViewAutoSizeColumnsMode.None, F1().DataGridView1.AutoSizeColumnsMode, "Spaltenbreite fest")
        Finally
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub SpracheEnglischUndZurückGespeichert()
        ForumEinrichten(9, "Sprachforum")
        OptionenLaden()
        optionenglisch = 0
        Try
            ForumÖffnen(9, 2, "schreiben9")
            Klick(F1().Label86)
            ' In English the label offers the way back to German.
            Gleich("Language German", F1().Label87.Text, "Knopftext auf Englisch")
            ' Setting the variable to the opposite value before reloading proves that 1 was saved.
            optionenglisch = 0
            OptionenLaden()
            Gleich(1, optionenglisch, "Englisch nach dem Neustart")

            Klick(F1().Label86)
            optionenglisch = 1
            OptionenLaden()
            Gleich(0, optionenglisch, "Deutsch nach dem Neustart")
        Finally
            ' The option is saved as German, so later tests start in German.
            optionenglisch = 0
            OptionenSpeichern()
            F1().Hide()
        End Try
    End Sub

    <Test>
    Public Sub NeueAnmeldungMitAndererZugriffsart()
        ForumEinrichten(9, "Anmeldeforum")
        Try
            ForumÖffnen(9, 1, "admin9")
            ' The admin stores an info text first, so the reader further down has something to
            ' see.
            Dialoge.Bedienen("Form12", Sub(f)
                                           Steuerelement(Of TextBox)(f, "TextBox1").Text = "Nur lesen"
                                           KnopfDrücken(f, "Button1")
                                       End Sub)
            Klick(F1().Label69)

            ' This Form5 step is used by the new login that Label92 starts, this time with read
            ' access.
            Dialoge.Bedienen("Form5", Sub(f)
                                          Steuerelement(Of RadioButton)(f, "RadioButton3").Checked = True
                                          Steuerelement(Of TextBox)(f, "TextBox1").Text = "lesen9"
                                          KnopfDrücken(f, "Button1")
                                      End Sub)
            Klick(F1().Label92)
            Gleich("lesen", benutzertyp, "Zugriffsart nach der neuen Anmeldung")
            Gleich("Lesezugriff", F1().Label1.Text, "Anzeige der Zugriffsart")
            ' After the login Form1 must be shown and the forum choice (Form4) hidden.
            Prüfen(F1().Visible AndAlso Not F4().Visible, "Form1 vorn nach der Anmeldung")

            ' Ein Leser kann den Infotext nicht ändern.
            Dim nurlesen As Boolean = False
            Dim text As String = ""
            Dialoge.Bedienen("Form12", Sub(f)
                                           text = Steuerelement(Of TextBox)(f, "TextBox1").Text
                                           ' Both conditions must hold: the text box is read-only
                                           ' and the save button is hidden.
                                           nurlesen = Steuerelement(Of TextBox)(f, "TextBox1").ReadOnly AndAlso Not Steuerelement(Of Button)(f, "Button1").Visible
                                           f.Close()
                                       End Sub)
            Klick(F1().Label69)
            Gleich("Nur lesen", text, "Infotext für den Leser")
            Prüfen(nurlesen, "Der Leser kann den Infotext ändern")
        Finally
            Form12Freigeben()
            F1().Hide()
        End Try
    End Sub

End Module
