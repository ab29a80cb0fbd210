''' <summary>
''' Verwaltung eines Forums: Einstellungen (Label80, Form26), Forum
''' kopieren, einfügen, ausschneiden, löschen und wiederherstellen (Label76, 77, 75, 85, 81) und die
''' Benutzerlisten (Form4.Button23, Form22), gegen die Server dieses Rechners.
''' </summary>
Public Module Verwaltung

    ''' <summary>Ein zweiter Rechner desselben Benutzers, für die Benutzerlisten.</summary>
    Private Const Fremdadresse As String = "10.9.8.7"

    ''' <summary>
    ''' Returns the project's default Form22 instance, so handlers and assertions all see the same
    ''' form and grids.
    ''' </summary>
    Private Function F22() As DalveTra.Form22
        Return DalveTra.My.MyProject.Forms.Form22
    End Function

    ''' <summary>
    ''' Builds a stored cell: three fixed fields joined with "¤", then the text, then a tab. Server
    ''' cells are compared against this form, while the grid shows only the text part.
    ''' </summary>
    Private Function Zelle(ByVal text As String) As String
        Return "3¤Anna (127.0.0.1)¤01.02.2026 10:00:00¤" & text & vbTab
    End Function

    ''' <summary>Forum n mit einem Eintrag in Kopfzeile, Kopfspalte und Mitte auf dem Server.</summary>
    Private Sub ForumMitEinträgen(ByVal n As Integer, ByVal name As String)
        ForumEinrichten(n, name)
        textfeld(1, 0) = Zelle("Januar")
        textfeld(0, 1) = Zelle("Montag")
        textfeld(2, 3) = Zelle("Eintrag " & n)
        DateiSpeichern()
        DateiHochladenSFTP()
    End Sub

    ''' <summary>Name, online, Layout und die drei Passwörter aus der Forumsdatei n des Servers.</summary>
    Private Function Kopf(ByVal n As Integer) As String
        ' The file name pads the forum number to two digits, so forum 3 reads
        ' "caldalix-web-03.trm".
        Dim zeilen = File.ReadAllLines(Serverdatei("caldalix-web-" & n.ToString("00") & ".trm"))
        Dim felder As New List(Of String)
        For i = 2 To 7
            ' Decoding goes through the shared globals akodiert and aunkodiert, so each line is
            ' set in akodiert, decoded, and read back from aunkodiert before the next line.
            akodiert = zeilen(i)
            MailFelderDekodieren()
            felder.Add(aunkodiert)
        Next
        Return String.Join("|", felder)
    End Function

    Private Sub Sauber()
        ' Hands every dialog text recorded during the test to OhneMeldung as one line-feed-joined
        ' string; each test calls it last.
        OhneMeldung(String.Join(vbLf, Dialoge.Gesehen))
    End Sub

    ''' <summary>
    ''' Only registers a handler for the next Form26; the caller must then click the label that
    ''' opens the form. Text boxes not named in werte keep what Form26 shows.
    ''' </summary>
    Private Sub Form26Ausfüllen(ByVal werte As Dictionary(Of String, String), Optional ByVal online As Boolean = True, Optional ByVal layout As String = "RadioButton1")
        Dialoge.Bedienen("Form26", Sub(f)
                                       For Each w In werte
                                           Steuerelement(Of TextBox)(f, w.Key).Text = w.Value
                                       Next
                                       Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = online
                                       Steuerelement(Of RadioButton)(f, layout).Checked = True
                                       KnopfDrücken(f, "Button1")
                                   End Sub)
    End Sub

    <Test>
    Public Sub EinstellungenGehenAnDenServerUndInDieForumauswahl()
        ForumEinrichten(3, "Vorstand")
        ForumÖffnen(3, 1, "admin3")
        Dim angezeigt As String = ""
        ' This reading handler is registered before the filling one, and the expected value below
        ' shows that it captured the forum's original settings before they were overwritten.
        Dialoge.Bedienen("Form26", Sub(f) angezeigt = String.Join("|", From t In {"TextBox1", "TextBox2", "TextBox3", "TextBox4"} Select Steuerelement(Of TextBox)(f, t).Text) &
                                              "|" & Steuerelement(Of CheckBox)(f, "CheckBox1").Checked & "|" & Steuerelement(Of RadioButton)(f, "RadioButton1").Checked)
        Form26Ausfüllen(New Dictionary(Of String, String) From {{"TextBox1", "Kasse"}, {"TextBox2", "neuadmin"}, {"TextBox3", "neuschreiben"}, {"TextBox4", "neulesen"}}, False, "RadioButton3")
        ' The old stamp is removed first, so the existence check after saving proves that Label80
        ' wrote it again.
        If File.Exists(Serverdatei("caldalix-web-ft.trm")) Then File.Delete(Serverdatei("caldalix-web-ft.trm"))
        Klick(F1().Label80)
        Gleich("Vorstand|admin3|schreiben3|lesen3|True|True", angezeigt, "Form26 zeigt die Einstellungen des Forums")
        Gleich("Kasse|0|2|neuadmin|neuschreiben|neulesen", Kopf(3), "Einstellungen in der Forumsdatei des Servers")
        Prüfen(File.Exists(Serverdatei("caldalix-web-ft.trm")), "Kein -ft Stempel auf dem Server")
        ' The second line of the stamp file must match forumdateizeit as held by the program after
        ' saving.
        Gleich(forumdateizeit, ServerZeilen("caldalix-web-ft.trm")(1), "-ft Stempel auf dem Server")

        Klick(F1().Label29)
        Gleich("Kasse", F4().Button3.Text, "Neuer Name in der Forumauswahl")
        ' The offline state is recognised by Button3 showing the same image object as PictureBox3.
        Prüfen(F4().Button3.Image Is F4().PictureBox3.Image, "Das Forum ist in der Forumauswahl offline")
        ForumÖffnen(3, 1, "neuadmin")
        Gleich("Administratorzugriff", F1().Label1.Text, "Anmeldung mit dem neuen Adminpasswort")
        Sauber()
    End Sub

    <Test>
    Public Sub Form5NimmtNurDasNeuePasswort()
        ForumEinrichten(4, "Jugend")
        ForumÖffnen(4, 1, "admin4")
        ' Only the write password (TextBox3) is changed; name and the other passwords keep their
        ' shown values.
        Form26Ausfüllen(New Dictionary(Of String, String) From {{"TextBox3", "geheim4"}})
        Klick(F1().Label80)
        Klick(F1().Label29)
        For Each passwort In {"schreiben4", "geheim4"}
            ' The lambda captures this local copy, so each Form5 handler enters its own password.
            Dim p = passwort
            Dialoge.Bedienen("Form5", Sub(f)
                                          Steuerelement(Of RadioButton)(f, "RadioButton2").Checked = True
                                          Steuerelement(Of TextBox)(f, "TextBox1").Text = p
                                          KnopfDrücken(f, "Button1")
                                      End Sub)
            ' The old password is expected to be rejected, so an OK click is queued for the error
            ' box it raises.
            If p = "schreiben4" Then Dialoge.Klicken("OK")
        Next
        ' Up to here the Form5 handlers are only registered; nothing is shown until Button4 on
        ' Form4 is clicked.
        F4().Button4.PerformClick()
        Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains("Das Passwort ist falsch")), "Das alte Schreibpasswort wurde angenommen")
        Gleich("Schreibzugriff", F1().Label1.Text, "Anmeldung mit dem neuen Schreibpasswort")
        Gleich("geheim4", passwortschreiben, "Schreibpasswort des geladenen Forums")
    End Sub

    <Test>
    Public Sub ForumKopierenEinfügenUndWiederherstellen()
        ForumMitEinträgen(5, "Quelle")
        ' Forum 5 is saved again with kalenderflagge 1, while forum 6 is created afterwards with
        ' its own value, so a paste of the flag becomes visible.
        kalenderflagge = 1
        DateiSpeichern()
        DateiHochladenSFTP()
        ForumMitEinträgen(6, "Ziel")
        ForumÖffnen(5, 1, "admin5")
        ' Label76 copies the open forum. Label29 goes back to the forum selection, and Label77 in
        ' forum 6 pastes it.
        Klick(F1().Label76)
        Klick(F1().Label29)
        ForumÖffnen(6, 1, "admin6")
        Klick(F1().Label77)
        Gleich("Quelle|1|0|admin5|schreiben5|lesen5", Kopf(6), "Eingefügt: Name, online und Passwörter")
        Gleich(Zelle("Eintrag 5"), ServerZelle(6, 2, 3), "Eingefügte Zelle")
        ' Line index 11 + 13 * 13 = 180 of the forum file holds the calendar flag.
        Gleich("1", Trim(File.ReadAllLines(Serverdatei("caldalix-web-06.trm"))(11 + 13 * 13)), "Eingefügte Kalenderflagge")
        Gleich("Quelle", forumname, "Name des neu geladenen Forums")

        ' Label81 restores forum 6 to its state before the paste: header, cell, flag and the grid
        ' are all reverted.
        Klick(F1().Label81)
        Gleich("Ziel|1|0|admin6|schreiben6|lesen6", Kopf(6), "Wiederhergestellt: Name, online und Passwörter")
        Gleich(Zelle("Eintrag 6"), ServerZelle(6, 2, 3), "Wiederhergestellte Zelle")
        Gleich("Eintrag 6", F1().DataGridView1.Item(2, 3).Value, "Wiederhergestellte Zelle im Gitter")
        Gleich("0", Trim(File.ReadAllLines(Serverdatei("caldalix-web-06.trm"))(11 + 13 * 13)), "Wiederhergestellte Kalenderflagge")
        Sauber()
    End Sub

    <Test>
    Public Sub NeinBehältDenKopfUndWiederherstellenNimmtDenLetztenStand()
        ForumMitEinträgen(7, "Termine")
        ForumÖffnen(7, 1, "admin7")
        ' Queues "Nein" for the question raised by Label85. The checks below show that this answer
        ' keeps the header row and column and clears only the body.
        Dialoge.Klicken("Nein")
        Klick(F1().Label85)
        Gleich(Zelle("Januar"), ServerZelle(7, 1, 0), "Nein behält die Kopfzeile")
        Gleich(Zelle("Montag"), ServerZelle(7, 0, 1), "Nein behält die Kopfspalte")
        Gleich("", ServerZelle(7, 2, 3), "Gelöschter Eintrag")

        ' Ausschneiden löscht auch den Kopf; Wiederherstellen bringt den Stand davor, nicht den vor dem Löschen.
        Klick(F1().Label75)
        Gleich("", ServerZelle(7, 1, 0) & ServerZelle(7, 0, 1), "Ausschneiden löscht Kopfzeile und Kopfspalte")
        Klick(F1().Label81)
        Gleich(Zelle("Januar"), ServerZelle(7, 1, 0), "Wiederhergestellte Kopfzeile")
        Gleich("", ServerZelle(7, 2, 3), "Der Eintrag bleibt gelöscht")
        ' The grid is reloaded as well, showing only the text part of the restored header cell.
        Gleich("Januar", F1().DataGridView1.Item(1, 0).Value, "Wiederhergestellte Kopfzeile im Gitter")
        Sauber()
    End Sub

    ''' <summary>
    ''' Trägt diesen Benutzer vom Rechner adresse in die Anmeldeliste und von 10.9.8.6 in die
    ''' Abmeldeliste ein, mit den Routinen des Programmstarts und -endes.
    ''' </summary>
    Private Sub ListenAnlegen(ByVal adresse As String)
        ' benutzeripadresse is a global used by BenutzerAnmelden and BenutzerExitAnmelden, so it
        ' is swapped temporarily.
        Dim eigene = benutzeripadresse
        Try
            benutzeripadresse = adresse
            BenutzerAnmelden()
            benutzeripadresse = "10.9.8.6"
            BenutzerExitAnmelden()
        Finally
            ' Restored even if a registration throws, so later tests run with this machine's own
            ' address.
            benutzeripadresse = eigene
        End Try
    End Sub

    Private Function Einträge(ByVal gitter As DataGridView) As String
        ' Each row becomes "column0=column1", joined with ";". The first row is a header, for
        ' example "Angemeldete Benutzer=Anmeldezeit;…".
        Return String.Join(";", From r In gitter.Rows.Cast(Of DataGridViewRow)() Select CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value))
    End Function

    ''' <summary>
    ''' Führt die Aktion mit Form22 aus, sobald die Bedingung gilt; bis dahin wird Form22 weiter
    ''' bedient, nach 30 s geschlossen.
    ''' </summary>
    Private Sub Sobald(ByVal bedingung As Func(Of Boolean), ByVal aktion As Action(Of DalveTra.Form22), Optional ByVal bis As Date = Nothing)
        ' The deadline is fixed once, on the first call, and passed on unchanged when the handler
        ' re-registers itself.
        If bis = Nothing Then bis = Date.Now.AddSeconds(30)
        Dialoge.Bedienen("Form22", Sub(f)
                                       If bedingung() Then
                                           aktion(CType(f, DalveTra.Form22))
                                       ElseIf Date.Now > bis Then
                                           ' On timeout, both grids' contents go into
                                           ' Dialoge.Gesehen and Form22 is closed, so the test's
                                           ' later checks report the failure.
                                           Dialoge.Gesehen.Add("UNERWARTET: Form22 zeigt " & Einträge(F22().DataGridView1) & " / " & Einträge(F22().DataGridView2))
                                           f.Close()
                                       Else
                                           ' The condition does not hold yet, so the same handler
                                           ' is registered again for Form22's next turn, with no
                                           ' action taken now.
                                           Sobald(bedingung, aktion, bis)
                                       End If
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Form4.Button23 mit leeren Listen; die Aktion läuft, sobald der Zeitgeber von Form22 beide
    ''' Listen gefüllt hat (im Test nach 1 s statt 10 s).
    ''' </summary>
    Private Sub Benutzerlisten(ByVal aktion As Action(Of DalveTra.Form22))
        ' Rows left from an earlier test are cleared, so the condition is met only once the timer
        ' has refilled both lists.
        F22().DataGridView1.Rows.Clear()
        F22().DataGridView2.Rows.Clear()
        F22().Timer1.Interval = 1000
        Sobald(Function() F22().DataGridView1.Rows.Count > 0 AndAlso F22().DataGridView2.Rows.Count > 0, aktion)
        F4().Button23.PerformClick()
        ' Requires the action, or the timeout path, to have closed Form22 before Button23 returns.
        Prüfen(Not F22().Visible, "Form22 ist noch offen")
    End Sub

    <Test>
    Public Sub BenutzerlistenNachDerSchreibanmeldung()
        EinstellungenLaden()
        ' Registers this user from its own address, so the login list contains an entry for "ich".
        ListenAnlegen(benutzeripadresse)
        ForumEinrichten(8, "Technik")
        benutzerlistefreischaltung = 0
        cpamasterfreischaltung = 0
        ' Hidden first, so the later visibility check proves that the write login showed it.
        F4().Button23.Visible = False
        ForumÖffnen(8, 2, "schreiben8")
        Klick(F1().Label29)
        Prüfen(F4().Button23.Visible, "Knopf 23 nach der Schreibanmeldung")
        Dim an = "", ab = "", knöpfe = True
        Benutzerlisten(Sub(f)
                           an = Einträge(f.DataGridView1)
                           ab = Einträge(f.DataGridView2)
                           ' Without master rights, neither Button1 nor Button2 may be visible.
                           knöpfe = f.Button1.Visible Or f.Button2.Visible
                           f.Close()
                       End Sub)
        ' The entry must carry today's date in dd.MM.yyyy after "user (address)=".
        Dim ich = Environment.UserName & " (" & benutzeripadresse & ")="
        Prüfen(an.StartsWith("Angemeldete Benutzer=Anmeldezeit;") AndAlso an.Contains(ich & Date.Now.ToString("dd.MM.yyyy")), "Liste der Angemeldeten: " & an)
        Prüfen(ab.StartsWith("Abgemeldete Benutzer=Abmeldezeit;") AndAlso ab.Contains(Environment.UserName & " (10.9.8.6)=" & Date.Now.ToString("dd.MM.yyyy")), "Liste der Abgemeldeten: " & ab)
        Prüfen(Not knöpfe, "Ohne Masterrechte keine Knöpfe zum Kopieren und Löschen")
        Sauber()
    End Sub

    <Test>
    Public Sub MeisterLöschtEinenBenutzerUndDieAbmeldeliste()
        EinstellungenLaden()
        Dim fremd = Environment.UserName & " (" & Fremdadresse & ")"
        ListenAnlegen(Fremdadresse)
        ForumEinrichten(9, "Chor")
        ForumÖffnen(9, 1, "admin9")
        Klick(F1().Label29)
        ' Wie nach dem Masterpasswort in Form16 (Form4.Button25).
        cpamasterfreischaltung = 1
        Dim kopie = "", knöpfe = False
        Try
            Benutzerlisten(Sub(f)
                               ' Master rights must show both the copy button (Button1) and
                               ' Button4.
                               knöpfe = f.Button1.Visible And f.Button4.Visible
                               KnopfDrücken(f, "Button1")
                               ' First throws if the foreign user is missing, which fails the
                               ' test; the cell of that row becomes current for the delete.
                               Dim zeile = f.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = fremd).Index
                               f.DataGridView1.CurrentCell = f.DataGridView1.Item(0, zeile)
                               Dialoge.Klicken("Ja")
                               ' A nested handler waits for the foreign entry to vanish from the
                               ' grid. It then reads the clipboard filled by Button1, queues "Ja"
                               ' and "OK", and presses Button4.
                               Sobald(Function() Not Einträge(f.DataGridView1).Contains(fremd),
                                      Sub(g)
                                          kopie = Clipboard.GetText()
                                          Dialoge.Klicken("Ja", "OK")
                                          KnopfDrücken(g, "Button4")
                                      End Sub)
                               ' BeginInvoke runs the Delete key press on the selected row only
                               ' after this handler returns. The non-public OnKeyDown raises it as
                               ' if typed.
                               f.BeginInvoke(New MethodInvoker(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridView1, {New KeyEventArgs(Keys.Delete)})))
                           End Sub)
        Finally
            ' Master rights are reset even on failure, so later tests start without them.
            cpamasterfreischaltung = 0
        End Try
        Prüfen(knöpfe, "Mit Masterrechten Knöpfe zum Kopieren und Löschen")
        Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains("Soll " & fremd & " aus der Liste entfernt werden?")), "Keine Rückfrage vor dem Entfernen")
        Prüfen(Not ServerZeilen("caldalix-web-in.trm").Contains(fremd), "Der entfernte Benutzer steht noch in der Anmeldeliste des Servers")
        Prüfen(kopie.Contains(fremd & vbTab), "Button1 kopiert die Anmeldeliste: " & kopie)
        ' After Button4, the server's logout list has exactly one line left.
        Gleich(1, File.ReadAllLines(Serverdatei("caldalix-web-ex.trm")).Length, "Zeilen der gelöschten Abmeldeliste")
        Sauber()
    End Sub

    <Test>
    Public Sub ListeLöschenMeldetEinenSchreibfehler()
        EinstellungenLaden()
        Dim fremd = Environment.UserName & " (" & Fremdadresse & ")"
        Dim listen = {"caldalix-web-in.trm", "caldalix-web-ex.trm"}
        ListenAnlegen(Fremdadresse)
        ForumEinrichten(9, "Chor")
        ForumÖffnen(9, 1, "admin9")
        Klick(F1().Label29)
        cpamasterfreischaltung = 1
        Try
            ' Die lokalen Listen sind nicht beschreibbar: an ihrer Stelle steht ein Ordner.
            Benutzerlisten(Sub(f)
                               For Each name In listen
                                   ' Each local list file is replaced by an empty folder of the
                                   ' same name, so writing that path fails.
                                   File.Delete(LokaleDatei(name))
                                   Directory.CreateDirectory(LokaleDatei(name))
                               Next
                               Dialoge.Klicken("Ja", "OK")
                               ' The nested handlers serve Form22 when it comes back. They queue
                               ' answers again, then close the third appearance via h.
                               Dialoge.Bedienen("Form22", Sub(g)
                                                              Dialoge.Klicken("Ja", "OK")
                                                              Dialoge.Bedienen("Form22", Sub(h) h.Close())
                                                              KnopfDrücken(g, "Button4")
                                                          End Sub)
                               KnopfDrücken(f, "Button2")
                           End Sub)
        Finally
            cpamasterfreischaltung = 0
            For Each name In listen
                ' The folders are removed even on failure, so later tests can write the list files
                ' again; they are empty, so a non-recursive delete suffices.
                If Directory.Exists(LokaleDatei(name)) Then Directory.Delete(LokaleDatei(name))
            Next
        End Try
        ' No dialog may remain open; the message lists every dialog text seen, to explain a
        ' failure.
        Gleich(0, Dialoge.Offen(), "Gemeldete Fehler beim Löschen der Listen: " & String.Join(" / ", Dialoge.Gesehen))
        ' The failed local write must leave the server's login list, including the foreign user,
        ' unchanged.
        Prüfen(ServerZeilen("caldalix-web-in.trm").Contains(fremd), "Die Anmeldeliste des Servers wurde geleert")
        Sauber()
    End Sub

End Module
