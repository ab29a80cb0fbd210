''' <summary>
''' Shows two side-by-side grids, the left one tied to the login list and the right one to the
''' logout list, and keeps them current with a timer that polls the remote file time of each list.
''' When either time differs from its stored value, the timer calls BenutzerAnUndAbmeldungenZeigen.
''' If cpamasterfreischaltung is 1, the form also offers copy buttons, delete-list buttons,
''' right-click copy of a cell and Delete-key removal of a single user; otherwise those controls are
''' hidden and their handlers do nothing. GitterZeile is the shared state: the cell handlers of both
''' grids write the current row into it, and the KeyDown handlers read it to pick the user. Every
''' path that touches a list first sets forumnummer (-2 for the login list, -3 for the logout list)
''' and calls VersionBestimmen before it uses webdatei or webdateizeit.
''' </summary>
Public Class Form22
    
    ''' <summary>
    ''' Declared without a type, so it is an Object. Both grids write into this one field, so it
    ''' holds the row last entered or clicked in either grid.
    ''' </summary>
    Dim GitterZeile

    ''' <summary>
    ''' Splits the free width evenly between the grids. For example, with Me.Width 1000 and
    ''' DataGridView1.Left 20, each grid gets (1000-20-50)/2 = 465 pixels, and DataGridView2 starts
    ''' at 20+465+10 = 495.
    ''' </summary>
    Sub RoutineForm22Resize()

        DataGridView1.Width = (Me.Width - DataGridView1.Left - 50) / 2

        DataGridView2.Width = (Me.Width - DataGridView1.Left - 50) / 2
        DataGridView2.Left = DataGridView1.Left + DataGridView1.Width + 10

        ' Uses the button visibility set in Form22_Load as the mode flag. In master mode the grid
        ' height leaves room for a 20-pixel gap, the button row and Label1 below it.
        If Button1.Visible = False Then
            DataGridView1.Height = Me.Height - DataGridView1.Top - 60
        Else
            DataGridView1.Height = Me.Height - DataGridView1.Top - Button1.Height - 90 - Label1.Height
            Button1.Top = DataGridView1.Top + DataGridView1.Height + 20

            Button2.Top = Button1.Top
            Button3.Top = Button1.Top
            Button4.Top = Button1.Top
            Button2.Left = DataGridView1.Left + DataGridView1.Width - Button2.Width
            Button3.Left = DataGridView2.Left
            Button4.Left = DataGridView2.Left + DataGridView2.Width - Button4.Width
            Label1.Top = Button1.Top + Button1.Height + 10
        End If


        ' Runs after both branches so that the right grid always matches the left grid's final
        ' height.
        DataGridView2.Height = DataGridView1.Height

    End Sub

  
    Private Sub Form22_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops polling so that no Tick runs against a closing form.
        Timer1.Enabled = False
    End Sub

    Private Sub Form22_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = Form1.BackgroundImage
        Timer1.Enabled = True

        If cpamasterfreischaltung = 1 Then
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Button4.Visible = True
            Label1.Top = Button1.Top + Button1.Height + 10
            Label1.Visible = True
        Else
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            Label1.Visible = False
            ' Without master rights, the form shrinks to fit the grid. The next branch then gives
            ' the grid the same height back: with Top 30 and Height 300, Me.Height becomes 390,
            ' and 390-30-60 = 300.
            Me.Height = DataGridView1.Top + DataGridView1.Height + 60
        End If

        If cpamasterfreischaltung = 0 Then
            DataGridView1.Height = Me.Height - DataGridView1.Top - 60
        Else
            ' This first pass reserves 80 pixels and no label height. It is overwritten by the
            ' pass after Me.Refresh, which uses the same formula as RoutineForm22Resize.
            DataGridView1.Height = Me.Height - DataGridView1.Top - Button1.Height - 80
            Button1.Top = DataGridView1.Top + DataGridView1.Height + 20

            Button2.Top = Button1.Top
            Button3.Top = Button1.Top
            Button4.Top = Button1.Top
            Label1.Top = Button1.Top + Button1.Height + 10
            Button2.Left = DataGridView1.Left + DataGridView1.Width - Button2.Width
            Button3.Left = DataGridView2.Left
            Button4.Left = DataGridView2.Left + DataGridView2.Width - Button4.Width

        End If

        DataGridView2.Height = DataGridView1.Height

        ' Only value 1 switches the texts to English; any other value keeps the designer texts.
        If optionenglisch = 1 Then

            Me.Text = "Users"
            Button1.Text = "Copy List"
            Button2.Text = "Delete List"
            Button3.Text = "Copy List"
            Button4.Text = "Delete List"
            Label1.Text = "Right Mouseclick: Copy  |  DEL-Button: Delete"

        End If
        Me.Refresh()

        ' Recomputes the master layout with the RoutineForm22Resize formula, which also subtracts
        ' Label1.Height. This way the form looks the same on load as it does after a later resize.
        If cpamasterfreischaltung = 1 Then
            DataGridView1.Height = Me.Height - DataGridView1.Top - Button1.Height - 90 - Label1.Height
            DataGridView2.Height = DataGridView1.Height
            Button1.Top = DataGridView1.Top + DataGridView1.Height + 20
            Button2.Top = Button1.Top
            Button3.Top = Button1.Top
            Button4.Top = Button1.Top
            Button2.Left = DataGridView1.Left + DataGridView1.Width - Button2.Width
            Button3.Left = DataGridView2.Left
            Button4.Left = DataGridView2.Left + DataGridView2.Width - Button4.Width
            Label1.Top = Button1.Top + Button1.Height + 10
        End If

        Me.Refresh()
    End Sub

    Private Sub Form22_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Every resize reapplies the layout, including the resizes caused by setting Me.Height in
        ' Form22_Load.
        RoutineForm22Resize()

    End Sub

    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Records the row for the Delete-key handler. A header cell gives -1 here.
        GitterZeile = e.RowIndex

    End Sub
    ''' <summary>
    ''' A right click copies only a non-empty cell value. The handler returns at once without master
    ''' rights.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If cpamasterfreischaltung <> 1 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim wert As String = ""
            ' Errors are skipped, for example Item failing on a header click (RowIndex -1) or a
            ' DBNull value. In that case wert stays "" and nothing is copied. A Nothing value also
            ' compares equal to "", so the clipboard is left untouched.
            On Error Resume Next
            wert = DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value
            If wert <> "" Then
                Clipboard.Clear()
                Clipboard.SetText(wert)
                If optionenglisch = 0 Then
                    MsgBox("Der Inhalt der Zelle wurde in die Zwischenablage kopiert.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Kopieren")
                Else
                    MsgBox("The information from the cell has been copied to the clipboard.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Copy")
                End If
            End If
        End If
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Records the row on content clicks too, just as CellEnter does.
        GitterZeile = e.RowIndex


    End Sub
    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        GitterZeile = e.RowIndex

    End Sub
    Private Sub DataGridView2_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEnter
        GitterZeile = e.RowIndex

    End Sub
    Private Sub DataGridView2_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDown
        ' Same right-click copy as in DataGridView1_CellMouseDown, applied to the right grid.
        If cpamasterfreischaltung <> 1 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim wert As String = ""
            On Error Resume Next
            wert = DataGridView2.Item(e.ColumnIndex, e.RowIndex).Value
            If wert <> "" Then
                Clipboard.Clear()
                Clipboard.SetText(wert)
                If optionenglisch = 0 Then
                    MsgBox("Der Inhalt der Zelle wurde in die Zwischenablage kopiert.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Kopieren")
                Else
                    MsgBox("The information from the cell has been copied to the clipboard.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Copy")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the left grid as text, one line per row, with column 0 and column 1 separated by a
    ''' tab. Rows ("u1","t1") and ("u2","t2") give
    ''' "u1&lt;TAB&gt;t1&lt;CR&gt;&lt;LF&gt;u2&lt;TAB&gt;t2".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim benutzer As String
        Dim zeit As String
        Dim exportzeile As String = ""

        ' Clearing first means that an empty grid leaves an empty clipboard, not the previous
        ' content.
        Clipboard.Clear()

        For R As Integer = 0 To DataGridView1.Rows.Count - 1
            benutzer = DataGridView1.Item(0, R).Value
            zeit = DataGridView1.Item(1, R).Value

            exportzeile = exportzeile & benutzer & vbTab & zeit & vbNewLine
        Next R

        ' Drops the final line break so the pasted text ends on the last row.
        If Strings.Right(exportzeile, 2) = vbNewLine Then
            exportzeile = Strings.Left(exportzeile, (Len(exportzeile) - 2))
        End If

        ' With zero rows, exportzeile stays "". Clipboard.SetText rejects an empty string, so the
        ' call is skipped.
        If exportzeile <> "" Then
            Clipboard.SetText(exportzeile)
        End If


    End Sub

    ''' <summary>
    ''' Same export as Button1_Click, reading columns 0 and 1 of the right grid.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim benutzer As String
        Dim zeit As String
        Dim exportzeile As String = ""

        Clipboard.Clear()

        For R As Integer = 0 To DataGridView2.Rows.Count - 1
            benutzer = DataGridView2.Item(0, R).Value
            zeit = DataGridView2.Item(1, R).Value

            exportzeile = exportzeile & benutzer & vbTab & zeit & vbNewLine
        Next R

        If Strings.Right(exportzeile, 2) = vbNewLine Then
            exportzeile = Strings.Left(exportzeile, (Len(exportzeile) - 2))
        End If

        If exportzeile <> "" Then
            Clipboard.SetText(exportzeile)
        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If optionenglisch = 0 Then
            ' DefaultButton2 makes No the default, so pressing Enter does not delete the list.
            Response = MsgBox("Wollen Sie die Liste wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Liste angemeldeter Benutzer")
        Else
            Response = MsgBox("Are you sure you want to delete the whole list?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Users Logged On")
        End If
        ' The box offers only Yes and No, so every other path continues with Yes.
        If Response = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Selects the login list before VersionBestimmen, which runs ahead of the write to
        ' heimpfad\webdatei.
        forumnummer = -2
        VersionBestimmen()

        ' Any error while writing or uploading jumps to Fehler, which closes the file, resets the
        ' cursor and shows the error. The success message and Me.Close are then skipped, and the
        ' form stays open.
        On Error GoTo Fehler
        ' OpenMode.Output truncates the file, so only the "CALDALIX-WebFile" header and a line break
        ' remain. That empties the list.
        FileOpen(1, (heimpfad + "\" + webdatei), OpenMode.Output)
        Print(1, "CALDALIX-WebFile")
        Print(1, vbNewLine)
        FileClose()
        ' Uploads only when Form1.CheckBox1 is checked. transfertyp picks SFTP or FTP, and any
        ' other value uploads nothing while the success message still appears.
        If Form1.CheckBox1.Checked = True Then
            Form1.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If transfertyp = "SFTP" Then
                DateiHochladenSFTP()
            End If
            If transfertyp = "FTP" Then
                DateiHochladenFTP()
            End If
            Form1.Cursor = System.Windows.Forms.Cursors.Default
        End If

        If optionenglisch = 0 Then
            MsgBox("Die Liste angemeldeter Benutzer wurde gelöscht.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Liste angemeldeter Benutzer")
        Else
            MsgBox("The whole list of users logged on has been deleted.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Users Logged On")
        End If

        ' Closing only on success lets the user see the emptied list only after a reopen; after an
        ' error the form stays open.
        Me.Close()

        Exit Sub
Fehler:
        ' FileClose without arguments closes every file opened with FileOpen, so file number 1 is
        ' released even if the error happened before the regular FileClose.
        FileClose()
        Form1.Cursor = System.Windows.Forms.Cursors.Default
        If optionenglisch = 0 Then
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Liste angemeldeter Benutzer")
        Else
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Users Logged On")
        End If
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If optionenglisch = 0 Then
            Response = MsgBox("Wollen Sie die Liste wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Liste abgemeldeter Benutzer")
        Else
            Response = MsgBox("Are you sure you want to delete the whole list?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Users Logged Out")
        End If
        If Response = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Uses the same flow as Button2_Click but selects the logout list.
        forumnummer = -3
        VersionBestimmen()

        ' As in Button2_Click, any error jumps to the Fehler block below. That block skips the
        ' success message and keeps the form open.
        On Error GoTo Fehler
        FileOpen(1, (heimpfad + "\" + webdatei), OpenMode.Output)
        Print(1, "CALDALIX-WebFile")
        Print(1, vbNewLine)
        FileClose()
        If Form1.CheckBox1.Checked = True Then
            Form1.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If transfertyp = "SFTP" Then
                DateiHochladenSFTP()
            End If
            If transfertyp = "FTP" Then
                DateiHochladenFTP()
            End If
            Form1.Cursor = System.Windows.Forms.Cursors.Default
        End If

        If optionenglisch = 0 Then
            MsgBox("Die Liste abgemeldeter Benutzer wurde gelöscht.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Liste abgemeldeter Benutzer")
        Else
            MsgBox("The whole list of users logged out has been deleted.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Users Logged Out")
        End If

        Me.Close()

        Exit Sub
Fehler:
        FileClose()
        Form1.Cursor = System.Windows.Forms.Cursors.Default
        If optionenglisch = 0 Then
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Liste abgemeldeter Benutzer")
        Else
            MsgBox(ErrorToString(), MsgBoxStyle.Critical, "Users Logged Out")
        End If
    End Sub


    ''' <summary>
    ''' Checks both lists on each tick and redraws at most once, even if both changed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim neueanzeige As Integer = 0

        forumnummer = -2
        VersionBestimmen()
        WebDateiZeitDownstreamen()
        ' webdateizeit has to be compared right here, because the download for the logout list
        ' below overwrites it.
        If webdateizeit <> loginwebdateizeitalt Then neueanzeige = 1


        forumnummer = -3
        VersionBestimmen()
        WebDateiZeitDownstreamen()
        If webdateizeit <> logoutwebdateizeitalt Then neueanzeige = 1

        ' This handler only reads loginwebdateizeitalt and logoutwebdateizeitalt and never writes
        ' them.
        If neueanzeige = 1 Then BenutzerAnUndAbmeldungenZeigen()

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' "And" evaluates both operands. Only the Delete key in master mode goes on.
        If e.KeyCode = Keys.Delete And cpamasterfreischaltung = 1 Then

            ' Takes the user from column 0 of the last recorded row. LöschBenutzer is the shared
            ' field that is set just before LöscheBenutzerAusAnmeldeliste runs.
            LöschBenutzer = DataGridView1.Item(0, GitterZeile).Value

            If optionenglisch = 0 Then
                Response = MsgBox("Soll " + LöschBenutzer + " aus der Liste entfernt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Benutzer entfernen")
            Else
                Response = MsgBox("Do you want delete " + LöschBenutzer + "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Delete User")
            End If

            ' Removal happens only on Yes. No leaves both the list and the grid unchanged.
            If Response = MsgBoxResult.Yes Then
                LöscheBenutzerAusAnmeldeliste()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub DataGridView2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyDown
        ' Same flow as DataGridView1_KeyDown, but the user is removed from the logout list through
        ' LöscheBenutzerAusAbmeldeliste.
        If e.KeyCode = Keys.Delete And cpamasterfreischaltung = 1 Then

            LöschBenutzer = DataGridView2.Item(0, GitterZeile).Value

            If optionenglisch = 0 Then
                Response = MsgBox("Soll " + LöschBenutzer + " aus der Liste entfernt werden?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Benutzer entfernen")
            Else
                Response = MsgBox("Do you want delete " + LöschBenutzer + "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Delete User")
            End If

            If Response = MsgBoxResult.Yes Then
                LöscheBenutzerAusAbmeldeliste()
            Else
                Exit Sub
            End If
        End If
    End Sub

    
End Class
