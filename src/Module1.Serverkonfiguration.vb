Partial Module Module1

    ''' <summary>
    ''' Each download method sets this to 0 before it starts and to 1 when the download raises an
    ''' error, so callers must read it right after the call. PrüfeDalveTraKonfiguration reads it
    ''' this way after each configuration download.
    ''' </summary>
    Public keineverbindungzumserverflagge As Object
    ''' <summary>
    ''' Set to 1 in PrüfeDalveTraKonfiguration once the Form16 entry matches cpamasterpasswort, just
    ''' before Form15 is opened.
    ''' </summary>
    Public cpamasterfreischaltung As Object
    ''' <summary>
    ''' Once DownloadString's error path has shown Form27, this is set to 1 so that path does not
    ''' show Form27 again.
    ''' </summary>
    Public Form27schongezeigtflagge As Object
    ''' <summary>
    ''' When 1, DownloadString's error path also opens Form15, but only for error numbers 404 or 5.
    ''' </summary>
    Public zeigeauchForm15flagge As Object

    Public Sub PrüfeDalveTraKonfiguration()

        ' The raw download and all seven split fields are cleared, so text from an earlier call
        ' cannot leak into this parse.
        servertext = ""
        servertext1 = ""
        servertext2 = ""
        servertext3 = ""
        servertext4 = ""
        servertext5 = ""
        servertext6 = ""
        servertext7 = ""

        ' Default latency used when no configuration can be loaded; a loaded field 4 replaces it
        ' at the assignments further down.
        latenzintervall = "1000"

        'Die Konfiguration des servers testen
        Dim downstring As String
        ' The configuration file is read over HTTP from the web root and path of the active
        ' transfer type. Only the credentials differ between SFTP and FTP.
        If transfertyp = "SFTP" Then
            downstring = SFTPdomainadresseroot & "/" & SFTPwebpfad & "/caldalix-web-00.trm"
        Else
            downstring = FTPdomainadresseroot & "/" & FTPwebpfad & "/caldalix-web-00.trm"
        End If

        ' On failure, servertext stays "" and keineverbindungzumserverflagge becomes 1, which
        ' starts the administrator recovery path below.
        DownloadStringForumDateiZeit(downstring)
        If keineverbindungzumserverflagge = 1 Then
            If optionenglisch = 0 Then
                ' Str puts a leading space before a positive number, so a slider value of 1000
                ' gives "Latenzzeit 1000 Millisekunden".
                Form15.GroupBox7.Text = "Latenzzeit" & Str(Form15.TrackBar1.Value) & " Millisekunden"
                Form15.GroupBox9.Text = "Latenzzeit" & Str(Form15.TrackBar2.Value) & " Millisekunden"
                MsgBox("Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Verbindung zum Server")
                ' Answering No closes Form4 and ends the process; only a user who says Yes and
                ' then knows the master password can go on.
                Response = MsgBox("Wollen Sie den Server als Administrator konfigurieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Verbindung zum Server")
                If Response = MsgBoxResult.No Then
                    Form4.Close()
                    End
                End If
                Form16.ShowDialog()
                ' The entry is compared with whatever cpamasterpasswort holds before any
                ' configuration has been loaded in this call.
                If Form16.TextBox1.Text <> cpamasterpasswort Then
                    MsgBox("Das CALDALIX-Web-Masterpasswort war falsch.", MsgBoxStyle.Critical, "Verbindung zum Server")
                    Form4.Close()
                    End
                End If
                cpamasterfreischaltung = 1
                ' Form15 is modal, so Latenzzeit and the retry download run only after the
                ' administrator closes it.
                Form15.ShowDialog()
                Latenzzeit()
                Latenzzeit()
                ' If this second attempt also fails, the program ends; otherwise parsing continues
                ' with the new servertext.
                DownloadStringForumDateiZeit(downstring)
                If keineverbindungzumserverflagge = 1 Then
                    MsgBox("Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Verbindung zum Server")
                    Form4.Close()
                    End
                End If


            Else
                ' English copy of the German recovery path above, with the same order of dialogs,
                ' checks and exits.
                Form15.GroupBox7.Text = "Latency" & Str(Form15.TrackBar1.Value) & " milliseconds"
                Form15.GroupBox9.Text = "Latency" & Str(Form15.TrackBar2.Value) & " milliseconds"
                MsgBox("Please make sure you are connected to the internet.", MsgBoxStyle.Critical, "Server Connection")
                Response = MsgBox("Do you want to configure the server as an Administrator?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Server Connection")
                If Response = MsgBoxResult.No Then
                    Form4.Close()
                    End
                End If
                Form16.ShowDialog()
                If Form16.TextBox1.Text <> cpamasterpasswort Then
                    MsgBox("The CALDALIX-master-password is incorrect.", MsgBoxStyle.Critical, "Server Connection")
                    Form4.Close()
                    End
                End If
                cpamasterfreischaltung = 1
                Form15.ShowDialog()
                Latenzzeit()
                Latenzzeit()
                DownloadStringForumDateiZeit(downstring)
                If keineverbindungzumserverflagge = 1 Then
                    MsgBox("Please make sure you are connected to the internet.", MsgBoxStyle.Critical, "Server Connection")
                    Form4.Close()
                    End
                End If

            End If

        End If

        ' The download is split at CRLF into seven fields. Each cut skips the two break
        ' characters: for "ab" & vbNewLine & "cd", i is 3, field 1 becomes "ab", and Right keeps 6
        ' - 4 = 2 chars, "cd".
        Dim i As Object
        i = InStr(servertext, vbNewLine)
        If i <> 0 Then
            servertext1 = Microsoft.VisualBasic.Left(servertext, i - 1)
            servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))
            i = InStr(servertext, vbNewLine)
            If i <> 0 Then
                servertext2 = Microsoft.VisualBasic.Left(servertext, i - 1)
                servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))
                i = InStr(servertext, vbNewLine)
                If i <> 0 Then
                    servertext3 = Microsoft.VisualBasic.Left(servertext, i - 1)
                    servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))
                    i = InStr(servertext, vbNewLine)
                    If i <> 0 Then
                        servertext4 = Microsoft.VisualBasic.Left(servertext, i - 1)
                        servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))
                        i = InStr(servertext, vbNewLine)
                        If i <> 0 Then
                            servertext5 = Microsoft.VisualBasic.Left(servertext, i - 1)
                            servertext = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))
                            i = InStr(servertext, vbNewLine)
                            If i <> 0 Then
                                servertext6 = Microsoft.VisualBasic.Left(servertext, i - 1)
                                ' The seventh field takes everything after the sixth break,
                                ' including any trailing line break the file ends with.
                                servertext7 = Microsoft.VisualBasic.Right(servertext, Len(servertext) - (i + 1))


                                ' Decoding goes through the shared akodiert/aunkodiert pair: set
                                ' akodiert, call MailFelderDekodieren, then read aunkodiert. Each
                                ' result must be copied out before the next field overwrites it.
                                ' These assignments run only when all six breaks were found;
                                ' otherwise the servertextunkodiert values keep their previous
                                ' contents.
                                akodiert = servertext1
                                MailFelderDekodieren()
                                servertextunkodiert1 = aunkodiert

                                akodiert = servertext2
                                MailFelderDekodieren()
                                servertextunkodiert2 = aunkodiert

                                akodiert = servertext3
                                MailFelderDekodieren()
                                servertextunkodiert3 = aunkodiert

                                akodiert = servertext4
                                MailFelderDekodieren()
                                servertextunkodiert4 = aunkodiert

                                akodiert = servertext5
                                MailFelderDekodieren()
                                servertextunkodiert5 = aunkodiert

                                akodiert = servertext6
                                MailFelderDekodieren()
                                servertextunkodiert6 = aunkodiert

                                akodiert = servertext7
                                MailFelderDekodieren()
                                servertextunkodiert7 = aunkodiert
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' The field order must match the order written by SFTPKonfigurationSpeichern and
        ' FTPKonfigurationSpeichern. Slot 2 carries the host key fingerprint only for SFTP.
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
            ' Val of an empty or non-numeric field gives 0. A value the TrackBar rejects raises an
            ' error that is skipped, which leaves the slider where it was. Resume Next stays
            ' active for the rest of this method.
            On Error Resume Next
            Form15.TrackBar1.Value = Val(latenzintervall)


            If optionenglisch = 0 Then
                Form15.GroupBox7.Text = "Latenzzeit" & Str(Form15.TrackBar1.Value) & " Millisekunden"
            Else
                Form15.GroupBox7.Text = "Latency" & Str(Form15.TrackBar1.Value) & " milliseconds"
            End If

            ' Only the exact text "0" unchecks the box; any other value, including "", checks it.
            If optionzugriffipabhängig = "0" Then
                Form15.CheckBox1.Checked = False
            Else
                Form15.CheckBox1.Checked = True
            End If

        Else

            ' FTP skips decoded field 2, which FTPKonfigurationSpeichern fills with an empty
            ' string to keep the seven-line layout.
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
                Form15.GroupBox9.Text = "Latenzzeit" & Str(Form15.TrackBar2.Value) & " Millisekunden"
            Else
                Form15.GroupBox9.Text = "Latency" & Str(Form15.TrackBar2.Value) & " milliseconds"
            End If

            If optionzugriffipabhängig = "0" Then
                Form15.CheckBox2.Checked = False
            Else
                Form15.CheckBox2.Checked = True
            End If


        End If

    End Sub
    ''' <summary>
    ''' Unlike the other download methods, any failure here ends the program after the optional
    ''' dialogs have been shown.
    ''' </summary>
    Public Sub DownloadString(address As String)
        keineverbindungzumserverflagge = 0
        servertext = ""
        On Error GoTo Form27Label
        ' The WebClient is given the directory user and password of the active transfer type, and
        ' the response body lands in servertext.
        With New System.Net.WebClient
            If transfertyp = "SFTP" Then
                .Credentials = New System.Net.NetworkCredential(SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
            Else
                .Credentials = New System.Net.NetworkCredential(FTPverzeichnisbenutzer, FTPverzeichnispasswort)
            End If
            servertext = .DownloadString(address)
        End With
        Return
Form27Label:
        keineverbindungzumserverflagge = 1
        Dim locerrnr As Integer
        locerrnr = Err.Number
        ' Form27 is shown only for error numbers 401, 5 or 13, only the first time, and not while
        ' it is already visible.
        If (locerrnr = 401 Or locerrnr = 5 Or locerrnr = 13) And Form27schongezeigtflagge <> 1 Then
            If Form27.Visible = False Then
                Form27.ShowDialog()
            End If
            Form27schongezeigtflagge = 1
        End If

        If zeigeauchForm15flagge = 1 Then
            If locerrnr = 404 Or locerrnr = 5 Then
                If Form15.Visible = False Then
                    Form15.ShowDialog()
                End If
            End If
        End If

        ' Form1 is closed and the process ends on every failure path, whatever the error number.
        Form1.Close()
        End
    End Sub

    ''' <summary>
    ''' Same download as DownloadStringForumDateiZeit: on failure servertext stays "" and only the
    ''' flag reports the error.
    ''' </summary>
    Public Sub DownloadStringForumInfos(address As String)
        keineverbindungzumserverflagge = 0
        servertext = ""
        On Error GoTo Fehler
        With New System.Net.WebClient
            If transfertyp = "SFTP" Then
                .Credentials = New System.Net.NetworkCredential(SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
            Else
                .Credentials = New System.Net.NetworkCredential(FTPverzeichnisbenutzer, FTPverzeichnispasswort)
            End If
            servertext = .DownloadString(address)
        End With
        Return
Fehler:
        keineverbindungzumserverflagge = 1
    End Sub

    Public Sub DownloadStringIPAdressen(address As String)
        keineverbindungzumserverflagge = 0
        servertext = ""
        On Error GoTo Fehler
        With New System.Net.WebClient
            If transfertyp = "SFTP" Then
                .Credentials = New System.Net.NetworkCredential(SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
            Else
                .Credentials = New System.Net.NetworkCredential(FTPverzeichnisbenutzer, FTPverzeichnispasswort)
            End If
            servertext = .DownloadString(address)
        End With
        Return
Fehler:
        keineverbindungzumserverflagge = 1
    End Sub


    ''' <summary>
    ''' Used by PrüfeDalveTraKonfiguration for both the first attempt and the retry, because a
    ''' failure here returns instead of ending the program.
    ''' </summary>
    Public Sub DownloadStringForumDateiZeit(address As String)
        keineverbindungzumserverflagge = 0
        servertext = ""
        On Error GoTo Fehler
        With New System.Net.WebClient
            If transfertyp = "SFTP" Then
                .Credentials = New System.Net.NetworkCredential(SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
            Else
                .Credentials = New System.Net.NetworkCredential(FTPverzeichnisbenutzer, FTPverzeichnispasswort)
            End If
            servertext = .DownloadString(address)
        End With
        Return
Fehler:
        keineverbindungzumserverflagge = 1
    End Sub
    ''' <summary>
    ''' Each value is encoded through the shared aunkodiert/akodiert pair in the same field order
    ''' that PrüfeDalveTraKonfiguration parses: password, fingerprint, master password, latency, IP
    ''' option, minimum version, licensee.
    ''' </summary>
    Public Sub SFTPKonfigurationSpeichern()
        'Die Konfiguration des Servers speichern
        'Passwort
        aunkodiert = SFTPPassword
        MailFelderKodieren()
        servertext1 = akodiert
        'SFTPSshHostKeyFingerprint
        aunkodiert = SFTPSshHostKeyFingerprint
        MailFelderKodieren()
        servertext2 = akodiert
        'cpamasterpasswort
        aunkodiert = cpamasterpasswort
        MailFelderKodieren()
        servertext3 = akodiert
        '"latenzintervall
        aunkodiert = latenzintervall
        MailFelderKodieren()
        servertext4 = akodiert
        'optionzugriffipabhängig
        aunkodiert = optionzugriffipabhängig
        MailFelderKodieren()
        servertext5 = akodiert
        'mindestversionnummer
        aunkodiert = mindestversionnummer
        MailFelderKodieren()
        servertext6 = akodiert
        'lizenznehmer
        aunkodiert = lizenznehmer
        MailFelderKodieren()
        servertext7 = akodiert

        ' An error that reaches this method while writing or during the upload call jumps to the
        ' handler, which closes file 1 and deletes the local copy.
        On Error GoTo NichtlokaleKonfigurationSpeichern


        ' Output mode replaces any existing local file. Print adds no line end, so vbNewLine is
        ' written after each field, including the last.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output)
        Print(1, servertext1)
        Print(1, vbNewLine)
        Print(1, servertext2)
        Print(1, vbNewLine)
        Print(1, servertext3)
        Print(1, vbNewLine)
        Print(1, servertext4)
        Print(1, vbNewLine)
        Print(1, servertext5)
        Print(1, vbNewLine)
        Print(1, servertext6)
        Print(1, vbNewLine)
        Print(1, servertext7)
        Print(1, vbNewLine)
        FileClose(1)


        ' The local file exists only between writing and upload; it is deleted straight after the
        ' upload call.
        DateiHochladenSFTP()
        DateiSofortLöschen()
        Exit Sub
NichtlokaleKonfigurationSpeichern:
        FileClose(1)
        DateiSofortLöschen()
        If optionenglisch = 0 Then
            Response = MsgBox("Die Serverkonfiguration konnte nicht gespeichert werden.", MsgBoxStyle.Critical, "FehlerLokaleServerKonfigurationSpeichern")
        Else
            Response = MsgBox("The configuration of the server could not be saved.", MsgBoxStyle.Critical, "Error")
        End If
    End Sub
    Public Sub FTPKonfigurationSpeichern()
        'Die Konfiguration des Servers speichern
        'Passwort
        aunkodiert = FTPPassword
        MailFelderKodieren()
        servertext1 = akodiert
        'SFTPSshHostKeyFingerprint
        aunkodiert = ""
        MailFelderKodieren()
        servertext2 = akodiert
        'cpamasterpasswort
        aunkodiert = cpamasterpasswort
        MailFelderKodieren()
        servertext3 = akodiert
        '"latenzintervall
        aunkodiert = latenzintervall
        MailFelderKodieren()
        servertext4 = akodiert
        'optionzugriffipabhängig
        aunkodiert = optionzugriffipabhängig
        MailFelderKodieren()
        servertext5 = akodiert
        'mindestversionnummer
        aunkodiert = mindestversionnummer
        MailFelderKodieren()
        servertext6 = akodiert
        'lizenznehmer
        aunkodiert = lizenznehmer
        MailFelderKodieren()
        servertext7 = akodiert

        On Error GoTo NichtlokaleKonfigurationSpeichern


        ' Writes the same seven-line layout as SFTPKonfigurationSpeichern, then uploads it by FTP
        ' instead of SFTP.
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output)
        Print(1, servertext1)
        Print(1, vbNewLine)
        Print(1, servertext2)
        Print(1, vbNewLine)
        Print(1, servertext3)
        Print(1, vbNewLine)
        Print(1, servertext4)
        Print(1, vbNewLine)
        Print(1, servertext5)
        Print(1, vbNewLine)
        Print(1, servertext6)
        Print(1, vbNewLine)
        Print(1, servertext7)
        Print(1, vbNewLine)
        FileClose(1)


        DateiHochladenFTP()
        DateiSofortLöschen()
        Exit Sub
NichtlokaleKonfigurationSpeichern:
        FileClose(1)
        DateiSofortLöschen()
        If optionenglisch = 0 Then
            Response = MsgBox("Die Serverkonfiguration konnte nicht gespeichert werden.", MsgBoxStyle.Critical, "FehlerLokaleServerKonfigurationSpeichern")
        Else
            Response = MsgBox("The configuration of the server could not be saved.", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

End Module
