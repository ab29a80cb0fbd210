''' <summary>
''' Umgebung der Tests: ein eigenes Heimverzeichnis je Testlauf.
''' </summary>
Public Module Umgebung

    Public Sub Vorbereiten()
        heimpfad = My.Application.Info.DirectoryPath
        optionenglisch = 0
        latenzintervall = "0"
    End Sub

End Module
