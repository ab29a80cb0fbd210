' Stand-in for System.Management (WMI), which Mono does not implement, written for this project.
' It answers only the query the program makes: Win32_LogicalDisk.DeviceID="X:" with the
' properties DeviceID and VolumeSerialNumber. This machine has no Windows volumes, so the serial
' is taken from its machine identity (/etc/machine-id): eight hex digits, like a volume serial.

''' <summary>One WMI object, addressed by a path such as Win32_LogicalDisk.DeviceID="C:".</summary>
Public Class ManagementObject

    Private ReadOnly eigenschaften As New List(Of PropertyData)

    Public Sub New(ByVal path As String)
        Dim klasse As String = path.Split("."c)(0)
        If klasse <> "Win32_LogicalDisk" Then Throw New ManagementException("Not found: " & path)
        Dim geraet As String = path.Substring(path.IndexOf("=") + 1).Trim(""""c)
        eigenschaften.Add(New PropertyData("DeviceID", geraet))
        eigenschaften.Add(New PropertyData("VolumeSerialNumber", Seriennummer()))
    End Sub

    Public ReadOnly Property Properties() As IEnumerable(Of PropertyData)
        Get
            Return eigenschaften
        End Get
    End Property

    Private Shared Function Seriennummer() As String
        For Each datei As String In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            If File.Exists(datei) Then
                Dim kennung As String = File.ReadAllText(datei).Trim()
                If kennung.Length >= 8 Then Return kennung.Substring(0, 8).ToUpperInvariant()
            End If
        Next
        Throw New ManagementException("No machine identity found.")
    End Function

End Class

''' <summary>One named value of a ManagementObject.</summary>
Public Class PropertyData

    Public Sub New(ByVal name As String, ByVal value As Object)
        Me.Name = name
        Me.Value = value
    End Sub

    Public ReadOnly Property Name() As String
    Public ReadOnly Property Value() As Object

End Class

Public Class ManagementException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
