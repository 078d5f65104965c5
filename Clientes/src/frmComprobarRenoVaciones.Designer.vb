<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComprobarRenoVaciones
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComprobarRenoVaciones))
        Me.gridAltasDias = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.cmdActualizarAño = New System.Windows.Forms.Button()
        Me.cbAnyo = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.gridAltasDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridAltasDias
        '
        Me.gridAltasDias.AllowUserToAddRows = False
        Me.gridAltasDias.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gridAltasDias.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridAltasDias.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridAltasDias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridAltasDias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAltasDias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.gridAltasDias.EnableHeadersVisualStyles = False
        Me.gridAltasDias.Location = New System.Drawing.Point(4, 50)
        Me.gridAltasDias.Name = "gridAltasDias"
        Me.gridAltasDias.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridAltasDias.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gridAltasDias.RowHeadersWidth = 36
        Me.gridAltasDias.Size = New System.Drawing.Size(792, 546)
        Me.gridAltasDias.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Empresa"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Salir.Image = CType(resources.GetObject("cmd_Salir.Image"), System.Drawing.Image)
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(691, 3)
        Me.cmd_Salir.Name = "cmd_Salir"
        Me.cmd_Salir.Size = New System.Drawing.Size(105, 41)
        Me.cmd_Salir.TabIndex = 90
        Me.cmd_Salir.Text = "Salir"
        Me.cmd_Salir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'lblEstado
        '
        Me.lblEstado.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Maroon
        Me.lblEstado.Location = New System.Drawing.Point(4, 27)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(276, 20)
        Me.lblEstado.TabIndex = 76
        Me.lblEstado.Tag = ""
        Me.lblEstado.Text = "--------------------------------------------------------"
        '
        'cmdActualizarAño
        '
        Me.cmdActualizarAño.BackColor = System.Drawing.Color.White
        Me.cmdActualizarAño.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdActualizarAño.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdActualizarAño.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActualizarAño.ForeColor = System.Drawing.Color.Black
        Me.cmdActualizarAño.Image = CType(resources.GetObject("cmdActualizarAño.Image"), System.Drawing.Image)
        Me.cmdActualizarAño.Location = New System.Drawing.Point(168, 2)
        Me.cmdActualizarAño.Name = "cmdActualizarAño"
        Me.cmdActualizarAño.Size = New System.Drawing.Size(112, 42)
        Me.cmdActualizarAño.TabIndex = 114
        Me.cmdActualizarAño.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdActualizarAño.UseVisualStyleBackColor = False
        '
        'cbAnyo
        '
        Me.cbAnyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnyo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAnyo.FormattingEnabled = True
        Me.cbAnyo.Location = New System.Drawing.Point(8, 13)
        Me.cbAnyo.Name = "cbAnyo"
        Me.cbAnyo.Size = New System.Drawing.Size(124, 23)
        Me.cbAnyo.TabIndex = 115
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(330, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 41)
        Me.Button1.TabIndex = 116
        Me.Button1.Text = "Facturas por paises"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(472, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 41)
        Me.Button2.TabIndex = 117
        Me.Button2.Text = "Programas"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'frmComprobarRenoVaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdActualizarAño)
        Me.Controls.Add(Me.cbAnyo)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.cmd_Salir)
        Me.Controls.Add(Me.gridAltasDias)
        Me.Name = "frmComprobarRenoVaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmComprobarRenoVaciones"
        CType(Me.gridAltasDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gridAltasDias As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents cmd_Salir As Button
    Friend WithEvents lblEstado As Label
    Friend WithEvents cmdActualizarAño As Button
    Friend WithEvents cbAnyo As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
