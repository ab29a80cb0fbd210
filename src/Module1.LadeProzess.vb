Option Strict Off
Option Explicit On
Partial Module Module1
    Public spaltenmax As Object
    Public Response As Object
    Public forumnichtverfügbarflagge As Object

    Sub Downloaden()
        ' Reset here, because only the header check sets it back to 1.
        forumnichtverfügbarflagge = 0
        On Error Resume Next
        ' DownloadFile without an overwrite argument fails if the target exists, so the old copy
        ' is deleted first; a missing file is ignored.
        Kill(heimpfad & "\" & webdatei)
        On Error Resume Next
        ' Download errors are ignored; if no file arrives, the header check below fails and sets
        ' the unavailable flag.
        If transfertyp = "SFTP" Then My.Computer.Network.DownloadFile(downloadAdresse, heimpfad & "\" & webdatei, SFTPverzeichnisbenutzer, SFTPverzeichnispasswort) Else My.Computer.Network.DownloadFile(downloadAdresse, heimpfad & "\" & webdatei, FTPverzeichnisbenutzer, FTPverzeichnispasswort)
        PrüfenAufZeilenZahlUndGegebenenfallsLöschen()
    End Sub

    Sub PrüfenAufZeilenZahlUndGegebenenfallsLöschen()
        Dim lese As String
        On Error GoTo fehler
        FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Input) 'Read
        lese = LineInput(1) 'eine Zeile In Feld
        FileClose()
        ' The first line must be exactly CALDALIX-WebFile, otherwise the file is deleted and the forum
        ' fields are cleared.
        If lese <> "CALDALIX-WebFile" Then
            On Error Resume Next : Kill(heimpfad & "\" & webdatei)
            webdateizeit = "" 'Blockiert laden der Datei wenn PasswortLaden unterstellt wird
            forumname = "" 'löscht Passwort wenn lesen nicht möglich ist
            forumonlineflagge = "" 'löscht Passwort wenn lesen nicht möglich ist
            forumnichtverfügbarflagge = 1
        End If
        Exit Sub
fehler:
        FileClose()
        webdateizeit = "" 'Blockiert laden der Datei wenn PasswortLaden unterstellt wird
        forumname = "" 'löscht Passwort wenn lesen nicht möglich ist
        forumonlineflagge = "" 'löscht Passwort wenn lesen nicht möglich ist
        forumnichtverfügbarflagge = 1
        On Error Resume Next : Kill(heimpfad & "\" & webdatei)
    End Sub

    Sub ForumLöschenRoutine()
        Dim s, z As Object
        ' Only a Yes answer also clears the first row and first column; the rest is always
        ' cleared.
        If Response = MsgBoxResult.Yes Then
            s = 1
            For z = 1 To zeilenmax
                textfeld(s - 1, z - 1) = ""
            Next z
            z = 1
            For s = 1 To spaltenmax
                textfeld(s - 1, z - 1) = ""
            Next s
        End If
        For s = 2 To spaltenmax
            For z = 2 To zeilenmax
                textfeld(s - 1, z - 1) = ""
            Next z
        Next s

        textfeldaltLöschen()

        DateiSpeichern()
        ' Waits between saving and uploading, and again before reloading.
        Latenzzeit()

        If Form1.CheckBox1.Checked = True Then
            Form1.Cursor = Cursors.WaitCursor


            If transfertyp = "SFTP" Then Call DateiHochladenSFTP()
            If transfertyp = "FTP" Then Call DateiHochladenFTP()

            Form1.Cursor = Cursors.Default
        End If 'von Checkbox1.Checked

        Latenzzeit()
        LadeProzess()

    End Sub

    Sub LadeProzess()
        passwortadmin = cpamasterpasswort
        'lesen des Forum formatiert mit Lesepasswort
        passwortschreiben = ""
        passwortlesen = ""
        forumname = ""
        forumonlineflagge = "0"

        Form1.Cursor = Cursors.WaitCursor
        'Warten während Kommunikation

        If Form1.CheckBox1.Checked = False Then
            Call DateiLaden()
        Else
            Call Downloaden()
            Call DateiLaden()
        End If

        Form1.Cursor = Cursors.Default 'Beenden WarteCursor

    End Sub

    Sub Latenzzeit()
        Dim intervall As Integer
        intervall = My.Computer.Clock.TickCount
        ' Busy-waits on the UI thread until latenzintervall milliseconds have passed, e.g. "500"
        ' blocks for at least 500 ms.
        Do Until Math.Abs(intervall - My.Computer.Clock.TickCount) >= Val(latenzintervall)
        Loop
    End Sub

End Module
