' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>Outcome of Session.PutFiles: the error if the upload failed.</summary>
Public Class TransferOperationResult
    Private _failure As Exception

    ''' <summary>Throws when a transfer failed, as the real library does.</summary>
    Public Sub Check()
        If _failure IsNot Nothing Then
            Throw New Exception(_failure.Message, _failure)
        End If
    End Sub

    Friend Sub AddFailure(ex As Exception)
        _failure = ex
    End Sub
End Class
