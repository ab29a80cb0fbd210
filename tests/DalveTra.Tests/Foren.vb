''' <summary>
''' Ein Forum öffnen und darin arbeiten: Forumauswahl Form4,
''' Anmeldung Form5, Eintragen, Markierungen, Rückgängig, Zwischenablage und die
''' Live-Aktualisierung von Form1, gegen die Server dieses Rechners.
''' </summary>
Public Module Foren

    ''' <summary>
    ''' Wie ForumÖffnen, dazu "Passwort speichern" und der Pflichthinweis Form12, der nach Form5
    ''' erscheint.
    ''' </summary>
    Private Sub Anmelden(ByVal n As Integer, ByVal zugang As Integer, ByVal passwort As String, ByVal speichern As Boolean, ByVal hinweis As Boolean)
        ' The Form5 handler is queued before the forum button is clicked, because Form5 opens
        ' during that click. The radio button number is the access type: 1 admin, 2 write, 3 read.
        Form4Vorbereiten()
        F4().Show()
        Dialoge.Bedienen("Form5", Sub(f)
                                      Steuerelement(Of RadioButton)(f, "RadioButton" & zugang).Checked = True
                                      Steuerelement(Of TextBox)(f, "TextBox1").Text = passwort
                                      Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = speichern
                                      KnopfDrücken(f, "Button1")
                                  End Sub)
        ' Form12 appears after Form5, so closing it is queued second.
        If hinweis Then Dialoge.Bedienen("Form12", Sub(f) f.Close())
        Steuerelement(Of Button)(F4(), "Button" & n).PerformClick()
        Prüfen(F1().Visible, "Form1 nach der Anmeldung nicht sichtbar")
        ' Loading counts as done once the force flag is back to 0 and the block flag is not 1.
        Prüfen(Warten(Function() gitterladenerzwingenflagge = 0 And dateiladenblockflagge <> 1), "Das Gitter wurde nicht geladen")
    End Sub

    ''' <summary>Der neueste Eintrag einer Zelle auf dem Server: Code, Benutzer, Zeit, Text.</summary>
    Private Function NeuesterEintrag(ByVal n As Integer, ByVal x As Integer, ByVal y As Integer) As String()
        ' A cell holds tab-separated entries with the newest first. Splitting the whole cell on ¤
        ' puts the newest entry's code, user and time in parts 0–2. Part 3 starts with its text,
        ' and the split on the tab keeps only that text. For example, "3¤U¤T¤Hallo<tab>0¤…" gives
        ' {"3", "U", "T", "Hallo"}.
        Dim teile = ServerZelle(n, x, y).Split("¤"c)
        ' A cell with fewer than four parts, such as an empty one, yields four empty strings,
        ' which the tests use to check that nothing was written.
        If teile.Length < 4 Then Return {"", "", "", ""}
        Return {teile(0), teile(1), teile(2), teile(3).Split(CChar(vbTab))(0)}
    End Function

    ''' <summary>
    ''' Ein anderer Rechner schreibt: ändert die Zelle in der Forumsdatei des Servers und die
    ''' Zeit im Kopf, wie es dessen Eintragen täte.
    ''' </summary>
    Private Sub FremderEintrag(ByVal n As Integer, ByVal x As Integer, ByVal y As Integer, ByVal code As String, ByVal text As String)
        ' Eine neue Sekunde, damit sich die Zeit im Kopf von jeder früheren unterscheidet.
        Threading.Thread.Sleep(1100)
        ' The forum number is padded to two digits in the file name: 7 becomes 07.
        Dim datei = Serverdatei("caldalix-web-" & n.ToString("00") & ".trm")
        Dim zeilen = File.ReadAllLines(datei)
        aunkodiert = CStr(Date.Now)
        MailFelderKodieren()
        zeilen(1) = akodiert
        akodiert = zeilen(11 + x * zeilenmax + y)
        EintragDekodieren()
        ' The new entry is put in front of the decoded old content with a tab between them, so
        ' older entries stay behind it.
        aunkodiert = code & "¤Bernd (10.0.0.2)¤" & CStr(Date.Now) & "¤" & text & vbTab & aunkodiert
        EintragKodieren()
        zeilen(11 + x * zeilenmax + y) = akodiert
        ' Überschreiben behält den Besitzer der Datei, damit der SFTP-Benutzer weiter schreiben kann.
        File.WriteAllText(datei, String.Join(vbCrLf, zeilen) & vbCrLf)
    End Sub

    ''' <summary>Ein Klick des Benutzers: nur auf ein freigegebenes Label.</summary>
    Private Sub Drücken(ByVal l As Label)
        ' A user cannot click a disabled label, so the test fails here instead of calling Klick on
        ' it.
        Prüfen(l.Enabled, l.Name & " ist gesperrt")
        Klick(l)
    End Sub

    ''' <summary>
    ''' The cell is selected first so that the button writes the text into that cell. Label39 is the
    ''' default write button.
    ''' </summary>
    Private Sub Schreiben(ByVal x As Integer, ByVal y As Integer, ByVal text As String, Optional ByVal knopf As String = "Label39")
        ZelleKlicken(x, y)
        F1().RichTextBox1.Text = text
        Drücken(Steuerelement(Of Label)(F1(), knopf))
    End Sub

    <Test>
    Public Sub ForumauswahlÖffnetDasForum()
        ' The two extra "0" arguments make forum 6 the one expected to show the offline picture.
        ForumEinrichten(6, "Geschlossen", "0", "0")
        ForumEinrichten(5, "Verein")
        Form4Vorbereiten()
        Gleich("Verein", F4().Button5.Text, "Name auf Knopf 5")
        Prüfen(F4().Button5.Image Is F4().PictureBox1.Image, "Forum 5 mit dem Online-Bild")
        Prüfen(F4().Button6.Image Is F4().PictureBox3.Image, "Forum 6 mit dem Offline-Bild")
        F4().Show()
        Dim nurAdmin As Boolean = False
        Dialoge.Bedienen("Form5", Sub(f)
                                      ' The handler records whether only the admin option is
                                      ' selected and usable, then cancels with Button2.
                                      nurAdmin = Steuerelement(Of RadioButton)(f, "RadioButton1").Checked And
                                                 Not Steuerelement(Of RadioButton)(f, "RadioButton2").Enabled And
                                                 Not Steuerelement(Of RadioButton)(f, "RadioButton3").Enabled
                                      KnopfDrücken(f, "Button2")
                                  End Sub)
        F4().Button6.PerformClick()
        Prüfen(nurAdmin, "Ein Offline-Forum bietet nur die Administratoranmeldung")
        Prüfen(F4().Visible And Not F1().Visible, "Nach dem Abbruch bleibt die Forumauswahl")

        ForumÖffnen(5, 2, "schreiben5")
        Gleich("caldalix-web-05.trm", webdatei, "Forumsdatei")
        Gleich("Verein", F1().Label2.Text, "Forumname in Form1")
        Prüfen(Not F4().Visible, "Die Forumauswahl ist nach der Anmeldung verborgen")
    End Sub

    <Test>
    Public Sub AnmeldungJeZugangsart()
        ForumEinrichten(13, "2026")
        ' The mandatory notice and calendar mode are saved and uploaded before FremderEintrag,
        ' which then edits that uploaded file.
        hinweistextzuforum = "Bitte lesen"
        optionhinweiszuforumobligatzeigen = "1"
        kalenderflagge = 1
        DateiSpeichern()
        DateiHochladenSFTP()
        FremderEintrag(13, 2, 5, "3", "Probe")
        Try
            ' The stored password slot for forum 13 is cleared, and it is cleared again in
            ' Finally, so other tests are not affected.
            passwortspeicher(13, 1) = ""
            Anmelden(13, 1, cpamasterpasswort, True, False)
            Gleich("Administratorzugriff", F1().Label1.Text, "Zugriff")
            Gleich("2026", F1().Label2.Text, "Forumname")
            ' A calendar forum has 32 rows and 13 columns.
            Gleich(32, F1().DataGridView1.Rows.Count, "Zeilen eines Kalenderforums")
            Gleich(13, F1().DataGridView1.Columns.Count, "Spalten")
            Gleich("Probe", F1().DataGridView1.Item(2, 5).Value, "Text der Zelle")
            Prüfen(CType(F1().DataGridView1.Rows(5).Cells(2), DalveTra.Module2.TextAndImageCell).Image Is F1().PictureBox4.Image, "Bild für Code 3")
            Prüfen(F1().Label83.Enabled And F1().Label80.Enabled, "Admin-Knöpfe frei")
            Prüfen(Not Dialoge.Gesehen.Any(Function(g) g.StartsWith("Form12")), "Für Administratoren kein Pflichthinweis")
            ZelleKlicken(2, 5)
            Gleich("Probe", F1().RichTextBox1.Text, "Text der angeklickten Zelle")
            ' In a calendar forum, clicking a cell replaces the forum name in Label2 with the date
            ' of that row.
            Gleich("Do, 5.2.2026, KW 6", F1().Label2.Text, "Datum und Kalenderwoche")
            ' Gespeichert wird beim Programmende (AllePassworteSpeichern); Forum 13 steht nach den
            ' Foren 1-10 und dem Anmeldepasswort in Zeile 37.
            AllePassworteSpeichern()
            akodiert = File.ReadAllLines(LokaleDatei("CALDALIX-Web.pwm"))(37)
            MailFelderDekodieren()
            Gleich(cpamasterpasswort, aunkodiert, "Gespeichertes Passwort in CALDALIX-Web.pwm")

            Anmelden(13, 2, "schreiben13", False, True)
            Prüfen(Dialoge.Gesehen.Any(Function(g) g.StartsWith("Form12")), "Pflichthinweis vor dem Forum")
            Gleich("Schreibzugriff", F1().Label1.Text, "Zugriff")
            Prüfen(F1().Label39.Enabled And Not F1().Label83.Enabled And Not F1().Label80.Enabled, "Knöpfe beim Schreibzugriff")

            Anmelden(13, 3, "lesen13", False, True)
            Gleich("Lesezugriff", F1().Label1.Text, "Zugriff")
            Prüfen(Not F1().Label39.Enabled And Not F1().Label57.Enabled And Not F1().Label47.Enabled, "Knöpfe beim Lesezugriff")
        Finally
            passwortspeicher(13, 1) = ""
            ' The flag is reset to 0 for the tests that follow.
            optionallepasswortespeichern = 0
        End Try
    End Sub

    <Test>
    Public Sub FalschesPasswortGibtKeinenZugang()
        ForumEinrichten(5, "Verein")
        Form4Vorbereiten()
        F4().Show()
        Dialoge.Bedienen("Form5", Sub(f)
                                      ' The admin option is given the write password. The first
                                      ' queued OK answers the refusal, after which Form5 appears
                                      ' again and is cancelled with Button2.
                                      Steuerelement(Of RadioButton)(f, "RadioButton1").Checked = True
                                      Steuerelement(Of TextBox)(f, "TextBox1").Text = "schreiben5"
                                      KnopfDrücken(f, "Button1")
                                  End Sub)
        Dialoge.Klicken("OK")
        Dialoge.Bedienen("Form5", Sub(f) KnopfDrücken(f, "Button2"))
        F4().Button5.PerformClick()
        Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains("Das Passwort ist falsch")), "Meldung zum falschen Passwort")
        Prüfen(Not F1().Visible And F4().Visible, "Kein Zugang, die Forumauswahl bleibt")
    End Sub

    <Test>
    Public Sub EintragErscheintAufDemServer()
        ForumEinrichten(7, "Tafel")
        ForumÖffnen(7, 2, "schreiben7")
        Schreiben(2, 3, "Erster Eintrag")
        Dim e = NeuesterEintrag(7, 2, 3)
        ' Code 0 marks a plain entry. The user field is the login name followed by the address in
        ' parentheses.
        Gleich("0", e(0), "Code")
        Gleich(Environment.UserName & " (" & benutzeripadresse & ")", e(1), "Benutzer und Adresse")
        Prüfen(Math.Abs((Date.Now - CDate(e(2))).TotalMinutes) < 2, "Zeit des Eintrags: " & e(2))
        Gleich("Erster Eintrag", e(3), "Text auf dem Server")
        Gleich("Erster Eintrag", F1().DataGridView1.Item(2, 3).Value, "Text im Gitter")

        ' Label57 also writes, and the earlier entry must remain in the cell followed by a tab.
        Schreiben(2, 3, "Zweiter Eintrag", "Label57")
        Gleich("Zweiter Eintrag", NeuesterEintrag(7, 2, 3)(3), "Text nach Label57")
        Prüfen(ServerZelle(7, 2, 3).Contains("¤Erster Eintrag" & vbTab), "Der frühere Eintrag bleibt in der Zelle")
        Prüfen(Not Dialoge.Gesehen.Any(Function(g) g.StartsWith("UNERWARTET")), "Meldungen: " & String.Join(" / ", Dialoge.Gesehen))
    End Sub

    <Test>
    Public Sub EintragenFehlerpfade()
        ForumEinrichten(8, "Tafel", "0", "0")
        Dim schlüssel = SFTPSshHostKeyFingerprint
        Try
            ForumÖffnen(8, 1, "admin8")
            ' This OK answers the message about ¤, which stops the entry before anything is
            ' uploaded.
            Dialoge.Klicken("OK")
            Schreiben(1, 1, "Preis 5¤")
            Prüfen(Dialoge.Gesehen.Last().Contains("Entfernen Sie das Zeichen '¤'"), "Meldung zu ¤")
            Gleich("", ServerZelle(8, 1, 1), "Mit ¤ wird nichts eingetragen")

            ' Kommt der Eintrag nicht auf den Server, wird das gemeldet, und er fehlt nach dem Neuladen.
            SFTPSshHostKeyFingerprint = "ssh-ed25519 255 AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA"
            ' Two OKs are queued because the failed upload raises a message and the rejected entry
            ' raises a second one.
            Dialoge.Klicken("OK", "OK")
            Schreiben(1, 1, "Verloren")
            ' The saved fingerprint is put back right after the write so the following steps reach
            ' the server again. Finally covers the case where a check fails.
            SFTPSshHostKeyFingerprint = schlüssel
            Prüfen(Dialoge.Gesehen(Dialoge.Gesehen.Count - 2).Contains("DateiHochladenSFTP"), "Meldung zum fehlgeschlagenen Hochladen")
            Prüfen(Dialoge.Gesehen.Last().Contains("Der Eintrag wurde nicht angenommen"), "Meldung zum abgelehnten Eintrag")
            Prüfen(F1().RichTextBox1.BackColor = Color.OrangeRed, "Das Textfeld wird rot")

            ' Ohne CheckBox1 ändert sich nur die lokale Datei.
            Prüfen(F1().CheckBox1.Visible, "Im Offline-Forum kann der Administrator CheckBox1 abwählen")
            ' With CheckBox1 unchecked, the entry goes only to the local file. The cell is read
            ' back from the same line, 11 + x × zeilenmax + y.
            F1().CheckBox1.Checked = False
            Schreiben(1, 1, "Nur lokal")
            Gleich("", ServerZelle(8, 1, 1), "Server unverändert")
            akodiert = File.ReadAllLines(LokaleDatei(webdatei))(11 + 1 * zeilenmax + 1)
            EintragDekodieren()
            Prüfen(aunkodiert.Contains("¤Nur lokal" & vbTab), "Eintrag in der lokalen Datei")
            Gleich("Nur lokal", F1().DataGridView1.Item(1, 1).Value, "Text im Gitter")
        Finally
            SFTPSshHostKeyFingerprint = schlüssel
        End Try
    End Sub

    <Test>
    Public Sub MarkierungenUndGeschützteZellen()
        ForumEinrichten(9, "Plan")
        ' The E entry is written before the forum opens, so it arrives with the first load.
        FremderEintrag(9, 4, 4, "E", "Gesperrt")
        ForumÖffnen(9, 1, "admin9")
        Schreiben(1, 1, "Markiert")
        ' Each label sets the code of cell (1, 1) and keeps its text: Label47 sets 1, Label46 sets
        ' 0, Label83 sets B. The cell ends with code B, whose picture is PictureBox12.
        For Each k In {New KeyValuePair(Of String, String)("Label47", "1"), New KeyValuePair(Of String, String)("Label46", "0"),
                       New KeyValuePair(Of String, String)("Label83", "B")}
            ZelleKlicken(1, 1)
            Drücken(Steuerelement(Of Label)(F1(), k.Key))
            Dim e = NeuesterEintrag(9, 1, 1)
            Gleich(k.Value, e(0), "Code nach " & k.Key)
            Gleich("Markiert", e(3), "Text nach " & k.Key)
        Next
        Prüfen(CType(F1().DataGridView1.Rows(1).Cells(1), DalveTra.Module2.TextAndImageCell).Image Is F1().PictureBox12.Image, "Bild der Nadel")

        ' Reopening as a writer checks the limits that B and E impose on non-admins.
        ForumÖffnen(9, 2, "schreiben9")
        ZelleKlicken(1, 1)
        Prüfen(Not F1().Label47.Enabled, "Markierungen einer B-Zelle sind für Nicht-Admins gesperrt")
        Schreiben(1, 1, "Überschrieben")
        Dim b = NeuesterEintrag(9, 1, 1)
        Gleich("B", b(0), "Code B bleibt für Nicht-Admins")
        Gleich("Überschrieben", b(3), "Text")
        ZelleKlicken(4, 4)
        Prüfen(Not F1().Label39.Enabled And Not F1().Label57.Enabled And Not F1().Label43.Enabled, "In eine E-Zelle kann ein Nicht-Admin nicht schreiben")
        ZelleKlicken(2, 2)
        Prüfen(F1().Label39.Enabled And F1().Label47.Enabled, "Eine freie Zelle ist wieder beschreibbar")
    End Sub

    <Test>
    Public Sub RückgängigUndFremdeÄnderung()
        ForumEinrichten(10, "Tafel")
        ForumÖffnen(10, 2, "schreiben10")
        ' Label45 stays disabled until an entry exists. After "Alt" and then "Neu", undo restores
        ' "Alt" on the server and in the grid.
        Prüfen(Not F1().Label45.Enabled, "Rückgängig erst nach einem Eintrag")
        Schreiben(4, 4, "Alt")
        Schreiben(4, 4, "Neu")
        Drücken(F1().Label45)
        Gleich("Alt", NeuesterEintrag(10, 4, 4)(3), "Nach Rückgängig auf dem Server")
        Gleich("Alt", F1().DataGridView1.Item(4, 4).Value, "Nach Rückgängig im Gitter")

        Schreiben(4, 4, "Mein")
        ' A foreign entry written after "Mein" makes undo refuse with a message, and the foreign
        ' text stays.
        FremderEintrag(10, 4, 4, "0", "Fremd")
        Dialoge.Klicken("OK")
        Drücken(F1().Label45)
        Prüfen(Dialoge.Gesehen.Last().Contains("hat sich inzwischen geändert"), "Rückgängig verweigert")
        Gleich("Fremd", NeuesterEintrag(10, 4, 4)(3), "Der fremde Eintrag bleibt")
    End Sub

    <Test>
    Public Sub EintragKopierenEinfügenAusschneidenLöschen()
        ForumEinrichten(11, "Tafel")
        ForumÖffnen(11, 2, "schreiben11")
        Schreiben(1, 1, "Apfel")
        ZelleKlicken(1, 1)
        ' Label49 marks the cell with code 3. Label41 copies and Label42 pastes both the code and
        ' the text into (2, 2).
        Drücken(F1().Label49)
        ZelleKlicken(1, 1)
        Drücken(F1().Label41)
        ZelleKlicken(2, 2)
        Drücken(F1().Label42)
        Dim e = NeuesterEintrag(11, 2, 2)
        Gleich("3", e(0), "Eingefügte Markierung")
        Gleich("Apfel", e(3), "Eingefügter Text")

        ZelleKlicken(1, 1)
        ' Cutting with Label40 empties the text and resets the code to 0. The cut text can then be
        ' pasted into (3, 3).
        Drücken(F1().Label40)
        Gleich("", NeuesterEintrag(11, 1, 1)(3), "Ausgeschnitten")
        Gleich("0", NeuesterEintrag(11, 1, 1)(0), "Markierung nach dem Ausschneiden")
        ZelleKlicken(3, 3)
        Drücken(F1().Label42)
        Gleich("Apfel", NeuesterEintrag(11, 3, 3)(3), "Ausgeschnittenes eingefügt")

        ZelleKlicken(2, 2)
        ' Label43 deletes the entry, leaving an empty text on the server and in the grid.
        Drücken(F1().Label43)
        Gleich("", NeuesterEintrag(11, 2, 2)(3), "Gelöscht")
        Gleich("", F1().DataGridView1.Item(2, 2).Value, "Gelöscht im Gitter")
    End Sub

    <Test>
    Public Sub FremderEintragErscheintOhneKlick()
        ForumEinrichten(12, "Tafel")
        ' With read access and no click, the foreign entry must still reach the grid within the
        ' wait, together with the picture for code 2.
        ForumÖffnen(12, 3, "lesen12")
        FremderEintrag(12, 6, 7, "2", "Von Bernd")
        Prüfen(Warten(Function() CStr(F1().DataGridView1.Item(6, 7).Value) = "Von Bernd", 20), "Der fremde Eintrag erscheint nicht")
        Prüfen(CType(F1().DataGridView1.Rows(7).Cells(6), DalveTra.Module2.TextAndImageCell).Image Is F1().PictureBox3.Image, "Bild für Code 2")
    End Sub

    <Test>
    Public Sub EintragOhneForumsdateiGibtDasLadenFrei()
        ForumEinrichten(7, "Tafel")
        ForumÖffnen(7, 2, "schreiben7")
        Dim datei = Serverdatei("caldalix-web-07.trm")
        ' The full contents are kept so the file can be rewritten after the header-only and
        ' missing cases.
        Dim inhalt = File.ReadAllText(datei)
        ' Erst kommt die Forumsdatei nur mit ihrem Kopf an, dann fehlt sie ganz.
        File.WriteAllText(datei, String.Join(vbCrLf, File.ReadAllLines(datei).Take(11)) & vbCrLf)
        Schreiben(1, 1, "Erster")
        File.Move(datei, datei & ".weg")
        Dialoge.Klicken("OK")
        Schreiben(1, 1, "Zweiter")
        ' Writing while the file is missing must produce the "not available" message.
        Prüfen(Dialoge.Gesehen.Last().Contains("nicht verfügbar"), "Meldung zur fehlenden Forumsdatei")
        ' Ist die Datei wieder da, lädt die Live-Aktualisierung den Eintrag eines anderen.
        File.Move(datei & ".weg", datei)
        ' The foreign entry must appear afterwards, which shows that the missing file did not
        ' leave loading blocked.
        File.WriteAllText(datei, inhalt)
        FremderEintrag(7, 6, 7, "2", "Von Bernd")
        Prüfen(Warten(Function() CStr(F1().DataGridView1.Item(6, 7).Value) = "Von Bernd", 20), "Nach dem Eintrag ohne Forumsdatei wird nicht mehr geladen")
    End Sub

End Module
