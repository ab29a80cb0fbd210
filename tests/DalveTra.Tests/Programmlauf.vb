''' <summary>
''' Startet das Programm so, wie es ein Benutzer startet (Anwendungsframework, Form1 als
''' Hauptfenster), in einem eigenen Prozess, damit ein End des Programms den Testlauf nicht
''' beendet. Der Kindprozess ist dieses Testprogramm mit "--programm ABLAUF": es merkt die
''' Bedienschritte des Ablaufs vor und startet dann das Programm.
''' </summary>
Public Module Programmlauf

    Public ReadOnly Abläufe As New Dictionary(Of String, Action)

    ''' <summary>Führt den Ablauf im Kindprozess aus und gibt dessen Ausgabe zurück.</summary>
    Public Function Starten(ByVal ablauf As String, Optional ByVal sekunden As Integer = 180) As String
        Dim p As New Process()
        p.StartInfo.FileName = "mono"
        p.StartInfo.Arguments = """" & GetType(Programmlauf).Assembly.Location & """ --programm " & ablauf
        p.StartInfo.WorkingDirectory = My.Application.Info.DirectoryPath
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        Dim ausgabe As New Text.StringBuilder
        AddHandler p.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock ausgabe : ausgabe.AppendLine(e.Data) : End SyncLock
        AddHandler p.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock ausgabe : ausgabe.AppendLine(e.Data) : End SyncLock
        p.Start()
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        If Not p.WaitForExit(sekunden * 1000) Then
            p.Kill()
            Throw New Exception("Das Programm endete nicht: " & ausgabe.ToString())
        End If
        p.WaitForExit()
        Return ausgabe.ToString()
    End Function

    ''' <summary>Im Kindprozess: Bedienschritte vormerken, dann das Programm starten.</summary>
    Public Function Ausführen(ByVal ablauf As String) As Integer
        Abläufe(ablauf)()
        Dim anwendung As New DalveTra.My.MyApplication()
        anwendung.Run(New String() {})
        Console.WriteLine("PROGRAMMENDE ohne End")
        Return 0
    End Function

End Module
