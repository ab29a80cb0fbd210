' VersionBestimmen sets the default connection settings and the grid size, picks the web file name
' from forumnummer, and builds downloadAdresse from the transfer type. DateiSpeichern writes the
' shared module state to that file under heimpfad: a start marker, an encoded timestamp and forum
' settings, every grid cell, the calendar flag and an end marker. Values are encoded by placing
' them in aunkodiert, calling an encoding routine and printing akodiert. DateiSpeichern reads
' webdatei, zeilenmax and spaltenmax, so VersionBestimmen must run first.
Partial Module Module1

    Public Sub VersionBestimmen()
        versionnummer = "4.500 VI"
        versionexpressconfig = 1
        defaulttransfertyp = "SFTP"
        defaultdomainadresse = "https://www.gemeinde.example/mitglieder/caldalix-web-client"
        defaultSFTPHostname = "sftp.gemeinde.example"
        defaultdomainbenutzername = "sftpbenutzer"
        defaultverzeichnisbenutzer = "Mitglied"
        defaultverzeichnispasswort = "PASSWORT_PLATZHALTER"

        ' The grid defaults to 13 by 13. Forum numbers 13 to 20 raise the row count to 32, and -4
        ' sets it to 0, so DateiSpeichern writes no cells for that forum.
        zeilenmax = 13
        spaltenmax = 13
        ' Each forum number from -5 to 20 maps to its own file name. For any other number,
        ' webdatei keeps whatever value it already had.
        If forumnummer = -5 Then
            webdatei = "caldalix-web-lc.trm"
        End If
        If forumnummer = -4 Then
            webdatei = "caldalix-web-dk.trm"
        End If
        If forumnummer = -3 Then
            webdatei = "caldalix-web-ex.trm"
        End If
        If forumnummer = -2 Then
            webdatei = "caldalix-web-in.trm"
        End If
        If forumnummer = -1 Then
            webdatei = "caldalix-web-ip.trm"
        End If
        If forumnummer = 0 Then
            webdatei = "caldalix-web-00.trm"
        End If
        If forumnummer = 1 Then
            webdatei = "caldalix-web-01.trm"
        End If
        If forumnummer = 2 Then
            webdatei = "caldalix-web-02.trm"
        End If
        If forumnummer = 3 Then
            webdatei = "caldalix-web-03.trm"
        End If
        If forumnummer = 4 Then
            webdatei = "caldalix-web-04.trm"
        End If
        If forumnummer = 5 Then
            webdatei = "caldalix-web-05.trm"
        End If
        If forumnummer = 6 Then
            webdatei = "caldalix-web-06.trm"
        End If
        If forumnummer = 7 Then
            webdatei = "caldalix-web-07.trm"
        End If
        If forumnummer = 8 Then
            webdatei = "caldalix-web-08.trm"
        End If
        If forumnummer = 9 Then
            webdatei = "caldalix-web-09.trm"
        End If
        If forumnummer = 10 Then
            webdatei = "caldalix-web-10.trm"
        End If
        If forumnummer = 11 Then
            webdatei = "caldalix-web-11.trm"
        End If
        If forumnummer = 12 Then
            webdatei = "caldalix-web-12.trm"
        End If
        If forumnummer = -4 Then
            zeilenmax = 0
        End If
        If forumnummer = 13 Then
            zeilenmax = 32
            webdatei = "caldalix-web-13.trm"
        End If
        If forumnummer = 14 Then
            zeilenmax = 32
            webdatei = "caldalix-web-14.trm"
        End If
        If forumnummer = 15 Then
            zeilenmax = 32
            webdatei = "caldalix-web-15.trm"
        End If
        If forumnummer = 16 Then
            zeilenmax = 32
            webdatei = "caldalix-web-16.trm"
        End If
        If forumnummer = 17 Then
            zeilenmax = 32
            webdatei = "caldalix-web-17.trm"
        End If
        If forumnummer = 18 Then
            zeilenmax = 32
            webdatei = "caldalix-web-18.trm"
        End If
        If forumnummer = 19 Then
            zeilenmax = 32
            webdatei = "caldalix-web-19.trm"
        End If
        If forumnummer = 20 Then
            zeilenmax = 32
            webdatei = "caldalix-web-20.trm"
        End If
        textfeldaltLöschen()
        ' Any transfertyp other than "SFTP" falls back to the FTP root and path. For example, root
        ' "r", path "p" and forum 3 give "r/p/" followed by the forum-03 file name.
        If transfertyp = "SFTP" Then
            downloadAdresse = SFTPdomainadresseroot + "/" + SFTPwebpfad + "/" + webdatei
        Else
            downloadAdresse = FTPdomainadresseroot + "/" + FTPwebpfad + "/" + webdatei
        End If

    End Sub
    Public Sub DateiSpeichern()

        Dim Zeile
        Dim Spalte
        Dim Zelle As String
        Dim Zeit As String

        ' On any error, control jumps to Fehler, which closes the file and shows a message. The
        ' caller gets no result, so it cannot tell whether the save succeeded.
        On Error GoTo Fehler

        ' File number 1 is fixed, and Output mode replaces any existing file.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output)

        Print(1, "CALDALIX-WebFile")
        ' Print adds no line break itself, so an explicit CR LF after each value puts one value
        ' per line.
        Print(1, Chr(13) & Chr(10))

        ' Date.Now is turned into text using the current culture settings.
        Zeit = Date.Now   ' Datum und Uhrzeit holen
        aunkodiert = Zeit
        MailFelderKodieren()

        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = forumname
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = forumonlineflagge
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = optionzellenmehrzeilig
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = passwortadmin
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = passwortschreiben
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = passwortlesen
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        ' The note fields and the grid cells use EintragKodieren, while the fields above use
        ' MailFelderKodieren.
        aunkodiert = hinweistextzuforum
        EintragKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = hinweislinkzuforum
        EintragKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        aunkodiert = optionhinweiszuforumobligatzeigen
        EintragKodieren()
        Print(1, akodiert)
        Print(1, Chr(13) & Chr(10))

        ' Cells are written column by column: textfeld(0,0) through textfeld(0,12), then
        ' textfeld(1,0), and so on. A 13 by 13 grid gives 169 lines and a 32-row grid gives 416,
        ' so a reader must use the same order and size.
        For Spalte = 1 To spaltenmax
            For Zeile = 1 To zeilenmax
                Zelle = textfeld(Spalte - 1, Zeile - 1)
                aunkodiert = Zelle
                EintragKodieren()
                Print(1, akodiert)
                Print(1, Chr(13) & Chr(10))
            Next
        Next

        ' The calendar flag is the one value written without encoding.
        Print(1, kalenderflagge)
        Print(1, Chr(13) & Chr(10))

        Print(1, "CALDALIX-WebClose")
        Print(1, Chr(13) & Chr(10))

        ' FileClose without arguments closes all files opened through FileOpen.
        FileClose()

        Exit Sub

Fehler:

        ' The file is closed here too, in case the error happened after FileOpen succeeded.
        FileClose()
        If optionenglisch = 0 Then
            MsgBox("Die Datei" + " " + heimpfad + "\" + webdatei + " konnte nicht geschrieben werden.", MsgBoxStyle.Critical, "FehlerDateiSpeichern")
        Else
            MsgBox("The file" + " " + heimpfad + "\" + webdatei + " could not be saved.", MsgBoxStyle.Critical, "Error")
        End If
        Exit Sub

    End Sub


End Module
