' Fills the calendar's day cells with English-named holiday entries, one for each holiday whose
' checkbox on Form13 is ticked. Movable holidays are found by moving the shared cursor
' (kalendermonat, kalendertag) a fixed number of days from Easter or from a weekday anchor. The
' cursor is moved by the stepping routines, and Wochentagbestimmung sets wochentag for it.
' Fixed-date holidays write straight to constant textfeld cells. Each entry replaces what its cell
' held, so when two holidays fall on one day the one written later wins.
Partial Module Module1


    ''' <summary>
    ''' Offsets are counted from Easter Sunday (E): Good Friday E-2, Easter Monday E+1, Ascension
    ''' E+39, Pentecost E+49 and E+50, Corpus Christi E+60, Ash Wednesday E-46. The cursor is left
    ''' wherever the last executed block put it.
    ''' </summary>
    Sub FeiertagebestimmenEnglisch()
        ' The cursor is on Easter Sunday after this call, so two single steps back land on Good
        ' Friday.
        Osterbestimmung()                                                            'Karfreitag
        Zurückblättern()
        Zurückblättern()
        If Form13.CheckBox2.Checked = True Then
            ' textfeld is indexed month first, then day. Each entry joins four fields with ¤: the
            ' zeigebildeintragen value, the Windows user name with benutzeripadresse in brackets,
            ' the current timestamp, and the holiday name. A closing tab ends the entry, and every
            ' holiday below uses the same layout.
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Good Friday" & vbTab
        End If
        ' Two steps forward from Good Friday return the cursor to E.
        Vorblättern()                                                                'Ostersonntag
        Vorblättern()
        If Form13.CheckBox3.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Easter Sunday" & vbTab
        End If
        Vorblättern()                                                                'Ostermontag
        If Form13.CheckBox4.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Easter Monday" & vbTab
        End If
        ' Four steps back reach E-3, then 28 and 14 days forward give -3+28+14 = E+39, the
        ' Thursday of Ascension.
        Zurückblättern()                                                             'Himmelfahrt
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        VierWochenVorblättern()
        Call SiebenTageVorblättern()
        Call SiebenTageVorblättern()
        If Form13.CheckBox5.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Ascension Day" & vbTab
        End If
        ' Three days plus one week forward from E+39 gives E+49.
        Vorblättern()                                                                'Pfingstsonntag
        Vorblättern()
        Vorblättern()
        Call SiebenTageVorblättern()
        If Form13.CheckBox6.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Pentecost Sunday" & vbTab
        End If
        Vorblättern()                                                                'Pfingstmontag
        If Form13.CheckBox7.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Pentecost Monday" & vbTab
        End If
        ' From E+50, three days plus one week gives E+60, a Thursday.
        Vorblättern()                                                                'Fronleichnam
        Vorblättern()
        Vorblättern()
        Call SiebenTageVorblättern()
        If Form13.CheckBox8.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Corpus Christi" & vbTab
        End If
        ' These steps bring the cursor back to E (60+3-28-28-7 = 0). The cursor is then reset to
        ' 24 December below, so this position is not used.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        Call VierWochenZurückblättern()                                              'Buß- und Bettag
        Call VierWochenZurückblättern()
        Call SiebenTageZurückblättern()
        ' The day of prayer is found from Christmas, because the last Sunday on or before 24
        ' December is the fourth Advent Sunday.
        kalendertag = 24                                                             '24. Dezember aktivieren
        kalendermonat = 12
        Wochentagbestimmung()
        ' "So" is the Sunday code, and the loop depends on Zurückblättern keeping wochentag in
        ' step with the cursor. If 24 December is itself a Sunday, the loop body does not run.
        While wochentag <> "So"
            Zurückblättern()
        End While
        ' 28 days back gives the Sunday before the first Advent, and four single steps more give
        ' the Wednesday before that. Example: if 24 December is a Tuesday, the loop stops on 22
        ' December. 28 days back gives 24 November, and 4 days back gives Wednesday 20 November.
        Call SiebenTageZurückblättern()
        Call SiebenTageZurückblättern()
        Call SiebenTageZurückblättern()
        Call SiebenTageZurückblättern()
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        If Form13.CheckBox11.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Day of Repentance and Prayer" & vbTab
        End If
        ' Four steps forward return to the Sunday one week before the first Advent, so one more
        ' week lands on the first Advent Sunday.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        Vorblättern()
        Call SiebenTageVorblättern()                                                 'Erster Advent
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤First Advent" & vbTab
        End If
        ' Each further week gives the next Advent Sunday. All four Advent entries are controlled
        ' by the same CheckBox12.
        Call SiebenTageVorblättern()                                                 'Zweiter Advent
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Second Advent" & vbTab
        End If
        Call SiebenTageVorblättern()                                                 'Dritter Advent
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Third Advent" & vbTab
        End If
        Call SiebenTageVorblättern()                                                 'Vierter Advent
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Fourth Advent" & vbTab
        End If
        If Form13.CheckBox17.Checked = True Then
            ' Easter is recomputed because the cursor has since moved to December. 28+7+7+4 = 46
            ' days back from E gives Ash Wednesday.
            Call Osterbestimmung()                                                       'Aschermittwoch
            Call VierWochenZurückblättern()
            Call SiebenTageZurückblättern()
            Call SiebenTageZurückblättern()
            Zurückblättern()
            Zurückblättern()
            Zurückblättern()
            Zurückblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Ash Wednesday" & vbTab
        End If
        If Form13.CheckBox20.Checked = True Then
            kalendertag = 1
            kalendermonat = 9
            Call Wochentagbestimmung()
            ' Steps forward from 1 September to the first Sunday, and two more weeks give the
            ' third Sunday of September. If 1 September is a Sunday, the loop does not run and the
            ' entry lands on 15 September.
            While wochentag <> "So"
                Call Vorblättern()
            End While
            Call SiebenTageVorblättern()                                                           'Bettag
            Call SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Prayer Day, Switzerland" & vbTab
        End If
        ' Fixed-date holidays do not use the cursor. They run after the movable ones, so they
        ' overwrite a movable entry that falls on the same cell, for example Ascension on 1 May.
        If Form13.CheckBox0.Checked = True Then
            textfeld(1, 1) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤New Year's Day" & vbTab
        End If
        If Form13.CheckBox1.Checked = True Then
            textfeld(1, 6) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Epiphany" & vbTab
        End If
        If Form13.CheckBox18.Checked = True Then
            textfeld(5, 1) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Labor Day" & vbTab
        End If
        If Form13.CheckBox9.Checked = True Then
            textfeld(8, 15) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Day of the Ascension of Mary" & vbTab
        End If
        If Form13.CheckBox10.Checked = True Then
            textfeld(10, 3) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤German Unity Day" & vbTab
        End If
        If Form13.CheckBox13.Checked = True Then
            textfeld(12, 24) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Christmas Eve" & vbTab
        End If
        If Form13.CheckBox14.Checked = True Then
            textfeld(12, 25) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Christmas Day" & vbTab
        End If
        If Form13.CheckBox15.Checked = True Then
            textfeld(12, 26) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Boxing Day" & vbTab
        End If
        If Form13.CheckBox16.Checked = True Then
            textfeld(12, 31) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤New Year's Eve" & vbTab
        End If
        If Form13.CheckBox19.Checked = True Then
            textfeld(8, 1) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤National Holiday, Switzerland" & vbTab
        End If
        If Form13.CheckBox21.Checked = True Then
            textfeld(10, 26) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤National Holiday, Austria" & vbTab
        End If
        ' "Mo" is the Monday code. The first Monday on or after 1 May gets the first entry. The
        ' last Mondays of May and August are found by stepping back from each month's last day.
        If Form13.CheckBox23.Checked = True Then
            kalendertag = 1
            kalendermonat = 5
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Vorblättern()
            End While
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Bank Holiday" & vbTab
            ' If 31 May is a Monday, the loop does not run and that day itself is used.
            kalendertag = 31
            kalendermonat = 5
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Zurückblättern()
            End While
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Bank Holiday" & vbTab
            kalendertag = 31
            kalendermonat = 8
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Zurückblättern()
            End While
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Bank Holiday" & vbTab
        End If
        ' The first Monday on or after 1 January plus two weeks gives the third Monday of January.
        If Form13.CheckBox24.Checked = True Then
            kalendertag = 1
            kalendermonat = 1
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Vorblättern()
            End While
            Call SiebenTageVorblättern()
            Call SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Martin Luther King Day" & vbTab
        End If
        ' Stepping back from 31 May gives the last Monday in May, the same cell as the second bank
        ' holiday above, so this entry replaces it when both boxes are ticked.
        If Form13.CheckBox25.Checked = True Then
            kalendertag = 31
            kalendermonat = 5
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Zurückblättern()
            End While
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Memorial Day" & vbTab
        End If
        If Form13.CheckBox26.Checked = True Then
            kalendertag = 4
            kalendermonat = 7
            Call Wochentagbestimmung()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Independence Day" & vbTab
        End If
        ' The first Monday on or after 1 September; CheckBox18 separately marks 1 May with the
        ' same holiday name.
        If Form13.CheckBox27.Checked = True Then
            kalendertag = 1
            kalendermonat = 9
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Vorblättern()
            End While
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Labor Day" & vbTab
        End If
        ' The first Monday of October plus one week gives the second Monday.
        If Form13.CheckBox28.Checked = True Then
            kalendertag = 1
            kalendermonat = 10
            Wochentagbestimmung()
            While wochentag <> "Mo"
                Vorblättern()
            End While
            Call SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Columbus Day" & vbTab
        End If
        ' "Do" is the Thursday code, and the first Thursday of November plus three weeks gives the
        ' fourth Thursday. Example: if 1 November is a Friday, the loop stops on 7 November, and
        ' 21 days later gives 28 November.
        If Form13.CheckBox29.Checked = True Then
            kalendertag = 1
            kalendermonat = 11
            Wochentagbestimmung()
            While wochentag <> "Do"
                Vorblättern()
            End While
            Call SiebenTageVorblättern()
            Call SiebenTageVorblättern()
            Call SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & System.Environment.UserName & " (" & benutzeripadresse & ")¤" & System.DateTime.Now & "¤Thanksgiving Day" & vbTab
        End If
    End Sub

End Module
