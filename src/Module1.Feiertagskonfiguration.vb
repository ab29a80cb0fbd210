' Keeps the on/off state of the thirty check boxes CheckBox0 to CheckBox29 on Form13 in a text
' file named CALDALIX-Web.ftg under heimpfad, and puts those states back on the form later.
' FeiertageKonfigurationSpeichern writes one "1" or "0" line per box in box order, and
' FeiertagKonfigurationLaden reads the lines back in that same order. The line position is the
' only link between a line and its box, so the two methods must keep the same sequence. Both
' methods use file number 1 and close it with FileClose. PrüfenObInternetVerbindungBesteht ends
' the whole application when no network interface is available.
Partial Module Module1

    ''' <summary>
    ''' Builds the file from the current form state, one line per check box. If anything fails, it
    ''' closes the file and shows a critical message box instead of raising the error to the caller.
    ''' </summary>
    Public Sub FeiertageKonfigurationSpeichern()
        'Feiertagskonfiguration in Datei speichern
        On Error GoTo FehlerFeiertageKonfigurationSpeichern
        ' OpenMode.Output creates the file or empties an existing one first, so every save
        ' replaces the whole previous configuration. File number 1 must not already be in use by
        ' another open FileOpen file when this runs.
        FileOpen(1, heimpfad + "\CALDALIX-Web.ftg", OpenMode.Output)

        ' The same variable is reused for every box, and each If/Else block assigns it before it
        ' is printed, so no value carries over from the previous box.
        Dim SchreibWert As String

        If Form13.CheckBox0.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        ' Print adds no line end of its own, so the explicit vbNewLine that follows ends the line.
        ' A checked box therefore gives the line "1" followed by CR LF, and an unchecked box gives
        ' "0" followed by CR LF.
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox1.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox2.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox3.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox4.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox5.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox6.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox7.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox8.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox9.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox10.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox11.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox12.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox13.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox14.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        ' The blocks must stay in ascending box order. Swapping two of them here would make the
        ' loader apply each value to the other box.
        If Form13.CheckBox15.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox16.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox17.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox18.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox19.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox20.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox21.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox22.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox23.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox24.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox25.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox26.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox27.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        If Form13.CheckBox28.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)

        ' The last block also ends its line with vbNewLine, so a complete file has exactly thirty
        ' terminated lines.
        If Form13.CheckBox29.Checked = True Then
            SchreibWert = "1"
        Else
            SchreibWert = "0"
        End If
        Print(1, SchreibWert)
        Print(1, vbNewLine)


        ' FileClose without an argument closes every file opened through FileOpen, which flushes
        ' the written lines to disk.
        FileClose()

        ' Without this exit, a successful save would fall through into the error block and show
        ' the failure message.
        Exit Sub
