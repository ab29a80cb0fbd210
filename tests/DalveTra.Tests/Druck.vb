''' <summary>
''' Drucken und Hilfe aus Form1 nach der Anmeldung: Druckeinstellung
''' (Label31), Druckvorschau (Label30), PDF (Label90) und Kontaktseite (Label71).
''' </summary>
Public Module Druck

    Private Const Eintrag As String = "Druckprobe"

    ''' <summary>Forum 9 mit einem Eintrag in Zelle (2, 3), als Schreiber geöffnet.</summary>
    Private Sub ForumMitEintragÖffnen()
        ForumEinrichten(9, "Druckforum")
        ' Nach dem Einspielen einer Sicherung (Form15) ist pdf die Datei mit der Verzeichnisliste.
        If File.Exists(Serverdatei("pdf")) Then File.Delete(Serverdatei("pdf"))
        PdfOrdnerAnlegen()
        textfeld(2, 3) = "3¤Anna (127.0.0.1)¤01.02.2026 10:00:00¤" & Eintrag & vbTab
        DateiSpeichern()
        DateiHochladenSFTP()
        ForumÖffnen(9, 2, "schreiben9")
        Dialoge.Aufräumen()
        ' Spalten so breit wie nach dem Start: nach dem Ein- und Ausschalten der automatischen
        ' Zellgröße (Label33) in einem früheren Test bleiben sie sonst wenige Punkte schmal.
        For Each spalte As DataGridViewColumn In F1().DataGridView1.Columns
            spalte.Width = 88
        Next
        Gleich(Eintrag, F1().DataGridView1.Item(2, 3).Value, "Eintrag im Gitter")
    End Sub

    ''' <summary>Stellt das Druckformat mit Label31 ein, wie es ein Benutzer tut.</summary>
    Private Sub FormatWählen(ByVal format As String)
        ' Label31 switches between the two formats, so one click is needed when the format differs
        ' and none when it already matches. The check that follows fails if the switch did not
        ' reach the requested format.
        If druckformat <> format Then Klick(F1().Label31)
        Gleich(format, druckformat, "Druckformat")
    End Sub

    ''' <summary>
    ''' Runs an external program directly, without the shell, and returns all of its standard
    ''' output. The output is read to the end before WaitForExit, so the child cannot stall on a
    ''' full output pipe. The exit code is not checked.
    ''' </summary>
    Private Function Ausgabe(ByVal programm As String, ByVal argumente As String) As String
        Dim p As New Process()
        p.StartInfo.FileName = programm
        p.StartInfo.Arguments = argumente
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.Start()
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    <Test>
    Public Sub DruckeinstellungWechseltUndBleibtGespeichert()
        ForumEinrichten(9, "Druckforum")
        ForumÖffnen(9, 2, "schreiben9")
        ' Two passes make the format switch in both directions, whatever format the forum started
        ' in.
        For i = 1 To 2
            ' The expected format is the opposite of the current one. For example, "landscape" now
            ' means "portrait" is expected after the click.
            Dim erwartet = If(druckformat = "landscape", "portrait", "landscape")
            ' PictureBox13 holds the landscape picture and PictureBox14 the portrait one. Label31
            ' must show the matching picture, and the check compares by reference, not by pixels.
            Dim bild = If(erwartet = "landscape", F1().PictureBox13.Image, F1().PictureBox14.Image)
            Klick(F1().Label31)
            Gleich(erwartet, druckformat, "Druckformat nach Label31")
            Prüfen(F1().Label31.Image Is bild, "Bild von Label31 für " & erwartet)
            ' The variable and the picture are cleared before OptionenLaden. This proves that both
            ' come back from the saved options and are not just left over in memory.
            druckformat = ""
            F1().Label31.Image = Nothing
            OptionenLaden()
            Gleich(erwartet, druckformat, "Druckformat aus CALDALIX-Web.ini")
            Prüfen(F1().Label31.Image Is bild, "Bild von Label31 nach OptionenLaden")
        Next
    End Sub

    <Test>
    Public Sub DruckvorschauZeigtDasGitterImDruckformat()
        ForumMitEintragÖffnen()
        ' Each format gets the whole preview and print check.
        For Each art In {"landscape", "portrait"}
            FormatWählen(art)
            Dim seiten As Printing.PreviewPageInfo() = Nothing
            Dim seite As Bitmap = Nothing
            Dim ränder As New List(Of Rectangle)
            Dim quer As Boolean
            ' Der PrintPreviewDialog hat keinen Namen.
            Dialoge.Bedienen("", Sub(f)
                                     Dim vorschau = CType(f, PrintPreviewDialog)
                                     Dim steuer = vorschau.PrintPreviewControl
                                     quer = vorschau.Document.DefaultPageSettings.Landscape
                                     ' Each PrintPage call adds its MarginBounds. One comes from
                                     ' redrawing the preview and one from Print below, which is
                                     ' why exactly two are expected.
                                     AddHandler vorschau.Document.PrintPage, Sub(s, e) ränder.Add(e.MarginBounds)
                                     ' Die Vorschau neu zeichnen lassen und ihre Seiten lesen (Mono: page_infos).
                                     steuer.InvalidatePreview()
                                     steuer.Refresh()
                                     seiten = CType(GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(steuer), Printing.PreviewPageInfo())
                                     ' New Bitmap copies the page image, so it can still be read
                                     ' after the dialog has closed.
                                     If seiten IsNot Nothing AndAlso seiten.Length > 0 Then seite = New Bitmap(seiten(0).Image)
                                     ' Drucken, wie es der Druckknopf der Vorschau tut (unter Mono zeigt er nur eine Konsolenzeile).
                                     vorschau.Document.PrintController = New Printing.StandardPrintController
                                     vorschau.Document.Print()
                                     ' Closing the form ends the modal preview, which lets the
                                     ' click on Label30 return.
                                     f.Close()
                                 End Sub)
            ' The completed jobs on the printer named PDF are counted before the click. Each
            ' non-empty line of the lpstat output counts as one job.
            Dim aufträge = Ausgabe("lpstat", "-W completed -o PDF").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
            Klick(F1().Label30)
            ' The count must grow within the wait, which shows that the Print call above produced
            ' a finished job.
            Prüfen(Warten(Function() Ausgabe("lpstat", "-W completed -o PDF").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length > aufträge, 30), "Kein Druckauftrag am Drucker PDF")
            Prüfen(Dialoge.Gesehen.Any(Function(g) g.Contains("Druckvorschau")), "Keine Druckvorschau: " & String.Join(" / ", Dialoge.Gesehen))
            Prüfen(seiten IsNot Nothing AndAlso seiten.Length = 1, "Die Vorschau hat nicht genau eine Seite")
            Gleich(art = "landscape", quer, "Querformat der Vorschau")
            ' Both rectangles must be wider than they are high exactly when the page is landscape.
            ' For landscape, quer is True and Width > Height must be True; for portrait, both are
            ' False.
            Prüfen(ränder.Count = 2 AndAlso ränder.All(Function(r) r.Width > r.Height = quer), "Druckbereich in Vorschau und Druck nicht im Format " & art)
            Dim dunkel = 0
            ' Every third pixel is sampled in both directions, and samples with brightness below
            ' 0.5 count as dark. A page of 850 × 1100 pixels gives about 284 × 367, roughly
            ' 104,000 samples, of which more than 100 must be dark.
            For x = 0 To seite.Width - 1 Step 3
                For y = 0 To seite.Height - 1 Step 3
                    If seite.GetPixel(x, y).GetBrightness() < 0.5 Then dunkel += 1
                Next
            Next
            Prüfen(dunkel > 100, "Auf der Vorschauseite ist kein Gitter")
            Dialoge.Aufräumen()
        Next
    End Sub

    <Test>
    Public Sub PdfDesGittersInHeimpfadUndAufDemServer()
        ForumMitEintragÖffnen()
        ' Landscape is chosen here so that the page size check below expects width to be greater
        ' than height.
        FormatWählen("landscape")
        Dim lokal = LokaleDatei("caldalix-web-09.pdf")
        Dim server = Serverdatei("pdf/caldalix-web-09.pdf")
        ' Old copies are deleted, so the existence checks can only pass if the click creates new
        ' files.
        If File.Exists(lokal) Then File.Delete(lokal)
        If File.Exists(server) Then File.Delete(server)
        Klick(F1().Label90)
        ' The file name comes from the forum number padded to two digits: 9 becomes 09.
        Gleich("caldalix-web-09.pdf", pdfdateinameohnepfad, "Name der PDF-Datei")
        Gleich(0, pdfhochladenfehlerflagge, "pdfhochladenfehlerflagge")
        Gleich("", String.Join(" / ", Dialoge.Gesehen), "Meldungen")
        Prüfen(File.Exists(lokal), "Keine PDF-Datei in heimpfad")
        Prüfen(File.Exists(server), "Keine PDF-Datei im Ordner pdf des Servers")
        ' The byte-for-byte comparison shows that the upload copied the local file unchanged.
        Prüfen(File.ReadAllBytes(server).SequenceEqual(File.ReadAllBytes(lokal)), "Auf dem Server anders als in heimpfad")
        ' Every PDF file begins with the four ASCII characters %PDF.
        Gleich("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(server), 0, 4), "Anfang der Datei")
        Dim info = Ausgabe("pdfinfo", """" & server & """")
        ' The whitespace required after the 1 keeps page counts such as 10 or 12 from matching.
        Prüfen(Text.RegularExpressions.Regex.IsMatch(info, "Pages:\s+1\s"), "Nicht genau eine Seite: " & info)
        Dim maße = Text.RegularExpressions.Regex.Match(info, "Page size:\s+([\d.]+) x ([\d.]+)")
        ' Val reads the leading number of each captured group. For the line "Page size: 842 x 595
        ' pts", the result is 842 > 595, so the page counts as wide.
        Prüfen(Val(maße.Groups(1).Value) > Val(maße.Groups(2).Value), "Die Seite ist nicht quer: " & info)
        ' The "-" argument makes pdftotext write the text to standard output, where Ausgabe can
        ' read it.
        Prüfen(Ausgabe("pdftotext", """" & server & """ -").Contains(Eintrag), "Der Eintrag fehlt im Text der PDF-Datei")
    End Sub

    <Test>
    Public Sub PdfHochladenÜberFtpUndFehlschlagMitMeldung()
        ForumMitEintragÖffnen()
        Dim server = Serverdatei("pdf/caldalix-web-09.pdf")
        ' Both passwords are saved so the Finally block can restore them for later tests.
        Dim sftppasswort = SFTPPassword, ftppasswort = FTPPassword
        Try
            ' The first upload goes over FTP using the password read by Wert, and it must succeed.
            transfertyp = "FTP"
            FTPPassword = Wert("CALDALIX_SFTP_PASSWORD")
            If File.Exists(server) Then File.Delete(server)
            Klick(F1().Label90)
            Gleich(0, pdfhochladenfehlerflagge, "pdfhochladenfehlerflagge über FTP")
            Prüfen(File.Exists(server), "Über FTP nicht in den Ordner pdf hochgeladen")

            ' Wrong passwords make the upload fail for each transfer type. The PDF must still be
            ' written locally, the flag must become 1, and exactly one message must appear.
            For Each typ In {"FTP", "SFTP"}
                transfertyp = typ
                FTPPassword = "falsch"
                SFTPPassword = "falsch"
                ' File.Delete does not throw when the file is already missing, which is the case
                ' on the second pass.
                File.Delete(server)
                File.Delete(LokaleDatei("caldalix-web-09.pdf"))
                ' The OK answer is queued before the click because the failure message appears
                ' during it.
                Dialoge.Klicken("OK")
                Klick(F1().Label90)
                Gleich(1, pdfhochladenfehlerflagge, "pdfhochladenfehlerflagge über " & typ)
                Prüfen(Dialoge.Gesehen.Count = 1 AndAlso Dialoge.Gesehen(0).Contains("konnte aber nicht auf den Server hochgeladen werden"), "Meldung über " & typ & ": " & String.Join(" / ", Dialoge.Gesehen))
                Prüfen(File.Exists(LokaleDatei("caldalix-web-09.pdf")), "Die PDF-Datei fehlt in heimpfad")
                Prüfen(Not File.Exists(server), "Mit falschem Passwort auf dem Server")
                Dialoge.Aufräumen()
            Next
        Finally
            ' The Finally block restores SFTP and both passwords even when a check fails.
            transfertyp = "SFTP"
            SFTPPassword = sftppasswort
            FTPPassword = ftppasswort
        End Try
    End Sub

    <Test>
    Public Sub HilfeÖffnetDieKontaktseiteDerLizenz()
        ForumEinrichten(9, "Druckforum")
        ' Access type 3 opens the forum with read access.
        ForumÖffnen(9, 3, "lesen9")
        Dialoge.Aufräumen()
        Dim f11 = DalveTra.My.MyProject.Forms.Form11
        f11.Show()
        Dim adresse = Text.RegularExpressions.Regex.Match(f11.TextBox1.Text, "https://\S+kontakt\S*[^.\s]").Value
        f11.Close()
        Prüfen(adresse <> "", "Keine Kontaktseite im Lizenztext")

        ' Mono öffnet eine Adresse zuerst als Programm im PATH: eine Datei unter diesem Namen steht
        ' hier für den Browser und vermerkt, dass sie aufgerufen wurde.
        Dim ordner = Path.Combine(Path.GetTempPath(), "druck-browser")
        ' Turning "://" into ":/" makes the address a path of nested folders under ordner, for
        ' example ordner/scheme:/rest. CreateDirectory below builds those folders.
        Dim browser = Path.Combine(ordner, adresse.Replace("://", ":/"))
        Dim vermerk = Path.Combine(ordner, "aufgerufen")
        Dim pfad = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(Path.GetDirectoryName(browser))
        ' When the script is run, it creates the marker file that the check waits for.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "touch " & vermerk & vbLf)
        ' chmod must finish before the click, otherwise the script is not yet executable.
        Process.Start("chmod", "+x """ & browser & """").WaitForExit()
        Try
            Environment.SetEnvironmentVariable("PATH", ordner & ":" & pfad)
            Klick(F1().Label71)
            Prüfen(Warten(Function() File.Exists(vermerk), 10), "Die Kontaktseite " & adresse & " wurde nicht geöffnet")
            Gleich("", String.Join(" / ", Dialoge.Gesehen), "Meldungen beim Öffnen")
        Finally
            Environment.SetEnvironmentVariable("PATH", pfad)
            Directory.Delete(ordner, True)
        End Try

        ' Ohne Browser: dieselbe Meldung wie Form12.Button3 mit diesem Link.
        Dialoge.Klicken("OK")
        Klick(F1().Label71)
        ' The link is set before Form12 is shown, so Button3 uses the same address as Label71.
        hinweislinkzuforum = adresse
        Dialoge.Bedienen("Form12", Sub(f) KnopfDrücken(f, "Button3"))
        Dialoge.Klicken("OK")
        Dialoge.Bedienen("Form12", Sub(f) f.Close())
        DalveTra.My.MyProject.Forms.Form12.ShowDialog()
        Gleich(4, Dialoge.Gesehen.Count, "Gesehene Fenster: " & String.Join(" / ", Dialoge.Gesehen))
        Prüfen(Dialoge.Gesehen(0).Contains("Folge Link"), "Meldung von Label71: " & Dialoge.Gesehen(0))
        ' Indices 0 and 2 hold the two messages, and they must be the same text.
        Gleich(Dialoge.Gesehen(2), Dialoge.Gesehen(0), "Meldung von Label71 wie von Form12.Button3")
    End Sub

End Module
