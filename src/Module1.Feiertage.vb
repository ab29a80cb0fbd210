' Marks selected holidays in the calendar's per-day text table. It does this by moving a shared
' day cursor (kalendermonat, kalendertag) with single-day, seven-day and four-week stepping
' routines, then writing an entry wherever the cursor lands. Movable church feasts are reached as
' fixed day offsets from the position Osterbestimmung leaves. Advent and Buß- und Bettag are
' reached from the Sunday on or before 24 December, and nth-weekday holidays by scanning from a
' month boundary until wochentag matches. Each holiday is gated by a Form13 checkbox, and each
' entry overwrites that day's text with a ¤-separated record of zeigebildeintragen, user name and
' IP, timestamp and holiday name, ended by a tab.
Partial Module Module1

    ''' <summary>
    ''' When optionenglisch is 1 the English routine does all the work and nothing below runs.
    ''' Otherwise the cursor is left wherever the last enabled rule moved it, so a caller that needs
    ''' a particular day afterwards must set kalendermonat and kalendertag again.
    ''' </summary>
    Public Sub Feiertagebestimmen()
        If optionenglisch = 1 Then
            FeiertagebestimmenEnglisch()
            Exit Sub
        End If
        ' The offsets below treat the position this leaves as Easter Sunday (E): two days back is
        ' labelled Karfreitag, and that spot plus two is labelled Ostersonntag.
        Osterbestimmung()

        ' The cursor moves run whether or not a checkbox is ticked, so the chain of relative
        ' offsets stays correct even when a holiday is not selected.
        Zurückblättern()
        Zurückblättern()
        If Form13.CheckBox2.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Karfreitag" & Chr(9)
        End If
        Vorblättern()
        Vorblättern()
        If Form13.CheckBox3.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Ostersonntag" & Chr(9)
        End If
        Vorblättern()
        If Form13.CheckBox4.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Ostermontag" & Chr(9)
        End If
        ' From Easter Monday (E+1) four days back reach E−3; adding 28 and then 14 gives E+39, the
        ' Ascension offset.
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        VierWochenVorblättern()
        SiebenTageVorblättern()
        SiebenTageVorblättern()
        If Form13.CheckBox5.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Christi Himmelfahrt" & Chr(9)
        End If
        ' E+39 plus 3 plus 7 reaches E+49, Pentecost Sunday.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        SiebenTageVorblättern()
        If Form13.CheckBox6.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Pfingstsonntag" & Chr(9)
        End If
        Vorblättern()
        If Form13.CheckBox7.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Pfingstmontag" & Chr(9)
        End If
        ' From Pentecost Monday (E+50), plus 3 plus 7 gives E+60 for Corpus Christi.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        SiebenTageVorblättern()
        If Form13.CheckBox8.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Fronleichnam" & Chr(9)
        End If
        ' Plus 3, minus 28 twice and minus 7 returns the cursor to E, although the next lines
        ' replace the position with 24 December anyway.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        VierWochenZurückblättern()
        VierWochenZurückblättern()
        SiebenTageZurückblättern()
        kalendertag = 24
        kalendermonat = 12
        ' After the cursor is set directly, wochentag must be recomputed for the new day. The loop
        ' then depends on every step keeping wochentag current, or it would never end.
        Wochentagbestimmung()
        ' Finds the last Sunday on or before the 24th, which is the fourth Advent; if the 24th is
        ' itself a Sunday the loop does not move.
        Do Until wochentag = "So"
            Zurückblättern()
        Loop
        ' Four weeks and four days before the fourth Advent (32 days back) is the Wednesday before
        ' the Sunday that precedes the first Advent.
        SiebenTageZurückblättern()
        SiebenTageZurückblättern()
        SiebenTageZurückblättern()
        SiebenTageZurückblättern()
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        Zurückblättern()
        If Form13.CheckBox11.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Buß- und Bettag" & Chr(9)
        End If
        ' Undoing the four days and adding one week lands 21 days before the fourth Advent, which
        ' is the first Advent.
        Vorblättern()
        Vorblättern()
        Vorblättern()
        Vorblättern()
        SiebenTageVorblättern()
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Erster Advent" & Chr(9)
        End If
        SiebenTageVorblättern()
        ' All four Advent entries share CheckBox12, so they are written or skipped together.
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Zweiter Advent" & Chr(9)
        End If
        SiebenTageVorblättern()
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Dritter Advent" & Chr(9)
        End If
        SiebenTageVorblättern()
        If Form13.CheckBox12.Checked = True Then
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Vierter Advent" & Chr(9)
        End If
        If Form13.CheckBox17.Checked = True Then
            ' Easter is computed again because the cursor now sits late in the year; 28 + 14 + 4 =
            ' 46 days before Easter gives Ash Wednesday.
            Osterbestimmung()
            VierWochenZurückblättern()
            SiebenTageZurückblättern()
            SiebenTageZurückblättern()
            Zurückblättern()
            Zurückblättern()
            Zurückblättern()
            Zurückblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Aschermittwoch" & Chr(9)
        End If

        If Form13.CheckBox20.Checked = True Then
            ' Erster Sonntag im September bestimmen
            kalendertag = 1
            kalendermonat = 9
            Wochentagbestimmung()
            Do Until wochentag = "So"
                Vorblättern()
            Loop
            ' 2 Wochen vorblättern für Eidgenössischer Bettag Schweiz
            SiebenTageVorblättern()
            SiebenTageVorblättern()
            ' The first Sunday plus 14 days is the third Sunday of September.
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Eidgenössicher Bettag Schweiz" & Chr(9)
        End If

        ' Fixed-date holidays write straight into textfeld(month, day) and leave the cursor
        ' untouched.
        If Form13.CheckBox0.Checked = True Then
            textfeld(1, 1) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Neujahr" & Chr(9)
        End If
        If Form13.CheckBox1.Checked = True Then
            textfeld(1, 6) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Heilige Drei Könige" & Chr(9)
        End If
        If Form13.CheckBox18.Checked = True Then
            textfeld(5, 1) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Tag der Arbeit" & Chr(9)
        End If
        If Form13.CheckBox9.Checked = True Then
            textfeld(8, 15) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Mariä Himmelfahrt" & Chr(9)
        End If
        If Form13.CheckBox10.Checked = True Then
            textfeld(10, 3) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Deutsche Einheit" & Chr(9)
        End If
        If Form13.CheckBox13.Checked = True Then
            textfeld(12, 24) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Heilig Abend" & Chr(9)
        End If
        If Form13.CheckBox14.Checked = True Then
            textfeld(12, 25) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Erster Weihnachtsfeiertag" & Chr(9)
        End If
        If Form13.CheckBox15.Checked = True Then
            textfeld(12, 26) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Zweiter Weihnachtsfeiertag" & Chr(9)
        End If
        If Form13.CheckBox16.Checked = True Then
            textfeld(12, 31) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Silvester" & Chr(9)
        End If
        If Form13.CheckBox19.Checked = True Then
            textfeld(8, 1) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Nationalfeiertag Schweiz" & Chr(9)
        End If
        If Form13.CheckBox21.Checked = True Then
            textfeld(10, 26) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Nationalfeiertag Österreich" & Chr(9)
        End If
        ' Feiertage in Großbritannien bestimmen
        If Form13.CheckBox23.Checked = True Then
            ' One checkbox writes three entries. The first is the first Monday of May, found by
            ' scanning forward from the 1st; the others are the last Mondays of May and August,
            ' found by scanning backward from the 31st.
            kalendertag = 1
            kalendermonat = 5
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Vorblättern()
            Loop
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Bank Holiday" & Chr(9)
            kalendertag = 31
            kalendermonat = 5
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Zurückblättern()
            Loop
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Bank Holiday" & Chr(9)
            kalendertag = 31
            kalendermonat = 8
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Zurückblättern()
            Loop
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Bank Holiday" & Chr(9)
        End If
        ' Feiertage in USA bestimmen
        If Form13.CheckBox24.Checked = True Then
            ' The first Monday of January plus two weeks is the third Monday.
            kalendertag = 1
            kalendermonat = 1
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Vorblättern()
            Loop
            SiebenTageVorblättern()
            SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Martin Luther King Day" & Chr(9)
        End If
        If Form13.CheckBox25.Checked = True Then
            kalendertag = 31
            kalendermonat = 5
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Zurückblättern()
            Loop
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Memorial Day" & Chr(9)
        End If
        If Form13.CheckBox26.Checked = True Then
            ' Wochentagbestimmung only refreshes wochentag here; the entry goes on month 7, day 4
            ' whatever the weekday is.
            kalendertag = 4
            kalendermonat = 7
            Wochentagbestimmung()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Independence Day" & Chr(9)
        End If
        If Form13.CheckBox27.Checked = True Then
            ' Scanning forward from the 1st finds the first Monday of September with no extra
            ' weeks added.
            kalendertag = 1
            kalendermonat = 9
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Vorblättern()
            Loop
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Labor Day" & Chr(9)
        End If
        If Form13.CheckBox28.Checked = True Then
            ' The first Monday of October plus one week is the second Monday.
            kalendertag = 1
            kalendermonat = 10
            Wochentagbestimmung()
            Do Until wochentag = "Mo"
                Vorblättern()
            Loop
            SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Columbus Day" & Chr(9)
        End If
        If Form13.CheckBox29.Checked = True Then
            kalendertag = 1
            kalendermonat = 11
            Wochentagbestimmung()
            ' "Do" is the Thursday abbreviation here. The first Thursday of November plus 21 days
            ' is the fourth Thursday; for example, a first Thursday on the 3rd gives the 24th.
            Do Until wochentag = "Do"
                Vorblättern()
            Loop
            SiebenTageVorblättern()
            SiebenTageVorblättern()
            SiebenTageVorblättern()
            textfeld(kalendermonat, kalendertag) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤Thanksgiving Day" & Chr(9)
        End If

    End Sub

End Module
