' Adds the text typed in Form1.RichTextBox1 as a new entry on top of the cell at zelleX, zelleY in
' the shared textfeld array, then checks that the entry survived. It refuses text that contains
' the separator characters, optionally reloads, and prepends a header of icon code, user name, IP
' and time. It then fills the grid locally or uploads by SFTP or FTP, waits, reloads and parses
' the newest entry of the cell again. The entry counts as accepted only if that parsed text equals
' the typed text.
Partial Module Module1

#Region "Global Variables"
    'Globale Variable

    Public zelleX, zelleY, zeilenmax As Object 'Position der aktuellen Zelle
    Public dateiladenblockflagge As Object 'Flagge wird gesetzt wenn Datei hochgeladen werden soll
    Public keinedateiflagge As Object
    Public forumneuflagge As Object
    Public meineaktuellezelleX, meineaktuellezelleY As Object
    Public optionenglisch As Object

#End Region

    Sub Eintragen()

        ' '¤' separates the header fields of an entry, so text containing it would be split
        ' wrongly when the cell is parsed at the end. These checks exit before any state changes.
        If InStr(Form1.RichTextBox1.Text, "¤") Then
            If optionenglisch = 0 Then
                MsgBox("Entfernen Sie das Zeichen '¤' aus Ihrem Text.", MsgBoxStyle.Exclamation, "Steuerzeichen")
            Else
                MsgBox("Please remove the character '¤' from your text.", MsgBoxStyle.Exclamation, "Control Character")
            End If
            Exit Sub
        End If
        ' The same check applies to the character with code 143 and, below, to code 144.
        If InStr(Form1.RichTextBox1.Text, Chr(143)) Then
            If optionenglisch = 0 Then
                MsgBox("Entfernen Sie das Zeichen '" & Chr(143) & "' aus Ihrem Text.", MsgBoxStyle.Exclamation, "Steuerzeichen")
            Else
                MsgBox("Please remove the character '" & Chr(143) & "' from your text.", MsgBoxStyle.Exclamation, "Control Character")
            End If
            Exit Sub
        End If
        If InStr(Form1.RichTextBox1.Text, Chr(144)) Then
            If optionenglisch = 0 Then
                MsgBox("Entfernen Sie das Zeichen '" & Chr(144) & "' aus Ihrem Text.", MsgBoxStyle.Exclamation, "Steuerzeichen")
            Else
                MsgBox("Please remove the character '" & Chr(144) & "' from your text.", MsgBoxStyle.Exclamation, "Control Character")
            End If
            Exit Sub
        End If

        ' The flag is raised before the first LadeProzess and lowered at both later exits, so the
        ' whole read-write-read sequence runs under it.
        dateiladenblockflagge = 1


        forumneuflagge = 0


        ' With CheckBox1 checked the current state is reloaded first, so the new entry is stacked
        ' on the latest content.
        If Form1.CheckBox1.Checked Then

            LadeProzess()
        End If

        ' If the load found no file, the entry is dropped, forumneuflagge stays at 1 and the load
        ' block is released.
        If keinedateiflagge = 1 Then

            forumneuflagge = 1
            dateiladenblockflagge = 0
            Exit Sub

        End If

        If keinedateiflagge = 1 Then
            forumneuflagge = 1
        End If
        Dim eintragtext As String = ""
        If zeigebildeintragen = "" Then

            zeigebildeintragen = "0"

        End If

        ' Because these values are typed as Object, an unset position compares equal to Nothing
        ' and falls back to 0, so a missing selection writes to the top-left cell.
        If zelleX = Nothing Then
            zelleX = 0
        End If

        If zelleY = Nothing Then
            zelleY = 0
        End If


        eintragtext = Form1.RichTextBox1.Text
        ' This runs after the text is captured but before textfeld is rewritten, so the cell still
        ' holds its previous content.
        RückgängigVorbereitenEintrag()

        'Beim Überschreiben Kopf beibehalten
        If benutzertyp <> "admin" Then
            'Nur nicht Admin


            If Not Len(textfeld(zelleX, zelleY)) <= 0 Then
                ' For non-admin users, a cell whose newest entry starts with B, C or D keeps that
                ' code, so overwriting does not change those icons.
                If Left(textfeld(zelleX, zelleY), 1) = "B" Or Left(textfeld(zelleX, zelleY), 1) = "C" Or Left(textfeld(zelleX, zelleY), 1) = "D" Then
                    zeigebildeintragen = Left(textfeld(zelleX, zelleY), 1)
                End If

            End If

        End If


        ' The format is code¤user (ip)¤time¤text, then a tab and the old content, so entries stack
        ' newest first. Example: code "3" and text "Hi" on an empty cell give "3¤U (I)¤T¤Hi"
        ' followed by a tab.
        textfeld(zelleX, zelleY) = zeigebildeintragen & "¤" & Environment.UserName & " (" & benutzeripadresse & ")¤" & Date.Now & "¤" & eintragtext & vbTab & textfeld(zelleX, zelleY)
        ' The grid cell is filled here only without CheckBox1. Each code "0" to "9" and "A" to "E"
        ' picks one picture box, and any other code leaves the image as it is.
        If Not Form1.CheckBox1.Checked Then

            Form1.DataGridView1.Item(zelleX, zelleY).Value = eintragtext

            If zeigebildeintragen = "0" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox1.Image
            End If
            If zeigebildeintragen = "1" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox2.Image
            End If
            If zeigebildeintragen = "2" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox3.Image
            End If
            If zeigebildeintragen = "3" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox4.Image
            End If
            If zeigebildeintragen = "4" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox5.Image
            End If
            If zeigebildeintragen = "5" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox6.Image
            End If
            If zeigebildeintragen = "6" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox7.Image
            End If
            If zeigebildeintragen = "7" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox8.Image
            End If
            If zeigebildeintragen = "8" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox9.Image
            End If
            If zeigebildeintragen = "9" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox10.Image
            End If
            If zeigebildeintragen = "A" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox11.Image
            End If
            If zeigebildeintragen = "B" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox12.Image
            End If
            If zeigebildeintragen = "C" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox37.Image
            End If
            If zeigebildeintragen = "D" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox42.Image
            End If
            If zeigebildeintragen = "E" Then
                Form1.DataGridView1.Rows(zelleY).Cells.Item(zelleX).Image = Form1.PictureBox43.Image
            End If
            Form1.DataGridView1.Refresh()
        End If

        meinaktuellereintrag = textfeld(zelleX, zelleY)
        meineaktuellezelleX = zelleX
        meineaktuellezelleY = zelleY

        'Datei speichern
        DateiSpeichern()

        'Erster Versuch
        If Form1.CheckBox1.Checked = True Then

            Form1.Cursor = Cursors.WaitCursor

            ' Only "SFTP" and "FTP" upload. Any other transfertyp uploads nothing but still goes
            ' through the wait and reload.
            If transfertyp = "SFTP" Then
                DateiHochladenSFTP()
            End If
            If transfertyp = "FTP" Then
                DateiHochladenFTP()
            End If

            Form1.Cursor = Cursors.Default
        End If

        'Warten
        If Form1.CheckBox1.Checked = True Then

            Latenzzeit()

        End If

        'Trotz eingetragenem Modus prüfen ob jemand anderes eingetragen hat während Eigeneintragung
        If Form1.CheckBox1.Checked = True Then
            ' This reload after the wait makes textfeld reflect the stored state that the check
            ' below compares against.
            LadeProzess()
        End If

        'Prüfen ob andere eingetragen hat während Eigeneintragung
        If zelleX = 12 And zelleY = zeilenmax - 1 And transfertyp = "FTP" Then
            Latenzzeit()
            LadeProzess()


        End If

        Dim gesamttext As String
        Dim positionklammeroben As Object
        Dim positionnutzer As Object
        Dim positionzeit As Object
        Dim positiontab As Object

        ' Only the newest entry is parsed. For "3¤U (I)¤T¤Hi", a tab and older text, the icon "3"
        ' is read and two characters are dropped. Then user "U (I)", time "T" and text "Hi" are
        ' cut at each next separator or the tab.
        gesamttext = textfeld(zelleX, zelleY)

        positionklammeroben = InStr(gesamttext, "¤")
        ' With no separator the cell has no header, so the text counts as empty and only an empty
        ' typed text would match.
        If positionklammeroben <> 0 Then
            zeigebild = Left(gesamttext, 1)
            gesamttext = Right(gesamttext, Len(gesamttext) - 2)
        Else
            zeigebild = "0"
            zeigetext = ""
            GoTo doppeltnicht
        End If

        positionnutzer = InStr(gesamttext, "¤")
        If positionnutzer <> 0 Then
            zeigebenutzer = Left(gesamttext, positionnutzer - 1)
            gesamttext = Right(gesamttext, Len(gesamttext) - positionnutzer)
        End If

        positionzeit = InStr(gesamttext, "¤")
        If positionzeit <> 0 Then
            zeigeeintragzeit = Left(gesamttext, positionzeit - 1)
            gesamttext = Right(gesamttext, Len(gesamttext) - positionzeit)
        End If

        positiontab = InStr(gesamttext, vbTab)
        If positiontab <> 0 Then
            zeigetext = Left(gesamttext, positiontab - 1)
        Else
            zeigetext = gesamttext
        End If
doppeltnicht:
        ' A differing text means the typed entry is not the newest after the reload.
        ' forumneuflagge chooses between the initialisation message and the red rejection marking,
        ' and the white colours on a match clear an earlier red marking.
        If zeigetext <> eintragtext Then

            If forumneuflagge = 1 Then
                If optionenglisch = 0 Then
                    MsgBox("Problem bei der Initialisierung des Forums.", MsgBoxStyle.Critical, "Eintragen")
                Else
                    MsgBox("There is an issue while initializing the forum.", MsgBoxStyle.Critical, "Enter")

                End If
            Else


                Form1.RichTextBox1.BackColor = Color.OrangeRed
                Form1.DataGridView2.BackgroundColor = Color.OrangeRed
                If optionenglisch = 0 Then
                    MsgBox("Der Eintrag wurde nicht angenommen.", MsgBoxStyle.Critical, "FehlerEintragen")
                Else
                    MsgBox("The entry has been rejected.", MsgBoxStyle.Critical, "Error")

                End If
            End If
        Else
            Form1.RichTextBox1.BackColor = Color.White
            Form1.DataGridView2.BackgroundColor = Color.White
        End If

        'ftp lesesperre aufheben
        dateiladenblockflagge = 0

    End Sub

End Module
