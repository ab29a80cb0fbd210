Public Class Form1

    ''' <summary>
    ''' Der Programmstart läuft nur einmal je Prozess.
    ''' </summary>
    Private Shared programmgestartetflagge As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If programmgestartetflagge = 1 Then Exit Sub
        programmgestartetflagge = 1

        HeimpfadBestimmen()
        OptionenLaden()
        PrüfenAufFrühereProgrammInstanz()
        WindowsPfadBestimmen()
        SeriennummerBestimmen()
        VersionBestimmen()
        IPAdresseVonHKEYLesen()
        If programmerststartflagge = 1 Then IPAdresseAuslesen()
        LokaleServerKonfigurationLaden()
        LokaleServerKonfigurationInterpretieren()
        Form10.Visible = True
        Form10.Refresh()
        LadeDalveTraKonfiguration()
        MindestVersionnummerPrüfen()
        BenutzerAnmelden()
        BenutzerExitAbmelden()
        AllePassworteLaden()
        FeiertagKonfigurationLaden()
        BildschirmPruefung()
        PrüfeAufPdfSharpImHeimpfad()
        Form4Vorbereiten()
        Form4.Show()
    End Sub

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Nach dem Start steht die Forumauswahl vorn; Form1 erscheint erst nach der Anmeldung.
        If Form4.Visible Then Me.Hide()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' PrüfenAufFrühereProgrammInstanz beendet das Programm selbst.
        If previousinstanceflagge = 1 Then Exit Sub
        ' Eine abgebrochene Anmeldung (PassworteAbfragen) schließt Form1; die Forumauswahl bleibt offen.
        If forumwahlabbruchflagge = 1 And Form4.Visible Then
            e.Cancel = True
            Me.Hide()
            Exit Sub
        End If
        Timer1.Enabled = False
        BenutzerAbmelden()
        BenutzerExitAnmelden()
        OptionenSpeichern()
        AllePassworteSpeichern()
        FeiertageKonfigurationSpeichern()
        End
    End Sub
End Class
