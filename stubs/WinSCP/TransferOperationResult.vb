' Stand-in for the WinSCP .NET assembly (WinSCPnet.dll), written for this project.
' It does SFTP through SSH.NET (Renci.SshNet) and offers only the members the program calls.

''' <summary>Outcome of Session.PutFiles: the files sent, and the error if the upload failed.</summary>
Public Class TransferOperationResult
    Private ReadOnly _transfers As New List(Of String)
    Private _failure As Exception

    ''' <summary>Local paths of the files that were uploaded.</summary>
    Public ReadOnly Property Transfers As IEnumerable(Of String)
        Get
            Return _transfers
        End Get
    End Property

    ''' <summary>Throws when a transfer failed, as the real library does.</summary>
    Public Sub Check()
        If _failure IsNot Nothing Then
            Throw New Exception(_failure.Message, _failure)
        End If
    End Sub

    Friend Sub AddTransfer(localPath As String)
        _transfers.Add(localPath)
    End Sub

    Friend Sub AddFailure(ex As Exception)
        _failure = ex
    End Sub
End Class
