''' <summary>
''' Der Dokumente-Server (Forum -4): Anmeldung über Form4.Button24 und Form25,
''' dann in Form24 Liste, Öffnen, Speichern, Umbenennen, Löschen, Einstellungen, lokale Kopien
''' löschen, Aktualisierung und Offline, über SFTP und über FTP gegen die Server dieses Rechners.
''' </summary>
Public Module Dokumente

    ''' <summary>
    ''' The three role constants are also the names of the role RadioButtons in Form25, so Anmelden
    ''' can check one by name, and the same strings key the Passwort dictionary, which keeps each
    ''' role paired with its password.
    ''' </summary>
    Private Const Admin As String = "RadioButton1"
    Private Const Schreiber As String = "RadioButton2"
    Private Const Leser As String = "RadioButton3"
    ''' <summary>
    ''' These passwords are written into the server forum file by ServerForumSchreiben and later
    ''' typed into Form25, so a login only succeeds while the two agree.
    ''' </summary>
    Private ReadOnly Passwort As New Dictionary(Of String, String) From {{Admin, "dadmin"}, {Schreiber, "dschreiben"}, {Leser, "dlesen"}}
    ''' <summary>
    ''' The order matters: the sort test expects SFTP to switch the stored sorting to descending, so
    ''' that the FTP pass that follows opens descending.
    ''' </summary>
    Private ReadOnly Modi As String() = {"SFTP", "FTP"}
    ''' <summary>
    ''' The source files sit in the temp path, outside the local home path, so a test can tell the
    ''' file the user picked apart from a copy left in the home path; the save test deletes the
    ''' folder in its Finally.
    ''' </summary>
    Private ReadOnly Quellordner As String = Path.Combine(Path.GetTempPath(), "dalvetra-dokumente")

    Private Function F24() As DalveTra.Form24
        ' Each call goes through the application's default instance instead of holding a
        ' reference, so checks after Close and a later Anmelden both read whatever instance that
        ' property returns at that moment.
        Return DalveTra.My.MyProject.Forms.Form24
    End Function

    ''' <summary>Schreibt den Dokumente-Server (caldalix-web-dk.trm) mit den Passwörtern der Tests.</summary>
    Private Sub ServerForumSchreiben(ByVal online As Boolean)
        ' Fills the shared forum fields that DateiSpeichern writes out; the number is set before
        ' VersionBestimmen, the same order EinstellungenGehenAnDenServer uses before LadeProzess.
        forumnummer = -4
        VersionBestimmen()
        forumname = "Dokumente"
        passwortadmin = Passwort(Admin) : passwortschreiben = Passwort(Schreiber) : passwortlesen = Passwort(Leser)
        ' Stored as the string "1" or "0", which is what EinstellungenGehenAnDenServer compares
        ' forumonlineflagge against after reloading from the server.
        forumonlineflagge = If(online, "1", "0")
        DateiSpeichern()
        ' The upload always uses the SFTP routine, whatever Modus last set, so the FTP passes also
        ' start from a freshly written server file.
        DateiHochladenSFTP()
    End Sub

    ''' <summary>Einstellungen laden, den Dokumente-Server anlegen und nur diese Dokumente darauf legen.</summary>
    Private Sub Einrichten(ParamArray dokumente As String())
        EinstellungenLaden()
        ' Forcing ascending sorting here makes every test's first SFTP login show the list
        ' ascending, as ListeOhneTrmUndPdfAufUndAbsteigend expects.
        cloudaufsteigendsortierenflagge = 1
        ServerForumSchreiben(True)
        For Each datei In Directory.GetFiles(Webverzeichnis)
            ' Everything except .trm files and .htaccess is deleted, so documents left over from
            ' earlier tests (for example neu-SFTP.txt) disappear while the server configuration
            ' stays.
            If Not datei.EndsWith(".trm") AndAlso Path.GetFileName(datei) <> ".htaccess" Then File.Delete(datei)
        Next
        For Each name In dokumente
            ' The content "Inhalt von <name>" is what the download and rename tests compare
            ' against.
            Ablegen(name, "Inhalt von " & name)
        Next
    End Sub

    ''' <summary>Legt eine Datei so auf den Server, wie sie ein anderer Rechner hochlädt (Besitzer der SFTP-Benutzer).</summary>
    Private Sub Ablegen(ByVal name As String, ByVal inhalt As String)
        Dim tmp = Path.GetTempFileName()
        File.WriteAllText(tmp, inhalt)
        ' install copies the temp file to the server path with the SFTP user as owner, group
        ' www-data and mode 644; WaitForExit makes sure the file is in place before the test goes
        ' on, and the quotes around the target allow names with spaces.
        Process.Start("install", "-o " & Wert("CALDALIX_SFTP_USER") & " -g www-data -m 644 " & tmp & " """ & Serverdatei(name) & """").WaitForExit()
        File.Delete(tmp)
    End Sub

    ''' <summary>Ein neuer -ct Stempel, wie ihn ein anderer Rechner nach einer Änderung hochlädt.</summary>
    Private Sub StempelSetzen()
        ' A new GUID on each call makes the stamp content differ from every earlier one, so a
        ' comparison such as vorher <> Stempel() always notices a new upload.
        aunkodiert = "Stempel " & Guid.NewGuid().ToString()
        MailFelderKodieren()
        ' The stamp file consists of a header line and the encoded text that MailFelderKodieren
        ' derived from aunkodiert, each ending in CRLF.
        Ablegen("caldalix-web-ct.trm", "CALDALIX-WebFile" & vbCrLf & akodiert & vbCrLf)
    End Sub

    ''' <summary>SFTP oder FTP, wie nach dem Laden einer solchen Konfiguration (FTP: derselbe Systembenutzer).</summary>
    Private Sub Modus(ByVal typ As String)
        transfertyp = typ
        ' In FTP mode the SFTP user's password is reused, and it stays set when the mode is
        ' switched back to SFTP.
        If typ = "FTP" Then FTPPassword = Wert("CALDALIX_SFTP_PASSWORD")
        VersionBestimmen()
    End Sub

    ''' <summary>Form4.Button24, in Form25 Rolle und Passwort, OK (oder Enter im Passwortfeld); danach ist Form24 offen.</summary>
    Private Sub Anmelden(ByVal rolle As String, Optional ByVal mitEnter As Boolean = False)
        ' The Form25 action is queued before the click because Button24's PerformClick only
        ' returns once the modal Form25 has closed; the Dialoge timer fills in the form while that
        ' call is blocked.
        Dialoge.Bedienen("Form25", Sub(f)
                                       Steuerelement(Of RadioButton)(f, rolle).Checked = True
                                       Dim feld = Steuerelement(Of TextBox)(f, "TextBox1")
                                       feld.Text = Passwort(rolle)
                                       If mitEnter Then
                                           ' The protected OnKeyDown of the text box is invoked by
                                           ' reflection with Enter, posted through BeginInvoke so
                                           ' that the queued action returns first, since Dialoge
                                           ' actions must not block.
                                           f.BeginInvoke(New MethodInvoker(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(feld, {New KeyEventArgs(Keys.Enter)})))
                                       Else
                                           ' KnopfDrücken also matches a button by its Name, so
                                           ' "Button1" works whatever text the button shows.
                                           KnopfDrücken(f, "Button1")
                                       End If
                                   End Sub)
        DalveTra.My.MyProject.Forms.Form4.Show()
        DalveTra.My.MyProject.Forms.Form4.Button24.PerformClick()
        ' Because the click blocks until Form25 is gone, Form24 must already be visible here; the
        ' message lists every window Dialoge handled, to show where the login stopped.
        Prüfen(F24().Visible, "Form24 ist nach der Anmeldung nicht offen: " & String.Join(" / ", Dialoge.Gesehen))
    End Sub

    Private Sub Schließen()
        If F24().Visible Then F24().Close()
    End Sub

    Private Sub Aufräumen()
        Schließen()
        Modus("SFTP")
        ' Resetting to SFTP leaves the next test starting in the mode the Modi order expects
        ' first.
        DalveTra.My.MyProject.Forms.Form4.Hide()
    End Sub

    Private Sub Sauber()
        ' Passes the log of every window the Dialoge timer handled, one per line, to OhneMeldung.
        OhneMeldung(String.Join(vbLf, Dialoge.Gesehen))
    End Sub

    Private Function Liste() As String
        ' Reads the first cell of each grid row in display order, for example
        ' "A.pdf,b.txt,c.docx"; Zeile relies on this order matching the row indexes.
        Return String.Join(",", F24().DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
    End Function

    Private Function Zeile(ByVal name As String) As Integer
        ' Because Liste keeps row order, the position in the split list is the grid row index; a
        ' name containing a comma would not be found.
        Dim i = Liste().Split(","c).ToList().IndexOf(name)
        Prüfen(i >= 0, name & " fehlt in der Liste: " & Liste())
        Return i
    End Function

    Private Sub Wählen(ByVal name As String)
        ' Setting CurrentCell selects the row, as a click on it would, before a button acts on the
        ' selection.
        F24().DataGridView1.CurrentCell = F24().DataGridView1(0, Zeile(name))
    End Sub

    ''' <summary>Löst ein Mausereignis des Gitters aus, wie es ein Doppel- oder Rechtsklick tut.</summary>
    Private Sub Maus(ByVal methode As String, ByVal e As EventArgs)
        Dim gitter = F24().DataGridView1
        ' Calls the grid's protected OnXxx method by reflection, so the form's event handlers run
        ' without a real mouse position on screen.
        gitter.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(gitter, {e})
    End Sub

    ''' <summary>Button2, im Dateidialog (unter Mono ohne Namen) den Pfad eintragen und Öffnen, dann die Antworten.</summary>
    Private Sub Hochladen(ByVal pfad As String, ParamArray antworten As String())
        ' The file dialog is queued under the empty name; in uhr_Tick a modal form matches when
        ' its Name equals the queued name, so the unnamed dialog is found this way.
        Dialoge.Bedienen("", Sub(f)
                                 ' The path goes into the first editable ComboBox, that is, one
                                 ' with DropDownStyle DropDown.
                                 AlleSteuerelemente(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = pfad
                                 KnopfDrücken(f, "Open")
                             End Sub)
        ' The message-box answers are queued after the dialog action, so they are used in that
        ' order once the dialog has closed.
        Dialoge.Klicken(antworten)
        F24().Button2.PerformClick()
    End Sub

    ''' <summary>Eine Datei außerhalb des Heimpfads, wie sie der Benutzer zum Speichern wählt.</summary>
    Private Function Quelle(ByVal name As String, ByVal inhalt As String) As String
        Directory.CreateDirectory(Quellordner)
        File.WriteAllText(Path.Combine(Quellordner, name), inhalt)
        ' Returns the full path of the written file so the caller can hand it to the file dialog.
        Return Path.Combine(Quellordner, name)
    End Function

    Private Function Gesehen(ByVal text As String) As Boolean
        ' A substring match against every logged window description, so only a distinctive part of
        ' a message text is needed.
        Return Dialoge.Gesehen.Any(Function(g) g.Contains(text))
    End Function

    Private Function Stempel() As String
        ' Returns an empty string when no stamp file exists, so any stamp written later compares
        ' as different.
        Return If(File.Exists(Serverdatei("caldalix-web-ct.trm")), File.ReadAllText(Serverdatei("caldalix-web-ct.trm")), "")
    End Function

    <Test>
    Public Sub ListeOhneTrmUndPdfAufUndAbsteigend()
        Einrichten("b.txt", "A.pdf", "c.docx")
        Try
            ' SFTP öffnet aufsteigend und wechselt auf absteigend; FTP öffnet dann absteigend.
            For Each m In Modi
                Modus(m)
                Anmelden(Leser)
                ' The .trm server files in the web directory never appear in these expected lists.
                Dim auf = "A.pdf,b.txt,c.docx", ab = "c.docx,b.txt,A.pdf"
                Gleich(If(m = "SFTP", auf, ab), Liste(), m & ": Liste beim Öffnen")
                Dim knopf = If(m = "SFTP", F24().RadioButton2, F24().RadioButton1)
                knopf.PerformClick()
                Gleich(If(m = "SFTP", ab, auf), Liste(), m & ": Liste nach dem Umschalten")
                ' Setting 7 in memory before OptionenLaden means a 0 or 1 afterwards can only have
                ' come from the settings file: 0 after SFTP switched to descending, 1 after FTP
                ' switched to ascending.
                cloudaufsteigendsortierenflagge = 7
                OptionenLaden()
                Gleich(If(m = "SFTP", 0, 1), Val(cloudaufsteigendsortierenflagge), m & ": Sortierung in CALDALIX-Web.ini")
                Schließen()
            Next
            Sauber()
        Finally
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub ÖffnenLädtInDenHeimpfadUndFragtVorDemÜberschreiben()
        Einrichten("b.txt")
        Dim lokal = LokaleDatei("b.txt")
        ' Removing the local copy first makes the first SFTP download go through without the
        ' overwrite question.
        If File.Exists(lokal) Then File.Delete(lokal)
        Try
            For Each m In Modi
                Modus(m)
                Anmelden(Leser)
                Wählen("b.txt")
                If m = "SFTP" Then
                    ' Button1 lädt herunter; beim zweiten Mal bleibt die lokale Datei nach Nein.
                    F24().Button1.PerformClick()
                    Gleich("Inhalt von b.txt", File.ReadAllText(lokal), m & ": heruntergeladen")
                    ' Changing the local file makes the second download meet an existing file,
                    ' which brings up the question that Nein answers.
                    File.WriteAllText(lokal, "lokal geändert")
                    Dialoge.Klicken("Nein")
                    F24().Button1.PerformClick()
                    Gleich("lokal geändert", File.ReadAllText(lokal), m & ": nach Nein")
                Else
                    ' Ein Doppelklick überschreibt die vorhandene Datei nach Ja.
                    Dialoge.Klicken("Ja")
                    ' In the FTP pass the file from the SFTP pass is still local, so the
                    ' double-click asks as well and Ja replaces "lokal geändert" with the server
                    ' content.
                    Maus("OnCellDoubleClick", New DataGridViewCellEventArgs(0, Zeile("b.txt")))
                    Gleich("Inhalt von b.txt", File.ReadAllText(lokal), m & ": nach Ja")
                End If
                ' Both branches must have shown the overwrite question at least once.
                Prüfen(Gesehen("existiert bereits im lokalen Verzeichnis"), m & ": keine Rückfrage vor dem Überschreiben")
                ' Clearing the log keeps each pass's check limited to its own windows; Sauber then
                ' only sees what came after the last clear.
                Dialoge.Gesehen.Clear()
                Schließen()
            Next
            Sauber()
        Finally
            If File.Exists(lokal) Then File.Delete(lokal)
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub SpeichernLädtHochNurAdminsÜberschreiben()
        Einrichten("b.txt")
        Try
            For Each m In Modi
                Modus(m)
                ' Writing a fresh stamp before the upload ensures that vorher is one particular
                ' value the application's upload has to replace.
                StempelSetzen()
                Dim vorher = Stempel()
                Anmelden(Schreiber)
                Dim name = "neu-" & m & ".txt"
                Hochladen(Quelle(name, "Neu über " & m))
                Gleich("Neu über " & m, File.ReadAllText(Serverdatei(name)), m & ": Dokument auf dem Server")
                Prüfen(Liste().Split(","c).Contains(name), m & ": nicht in der Liste: " & Liste())
                Prüfen(Not File.Exists(LokaleDatei(name)), m & ": die Kopie im Heimpfad bleibt liegen")
                Prüfen(vorher <> Stempel(), m & ": kein neuer -ct Stempel")
                Schließen()
            Next
            ' Ein Schreiber darf b.txt nicht überschreiben.
            Anmelden(Schreiber)
            ' Queues OK for the refusal message, which otherwise would block the upload call until
            ' Dialoge closed it as unexpected.
            Hochladen(Quelle("b.txt", "fremd"), "OK")
            Prüfen(Gesehen("Nur Administratoren dürfen dieses Dokument überschreiben"), "Meldung zum Überschreiben")
            ' The server copy must keep its original content, not "fremd".
            Gleich("Inhalt von b.txt", File.ReadAllText(Serverdatei("b.txt")), "b.txt auf dem Server")
            Sauber()
        Finally
            If File.Exists(LokaleDatei("b.txt")) Then File.Delete(LokaleDatei("b.txt"))
            If Directory.Exists(Quellordner) Then Directory.Delete(Quellordner, True)
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub UmbenennenUndAbbrechen()
        ' One document per mode, so each pass renames its own file and the pass that follows still
        ' finds its own.
        Einrichten("alt-SFTP.txt", "alt-FTP.txt")
        Try
            For Each m In Modi
                Modus(m)
                Anmelden(Schreiber)
                Wählen("alt-" & m & ".txt")
                Dialoge.Bedienen("Form29", Sub(f)
                                               ' The check runs inside the Form29 action, proving
                                               ' that Form29 opens with the current name filled in.
                                               Gleich("alt-" & m & ".txt", Steuerelement(Of TextBox)(f, "TextBox1").Text, m & ": bisheriger Name in Form29")
                                               Steuerelement(Of TextBox)(f, "TextBox1").Text = "neu-" & m & ".txt"
                                               KnopfDrücken(f, "Button1")
                                           End Sub)
                F24().Button6.PerformClick()
                Prüfen(Not File.Exists(Serverdatei("alt-" & m & ".txt")), m & ": der alte Name ist noch auf dem Server")
                Gleich("Inhalt von alt-" & m & ".txt", File.ReadAllText(Serverdatei("neu-" & m & ".txt")), m & ": umbenanntes Dokument")
                Prüfen(Liste().Contains("neu-" & m) AndAlso Not Liste().Contains("alt-" & m), m & ": Liste " & Liste())
                ' webdatei is shared application state; after a rename it has to point at the dk
                ' server file again.
                Gleich("caldalix-web-dk.trm", webdatei, m & ": webdatei danach")
                Schließen()
            Next
            ' Abbrechen in Form29 lässt das Dokument, wie es ist.
            Anmelden(Schreiber)
            Wählen("neu-SFTP.txt")
            Dialoge.Bedienen("Form29", Sub(f) KnopfDrücken(f, "Button2"))
            F24().Button6.PerformClick()
            ' Button2 in Form29 cancels, which the form reports by setting
            ' dokumentumbenennenabbruchflagge to 1.
            Gleich(1, dokumentumbenennenabbruchflagge, "Abbruch")
            Prüfen(File.Exists(Serverdatei("neu-SFTP.txt")), "Nach dem Abbruch fehlt das Dokument")
            Gleich("caldalix-web-dk.trm", webdatei, "webdatei nach dem Abbruch")
            Sauber()
        Finally
            If File.Exists(LokaleDatei("neu-SFTP.txt")) Then File.Delete(LokaleDatei("neu-SFTP.txt"))
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub LöschenNurAdminsNachJa()
        Einrichten("weg-SFTP.txt", "weg-FTP.txt", "bleibt.txt")
        Try
            For Each m In Modi
                Modus(m)
                Anmelden(Admin)
                Dim name = "weg-" & m & ".txt"
                Wählen(name)
                If m = "SFTP" Then
                    ' Button3: nach Nein bleibt das Dokument, nach Ja ist es fort.
                    Dialoge.Klicken("Nein")
                    F24().Button3.PerformClick()
                    Prüfen(File.Exists(Serverdatei(name)), m & ": nach Nein gelöscht")
                    Dialoge.Klicken("Ja")
                    F24().Button3.PerformClick()
                Else
                    Dialoge.Klicken("Ja")
                    ' A right-click on the row through OnCellMouseClick reaches the same delete
                    ' question, answered with the queued Ja.
                    Maus("OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, Zeile(name), 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                End If
                Prüfen(Not File.Exists(Serverdatei(name)), m & ": nicht gelöscht")
                Prüfen(Not Liste().Contains(name) AndAlso Liste().Contains("bleibt.txt"), m & ": Liste danach: " & Liste())
                Schließen()
            Next
            ' Ein Schreiber hat Button3 nicht, sein Rechtsklick löscht nichts.
            Anmelden(Schreiber)
            Prüfen(Not F24().Button3.Enabled, "Button3 für Schreiber")
            ' No answer is queued here; if a message box appeared, Dialoge would log it as
            ' UNERWARTET after ten seconds, and Sauber would pass that entry on to OhneMeldung.
            Maus("OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, Zeile("bleibt.txt"), 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
            Schließen()
            ' Meldet sich der Admin danach in einem Forum als Schreiber an, lehnt Button3 ab.
            Anmelden(Admin)
            ' Changing the shared benutzertyp after an admin login leaves Button3 enabled, so the
            ' role check inside its handler is what gets tested.
            benutzertyp = "schreiben"
            Wählen("bleibt.txt")
            Dialoge.Klicken("OK")
            F24().Button3.PerformClick()
            Prüfen(Gesehen("Nur Administratoren dürfen Dokumente"), "Meldung für Nicht-Admins")
            Prüfen(File.Exists(Serverdatei("bleibt.txt")), "Ein Nicht-Admin hat gelöscht")
            Sauber()
        Finally
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub EinstellungenGehenAnDenServer()
        Einrichten()
        Try
            For Each m In Modi
                Modus(m)
                Anmelden(Admin)
                ' SFTP sets the server offline and FTP sets it online, so both states of CheckBox1
                ' are covered.
                Dim online = (m = "FTP")
                Dialoge.Bedienen("Form26", Sub(f)
                                               Steuerelement(Of TextBox)(f, "TextBox3").Text = "schreiben-" & m
                                               Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = online
                                               KnopfDrücken(f, "Button1")
                                           End Sub)
                F24().Button4.PerformClick()
                Schließen()
                forumnummer = -4
                VersionBestimmen()
                ' Reloading forum -4 from scratch shows what actually reached the server, not what
                ' Form26 left in memory.
                LadeProzess()
                Gleich("schreiben-" & m, passwortschreiben, m & ": Schreibpasswort auf dem Server")
                Gleich(If(online, "1", "0"), forumonlineflagge, m & ": Online-Flagge auf dem Server")
                ' The admin password must survive a settings upload in which only the write
                ' password was changed.
                Gleich(Passwort(Admin), passwortadmin, m & ": Adminpasswort")
            Next
            Sauber()
        Finally
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub LokaleKopienLöschenNurDokumente()
        Einrichten()
        ' k2.PDF checks that the extension match ignores case; the .trm and .xyz files in andere
        ' must survive.
        Dim dokumente = {"k1.txt", "k2.PDF", "k3.docx", "k4.odt", "k5.png"}
        Dim andere = {"k6.trm", "k7.xyz"}
        For Each name In dokumente.Concat(andere)
            File.WriteAllText(LokaleDatei(name), name)
        Next
        Try
            Anmelden(Schreiber)
            Dialoge.Klicken("Nein")
            F24().Button5.PerformClick()
            Prüfen(dokumente.All(Function(n) File.Exists(LokaleDatei(n))), "Nach Nein gelöscht")
            Dialoge.Klicken("Ja")
            F24().Button5.PerformClick()
            Prüfen(Not dokumente.Any(Function(n) File.Exists(LokaleDatei(n))), "Dokumente im Heimpfad nicht gelöscht")
            Prüfen(andere.All(Function(n) File.Exists(LokaleDatei(n))), "Andere Dateien gelöscht")
            ' The configuration file in the home path must not be removed along with the
            ' documents.
            Prüfen(File.Exists(LokaleDatei("CALDALIX-Web.cfg")), "CALDALIX-Web.cfg gelöscht")
            Sauber()
        Finally
            For Each name In dokumente.Concat(andere)
                If File.Exists(LokaleDatei(name)) Then File.Delete(LokaleDatei(name))
            Next
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub AktualisierungDurchStempelUndOffline()
        Einrichten("a.txt")
        Try
            For Each m In Modi
                Modus(m)
                Anmelden(Schreiber)
                ' Ein anderer Rechner legt ein Dokument ab, dann geht der Server offline.
                Ablegen("von-" & m & ".txt", "fremd")
                StempelSetzen()
                ' Warten processes messages, so Form24's own timer can notice the new stamp and
                ' reload the list within 25 seconds.
                Prüfen(Warten(Function() Liste().Contains("von-" & m), 25), m & ": Liste nicht aktualisiert: " & Liste())
                ServerForumSchreiben(False)
                ' Writing a new stamp after the offline server file makes the open Form24 notice
                ' the change and read the offline state.
                StempelSetzen()
                Dialoge.Klicken("OK")
                Prüfen(Warten(Function() Not F24().Visible, 25), m & ": Form24 bleibt offline offen")
                Prüfen(Gesehen("Dokumente-Server ist offline"), m & ": keine Meldung")
                Dialoge.Gesehen.Clear()
                ' The server goes back online so that the next mode's login succeeds.
                ServerForumSchreiben(True)
            Next
            ' Offline: ein Schreiber wird beim nächsten Takt abgemeldet, ein Admin nicht.
            ServerForumSchreiben(False)
            Anmelden(Schreiber)
            Dialoge.Klicken("OK")
            Prüfen(Warten(Function() Not F24().Visible, 25), "Schreiber bleibt offline angemeldet")
            Prüfen(Gesehen("Dokumente-Server ist offline"), "keine Meldung für den Schreiber")
            Anmelden(Admin)
            ' Waits 12 seconds while processing messages, giving Form24's timer time to act, so
            ' that a still-visible form shows the admin stayed logged in.
            Warten(Function() False, 12)
            Prüfen(F24().Visible, "Der Admin wurde offline abgemeldet")
            Sauber()
        Finally
            ServerForumSchreiben(True)
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub RechtsklickEinesNichtAdminsLöschtNicht()
        Einrichten("bleibt.txt")
        Try
            ' Der Admin meldet sich danach in einem Forum als Schreiber an; Button3 bleibt aktiv.
            Anmelden(Admin)
            ' As in LöschenNurAdminsNachJa, the role is changed after the admin login, so Button3
            ' and the context action remain available.
            benutzertyp = "schreiben"
            Dialoge.Klicken("OK")
            Maus("OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, Zeile("bleibt.txt"), 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
            Prüfen(Gesehen("Nur Administratoren dürfen Dokumente"), "Keine Meldung für Nicht-Admins: " & String.Join(" / ", Dialoge.Gesehen))
            Prüfen(File.Exists(Serverdatei("bleibt.txt")), "Der Rechtsklick eines Nicht-Admins hat gelöscht")
        Finally
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub OfflineIstNurDerAdminVorgewählt()
        Einrichten()
        ' The password slots used by this test are saved here and restored in Finally, because the
        ' test overwrites them.
        Dim gespeichert = {passwortspeicher(21, 1), passwortspeicher(21, 2)}
        Dim gewählt = "", text = ""
        Try
            ServerForumSchreiben(False)
            ' With both the admin and the write password stored, the offline login form has to
            ' preselect only the admin and fill in the admin password.
            passwortspeicher(21, 1) = Passwort(Admin) : passwortspeicher(21, 2) = Passwort(Schreiber)
            Dialoge.Bedienen("Form25", Sub(f)
                                           ' Records the names of all checked role buttons,
                                           ' comma-joined, so that more than one checked button
                                           ' would fail the comparison with Admin.
                                           gewählt = String.Join(",", From r In {Admin, Schreiber, Leser} Where Steuerelement(Of RadioButton)(f, r).Checked)
                                           text = Steuerelement(Of TextBox)(f, "TextBox1").Text
                                           ' Button2 closes Form25 without the Button1 path that
                                           ' Anmelden uses, so the test only reads what was
                                           ' preselected.
                                           KnopfDrücken(f, "Button2")
                                       End Sub)
            DalveTra.My.MyProject.Forms.Form4.Show()
            DalveTra.My.MyProject.Forms.Form4.Button24.PerformClick()
            Gleich(Admin, gewählt, "Offline gewählte Anmeldung")
            Gleich(Passwort(Admin), text, "Offline eingesetztes Passwort")
            Sauber()
        Finally
            passwortspeicher(21, 1) = gespeichert(0) : passwortspeicher(21, 2) = gespeichert(1)
            ServerForumSchreiben(True)
            Aufräumen()
        End Try
    End Sub

    <Test>
    Public Sub EnterMeldetWieOKAn()
        Einrichten()
        Try
            ' Offline wird ein Schreiber, der mit Enter bestätigt, beim nächsten Takt abgemeldet.
            ServerForumSchreiben(False)
            cloudofflineflagge = 0
            ' Passing True logs in through the simulated Enter key in the password field instead
            ' of Button1.
            Anmelden(Schreiber, True)
            Dialoge.Klicken("OK")
            Prüfen(Warten(Function() Not F24().Visible, 25), "Nach Enter bleibt der Schreiber offline angemeldet")
            Prüfen(Gesehen("Dokumente-Server ist offline"), "Keine Meldung nach Enter")
            Sauber()
        Finally
            ServerForumSchreiben(True)
            Aufräumen()
        End Try
    End Sub

End Module
