' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>An SFTP connection: Open, then PutFiles / ListDirectory / RemoveFiles; Dispose closes it.</summary>
Public Class Session
    Implements IDisposable

    Private _client As SftpClient

    ''' <summary>
    ''' Connects to HostName on port 22 with user name and password. Throws when the server's
    ''' host key does not match SshHostKeyFingerprint (key type and SHA256 part are compared).
    ''' </summary>
    Public Sub Open(sessionOptions As SessionOptions)
        If _client IsNot Nothing Then Throw New InvalidOperationException("Session is already opened.")

        Dim expectedType As String = Nothing
        Dim expectedHash As String = Nothing
        ParseFingerprint(sessionOptions.SshHostKeyFingerprint, expectedType, expectedHash)

        Dim offered As String = Nothing
        Dim rejected As Boolean = False
        Dim client As New SftpClient(sessionOptions.HostName, 22, sessionOptions.UserName, sessionOptions.Password)
        AddHandler client.HostKeyReceived,
            Sub(sender, e)
                offered = e.HostKeyName & " " & e.KeyLength & " " & e.FingerPrintSHA256
                ' The bits number is not compared: SSH.NET reports 256 for an Ed25519 key where
                ' WinSCP writes 255, and the SHA256 hash covers the whole key anyway.
                e.CanTrust = expectedHash IsNot Nothing AndAlso
                    String.Equals(NormalizeKeyType(e.HostKeyName), expectedType, StringComparison.Ordinal) AndAlso
                    String.Equals(e.FingerPrintSHA256.TrimEnd("="c), expectedHash, StringComparison.Ordinal)
                rejected = Not e.CanTrust
            End Sub

        Try
            client.Connect()
        Catch ex As Exception
            client.Dispose()
            If rejected Then
                Throw New Exception("Host key does not match the configured key. The server offered """ &
                                    offered & """, expected """ & sessionOptions.SshHostKeyFingerprint & """.", ex)
            End If
            Throw
        End Try
        _client = client
    End Sub

    ''' <summary>
    ''' Uploads one local file to remotePath (binary). On success the local file is deleted when
    ''' remove is True. A failure is recorded in the result, whose Check() then throws.
    ''' </summary>
    Public Function PutFiles(localPath As String, remotePath As String, remove As Boolean, options As TransferOptions) As TransferOperationResult
        Dim result As New TransferOperationResult
        Try
            Using stream As FileStream = File.OpenRead(localPath)
                Connected().UploadFile(stream, remotePath, True)
            End Using
            If remove Then File.Delete(localPath)
        Catch ex As Exception
            result.AddFailure(ex)
        End Try
        Return result
    End Function

    ''' <summary>Lists a remote directory; path may be absolute or relative to the login directory.</summary>
    Public Function ListDirectory(path As String) As RemoteDirectoryInfo
        Dim info As New RemoteDirectoryInfo
        For Each entry In Connected().ListDirectory(path)
            info.Files.Add(New RemoteFileInfo(entry.Name))
        Next
        ' Servers usually send "." and ".."; add them when one does not, as the callers expect them.
        For Each special As String In {".", ".."}
            Dim present = False
            For Each f As RemoteFileInfo In info.Files
                If f.Name = special Then present = True
            Next
            If Not present Then info.Files.Insert(0, New RemoteFileInfo(special))
        Next
        Return info
    End Function

    ''' <summary>Deletes one remote file (or empty directory); throws when that fails.</summary>
    Public Sub RemoveFiles(path As String)
        Connected().Delete(path)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _client IsNot Nothing Then
            If _client.IsConnected Then _client.Disconnect()
            _client.Dispose()
            _client = Nothing
        End If
    End Sub

    Private Function Connected() As SftpClient
        If _client Is Nothing Then Throw New InvalidOperationException("Session is not opened.")
        Return _client
    End Function

    ' Splits "<key type> <bits> <SHA256 base64>" into key type and hash (any "=" padding removed).
    ' Leaves both Nothing when the text has no hash part.
    Private Shared Sub ParseFingerprint(fingerprint As String, ByRef keyType As String, ByRef hash As String)
        If String.IsNullOrWhiteSpace(fingerprint) Then Return
        Dim parts = fingerprint.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        If parts.Length < 2 Then Return
        keyType = NormalizeKeyType(parts(0))
        hash = parts(parts.Length - 1)
        hash = hash.TrimEnd("="c)
    End Sub

    ' An RSA key is named after its signature algorithm during key exchange (rsa-sha2-256,
    ' rsa-sha2-512), while WinSCP's fingerprint calls it ssh-rsa.
    Private Shared Function NormalizeKeyType(name As String) As String
        If name.StartsWith("rsa-sha2-", StringComparison.Ordinal) Then Return "ssh-rsa"
        Return name
    End Function
End Class
