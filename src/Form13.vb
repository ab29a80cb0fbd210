''' <summary>
''' A dialog for choosing holidays and weekends through the checkboxes CheckBox0 to CheckBox29. On
''' load it records the state of every checkbox and switches the labels to English if that option is
''' set. OK sets the shared flag kalenderbestimmenabbruchflagge to 0 and closes with
''' DialogResult.OK. Cancel puts the recorded states back, sets the flag to 1 and closes with
''' DialogResult.Cancel.
''' </summary>
Public Class Form13

    ' Stand der Kästchen CheckBox0 bis CheckBox29 beim Öffnen; Abbrechen stellt ihn wieder her,
    ' damit FeiertageKonfigurationSpeichern nur bestätigte Einstellungen schreibt.
    Private kästchenstand(29) As Boolean

    Private Sub Form13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Cuts the form off 50 pixels below the bottom edge of GroupBox1.
        Me.Height = GroupBox1.Top + GroupBox1.Height + 50
        Me.BackgroundImage = Form1.BackgroundImage

        ' The snapshot is taken on every load, so Cancel returns to the state when the dialog was
        ' opened, not to an older one.
        For i = 0 To 29
            kästchenstand(i) = Kästchen(i).Checked
        Next i

        ' Only the value 1 switches the labels to English; any other value keeps the designer
        ' texts. CheckBox24 to CheckBox29 are never relabelled here.
        If optionenglisch = 1 Then
            Me.Text = "Holidays and Weekends"
            GroupBox1.Text = "Holidays"
            GroupBox2.Text = "Other Countries"
            GroupBox3.Text = "USA"
            GroupBox4.Text = "Weekends"
            CheckBox0.Text = "New Year's Day"
            CheckBox1.Text = "Epiphany"
            CheckBox2.Text = "Good Friday"
            CheckBox3.Text = "Easter Sunday"
            CheckBox4.Text = "Easter Monday"
            CheckBox5.Text = "Ascension Day"
            CheckBox6.Text = "Pentecost Sunday"
            CheckBox7.Text = "Pentecost Monday"
            CheckBox8.Text = "Corpus Christi"
            CheckBox9.Text = "Day of the Ascension of Mary"
            CheckBox10.Text = "German Unity Day"
            CheckBox11.Text = "Day of Repentance and Prayer"
            CheckBox12.Text = "First to Fourth Advent"
            CheckBox13.Text = "Christmas Eve"
            CheckBox14.Text = "Christmas Day"
            CheckBox15.Text = "Boxing Day"
            CheckBox16.Text = "New Year's Eve"
            CheckBox17.Text = "Ash Wednesday"
            CheckBox18.Text = "Labor Day"
            CheckBox19.Text = "National Holiday, Switzerland"
            CheckBox20.Text = "Prayer Day, Switzerland"
            CheckBox21.Text = "National Holiday, Austria"
            CheckBox22.Text = "Saturdays and Sundays"
            CheckBox23.Text = "Bank Holidays, Great Britain"
            Button2.Text = "Cancel"
        End If
    End Sub

    Private Function Kästchen(ByVal nummer As Integer) As CheckBox
        ' Find searches nested controls too, so boxes inside group boxes are found. Index 0 throws
        ' if no control has that name, so all thirty names must exist.
        Return CType(Me.Controls.Find("CheckBox" & nummer, True)(0), CheckBox)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Label72 trägt die gewählten Feiertage nur ein, wenn die Flagge 0 ist.
        kalenderbestimmenabbruchflagge = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer

        For i = 0 To 29
            Kästchen(i).Checked = kästchenstand(i)
        Next i

        kalenderbestimmenabbruchflagge = 1
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
