' Reads and writes several small files in the program folder and fetches a few text files from the
' server. Every file access uses file number 1, and the closing FileClose() call with no arguments
' closes every open file. Values pass to and from MailFelderKodieren and MailFelderDekodieren
' through the shared variables aunkodiert (plain text) and akodiert (encoded text), so each call
' must come right after the matching variable is set. The remaining routines check that required
' DLL and EXE files are present, and enable or disable Form1 labels by user type and by the
' current cell's first letter.
Partial Module Module1

    Public Sub CloudDateiZeitSpeichern()
        ' Any failure jumps to info, which only closes the file, so the caller learns nothing
        ' about it.
        On Error GoTo info
        FileOpen(1, heimpfad + "\caldalix-web-ct.trm", OpenMode.Output)
        Print(1, "CALDALIX-WebFile")
        Print(1, vbCrLf)
        ' Date.Now is turned into a string using the current culture. The plain value is kept in
        ' clouddateizeit, and only the encoded copy is written to the file.
        Dim zeit As String = Date.Now
        clouddateizeit = zeit
        aunkodiert = zeit
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, vbCrLf)
        FileClose()
        Exit Sub
info:
        FileClose()
    End Sub
    Public Sub ForumInfosDownstreamen()

        servertext = ""
        servertext1 = ""
        servertext2 = ""
        servertext3 = ""
        servertext4 = ""
        servertext5 = ""
        servertext6 = ""
        servertext7 = ""

        ' The download is expected to fill servertext. The leading resets make sure text from an
        ' earlier run cannot survive a short or failed response.
        DownloadStringForumInfos(downloadAdresse)
        If keineverbindungzumserverflagge = 1 Then Exit Sub

        Dim zähler
        ' Each step takes the text before the next CR LF and then keeps Len - zähler - 1
        ' characters from the right, which drops the line and its two-character break. Example:
        ' for "AB" & vbCrLf & "C", zähler is 3, servertext1 becomes "AB", and 5 - 3 - 1 = 1
        ' character "C" is kept.
        zähler = InStr(servertext, vbCrLf)
        If zähler <> 0 Then
            servertext1 = Left(servertext, zähler - 1)
            servertext = Right(servertext, Len(servertext) - zähler - 1)
            zähler = InStr(servertext, vbCrLf)
            If zähler <> 0 Then
                servertext2 = Left(servertext, zähler - 1)
                servertext = Right(servertext, Len(servertext) - zähler - 1)
                zähler = InStr(servertext, vbCrLf)
                If zähler <> 0 Then
                    servertext3 = Left(servertext, zähler - 1)
                    servertext = Right(servertext, Len(servertext) - zähler - 1)
                    zähler = InStr(servertext, vbCrLf)
                    If zähler <> 0 Then
                        servertext4 = Left(servertext, zähler - 1)
                        servertext = Right(servertext, Len(servertext) - zähler - 1)
                        zähler = InStr(servertext, vbCrLf)
                        If zähler <> 0 Then
                            servertext5 = Left(servertext, zähler - 1)
                            servertext = Right(servertext, Len(servertext) - zähler - 1)
                            zähler = InStr(servertext, vbCrLf)
                            If zähler <> 0 Then
                                servertext6 = Left(servertext, zähler - 1)
                                ' After the sixth break, everything that is left, including any
                                ' further lines, goes into servertext7.
                                servertext7 = Right(servertext, Len(servertext) - zähler - 1)

                                dummytext = servertext1
                                akodiert = servertext2
                                MailFelderDekodieren()
                                webdateizeit = aunkodiert

                                akodiert = servertext3
                                MailFelderDekodieren()
                                forumname = aunkodiert

                                akodiert = servertext4
                                MailFelderDekodieren()
                                forumonlineflagge = aunkodiert
                            End If
                        End If
                    End If
                End If
            End If
        End If


    End Sub
    Public Sub BeschreibbarkeitDerZellePrüfen()

        ' Admins skip this first block, so Label39 to Label63 keep whatever state they had before.
        If benutzertyp <> "admin" Then

            ' A cell whose text starts with "E" locks both the free-text and special-option labels
            ' for non-admins.
            If Len(textfeld(zelleX, zelleY)) > 0 And Left(textfeld(zelleX, zelleY), 1) = "E" Then
                Form1.Label46.Enabled = False ' Freitext
                Form1.Label47.Enabled = False
                Form1.Label48.Enabled = False
                Form1.Label49.Enabled = False
                Form1.Label50.Enabled = False
                Form1.Label51.Enabled = False
                Form1.Label52.Enabled = False
                Form1.Label53.Enabled = False
                Form1.Label54.Enabled = False
                Form1.Label55.Enabled = False
                Form1.Label56.Enabled = False
                Form1.Label39.Enabled = False ' Sonder-Option
                Form1.Label40.Enabled = False
                Form1.Label42.Enabled = False
                Form1.Label43.Enabled = False
                Form1.Label57.Enabled = False
                Form1.Label58.Enabled = False
                Form1.Label59.Enabled = False
                Form1.Label60.Enabled = False
                Form1.Label61.Enabled = False
                Form1.Label62.Enabled = False
                Form1.Label63.Enabled = False


            Else
                ' Read-only users ("lesen") get no changes here, so the labels keep their previous
                ' state. Label54 is not part of this enabling list.
                If benutzertyp <> "lesen" Then

                    Form1.Label46.Enabled = True ' Freitext
                    Form1.Label47.Enabled = True
                    Form1.Label48.Enabled = True
                    Form1.Label49.Enabled = True
                    Form1.Label50.Enabled = True
                    Form1.Label51.Enabled = True
                    Form1.Label52.Enabled = True
                    Form1.Label53.Enabled = True
                    Form1.Label55.Enabled = True
                    Form1.Label56.Enabled = True

                    Form1.Label39.Enabled = True 'leftblock
                    Form1.Label40.Enabled = True
                    Form1.Label42.Enabled = True
                    Form1.Label43.Enabled = True
                    Form1.Label57.Enabled = True

                    ' The right-hand block is enabled only when multi-line cells are set to "2".
                    ' Otherwise it stays as it was.
                    If optionzellenmehrzeilig = "2" Then

                        Form1.Label58.Enabled = True 'rightblock
                        Form1.Label59.Enabled = True
                        Form1.Label60.Enabled = True
                        Form1.Label61.Enabled = True
                        Form1.Label62.Enabled = True
                        Form1.Label63.Enabled = True
                    End If
                End If


            End If
        End If

        ' This block runs after the first one and overrides Label46 to Label56. Example: a normal
        ' user on a cell starting with "C" has these labels enabled above and disabled again here.
        ' On a cell starting with "A", they are enabled again here, this time including Label54.
        If benutzertyp <> "admin" Then
            ' And binds tighter than Or, so the length test guards only the "B" comparison. Left
            ' of an empty string returns "", so the "C", "D" and "E" tests are false for an empty
            ' cell anyway.
            If Len(textfeld(zelleX, zelleY)) > 0 And Left(textfeld(zelleX, zelleY), 1) = "B" Or Left(textfeld(zelleX, zelleY), 1) = "C" Or Left(textfeld(zelleX, zelleY), 1) = "D" Or Left(textfeld(zelleX, zelleY), 1) = "E" Then
                Form1.Label46.Enabled = False ' Sonder-Optionen
                Form1.Label47.Enabled = False
                Form1.Label48.Enabled = False
                Form1.Label49.Enabled = False
                Form1.Label50.Enabled = False
                Form1.Label51.Enabled = False
                Form1.Label52.Enabled = False
                Form1.Label53.Enabled = False
                Form1.Label54.Enabled = False
                Form1.Label55.Enabled = False
                Form1.Label56.Enabled = False

            Else
                If benutzertyp <> "lesen" Then

                    Form1.Label46.Enabled = True ' Sonder-Optionen
                    Form1.Label47.Enabled = True
                    Form1.Label48.Enabled = True
                    Form1.Label49.Enabled = True
                    Form1.Label50.Enabled = True
                    Form1.Label51.Enabled = True
                    Form1.Label52.Enabled = True
                    Form1.Label53.Enabled = True
                    Form1.Label54.Enabled = True
                    Form1.Label55.Enabled = True
                    Form1.Label56.Enabled = True
                End If
            End If
        Else
            ' This branch is reached only by admins, so the test is always true and admins always
            ' get Label46 to Label56 enabled.
            If benutzertyp <> "lesen" Then

                Form1.Label46.Enabled = True ' Sonder-Optionen
                Form1.Label47.Enabled = True
                Form1.Label48.Enabled = True
                Form1.Label49.Enabled = True
                Form1.Label50.Enabled = True
                Form1.Label51.Enabled = True
                Form1.Label52.Enabled = True
                Form1.Label53.Enabled = True
                Form1.Label54.Enabled = True
                Form1.Label55.Enabled = True
                Form1.Label56.Enabled = True
            End If
        End If

    End Sub
    Public Sub PrüfeAufWinSCPImHeimpfad()
        ' If either file is missing, a message appears in the selected language (German when
        ' optionenglisch is 0) and the bare End statement then stops the whole application at
        ' once.
        If My.Computer.FileSystem.FileExists(heimpfad & "\WinSCP.exe") = False Or My.Computer.FileSystem.FileExists(heimpfad & "\WinSCPnet.dll") = False Then

            If optionenglisch = 0 Then
                MsgBox("Diese Programm erfordert die Dateien 'WinSCP.exe' und 'WinSCPnet.dll' in Pfad " & heimpfad & ". Bitte wiederholen Sie die Installation vom Originaldatenträger.", MsgBoxStyle.Critical, "Fehlende Dateien")
            Else
                MsgBox("This application requires 'WinSCP.exe' and 'WinSCPnet.dll' in path " & heimpfad & ". Please reinstall from the original setup file.", MsgBoxStyle.Critical, "Missing Files")
            End If
            End

        End If
    End Sub
    Public Sub PrüfeAufPdfSharpImHeimpfad()
        ' Same pattern as the WinSCP check: a missing DLL shows a critical message and ends the
        ' program.
        If My.Computer.FileSystem.FileExists(heimpfad & "\PdfSharp.dll") = False Then


            If optionenglisch = 0 Then

                MsgBox("Diese Programm erfordert die Datei 'PdfSharp.dll' in Pfad " & heimpfad & ". Bitte wiederholen Sie die Installation vom Originaldatenträger.", MsgBoxStyle.Critical, "Fehlende Datei")

            Else

                MsgBox("This application requires 'PdfSharp.dll' in path " & heimpfad & ". Please reinstall from the original setup file.", MsgBoxStyle.Critical, "Missing File")

            End If

            End

        End If
    End Sub

    Public Sub PrüfeAufConfigSperre()

        ' servertext is cleared first so that a leftover value is not taken as proof that the lock
        ' file exists.
        servertext = ""
        Dim zielpfad As String
        ' Any transfertyp other than "SFTP" builds the path from the FTP settings.
        If transfertyp = "SFTP" Then
            zielpfad = SFTPdomainadresseroot & "/" & SFTPwebpfad & "/caldalix-web-lc.trm"
        Else
            zielpfad = FTPdomainadresseroot & "/" & FTPwebpfad & "/caldalix-web-lc.trm"
        End If
        DownloadStringForumDateiZeit(zielpfad)
        ' A non-empty download means the remote lock file exists, so the button that would create
        ' it is hidden.
        If servertext <> "" Then Form4.Button25.Visible = False

    End Sub
    Public Sub ConfigSperreAnlegen()
        ' forumnummer is set to -5 before VersionBestimmen runs. The local file written next is
        ' named by webdatei.
        forumnummer = -5
        VersionBestimmen()

        On Error GoTo info
        FileOpen(1, heimpfad + "\" & webdatei, OpenMode.Output)
        ' The local file holds only the line "1", which is then uploaded by the routine matching
        ' transfertyp. With any other transfertyp value, nothing is uploaded but the button is
        ' still hidden.
        Print(1, "1")
        Print(1, vbCrLf)
        FileClose()

        Form1.Cursor = Cursors.WaitCursor

        If transfertyp = "SFTP" Then DateiHochladenSFTP()
        If transfertyp = "FTP" Then DateiHochladenFTP()

        Form1.Cursor = Cursors.Default

        Form4.Button25.Visible = False

        Exit Sub
info:
        FileClose()
    End Sub
    ''' <summary>
    ''' The file layout is fixed at 64 encoded lines: three fields for each of slots 1 to 10, then
    ''' the login password, then three fields for each of slots 11 to 21. AllePassworteSpeichern
    ''' writes in exactly this order, so the two routines must be changed together. passwortspeicher
    ''' must allow indexes up to (21, 3).
    ''' </summary>
    Public Sub AllePassworteLaden()
        ' A missing file or too few lines (LineInput past the end raises an error) jumps to info.
        ' Entries read before the error keep their new values, and the rest keep their old ones.
        On Error GoTo info
        FileOpen(1, heimpfad + "\CALDALIX-Web.pwm", OpenMode.Input)
        Dim z As Integer
        For z = 1 To 10

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 1) = aunkodiert

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 2) = aunkodiert

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 3) = aunkodiert

        Next

        akodiert = LineInput(1)
        MailFelderDekodieren()
        anmeldepasswort = aunkodiert

        For z = 11 To 21

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 1) = aunkodiert

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 2) = aunkodiert

            akodiert = LineInput(1)
            MailFelderDekodieren()
            passwortspeicher(z, 3) = aunkodiert

        Next

        FileClose()
        Exit Sub
info:
        FileClose()
    End Sub
    Public Sub AllePassworteSpeichern()

        On Error GoTo info
        ' OpenMode.Output replaces the whole file. A failure partway through leaves a shortened
        ' file, which then stops AllePassworteLaden at that point.
        FileOpen(1, heimpfad + "\CALDALIX-Web.pwm", OpenMode.Output)

        Dim z As Integer
        For z = 1 To 10

            aunkodiert = passwortspeicher(z, 1)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

            aunkodiert = passwortspeicher(z, 2)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

            aunkodiert = passwortspeicher(z, 3)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

        Next

        aunkodiert = anmeldepasswort
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, vbCrLf)

        For z = 11 To 21

            aunkodiert = passwortspeicher(z, 1)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

            aunkodiert = passwortspeicher(z, 2)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

            aunkodiert = passwortspeicher(z, 3)
            MailFelderKodieren()
            Print(1, akodiert)
            Print(1, vbCrLf)

        Next

        FileClose()
        Exit Sub
info:
        FileClose()
    End Sub


End Module
