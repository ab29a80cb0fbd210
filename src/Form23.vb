Public Class Form23

    Private Sub Form23_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only when optionenglisch is 1 is the title replaced; any other value keeps the title the
        ' form already has.
        If optionenglisch = 1 Then
            Me.Text = "Entry Search"
        End If

    End Sub

    Private Sub Form23_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The grid keeps equal side margins, e.g. width 800 and Left 10 give 800 - 20 - 20 = 760.
        DataGridView1.Width = Width - (DataGridView1.Left * 2) - 20
        DataGridView1.Height = Height - (DataGridView1.Top * 2) - 50
    End Sub
End Class
