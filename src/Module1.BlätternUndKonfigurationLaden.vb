Partial Module Module1


    ''' <summary>
    ''' Computes Easter Sunday for kalenderjahr with Gauss's Easter rule and stores it as numbers in
    ''' kalendertag and kalendermonat. Years outside 1583 to 2499 show a message and leave both
    ''' values unchanged.
    ''' </summary>
    Sub Osterbestimmung()


        Dim ostermonat As String
        Dim goldenzahl
        Dim saekulararithmetik As Integer
        Dim saekularverschiebung As Integer
        Dim schaltjahr
        Dim mondparameter
        Dim mondsymbol
        Dim sonntagssymbol
        Dim Osterdatumstabelle
        Dim osterdatumindex
        Dim Ostersonntag As String


        saekulararithmetik = 0

        saekularverschiebung = 0

        ' The upper bound matters because the century constants below are set only up to the
        ' 2400s.
        If Not (kalenderjahr >= 1583 And kalenderjahr <= 2499) Then
            If optionenglisch = 0 Then
                Response = MsgBox("Die Osterberechnung ist nur zwischen 1583 und 2499 gültig.", MsgBoxStyle.Critical, "")
            Else
                Response = MsgBox("The calculation for Easter is valid only between 1583 and 2499.", MsgBoxStyle.Critical, "")
            End If
            Exit Sub
        End If


        ' Each century band sets the two constants of the rule. The bands do not overlap, and
        ' after the range check exactly one of them matches, so the zero defaults are never used.
        If kalenderjahr <= 1699 Then
            saekulararithmetik = 22
            saekularverschiebung = 2
        End If


        If kalenderjahr >= 1700 And kalenderjahr <= 1799 Then
            saekulararithmetik = 23
            saekularverschiebung = 3
        End If


        If kalenderjahr >= 1800 And kalenderjahr <= 1899 Then
            saekulararithmetik = 23
            saekularverschiebung = 4
        End If


        If kalenderjahr >= 1900 And kalenderjahr <= 2099 Then
            saekulararithmetik = 24
            saekularverschiebung = 5
        End If

        If kalenderjahr >= 2100 And kalenderjahr <= 2199 Then
            saekulararithmetik = 24
            saekularverschiebung = 6
        End If


        If kalenderjahr >= 2200 And kalenderjahr <= 2299 Then
            saekulararithmetik = 25
            saekularverschiebung = 0
        End If


        If kalenderjahr >= 2300 And kalenderjahr <= 2399 Then
            saekulararithmetik = 26
            saekularverschiebung = 1
        End If


        If kalenderjahr >= 2400 Then
            saekulararithmetik = 25
            saekularverschiebung = 1
        End If

        ' The year's remainders by 19, 4 and 7 are the inputs to the rule. goldenzahl is also
        ' needed later, for the second April correction.
        goldenzahl = ((kalenderjahr) Mod 19)

        schaltjahr = ((kalenderjahr) Mod 4)

        sonntagssymbol = ((kalenderjahr) Mod 7)

        ' mondparameter places the spring full moon after March 21, and mondsymbol counts on from
        ' there to the Sunday. Easter then falls on March 22 + mondparameter + mondsymbol.
        mondparameter = ((19 * goldenzahl + saekulararithmetik) Mod 30)

        mondsymbol = ((2 * schaltjahr + 4 * sonntagssymbol + 6 * mondparameter + saekularverschiebung) Mod 7)

        ' Example for 2024: the remainders are 10, 0 and 1, so mondparameter is (190+24) Mod 30 =
        ' 4 and mondsymbol is (0+4+24+5) Mod 7 = 5. Since 22+4+5 = 31, the result is March 31. For
        ' 2025 the sum is 22+23+6 = 51, so the April branch gives 23+6-9 = 20, which is April 20.
        If 22 + mondparameter + mondsymbol <= 31 Then
            Osterdatumstabelle = 3 '3 entspricht März
            osterdatumindex = 22 + mondparameter + mondsymbol

        Else
            Osterdatumstabelle = 4 '4 entspricht April
            ' This is the same day count continued past March 31, because 22 + x - 31 equals x -
            ' 9.
            osterdatumindex = (mondparameter + mondsymbol - 9)
            ' These two exceptions of the rule move April 26 back to April 19, and in the stated
            ' special case move April 25 back to April 18.
            If osterdatumindex = 26 Then
                osterdatumindex = 19
            End If
            If osterdatumindex = 25 And mondparameter = 28 And goldenzahl > 10 Then
                osterdatumindex = 18
            End If
        End If

        ' Str puts a leading space before a non-negative number, so Right drops one character. The
        ' day is then zero-padded, for example 5 becomes "05", and the month becomes "03" or "04".
        Ostersonntag = Microsoft.VisualBasic.Right(Str(osterdatumindex), Len(Str(osterdatumindex)) - 1)
        If Len(Ostersonntag) = 1 Then
            Ostersonntag = "0" & Ostersonntag
        End If
        Ostermonat = "0" & Right(Str(Osterdatumstabelle), Len(Str(Osterdatumstabelle)) - 1)

        ' Only the numeric day and month are handed on through the shared calendar fields.
        kalendertag = osterdatumindex
        kalendermonat = Osterdatumstabelle

    End Sub


    Sub Zurückblättern()
        ' Each step changes only the day number and lets Wochentagbestimmung work out the
        ' resulting date from it.
        kalendertag = kalendertag - 1
        Wochentagbestimmung()
    End Sub

    Sub Vorblättern()
        kalendertag = kalendertag + 1
        Wochentagbestimmung()
        ' When the recomputed datum text contains "32.1.", one more step is taken, so that text is
        ' never left showing after a forward step.
        If InStr(datum, "32.1.") <> 0 Then
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        End If


    End Sub

    Sub VierWochenVorblättern()
        ' The date text is saved first so that the first two characters from before and after the
        ' jump can be compared.
        datum1 = datum
        For Hilfszähler = 1 To 28
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        Next
        ' If the leading two characters changed over the 28 steps, one extra day is added. The
        ' "32.1." check then runs as it does in Vorblättern.
        If Left(datum1, 2) <> Left(datum, 2) Then
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        End If
        If InStr(datum, "32.1.") <> 0 Then
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        End If
    End Sub
    Sub VierWochenZurückblättern()
        ' Unlike the forward jumps, the backward jumps take exactly 28 or 7 steps, with no extra
        ' step and no "32.1." check.
        For Hilfszähler = 1 To 28
            kalendertag = kalendertag - 1
            Wochentagbestimmung()
        Next

    End Sub

    Sub SiebenTageVorblättern()
        datum1 = datum
        For Hilfszähler = 1 To 7
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        Next
        If Left(datum1, 2) <> Left(datum, 2) Then
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        End If
        If InStr(datum, "32.1.") <> 0 Then
            kalendertag = kalendertag + 1
            Wochentagbestimmung()
        End If

    End Sub
    Sub SiebenTageZurückblättern()
        For Hilfszähler = 1 To 7
            kalendertag = kalendertag - 1
            Wochentagbestimmung()
        Next

    End Sub

    Sub textfeldaltLöschen()
        Dim i As Integer
        Dim j As Integer

        ' Both bounds are inclusive, so indices 0 through spaltenmax and 0 through zeilenmax are
        ' filled. DateiLaden redraws a cell only when its decoded text differs from textfeldalt,
        ' so this marker makes every cell whose text is not exactly "Leer" redraw on the next
        ' load.
        For i = 0 To spaltenmax
            For j = 0 To zeilenmax
                textfeldalt(i, j) = "Leer"
            Next
        Next
    End Sub

    ''' <summary>
    ''' Downloads the server settings file for the current transfer type, decodes its seven lines
    ''' into the SFTP or FTP settings, and shows them on Form15. If the server cannot be reached,
    ''' the user may enter the master password and configure the server; otherwise the program ends.
    ''' </summary>
    Sub LadeDalveTraKonfiguration()

        servertext = ""
        servertext1 = ""
        servertext2 = ""
        servertext3 = ""
        servertext4 = ""
        servertext5 = ""
        servertext6 = ""
        servertext7 = ""
        ' This default stays in place unless a complete settings file is decoded below.
        latenzintervall = "1000"
        Dim cpawebtrm As String
        ' The settings file sits under the web path of whichever transfer type is active, so the
        ' SFTP and FTP settings are read from different locations.
        If transfertyp = "SFTP" Then
            cpawebtrm = SFTPdomainadresseroot + "/" + SFTPwebpfad + "/" + "caldalix-web-00.trm"
        Else
            cpawebtrm = FTPdomainadresseroot + "/" + FTPwebpfad + "/" + "caldalix-web-00.trm"
        End If
        DownloadStringForumDateiZeit(cpawebtrm)

        ' The code after the download reads this flag and splits servertext, so the download call
        ' must set both.
        If keineverbindungzumserverflagge = 1 Then

            If optionenglisch = 0 Then

                Form15.GroupBox7.Text = "Latenzzeit" + Str(Form15.TrackBar1.Value) + " Millisekunden"
                Form15.GroupBox9.Text = "Latenzzeit" + Str(Form15.TrackBar2.Value) + " Millisekunden"

                MsgBox("Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Verbindung zum Server")
                Response = MsgBox("Wollen Sie den Server als Administrator konfigurieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Verbindung zum Server")
                ' End stops the whole application, not just this method.
                If Response = MsgBoxResult.No Then End
                Form16.ShowDialog()
                ' The entered password is compared with the value cpamasterpasswort holds at this
                ' point; a mismatch ends the program.
                If Form16.TextBox1.Text <> cpamasterpasswort Then
                    MsgBox("Das CALDALIX-Web-Masterpasswort war falsch.", MsgBoxStyle.Critical, "Verbindung zum Server")
                    End
                End If
                cpamasterfreischaltung = 1
                Form15.ShowDialog()

            Else


                Form15.GroupBox7.Text = "Latency" + Str(Form15.TrackBar1.Value) + " milliseconds"
                Form15.GroupBox9.Text = "Latency" + Str(Form15.TrackBar2.Value) + " milliseconds"

                MsgBox("Please make sure you are connected to the internet.", MsgBoxStyle.Critical, "Server Connection")
                Response = MsgBox("Do you want to configure the server as an Administrator?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Server Connection")
                If Response = MsgBoxResult.No Then End
                Form16.ShowDialog()
                If Form16.TextBox1.Text <> cpamasterpasswort Then
                    MsgBox("The CALDALIX-master-password is incorrect.", MsgBoxStyle.Critical, "Server Connection")
                    End
                End If
                cpamasterfreischaltung = 1
                Form15.ShowDialog()

            End If

            Latenzzeit()

            ' After Form15 closes, Latenzzeit is called twice before one more download. If that
            ' download also fails, the program ends.
            Latenzzeit()
            DownloadStringForumDateiZeit(cpawebtrm)


            If keineverbindungzumserverflagge = 1 Then
                If optionenglisch = 0 Then
                    MsgBox("Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Verbindung zum Server")
                    End
                Else
                    MsgBox("Please make sure you are connected to the internet.", MsgBoxStyle.Critical, "Server Connection")
                    End
                End If
            End If


        End If


        Dim Z
        ' The text is split at CRLF. Example: for "ab" CRLF "cd", Z is 3, the left part is "ab",
        ' and Len - Z - 1 = 2 leaves "cd", dropping both line-break characters.
        Z = InStr(servertext, Chr(13) + Chr(10))
        If Z <> 0 Then
            servertext1 = Microsoft.VisualBasic.Left(servertext, Z - 1)
            servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
            Z = InStr(servertext, Chr(13) + Chr(10))

            If Z <> 0 Then
                servertext2 = Microsoft.VisualBasic.Left(servertext, Z - 1)
                servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
                Z = InStr(servertext, Chr(13) + Chr(10))

                If Z <> 0 Then
                    servertext3 = Microsoft.VisualBasic.Left(servertext, Z - 1)
                    servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
                    Z = InStr(servertext, Chr(13) + Chr(10))

                    If Z <> 0 Then
                        servertext4 = Microsoft.VisualBasic.Left(servertext, Z - 1)
                        servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
                        Z = InStr(servertext, Chr(13) + Chr(10))

                        If Z <> 0 Then
                            servertext5 = Microsoft.VisualBasic.Left(servertext, Z - 1)
                            servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
                            Z = InStr(servertext, Chr(13) + Chr(10))

                            ' Decoding happens only when at least six line breaks are found.
                            ' servertext7 takes the rest of the text, including any further
                            ' breaks. With fewer lines, the servertextunkodiert values are not
                            ' reset here and keep whatever they held before.
                            If Z <> 0 Then
                                servertext6 = Microsoft.VisualBasic.Left(servertext, Z - 1)
                                servertext7 = Microsoft.VisualBasic.Right(servertext, Len(servertext) - Z - 1)
                                ' MailFelderDekodieren reads akodiert and writes aunkodiert, so
                                ' each result must be copied out before the next field is
                                ' assigned.
                                akodiert = servertext1
                                MailFelderDekodieren()
                                servertextunkodiert1 = aunkodiert ' servertextunkodiert1 ist SFTPPassword oder FTPPassword
                                akodiert = servertext2
                                MailFelderDekodieren()
                                servertextunkodiert2 = aunkodiert ' servertextunkodiert2 ist SFTPSshHostKeyFingerprint
                                akodiert = servertext3
                                MailFelderDekodieren()
                                servertextunkodiert3 = aunkodiert ' servertextunkodiert3 ist cpamasterpasswort
                                akodiert = servertext4
                                MailFelderDekodieren()
                                servertextunkodiert4 = aunkodiert ' servertextunkodiert4 ist latenzintervall
                                akodiert = servertext5
                                MailFelderDekodieren()
                                servertextunkodiert5 = aunkodiert ' servertextunkodiert5 ist optionzugriffipabhängig
                                akodiert = servertext6
                                MailFelderDekodieren()
                                servertextunkodiert6 = aunkodiert ' servertextunkodiert6 ist mindestversionnummer
                                akodiert = servertext7
                                MailFelderDekodieren()
                                servertextunkodiert7 = aunkodiert ' servertextunkodiert7 ist lizenznehmer

                            End If

                        End If

                    End If

                End If

            End If

        End If

        ' The SFTP branch also takes the host key fingerprint. The FTP branch skips the second
        ' line and fills a separate set of Form15 controls.
        If transfertyp = "SFTP" Then
            SFTPPassword = servertextunkodiert1
            SFTPSshHostKeyFingerprint = servertextunkodiert2
            cpamasterpasswort = servertextunkodiert3
            latenzintervall = servertextunkodiert4
            optionzugriffipabhängig = servertextunkodiert5
            mindestversionnummer = servertextunkodiert6
            lizenznehmer = servertextunkodiert7

            Form15.TextBox1.Text = SFTPPassword
            Form15.TextBox2.Text = SFTPSshHostKeyFingerprint
            Form15.TextBox3.Text = cpamasterpasswort
            Form15.TextBox5.Text = lizenznehmer
            ' From here on, any error skips its statement and the method continues. For example, a
            ' latency outside the track bar's range leaves the bar unchanged, and the caption then
            ' shows the bar's actual value.
            On Error Resume Next
            Form15.TrackBar1.Value = Val(latenzintervall)
            If optionenglisch = 0 Then
                Form15.GroupBox7.Text = "Latenzzeit" + Str(Form15.TrackBar1.Value) + " Millisekunden"
            Else
                Form15.GroupBox7.Text = "Latency" + Str(Form15.TrackBar1.Value) + " milliseconds"
            End If
            ' Only the exact text "0" clears the check box; any other value, including an empty
            ' one, checks it.
            If optionzugriffipabhängig = "0" Then
                Form15.CheckBox1.Checked = False
            Else
                Form15.CheckBox1.Checked = True
            End If
        Else
            FTPPassword = servertextunkodiert1
            cpamasterpasswort = servertextunkodiert3
            latenzintervall = servertextunkodiert4
            optionzugriffipabhängig = servertextunkodiert5
            mindestversionnummer = servertextunkodiert6
            lizenznehmer = servertextunkodiert7

            Form15.TextBox6.Text = FTPPassword
            Form15.TextBox4.Text = cpamasterpasswort
            Form15.TextBox7.Text = lizenznehmer
            On Error Resume Next
            Form15.TrackBar2.Value = Val(latenzintervall)
            If optionenglisch = 0 Then
                Form15.GroupBox9.Text = "Latenzzeit" + Str(Form15.TrackBar2.Value) + " Millisekunden"
            Else
                Form15.GroupBox9.Text = "Latency" + Str(Form15.TrackBar2.Value) + " milliseconds"
            End If
            If optionzugriffipabhängig = "0" Then
                Form15.CheckBox2.Checked = False
            Else
                Form15.CheckBox2.Checked = True
            End If
        End If

        If optionenglisch = 0 Then
            ' The Windows user name and the licensee from the settings file are shown on two
            ' lines. Refresh repaints the label at once.
            Form10.Label2.Text = "Willkommen " + System.Environment.UserName + vbCrLf + lizenznehmer
        Else
            Form10.Label2.Text = "Welcome " + System.Environment.UserName + vbCrLf + lizenznehmer
        End If
        Form10.Refresh()

    End Sub

End Module