' This block is reached when the file cannot be opened or a write fails. In the write case, the
' file can be left with fewer than thirty lines, because Output mode had already emptied it.
FehlerFeiertageKonfigurationSpeichern:
        FileClose()
        ' When optionenglisch is 0 the message is in German, and any other value selects English.
        If optionenglisch = 0 Then
            MsgBox("Die Feiertagskonfiguration kann nicht lokal gespeichert werden.", MsgBoxStyle.Critical, "FehlerFeiertageKonfigurationSpeichern")

        Else
            MsgBox("The holiday configuration could not be saved locally.", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Applies the saved states to the Form13 check boxes in the same line order that
    ''' FeiertageKonfigurationSpeichern writes. Any error ends the method silently: no message is
    ''' shown and nothing is returned.
    ''' </summary>
    Public Sub FeiertagKonfigurationLaden()

        'Feiertagskonfiguration aus Datei lesen
        On Error GoTo FehlerFeiertagKonfigurationLaden
        ' If the file does not exist yet, FileOpen raises an error, control goes straight to the
        ' handler, and every check box keeps its current state.
        FileOpen(1, heimpfad + "\CALDALIX-Web.ftg", OpenMode.Input)

        Dim einlesewert As String
        ' LineInput returns the line without its CR LF, so a saved "1" line compares equal to "1"
        ' here.
        einlesewert = LineInput(1)
        ' Only the exact text "1" checks the box. "0", an empty line, or something like " 1" with
        ' a leading space all leave it unchecked.
        If einlesewert = "1" Then
            Form13.CheckBox0.Checked = True
        Else
            Form13.CheckBox0.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox1.Checked = True
        Else
            Form13.CheckBox1.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox2.Checked = True
        Else
            Form13.CheckBox2.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox3.Checked = True
        Else
            Form13.CheckBox3.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox4.Checked = True
        Else
            Form13.CheckBox4.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox5.Checked = True
        Else
            Form13.CheckBox5.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox6.Checked = True
        Else
            Form13.CheckBox6.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox7.Checked = True
        Else
            Form13.CheckBox7.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox8.Checked = True
        Else
            Form13.CheckBox8.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox9.Checked = True
        Else
            Form13.CheckBox9.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox10.Checked = True
        Else
            Form13.CheckBox10.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox11.Checked = True
        Else
            Form13.CheckBox11.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox12.Checked = True
        Else
            Form13.CheckBox12.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox13.Checked = True
        Else
            Form13.CheckBox13.Checked = False
        End If
        ' Each LineInput advances one line, so the fifteenth line always lands on CheckBox14
        ' regardless of its content.
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox14.Checked = True
        Else
            Form13.CheckBox14.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox15.Checked = True
        Else
            Form13.CheckBox15.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox16.Checked = True
        Else
            Form13.CheckBox16.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox17.Checked = True
        Else
            Form13.CheckBox17.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox18.Checked = True
        Else
            Form13.CheckBox18.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox19.Checked = True
        Else
            Form13.CheckBox19.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox20.Checked = True
        Else
            Form13.CheckBox20.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox21.Checked = True
        Else
            Form13.CheckBox21.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox22.Checked = True
        Else
            Form13.CheckBox22.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox23.Checked = True
        Else
            Form13.CheckBox23.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox24.Checked = True
        Else
            Form13.CheckBox24.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox25.Checked = True
        Else
            Form13.CheckBox25.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox26.Checked = True
        Else
            Form13.CheckBox26.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox27.Checked = True
        Else
            Form13.CheckBox27.Checked = False
        End If
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox28.Checked = True
        Else
            Form13.CheckBox28.Checked = False
        End If
        ' The thirtieth line sets CheckBox29. Any lines after it are never read.
        einlesewert = LineInput(1)
        If einlesewert = "1" Then
            Form13.CheckBox29.Checked = True
        Else
            Form13.CheckBox29.Checked = False
        End If

        ' The file is closed here so that a later save can open file number 1 again.
        FileClose()

        Exit Sub
' Reading past the end of a short file raises an error that lands here. For a file with only ten
' lines, CheckBox0 to CheckBox9 get the saved values, the eleventh LineInput fails, and CheckBox10
' to CheckBox29 stay as they were.
FehlerFeiertagKonfigurationLaden:
        FileClose()
    End Sub

    ''' <summary>
    ''' Guards code that needs network access by terminating the program when no connection is
    ''' available. It returns normally only when a network is reported.
    ''' </summary>
    Public Sub PrüfenObInternetVerbindungBesteht()
        ' GetIsNetworkAvailable only reports whether some network interface is up. A positive
        ' result does not prove that an internet server can be reached.
        If Not System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            ' The message is in German when optionenglisch is 0 and in English otherwise. After
            ' the box is closed, the End statement stops the whole application at once, so callers
            ' never regain control in the no-network case.
            If optionenglisch = 0 Then
                MsgBox("Stellen Sie sicher, dass Sie eine Verbindung zum Internet haben.", MsgBoxStyle.Critical, "Internetverbindung")
            Else
                MsgBox("Please make sure you have access to the internet.", MsgBoxStyle.Critical, "Internet Connection")
            End If
            End
        End If
    End Sub

End Module
