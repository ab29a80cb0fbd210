' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>The only protocol the program uses.</summary>
Public Enum Protocol
    Sftp = 0
End Enum

''' <summary>Connection settings that Session.Open reads.</summary>
Public Class SessionOptions
    Public Property Protocol As Protocol = Protocol.Sftp
    Public Property HostName As String
    Public Property UserName As String
    Public Property Password As String
    ''' <summary>"&lt;key type&gt; &lt;bits&gt; &lt;SHA256 base64&gt;", e.g. "ssh-ed25519 255 AbC...xyz".</summary>
    Public Property SshHostKeyFingerprint As String
End Class
