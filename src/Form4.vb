''' <summary>
''' Lets the user choose what to open. Twenty buttons each open the forum with their number, and one
''' opens the document server. Another checks the master password before showing Form15, and one
''' ends the program. Opening always sets the shared forumnummer and calls VersionBestimmen before
''' the password prompt runs. Exiting, whether by button or by closing the window, goes through
''' Form1.Close.
''' </summary>
Public Class Form4

    ''' <summary>
    ''' Öffnet das Forum mit der Nummer des Knopfes: Dateiname über VersionBestimmen, dann die
    ''' Anmeldung in Form5 mit dem Laden des Forums (PassworteAbfragen).
    ''' </summary>
    Private Sub ForumÖffnen(ByVal nummer As Integer)
        ' forumnummer must be set before VersionBestimmen, which derives webdatei from it.
        forumnummer = nummer
        VersionBestimmen()
        ' The online flag is taken from the per-forum array at the same index, so it matches the
        ' chosen forum before the prompt runs.
        forumonlineflagge = forumonlineflaggefeld(nummer)
        PassworteAbfragen()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Buttons 1 to 20 each pass their own number; for example, Button7 opens forum 7.
        ForumÖffnen(1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ForumÖffnen(2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ForumÖffnen(3)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ForumÖffnen(4)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ForumÖffnen(5)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ForumÖffnen(6)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ForumÖffnen(7)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ForumÖffnen(8)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ForumÖffnen(9)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ForumÖffnen(10)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ForumÖffnen(11)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ForumÖffnen(12)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ForumÖffnen(13)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ForumÖffnen(14)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ForumÖffnen(15)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ForumÖffnen(16)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ForumÖffnen(17)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ForumÖffnen(18)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ForumÖffnen(19)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ForumÖffnen(20)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Programmende über Form1, das die Abmeldung und das Speichern übernimmt.
        forumwahlabbruchflagge = 0
        Form1.Close()
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Opens Form22 modally, so this window waits until it closes.
        Form22.ShowDialog()
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' The document server uses number -4 and its own password prompt, and no online flag is
        ' copied from the array here.
        forumnummer = -4
        VersionBestimmen()
        PassworteAbfragenDokumentServer()
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        ' The field is cleared before the dialog so that an earlier entry cannot pass the check.
        Form16.TextBox1.Text = ""
        Form16.ShowDialog()
        ' Any text other than cpamasterpasswort, including an empty field after a plain close,
        ' stops here without unlocking.
        If Form16.TextBox1.Text <> cpamasterpasswort Then
            If optionenglisch = 0 Then
                MsgBox("Das CALDALIX-Web-Masterpasswort war falsch.", MsgBoxStyle.Critical, "Serverkonfiguration")
            Else
                MsgBox("The CALDALIX-master-password is incorrect.", MsgBoxStyle.Critical, "Server Configuration")
            End If
            Exit Sub
        End If
        ' The unlock flag is set only after a matching password and before Form15 opens.
        cpamasterfreischaltung = 1
        Form15.ShowDialog()
    End Sub

    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Schließt der Benutzer das Fenster, endet das Programm wie mit Button21.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Cancelling keeps this close from going ahead on its own, so only Button21 and Form1
            ' end the program. Closes for other reasons are not cancelled.
            e.Cancel = True
            Button21.PerformClick()
        End If
    End Sub
End Class
