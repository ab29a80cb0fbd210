Partial Module Module1

    Public anzahlabgemeldeterbenutzer As Object 'in denm feld benutzerzeit(0) steht bei bentutzexit die anzahl der abgemeldeten benutzer

    Public Sub LöscheBenutzerAusAbmeldeliste() 'löscht einen als arbeitsangemeldeter in der abmedllistenverwaltung sichtbaren benutzer
        'deklarationen
        Dim i, j, anzahl, lnummer As Object
        Dim k As Integer
        Dim benutzerloeschen As String

        'initialisierungen

        For k = 1 To 1000 'einlesefeld der benutzerabmeldezeiten wird zunächst "geleert", aber noch nicht die liste, denn zunächst kann es auch noch sein dass das forum nicht erreichbar ist
            benutzername(k) = ""
        Next k

        BenutzerExitListeDownloaden()
        benutzerloeschen = LöschBenutzer

        'löschen des benutzers
        anzahl = anzahlabgemeldeterbenutzer
        If anzahl = Nothing Then anzahl = 0
        For i = 1 To anzahl
            ' The match ignores case and must equal the whole stored text, including the "
            ' (address)" suffix.
            If UCase(benutzerloeschen) = UCase(benutzername(i)) Then 'ist der zu löschende benutzer in der liste 
                For j = i To anzahl - 1
                    benutzername(j) = benutzername(j + 1) 'dann alle übrigen eins "runterschieben"
                    benutzerzeit(j) = benutzerzeit(j + 1)
                Next j
                ' After the inner loop, j equals anzahl, so the last occupied slot is cleared. For
                ' example, with anzahl = 3 and a match at 1, slots 1 and 2 take 2 and 3, and slot 3
                ' is emptied.
                benutzername(j) = "" 'den letzten leerräumen'
            End If
        Next i

        'anzahl der abgemeldeten benutzer aktualisieren
        lnummer = anzahl
        ' The count is rebuilt by subtracting the blank slots from anzahl.
        For i = anzahl To 1 Step -1
            If benutzername(i) = "" Then lnummer = lnummer - 1
        Next i
        anzahl = lnummer

        'liste der abgemeldeten mitarbeiter auf dme server aktualisieren
        anzahlabgemeldeterbenutzer = anzahl
        On Error GoTo fehler
        forumnummer = -3
        VersionBestimmen()
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output, , OpenShare.Default)
        Print(1, "CALDALIX-WebFile") : Print(1, vbCrLf)

        ' The second line is the encoded write time. On load it becomes logoutwebdateizeit.
        aunkodiert = Date.Now
        MailFelderKodieren()
        Print(1, akodiert) : Print(1, vbCrLf)
        For i = 1 To anzahl 'die liste Aktualisieren (nur gültige einträge mit benutzer namen)
            aunkodiert = benutzername(i)
            MailFelderKodieren()
            Print(1, akodiert) : Print(1, vbCrLf)
            aunkodiert = benutzerzeit(i)
            MailFelderKodieren()
            Print(1, akodiert) : Print(1, vbCrLf)
        Next
        FileClose()
weiter:
        ' An error from here on is not sent back to weiter, which would repeat it endlessly.
        On Error Resume Next

        ' The upload runs only when CheckBox1 is checked. A transfertyp other than exactly "SFTP"
        ' or "FTP" uploads nothing.
        If Form1.CheckBox1.Checked = True Then 'nicht hochladen wenn arbeit offline (kein netz)
            Form1.Cursor = Cursors.WaitCursor
            If transfertyp = "SFTP" Then DateiHochladenSFTP()
            If transfertyp = "FTP" Then DateiHochladenFTP()
            Form1.Cursor = Cursors.Default
        End If

        'uplaod der datei ins forum damit sie für alle gültig ist
        DateiSofortLöschen()

        ' The list is loaded again after the upload so the display shows the file as written.
        BenutzerExitListeDownloaden()
        BenutzerAnUndAbmeldungenZeigen()
        Form22.DataGridView2.Refresh()
        Exit Sub

