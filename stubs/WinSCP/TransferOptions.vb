' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>The only transfer mode the program uses; SFTP uploads are always byte for byte.</summary>
Public Enum TransferMode
    Binary = 0
End Enum

Public Class TransferOptions
    Public Property TransferMode As TransferMode = TransferMode.Binary
End Class
