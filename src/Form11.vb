''' <summary>
''' Shows a license agreement and closes only through the accept path or ends the program. On load,
''' the window height is fitted to the checkbox. Two global flags, language and variant, then pick
''' one of four license texts for TextBox1, and the English path also relabels the controls. Ticking
''' CheckBox1 enables Button1, which just closes the dialog. Button2 ends the whole application, so
''' declining never returns to the caller.
''' </summary>
Public Class Form11
    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Height is the checkbox's bottom edge plus 50 pixels of margin. For example, a checkbox
        ' at Top 400 with Height 17 gives a 467-pixel window, so moving the checkbox in the
        ' designer also resizes the form.
        Me.Height = CheckBox1.Top + CheckBox1.Height + 50

        ' b holds the chosen license text; every branch below assigns it before it is shown, so it
        ' is never read unset.
        Dim b As String
        ' A value of 0 selects German text and keeps the designer's captions; any other value
        ' selects English and relabels the controls further down.
        If optionenglisch = 0 Then

            ' A value of 1 selects the wording that forbids lending, leasing or transferring the
            ' software; any other value selects the wording that declares it freeware and offers a
            ' paid individualized version.
            If versionexpressconfig = 1 Then
                ' The text is split over two assignments, with the second appending to b. This
                ' first part ends mid-sentence, so the two parts have to be edited as one.
                b = "Der Musterverlag GbR, Musterstadt (im folgenden Verlag genannt) und Max Mustermann (im folgenden Autor genannt) gewährleisten, dass die Software die im schriftlichen Begleitmaterial bezeichneten Merkmale aufweist. Eine Gewährleistung für Fehlerfreiheit wird nicht übernommen." & vbCrLf & vbCrLf & "Der Verlag und der Autor haften nicht für Software- oder Hardwareschäden, die durch dieses Programm entstehen. Ebenso akzeptieren der Verlag und der Autor keine Haftung für Schäden (einschließlich aber nicht ausschließlich für Geschäftsgewinne, Verlust von Geschäftsinformationen oder jegliche andere Verluste) für Lizenznehmer oder Dritte." & vbCrLf & vbCrLf & "Die Software darf nicht verliehen oder nach einer Leasingvereinbarung an "
                b = b & "andere übertragen werden. Die Übertragung der Software an eine andere Person ist nicht zulässig. Sie dürfen keine unrechtmäßigen Kopien dieser Software herstellen oder verbreiten." & vbCrLf & vbCrLf & "CALDALIX (Comprehensive Patient Administrator) und CALDALIX-Web-Client sind urheberrechtlich geschützt. Verboten sind alle umgekehrten Operationen, Disassemblierungen, Decompilierungen oder Modifikationen der Software." & vbCrLf & vbCrLf & "Mit Verwendung dieser Software erklären Sie sich damit einverstanden, dass bei Ihrer An- und Abmeldung am Server sowie bei allen Ihren Einträgen das Datum Ihres Eintrags, Ihr Windows-Benutzername und Ihre CALDALIX-Web-Adresse protokolliert werden. Diese Daten sind für jeden Anwender, der Schreib- oder Lesezugriff auf die Foren hat, sichtbar." & vbCrLf & vbCrLf & "Diese Software nutzt das Open Source Projekt WinSCP. Weitere Informationen zu WinSCP finden Sie unter https://winscp.net." & vbCrLf & vbCrLf & "Sollten sich im Zusammenhang mit der Software Fragen ergeben, so können Sie über https://www.musterverlag.example/caldalix-web-client/kontakt.php mit uns in Kontakt treten." & vbCrLf & vbCrLf & "Max Mustermann, Musterverlag GbR, Musterstadt im April 2017"
            Else
                ' Here the first part ends with a full sentence, so the continuation on the next
                ' line begins with its own vbCrLf pair to keep the paragraph break.
                b = "Der Musterverlag GbR, Musterstadt (im folgenden Verlag genannt) und Max Mustermann (im folgenden Autor genannt) gewährleisten, dass die Software die im schriftlichen Begleitmaterial bezeichneten Merkmale aufweist. Eine Gewährleistung für Fehlerfreiheit wird nicht übernommen." & vbCrLf & vbCrLf & "Der Verlag und der Autor haften nicht für Software- oder Hardwareschäden, die durch dieses Programm entstehen. Ebenso akzeptieren der Verlag und der Autor keine Haftung für Schäden (einschließlich aber nicht ausschließlich für Geschäftsgewinne, Verlust von Geschäftsinformationen oder jegliche andere Verluste) für Lizenznehmer oder Dritte." & vbCrLf & vbCrLf & "CALDALIX-Web-Client ist Freeware, Sie dürfen beliebig viele Kopien dieser Software herstellen und verbreiten. Es kann eine individualisierte Version der Software gegen Honorar bestellt werden, in der die Anmeldung am Server automatisiert ist, so dass Ihre Klienten den Serverzugang bei der ersten Nutzung der Software nicht selbst konfigurieren müssen."
                b = b & vbCrLf & vbCrLf & "CALDALIX (Comprehensive Patient Administrator) und CALDALIX-Web-Client sind urheberrechtlich geschützt. Verboten sind alle umgekehrten Operationen, Disassemblierungen, Decompilierungen oder Modifikationen der Software." & vbCrLf & vbCrLf & "Mit Verwendung dieser Software erklären Sie sich damit einverstanden, dass bei Ihrer An- und Abmeldung am Server sowie bei allen Ihren Einträgen das Datum Ihres Eintrags, Ihr Windows-Benutzername und Ihre CALDALIX-Web-Adresse protokolliert werden. Diese Daten sind für jeden Anwender, der Schreib- oder Lesezugriff auf die Foren hat, sichtbar." & vbCrLf & vbCrLf & "Diese Software nutzt das Open Source Projekt WinSCP. Weitere Informationen zu WinSCP finden Sie unter https://winscp.net." & vbCrLf & vbCrLf & "Sollten sich im Zusammenhang mit der Software Fragen ergeben, so können Sie über https://www.musterverlag.example/caldalix-web-client/kontakt.php mit uns in Kontakt treten." & vbCrLf & vbCrLf & "Max Mustermann, Musterverlag GbR, Musterstadt im April 2017"
            End If

            ' Paragraphs are separated by vbCrLf pairs, which appear as blank lines only when
            ' TextBox1 is multiline.
            TextBox1.Text = b
        Else
            If versionexpressconfig = 1 Then
                ' English counterpart of the restrictive German text, split the same way, with the
                ' first part breaking mid-sentence.
                b = "The Musterverlag GbR, Musterstadt (hereinafter the ‘Publisher’) and Max Mustermann (hereinafter the ‘Author’) ensure that the software contains the same designated features as in the written supplemental material. A guarantee for accuracy is not assumed." & vbCrLf & vbCrLf & "The Publisher and the Author are not responsible for damages to software or hardware incurred in connection with this program. Likewise, the Publisher and the Author do not accept any liability for damages (including but not limited to business profits, loss of business information or any other loss) to third parties or licensees." & vbCrLf & vbCrLf & "The software may not be lent or otherwise leased through a contract "
                b = b & "to other parties. The assignment of the software to another person is not permitted. You may not make or distribute any illegal copies of this software." & vbCrLf & vbCrLf & "CALDALIX (Comprehensive Patient Administrator) and CALDALIX-Web-Client are protected by copyright. Further, all opposite or reversed operations, disassembling, decompilation or modification of the software is forbidden." & vbCrLf & vbCrLf & "By using this software you agree that, at the time of your log-on and log-off to the server as well as at the time of all your entries, the date of your entries, your Windows user name and your CALDALIX-Web address will be given to protocol. This information is visible for all users who have written or reading access to the forums." & vbCrLf & vbCrLf & "This software uses Open Source Project WinSCP. You can find further Information regarding WinSCP at https://winscp.net." & vbCrLf & vbCrLf & "Should questions arise in connection with the software, you can contact us at https://www.musterverlag.example/caldalix-web-client/kontakt.php." & vbCrLf & vbCrLf & "Max Mustermann, Musterverlag GbR, Musterstadt, April 2017"
            Else
                ' English freeware text, matching the German freeware branch in paragraph order
                ' and breaks.
                b = "The Musterverlag GbR, Musterstadt (hereinafter the ‘Publisher’) and Max Mustermann (hereinafter the ‘Author’) ensure that the software contains the same designated features as in the written supplemental material. A guarantee for accuracy is not assumed." & vbCrLf & vbCrLf & "The Publisher and the Author are not responsible for damages to software or hardware incurred in connection with this program. Likewise, the Publisher and the Author do not accept any liability for damages (including but not limited to business profits, loss of business information or any other loss) to third parties or licensees." & vbCrLf & vbCrLf & "CALDALIX-Web-Client is Freeware, you may make as many copies of this software as you wish and distribute them accordingly. An individualized version of the software can be ordered for a fee in which the registration / log-on is automatic so that your clients do not have to configure the software when using it for the first time."
                b = b & vbCrLf & vbCrLf & "CALDALIX (Comprehensive Patient Administrator) and CALDALIX-Web-Client are protected by copyright. Further, all opposite or reversed operations, disassembling, decompilation or modification of the software is forbidden." & vbCrLf & vbCrLf & "By using this software you agree that, at the time of your log-on and log-off to the server as well as at the time of all your entries, the date of your entries, your Windows user name and your CALDALIX-Web address will be given to protocol. This information is visible for all users who have written or reading access to the forums." & vbCrLf & vbCrLf & "This software uses Open Source Project WinSCP. You can find further Information regarding WinSCP at https://winscp.net." & vbCrLf & vbCrLf & "Should questions arise in connection with the software, you can contact us at https://www.musterverlag.example/caldalix-web-client/kontakt.php." & vbCrLf & vbCrLf & "Max Mustermann, Musterverlag GbR, Musterstadt, April 2017"
            End If

            TextBox1.Text = b
            ' Only the English branch sets these captions. The German captions come from the
            ' designer, so changing a German label means editing the form design rather than this
            ' code.
            CheckBox1.Text = "I accept the conditions of this license agreement."
            Button2.Text = "Cancel"
            Me.Text = "License agreement"
        End If


    End Sub
    ''' <summary>
    ''' End terminates the whole application at once, without running the normal closing events of
    ''' other forms. Declining the license therefore never returns control to the code that showed
    ''' this dialog.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub
    ''' <summary>
    ''' Button1 is usable only while the box is ticked, and unticking disables it again. Its state
    ''' before the first change comes from the designer.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Acceptance records nothing here; the dialog simply closes and control returns to whoever
    ''' showed it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