' After a write error the file is closed and the upload step still runs.
fehler:
        FileClose()
        Resume weiter
    End Sub

    Public Sub BenutzerExitListeDownloaden() 'hermmladen der benutzerabmeldeliste (wird beim herunterladen geleert)
        forumnummer = -3
        VersionBestimmen()
        forumnichtverfügbarflagge = 0


        'die liste herunterladen (sie ist 0 WENN das forum nicht erreichbar ist)

        On Error Resume Next
        ' The old local copy is deleted first, and a missing file is ignored, so a failed download
        ' cannot leave a stale list to be loaded.
        Kill(heimpfad & "\" & webdatei)

        On Error Resume Next
        If transfertyp = "SFTP" Then
            My.Computer.Network.DownloadFile(downloadAdresse, heimpfad & "\" & webdatei,
                                       SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
        Else
            My.Computer.Network.DownloadFile(downloadAdresse, heimpfad & "\" & webdatei,
                                       FTPverzeichnisbenutzer, FTPverzeichnispasswort)
        End If

        PrüfenAufZeilenZahlUndGegebenenfallsLöschen() 'falls eine falsche datei runtergeladen und die ladedatei nicht gelöscht wurde

        ' The list is loaded only if the flag is still 0 after the line-count check.
        If forumnichtverfügbarflagge = 0 Then BenutzerExitListeLaden()
    End Sub

    Public Sub BenutzerExitListeLaden() 'holt die datei mit der benutzerabmeldeliste und cshreibt sie in die programmlisten
        'deklarationen
        Dim i, j, k, ak, anzahl As Object
        Dim hilfbenutzername, hiltmp As String
        forumnummer = -3
        VersionBestimmen()


        For k = 1 To 1000 'die liste GENERELL löschen
            benutzername(k) = ""
            benutzerzeit(k) = ""
        Next k

        'die liste laden
        On Error GoTo fehler
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Input, , OpenShare.Default)
        ak = 0


        dummytext = LineInput(1) : akodiert = LineInput(1) : MailFelderDekodieren() : logoutwebdateizeit = aunkodiert

        ' The file holds a header line, an encoded write time, then pairs of encoded name and time
        ' lines. If the line count is odd, reading past the end jumps to fehler, which sets the
        ' count to 0.
        Do Until EOF(1) 'falls die liste auf dem server nicht existieren sollte, nicht laden

            akodiert = LineInput(1) : MailFelderDekodieren() : hilfbenutzername = aunkodiert
            akodiert = LineInput(1) : MailFelderDekodieren() : hiltmp = aunkodiert

            ' Empty names are skipped, so ak counts only filled entries.
            If hilfbenutzername <> "" Then
                ak = ak + 1
                benutzername(ak) = hilfbenutzername : benutzerzeit(ak) = hiltmp
            End If
            ' Stops at 1000, the range the clearing loops use.
            If ak >= 1000 Then Exit Do
        Loop
        FileClose()

        'die liste sortieren
        On Error Resume Next
        ' Slot ak+1 is emptied because the duplicate passes compare entry i with i+1 and shift j+1
        ' down, up to i = ak.
        benutzername(ak + 1) = "" 'letztes feld dem benutzer leeren
        benutzerzeit(ak + 1) = ""
        For i = 1 To ak - 1 'liste sortieren
            For j = i + 1 To ak
                If UCase(benutzername(i)) > UCase(benutzername(j)) Then
                    hilfbenutzername = benutzername(i) : hiltmp = benutzerzeit(i)
                    benutzername(i) = benutzername(j) : benutzerzeit(i) = benutzerzeit(j)
                    benutzername(j) = hilfbenutzername : benutzerzeit(j) = hiltmp
                End If
            Next j
        Next i

        ' After sorting, names that are equal ignoring case sit next to each other. The entry at i
        ' is overwritten by the one after it, and an empty slot moves up to the end. The first pass
        ' runs backwards, so that after a shift the slot below is compared with the same name again.
        For i = ak To 1 Step -1 'doppelte einträge auf falschen namen rausschmeißen
            If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
                For j = i To ak
                    benutzername(j) = benutzername(j + 1)
                    benutzerzeit(j) = benutzerzeit(j + 1)
                Next j
            End If
        Next i

        For i = 1 To ak 'doppelte einträge auf exakt gleiche namen rausschmeißen
            If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
                For j = i To ak
                    benutzername(j) = benutzername(j + 1)
                    benutzerzeit(j) = benutzerzeit(j + 1)
                Next j
            End If
        Next i

        'anzahl der abgemeldeten benutzer bestimmen 
        anzahl = ak
        ' Emptied slots are only ever at the end, so subtracting the blanks gives the new count.
        ' For example, 5 entries with one duplicate removed gives 4.
        For i = ak To 1 Step -1
            If benutzername(i) = "" Then anzahl = anzahl - 1
        Next i
        ak = anzahl
weiter:

        ' Str adds a leading space for non-negative values, so 3 is stored as " 3".
        benutzerzeit(0) = Str(ak) 'die anzahl der abgemeldeten mitarbeiter im feld 0 übertragen 
        anzahlabgemeldeterbenutzer = ak

        logoutwebdateizeitalt = logoutwebdateizeit 'wird später für die benutzer uhr auf map VorneUhrcomand.vb gebraucht
        DateiSofortLöschen() 'uplaod muss nicht gemacht werden, denn der benutzerexit ist globlal für alle sichtbar
        Exit Sub

' Any read error leaves the count at 0 and deletes the local file.
fehler:
        FileClose()
        DateiSofortLöschen()
        ak = 0
        Resume weiter
    End Sub

    Public Sub BenutzerExitAnmelden() 'in die liste der abgemeldeten aufnehmen
        'deklarationen
        Dim i, j, k, ak, anzahl As Object
        Dim hilfbenutzername, hiltmp As String

        'initialisierungen
        For k = 1 To 1000 'einlesefeld der benutzerabmeldezeiten wird zunächst "geleert", aber noch nicht die liste, denn zunächst kann es auch noch sein dass das forum nicht erreichbar ist
            benutzername(k) = ""
        Next k

        ' The server list is reloaded before the user is added, so entries from other users are
        ' kept.
        BenutzerExitListeDownloaden() : anzahl = anzahlabgemeldeterbenutzer

        'anmelden des benutzers
        anzahl = anzahl + 1
        ' Name and address together form the key, so the same user from another address becomes a
        ' separate entry.
        benutzername(anzahl) = Environment.UserName & " (" & benutzeripadresse & ")"
        ' The time is stored as text in the current culture format.
        benutzerzeit(anzahl) = Date.Now

        'die abmeldeliste sortieren
        'finde den letzten exiting benutzer und implementiere ihn sortiert

        For i = 1 To anzahl - 1 'liste sortieren
            For j = i To anzahl
                If UCase(benutzername(i)) > UCase(benutzername(j)) Then
                    hilfbenutzername = benutzername(i) : hiltmp = benutzerzeit(i)
                    benutzername(i) = benutzername(j) : benutzerzeit(i) = benutzerzeit(j)
                    benutzername(j) = hilfbenutzername : benutzerzeit(j) = hiltmp
                End If
            Next j
        Next i

        For i = 1 To anzahl 'doppelte einträge auf falschen namen rausschmeißen
            If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
                For j = i To anzahl
                    benutzername(j) = benutzername(j + 1)
                    benutzerzeit(j) = benutzerzeit(j + 1)
                Next j
            End If
        Next i

        For i = 1 To anzahl 'doppelte einträge auf exakt gleiche namen rausschmeißen
            If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
                For j = i To anzahl
                    benutzername(j) = benutzername(j + 1)
                    benutzerzeit(j) = benutzerzeit(j + 1)
                Next j
            End If
        Next i

        'anzahl der abgemeldeten benutzer bestimmen 
        ak = anzahl
        For i = anzahl To 1 Step -1
            If benutzername(i) = "" Then ak = ak - 1
        Next i
        anzahl = ak

        'liste der abgemeldeten mitarbeiter auf dem server aktualisieren
        On Error GoTo fehler
        forumnummer = -3
        VersionBestimmen()
        ' The whole list is rewritten each time with the same layout that BenutzerExitListeLaden
        ' reads.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output, , OpenShare.Default)
        Print(1, "CALDALIX-WebFile") : Print(1, vbCrLf)

        aunkodiert = Date.Now
        MailFelderKodieren()
        Print(1, akodiert) : Print(1, vbCrLf)
        For i = 1 To anzahl 'die liste Aktualisieren (nur gültige einträge mit benutzer namen)

            aunkodiert = benutzername(i)
            MailFelderKodieren()
            Print(1, akodiert) : Print(1, vbCrLf)
            aunkodiert = benutzerzeit(i)
            MailFelderKodieren()
            Print(1, akodiert) : Print(1, vbCrLf)
        Next
        FileClose()
weiter:
        ' An error from here on is not sent back to weiter, which would repeat it endlessly.
        On Error Resume Next

        If Form1.CheckBox1.Checked = True Then 'nicht hochladen wenn arbeit offline (kein netz)
            Form1.Cursor = Cursors.WaitCursor
            If transfertyp = "SFTP" Then DateiHochladenSFTP()
            If transfertyp = "FTP" Then DateiHochladenFTP()
            Form1.Cursor = Cursors.Default
        End If


        'uplaod der datei ins forum damit sie für alle gültig ist
        DateiSofortLöschen()
        Exit Sub

fehler:
        FileClose()
        Resume weiter
    End Sub

End Module
