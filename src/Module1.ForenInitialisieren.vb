' Resets forums 1 to 20 to default settings and an empty table. Each forum is saved to disk and,
' if Form1.CheckBox1 is ticked, uploaded by SFTP or FTP. The public forumnummer is the loop
' counter, so it holds the current forum while those routines run. A separate check sets
' bildschirmlarge from two picture box widths.
Option Strict Off
Option Explicit On

Partial Module Module1
    Public forumnummer As Object
    Public bildschirmlarge As Object

    'Alle Foren initialisieren
    Public Sub AlleForenInitialisieren()

        'Programmlogik
        Form1.Cursor = Cursors.WaitCursor
        Form15.Cursor = Cursors.WaitCursor

        Dim zeilencounter, spaltencounter As Object

        ' The counter is the public field, so after all twenty passes it remains at 21.
        For forumnummer = 1 To 20
            VersionBestimmen()

            'Defaultwerte
            forumname = ""
            forumonlineflagge = "0"
            optionzellenmehrzeilig = "0"
            passwortadmin = cpamasterpasswort
            passwortschreiben = ""
            passwortlesen = ""
            hinweistextzuforum = ""
            hinweislinkzuforum = ""
            optionhinweiszuforumobligatzeigen = "0"

            'Standardmäßig leere Caldalix-Tabelle erzeugen
            For spaltencounter = 1 To spaltenmax
                For zeilencounter = 1 To zeilenmax
                    ' Table indices are zero-based, so counters 1 to spaltenmax map to columns 0
                    ' to spaltenmax-1.
                    textfeld(spaltencounter - 1, zeilencounter - 1) = ""
                Next
            Next

            'Neue Daten auf lokaler Festplatte speichern
            DateiSpeichern()

            'Neue Daten online hochladen
            Latenzzeit()
            If Form1.CheckBox1.Checked = True Then
                Form1.Cursor = Cursors.WaitCursor
                ' Any transfertyp other than "SFTP" or "FTP" uploads nothing.
                If transfertyp = "SFTP" Then
                    DateiHochladenSFTP()
                End If

                If transfertyp = "FTP" Then
                    DateiHochladenFTP()
                End If
                Form1.Cursor = Cursors.Default
            End If
            Latenzzeit()
        Next

        Form1.Cursor = Cursors.Default
        Form15.Cursor = Cursors.Default
        ' Runs only once, after all twenty forums are reset.
        Form4Vorbereiten()


    End Sub

    Public Sub BildschirmPruefung()

        ' Equal widths set 0 for normal view, and unequal widths set 1 for large view.
        If Form4.PictureBox43.Width = Form4.PictureBox44.Width Then
            'Normalansicht
            bildschirmlarge = 0
        Else
            'Large-Ansicht
            bildschirmlarge = 1
        End If

    End Sub

End Module
