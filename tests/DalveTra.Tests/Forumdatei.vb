''' <summary>
''' Die Forumsdatei: DateiSpeichern schreibt sie, DateiLaden liest sie zurück in das Gitter von Form1.
''' </summary>
Public Module Forumdatei

    Public Function Hauptfenster() As DalveTra.Form1
        Return DalveTra.My.MyProject.Forms.Form1
    End Function

    ''' <summary>Legt die Zeilen des Gitters an, wie es die Anmeldung in Form5 tut.</summary>
    Public Sub GitterAnlegen()
        ' One empty row is added per zeilenmax, matching the row count the cell indices expect.
        Hauptfenster().DataGridView1.Rows.Clear()
        For i = 1 To zeilenmax
            Hauptfenster().DataGridView1.Rows.Add("")
        Next
    End Sub

    ''' <summary>Das Bild einer Zelle des Gitters (Spalte x, Zeile y).</summary>
    Public Function Bild(ByVal x As Integer, ByVal y As Integer) As Image
        Return CType(Hauptfenster().DataGridView1.Rows(y).Cells(x), DalveTra.Module2.TextAndImageCell).Image
    End Function

    Public Sub ForumLeeren()
        ' Clears columns 0–14 and rows 0–32 in both the current and the previous cell arrays.
        For s = 0 To 14
            For z = 0 To 32
                textfeld(s, z) = ""
                textfeldalt(s, z) = ""
            Next
        Next
    End Sub

    <Test>
    Public Sub GespeicherteForumsdateiErscheintImGitter()
        ' With CheckBox1 unchecked, saving and loading use only the local file.
        Hauptfenster().CheckBox1.Checked = False
        forumnummer = 2
        VersionBestimmen()
        GitterAnlegen()
        ForumLeeren()
        forumname = "Probeforum"
        forumonlineflagge = "1"
        passwortadmin = "a1" : passwortschreiben = "s1" : passwortlesen = "l1"
        textfeld(3, 4) = "3¤Anna (127.0.0.1)¤01.02.2026 10:00:00¤Hallo Welt" & vbTab
        textfeld(5, 6) = "E¤Anna (127.0.0.1)¤01.02.2026 10:00:00¤Gesperrt" & vbTab
        DateiSpeichern()

        ' Memory is cleared before DateiLaden so every checked value must come from the file.
        ' Setting the force flag to 1 makes the grid reload.
        ForumLeeren()
        forumname = ""
        forumnichtverfügbarflagge = 0
        gitterladenerzwingenflagge = 1
        DateiLaden()

        Gleich("Probeforum", forumname, "Forumname")
        Gleich("s1", passwortschreiben, "Schreibpasswort")
        Gleich("Hallo Welt", Hauptfenster().DataGridView1.Item(3, 4).Value, "Text der Zelle")
        Prüfen(Bild(3, 4) Is Hauptfenster().PictureBox4.Image, "Bild für Code 3")
        Prüfen(Bild(5, 6) Is Hauptfenster().PictureBox43.Image, "Bild für Code E")
        ' An empty cell shows the picture from PictureBox1.
        Prüfen(Bild(0, 0) Is Hauptfenster().PictureBox1.Image, "Bild einer leeren Zelle")
        Gleich(0, Dialoge.Gesehen.Count, "Meldungen")
    End Sub

End Module
