Partial Module Module1

    ''' <summary>
    ''' Zeigt das Forumgitter (Form1.DataGridView1) als eine Seite in der Druckvorschau, im
    ''' Seitenformat von druckformat ("landscape" quer, sonst hoch).
    ''' </summary>
    Public Sub DruckvorschauZeigen()
        Dim druckdokument As New PrintDocument
        Dim druckvorschau As PrintPreviewDialog

        If druckformat = "landscape" Then
            druckdokument.DefaultPageSettings.Landscape = True
        Else
            druckdokument.DefaultPageSettings.Landscape = False
        End If
        AddHandler druckdokument.PrintPage, AddressOf ForumSeiteDrucken

        druckvorschau = New PrintPreviewDialog
        If optionenglisch = 0 Then
            druckvorschau.Text = "Druckvorschau"
        Else
            druckvorschau.Text = "Printer Preview"
        End If
        druckvorschau.Document = druckdokument
        druckvorschau.ShowDialog()

        druckvorschau.Dispose()
        druckdokument.Dispose()
    End Sub

    ''' <summary>
    ''' Zeichnet das Forumgitter auf die Druckseite: Zellrahmen, Zellbild und Zelltext, gleichmäßig
    ''' so skaliert, dass das Gitter in den Druckbereich passt.
    ''' </summary>
    Private Sub ForumSeiteDrucken(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim zeilen, spalten, i, j As Integer
        Dim gesamtbreite, gesamthöhe, maßstab, x, y, breite, höhe, bildbreite As Single
        Dim zelle As DataGridViewCell
        Dim zelltext As String
        Dim bild As Image
        Dim gitterschrift As Font = Form1.DataGridView1.DefaultCellStyle.Font
        Dim schrift As Font
        Dim zustand As Drawing2D.GraphicsState
        Dim druckbereich As Rectangle

        zeilen = Math.Min(CInt(zeilenmax), Form1.DataGridView1.RowCount)
        spalten = Math.Min(CInt(spaltenmax), Form1.DataGridView1.ColumnCount)
        For j = 0 To spalten - 1
            gesamtbreite = gesamtbreite + Form1.DataGridView1.Columns(j).Width
        Next j
        For i = 0 To zeilen - 1
            gesamthöhe = gesamthöhe + Form1.DataGridView1.Rows(i).Height
        Next i

        ' Mono legt die Vorschauseite immer hochkant an (PageBounds), die Ränder (MarginBounds) aber
        ' schon quer; die Schnittmenge ist unter .NET gleich MarginBounds.
        druckbereich = Rectangle.Intersect(e.MarginBounds, e.PageBounds)
        maßstab = Math.Min(druckbereich.Width / gesamtbreite, druckbereich.Height / gesamthöhe)

        ' Das Gitter misst in Bildschirmpunkten (96 je Zoll), die Druckseite in 1/100 Zoll: eine
        ' Schrift von p Punkt auf dem Bildschirm wird p * 96 / 72 * maßstab * 0,72 Punkt groß.
        schrift = New Font(gitterschrift.FontFamily, gitterschrift.SizeInPoints * maßstab * 0.96!, gitterschrift.Style, GraphicsUnit.Point)

        y = druckbereich.Top
        For i = 0 To zeilen - 1
            höhe = Form1.DataGridView1.Rows(i).Height * maßstab
            x = druckbereich.Left
            For j = 0 To spalten - 1
                breite = Form1.DataGridView1.Columns(j).Width * maßstab
                zelle = Form1.DataGridView1.Rows(i).Cells(j)

                ' Bild und Text bleiben wie im Gitter in ihrer Zelle: das Bild oben links, der Text
                ' rechts daneben.
                zustand = e.Graphics.Save()
                e.Graphics.SetClip(New RectangleF(x, y, breite, höhe))

                bildbreite = 0
                bild = Nothing
                If TypeOf zelle Is TextAndImageCell Then
                    bild = CType(zelle, TextAndImageCell).Image
                End If
                If Not bild Is Nothing Then
                    e.Graphics.DrawImage(bild, x, y, bild.Width * maßstab, bild.Height * maßstab)
                    bildbreite = (bild.Width + 2) * maßstab
                End If

                zelltext = ""
                If Not zelle.Value Is Nothing Then zelltext = zelle.Value.ToString
                If zelltext <> "" And breite > bildbreite Then
                    e.Graphics.DrawString(zelltext, schrift, Brushes.Black, New RectangleF(x + bildbreite, y, breite - bildbreite, höhe))
                End If
                e.Graphics.Restore(zustand)

                e.Graphics.DrawRectangle(Pens.Black, x, y, breite, höhe)
                x = x + breite
            Next j
            y = y + höhe
        Next i

        schrift.Dispose()
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Schreibt das Forumgitter als PDF-Datei in heimpfad (pdfdateiname, pdfdateinameohnepfad) und
    ''' lädt sie in den Ordner pdf auf dem Server hoch.
    ''' </summary>
    Public Sub ForumAlsPDFDrucken()
        Dim dokument As PdfDocument
        Dim seite As PdfPage
        Dim grafik As XGraphics
        Dim rand As Double = 72 ' 1 Zoll, wie die Ränder der Druckvorschau

        ' PdfSharp findet ohne Schriftauflöser keine Schrift (unter Linux immer, unter Windows ohne
        ' UseWindowsFontsUnderWindows); der Auflöser darf nur einmal gesetzt werden.
        If GlobalFontSettings.FontResolver Is Nothing Then
            GlobalFontSettings.FontResolver = New PdfSchriftAuflöser
        End If

        ' Die PDF-Datei heißt wie die Forumdatei, z. B. caldalix-web-05.trm -> caldalix-web-05.pdf.
        pdfdateinameohnepfad = Replace(webdatei, ".trm", ".pdf")
        pdfdateiname = heimpfad & "\" & pdfdateinameohnepfad

        Form1.Cursor = Cursors.WaitCursor
        dokument = New PdfDocument
        seite = dokument.AddPage
        seite.Size = PdfSharp.PageSize.A4
        If druckformat = "landscape" Then
            seite.Orientation = PdfSharp.PageOrientation.Landscape
        Else
            seite.Orientation = PdfSharp.PageOrientation.Portrait
        End If

        grafik = XGraphics.FromPdfPage(seite)
        ForumSeiteZeichnenPDF(grafik, New XRect(rand, rand, seite.Width.Point - 2 * rand, seite.Height.Point - 2 * rand))
        grafik.Dispose()

        dokument.Save(pdfdateiname)
        dokument.Close()

        If transfertyp = "SFTP" Then
            PDFDateiHochladenSFTP()
        Else
            PDFDateiHochladenFTP()
        End If
        Form1.Cursor = Cursors.Default

        If pdfhochladenfehlerflagge = 1 Then
            If optionenglisch = 0 Then
                MsgBox("Die PDF-Datei " & pdfdateiname & " wurde erstellt, konnte aber nicht auf den Server hochgeladen werden.", MsgBoxStyle.Exclamation, "Als PDF drucken")
            Else
                MsgBox("The PDF file " & pdfdateiname & " has been created but could not be uploaded to the server.", MsgBoxStyle.Exclamation, "Print to PDF")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zeichnet das Forumgitter wie ForumSeiteDrucken, aber mit PdfSharp, in den Bereich
    ''' (Maße in Punkt) einer PDF-Seite.
    ''' </summary>
    Private Sub ForumSeiteZeichnenPDF(ByVal grafik As XGraphics, ByVal bereich As XRect)
        Dim zeilen, spalten, i, j As Integer
        Dim gesamtbreite, gesamthöhe, maßstab, x, y, breite, höhe, bildbreite As Double
        Dim zelle As DataGridViewCell
        Dim zelltext As String
        Dim bild As Image
        Dim bildstrom As MemoryStream
        Dim pdfbilder As New Dictionary(Of Image, XImage)
        Dim gitterschrift As Font = Form1.DataGridView1.DefaultCellStyle.Font
        Dim schrift As XFont
        Dim textsetzer As New PdfSharp.Drawing.Layout.XTextFormatter(grafik)
        Dim rahmen As New XPen(XColors.Black, 0.5)
        Dim zustand As XGraphicsState

        zeilen = Math.Min(CInt(zeilenmax), Form1.DataGridView1.RowCount)
        spalten = Math.Min(CInt(spaltenmax), Form1.DataGridView1.ColumnCount)
        For j = 0 To spalten - 1
            gesamtbreite = gesamtbreite + Form1.DataGridView1.Columns(j).Width
        Next j
        For i = 0 To zeilen - 1
            gesamthöhe = gesamthöhe + Form1.DataGridView1.Rows(i).Height
        Next i

        maßstab = Math.Min(bereich.Width / gesamtbreite, bereich.Height / gesamthöhe)

        ' Bildschirmpunkte (96 je Zoll) * maßstab ergeben Punkt auf der Seite, also wird eine
        ' Schrift von p Punkt p * 96 / 72 * maßstab Punkt groß.
        schrift = New XFont(gitterschrift.Name, gitterschrift.SizeInPoints * 96 / 72 * maßstab)

        y = bereich.Top
        For i = 0 To zeilen - 1
            höhe = Form1.DataGridView1.Rows(i).Height * maßstab
            x = bereich.Left
            For j = 0 To spalten - 1
                breite = Form1.DataGridView1.Columns(j).Width * maßstab
                zelle = Form1.DataGridView1.Rows(i).Cells(j)

                ' Bild und Text bleiben wie im Gitter in ihrer Zelle.
                zustand = grafik.Save()
                grafik.IntersectClip(New XRect(x, y, breite, höhe))

                bildbreite = 0
                bild = Nothing
                If TypeOf zelle Is TextAndImageCell Then
                    bild = CType(zelle, TextAndImageCell).Image
                End If
                If Not bild Is Nothing Then
                    ' Jedes Zeichenbild kommt nur einmal als PNG in die PDF-Datei.
                    If Not pdfbilder.ContainsKey(bild) Then
                        bildstrom = New MemoryStream
                        bild.Save(bildstrom, System.Drawing.Imaging.ImageFormat.Png)
                        bildstrom.Position = 0
                        pdfbilder.Add(bild, XImage.FromStream(bildstrom))
                    End If
                    grafik.DrawImage(pdfbilder(bild), x, y, bild.Width * maßstab, bild.Height * maßstab)
                    bildbreite = (bild.Width + 2) * maßstab
                End If

                zelltext = ""
                If Not zelle.Value Is Nothing Then zelltext = zelle.Value.ToString
                If zelltext <> "" And breite > bildbreite Then
                    textsetzer.DrawString(zelltext, schrift, XBrushes.Black, New XRect(x + bildbreite, y, breite - bildbreite, höhe))
                End If
                grafik.Restore(zustand)

                grafik.DrawRectangle(rahmen, x, y, breite, höhe)
                x = x + breite
            Next j
            y = y + höhe
        Next i
    End Sub

    ''' <summary>
    ''' Schriftauflöser für PdfSharp: liefert für jede Schriftfamilie dieselbe TrueType-Datei, unter
    ''' Windows Arial, sonst DejaVu Sans.
    ''' </summary>
    Public Class PdfSchriftAuflöser
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo("Gitterschrift")
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            If My.Computer.FileSystem.FileExists(windowspfad & "\Fonts\arial.ttf") Then
                Return My.Computer.FileSystem.ReadAllBytes(windowspfad & "\Fonts\arial.ttf")
            End If
            Return My.Computer.FileSystem.ReadAllBytes("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf")
        End Function

    End Class

End Module
