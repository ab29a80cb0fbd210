''' <summary>
''' Die Bedienschritte, mit denen der Kindprozess (Programmlauf) das Programm durchläuft.
''' </summary>
Public Module Abläufe

    Public Const Masterpasswort As String = "meister"
    Public Const Lizenznehmer As String = "Testverein"

    Public Function Wert(ByVal name As String) As String
        Dim w = Environment.GetEnvironmentVariable(name)
        If String.IsNullOrEmpty(w) Then Throw New Exception("Die Servereinstellung " & name & " fehlt (stubs/server/start-servers.sh)")
        Return w
    End Function

    Public Sub Vorbereiten()
        Programmlauf.Abläufe.Clear()
        Programmlauf.Abläufe("Erststart") = AddressOf Erststart
        Programmlauf.Abläufe("StartUndEnde") = AddressOf StartUndEnde
        Programmlauf.Abläufe("StartUndSchließen") = AddressOf StartUndSchließen
    End Sub

    ''' <summary>Füllt die lokale Serverkonfiguration (Form27) für die Server dieses Rechners.</summary>
    Public Sub Form27Ausfüllen(ByVal f As Form, ByVal transfer As String)
        Steuerelement(Of RadioButton)(f, If(transfer = "FTP", "RadioButton2", "RadioButton1")).Checked = True
        Steuerelement(Of TextBox)(f, "TextBox1").Text = Wert("CALDALIX_WEB")
        Steuerelement(Of TextBox)(f, "TextBox2").Text = Wert("CALDALIX_SFTP_USER")
        Steuerelement(Of TextBox)(f, "TextBox3").Text = Wert("CALDALIX_DIR_USER")
        Steuerelement(Of TextBox)(f, "TextBox4").Text = Wert("CALDALIX_DIR_PASSWORD")
        Steuerelement(Of TextBox)(f, "TextBox5").Text = "localhost"
        KnopfDrücken(f, "Button1")
    End Sub

    ''' <summary>Füllt die Serverkonfiguration (Form15, SFTP-Teil) und speichert sie.</summary>
    Public Sub Form15Speichern(ByVal f As Form)
        Steuerelement(Of TextBox)(f, "TextBox1").Text = Wert("CALDALIX_SFTP_PASSWORD")
        Steuerelement(Of TextBox)(f, "TextBox2").Text = Wert("CALDALIX_HOSTKEY")
        Steuerelement(Of TextBox)(f, "TextBox3").Text = Masterpasswort
        Steuerelement(Of TextBox)(f, "TextBox5").Text = Lizenznehmer
        Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = False
        KnopfDrücken(f, "Button13")
    End Sub

    ''' <summary>
    ''' Erster Start ohne Server: Lizenz, Registrierung, die Frage nach dem Server, das
    ''' Masterpasswort, die Serverkonfiguration mit der lokalen Konfiguration; das Programm endet
    ''' danach, weil es noch die alte Adresse fragt.
    ''' </summary>
    Private Sub Erststart()
        Bedienen("Form11", Sub(f)
                               Steuerelement(Of CheckBox)(f, "CheckBox1").Checked = True
                               KnopfDrücken(f, "Button1")
                           End Sub)
        Klicken("OK")
        Klicken("Ja")
        Bedienen("Form16", Sub(f) KnopfDrücken(f, "Button1"))
        Bedienen("Form15", Sub(f) KnopfDrücken(f, "Button16"))
        Bedienen("Form27", Sub(f) Form27Ausfüllen(f, "SFTP"))
        Bedienen("Form15", AddressOf Form15Speichern)
        Klicken("OK")
        Klicken("OK")
    End Sub

    ''' <summary>Start mit eingerichtetem Server bis zur Forumauswahl, dann Ende über Button21.</summary>
    Private Sub StartUndEnde()
        Bedienen("Form4", Sub(f)
                              Console.WriteLine("FORUMAUSWAHL " & Steuerelement(Of Button)(f, "Button1").Text & " | " & DalveTra.My.MyProject.Forms.Form10.ProgressBar1.Value)
                              KnopfDrücken(f, "Button21")
                          End Sub)
    End Sub

    ''' <summary>Start bis zur Forumauswahl, dann Ende durch Schließen von Form1.</summary>
    Private Sub StartUndSchließen()
        Bedienen("Form4", Sub(f) f.BeginInvoke(New MethodInvoker(AddressOf DalveTra.My.MyProject.Forms.Form1.Close)))
    End Sub

End Module
