''' <summary>
''' Umgebung der Tests: ein eigenes Heimverzeichnis je Testlauf.
''' </summary>
Public Module Umgebung

    Public Sub Vorbereiten()
        heimpfad = My.Application.Info.DirectoryPath
        optionenglisch = 0
        latenzintervall = "0"
        ' Der Start des Programms (Form1_Load) läuft in den Programmlauf-Tests; hier gilt er als
        ' gelaufen, die Tests laden die Einstellungen mit Server.EinstellungenLaden.
        GetType(DalveTra.Form1).GetField("programmgestartetflagge", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, 1)
        ' Wie nach dem Start: Änderungen gehen an den Server.
        DalveTra.My.MyProject.Forms.Form1.CheckBox1.Checked = True
    End Sub

End Module
