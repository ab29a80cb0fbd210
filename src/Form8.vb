Public Class Form8

    Private Sub Form8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Close()
    End Sub

    Private Sub Form8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Close()
    End Sub

    Private Sub Form8_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = Form10.BackgroundImage
        ' Suffix added to the version number; it stays empty unless versionexpressconfig is 1.
        Dim versionzusatz As String = ""
        If versionexpressconfig = 1 Then
            versionzusatz = " EC"
        End If
        If optionenglisch = 0 Then
            Label1.Text = "CALDALIX-Web-Client" & ControlChars.CrLf _
                        & "Version: " & versionnummer & versionzusatz & ControlChars.CrLf & ControlChars.CrLf _
                        & "© 1994 - 2017 Jan Beispiel" & ControlChars.CrLf _
                        & "Englische Texte: Eva Muster" & ControlChars.CrLf & ControlChars.CrLf _
                        & "Lizenznehmer:" & ControlChars.CrLf _
                        & Environment.UserName & ControlChars.CrLf _
                        & lizenznehmer
        Else
            Label1.Text = "CALDALIX-Web-Client" & ControlChars.CrLf _
                        & "Release: " & versionnummer & versionzusatz & ControlChars.CrLf & ControlChars.CrLf _
                        & "© 1994 - 2017 Jan Beispiel" & ControlChars.CrLf _
                        & "English translation: Eva Muster" & ControlChars.CrLf & ControlChars.CrLf _
                        & "Licensee:" & ControlChars.CrLf _
                        & Environment.UserName & ControlChars.CrLf _
                        & lizenznehmer
        End If
        ' The window takes the exact pixel size of the image copied from Form10, so Label1's fixed
        ' coordinates below refer to that image.
        Me.Width = BackgroundImage.Width
        Me.Height = BackgroundImage.Height
        ' Two fixed layouts for Label1: a bildschirmlarge of 1 selects the 10 point font, and any
        ' other value selects the 14 point one.
        If bildschirmlarge = 1 Then
            Label1.Font = New Font("Arial", 10)
            Label1.Left = 253
            Label1.Top = 117
            Label1.Width = 319
            Label1.Height = 262
        Else
            Label1.Font = New Font("Arial", 14)
            Label1.Left = 261
            Label1.Top = 111
            Label1.Width = 312
            Label1.Height = 230
        End If
        CenterToScreen()
    End Sub

    Private Sub Label1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles Label1.DoubleClick
        Close()
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            StartXY = Me.Location
            ' Screen coordinates are kept so the offset stays correct while the window moves under
            ' the cursor.
            DragXY = Me.PointToScreen(New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub Label1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim MausPosScreen As Point = Me.PointToScreen(New Point(e.X, e.Y))
            ' Moves the window by the cursor's screen offset since MouseDown: with StartXY
            ' (100,50), DragXY (300,200) and the cursor now at (320,190), the window goes to
            ' (120,40).
            Me.Location = New Point(StartXY.X + MausPosScreen.X - DragXY.X, _
                                    StartXY.Y + MausPosScreen.Y - DragXY.Y)
        End If
    End Sub

    Private Sub Form8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            StartXY = Me.Location
            DragXY = Me.PointToScreen(New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub Form8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim MausPosScreen As Point = Me.PointToScreen(New Point(e.X, e.Y))
            Me.Location = New Point(StartXY.X + MausPosScreen.X - DragXY.X, _
                                    StartXY.Y + MausPosScreen.Y - DragXY.Y)
        End If
    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

End Class
