Partial Module Module1

    ''' <summary>
    ''' Tells whether the current user runs the program with administrator rights, through
    ''' GetAdministrator.
    ''' </summary>
    Public Class GetUserInformation

        Public ReadOnly Property IsAdministrator() As Boolean
            Get
                Return GetAdministrator()
            End Get
        End Property

    End Class

End Module
