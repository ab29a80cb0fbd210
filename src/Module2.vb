Module Module2

    ''' <summary>
    ''' Spalte für DataGridView, deren Zellen neben ihrem Text ein Bild zeigen.
    ''' </summary>
    Public Class TextAndImageColumn
        Inherits DataGridViewTextBoxColumn

        Private bildwert As Image

        Public Sub New()
            Me.CellTemplate = New TextAndImageCell()
        End Sub

        Public Overrides Function Clone() As Object
            Dim spalte As TextAndImageColumn = CType(MyBase.Clone(), TextAndImageColumn)
            spalte.Image = bildwert
            Return spalte
        End Function

        ' Das Bild der Spalte gilt für jede Zelle, die kein eigenes Bild hat.
        Public Property Image() As Image
            Get
                Return bildwert
            End Get
            Set(ByVal value As Image)
                bildwert = value
            End Set
        End Property

    End Class

    Public Class TextAndImageCell
        Inherits DataGridViewTextBoxCell

        Private bildwert As Image

        Public Overrides Function Clone() As Object
            Dim zelle As TextAndImageCell = CType(MyBase.Clone(), TextAndImageCell)
            zelle.bildwert = bildwert
            Return zelle
        End Function

        Public Property Image() As Image
            Get
                If bildwert Is Nothing AndAlso TypeOf Me.OwningColumn Is TextAndImageColumn Then
                    Return CType(Me.OwningColumn, TextAndImageColumn).Image
                End If
                Return bildwert
            End Get
            Set(ByVal value As Image)
                If bildwert IsNot value Then
                    bildwert = value
                    ' Links Platz für das Bild lassen, damit der Text daneben steht.
                    Dim abstand As Padding = Me.Style.Padding
                    If value Is Nothing Then
                        Me.Style.Padding = New Padding(0, abstand.Top, abstand.Right, abstand.Bottom)
                    Else
                        Me.Style.Padding = New Padding(value.Width + 2, abstand.Top, abstand.Right, abstand.Bottom)
                    End If
                    If Me.DataGridView IsNot Nothing Then Me.DataGridView.InvalidateCell(Me)
                End If
            End Set
        End Property

        ' Mono misst für die automatische Größe nur den Text: ohne den Abstand für das Bild und ohne die
        ' Ränder, die es beim Zeichnen abzieht (mit den Rahmen bis zu 5 Punkte); in einer so knappen
        ' Zelle zeichnet es keinen Text. Das Bild steht ungestaucht oben links und braucht seine Höhe.
        Protected Overrides Function GetPreferredSize(ByVal graphics As Graphics, ByVal cellStyle As DataGridViewCellStyle, ByVal rowIndex As Integer, ByVal constraintSize As Size) As Size
            Dim größe As Size = MyBase.GetPreferredSize(graphics, cellStyle, rowIndex, constraintSize)
            Dim text As Size = TextRenderer.MeasureText(graphics, CStr(Me.FormattedValue), cellStyle.Font)
            Dim bildhöhe As Integer = If(Me.Image Is Nothing, 0, Me.Image.Height + 1)
            Return New Size(Math.Max(größe.Width, text.Width + cellStyle.Padding.Horizontal + 5), Math.Max(Math.Max(größe.Height, bildhöhe), text.Height + cellStyle.Padding.Vertical + 5))
        End Function

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            Dim bild As Image = Me.Image
            If bild IsNot Nothing Then
                Dim zustand As Drawing2D.GraphicsContainer = graphics.BeginContainer()
                graphics.SetClip(cellBounds)
                graphics.DrawImageUnscaled(bild, cellBounds.Location)
                graphics.EndContainer(zustand)
            End If
        End Sub

    End Class

End Module
