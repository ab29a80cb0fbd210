' Prepares the forum selection window and then runs the login dialog for the chosen forum.
' Form4Vorbereiten queries one documentation slot (number -4) and forums 1 to 20 in turn, all
' through shared module variables: for each it sets forumnummer, clears webdateizeit, forumname
' and forumonlineflagge, calls VersionBestimmen and ForumInfosDownstreamen, and then reads
' keineverbindungzumserverflagge, forumonlineflagge and forumname into a Form4 button and
' forumonlineflaggefeld, while Form10 shows progress. PassworteAbfragen then builds Form5 from
' forumnummer, forumname and forumonlineflagge as they stand when it is called, and uses
' forumwahlabbruchflagge to tell a cancelled dialog from a completed one.
Partial Module Module1


    ''' <summary>
    ''' Fills every forum button on Form4 with a status image and a name, showing Form10 as a
    ''' progress window while the downloads run, and then brings Form4 to the front.
    ''' </summary>
    Sub Form4Vorbereiten()

        ' Only the English setting replaces captions here, so with any other value the button and
        ' window texts keep whatever they had before.
        If optionenglisch = 1 Then
            Form4.Button23.Text = "Users"
            Form4.Button21.Text = "Close"
            Form4.Button24.Text = "Docs"
            Form4.Text = "Select a Forum"
        End If

        If versionexpressconfig = 1 Then
            Form4.Button25.Visible = False
        Else
            Form4.Button25.Visible = True
        End If

        ' Runs before the IP check and before any server query.
        PrüfeAufConfigSperre()

        ' The option is compared as the string "1". If the IP check sets idadresseblockflagge to
        ' 1, the GoTo skips every forum query, so the buttons keep their earlier text and images
        ' and forumonlineflaggefeld is left unchanged.
        If optionzugriffipabhängig = "1" Then
            IPAdressListeDownstreamen()
            IPAdressePrüfen()
            If idadresseblockflagge = 1 Then GoTo ausblenden
        End If

        ' Both flags are cleared before the forum queries below, so a value left from an earlier
        ' run does not carry over.
        keinedateiflagge = 0
        foruminitialisierenflagge = 0

        ' Label1 is only rewritten in the English branch, so in German it keeps its designer text.
        If optionenglisch = 0 Then
            Form10.Label2.Text = "Willkommen " & Environment.UserName & vbNewLine & lizenznehmer
        Else
            Form10.Label2.Text = "Welcome " & Environment.UserName & vbNewLine & lizenznehmer
            Form10.Label1.Text = "CALDALIX-Web-Client is connecting to the Server..."
        End If

        ' DoEvents lets Form10 paint and come to the front before the downloads below hold the UI
        ' thread.
        Form10.ProgressBar1.Value = 7
        Form10.Visible = True
        ' From here to the end of the procedure, a runtime error resumes at the next statement, so
        ' a failing activation or download does not stop the remaining forum slots from loading.
        On Error Resume Next
        AppActivate(System.Diagnostics.Process.GetCurrentProcess.Id)
        Form10.Activate()
        Application.DoEvents()

        Form10.ProgressBar1.Value = 10

        ' Slot -4 feeds Button24 (the "Docs" button) and uses PictureBox4, 5 and 6 instead of 1, 2
        ' and 3. Its button text is never set from forumname, and its flag goes to index 0 of
        ' forumonlineflaggefeld. The shared variables are cleared first because
        ' ForumInfosDownstreamen reports its results only through them.
        forumnummer = -4
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        ' Three outcomes: connection failed gives PictureBox5; connected gives PictureBox4, which
        ' is replaced by PictureBox6 when the flag is "0". Any other flag value, including an
        ' empty one, keeps PictureBox4.
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button24.Image = Form4.PictureBox4.Image
            If forumonlineflagge = "0" Then
                Form4.Button24.Image = Form4.PictureBox6.Image
            End If

        Else
            Form4.Button24.Image = Form4.PictureBox5.Image
        End If
        ' The flag is stored even when the connection failed, in which case it holds whatever
        ' ForumInfosDownstreamen left, possibly the cleared empty string.
        forumonlineflaggefeld(0) = forumonlineflagge

        Form10.ProgressBar1.Value = 15

        ' Forums 1 to 20 repeat the same block with ButtonN, forumonlineflaggefeld(N) and
        ' PictureBox1 (connected), PictureBox3 (connected and flag "0") or PictureBox2 (no
        ' connection). For example, forum 7 reached with flag "0" shows PictureBox3 on Button7.
        forumnummer = 1
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button1.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button1.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button1.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(1) = forumonlineflagge
        ' forumname was cleared before the call, so the button text is empty unless the download
        ' supplied a name.
        Form4.Button1.Text = forumname

        ' The progress value rises by 10 per forum from here on, reaching 200 just before forum
        ' 20. If it exceeds the bar's Maximum, the assignment raises an error that the earlier On
        ' Error Resume Next skips, and the bar stays where it was.
        Form10.ProgressBar1.Value = 20

        forumnummer = 2
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button2.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button2.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button2.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(2) = forumonlineflagge
        Form4.Button2.Text = forumname

        Form10.ProgressBar1.Value = 30

        forumnummer = 3
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button3.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button3.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button3.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(3) = forumonlineflagge
        Form4.Button3.Text = forumname

        Form10.ProgressBar1.Value = 40

        forumnummer = 4
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button4.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button4.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button4.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(4) = forumonlineflagge
        Form4.Button4.Text = forumname

        Form10.ProgressBar1.Value = 50

        forumnummer = 5
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button5.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button5.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button5.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(5) = forumonlineflagge
        Form4.Button5.Text = forumname

        Form10.ProgressBar1.Value = 60

        forumnummer = 6
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button6.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button6.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button6.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(6) = forumonlineflagge
        Form4.Button6.Text = forumname

        Form10.ProgressBar1.Value = 70

        forumnummer = 7
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button7.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button7.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button7.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(7) = forumonlineflagge
        Form4.Button7.Text = forumname

        Form10.ProgressBar1.Value = 80

        forumnummer = 8
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button8.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button8.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button8.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(8) = forumonlineflagge
        Form4.Button8.Text = forumname

        Form10.ProgressBar1.Value = 90

        forumnummer = 9
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button9.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button9.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button9.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(9) = forumonlineflagge
        Form4.Button9.Text = forumname

        ' Values from 110 upward are assigned in the same way; nothing here adjusts the bar's
        ' Maximum.
        Form10.ProgressBar1.Value = 100

        forumnummer = 10
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button10.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button10.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button10.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(10) = forumonlineflagge
        Form4.Button10.Text = forumname

        Form10.ProgressBar1.Value = 110

        forumnummer = 11
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button11.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button11.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button11.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(11) = forumonlineflagge
        Form4.Button11.Text = forumname

        Form10.ProgressBar1.Value = 120

        forumnummer = 12
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button12.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button12.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button12.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(12) = forumonlineflagge
        Form4.Button12.Text = forumname

        Form10.ProgressBar1.Value = 130

        forumnummer = 13
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button13.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button13.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button13.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(13) = forumonlineflagge
        Form4.Button13.Text = forumname

        Form10.ProgressBar1.Value = 140

        forumnummer = 14
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button14.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button14.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button14.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(14) = forumonlineflagge
        Form4.Button14.Text = forumname

        Form10.ProgressBar1.Value = 150

        forumnummer = 15
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button15.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button15.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button15.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(15) = forumonlineflagge
        Form4.Button15.Text = forumname

        Form10.ProgressBar1.Value = 160

        forumnummer = 16
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button16.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button16.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button16.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(16) = forumonlineflagge
        Form4.Button16.Text = forumname

        Form10.ProgressBar1.Value = 170

        forumnummer = 17
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button17.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button17.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button17.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(17) = forumonlineflagge
        Form4.Button17.Text = forumname

        Form10.ProgressBar1.Value = 180

        forumnummer = 18
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button18.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button18.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button18.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(18) = forumonlineflagge
        Form4.Button18.Text = forumname

        Form10.ProgressBar1.Value = 190

        forumnummer = 19
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button19.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button19.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button19.Image = Form4.PictureBox2.Image
        End If
        forumonlineflaggefeld(19) = forumonlineflagge
        Form4.Button19.Text = forumname

        Form10.ProgressBar1.Value = 200

        forumnummer = 20
        VersionBestimmen()
        webdateizeit = ""
        forumname = ""
        forumonlineflagge = ""
        ForumInfosDownstreamen()
        If keineverbindungzumserverflagge = 0 Then
            Form4.Button20.Image = Form4.PictureBox1.Image
            If forumonlineflagge = "0" Then
                Form4.Button20.Image = Form4.PictureBox3.Image
            End If
        Else
            Form4.Button20.Image = Form4.PictureBox2.Image
        End If
        ' The last slot; after it, forumnummer, forumname and forumonlineflagge still hold forum
        ' 20's values.
        forumonlineflaggefeld(20) = forumonlineflagge
        Form4.Button20.Text = forumname

