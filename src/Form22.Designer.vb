<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form22
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form22))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New DalveTra.Module2.TextAndImageColumn()
        Me.Column2 = New DalveTra.Module2.TextAndImageColumn()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TextAndImageColumn1 = New DalveTra.Module2.TextAndImageColumn()
        Me.TextAndImageColumn2 = New DalveTra.Module2.TextAndImageColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.Goldenrod
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGridView1.Location = New System.Drawing.Point(24, 22)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(6)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(513, 502)
        Me.DataGridView1.TabIndex = 1
        '
        'Column1
        '
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Goldenrod
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "Angemeldet"
        Me.Column1.Image = Nothing
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.Width = 5
        '
        'Column2
        '
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Goldenrod
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "Uhrzeit"
        Me.Column2.Image = Nothing
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 5
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.Goldenrod
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TextAndImageColumn1, Me.TextAndImageColumn2})
        Me.DataGridView2.Location = New System.Drawing.Point(566, 22)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(6)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(513, 502)
        Me.DataGridView2.TabIndex = 2
        '
        'TextAndImageColumn1
        '
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Goldenrod
        Me.TextAndImageColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.TextAndImageColumn1.HeaderText = "Abgemeldet"
        Me.TextAndImageColumn1.Image = Nothing
        Me.TextAndImageColumn1.Name = "TextAndImageColumn1"
        Me.TextAndImageColumn1.ReadOnly = True
        Me.TextAndImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TextAndImageColumn1.Width = 5
        '
        'TextAndImageColumn2
        '
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Goldenrod
        Me.TextAndImageColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.TextAndImageColumn2.HeaderText = "Uhrzeit"
        Me.TextAndImageColumn2.Image = Nothing
        Me.TextAndImageColumn2.Name = "TextAndImageColumn2"
        Me.TextAndImageColumn2.ReadOnly = True
        Me.TextAndImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TextAndImageColumn2.Width = 5
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gold
        Me.Button1.Location = New System.Drawing.Point(24, 533)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 33)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Liste Kopieren"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gold
        Me.Button2.Location = New System.Drawing.Point(297, 533)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(240, 33)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Liste Löschen"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gold
        Me.Button3.Location = New System.Drawing.Point(566, 533)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(240, 33)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Liste Kopieren"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gold
        Me.Button4.Location = New System.Drawing.Point(839, 533)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(240, 33)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Liste Löschen"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 583)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(492, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Rechter Mausklick: Kopieren. ENTF-Taste: Löschen"
        Me.Label1.Visible = False
        '
        'Form22
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Goldenrod
        Me.ClientSize = New System.Drawing.Size(1104, 626)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzer"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend Column1 As DalveTra.Module2.TextAndImageColumn
    Friend Column2 As DalveTra.Module2.TextAndImageColumn
    Friend TextAndImageColumn1 As DalveTra.Module2.TextAndImageColumn
    Friend TextAndImageColumn2 As DalveTra.Module2.TextAndImageColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
