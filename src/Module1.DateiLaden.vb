' Loads the shared grid file from heimpfad\webdatei into module-level settings and into
' Form1.DataGridView1, then enables or disables the calendar labels. Each encoded line is placed
' in akodiert and decoded by MailFelderDekodieren or EintragDekodieren, which leave their result
' in aunkodiert, so every read must be followed by a decode before aunkodiert is used. Grid cells
' are compared with textfeldalt so that only changed cells are rewritten. Reading errors lead to
' fehlerbeimladenderdatei, which sets keinedateiflagge to 1, and dateiladenblockflagge stays 1
' while a load is in progress.
Partial Module Module1


    Public Sub DateiLaden()
        Dim spaltenzähler, zeilenzähler

        BildgroesseEinstellen()
        ' When the forum is flagged as unavailable, nothing is read and no flags are changed; the
        ' message is skipped when forumnummer is -4.
        If forumnichtverfügbarflagge = 1 Then
            If optionenglisch = 0 Then
                If forumnummer <> -4 Then MsgBox("Das Forum ist nicht verfügbar. Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler")
            Else
                If forumnummer <> -4 Then MsgBox("No access to the Forum. Please make sure you have access to the internet.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If
            Exit Sub
        End If
        ' The retry counter is reset before the label, so the jump back to NeuerVersuch counts up
        ' across passes of the same load.
        wiederholenzähler = 0

NeuerVersuch: wiederholenzähler = wiederholenzähler + 1
        If gitterladenerzwingenflagge = Nothing Then gitterladenerzwingenflagge = 0

        ' These resets run again on every retry, so a later pass starts from the same blank state
        ' and a failed read leaves the header fields empty instead of showing values from the last
        ' file.
        keinedateiflagge = 0
        dateiladenblockflagge = 1
        endzeile = ""
        ' Autosizing is switched off while cells are filled and is turned back on in both the
        ' success path and the error path.
        GitterAutoSizeAbschalten()

        passwortadmin = cpamasterpasswort  'Zurücksetzen auf Org.-Wert damit bei Beginn von DateiLaden .htm Dateien ohne Passwort funktionieren
        passwortschreiben = ""
        passwortlesen = ""
        forumname = ""
        forumonlineflagge = "0"
        optionzellenmehrzeilig = "0"
        kalenderflagge = 0
        ' From here until On Error Resume Next, any failed read, including a file that is too
        ' short, jumps to the error block.
        On Error GoTo fehlerbeimladenderdatei
        ' File number 1 is fixed; FileClose() without arguments closes every file opened with
        ' FileOpen.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Input)
        ' The first line is read only to skip it.
        dummytext = LineInput(1)
        akodiert = LineInput(1)
        MailFelderDekodieren()
        webdateizeit = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        forumname = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        forumonlineflagge = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        optionzellenmehrzeilig = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        passwortadmin = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        passwortschreiben = aunkodiert
        akodiert = LineInput(1)
        MailFelderDekodieren()
        passwortlesen = aunkodiert
        ' The last three header fields use EintragDekodieren, the same decoder as the grid cells,
        ' instead of MailFelderDekodieren.
        akodiert = LineInput(1)
        EintragDekodieren()
        hinweistextzuforum = aunkodiert
        akodiert = LineInput(1)
        EintragDekodieren()
        hinweislinkzuforum = aunkodiert
        akodiert = LineInput(1)
        EintragDekodieren()
        optionhinweiszuforumobligatzeigen = aunkodiert
        ' Cells are stored column by column, so the file holds spaltenmax times zeilenmax cell
        ' lines in column-major order, indexed from 0 in textfeld and in the grid.
        For spaltenzähler = 1 To spaltenmax
            For zeilenzähler = 1 To zeilenmax
                zeigetext = ""
                Dim lz As String
                Dim LZposition1, LZposition2, LZposition3, LZposition
                lz = LineInput(1)
                akodiert = lz
                EintragDekodieren()
                textfeld(spaltenzähler - 1, zeilenzähler - 1) = aunkodiert
                lz = aunkodiert
                zeigebild = "0"
                ' A cell has the form image code, "¤", user, "¤", time, "¤", text, optionally
                ' followed by a tab. For example, "3¤u1¤10:00¤Hi" followed by a tab yields
                ' zeigebild "3", zeigebenutzer "u1", zeigeeintragzeit "10:00" and zeigetext "Hi".
                LZposition1 = InStr(lz, "¤")
                If LZposition1 <> 0 Then
                    ' The image code is the first character, and two characters are dropped
                    ' because the separator is expected in the second position.
                    zeigebild = Left(lz, 1)
                    lz = Right(lz, Len(lz) - 2)
                Else
                    ' A cell without any separator is shown empty with the first image;
                    ' zeigebenutzer and zeigeeintragzeit keep the values from the previous cell.
                    zeigebild = "0" : zeigetext = "" : GoTo weiter1
                End If
                LZposition2 = InStr(lz, "¤")
                If LZposition2 <> 0 Then
                    zeigebenutzer = Left(lz, LZposition2 - 1)
                    lz = Right(lz, Len(lz) - LZposition2)
                End If
                LZposition3 = InStr(lz, "¤")
                If LZposition3 <> 0 Then
                    zeigeeintragzeit = Left(lz, LZposition3 - 1)
                    lz = Right(lz, Len(lz) - LZposition3)
                End If
                LZposition = InStr(lz, vbTab) ' Text ist ab hier
                If LZposition <> 0 Then
                    zeigetext = Left(lz, LZposition - 1)
                Else
                    zeigetext = lz
                End If
                ' A separator left in the text means the line did not split into the expected
                ' fields.
                If InStr(zeigetext, "¤") <> 0 Then
                    If wiederholenzähler < 3 Then
                        FileClose()
                        ' Jumps back to NeuerVersuch to reopen and reparse the whole file. wiederholenzähler
                        ' is only reset before NeuerVersuch, so a load gets at most three passes; after that
                        ' the message is shown and parsing goes on with the damaged text.
                        GoTo NeuerVersuch
                    Else
                        If optionenglisch = 0 Then MsgBox("Es gibt Probleme beim Laden der Datei.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FehlerDateiLaden") Else MsgBox("There is an issue while loading the file.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                    End If
                End If
weiter1:
                ' Once set here, gitterladenerzwingenflagge is never set back to 0 by this
                ' routine, so later loads rewrite every cell.
                If forumneuflagge = 1 Then
                    gitterladenerzwingenflagge = 1
                End If
                ' On a retry, cells already written in the failed pass match textfeldalt and are
                ' skipped unless a forced reload is active.
                If Not textfeld(spaltenzähler - 1, zeilenzähler - 1) = textfeldalt(spaltenzähler - 1, zeilenzähler - 1) Or gitterladenerzwingenflagge = 1 Then
                    Form1.DataGridView1.Item(spaltenzähler - 1, zeilenzähler - 1).Value = zeigetext

                    ' Codes 0 to 9 and A to E select one of fifteen picture boxes; any other code
                    ' leaves the cell's previous image in place.
                    If zeigebild = "0" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox1.Image
                    If zeigebild = "1" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox2.Image
                    If zeigebild = "2" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox3.Image
                    If zeigebild = "3" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox4.Image
                    If zeigebild = "4" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox5.Image
                    If zeigebild = "5" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox6.Image
                    If zeigebild = "6" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox7.Image
                    If zeigebild = "7" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox8.Image
                    If zeigebild = "8" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox9.Image
                    If zeigebild = "9" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox10.Image
                    If zeigebild = "A" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox11.Image
                    If zeigebild = "B" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox12.Image

                    If zeigebild = "C" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox37.Image
                    If zeigebild = "D" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox42.Image

                    If zeigebild = "E" Then Form1.DataGridView1.Rows(zeilenzähler - 1).Cells(spaltenzähler - 1).Image = Form1.PictureBox43.Image

                    textfeldalt(spaltenzähler - 1, zeilenzähler - 1) = textfeld(spaltenzähler - 1, zeilenzähler - 1)
                End If
            Next
        Next
        ' The calendar flag line is still read under the error handler, so a file that ends before
        ' it is treated as a failed load.
        kalenderflagge = LineInput(1)
        ' From here on, errors are ignored, so a missing last line leaves endzeile at the empty
        ' string set earlier and triggers the warning below.
        On Error Resume Next
        endzeile = LineInput(1)
        FileClose()
        If endzeile <> "CALDALIX-WebClose" Then
            If optionenglisch = 0 Then
                MsgBox("Die Datei wurde unvollständig geladen. Der Administrator sollte die Latenzzeit zwischen zwei Aktionen am Server verlängern. Derzeit sind " & latenzintervall & " Millisekunden eingestellt.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FehlerDateiLaden")
            Else
                MsgBox("The file could not be downloaded completely. Your administrator should extend the latency. The latency was determined to " & latenzintervall & " milliseconds.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If
        End If
        ' The file time is remembered only after a load that got through all cell lines.
        altewebdateizeit = webdateizeit

        Form1Ausrichten()
        GitterAutoSizeBeiBedarfWiederEinschalten()

        Form1.DataGridView1.Refresh()

        ' The downloaded file is removed on both the success path and the error path when
        ' CheckBox1 is ticked.
        If Form1.CheckBox1.Checked = True Then DateiSofortLöschen()

        Form1.Label36.Enabled = False

        If kalenderflagge = 0 Then
            Form1.Label34.Enabled = False
            Form1.Label35.Enabled = False
            Form1.Label36.Enabled = False
            Form1.Label37.Enabled = False
            Form1.Label38.Enabled = False
        Else
            Form1.Label34.Enabled = True
            Form1.Label35.Enabled = True
            ' Val reads the leading number of forumname, so Label36 is enabled only when the forum
            ' name starts with the current year.
            If Val(forumname) = Date.Now.Year Then Form1.Label36.Enabled = True Else Form1.Label36.Enabled = False
            Form1.Label37.Enabled = True
            Form1.Label38.Enabled = True
        End If
        dateiladenblockflagge = 0
        Exit Sub

' No Resume is used; the routine ends here with keinedateiflagge set to 1 so that callers can
' detect the failed load.
fehlerbeimladenderdatei:
        FileClose()
        If Form1.CheckBox1.Checked = True Then DateiSofortLöschen()
        GitterAutoSizeBeiBedarfWiederEinschalten()
        keinedateiflagge = 1
        dateiladenblockflagge = 0
    End Sub




End Module