' Reached both after a normal load and directly from the blocked-IP jump, so the windows below are
' hidden in either case.
ausblenden:

        Form10.Hide()
        Form1.Hide()

        ' The freshly downloaded forum file time is copied into forumdateizeitalt, so that value
        ' is kept after forumdateizeit is fetched again.
        ForumDateiZeitDownstreamen()
        forumdateizeitalt = forumdateizeit

        ' The activation is repeated so that Form4, not the hidden Form10, ends up in the
        ' foreground.
        On Error Resume Next
        AppActivate(System.Diagnostics.Process.GetCurrentProcess.Id)
        Form4.Activate()

    End Sub

    ''' <summary>
    ''' Reads forumnummer, forumname and forumonlineflagge as they are at call time; if nothing has
    ''' set them since Form4Vorbereiten, they still describe forum 20.
    ''' </summary>
    Sub PassworteAbfragen()

        ' Prefills the password box from passwortspeicher, taking column 2 of the row indexed by
        ' forumnummer.
        Form5.TextBox1.Text = passwortspeicher(forumnummer, 2)
        ' Both helpers run before the dialog opens, so their work is done by the time Form5 is
        ' shown modally.
        GitterAutoSizeAbschalten()
        LadeProzess()
        If optionenglisch = 0 Then
            Form5.Text = "Anmeldung im Forum " & forumname
        Else
            Form5.Text = "Accessing Forum " & forumname
        End If

        ' A flag of "0" forces the first option and disables the other two. Any other value,
        ' including an empty one, selects the second option and re-enables both, which undoes a
        ' previous "0" setup on the reused form.
        If forumonlineflagge = "0" Then
            Form5.RadioButton1.Checked = True
            Form5.RadioButton2.Enabled = False
            Form5.RadioButton3.Enabled = False
        Else
            Form5.RadioButton2.Checked = True
            Form5.RadioButton2.Enabled = True
            Form5.RadioButton3.Enabled = True
        End If

        ' The flag is reset before the modal dialog, so only Form5 setting it to 1 counts as a
        ' cancel. In that case Form1 is closed and the method returns without hiding Form4.
        forumwahlabbruchflagge = 0
        Form5.ShowDialog()
        If forumwahlabbruchflagge = 1 Then
            Form1.Close()
            Exit Sub
        End If
        Form1.Label45.Enabled = False
        ' With And rather than AndAlso, both comparisons are always evaluated. Form12 appears
        ' modally only when the option is "1" and the user type is not "admin".
        If optionhinweiszuforumobligatzeigen = "1" And benutzertyp <> "admin" Then
            Form12.ShowDialog()
        End If
        ' Form1 is made visible before Form4 is hidden, so a window is on screen at every point of
        ' the switch.
        Form1.Visible = True

        Form4.Hide()
    End Sub

End Module
