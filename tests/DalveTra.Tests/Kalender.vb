''' <summary>
''' Die Kalenderforen durch Form1 als Admin: Blättern, Kalender
''' formatieren, fehlende Tage, Feiertage und Wochenenden (Form13), Ferien, Tagesansicht und
''' Stempel. Die Tage sind am Kalender geprüft: Ostern 2026 am 5. April, 2027 am 28. März, Erster
''' Advent 2026 am 29. und 2027 am 28. November, Buß- und Bettag 2026 am 18. November.
''' </summary>
Public Module Kalender

    ''' <summary>
    ''' The order must start with Sunday, because `Wochentage(d.DayOfWeek)` indexes it with .NET's
    ''' DayOfWeek, where Sunday is 0 and Saturday is 6.
    ''' </summary>
    Private ReadOnly Wochentage As String() = {"So", "Mo", "Di", "Mi", "Do", "Fr", "Sa"}
    ''' <summary>
    ''' Module-level list that `Eingeben` fills with the text each InputBox showed before it was
    ''' answered, in order. A test clears it before it reads it, so entries from earlier tests do
    ''' not count.
    ''' </summary>
    Private ReadOnly Vorschläge As New List(Of String)

    ''' <summary>Forum n neu als Kalender des Jahres, Anmeldung als Admin, auf Wunsch formatiert (Label78).</summary>
    Private Sub KalenderÖffnen(ByVal n As Integer, ByVal jahr As String, Optional ByVal layout As String = "0", Optional ByVal formatieren As Boolean = True)
        ' Forum n is set up first and then opened as user "admin" & n, so forum 13 logs in as
        ' "admin13".
        ForumEinrichten(n, jahr, layout)
        ForumÖffnen(n, 1, "admin" & n)
        ' Tests that must see the unformatted calendar pass `formatieren:=False`. This leaves
        ' Label78 unclicked, and the day and week buttons then stay disabled.
        If formatieren Then Klick(F1().Label78)
    End Sub

    ''' <summary>Label2 eines Tages nach dem Kalender von .NET: Wochentag, Datum, ISO-Kalenderwoche.</summary>
    Private Function Anzeige(ByVal d As Date) As String
        ' Moves to the Thursday of the Monday-based week, because the ISO week number is that
        ' Thursday's week of its year. `(DayOfWeek + 6) Mod 7` turns Monday into 0 and Sunday into
        ' 6. For Friday 1.1.2027 this gives 4, and 3 - 4 = -1 lands on Thursday 31.12.2026, which
        ' is day 365, so (364 \ 7) + 1 = KW 53.
        Dim donnerstag = d.AddDays(3 - (CInt(d.DayOfWeek) + 6) Mod 7)
        ' Day and month carry no leading zero, so Neujahr 2026 reads "Do, 1.1.2026, KW 1".
        Return Wochentage(d.DayOfWeek) & ", " & d.Day & "." & d.Month & "." & d.Year & ", KW " & ((donnerstag.DayOfYear - 1) \ 7 + 1)
    End Function

    ''' <summary>Label2 und die gewählte Zelle (Spalte Monat, Zeile Tag) zeigen diesen Tag.</summary>
    Private Sub Gewählt(ByVal d As Date, ByVal was As String)
        Gleich(Anzeige(d), F1().Label2.Text, was)
        Dim zelle = F1().DataGridView1.CurrentCell
        ' The grid has months as columns and days as rows. "Monat/Tag" is therefore compared with
        ' "Spalte/Zeile" as one string, so a failure shows both coordinates.
        Gleich(d.Month & "/" & d.Day, zelle.ColumnIndex & "/" & zelle.RowIndex, was & ": gewählte Zelle")
    End Sub

    ''' <summary>Der Text des neuesten Eintrags einer Zelle auf dem Server.</summary>
    Private Function Text(ByVal n As Integer, ByVal monat As Integer, ByVal tag As Integer) As String
        Dim felder = ServerZelle(n, monat, tag).Split("¤"c)
        ' An empty cell splits into a single field, so it yields "" rather than an index error.
        If felder.Length < 4 Then Return ""
        ' Only the part before the first tab counts, so the example cell gives "9 Uhr Frühstück".
        Return felder(3).Split(CChar(vbTab))(0)
    End Function

    ''' <summary>Tage als "Monat/Tag" durch Leerzeichen getrennt.</summary>
    Private Function Tage(ByVal liste As String) As IEnumerable(Of Integer())
        ' "2/29 4/31" becomes {2, 29} and {4, 31}. An extra space would produce an empty piece,
        ' and `CInt` would throw on it.
        Return liste.Split(" "c).Select(Function(t) t.Split("/"c).Select(Function(z) CInt(z)).ToArray())
    End Function

    Private Function Marke(ByVal n As Integer, ByVal monat As Integer, ByVal tag As Integer) As String
        ' Only the first character of the raw cell is taken; the tests expect "E", "C" or "D"
        ' there. An empty cell gives "".
        Return Left(ServerZelle(n, monat, tag), 1)
    End Function

    ''' <summary>Beantwortet die nächste InputBox (unter Mono ein Fenster ohne Namen); Nothing bricht ab.</summary>
    Private Sub Eingeben(ByVal antwort As String)
        Dialoge.Bedienen("", Sub(f)
                                 ' `First` throws if the dialog holds no TextBox.
                                 Dim feld = AlleSteuerelemente(f).OfType(Of TextBox)().First()
                                 ' The text is recorded before it is overwritten, so a test can
                                 ' check what the program proposed.
                                 Vorschläge.Add(feld.Text)
                                 ' Only Nothing cancels. An empty string is still typed in and
                                 ' confirmed with OK.
                                 If antwort Is Nothing Then
                                     KnopfDrücken(f, "Cancel")
                                 Else
                                     feld.Text = antwort
                                     KnopfDrücken(f, "OK")
                                 End If
                             End Sub)
    End Sub

    ''' <summary>Form13 mit genau diesen Kästchen, dann OK (Button1) oder Abbrechen (Button2).</summary>
    Private Sub Form13Wählen(ByVal knopf As String, ParamArray kästchen As Integer())
        Dialoge.Bedienen("Form13", Sub(f)
                                       ' All thirty boxes, CheckBox0 to CheckBox29, are set every
                                       ' time. Boxes that are not listed are cleared, so nothing
                                       ' carries over from an earlier selection. Call this before
                                       ' the click that shows Form13.
                                       For i = 0 To 29
                                           Steuerelement(Of CheckBox)(f, "CheckBox" & i).Checked = kästchen.Contains(i)
                                       Next
                                       KnopfDrücken(f, knopf)
                                   End Sub)
    End Sub

    ''' <summary>Form1 und die Forumauswahl zu, damit ihr Zeitgeber in späteren Tests nichts lädt.</summary>
    Private Sub Schließen()
        F1().Hide()
        F4().Hide()
    End Sub

    Private Sub Sauber()
        ' Fails if any recorded dialog contains the marker texts that `OhneMeldung` looks for. It
        ' then requires every prepared dialog handler to have been used.
        OhneMeldung(String.Join(vbLf, Dialoge.Gesehen))
        Gleich(0, Dialoge.Offen(), "Nicht gezeigte Fenster")
    End Sub

    <Test>
    Public Sub BlätternTageWochenUndHeute()
        Try
            Dim jahr = Date.Now.Year
            ' Uses the current year because Label36 (Heute) is only enabled in the calendar of the
            ' running year.
            KalenderÖffnen(13, CStr(jahr))
            Dim f = F1()
            Prüfen(f.Label34.Enabled And f.Label35.Enabled And f.Label36.Enabled And f.Label37.Enabled And f.Label38.Enabled, "Blättern und Heute im Kalender des laufenden Jahres")
            ZelleKlicken(3, 1)
            Gewählt(New Date(jahr, 3, 1), "1. März")
            Klick(f.Label35)
            ' One day back from 1 March is 28 February, or 29 February in a leap year such as
            ' 2028.
            Gewählt(New Date(jahr, 2, 28).AddDays(If(Date.IsLeapYear(jahr), 1, 0)), "Einen Tag zurück über das Monatsende")
            Klick(f.Label37)
            Gewählt(New Date(jahr, 3, 1), "Einen Tag vor")
            Klick(f.Label38)
            Gewählt(New Date(jahr, 3, 8), "Eine Woche vor")
            Klick(f.Label34)
            Klick(f.Label34)
            ' Two clicks on Label34 go 14 days back from 8 March. That is 22 February in a common
            ' year and 23 February in a leap year, and `AddDays` covers both.
            Gewählt(New Date(jahr, 3, 8).AddDays(-14), "Zwei Wochen zurück")
            Klick(f.Label36)
            Gewählt(Date.Today, "Heute")

            ' Über den Jahreswechsel wird nicht geblättert: der Tag bleibt gewählt.
            ZelleKlicken(12, 31)
            ' A step forward would leave the forum's year, so the selection stays on 31.12.
            Klick(f.Label37)
            Gewählt(New Date(jahr, 12, 31), "Vor am 31. Dezember")
            ZelleKlicken(12, 28)
            ' 28.12 plus seven days would be 4 January of the next year, so the selection stays.
            Klick(f.Label38)
            Gewählt(New Date(jahr, 12, 28), "Eine Woche vor am 28. Dezember")
            ZelleKlicken(1, 3)
            ' 3.1 minus seven days would be 27 December of the year before, so the selection
            ' stays.
            Klick(f.Label34)
            Gewählt(New Date(jahr, 1, 3), "Eine Woche zurück am 3. Januar")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub KalenderFormatierenMitMonatenUndTagen()
        Try
            KalenderÖffnen(14, "2026", formatieren:=False)
            Dim f = F1()
            Prüfen(Not f.Label34.Enabled And Not f.Label38.Enabled, "Vor dem Formatieren wird nicht geblättert")
            Klick(f.Label78)
            ' Row 0 holds the month names and column 0 the day numbers. `Text(14, 1, 0)` is
            ' therefore column January, row 0.
            Gleich("Januar", Text(14, 1, 0), "Monat in Zeile 0")
            Gleich("Dezember", Text(14, 12, 0), "Monat in Zeile 0")
            Gleich("1", Text(14, 0, 1), "Tag in Spalte 0")
            Gleich("31", Text(14, 0, 31), "Tag in Spalte 0")
            ' Print schreibt die Zahl mit Leerzeichen (" 1 "); DateiLaden liest sie so zurück.
            Gleich("1", Trim(File.ReadAllLines(Serverdatei("caldalix-web-14.trm"))(11 + 13 * 32)), "kalenderflagge auf dem Server")
            Prüfen(f.Label34.Enabled And f.Label35.Enabled And f.Label37.Enabled And f.Label38.Enabled, "Nach dem Formatieren wird geblättert")
            Gleich("März", f.DataGridView1.Item(3, 0).Value, "Monat im Gitter")
            ZelleKlicken(1, 1)
            ' 1.1.2026 is a Thursday, so it is its own ISO Thursday and falls on day 1, KW 1.
            Gleich("Do, 1.1.2026, KW 1", f.Label2.Text, "Neujahr 2026")
            ZelleKlicken(12, 31)
            ' 31.12.2026 is also a Thursday, day 365, so (364 \ 7) + 1 = KW 53.
            Gleich("Do, 31.12.2026, KW 53", f.Label2.Text, "Silvester 2026")
            ZelleKlicken(0, 5)
            ' Clicking the header column shows only the year.
            Gleich("2026", f.Label2.Text, "Kopfspalte")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub FehlendeTageImGemeinjahrUndImSchaltjahr()
        Try
            KalenderÖffnen(15, "2026")
            Klick(F1().Label74)
            ' 2026 is a common year. Label74 marks 29 to 31 February and the 31st of April, June,
            ' September and November with "E".
            For Each t In Tage("2/29 2/30 2/31 4/31 6/31 9/31 11/31")
                Gleich("E", Marke(15, t(0), t(1)), t(1) & "." & t(0) & ".2026")
            Next
            For Each t In Tage("1/31 2/28 3/31 4/30 12/31")
                Gleich("", ServerZelle(15, t(0), t(1)), t(1) & "." & t(0) & ".2026 gibt es")
            Next

            KalenderÖffnen(15, "2028")
            ' Today is enabled only when the current year is 2028.
            Gleich(Date.Now.Year = 2028, F1().Label36.Enabled, "Heute nur im Kalender des laufenden Jahres")
            Klick(F1().Label74)
            Gleich("", ServerZelle(15, 2, 29), "29.2.2028 gibt es")
            Gleich("E", Marke(15, 2, 30), "30.2.2028")
            ZelleKlicken(2, 29)
            ' Tuesday 29.2.2028 moves to Thursday 2.3, which is day 31 + 29 + 2 = 62, so (61 \ 7)
            ' + 1 = KW 9.
            Gleich("Di, 29.2.2028, KW 9", F1().Label2.Text, "Schalttag")
            ZelleKlicken(2, 30)
            ' A day that does not exist shows only the year, like the header column.
            Gleich("2028", F1().Label2.Text, "Ein Tag, den es nicht gibt")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub FeiertageUndWochenendenAusForm13()
        Try
            Dim gewählt = {0, 2, 3, 4, 5, 6, 7, 8, 11, 12, 13, 17, 22}
            KalenderÖffnen(16, "2026")
            ' The Form13 handler must be registered before Label72 opens the dialog.
            Form13Wählen("Button1", gewählt)
            Klick(F1().Label72)
            ' For Easter on 5.4.2026, Aschermittwoch is 46 days earlier (18.2) and Karfreitag 2
            ' days earlier. Himmelfahrt is 39 days later (14.5), Pfingstsonntag 49 days later and
            ' Fronleichnam 60 days later (4.6). The fourth Advent is the last Sunday before Friday
            ' 25.12, which is 20.12. Buß- und Bettag falls 11 days before the first Advent. With
            ' this selection, Monday 5.1 and 25.12 get no entry.
            Dim erwartet As New Dictionary(Of String, String) From {
                {"1/1", "Neujahr"}, {"2/18", "Aschermittwoch"}, {"4/3", "Karfreitag"}, {"4/5", "Ostersonntag"},
                {"4/6", "Ostermontag"}, {"5/14", "Christi Himmelfahrt"}, {"5/24", "Pfingstsonntag"},
                {"5/25", "Pfingstmontag"}, {"6/4", "Fronleichnam"}, {"11/18", "Buß- und Bettag"},
                {"11/29", "Erster Advent"}, {"12/6", "Zweiter Advent"}, {"12/13", "Dritter Advent"},
                {"12/20", "Vierter Advent"}, {"12/24", "Heilig Abend"}, {"1/3", "Samstag"}, {"1/4", "Sonntag"},
                {"12/26", "Samstag"}, {"1/5", ""}, {"12/25", ""}}
            For Each e In erwartet
                Dim md = e.Key.Split("/"c).Select(Function(s) CInt(s)).ToArray()
                Gleich(e.Value, Text(16, md(0), md(1)), e.Key & ".2026")
                ' Cells with an entry must carry the marker "C".
                If e.Value <> "" Then Gleich("C", Marke(16, md(0), md(1)), e.Key & ".2026 Markierung")
            Next
            Dim ftg = File.ReadAllLines(LokaleDatei("CALDALIX-Web.ftg"))
            ' The first 30 lines of the file hold one "1" or "0" per box index, so this selection
            ' begins "1011111110".
            Gleich(String.Join("", Enumerable.Range(0, 30).Select(Function(i) If(gewählt.Contains(i), "1", "0"))), String.Join("", ftg.Take(30)), "CALDALIX-Web.ftg")
            ZelleKlicken(4, 5)
            Gleich("So, 5.4.2026, KW 14", F1().Label2.Text, "Ostersonntag 2026")

            ' Abbrechen ändert weder das Forum noch die Kästchen noch CALDALIX-Web.ftg.
            Dim forum = File.ReadAllBytes(Serverdatei("caldalix-web-16.trm"))
            Dim ftgvorher = File.ReadAllBytes(LokaleDatei("CALDALIX-Web.ftg"))
            ' Boxes 1 and 9 are ticked and then cancelled. Afterwards Form13 must show the saved
            ' selection again, which is tested with boxes 3 and 22 (chosen) and 1 and 9 (not
            ' chosen).
            Form13Wählen("Button2", 1, 9)
            Klick(F1().Label72)
            Prüfen(forum.SequenceEqual(File.ReadAllBytes(Serverdatei("caldalix-web-16.trm"))), "Abbrechen hat das Forum geändert")
            Prüfen(ftgvorher.SequenceEqual(File.ReadAllBytes(LokaleDatei("CALDALIX-Web.ftg"))), "Abbrechen hat CALDALIX-Web.ftg geändert")
            Dim f13 = DalveTra.My.MyProject.Forms.Form13
            Prüfen(f13.CheckBox3.Checked And f13.CheckBox22.Checked And Not f13.CheckBox1.Checked And Not f13.CheckBox9.Checked, "Abbrechen stellt die Kästchen nicht wieder her")

            ' Reopens forum 16 as the 2027 calendar. With Easter on 28.3, Karfreitag is 26.3. With
            ' 25.12 on a Saturday, the fourth Advent is 19.12, the first is 28.11 and Buß- und
            ' Bettag is 17.11.
            KalenderÖffnen(16, "2027")
            Form13Wählen("Button1", gewählt)
            Klick(F1().Label72)
            For Each e In {"3/26:Karfreitag", "3/28:Ostersonntag", "11/17:Buß- und Bettag", "11/28:Erster Advent", "12/19:Vierter Advent"}
                Dim teile = e.Split(":"c)
                Dim md = teile(0).Split("/"c)
                Gleich(teile(1), Text(16, CInt(md(0)), CInt(md(1))), teile(0) & ".2027")
            Next
            ZelleKlicken(1, 1)
            ' Friday 1.1.2027 belongs to the Thursday 31.12.2026, day 365, so it falls in KW 53.
            Gleich("Fr, 1.1.2027, KW 53", F1().Label2.Text, "Neujahr 2027 in der letzten Woche von 2026")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub OsternAußerhalbVon1583Bis2499WirdAbgelehnt()
        Try
            KalenderÖffnen(17, "2500", formatieren:=False)
            ' With only box 0 ticked, the only expected entry is "Neujahr" on 1.1.
            Form13Wählen("Button1", 0)
            ' Prepares OK for the message about the Easter range.
            Dialoge.Klicken("OK")
            Klick(F1().Label72)
            Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains("Osterberechnung ist nur zwischen 1583 und 2499")), "Meldung zur Osterberechnung: " & String.Join(" / ", Dialoge.Gesehen))
            Gleich("Neujahr", Text(17, 1, 1), "Neujahr 2500")
            For monat = 1 To 12
                For t = 1 To 31
                    ' Every other cell of the 12 × 31 grid must stay empty. Because the calendar
                    ' is not formatted, this includes days that do not exist.
                    If monat > 1 Or t > 1 Then Gleich("", ServerZelle(17, monat, t), t & "." & monat & ".2500")
                Next
            Next
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub FerienVomErstenBisZumLetztenTag()
        Try
            KalenderÖffnen(18, "2026", formatieren:=False)
            Vorschläge.Clear()
            ' The selected day is what both InputBoxes propose.
            ZelleKlicken(7, 30)
            ' Both answers are registered before Label73 is clicked: the first gives the first day
            ' and the second the last day.
            Eingeben("30.07.2026")
            Eingeben("02.08.2026")
            Klick(F1().Label73)
            Gleich("30.07.2026|30.07.2026", String.Join("|", Vorschläge), "Vorschläge der Eingaben")
            ' Both ends are included, so four days get the marker "D" and the text "Ferien".
            For Each t In Tage("7/30 7/31 8/1 8/2")
                Gleich("D", Marke(18, t(0), t(1)), t(1) & "." & t(0) & ". Markierung")
                Gleich("Ferien", Text(18, t(0), t(1)), t(1) & "." & t(0) & ".")
            Next
            Gleich("", ServerZelle(18, 7, 29), "Tag vor den Ferien")
            Gleich("", ServerZelle(18, 8, 3), "Tag nach den Ferien")

            ' Über den Jahreswechsel nur die Tage im Jahr des Forums.
            Eingeben("30.12.2026")
            Eingeben("02.01.2027")
            Klick(F1().Label73)
            Gleich("D", Marke(18, 12, 31), "31.12.2026")
            ' Row 1 of January belongs to 2026 in this forum, so days of 2027 must not wrap onto
            ' it.
            Gleich("", ServerZelle(18, 1, 1), "1.1.2027 gehört nicht in 2026")

            ' Abbrechen beim letzten Tag ändert nichts.
            Dim vorher = File.ReadAllBytes(Serverdatei("caldalix-web-18.trm"))
            Eingeben("01.09.2026")
            ' Cancels the second box, the one for the last day.
            Eingeben(Nothing)
            Klick(F1().Label73)
            Gleich(1, ferientagebestimmenabbruchflagge, "ferientagebestimmenabbruchflagge")
            Prüfen(vorher.SequenceEqual(File.ReadAllBytes(Serverdatei("caldalix-web-18.trm"))), "Abbrechen hat das Forum geändert")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

    <Test>
    Public Sub TagesansichtUhrzeitenUndStempel()
        Try
            ' Eine Zeile ohne Uhrzeit, wie sie in einem anderen Layout eingetragen wurde.
            ForumEinrichten(19, "2026", "2")
            ' Writes the raw cell for 11 March, whose text has no time prefix, into the forum's
            ' data. The data is then saved and uploaded before the forum is opened.
            textfeld(3, 11) = "0¤Anna (127.0.0.1)¤01.12.2026 10:00:00¤9 Uhr Frühstück" & vbTab
            DateiSpeichern()
            DateiHochladenSFTP()
            ForumÖffnen(19, 1, "admin19")
            Dim f = F1()
            Dim ansicht = f.DataGridView2
            ZelleKlicken(3, 11)
            ' A text without a time gets six spaces in the time column and its whole text in the
            ' second column.
            Gleich("      |9 Uhr Frühstück", String.Join("|", ansicht.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) {CStr(r.Cells(0).Value), CStr(r.Cells(1).Value)})), "Zeile ohne Uhrzeit")
            ZelleKlicken(3, 10)
            Prüfen(ansicht.Visible And Not f.RichTextBox1.Visible, "Tagesansicht statt Textfeld")
            Prüfen(f.DataGridView1.Left >= ansicht.Right AndAlso f.DataGridView1.Right <= f.ClientSize.Width AndAlso f.DataGridView1.Width > ansicht.Width, "Gitter " & f.DataGridView1.Bounds.ToString() & " nicht neben der Tagesansicht " & ansicht.Bounds.ToString())
            ' An empty cell starts with one blank row.
            Gleich(1, ansicht.Rows.Count, "Zeilen einer leeren Zelle")
            ansicht.Item(0, 0).Value = "930"
            ansicht.Item(1, 0).Value = "Termin"
            ansicht.CurrentCell = ansicht.Item(1, 0)
            Klick(f.Label58)
            ' Label58 inserts the row below the selected one and selects it, so there are 2 rows
            ' with row 1 current.
            Gleich("2/1", ansicht.Rows.Count & "/" & ansicht.CurrentCell.RowIndex, "Neue Zeile unter der gewählten")
            ansicht.Item(0, 1).Value = "2:15 pm"
            ansicht.Item(1, 1).Value = "Kaffee"
            Klick(f.Label79)
            ' Label79 formats both entries: "930" becomes "09.30 " and "2:15 pm" becomes "14.15 ",
            ' each with a trailing space.
            Gleich("09.30 |14.15 ", ansicht.Item(0, 0).Value & "|" & ansicht.Item(0, 1).Value, "Formatierte Uhrzeiten")
            Prüfen(ansicht.Rows(1).Height >= TextRenderer.MeasureText("Kaffee", ansicht.DefaultCellStyle.Font).Height + 5, "Zeile der Tagesansicht zu niedrig für ihren Text")
            Klick(f.Label57)
            ' The published cell text is one "time text" line per row, joined with vbLf.
            Gleich("09.30 Termin" & vbLf & "14.15 Kaffee", Text(19, 3, 10), "Veröffentlichte Tagesansicht")

            ansicht.CurrentCell = ansicht.Item(0, 0)
            ' Label61 copies, Label62 pastes, Label60 cuts, Label63 deletes and Label59 removes
            ' the current row.
            Klick(f.Label61)
            ansicht.CurrentCell = ansicht.Item(0, 1)
            Klick(f.Label62)
            Gleich("09.30", ansicht.Item(0, 1).Value, "Kopierte und eingefügte Uhrzeit")
            Klick(f.Label60)
            Gleich("", ansicht.Item(0, 1).Value, "Ausgeschnittene Uhrzeit")
            ansicht.CurrentCell = ansicht.Item(0, 0)
            Klick(f.Label63)
            Gleich("", ansicht.Item(0, 0).Value, "Gelöschte Uhrzeit")
            Klick(f.Label62)
            Gleich("09.30", ansicht.Item(0, 0).Value, "Eingefügte ausgeschnittene Uhrzeit")
            Klick(f.Label59)
            ' Row 0 was removed, so "Kaffee" moves up to row 0.
            Gleich("1|Kaffee", ansicht.Rows.Count & "|" & ansicht.Item(1, 0).Value, "Nach dem Entfernen der Zeile")

            ' Die Zelle zeigt wieder, was veröffentlicht ist.
            ZelleKlicken(3, 10)
            ' None of the clipboard edits were published, so the two published rows return. Line
            ' feeds in the text cells are removed before comparing.
            Gleich("09.30 |Termin|14.15 |Kaffee", String.Join("|", ansicht.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) {CStr(r.Cells(0).Value), Replace(CStr(r.Cells(1).Value), vbLf, "")})), "Tagesansicht der Zelle")

            ' Ohne Tagesansicht fügt Label79 den Stempel ein.
            KalenderÖffnen(20, "2026", formatieren:=False)
            ZelleKlicken(2, 2)
            f.RichTextBox1.Text = "Notiz "
            ' The caret goes after the six characters of "Notiz ", which is where the stamp is
            ' inserted.
            f.RichTextBox1.SelectionStart = 6
            Eingeben("Geprüft")
            Klick(f.Label79)
            Gleich("Notiz Geprüft", f.RichTextBox1.Text, "Text mit Stempel")
            Gleich("Geprüft", stempeltext, "stempeltext")
            Sauber()
        Finally
            Schließen()
        End Try
    End Sub

End Module
