' Checks the user's address against an address list and locks or unlocks Form4's buttons. Computes
' a week number from day counters into wochennummer, and switches Form1's grid autosizing off and
' back on. BenutzerListeDownloaden fetches the user list file to heimpfad\webdatei and then calls
' BenutzerListeLaden. The loader reads name/time pairs into benutzername/benutzerzeit, sorts them,
' drops duplicates and stores the count. Every routine works only through module-level variables
' and forms, not parameters or return values.
Partial Module Module1
    'benötigt wenigstens .net 4.0



    ''' <summary>
    ''' Sets idadresseblockflagge to 1 and locks Form4's buttons when benutzeripadresse is empty or
    ''' not a whole line of IPAdressGesamtliste. Otherwise it sets the flag to 0 and unlocks them.
    ''' </summary>
    Sub IPAdressePrüfen()
        ' The address must equal one whole line of the list; part of a line does not count.
        If benutzeripadresse = "" Or InStr(vbCrLf & IPAdressGesamtliste & vbCrLf, vbCrLf & benutzeripadresse & vbCrLf) = 0 Then
            ' Blocked branch: buttons 1–20, 23 and 24 get disabled and relabelled. The Else branch
            ' re-enables them but leaves their text and images as they were.
            idadresseblockflagge = 1
            Form4.Button1.Enabled = False
            Form4.Button2.Enabled = False
            Form4.Button3.Enabled = False
            Form4.Button4.Enabled = False
            Form4.Button5.Enabled = False
            Form4.Button6.Enabled = False
            Form4.Button7.Enabled = False
            Form4.Button8.Enabled = False
            Form4.Button9.Enabled = False
            Form4.Button10.Enabled = False
            Form4.Button11.Enabled = False
            Form4.Button12.Enabled = False
            Form4.Button13.Enabled = False
            Form4.Button14.Enabled = False
            Form4.Button15.Enabled = False
            Form4.Button16.Enabled = False
            Form4.Button17.Enabled = False
            Form4.Button18.Enabled = False
            Form4.Button19.Enabled = False
            Form4.Button20.Enabled = False
            Form4.Button23.Enabled = False
            Form4.Button24.Enabled = False
            If optionenglisch = 0 Then
                Form4.Button1.Text = "Kein Zugriff"
                Form4.Button2.Text = "Kein Zugriff"
                Form4.Button3.Text = "Kein Zugriff"
                Form4.Button4.Text = "Kein Zugriff"
                Form4.Button5.Text = "Kein Zugriff"
                Form4.Button6.Text = "Kein Zugriff"
                Form4.Button7.Text = "Kein Zugriff"
                Form4.Button8.Text = "Kein Zugriff"
                Form4.Button9.Text = "Kein Zugriff"
                Form4.Button10.Text = "Kein Zugriff"
                Form4.Button11.Text = "Kein Zugriff"
                Form4.Button12.Text = "Kein Zugriff"
                Form4.Button13.Text = "Kein Zugriff"
                Form4.Button14.Text = "Kein Zugriff"
                Form4.Button15.Text = "Kein Zugriff"
                Form4.Button16.Text = "Kein Zugriff"
                Form4.Button17.Text = "Kein Zugriff"
                Form4.Button18.Text = "Kein Zugriff"
                Form4.Button19.Text = "Kein Zugriff"
                Form4.Button20.Text = "Kein Zugriff"
                Form4.Button23.Text = "Kein Zugriff"
                Form4.Button24.Text = "Kein Zugriff"
            Else
                Form4.Button1.Text = "No access"
                Form4.Button2.Text = "No access"
                Form4.Button3.Text = "No access"
                Form4.Button4.Text = "No access"
                Form4.Button5.Text = "No access"
                Form4.Button6.Text = "No access"
                Form4.Button7.Text = "No access"
                Form4.Button8.Text = "No access"
                Form4.Button9.Text = "No access"
                Form4.Button10.Text = "No access"
                Form4.Button11.Text = "No access"
                Form4.Button12.Text = "No access"
                Form4.Button13.Text = "No access"
                Form4.Button14.Text = "No access"
                Form4.Button15.Text = "No access"
                Form4.Button16.Text = "No access"
                Form4.Button17.Text = "No access"
                Form4.Button18.Text = "No access"
                Form4.Button19.Text = "No access"
                Form4.Button20.Text = "No access"
                Form4.Button23.Text = "No access"
                Form4.Button24.Text = "No access"
            End If
            ' Button23's image is not changed here, and Button24 gets PictureBox5's image instead
            ' of PictureBox2's.
            Form4.Button1.Image = Form4.PictureBox2.Image
            Form4.Button2.Image = Form4.PictureBox2.Image
            Form4.Button3.Image = Form4.PictureBox2.Image
            Form4.Button4.Image = Form4.PictureBox2.Image
            Form4.Button5.Image = Form4.PictureBox2.Image
            Form4.Button6.Image = Form4.PictureBox2.Image
            Form4.Button7.Image = Form4.PictureBox2.Image
            Form4.Button8.Image = Form4.PictureBox2.Image
            Form4.Button9.Image = Form4.PictureBox2.Image
            Form4.Button10.Image = Form4.PictureBox2.Image
            Form4.Button11.Image = Form4.PictureBox2.Image
            Form4.Button12.Image = Form4.PictureBox2.Image
            Form4.Button13.Image = Form4.PictureBox2.Image
            Form4.Button14.Image = Form4.PictureBox2.Image
            Form4.Button15.Image = Form4.PictureBox2.Image
            Form4.Button16.Image = Form4.PictureBox2.Image
            Form4.Button17.Image = Form4.PictureBox2.Image
            Form4.Button18.Image = Form4.PictureBox2.Image
            Form4.Button19.Image = Form4.PictureBox2.Image
            Form4.Button20.Image = Form4.PictureBox2.Image
            Form4.Button24.Image = Form4.PictureBox5.Image
        Else
            ' Re-enabling only restores Enabled; any "No access" text or image set earlier stays
            ' until other code replaces it.
            idadresseblockflagge = 0
            Form4.Button1.Enabled = True
            Form4.Button2.Enabled = True
            Form4.Button3.Enabled = True
            Form4.Button4.Enabled = True
            Form4.Button5.Enabled = True
            Form4.Button6.Enabled = True
            Form4.Button7.Enabled = True
            Form4.Button8.Enabled = True
            Form4.Button9.Enabled = True
            Form4.Button10.Enabled = True
            Form4.Button11.Enabled = True
            Form4.Button12.Enabled = True
            Form4.Button13.Enabled = True
            Form4.Button14.Enabled = True
            Form4.Button15.Enabled = True
            Form4.Button16.Enabled = True
            Form4.Button17.Enabled = True
            Form4.Button18.Enabled = True
            Form4.Button19.Enabled = True
            Form4.Button20.Enabled = True
            Form4.Button23.Enabled = True
            Form4.Button24.Enabled = True
            ' Splitting consumes servertext, so after this routine the shared servertext holds
            ' whatever follows the matched line (or the last line), not the full list.
            servertext = IPAdressGesamtliste
            Dim einzeladresse As String
            Dim steuerschalter
            steuerschalter = 1
            ' steuerschalter starts at 1 only to enter the loop. Once no CRLF remains, the final
            ' line is still compared before the Until test ends the loop.
            Do Until steuerschalter = 0
                steuerschalter = InStr(servertext, Chr(13) + Chr(10))
                If steuerschalter = 0 Then
                    einzeladresse = servertext
                Else
                    einzeladresse = Left(servertext, steuerschalter - 1)
                    ' Drops the line and its two-character CRLF. For "a" & vbCrLf & "b": length 4,
                    ' CRLF at 2, Left gives "a", Right(4-2-1 = 1) leaves "b".
                    servertext = Right(servertext, Len(servertext) - steuerschalter - 1)
                End If
                If einzeladresse = benutzeripadresse Then
                    ' From here on, benutzeripadresse holds the matching list line.
                    benutzeripadresse = einzeladresse
                    ' Strips a CRLF left at either end so benutzeripadresse holds only the address
                    ' text.
                    If Right(benutzeripadresse, 2) = Chr(13) + Chr(10) Then
                        benutzeripadresse = Left(benutzeripadresse, Len(benutzeripadresse) - 2)
                    End If
                    If Left(benutzeripadresse, 2) = Chr(13) + Chr(10) Then
                        benutzeripadresse = Right(benutzeripadresse, Len(benutzeripadresse) - 2)
                    End If
                    Exit Do
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Turns tageseit1950, tageseit1jan, wochentag and kalendertag into a week-of-year number and
    ''' stores it as text in wochennummer.
    ''' </summary>
    Sub WochennummerBestimmen()

        Dim anfangszeitpunkt
        Dim differenz
        Dim intervall

        Dim folgejahrflagge
        Dim wochennummerintern As String
        ' Always 0 to 6. Values 0–3 give differenz −1…2, and 4, 5, 6 are mapped below to −4, −3,
        ' −2.
        anfangszeitpunkt = (tageseit1950 + 6) Mod 7
        differenz = anfangszeitpunkt - 1
        If anfangszeitpunkt = 6 Then
            differenz = -2
        End If
        If anfangszeitpunkt = 5 Then
            differenz = -3
        End If
        If anfangszeitpunkt = 4 Then
            differenz = -4
        End If
        ' Int rounds down, so a negative sum gives week 0. Example: anfangszeitpunkt 4 and
        ' tageseit1jan 0 give Int(−4/7) = −1, plus 1 = 0. With anfangszeitpunkt 2 and tageseit1jan
        ' 6, Int(7/7)+1 = 2.
        intervall = Int((tageseit1jan + differenz) / 7) + 1
        folgejahrflagge = 0
        ' Week 53 late in the year is turned into week 1 when the day is a Monday on the
        ' 29th–31st, a Tuesday on the 30th–31st or a Wednesday on the 31st. Both English and
        ' German day abbreviations are accepted.
        If intervall = 53 And tageseit1jan > 100 Then
            If (Left(wochentag, 2) = "Mo") And ((kalendertag = 29) Or (kalendertag = 30) Or (kalendertag = 31)) Then
                folgejahrflagge = 1
            End If
            If ((Left(wochentag, 2) = "Tu") Or (wochentag = "Di")) And ((kalendertag = 30) Or (kalendertag = 31)) Then
                folgejahrflagge = 1
            End If
            If ((Left(wochentag, 2) = "We") Or (wochentag = "Mi")) And (kalendertag = 31) Then
                folgejahrflagge = 1
            End If
        End If
        If folgejahrflagge = 1 Then
            intervall = 1
        End If
        ' Week 0 early in the year becomes 53 when anfangszeitpunkt is 4 or less, otherwise 52.
        If intervall = 0 And tageseit1jan < 100 And anfangszeitpunkt <= 4 Then
            intervall = 53
        End If
        If intervall = 0 And tageseit1jan < 100 And anfangszeitpunkt > 4 Then
            intervall = 52
        End If
        ' Str puts a leading space before a non-negative number (" 53"), so that space is cut off
        ' before storing.
        wochennummerintern = Str(intervall)
        If Left(wochennummerintern, 1) = " " Then wochennummerintern = Right(wochennummerintern, Len(wochennummerintern) - 1)
        wochennummer = wochennummerintern
    End Sub

    ''' <summary>
    ''' With both modes at None the grid stops measuring cells on every change.
    ''' GitterAutoSizeBeiBedarfWiederEinschalten restores AllCells only when
    ''' optionzellbreiteautosize is 1.
    ''' </summary>
    Sub GitterAutoSizeAbschalten()
        Form1.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Form1.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
    End Sub

    Sub GitterAutoSizeBeiBedarfWiederEinschalten()
        If optionzellbreiteautosize = 1 Then
            Form1.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            Form1.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        End If
    End Sub

    Sub BenutzerListeDownloaden()
        ' forumnummer is set to −2 before VersionBestimmen, and BenutzerListeLaden repeats the
        ' same pair.
        forumnummer = -2
        VersionBestimmen()
        forumnichtverfügbarflagge = 0
        ' Resume Next covers the Kill of an old copy that may not exist, and stays in effect for
        ' the download. A failed download is skipped silently and the check below sees whatever
        ' file is there.
        On Error Resume Next
        Kill(heimpfad + "\" + webdatei)
        On Error Resume Next
        ' Only the exact text "SFTP" selects the SFTP credentials; any other transfertyp uses the
        ' FTP ones.
        If transfertyp = "SFTP" Then
            My.Computer.Network.DownloadFile(downloadAdresse, heimpfad + "\" + webdatei, SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
        Else
            My.Computer.Network.DownloadFile(downloadAdresse, heimpfad + "\" + webdatei, FTPverzeichnisbenutzer, FTPverzeichnispasswort)
        End If
        ' The flag was reset to 0 above, so only this check can stop the load that follows.
        PrüfenAufZeilenZahlUndGegebenenfallsLöschen()
        If forumnichtverfügbarflagge = 0 Then BenutzerListeLaden()
    End Sub

    Sub BenutzerListeLaden()
        Dim zaehler1
        Dim zaehler2
        Dim zaehler
        Const anfang = 1
        Const ende = 1000
        forumnummer = -2
        VersionBestimmen()
        ' Slots 1–1000 are cleared. Slot 0 of benutzerzeit is kept for the user count written at
        ' the end.
        For zaehler1 = anfang To ende
            benutzername(zaehler1) = ""
            benutzerzeit(zaehler1) = ""
        Next
        On Error GoTo fehlerbehandlung1
        ' Uses file number 1. FileClose() without arguments later closes every file opened this
        ' way.
        FileOpen(1, heimpfad + "\" + webdatei, OpenMode.Input)
        Dim tmpa, tmpb As String
        zaehler = 0
        dummytext = LineInput(1)                ' 1.Zeile wird nicht geladen kann weg.
        ' Lines after the first are encoded. Each goes through akodiert → MailFelderDekodieren →
        ' aunkodiert, and the first of them is the list's time stamp.
        akodiert = LineInput(1)
        MailFelderDekodieren()
        loginwebdateizeit = aunkodiert
        ' Records are pairs of lines: the name, then its benutzerzeit value. An odd number of lines after
        ' the header makes the second LineInput read past the end, which jumps to
        ' fehlerbehandlung1 and reports zero users.
        Do Until EOF(1)
            akodiert = LineInput(1)
            MailFelderDekodieren()
            tmpa = aunkodiert
            akodiert = LineInput(1)
            MailFelderDekodieren()
            tmpb = aunkodiert
            ' Pairs with an empty name are skipped without taking a slot, so zaehler counts only
            ' named users.
            If tmpa <> "" Then
                zaehler = zaehler + 1
                benutzername(zaehler) = tmpa
                benutzerzeit(zaehler) = tmpb
            End If
            ' Stops at 1000 users even if the file has more pairs.
            If zaehler >= 1000 Then Exit Do
        Loop
        FileClose()
        'was für eine hacke: damit wird das Problem umgangen, das wegen der anderen Verarbeitung letzter eintrag nicht lesbar
        On Error Resume Next
        ' The empty slot after the last user is the sentinel the duplicate sweeps compare against.
        ' From here on Resume Next hides any error in sorting and deduplication.
        benutzername(zaehler + 1) = ""
        benutzerzeit(zaehler + 1) = ""
        'bouble sort nicht optimal
        For zaehler1 = 1 To zaehler - 1
            For zaehler2 = zaehler1 + 1 To zaehler
                If UCase(benutzername(zaehler1)) > UCase(benutzername(zaehler2)) Then
                    tmpa = benutzername(zaehler1)
                    tmpb = benutzerzeit(zaehler1)
                    benutzername(zaehler1) = benutzername(zaehler2)
                    benutzerzeit(zaehler1) = benutzerzeit(zaehler2)
                    benutzername(zaehler2) = tmpa
                    benutzerzeit(zaehler2) = tmpb
                End If
            Next
        Next
        'doppelte externen
        ' Backwards, so that after a shift the slot below is compared with the same name again.
        For zaehler1 = zaehler To 1 Step -1
            If UCase(benutzername(zaehler1)) = UCase(benutzername(zaehler1 + 1)) Then
                ' Shifts every later slot down one, dropping slot zaehler1 and keeping the
                ' following equal name with its time. One empty slot moves to the tail. Example:
                ' A,a,B,"" becomes a,B,"","".
                For zaehler2 = zaehler1 To zaehler
                    benutzername(zaehler2) = benutzername(zaehler2 + 1)
                    benutzerzeit(zaehler2) = benutzerzeit(zaehler2 + 1)
                Next
            End If
        Next
        'doppelte interne
        For zaehler1 = 1 To zaehler
            If UCase(benutzername(zaehler1)) = UCase(benutzername(zaehler1 + 1)) Then
                For zaehler2 = zaehler1 To zaehler
                    benutzername(zaehler2) = benutzername(zaehler2 + 1)
                    benutzerzeit(zaehler2) = benutzerzeit(zaehler2 + 1)
                Next
            End If
        Next
        Dim zaehler3
        ' Each removed duplicate left one empty slot at the tail. Subtracting empty slots among
        ' 1..zaehler gives the new count, e.g. 3 − 1 = 2 for A,a,B.
        zaehler3 = zaehler
        For zaehler1 = zaehler To 1 Step -1
            If benutzername(zaehler1) = "" Then zaehler3 = zaehler3 - 1
        Next
        zaehler = zaehler3
Beenden:
        ' The count is also kept as text in benutzerzeit(0), with Str's leading space (" 2").
        benutzerzeit(0) = Str(zaehler)
        anzahlangemeldeterbenutzer = zaehler
        loginwebdateizeitalt = loginwebdateizeit 'damit kann festgesellt werden ob es sich um neue origionale anmeldungszeitaktualisierung handelt oder die datei schon geservert wurde und nicht aktualir ist.
        DateiSofortLöschen()
        Exit Sub
        'Fehlerbehandlung
fehlerbehandlung1:
        FileClose()
        DateiSofortLöschen()
        zaehler = 0
        ' Resume Beenden clears the error state and runs the normal ending. loginwebdateizeit may
        ' already hold the time stamp read before the failure.
        Resume Beenden

    End Sub


End Module
