''' <summary>
''' Collects search criteria in a modal dialog. Button1, or Enter in either text box, copies the
''' search text and user into the shared suchtext and suchbenutzer and returns OK. Button2 returns
''' Cancel and leaves both values as they were. Loading sizes the window, copies Form1's background
''' and switches the labels to English when optionenglisch is 1.
''' </summary>
Public Class Form18

    Private Sub Form18_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window ends 50 pixels below CheckBox1.
        Me.Height = CheckBox1.Top + CheckBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        If optionenglisch = 1 Then
            Me.Text = "Entry | Search"
            GroupBox1.Text = "Text to search for"
            GroupBox2.Text = "Entered by user"
            CheckBox1.Text = "Newest entries first"
            Button1.Text = "Search"
            Button2.Text = "Cancel"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1Druecken()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Kein Suchlauf: der Aufrufer erkennt den Abbruch am DialogResult Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1Druecken()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1Druecken()
        End If
    End Sub

    Private Sub Button1Druecken()
        ' EintragSuchen liest suchtext, suchbenutzer und CheckBox1 (neueste zuerst).
        suchtext = TextBox1.Text
        suchbenutzer = TextBox2.Text
        ' Setting DialogResult closes a dialog shown with ShowDialog, so no explicit Close is
        ' needed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
