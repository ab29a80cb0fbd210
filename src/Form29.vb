Public Class Form29

    Private Sub Form29_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TextBox1 hat Form24.Button6 schon mit dem bisherigen Namen (dokumentname) gefüllt.
        Me.Height = GroupBox1.Top + GroupBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        If optionenglisch = 1 Then
            Me.Text = "Rename Document"
            GroupBox1.Text = "New name of the document"
            Button2.Text = "Cancel"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1Druecken()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        dokumentumbenennenabbruchflagge = 1
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1Druecken()
        End If
    End Sub

    Private Sub Button1Druecken()
        ' Form24.Button6 benennt die lokale Kopie dokumentname in webdatei um und lädt sie hoch;
        ' den alten Wert von webdatei stellt es danach selbst wieder her.
        webdatei = TextBox1.Text
        dokumentumbenennenabbruchflagge = 0
        Me.Close()
    End Sub
End Class
