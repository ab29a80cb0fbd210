''' <summary>
''' Umgebung der Tests: ein eigenes Heimverzeichnis je Testlauf.
''' </summary>
Public Module Umgebung

    Public Sub Vorbereiten()
        heimpfad = My.Application.Info.DirectoryPath
        optionenglisch = 0
        latenzintervall = "0"
        ' Wie nach dem Start: Änderungen gehen an den Server.
        DalveTra.My.MyProject.Forms.Form1.CheckBox1.Checked = True
    End Sub

End Module
