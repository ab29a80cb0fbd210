''' <summary>
''' Testlauf: führt alle mit Test markierten Prozeduren der Testmodule auf dem UI-Thread aus und
''' meldet am Ende "N passed, N failed".
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class TestAttribute
    Inherits Attribute
End Class

Public Module Testlauf

    <STAThread()>
    Public Function Main(ByVal args As String()) As Integer
        ' With exactly two arguments and "--programm" first, no tests run: the process instead
        ' returns the exit code of Programmlauf.Ausführen for the second argument.
        If args.Length = 2 AndAlso args(0) = "--programm" Then
            Abläufe.Vorbereiten()
            Return Programmlauf.Ausführen(args(1))
        End If
        AppDomain.CurrentDomain.SetPrincipalPolicy(Security.Principal.PrincipalPolicy.WindowsPrincipal)
        Dim bestanden As Integer = 0
        Dim fehlgeschlagen As Integer = 0
        ' This collects every public static method marked with Test from all types in the
        ' assembly. They are ordered by type name, then by metadata token, which for one type
        ' normally follows the order of declaration.
        Dim tests = From t In GetType(Testlauf).Assembly.GetTypes()
                    From m In t.GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
                    Where m.GetCustomAttributes(GetType(TestAttribute), False).Length > 0
                    Order By t.Name, m.MetadataToken
                    Select m
        For Each m In tests
            Dim name As String = m.DeclaringType.Name & "." & m.Name
            ' A single argument filters tests by substring of "Type.Method". For example,
            ' "Verwaltung" runs only that module's tests.
            If args.Length > 0 AndAlso Not name.Contains(args(0)) Then Continue For
            Try
                Umgebung.Vorbereiten()
                m.Invoke(Nothing, Nothing)
                bestanden += 1
                Console.WriteLine("PASS " & name)
            Catch ex As Exception
                fehlgeschlagen += 1
                ' Invoke wraps an exception thrown inside the test in a TargetInvocationException,
                ' so the inner exception carries the real message and stack.
                Dim grund As Exception = If(ex.InnerException, ex)
                Console.WriteLine("FAIL " & name & ": " & grund.Message)
                Console.WriteLine(grund.StackTrace)
            Finally
                Dialoge.Aufräumen()
            End Try
        Next
        Console.WriteLine(bestanden & " passed, " & fehlgeschlagen & " failed")
        ' The exit code is 0 only if nothing failed and at least one test ran, so a filter that
        ' matches nothing also reports failure.
        Return If(fehlgeschlagen = 0 AndAlso bestanden > 0, 0, 1)
    End Function

    Public Sub Prüfen(ByVal bedingung As Boolean, ByVal meldung As String)
        If Not bedingung Then Throw New Exception(meldung)
    End Sub

    Public Sub Gleich(ByVal erwartet As Object, ByVal tatsächlich As Object, ByVal was As String)
        ' Both sides are compared as strings, so a number and its text are equal. For example,
        ' Gleich(0, Dialoge.Offen(), ...) compares "0" with the count's text.
        If Not Object.Equals(CStr(erwartet), CStr(tatsächlich)) Then
            Throw New Exception(was & ": erwartet <" & CStr(erwartet) & ">, erhalten <" & CStr(tatsächlich) & ">")
        End If
    End Sub

End Module
