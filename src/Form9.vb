''' <summary>
''' On load, sizes the form to its label, borrows Form1's background image and calls
''' DateiSofortLöschen before choosing the title language.
''' </summary>
Public Class Form9

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Close()
    End Sub

    Private Sub Form9_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Fits the height to the label, e.g. 30 + 54 + 50 = 134 pixels.
        Height = Label1.Top + Label1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage
        DateiSofortLöschen()
        ' Only the value 1 swaps in the English title; any other value keeps the title set in the
        ' designer.
        If optionenglisch = 1 Then
            Text = "Recent Write Access"
        End If
    End Sub
End Class
