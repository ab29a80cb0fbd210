''' <summary>
''' Replaces the registration wait message with English text when optionenglisch is 1.
''' </summary>
Public Class Form7

    Private Sub Form7_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If optionenglisch = 1 Then
            Label1.Text = "Registering CALDALIX-Web..." & ControlChars.CrLf &
                          "Please wait a moment..."
        End If
    End Sub
End Class
