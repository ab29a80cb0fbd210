''' <summary>
''' Hilfen der Forumstests: ein Forum auf dem Server einrichten und es über Form4 und Form5 öffnen,
''' wie ein Benutzer es tut.
''' </summary>
Public Module Anmeldung

    Public Function F1() As DalveTra.Form1
        Return DalveTra.My.MyProject.Forms.Form1
    End Function

    Public Function F4() As DalveTra.Form4
        Return DalveTra.My.MyProject.Forms.Form4
    End Function

    ''' <summary>
    ''' Schreibt Forum n neu auf den Server (mit den Routinen des Programms): Name, online "1",
    ''' Passwörter, Zellenlayout; alle Zellen leer.
    ''' </summary>
    Public Sub ForumEinrichten(ByVal n As Integer, ByVal name As String, Optional ByVal layout As String = "0", Optional ByVal online As String = "1")
        EinstellungenLaden()
        forumnummer = n
        VersionBestimmen()
        ForumLeeren()
        forumname = name
        forumonlineflagge = online
        optionzellenmehrzeilig = layout
        passwortadmin = "admin" & n
        passwortschreiben = "schreiben" & n
        passwortlesen = "lesen" & n
        hinweistextzuforum = ""
        hinweislinkzuforum = ""
        optionhinweiszuforumobligatzeigen = "0"
        kalenderflagge = 0
        DateiSpeichern()
        DateiHochladenSFTP()
        Prüfen(File.Exists(Serverdatei(webdatei)), "Forum " & n & " wurde nicht hochgeladen")
    End Sub

    ''' <summary>
    ''' Öffnet Forum n mit Knopf n der Forumauswahl und meldet sich in Form5 an: zugang 1 Admin,
    ''' 2 Schreiben, 3 Lesen. Wartet, bis das Gitter geladen ist.
    ''' </summary>
    Public Sub ForumÖffnen(ByVal n As Integer, ByVal zugang As Integer, ByVal passwort As String)
        Form4Vorbereiten()
        F4().Show()
        Dialoge.Bedienen("Form5", Sub(f)
                                      Steuerelement(Of RadioButton)(f, "RadioButton" & zugang).Checked = True
                                      Steuerelement(Of TextBox)(f, "TextBox1").Text = passwort
                                      KnopfDrücken(f, "Button1")
                                  End Sub)
        Steuerelement(Of Button)(F4(), "Button" & n).PerformClick()
        Prüfen(F1().Visible, "Form1 nach der Anmeldung nicht sichtbar")
        Prüfen(Warten(Function() gitterladenerzwingenflagge = 0 And dateiladenblockflagge <> 1), "Das Gitter wurde nicht geladen")
    End Sub

    ''' <summary>Ein Klick auf ein Steuerelement (Label, Knopf) über sein Click-Ereignis.</summary>
    Public Sub Klick(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Ein Klick in die Zelle (Spalte x, Zeile y) des Gitters von Form1.</summary>
    Public Sub ZelleKlicken(ByVal x As Integer, ByVal y As Integer)
        Dim gitter = F1().DataGridView1
        gitter.CurrentCell = gitter.Item(x, y)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(gitter, {New DataGridViewCellEventArgs(x, y)})
    End Sub

    ''' <summary>Der entschlüsselte Inhalt einer Zelle der Forumsdatei auf dem Server.</summary>
    Public Function ServerZelle(ByVal n As Integer, ByVal x As Integer, ByVal y As Integer) As String
        ' Kopf: Kennung, Zeit, Name, online, Layout, drei Passwörter, Hinweistext, -link, -pflicht.
        akodiert = File.ReadAllLines(Serverdatei("caldalix-web-" & n.ToString("00") & ".trm"))(11 + x * zeilenmax + y)
        EintragDekodieren()
        Return aunkodiert
    End Function

End Module
