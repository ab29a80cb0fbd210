' Searches every cell of textfeld for entries whose text contains suchtext and whose user name
' contains suchbenutzer, and lists each match as one row in Form23.DataGridView1 with its date,
' text, entry time, user and a state icon. Each cell string is split at "¤" separators into a
' one-character state code, user, entry time and text, with the text ending at the first tab. The
' string zustandscodes holds one state character per grid row, because icons are set separately
' from the row values and must be redrawn whenever the optional newest-first sort moves values.
' The sort must run before the English time conversion, because it parses column 3 in its German
' "dd.mm.yyyy hh:mm:ss" layout. The language flag optionenglisch chooses message texts, the date
' layout and the 12-hour time format, and the results are shown in Form23 as a modal dialog.
Partial Module Module1


    ''' <summary>
    ''' Expects textfeld to be filled at indices 1..spaltenmax by 1..zeilenmax, and suchtext and
    ''' suchbenutzer to be set. It returns either after the no-match message or after Form23 has
    ''' been closed.
    ''' </summary>
    Public Sub EintragSuchen()

        ' Rows are only ever appended below, and Rows.Count is used as the position in
        ' zustandscodes, so the grid has to start empty.
        Form23.DataGridView1.Rows.Clear()

        ' Temporaries that hold one row's values while two rows swap places during the date sort.
        Dim tauschnummer, tauschdatum, tauschtext, tauschzeit As String

        Dim eingabe, tag, monat, jahr As String

        ' y counts matches and becomes the number column. gesamtx and gesamty index textfeld first
        ' and are reused later as row indices in the sort.
        Dim y, gesamtx, gesamty As Integer

        Dim spalte, zeile As Object

        y = 0
        gesamty = 0

        ' z1 first holds an InStr result and is later the inner sort index. i holds the row count
        ' and is later the loop index of the English time conversion.
        Dim i, z1, positionnutzer As Object

        Dim gesamt, vergleichstext As String

        Dim positionzeit, positiontab As Object

        ' Filled with "-", so positions that have no grid row hold no state code. The fixed length
        ' sets how many rows can be tracked.
        Dim zustandscodes As String = StrDup(1000, "-")

        ' Only the position of the row being swapped is used, as a one-character holding slot.
        Dim zustandscodekopie As String = StrDup(1000, "-")

        ' Die vorhandene Einträge in zustandscodekopie merken, um das Original in zustandscodes zu verändern


        For gesamtx = 1 To spaltenmax

            ' Walks all columns and, inside each, all rows of textfeld. The column index later
            ' becomes the month and the row index the day of a matching entry.
            For gesamty = 1 To zeilenmax

                ' A populated cell has the layout code, separator, user, "¤", entry time, "¤",
                ' text, optionally followed by a tab and more data.
                gesamt = textfeld(gesamtx, gesamty)


                ' Text aausschneiden. Der aktuelle Zustand einmal oben und einmal unten im String


                z1 = InStr(gesamt, "¤")

                ' Zustand des zukünftigen Bildes ermitteln


                If z1 <> 0 Then

                    ' The state code is the first character. Right(Len - 2) then drops it and the
                    ' separator after it, so "3¤user¤time¤text" leaves "user¤time¤text".
                    zeigebild = Left(gesamt, 1)
                    gesamt = Right(gesamt, (Len(gesamt) - 2))

                Else
                    ' A cell without any "¤" is skipped as empty and is never matched against the
                    ' search.
                    zeigebild = "0"
                    zeigetext = ""
                    Continue For

                End If

                ' The user name is everything before the next separator, and gesamt keeps only
                ' what follows it.
                positionnutzer = InStr(gesamt, "¤")


                If positionnutzer <> 0 Then

                    zeigebenutzer = Left(gesamt, positionnutzer - 1)
                    gesamt = Right(gesamt, Len(gesamt) - positionnutzer)


                End If


                ' The same split again yields the entry time, which the sort and the English
                ' conversion later read from column 3.
                positionzeit = InStr(gesamt, "¤")

                If positionzeit <> 0 Then

                    zeigeeintragzeit = Left(gesamt, positionzeit - 1)
                    gesamt = Right(gesamt, (Len(gesamt) - positionzeit))

                End If

                ' The text ends at the first tab, so anything after a tab is neither searched nor
                ' shown.
                positiontab = InStr(gesamt, Chr(9))


                If positiontab <> 0 Then

                    zeigetext = Left(gesamt, (positiontab - 1))
                Else
                    zeigetext = gesamt

                End If

                ' A "¤" still inside the text means the cell held more separators than the three
                ' fields expect. The message is shown for each such cell, but the loop goes on and
                ' the cell can still match.
                If InStr(zeigetext, "¤") <> 0 Then
                    If optionenglisch = 0 Then
                        MsgBox("Es gibt Probleme beim Laden der Datei.", MsgBoxStyle.Critical, "FehlerDateiLaden")
                    Else
                        MsgBox("There is an issue while loading the file.", MsgBoxStyle.Critical, "Error")
                    End If
                End If

                ' Both conditions must hold. And evaluates both InStr calls, and a match needs
                ' each search string to occur somewhere inside its field.
                If InStr(zeigetext, suchtext) <> 0 And InStr(zeigebenutzer, suchbenutzer) <> 0 Then
                    y = y + 1

                    ' Str gives non-negative numbers a leading space, which the next two lines
                    ' strip. For example, row 7 gives " 7" and then "7".
                    tag = Str(gesamty) : monat = Str(gesamtx)
                    If Left(tag, 1) = " " Then tag = Right(tag, Len(tag) - 1)
                    If Left(monat, 1) = " " Then monat = Right(monat, Len(monat) - 1)
                    ' More than 13 rows selects the full date with weekday and year, otherwise
                    ' only day and month are shown.
                    If zeilenmax > 13 Then  'Wochentagbestimmung

                        ' Val takes the leading number of forumname as the year. The three
                        ' kalender values must be set before Wochentagbestimmung runs, and
                        ' wochentag or wochentagenglisch is read right after it.
                        kalenderjahr = Val(forumname) : kalendermonat = Val(monat) : kalendertag = Val(tag)
                        Wochentagbestimmung()

                        jahr = Str(kalenderjahr)
                        If Left(jahr, 1) = " " Then jahr = Right(jahr, Len(jahr) - 1)

                        If optionenglisch = 0 Then
                            ' The column order is 0 number, 1 date, 2 text, 3 entry time, 4 user.
                            ' The sort and the English time conversion address cells by these
                            ' indices.
                            Form23.DataGridView1.Rows.Add(Str(y), wochentag & ", " & tag & "." & monat & "." & jahr, zeigetext, zeigeeintragzeit, zeigebenutzer)
                        Else
                            Form23.DataGridView1.Rows.Add(Str(y), wochentagenglisch & ", " & monat & "/" & tag & "/" & jahr, zeigetext, zeigeeintragzeit, zeigebenutzer)
                        End If

                        ' _____________________________ Zustand des Bildes älterer oder aktueller Zustand

                        spalte = 3
                        ' Rows.Count is the 1-based position of the row just added, so zeile - 1
                        ' is its index and spalte - 1 is the text column that gets the icon.
                        zeile = Form23.DataGridView1.Rows.Count

                        ' Codes "0" to "9" and "A" to "E" each pick one of Form1's picture box
                        ' images. Any other character leaves the cell without an icon.
                        If zeigebild = "0" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox1.Image
                        If zeigebild = "1" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox24.Image
                        If zeigebild = "2" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox23.Image
                        If zeigebild = "3" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox22.Image
                        If zeigebild = "4" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox21.Image
                        If zeigebild = "5" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox20.Image
                        If zeigebild = "6" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox19.Image
                        If zeigebild = "7" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox18.Image
                        If zeigebild = "8" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox17.Image
                        If zeigebild = "9" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox16.Image
                        If zeigebild = "A" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox15.Image

                        If zeigebild = "B" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox35.Image

                        If zeigebild = "C" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox38.Image
                        If zeigebild = "D" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox41.Image
                        If zeigebild = "E" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox44.Image

                        ' Character n of zustandscodes holds the state code of grid row n - 1,
                        ' which the sort below needs to redraw icons. The 1000-character buffer
                        ' has room for 1000 result rows.
                        Mid$(zustandscodes, Form23.DataGridView1.Rows.Count, 1) = zeigebild

                    Else
                        If optionenglisch = 0 Then
                            ' Without the weekday branch the date has no year. For example, row 7
                            ' in column 3 shows "7.3." in German and "3/7" in English.
                            Form23.DataGridView1.Rows.Add(Str(y), (tag & "." & monat & "."), zeigetext, zeigeeintragzeit, zeigebenutzer)
                        Else
                            Form23.DataGridView1.Rows.Add(Str(y), (monat & "/" & tag), zeigetext, zeigeeintragzeit, zeigebenutzer)
                        End If


                        ' _____________________________ Zustand des Bildes älterer oder aktueller Zustand

                        spalte = 3
                        ' The same icon assignment as in the weekday branch, for the row just
                        ' added.
                        zeile = Form23.DataGridView1.Rows.Count

                        If zeigebild = "0" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox1.Image
                        If zeigebild = "1" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox24.Image
                        If zeigebild = "2" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox23.Image
                        If zeigebild = "3" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox22.Image
                        If zeigebild = "4" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox21.Image
                        If zeigebild = "5" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox20.Image
                        If zeigebild = "6" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox19.Image
                        If zeigebild = "7" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox18.Image
                        If zeigebild = "8" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox17.Image
                        If zeigebild = "9" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox16.Image
                        If zeigebild = "A" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox15.Image


                        If zeigebild = "B" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox35.Image

                        If zeigebild = "C" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox38.Image
                        If zeigebild = "D" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox41.Image
                        If zeigebild = "E" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox44.Image

                        ' This records the code at the row's 1-based position so the sort can
                        ' redraw this row's icon after moving values.
                        Mid$(zustandscodes, Form23.DataGridView1.Rows.Count, 1) = zeigebild

                    End If

                End If

            Next
        Next


        ' y is still 0 only when no cell matched. The method then returns without opening Form23,
        ' leaving the grid empty.
        If y = 0 Then
            If optionenglisch = 0 Then
                MsgBox("Es wurde kein passender Eintrag gefunden.", MsgBoxStyle.Exclamation, "Eintrag | Suchen")
            Else
                MsgBox("No matches were found.", MsgBoxStyle.Exclamation, "Entry | Search")
            End If
            Exit Sub
        End If


        ' ------------------------------------------------------------------------  datumsweise sortieren
        If Form18.CheckBox1.Checked = True Then

            ' The exchange sort compares each position gesamty with every row from gesamty to the
            ' end and swaps whenever the later row is newer. Each position therefore ends up with
            ' the newest remaining entry, giving newest-first order. With 100 rows this makes 2 +
            ' 3 + ... + 100 = 5049 comparisons.
            i = Form23.DataGridView1.Rows.Count

            For gesamty = 0 To i - 2

                ' z1 starts at gesamty itself. That comparison is equal and never swaps.
                For z1 = gesamty To i - 1

                    gesamt = Form23.DataGridView1(3, gesamty).Value
                    vergleichstext = Form23.DataGridView1(3, z1).Value

                    ' "dd.mm.yyyy hh:mm:ss" is rearranged to "yyyy.mm.dd hh:mm:ss" so that plain
                    ' string comparison follows time order. In raw form, day 05 of month 11 would
                    ' sort before day 20 of month 03 of the same year, but reordered ".11.05"
                    ' compares greater than ".03.20".
                    gesamt = (Mid(gesamt, 7, 4) & "." & Mid(gesamt, 4, 2) & "." & Left(gesamt, 2) & " " & Right(gesamt, 8))
                    vergleichstext = (Mid(vergleichstext, 7, 4) & "." & Mid(vergleichstext, 4, 2) & "." & Left(vergleichstext, 2) & " " & Right(vergleichstext, 8))

                    ' Swapping only when row gesamty is strictly older puts newer entries first
                    ' and leaves equal times in place.
                    If gesamt < vergleichstext Then
                        ' eingabe is reused here as the holder for the user column.
                        tauschnummer = Form23.DataGridView1(0, gesamty).Value : tauschdatum = Form23.DataGridView1(1, gesamty).Value
                        tauschtext = Form23.DataGridView1(2, gesamty).Value : tauschzeit = Form23.DataGridView1(3, gesamty).Value : eingabe = Form23.DataGridView1(4, gesamty).Value

                        ' zustandscodekopie is the temporary slot for the state character of row gesamty.
                        ' That character is overwritten below and then written back into row z1.
                        Mid$(zustandscodekopie, gesamty + 1, 1) = Mid(zustandscodes, gesamty + 1, 1)


                        ' Row gesamty takes all five values of row z1, and the saved values go
                        ' into row z1 further down.
                        Form23.DataGridView1(0, gesamty).Value = Form23.DataGridView1(0, z1).Value
                        Form23.DataGridView1(1, gesamty).Value = Form23.DataGridView1(1, z1).Value
                        Form23.DataGridView1(2, gesamty).Value = Form23.DataGridView1(2, z1).Value
                        Form23.DataGridView1(3, gesamty).Value = Form23.DataGridView1(3, z1).Value
                        Form23.DataGridView1(4, gesamty).Value = Form23.DataGridView1(4, z1).Value

                        ' Icons do not travel with the copied cell values. The state characters in
                        ' zustandscodes are swapped alongside the values, and both rows get their
                        ' icon set again from them.
                        Mid$(zustandscodes, gesamty + 1, 1) = Mid(zustandscodes, z1 + 1, 1)
                        ' zeigebild is reused to carry the code of the row being redrawn.
                        zeigebild = Mid(zustandscodes, gesamty + 1, 1)

                        ' _____________________________ Zustand des Bildes älterer oder aktueller Zustand

                        spalte = 3
                        ' zeile is the 1-based position again, matching the indexing of
                        ' zustandscodes and the zeile - 1 row access.
                        zeile = gesamty + 1

                        If zeigebild = "0" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox1.Image
                        If zeigebild = "1" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox24.Image
                        If zeigebild = "2" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox23.Image
                        If zeigebild = "3" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox22.Image
                        If zeigebild = "4" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox21.Image
                        If zeigebild = "5" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox20.Image
                        If zeigebild = "6" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox19.Image
                        If zeigebild = "7" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox18.Image
                        If zeigebild = "8" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox17.Image
                        If zeigebild = "9" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox16.Image
                        If zeigebild = "A" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox15.Image


                        If zeigebild = "B" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox35.Image

                        If zeigebild = "C" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox38.Image
                        If zeigebild = "D" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox41.Image
                        If zeigebild = "E" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox44.Image

                        ' Row z1 receives the values saved from row gesamty before it was
                        ' overwritten.
                        Form23.DataGridView1(0, z1).Value = tauschnummer : Form23.DataGridView1(1, z1).Value = tauschdatum
                        Form23.DataGridView1(2, z1).Value = tauschtext : Form23.DataGridView1(3, z1).Value = tauschzeit
                        Form23.DataGridView1(4, z1).Value = eingabe


                        ' The code saved in zustandscodekopie completes the swap, because the
                        ' zustandscodes position for gesamty already holds z1's code.
                        Mid$(zustandscodes, z1 + 1, 1) = Mid(zustandscodekopie, gesamty + 1, 1)

                        zeigebild = Mid(zustandscodes, z1 + 1, 1)

                        spalte = 3
                        ' Row z1 now gets the icon for the code it received from row gesamty.
                        zeile = z1 + 1

                        If zeigebild = "0" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox1.Image
                        If zeigebild = "1" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox24.Image
                        If zeigebild = "2" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox23.Image
                        If zeigebild = "3" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox22.Image
                        If zeigebild = "4" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox21.Image
                        If zeigebild = "5" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox20.Image
                        If zeigebild = "6" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox19.Image
                        If zeigebild = "7" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox18.Image
                        If zeigebild = "8" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox17.Image
                        If zeigebild = "9" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox16.Image
                        If zeigebild = "A" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox15.Image


                        If zeigebild = "B" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox35.Image

                        If zeigebild = "C" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox38.Image
                        If zeigebild = "D" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox41.Image
                        If zeigebild = "E" Then Form23.DataGridView1.Rows(zeile - 1).Cells(spalte - 1).Image = Form1.PictureBox44.Image

                    End If

                Next

            Next

        End If

        ' This runs after the sort, because the sort reads column 3 at German positions that this
        ' loop rewrites.
        If optionenglisch = 1 Then

            For i = 0 To Form23.DataGridView1.Rows.Count - 1

                eingabe = Form23.DataGridView1(3, i).Value
                ' Characters 12 to 19 of "dd.mm.yyyy hh:mm:ss" are the time "hh:mm:ss" after the
                ' date and its space.
                eingabe = Mid(eingabe, 12, 8)

                ' Hours 00 and 24 become 12 am, 01 to 11 keep their digits and get " am", 12 gets
                ' " pm", and 13 to 23 drop by 12 and get " pm". Mid(eingabe, 3, 6) keeps ":mm:ss",
                ' and any other hour string is left without a suffix.
                If Mid(eingabe, 1, 2) = "00" Then
                    eingabe = "12" & Mid(eingabe, 3, 6) & " am"
                ElseIf Mid(eingabe, 1, 2) = "01" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "02" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "03" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "04" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "05" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "06" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "07" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "08" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "09" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "10" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "11" Then
                    eingabe = eingabe & " am"
                ElseIf Mid(eingabe, 1, 2) = "12" Then
                    eingabe = eingabe & " pm"
                ElseIf Mid(eingabe, 1, 2) = "13" Then
                    ' For example, "14:30:00" becomes "02:30:00 pm", because 14 drops by 12 and
                    ' the minutes and seconds are kept.
                    eingabe = "01" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "14" Then
                    eingabe = "02" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "15" Then
                    eingabe = "03" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "16" Then
                    eingabe = "04" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "17" Then
                    eingabe = "05" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "18" Then
                    eingabe = "06" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "19" Then
                    eingabe = "07" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "20" Then
                    eingabe = "08" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "21" Then
                    eingabe = "09" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "22" Then
                    eingabe = "10" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "23" Then
                    eingabe = "11" & Mid(eingabe, 3, 6) & " pm"
                ElseIf Mid(eingabe, 1, 2) = "24" Then
                    eingabe = "12" & Mid(eingabe, 3, 6) & " am"
                End If


                ' Column 3 still holds the German date here, so Mid 4,2 gives the month, Mid 1,2
                ' the day and Mid 7,4 the year. The result reads "mm/dd/yyyy" followed by the
                ' converted time, while column 1 already has its English form from Rows.Add.
                Form23.DataGridView1(3, i).Value = Mid(CStr(Form23.DataGridView1(3, i).Value), 4, 2) & "/" & Mid(CStr(Form23.DataGridView1(3, i).Value), 1, 2) & "/" & Mid(CStr(Form23.DataGridView1(3, i).Value), 7, 4) & " " & eingabe
            Next
        End If

        If optionenglisch = 0 Then
            ' The window title carries the search text so the user can see which search produced
            ' the list.
            Form23.Text = "Eintrag | Suchen | " & suchtext
        Else
            Form23.Text = "Entry | Search | " & suchtext
        End If
        Form23.Icon = Form18.Icon
        ' Shown modally, so EintragSuchen returns only after Form23 is closed. The grid keeps its
        ' rows until the next call clears them.
        Form23.ShowDialog()


    End Sub

End Module
