' Shows the edit history of the cell at zelleX, zelleY in Form2's grid as a modal dialog, so
' zelleX, zelleY and optionenglisch must be set before ZeigeInfo is called. The stored text from
' textfeld is cut into tab-terminated entries, and each entry is split at "¤" into a user code, a
' time field, a timestamp and a remark, giving one grid row. The timestamp stays as stored in
' German mode and is rewritten to a month-first, 12-hour form in English mode. User codes are
' collected by entry number in n, and a second pass uses them to put a Form1 picture box image
' into each row's first cell.
Partial Module Module1

    Sub ZeigeInfo()
        ' The grid is cleared first so the row indices used in the image pass match the entry
        ' numbers counted in this call.
        Form2.DataGridView1.Rows.Clear()
        ' One character per entry: position k holds the user code of the k-th entry. The "-"
        ' filler matches no image code, so entries past 1000 get no image.
        Dim n As String = StrDup(1000, "-")
        Dim EintragDB As String = ""
        Dim bemerkungsZeile As String = ""
        Dim strDatum As String
        Dim strBemerkung As String = ""
        Dim strEintragDB As String = ""
        Dim strBenutzerDB As String = ""
        Dim intPositionBemerkung, intPositionBenutzer, intPositionZeit, intPositionZeileDB As Integer
        Dim strTextZeileDB As String = ""
        intPositionBenutzer = 0
        intPositionZeit = 0
        intPositionZeileDB = 0
        Dim intZeilenzaehlen As Integer = 0
        Dim i As Object
        Dim zeile As Object
        Dim strZeitDB As String = ""
        Dim intZeileDB As Integer = 0

        ' Every entry ends with a tab, so any text after the last tab never becomes a row, and
        ' text without a tab gives an empty grid.
        EintragDB = textfeld(zelleX, zelleY)
        intPositionBemerkung = 1
        While intPositionBemerkung <> 0
            ' The loop ends as soon as no tab remains, leaving intPositionBemerkung at 0.
            intPositionBemerkung = InStr(EintragDB, vbTab)
            If intPositionBemerkung <> 0 Then
                intZeileDB = intZeileDB + 1
                bemerkungsZeile = Left(EintragDB, intPositionBemerkung - 1)
                EintragDB = Right(EintragDB, Len(EintragDB) - intPositionBemerkung)
                strTextZeileDB = strTextZeileDB + bemerkungsZeile + vbNewLine
                ' With a "¤" present, the first character is taken as the user code and two
                ' characters are dropped (the code and the separator after it). Without one, the
                ' code is "0". For example, "3¤…" gives code "3".
                intPositionBenutzer = InStr(bemerkungsZeile, "¤")
                If intPositionBenutzer <> 0 Then
                    strBenutzerDB = Left(bemerkungsZeile, 1)
                    bemerkungsZeile = Right(bemerkungsZeile, Len(bemerkungsZeile) - 2)
                Else
                    strBenutzerDB = "0"
                End If
                ' The Mid statement overwrites one character of n in place. The guard keeps the
                ' write inside its 1000 characters.
                If intZeileDB <= 1000 Then Mid(n, intZeileDB, 1) = strBenutzerDB
                ' When an entry lacks this "¤", strZeitDB keeps the previous entry's value, or ""
                ' for the first entry. The same holds for strEintragDB and strBemerkung below.
                intPositionZeit = InStr(bemerkungsZeile, "¤")
                If intPositionZeit <> 0 Then
                    strZeitDB = Left(bemerkungsZeile, intPositionZeit - 1)
                    bemerkungsZeile = Right(bemerkungsZeile, Len(bemerkungsZeile) - intPositionZeit)
                End If
                intPositionZeileDB = InStr(bemerkungsZeile, "¤")
                If intPositionZeileDB <> 0 Then
                    strEintragDB = Left(bemerkungsZeile, intPositionZeileDB - 1)
                    bemerkungsZeile = Right(bemerkungsZeile, Len(bemerkungsZeile) - intPositionZeileDB)
                    strBemerkung = bemerkungsZeile
                End If
                ' In German mode the timestamp is shown exactly as stored.
                If optionenglisch = 0 Then
                    Form2.DataGridView1.Rows.Add(strBemerkung, strZeitDB, strEintragDB)
                Else
                    ' Characters 12 to 19 of the stored stamp are read as the time, "hh:mm:ss".
                    strDatum = Mid(strEintragDB, 12, 8)
                    ' Converts 24-hour to 12-hour time. "00:05:00" becomes "12:05:00 am", 01 to 11
                    ' keep their digits and add " am", and "14:30:15" becomes "02:30:15 pm". An
                    ' hour outside 00 to 24 is left unchanged with no suffix.
                    If Mid(strDatum, 1, 2) = "00" Then
                        strDatum = "12" + Mid(strDatum, 3, 6) + " am"
                    ElseIf Mid(strDatum, 1, 2) = "01" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "02" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "03" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "04" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "05" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "06" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "07" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "08" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "09" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "10" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "11" Then
                        strDatum = strDatum + " am"
                    ElseIf Mid(strDatum, 1, 2) = "12" Then
                        strDatum = strDatum + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "13" Then
                        strDatum = "01" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "14" Then
                        strDatum = "02" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "15" Then
                        strDatum = "03" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "16" Then
                        strDatum = "04" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "17" Then
                        strDatum = "05" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "18" Then
                        strDatum = "06" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "19" Then
                        strDatum = "07" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "20" Then
                        strDatum = "08" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "21" Then
                        strDatum = "09" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "22" Then
                        strDatum = "10" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "23" Then
                        strDatum = "11" + Mid(strDatum, 3, 6) + " pm"
                    ElseIf Mid(strDatum, 1, 2) = "24" Then
                        strDatum = "12" + Mid(strDatum, 3, 6) + " am"
                    End If

                    ' The date is rebuilt from characters 4-5, 1-2 and 7-10 joined by "/", which
                    ' swaps the first two groups. For example, "AA.BB.CCCC" becomes "BB/AA/CCCC".
                    Form2.DataGridView1.Rows.Add(strBemerkung, strZeitDB, Mid(strEintragDB, 4, 2) + "/" + Mid(strEintragDB, 1, 2) + "/" + Mid(strEintragDB, 7, 4) + " " + strDatum)
                End If
            End If

        End While
        ' Column 0 is the cell that receives the user image.
        i = 0
        ' zeile is a 1-based position in n, so the matching grid row is zeile - 1.
        For zeile = 0 To 1000 Step 1
            ' Mid rejects a start position of 0, so the first pass raises an error. That error,
            ' and any failed cell assignment, is skipped instead of stopping the dialog.
            On Error Resume Next
            ' Code "0", which covers entries without a user marker, maps to PictureBox1.
            If (Mid(n, zeile, 1) = "0") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox1.Image
            End If
            ' Codes 1 to 9 and A to E each map to one fixed Form1 picture box. Any other
            ' character, including "-", leaves the cell unchanged.
            If (Mid(n, zeile, 1) = "1") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox24.Image
            End If
            If (Mid(n, zeile, 1) = "2") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox23.Image
            End If
            If (Mid(n, zeile, 1) = "3") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox22.Image
            End If
            If (Mid(n, zeile, 1) = "4") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox21.Image
            End If
            If (Mid(n, zeile, 1) = "5") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox20.Image
            End If
            If (Mid(n, zeile, 1) = "6") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox19.Image
            End If
            If (Mid(n, zeile, 1) = "7") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox18.Image
            End If
            If (Mid(n, zeile, 1) = "8") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox17.Image
            End If
            If (Mid(n, zeile, 1) = "9") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox16.Image
            End If
            If (Mid(n, zeile, 1) = "A") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox15.Image
            End If
            If (Mid(n, zeile, 1) = "B") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox35.Image
            End If
            If (Mid(n, zeile, 1) = "C") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox38.Image
            End If
            If (Mid(n, zeile, 1) = "D") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox41.Image
            End If
            If (Mid(n, zeile, 1) = "E") Then
                Form2.DataGridView1.Rows(zeile - 1).Cells.Item(i).Image = Form1.PictureBox44.Image
            End If
        Next


        ' The window title follows the same language switch as the timestamp format.
        If optionenglisch = 0 Then
            Form2.Text = "Eintrag Historie"
        Else
            Form2.Text = "Cell History"
        End If
        ' The dialog takes its icon from Form17.
        Form2.Icon = Form17.Icon
        ' ShowDialog blocks until the user closes the history window.
        Form2.ShowDialog()

    End Sub


End Module
