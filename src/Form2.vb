Public Class Form2

    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Das Gitter folgt der Fenstergröße; Titel und Symbol setzt ZeigeInfo vor ShowDialog.
        DataGridView1.Width = Width - (DataGridView1.Left * 2) - 20
        DataGridView1.Height = Height - (DataGridView1.Top * 2) - 50
    End Sub
End Class
