' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>One entry of a remote directory listing.</summary>
Public Class RemoteFileInfo
    Public ReadOnly Property Name As String

    Friend Sub New(name As String)
        Me.Name = name
    End Sub
End Class

''' <summary>Result of Session.ListDirectory; Files holds "." and ".." too, as the real one does.</summary>
Public Class RemoteDirectoryInfo
    Private ReadOnly _files As New List(Of RemoteFileInfo)

    Public ReadOnly Property Files As IList(Of RemoteFileInfo)
        Get
            Return _files
        End Get
    End Property
End Class
