''' <summary>
''' Serverkonfiguration (Form15), Adressliste (Form21), Knopf 25 der Forumauswahl und die
''' Fehlerpfade der Serververbindung, im Testprozess gegen die Server dieses Rechners.
''' </summary>
Public Module Serverkonfiguration

    ''' <summary>Zeigt Form15 modal und drückt dort den Knopf, dann die Antworten.</summary>
    Public Sub Form15Knopf(ByVal knopf As String, ParamArray antworten As String())
        ' Handlers are registered in the order they should act: press the button, then close the
        ' form. `ShowDialog` blocks until the form is closed.
        Dialoge.Bedienen("Form15", Sub(f) KnopfDrücken(f, knopf))
        Dialoge.Klicken(antworten)
        Dialoge.Bedienen("Form15", Sub(f) f.Close())
        DalveTra.My.MyProject.Forms.Form15.ShowDialog()
    End Sub

    <Test>
    Public Sub ForenInitialisierenSichernUndEinspielen()
        EinstellungenLaden()
        ' "Ja" confirms Button5, which must leave forum files 01 to 20 on the server.
        Form15Knopf("Button5", "Ja")
        For n = 1 To 20
            Prüfen(File.Exists(Serverdatei("caldalix-web-" & n.ToString("00") & ".trm")), "Forum " & n & " fehlt auf dem Server")
        Next
        ' `Is` compares image objects: a button showing PictureBox3's image counts as online, and
        ' one showing PictureBox2's image as unreachable.
        Prüfen(F4().Button1.Image Is F4().PictureBox3.Image, "Ein neues Forum ist offline")

        Form15Knopf("Button1")
        Dim sicherung = LokaleDatei("backup")
        For Each name In {"caldalix-web-00.trm", "caldalix-web-07.trm", "caldalix-web-20.trm"}
            Prüfen(File.Exists(Path.Combine(sicherung, name)), name & " fehlt in der Sicherung")
        Next

        ' Forum 07 and the pdf files are removed so that restoring has something to bring back.
        File.Delete(Serverdatei("caldalix-web-07.trm"))
        For Each datei In Directory.GetFiles(Serverdatei("pdf"))
            File.Delete(datei)
        Next
        Form15Knopf("Button2", "Ja")
        ' The restore can leave a file named pdf, so the folder is made again.
        PdfOrdnerAnlegen()
        Prüfen(File.Exists(Serverdatei("caldalix-web-07.trm")), "Die Sicherung wurde nicht eingespielt")
        Prüfen(File.ReadAllBytes(Serverdatei("caldalix-web-07.trm")).SequenceEqual(File.ReadAllBytes(Path.Combine(sicherung, "caldalix-web-07.trm"))), "Eingespielt anders als gesichert")
    End Sub

    <Test>
    Public Sub AdresslisteSperrtUndÖffnetDieForumauswahl()
        EinstellungenLaden()
        If File.Exists(Serverdatei("caldalix-web-ip.trm")) Then File.Delete(Serverdatei("caldalix-web-ip.trm"))
        Dim f21 = DalveTra.My.MyProject.Forms.Form21
        Dialoge.Klicken("OK")
        Dialoge.Bedienen("Form21", Sub(f)
                                       Steuerelement(Of TextBox)(f, "TextBox1").Text = "10.1.2.3.FREMD"
                                       ' `BeginInvoke` defers the clicks until the modal form runs
                                       ' its message loop. Button1 adds the text and Button3 ends
                                       ' the dialog.
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           Steuerelement(Of Button)(f, "Button1").PerformClick()
                                                                           Steuerelement(Of Button)(f, "Button3").PerformClick()
                                                                       End Sub))
                                   End Sub)
        f21.ShowDialog()
        Prüfen(Dialoge.Gesehen(0).Contains("keine CALDALIX-Web-Adressliste"), "Meldung ohne Adressliste")
        Gleich("10.1.2.3.FREMD", String.Join(";", ServerZeilen("caldalix-web-ip.trm").Where(Function(z) z <> "")), "Adressliste auf dem Server")

        ' Switches on address-dependent access. `Finally` sets it back to "0" so later tests are
        ' not locked out.
        optionzugriffipabhängig = "1"
        Try
            Form4Vorbereiten()
            ' The own address is not in the list, so forum 1 is shown as "Kein Zugriff".
            Gleich("Kein Zugriff", F4().Button1.Text, "Knopf eines gesperrten Rechners")
            Prüfen(Not F4().Button1.Enabled, "Forum 1 bleibt gesperrt")

            Dialoge.Bedienen("Form21", Sub(f)
                                           Dim liste = Steuerelement(Of ListBox)(f, "ListBox1")
                                           Steuerelement(Of TextBox)(f, "TextBox1").Text = benutzeripadresse
                                           f.BeginInvoke(New MethodInvoker(Sub()
                                                                               Steuerelement(Of Button)(f, "Button1").PerformClick()
                                                                               ' Adds the own address, selects the foreign entry
                                                                               ' and removes it with Button2, so the list ends with
                                                                               ' only the own address.
                                                                               liste.SelectedIndex = liste.Items.IndexOf("10.1.2.3.FREMD")
                                                                               Steuerelement(Of Button)(f, "Button2").PerformClick()
                                                                               Steuerelement(Of Button)(f, "Button3").PerformClick()
                                                                           End Sub))
                                       End Sub)
            f21.ShowDialog()
            Gleich(benutzeripadresse, String.Join(";", ServerZeilen("caldalix-web-ip.trm").Where(Function(z) z <> "")), "Adressliste nach Entfernen")
            Form4Vorbereiten()
            Prüfen(F4().Button1.Enabled, "Forum 1 für einen Rechner der Liste offen")
        Finally
            optionzugriffipabhängig = "0"
        End Try
    End Sub

    <Test>
    Public Sub ServerkonfigurationNurMitMasterpasswort()
        EinstellungenLaden()
        Form4Vorbereiten()
        Prüfen(Not F4().Button25.Visible, "In der Express-Version ist Knopf 25 verborgen")
        F4().Show()
        ' Made visible only so the click can reach it.
        F4().Button25.Visible = True
        Dialoge.Bedienen("Form16", Sub(f)
                                       Steuerelement(Of TextBox)(f, "TextBox1").Text = "falsch"
                                       KnopfDrücken(f, "Button1")
                                   End Sub)
        ' OK for the message about the wrong master password.
        Dialoge.Klicken("OK")
        F4().Button25.PerformClick()
        Prüfen(Dialoge.Gesehen.Last().Contains("Masterpasswort war falsch"), "Meldung zum falschen Masterpasswort")
        Dialoge.Bedienen("Form16", Sub(f)
                                       Steuerelement(Of TextBox)(f, "TextBox1").Text = Masterpasswort
                                       KnopfDrücken(f, "Button1")
                                   End Sub)
        Dialoge.Bedienen("Form15", Sub(f) f.Close())
        F4().Button25.PerformClick()
        ' The recorded dialogs also name forms, so the last one must be Form15.
        Prüfen(Dialoge.Gesehen.Last().StartsWith("Form15"), "Form15 nach dem richtigen Masterpasswort")
        F4().Hide()
    End Sub

    <Test>
    Public Sub UnerreichbareForenUndFalscherSchlüssel()
        EinstellungenLaden()
        Form15Knopf("Button5", "Ja")
        File.Delete(Serverdatei("caldalix-web-03.trm"))
        Form4Vorbereiten()
        ' The deleted forum 03 must show PictureBox2's image.
        Prüfen(F4().Button3.Image Is F4().PictureBox2.Image, "Ein fehlendes Forum ist nicht erreichbar")
        Prüfen(F4().Button4.Image Is F4().PictureBox3.Image, "Die anderen Foren sind erreichbar")

        Dim passwort = SFTPverzeichnispasswort
        ' The wrong directory password is active only during `Form4Vorbereiten` and is restored
        ' right away.
        SFTPverzeichnispasswort = "falsch"
        Form4Vorbereiten()
        SFTPverzeichnispasswort = passwort
        Prüfen(F4().Button4.Image Is F4().PictureBox2.Image, "Mit falschem Verzeichnispasswort nicht erreichbar")

        Dim vorher = File.ReadAllBytes(Serverdatei("caldalix-web-04.trm"))
        Dim schlüssel = SFTPSshHostKeyFingerprint
        ' Replaces the stored host-key fingerprint; the upload must then be rejected.
        SFTPSshHostKeyFingerprint = "ssh-ed25519 255 AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA"
        ' Forum 4 is changed in memory and saved locally. `Dialoge.Klicken("OK")` prepares the
        ' answer to the upload error.
        forumnummer = 4
        VersionBestimmen()
        forumname = "Geändert"
        DateiSpeichern()
        Dialoge.Klicken("OK")
        DateiHochladenSFTP()
        SFTPSshHostKeyFingerprint = schlüssel
        Prüfen(vorher.SequenceEqual(File.ReadAllBytes(Serverdatei("caldalix-web-04.trm"))), "Mit falschem Hostschlüssel darf sich die Datei nicht ändern")
        Prüfen(Dialoge.Gesehen.Last().Contains("DateiHochladenSFTP"), "Meldung zum abgelehnten Hochladen über SFTP")

        ' Über FTP mit falschem Passwort: ebenso gemeldet, die Datei bleibt.
        Dim ftppasswort = FTPPassword
        FTPPassword = "falsch"
        DateiSpeichern()
        Dialoge.Klicken("OK")
        DateiHochladenFTP()
        FTPPassword = ftppasswort
        Prüfen(vorher.SequenceEqual(File.ReadAllBytes(Serverdatei("caldalix-web-04.trm"))), "Mit falschem FTP-Passwort darf sich die Datei nicht ändern")
        Prüfen(Dialoge.Gesehen.Last().Contains("DateiHochladenFTP"), "Meldung zum abgelehnten Hochladen über FTP")
    End Sub

    <Test>
    Public Sub AdresslisteNimmtNurGanzeAdressen()
        EinstellungenLaden()
        If File.Exists(Serverdatei("caldalix-web-ip.trm")) Then File.Delete(Serverdatei("caldalix-web-ip.trm"))
        Dim adresse = benutzeripadresse
        Dialoge.Klicken("OK")
        Dialoge.Bedienen("Form21", Sub(f)
                                       ' Adds a line that is the own address followed by "0", so
                                       ' the own address is only a prefix of that line.
                                       Steuerelement(Of TextBox)(f, "TextBox1").Text = adresse & "0"
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           Steuerelement(Of Button)(f, "Button1").PerformClick()
                                                                           Steuerelement(Of Button)(f, "Button3").PerformClick()
                                                                       End Sub))
                                   End Sub)
        DalveTra.My.MyProject.Forms.Form21.ShowDialog()
        optionzugriffipabhängig = "1"
        Try
            Form4Vorbereiten()
            Prüfen(Not F4().Button1.Enabled, "Eine Adresse, die nur Teil einer Zeile der Liste ist, hat keinen Zugriff")
            ' An empty address must not match any line.
            benutzeripadresse = ""
            Form4Vorbereiten()
            Prüfen(Not F4().Button1.Enabled, "Ohne Adresse kein Zugriff")
            ' The exact line gives access. `Finally` restores the original address.
            benutzeripadresse = adresse & "0"
            Form4Vorbereiten()
            Prüfen(F4().Button1.Enabled, "Die ganze Zeile der Liste hat Zugriff")
        Finally
            optionzugriffipabhängig = "0"
            benutzeripadresse = adresse
        End Try
    End Sub

    <Test>
    Public Sub FehlerBeimSichernUndEinspielenWerdenGemeldet()
        EinstellungenLaden()
        ' A backup must exist before restoring can be tried.
        Form15Knopf("Button1")
        Prüfen(File.Exists(LokaleDatei("backup/caldalix-web-00.trm")), "Keine Sicherung")
        Dim schlüssel = SFTPSshHostKeyFingerprint, passwort = FTPPassword
        Try
            ' SFTP: Löschen und Hochladen scheitern am falschen Hostschlüssel, beides wird gemeldet.
            SFTPSshHostKeyFingerprint = "ssh-ed25519 255 AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA"
            ' "Ja" confirms the restore; the two "OK" answers close one message each.
            Form15Knopf("Button2", "Ja", "OK", "OK")
            SFTPSshHostKeyFingerprint = schlüssel
            ' Zero prepared dialogs left means every expected message appeared.
            Gleich(0, Dialoge.Offen(), "SFTP-Einspielen: gemeldete Fehler " & String.Join(" / ", Dialoge.Gesehen))
            ' FTP mit falschem Passwort: Einspielen und Sichern melden den Fehler und setzen den Cursor zurück.
            ' Ein neues Form15 gibt für FTP seine Knöpfe 3 und 4 frei.
            transfertyp = "FTP"
            FTPPassword = "falsch"
            ' Setting the default instance to Nothing makes the next access to `My.Forms` create a
            ' new Form15, which reads the FTP transfer type.
            DalveTra.My.MyProject.Forms.Form15 = Nothing
            Dim f15 = DalveTra.My.MyProject.Forms.Form15
            Form15Knopf("Button3", "Ja", "OK")
            Gleich(0, Dialoge.Offen(), "FTP-Einspielen: gemeldete Fehler " & String.Join(" / ", Dialoge.Gesehen))
            ' The cursor must return to Default even after the failure.
            Prüfen(f15.Cursor Is Cursors.Default, "Cursor nach dem FTP-Einspielen")
            Form15Knopf("Button4", "OK")
            Gleich(0, Dialoge.Offen(), "FTP-Sichern: gemeldete Fehler " & String.Join(" / ", Dialoge.Gesehen))
            Prüfen(f15.Cursor Is Cursors.Default, "Cursor nach dem FTP-Sichern")
        Finally
            SFTPSshHostKeyFingerprint = schlüssel
            FTPPassword = passwort
            transfertyp = "SFTP"
            ' Cleared again, so later tests also start with a new Form15.
            DalveTra.My.MyProject.Forms.Form15 = Nothing
        End Try
    End Sub

End Module
