' Gathers startup and display helpers that work through module-wide fields and forms rather than
' parameters. On a first run, a licence string built from the public IP address and the
' hexadecimal serial number is encoded and stored under HKEY_LOCAL_MACHINE; later runs read it
' back and decode it. Both directions pass text through the shared fields aunkodiert and akodiert
' around the encode and decode calls. Other routines prepare the forum login dialog, switch the
' main grid's fonts, images and row heights between a small and a large size, and turn a date held
' in three fields into a weekday, a day of the year and a day count from 1950.
Imports System.Security.Principal

Partial Module Module1
    '#####################################################################################################
    Public programmerststartflagge As Object
    ''' <summary>
    ''' Date inputs of Wochentagbestimmung, which also rewrites all three in place when it moves an
    ''' out-of-range day into a neighbouring month or year.
    ''' </summary>
    Public kalenderjahr As Object
    Public kalendermonat As Object
    Public kalendertag As Object
    ''' <summary>
    ''' Only reset to 0 by Wochentagbestimmung; the leap-year result goes to kalenderschaltjahr
    ''' instead.
    ''' </summary>
    Public schaltjahrflagge As Object
    ''' <summary>
    ''' When 0, BildgroesseEinstellen gives every grid row after the first a fixed height.
    ''' </summary>
    Public optionzellbreiteautosize As Object
    ''' <summary>
    ''' Reset to 0 before the forum dialog opens; a value of 1 afterwards skips showing Form24.
    ''' </summary>
    Public forumwahlabbruchflagge As Object
    ''' <summary>
    ''' Day of the year, counted from 1, produced by Wochentagbestimmung.
    ''' </summary>
    Public tageseit1jan As Object
    ''' <summary>
    ''' Days from 1 January 1950 up to 1 January of kalenderjahr.
    ''' </summary>
    Public tageseit1950 As Object
    ''' <summary>
    ''' 1 when kalenderjahr is a Gregorian leap year, otherwise 0.
    ''' </summary>
    Public kalenderschaltjahr As Object
    '######################################################################################################

    Public Sub PassworteAbfragenDokumentServer()
        LadeProzess()
        If optionenglisch = 0 Then
            Form25.Text = "Anmeldung im Forum CALDALIX-Web-Dokumente"
        Else
            Form25.Text = "Accessing Forum CALDALIX-Web-Documents"
        End If
        ' Both branches of the next block also set Enabled on the same two buttons, so the state
        ' left on screen depends on forumonlineflagge alone.
        If forumnichtverfügbarflagge = 1 Then
            Form25.RadioButton2.Enabled = False
            Form25.RadioButton3.Enabled = False
        Else
            Form25.RadioButton2.Enabled = True
            Form25.RadioButton3.Enabled = True
        End If
        ' The string "0" preselects the first option and leaves only it usable; any other value
        ' preselects the second option.
        If forumonlineflagge = "0" Then
            Form25.RadioButton1.Checked = True
            Form25.RadioButton2.Enabled = False
            Form25.RadioButton3.Enabled = False
        Else
            Form25.RadioButton2.Checked = True
            Form25.RadioButton2.Enabled = True
            Form25.RadioButton3.Enabled = True
        End If
        ' Cleared before the modal dialog so that a cancel left over from an earlier call does not
        ' block Form24 this time.
        forumwahlabbruchflagge = 0
        Form25.ShowDialog()
        If forumwahlabbruchflagge = 1 Then Exit Sub
        Form24.Show()
    End Sub

    Public Sub IPAdresseAuslesen()
        Dim wc As System.Net.WebClient
        Dim rv, parts As String, index As Object, b As String()
        Dim guid As Module1.GetUserInformation
        guid = New Module1.GetUserInformation
        ' Administrator rights are checked first because the licence value is written under
        ' HKEY_LOCAL_MACHINE, which normally needs them.
        If guid.IsAdministrator = False Then
            If optionenglisch = 0 Then
                Response = MsgBox("Sie müssen CALDALIX-Web-Client als Administrator starten, um sich erstmals am Server anzumelden." & vbCrLf &
                                     "Wollen Sie eine neue Instanz des Programms als Administrator starten?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Registrierung")
            Else
                Response = MsgBox("You have to run CALDALIX-Web-Client as an Administrator in order to connect to the server for the first time." & vbCrLf &
                                     "Do you want to restart the program as an Administrator?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Register")
            End If
            ' End stops the whole application, so answering No never reaches the code below.
            If Response = MsgBoxResult.No Then End
            ' Ignoring errors lets the forms close and the process end even when Process.Start
            ' raises an error.
            On Error Resume Next
            Dim Modul_1 As New ProcessStartInfo(Application.ExecutablePath)
            Modul_1.UseShellExecute = True
            ' The runas verb with shell execution asks Windows to start the same executable with
            ' administrator rights.
            Modul_1.Verb = "runas"
            Process.Start(Modul_1)
            Form1.Close()
            Form4.Close()
            End
        End If

        Form11.ShowDialog()
        Form10.Hide()
        Form7.Refresh()
        Form7.Visible = True
        Form7.Refresh()
        Cursor.Current = Cursors.WaitCursor

        wc = New System.Net.WebClient
        On Error GoTo fehler
        ' Any failure from here on, including a reply without a colon, jumps to fehler and ends
        ' the program.
        rv = wc.DownloadString("http://checkip.dyndns.org/")
        parts = rv.Split(New Char() {":"c})(1)
        index = InStr(parts, "<")
        If index <> 0 Then
            parts = Left(parts, index - 1)
        End If
        benutzeripadresse = parts
        If Left(benutzeripadresse, 1) = " " Then
            benutzeripadresse = Right(benutzeripadresse, Len(benutzeripadresse) - 1)
        End If
        ' The serial number is appended after a dot, so the stored value ties this address to this
        ' installation's serial.
        benutzeripadresse = benutzeripadresse & "." & seriennummerhexadezimal
        Cursor.Current = Cursors.Default
        ' MailFelderKodieren reads aunkodiert and leaves its result in akodiert, so this
        ' assignment must come before the call and the registry write after it.
        aunkodiert = benutzeripadresse
        MailFelderKodieren()
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & "CALDALIX-Web-DRAVOVAN", "Lizenz", akodiert)
        Form7.Hide()
        Form10.Refresh()
        Form10.Visible = True
        Form10.Refresh()
        Exit Sub
' Both languages store a placeholder address and show a message, then End terminates the
' application.
fehler:
        If optionenglisch = 0 Then
            benutzeripadresse = "Unbekannt"
            MsgBox("Es konnte keine Verbindung zum Server aufgebaut werden." & vbCrLf &
                     "Starten Sie CALDALIX-Web-Client erneut. Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Server")
        Else
            benutzeripadresse = "Unknown"
            MsgBox("You are not connected to the server." & vbCrLf &
                     "Please restart CALDALIX-Web-Client. Make sure you are connected to the internet.", MsgBoxStyle.Critical, "Server")
        End If
        End
    End Sub

    Public Sub IPAdresseVonHKEYLesen()
        Dim wert
        On Error GoTo fehler
        ' GetValue returns the given default Nothing when the key or value is missing, the usual
        ' case on a first run.
        wert = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\" & "CALDALIX-Web-DRAVOVAN", "Lizenz", Nothing)
        ' An empty result falls through into fehler, so a missing value and a read or decode error
        ' both mark a first start with an empty address.
        If wert = Nothing Then
        Else
            akodiert = wert
            ' Mirror of the write in IPAdresseAuslesen: akodiert goes in, aunkodiert comes out.
            MailFelderDekodieren()
            benutzeripadresse = aunkodiert
            If Left(benutzeripadresse, 1) = " " Then
                benutzeripadresse = Right(benutzeripadresse, Len(benutzeripadresse) - 1)
            End If
            Exit Sub
        End If
fehler:
        programmerststartflagge = 1
        benutzeripadresse = ""
    End Sub

    Public Function GetAdministrator() As Boolean
        Dim value As Boolean = False

        ' Determine the current user.
        Dim user As WindowsPrincipal = CType(My.User.CurrentPrincipal, WindowsPrincipal)

        ' Return result.
        If user IsNot Nothing Then
            value = user.IsInRole(WindowsBuiltInRole.Administrator)
            Return value
        End If
        ' A missing principal counts as not being an administrator.
        Return False
    End Function

    Public Sub BildgroesseEinstellen()
        Dim a
        Dim b, c
        ' "klein" selects 8-point Arial and copies images from the picture boxes holding the small
        ' set; any other value selects 16-point Arial and the large set.
        If schriftformat = "klein" Then
            Form1.DataGridView1.DefaultCellStyle.Font = New Font("Arial", 8)
            Form1.DataGridView2.DefaultCellStyle.Font = New Font("Arial", 8)
            Form1.PictureBox2.Image = Form1.PictureBox34.Image
            Form1.PictureBox3.Image = Form1.PictureBox33.Image
            Form1.PictureBox4.Image = Form1.PictureBox32.Image
            Form1.PictureBox5.Image = Form1.PictureBox31.Image
            Form1.PictureBox6.Image = Form1.PictureBox30.Image
            Form1.PictureBox7.Image = Form1.PictureBox29.Image
            Form1.PictureBox8.Image = Form1.PictureBox28.Image
            Form1.PictureBox9.Image = Form1.PictureBox27.Image
            Form1.PictureBox10.Image = Form1.PictureBox26.Image
            Form1.PictureBox11.Image = Form1.PictureBox25.Image
            Form1.PictureBox12.Image = Form1.PictureBox36.Image
            Form1.PictureBox37.Image = Form1.PictureBox39.Image
            Form1.PictureBox42.Image = Form1.PictureBox40.Image
            Form1.PictureBox43.Image = Form1.PictureBox45.Image
        Else
            Form1.DataGridView1.DefaultCellStyle.Font = New Font("Arial", 16)
            Form1.DataGridView2.DefaultCellStyle.Font = New Font("Arial", 16)
            Form1.PictureBox2.Image = Form1.PictureBox24.Image
            Form1.PictureBox3.Image = Form1.PictureBox23.Image
            Form1.PictureBox4.Image = Form1.PictureBox22.Image
            Form1.PictureBox5.Image = Form1.PictureBox21.Image
            Form1.PictureBox6.Image = Form1.PictureBox20.Image
            Form1.PictureBox7.Image = Form1.PictureBox19.Image
            Form1.PictureBox8.Image = Form1.PictureBox18.Image
            Form1.PictureBox9.Image = Form1.PictureBox17.Image
            Form1.PictureBox10.Image = Form1.PictureBox16.Image
            Form1.PictureBox11.Image = Form1.PictureBox15.Image
            Form1.PictureBox12.Image = Form1.PictureBox35.Image
            Form1.PictureBox37.Image = Form1.PictureBox38.Image
            Form1.PictureBox42.Image = Form1.PictureBox41.Image
            Form1.PictureBox43.Image = Form1.PictureBox44.Image
        End If
        ' Row 0 is never resized here; rows 1 to zeilenmax - 1 get 30 pixels for "gross" and 18
        ' for any other value, so a format other than "klein" or "gross" gets the large font with
        ' 18-pixel rows.
        If optionzellbreiteautosize = 0 Then
            If schriftformat = "gross" Then
                For a = 1 To zeilenmax - 1
                    ' Once set, Resume Next covers every later statement in this procedure, so
                    ' rows missing from the grid are skipped silently.
                    On Error Resume Next
                    Form1.DataGridView1.Rows(a).Height = 30
                Next
            Else
                For b = 1 To zeilenmax - 1
                    On Error Resume Next
                    Form1.DataGridView1.Rows(b).Height = 18
                Next
            End If
        End If
        ' With "2", automatic row sizing is switched off and every later row copies the height of
        ' row 0, replacing the heights set above.
        If optionzellenmehrzeilig = "2" Then
            Form1.DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            For c = 1 To zeilenmax - 1
                On Error Resume Next
                Form1.DataGridView1.Rows(c).Height = Form1.DataGridView1.Rows(0).Height
            Next
        End If
    End Sub

    ''' <summary>
    ''' Turns kalenderjahr, kalendermonat and kalendertag into German and English weekday
    ''' abbreviations, the day of the year and the days since 1950; a day just outside its month is
    ''' first moved into the neighbouring month.
    ''' </summary>
    Public Sub Wochentagbestimmung()
        Dim e, f, g, h
        Dim i, j
        Dim l, m
        Dim n, o
        e = 0
        i = 0
        schaltjahrflagge = 0

        'Bestimmung Tag des Jahres bei bekanntem Kalenderdatum
        g = 0
        ' Each pass computes the year offset and month tables, then either accepts the date or
        ' moves it one step: a day above the month length becomes the 1st of the next month, and a
        ' day below 1 becomes the last day of the previous month, with year rollover at both ends.
        Do

            f = 0
            'Tage, die vor kalendermonat liegen
            o = (kalenderjahr - 1950) * 365
            ' m counts leap years from 1952 up to kalenderjahr inclusive by the 4, 100 and 400
            ' rule; for 2024 the three steps give 18.75, 18.75 and Int(19.7475) = 19.
            m = Int(kalenderjahr * 0.25) - 487.25
            m = m - Int(kalenderjahr * 0.01) + 20
            'Schaltjahr im Monat Februar
            m = Int(m + Int(kalenderjahr * 0.0025) - 4.0025)
            ' Fractional parts below 0.00001 count as exact division because the products are
            ' floating point; n becomes 1 for years divisible by 4 but not 100, or divisible by
            ' 400.
            l = (kalenderjahr * 0.25) - Int(kalenderjahr * 0.25)
            If l < 0.00001 Then
                n = 1
                l = (kalenderjahr * 0.01) - Int(kalenderjahr * 0.01)
                If l < 0.00001 Then
                    n = 0
                    l = (kalenderjahr * 0.0025) - Int(kalenderjahr * 0.0025)
                    If l < 0.00001 Then n = 1
                End If
            Else
                n = 0
            End If
            ' The current year's own leap day lies after 1 January, so it is removed again; for
            ' 2024, o = 74 × 365 + 18 = 27028.
            If n = 1 Then m = m - 1
            o = o + m
            kalenderschaltjahr = n
            '1. Monat
            If kalendermonat = 1 Then i = 31 : f = 0 : g = 31
            '2. Monat
            If kalendermonat = 2 Then i = 59 : f = 31 : g = 31
            '3. Monat
            If kalendermonat = 3 Then i = 90 : f = 59 : g = 28 + n
            '4. Monat
            If kalendermonat = 4 Then i = 120 : f = 90 : g = 31
            '5. Monat
            If kalendermonat = 5 Then i = 151 : f = 120 : g = 30
            '6. Monat
            If kalendermonat = 6 Then i = 181 : f = 151 : g = 31
            '7. Monat
            If kalendermonat = 7 Then i = 212 : f = 181 : g = 30
            '8. Monat
            If kalendermonat = 8 Then i = 243 : f = 212 : g = 31
            '9. Monat
            If kalendermonat = 9 Then i = 273 : f = 243 : g = 31
            '10. Monat
            If kalendermonat = 10 Then i = 304 : f = 273 : g = 30
            '11. Monat
            If kalendermonat = 11 Then i = 334 : f = 304 : g = 31
            '12. Monat
            If kalendermonat = 12 Then i = 365 : f = 334 : g = 30
            ' From March onward f gains the leap day, making it the number of days before the
            ' month; the limit i - f + n is then the month length, and January's limit of 31 + n
            ' lets 32 January pass in a leap year.
            If kalendermonat <> 1 And kalendermonat <> 2 Then f = f + n
            'kalender-Monatstag
            If kalendertag > i - f + n Then
                kalendermonat = kalendermonat + 1
                If kalendermonat > 12 Then
                    kalendermonat = 1
                    kalenderjahr = kalenderjahr + 1
                End If
                kalendertag = 1
            ElseIf kalendertag < 1 Then
                ' g is the length of the previous month in the current year, for example 28 + n
                ' when stepping back from March.
                kalendertag = g
                kalendermonat = kalendermonat - 1
                If kalendermonat = 0 Then
                    kalendermonat = 12
                    kalenderjahr = kalenderjahr - 1
                End If
            Else
                Exit Do
            End If
        Loop

        'Tage, die vor kalendermonat liegen
        j = o + kalendertag + f
        ' Day of the year: 15 March 2024 gives 15 + 60 = 75.
        tageseit1jan = kalendertag + f
        tageseit1950 = o
        ' In a leap year 32 January passes the check above; j already equals the count for 1
        ' February, so only the stored date is corrected.
        If kalendertag = 32 And kalendermonat = 1 Then kalendertag = 1 : kalendermonat = 2

        'Bestimmung des Wochentags als integer --> Anzahl der Tage seit dem letzten Samstag
        h = j - 7 * Int(j / 7)

        '0 = Sa, 1 = So, 2 = Mo, 3 = Di, 4 = Mi, 5 = Do, 6 = Fr
        If h = 0 Then wochentag = "Sa" : wochentagenglisch = "Sat"
        ' j is 1 for 1 January 1950, a Sunday, so remainder 0 means Saturday; 15 March 2024 gives
        ' j = 27103 and 27103 - 7 × 3871 = 6, a Friday.
        If h = 1 Then wochentag = "So" : wochentagenglisch = "Sun"
        If h = 2 Then wochentag = "Mo" : wochentagenglisch = "Mon"
        If h = 3 Then wochentag = "Di" : wochentagenglisch = "Tue"
        If h = 4 Then wochentag = "Mi" : wochentagenglisch = "Wed"
        If h = 5 Then wochentag = "Do" : wochentagenglisch = "Thu"
        If h = 6 Then wochentag = "Fr" : wochentagenglisch = "Fri"
    End Sub

End Module
