''' <summary>
''' Umgebung der Tests: ein eigenes Heimverzeichnis je Testlauf.
''' </summary>
Public Module Umgebung

    Public Sub Vorbereiten()
        ' Fenster eines früheren Tests: Form1 und Form4 werden verborgen (Form1 hält dabei seine
        ' Live-Aktualisierung an), die anderen geschlossen.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is DalveTra.Form1 OrElse TypeOf f Is DalveTra.Form4 Then f.Hide() Else f.Close()
        Next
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
