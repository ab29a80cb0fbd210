''' <summary>
''' Start, Ende und Serverkonfiguration gegen die Server dieses Rechners.
''' </summary>
Public Module Server

    ''' <summary>
    ''' Web directory of the local server; `Serverdatei` and `ServerLeeren` work under it.
    ''' </summary>
    Public Const Webverzeichnis As String = "/srv/caldalix/cal/web"
    Private Const Registrierung As String = "SOFTWARE\CALDALIX-Web-DRAVOVAN"

    Public Function Serverdatei(ByVal name As String) As String
        Return Path.Combine(Webverzeichnis, name)
    End Function

    Public Function LokaleDatei(ByVal name As String) As String
        Return Path.Combine(My.Application.Info.DirectoryPath, name)
    End Function

    ''' <summary>Entschlüsselte Zeilen einer Datei des Servers.</summary>
    Public Function ServerZeilen(ByVal name As String) As List(Of String)
        Dim liste As New List(Of String)
        For Each zeile In File.ReadAllLines(Serverdatei(name))
            ' Each line passes through the shared fields `akodiert` and `aunkodiert` around
            ' `MailFelderDekodieren`, so this call overwrites both.
            akodiert = zeile
            MailFelderDekodieren()
            liste.Add(aunkodiert)
        Next
        Return liste
    End Function

    Public Sub ServerLeeren()
        For Each datei In Directory.GetFiles(Webverzeichnis)
            ' `.htaccess` is kept; every other file is deleted.
            If Path.GetFileName(datei) <> ".htaccess" Then File.Delete(datei)
        Next
        ' The folder is recreated before it is emptied, because a restored backup may leave a file
        ' named pdf.
        PdfOrdnerAnlegen()
        For Each datei In Directory.GetFiles(Path.Combine(Webverzeichnis, "pdf"))
            File.Delete(datei)
        Next
    End Sub

    ''' <summary>Der Ordner pdf/ des Servers, wie ihn stubs/server/start-servers.sh anlegt.</summary>
    Public Sub PdfOrdnerAnlegen()
        ' Das Einspielen einer Sicherung legt statt des Ordners die gesicherte Liste als Datei ab.
        If File.Exists(Serverdatei("pdf")) Then File.Delete(Serverdatei("pdf"))
        ' `install -d` creates the folder with owner CALDALIX_SFTP_USER, group www-data and mode
        ' 2755 (setgid). Waiting for it ensures the folder exists before the next file operation.
        Process.Start("install", "-d -o " & Wert("CALDALIX_SFTP_USER") & " -g www-data -m 2755 " & Serverdatei("pdf")).WaitForExit()
    End Sub

    Public Sub LokalLeeren()
        For Each muster In {"CALDALIX-Web.*", "*.trm"}
            For Each datei In Directory.GetFiles(My.Application.Info.DirectoryPath, muster)
                File.Delete(datei)
            Next
        Next
        ' With `False`, a missing key raises no error.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(Registrierung, False)
    End Sub

    Public Sub OhneMeldung(ByVal ausgabe As String)
        ' Mono meldet beim End manchmal Fehler aus den Finalisierern der Fenster; sie zählen nicht.
        Prüfen(Not ausgabe.Contains("UNERWARTET") AndAlso Not ausgabe.Contains("KEIN KNOPF"), "Unerwartet: " & ausgabe)
    End Sub

    ''' <summary>Richtet, falls nötig, den Server durch einen ersten Programmstart ein.</summary>
    Public Sub ServerEinrichten()
        ' The first start runs only if the local configuration or the forum-00 file on the server
        ' is missing. Local files and the registry key are cleared first, so the child process
        ' sees a first installation.
        If Not File.Exists(LokaleDatei("CALDALIX-Web.cfg")) OrElse Not File.Exists(Serverdatei("caldalix-web-00.trm")) Then
            LokalLeeren()
            OhneMeldung(Programmlauf.Starten("Erststart"))
        End If
    End Sub

    ''' <summary>
    ''' Die Schritte des Programmstarts, die die Einstellungen laden (ohne Fenster), im Testprozess.
    ''' </summary>
    Public Sub EinstellungenLaden()
        ServerEinrichten()
        HeimpfadBestimmen()
        OptionenLaden()
        WindowsPfadBestimmen()
        SeriennummerBestimmen()
        VersionBestimmen()
        IPAdresseVonHKEYLesen()
        LokaleServerKonfigurationLaden()
        LokaleServerKonfigurationInterpretieren()
        LadeDalveTraKonfiguration()
        ' Set after the configuration is loaded, so it overrides any loaded value.
        latenzintervall = "0"
    End Sub

    <Test>
    Public Sub ErsterStartRichtetDenServerEin()
        ' The server and local state are both cleared, so the child process takes the first-start
        ' path.
        ServerLeeren()
        LokalLeeren()
        Dim ausgabe = Programmlauf.Starten("Erststart")
        OhneMeldung(ausgabe)
        Prüfen(ausgabe.Contains("FENSTER Form27"), "Form27 wurde nicht gezeigt: " & ausgabe)
        Prüfen(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Registrierung).GetValue("Lizenz") IsNot Nothing, "Die Adresse fehlt unter HKLM")
        Prüfen(File.Exists(Serverdatei("caldalix-web-00.trm")), "Die Serverkonfiguration wurde nicht hochgeladen")
        ' Reads back, in program order, what the first start wrote locally and uploaded.
        HeimpfadBestimmen()
        WindowsPfadBestimmen()
        SeriennummerBestimmen()
        LokaleServerKonfigurationLaden()
        LokaleServerKonfigurationInterpretieren()
        Gleich(Wert("CALDALIX_WEB"), domainadresse, "Webadresse in CALDALIX-Web.cfg")
        Gleich("cal/web", SFTPwebpfad, "Webpfad")
        Gleich("ftp://localhost", FTPAdresse, "FTP-Adresse")
        LadeDalveTraKonfiguration()
        Gleich(Masterpasswort, cpamasterpasswort, "Masterpasswort vom Server")
        Gleich(Lizenznehmer, lizenznehmer, "Lizenznehmer vom Server")
    End Sub

    <Test>
    Public Sub StartZeigtDieForenUndEndeMeldetAb()
        EinstellungenLaden()
        Form15Knopf("Button5", "Ja")
        ' The three files are deleted first, so their existence afterwards proves the program
        ' wrote them on Ende.
        For Each datei In {"CALDALIX-Web.ini", "CALDALIX-Web.pwm", "CALDALIX-Web.ftg"}
            If File.Exists(LokaleDatei(datei)) Then File.Delete(LokaleDatei(datei))
        Next
        Dim ausgabe = Programmlauf.Starten("StartUndEnde")
        OhneMeldung(ausgabe)
        Prüfen(ausgabe.Contains("FORUMAUSWAHL  | 200"), "Forumauswahl nach vollem Fortschritt erwartet: " & ausgabe)
        For Each datei In {"CALDALIX-Web.ini", "CALDALIX-Web.pwm", "CALDALIX-Web.ftg"}
            Prüfen(File.Exists(LokaleDatei(datei)), datei & " wurde beim Ende nicht gespeichert")
        Next
        Dim benutzer = Environment.UserName
        ' An entry starts with the user name followed by " (".
        Prüfen(ServerZeilen("caldalix-web-ex.trm").Any(Function(z) z.StartsWith(benutzer & " (")), "Nicht in der Abmeldeliste")
        Prüfen(Not ServerZeilen("caldalix-web-in.trm").Any(Function(z) z.StartsWith(benutzer & " (")), "Noch in der Anmeldeliste")
    End Sub

End Module
