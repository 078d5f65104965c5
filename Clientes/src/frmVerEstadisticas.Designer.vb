<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVerEstadisticas
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartComparativa_ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartComparativa_Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartComparativa_Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartComparativa_Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartComparativa_Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.frComparativa = New System.Windows.Forms.Panel()
        Me.cbProductos = New System.Windows.Forms.ComboBox()
        Me.frTotalGastos = New System.Windows.Forms.GroupBox()
        Me.lblTotalGastos = New System.Windows.Forms.Label()
        Me.frTotalFacturas = New System.Windows.Forms.GroupBox()
        Me.lblTotalFacturas = New System.Windows.Forms.Label()
        Me.cmdAmpliarComparativa = New System.Windows.Forms.Button()
        Me.chartComparativa = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.frComparativa.SuspendLayout()
        Me.frTotalGastos.SuspendLayout()
        Me.frTotalFacturas.SuspendLayout()
        CType(Me.chartComparativa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frComparativa
        '
        Me.frComparativa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frComparativa.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.frComparativa.Controls.Add(Me.cbProductos)
        Me.frComparativa.Controls.Add(Me.frTotalGastos)
        Me.frComparativa.Controls.Add(Me.frTotalFacturas)
        Me.frComparativa.Controls.Add(Me.cmdAmpliarComparativa)
        Me.frComparativa.Controls.Add(Me.chartComparativa)
        Me.frComparativa.Controls.Add(Me.Label6)
        Me.frComparativa.Location = New System.Drawing.Point(16, 16)
        Me.frComparativa.Name = "frComparativa"
        Me.frComparativa.Size = New System.Drawing.Size(1305, 565)
        Me.frComparativa.TabIndex = 0
        '
        'cbProductos
        '
        Me.cbProductos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbProductos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbProductos.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cbProductos.FormattingEnabled = True
        Me.cbProductos.Location = New System.Drawing.Point(13, 12)
        Me.cbProductos.Name = "cbProductos"
        Me.cbProductos.Size = New System.Drawing.Size(600, 30)
        Me.cbProductos.TabIndex = 56
        '
        'frTotalGastos
        '
        Me.frTotalGastos.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.frTotalGastos.Controls.Add(Me.lblTotalGastos)
        Me.frTotalGastos.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.frTotalGastos.Location = New System.Drawing.Point(791, 12)
        Me.frTotalGastos.Name = "frTotalGastos"
        Me.frTotalGastos.Size = New System.Drawing.Size(310, 50)
        Me.frTotalGastos.TabIndex = 55
        Me.frTotalGastos.TabStop = False
        Me.frTotalGastos.Text = "Facturación"
        '
        'lblTotalGastos
        '
        Me.lblTotalGastos.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTotalGastos.ForeColor = System.Drawing.Color.Black
        Me.lblTotalGastos.Location = New System.Drawing.Point(7, 17)
        Me.lblTotalGastos.Name = "lblTotalGastos"
        Me.lblTotalGastos.Size = New System.Drawing.Size(300, 27)
        Me.lblTotalGastos.TabIndex = 1
        Me.lblTotalGastos.Text = "0"
        Me.lblTotalGastos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frTotalFacturas
        '
        Me.frTotalFacturas.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.frTotalFacturas.Controls.Add(Me.lblTotalFacturas)
        Me.frTotalFacturas.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.frTotalFacturas.Location = New System.Drawing.Point(472, 12)
        Me.frTotalFacturas.Name = "frTotalFacturas"
        Me.frTotalFacturas.Size = New System.Drawing.Size(312, 50)
        Me.frTotalFacturas.TabIndex = 54
        Me.frTotalFacturas.TabStop = False
        Me.frTotalFacturas.Text = "Unidades"
        '
        'lblTotalFacturas
        '
        Me.lblTotalFacturas.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblTotalFacturas.ForeColor = System.Drawing.Color.Black
        Me.lblTotalFacturas.Location = New System.Drawing.Point(7, 17)
        Me.lblTotalFacturas.Name = "lblTotalFacturas"
        Me.lblTotalFacturas.Size = New System.Drawing.Size(300, 27)
        Me.lblTotalFacturas.TabIndex = 1
        Me.lblTotalFacturas.Text = "0"
        Me.lblTotalFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAmpliarComparativa
        '
        Me.cmdAmpliarComparativa.BackColor = System.Drawing.Color.White
        Me.cmdAmpliarComparativa.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAmpliarComparativa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAmpliarComparativa.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdAmpliarComparativa.ForeColor = System.Drawing.Color.Black
        Me.cmdAmpliarComparativa.Location = New System.Drawing.Point(1144, 12)
        Me.cmdAmpliarComparativa.Name = "cmdAmpliarComparativa"
        Me.cmdAmpliarComparativa.Size = New System.Drawing.Size(136, 37)
        Me.cmdAmpliarComparativa.TabIndex = 51
        Me.cmdAmpliarComparativa.Text = "Ver detalle"
        Me.cmdAmpliarComparativa.UseVisualStyleBackColor = False
        '
        'chartComparativa
        '
        Me.chartComparativa.BorderSkin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chartComparativa.BorderSkin.BorderColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.AxisX.IsLabelAutoFit = False
        ChartComparativa_ChartArea1.AxisX.ScaleBreakStyle.LineColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.AxisX2.LineColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.AxisX2.ScaleBreakStyle.Enabled = True
        ChartComparativa_ChartArea1.AxisX2.ScaleBreakStyle.LineColor = System.Drawing.Color.Chocolate
        ChartComparativa_ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.Red
        ChartComparativa_ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        ChartComparativa_ChartArea1.BackSecondaryColor = System.Drawing.Color.White
        ChartComparativa_ChartArea1.BorderColor = System.Drawing.Color.Gainsboro
        ChartComparativa_ChartArea1.BorderWidth = 0
        ChartComparativa_ChartArea1.Name = "ChartArea1"
        Me.chartComparativa.ChartAreas.Add(ChartComparativa_ChartArea1)
        ChartComparativa_Legend1.Name = "Legend1"
        Me.chartComparativa.Legends.Add(ChartComparativa_Legend1)
        Me.chartComparativa.Location = New System.Drawing.Point(6, 77)
        Me.chartComparativa.Name = "chartComparativa"
        Me.chartComparativa.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        ChartComparativa_Series1.ChartArea = "ChartArea1"
        ChartComparativa_Series1.IsValueShownAsLabel = True
        ChartComparativa_Series1.IsVisibleInLegend = False
        ChartComparativa_Series1.LabelForeColor = System.Drawing.Color.White
        ChartComparativa_Series1.Legend = "Legend1"
        ChartComparativa_Series1.Name = "Series1"
        ChartComparativa_Series2.ChartArea = "ChartArea1"
        ChartComparativa_Series2.Legend = "Legend1"
        ChartComparativa_Series2.Name = "Series2"
        Me.chartComparativa.Series.Add(ChartComparativa_Series1)
        Me.chartComparativa.Series.Add(ChartComparativa_Series2)
        Me.chartComparativa.Size = New System.Drawing.Size(1294, 483)
        Me.chartComparativa.TabIndex = 4
        Me.chartComparativa.Text = "fgf"
        ChartComparativa_Title1.Font = New System.Drawing.Font("Calibri", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        ChartComparativa_Title1.Name = "Title1"
        ChartComparativa_Title1.Position.Auto = False
        ChartComparativa_Title1.Position.Height = 5.0!
        ChartComparativa_Title1.Position.Width = 13.0!
        ChartComparativa_Title1.Position.X = 84.0!
        ChartComparativa_Title1.Position.Y = 4.0!
        Me.chartComparativa.Titles.Add(ChartComparativa_Title1)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(478, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 3)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmVerEstadisticas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1337, 597)
        Me.Controls.Add(Me.frComparativa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmVerEstadisticas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmVerEstadisticas"
        Me.frComparativa.ResumeLayout(False)
        Me.frComparativa.PerformLayout()
        Me.frTotalGastos.ResumeLayout(False)
        Me.frTotalFacturas.ResumeLayout(False)
        CType(Me.chartComparativa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frComparativa As System.Windows.Forms.Panel
    Friend WithEvents frTotalGastos As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalGastos As System.Windows.Forms.Label
    Friend WithEvents frTotalFacturas As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalFacturas As System.Windows.Forms.Label
    Friend WithEvents cmdAmpliarComparativa As System.Windows.Forms.Button
    Friend WithEvents chartComparativa As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbProductos As ComboBox
End Class
