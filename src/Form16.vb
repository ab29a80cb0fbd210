''' <summary>
''' Prompts for the master password. Loading clears TextBox1 and sets English labels when
''' optionenglisch is 1. Button1 or Enter only closes the form and leaves the typed text in TextBox1
''' for the caller.
''' </summary>
Public Class Form16

    Private Sub Form16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Die Aufrufer vergleichen TextBox1.Text nach ShowDialog mit cpamasterpasswort, daher
        ' beginnt jede Abfrage mit einem leeren Feld.
        TextBox1.Text = ""
        ' The window ends 50 pixels below GroupBox1.
        Me.Height = GroupBox1.Top + GroupBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        If optionenglisch = 1 Then
            Me.Text = "Master Password"
            GroupBox1.Text = "CALDALIX-Web Master Password"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub
End Class
