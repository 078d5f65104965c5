<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelVehiculo
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelVehiculo))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnImprimirOrdenTrabajo = New System.Windows.Forms.Button()
        Me.frVehiculo = New System.Windows.Forms.Panel()
        Me.btnNuevoVehiculo = New System.Windows.Forms.Button()
        Me.gridVehiculos = New System.Windows.Forms.DataGridView()
        Me.codigovehiculo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.matricula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nommarca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nommodelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.txtBuscarXMatricula = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout
        Me.frVehiculo.SuspendLayout
        CType(Me.gridVehiculos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(63,Byte),Integer), CType(CType(81,Byte),Integer), CType(CType(181,Byte),Integer))
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.btnImprimirOrdenTrabajo)
        Me.Controls.Add(Me.frVehiculo)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(686, 28)
        Me.Panel1.TabIndex = 1022
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"),System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(197, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 20)
        Me.Button6.TabIndex = 1124
        Me.Button6.Text = "  Salir"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = false
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(131, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 20)
        Me.Label1.TabIndex = 1123
        Me.Label1.Text = "B"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 20)
        Me.Label12.TabIndex = 1122
        Me.Label12.Text = "Ctrl + P"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnImprimirOrdenTrabajo
        '
        Me.btnImprimirOrdenTrabajo.BackColor = System.Drawing.Color.White
        Me.btnImprimirOrdenTrabajo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnImprimirOrdenTrabajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimirOrdenTrabajo.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnImprimirOrdenTrabajo.ForeColor = System.Drawing.Color.Black
        Me.btnImprimirOrdenTrabajo.Image = CType(resources.GetObject("btnImprimirOrdenTrabajo.Image"),System.Drawing.Image)
        Me.btnImprimirOrdenTrabajo.Location = New System.Drawing.Point(148, 4)
        Me.btnImprimirOrdenTrabajo.Name = "btnImprimirOrdenTrabajo"
        Me.btnImprimirOrdenTrabajo.Size = New System.Drawing.Size(46, 20)
        Me.btnImprimirOrdenTrabajo.TabIndex = 1121
        Me.btnImprimirOrdenTrabajo.Text = "Ok"
        Me.btnImprimirOrdenTrabajo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimirOrdenTrabajo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImprimirOrdenTrabajo.UseVisualStyleBackColor = false
        '
        'frVehiculo
        '
        Me.frVehiculo.Controls.Add(Me.txtBuscarXMatricula)
        Me.frVehiculo.Controls.Add(Me.Label93)
        Me.frVehiculo.Controls.Add(Me.btnNuevoVehiculo)
        Me.frVehiculo.Controls.Add(Me.gridVehiculos)
        Me.frVehiculo.Location = New System.Drawing.Point(0, 28)
        Me.frVehiculo.Name = "frVehiculo"
        Me.frVehiculo.Size = New System.Drawing.Size(686, 418)
        Me.frVehiculo.TabIndex = 1120
        '
        'btnNuevoVehiculo
        '
        Me.btnNuevoVehiculo.BackColor = System.Drawing.Color.White
        Me.btnNuevoVehiculo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnNuevoVehiculo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevoVehiculo.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnNuevoVehiculo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevoVehiculo.Image = CType(resources.GetObject("btnNuevoVehiculo.Image"),System.Drawing.Image)
        Me.btnNuevoVehiculo.Location = New System.Drawing.Point(545, 5)
        Me.btnNuevoVehiculo.Name = "btnNuevoVehiculo"
        Me.btnNuevoVehiculo.Size = New System.Drawing.Size(130, 22)
        Me.btnNuevoVehiculo.TabIndex = 1074
        Me.btnNuevoVehiculo.Text = "Nuevo Vehiculo"
        Me.btnNuevoVehiculo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNuevoVehiculo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNuevoVehiculo.UseVisualStyleBackColor = false
        '
        'gridVehiculos
        '
        Me.gridVehiculos.AllowUserToAddRows = false
        Me.gridVehiculos.AllowUserToDeleteRows = false
        Me.gridVehiculos.AllowUserToResizeColumns = false
        Me.gridVehiculos.AllowUserToResizeRows = false
        Me.gridVehiculos.BackgroundColor = System.Drawing.Color.White
        Me.gridVehiculos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridVehiculos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.gridVehiculos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridVehiculos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codigovehiculo, Me.matricula, Me.Nommarca, Me.Nommodelo})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridVehiculos.DefaultCellStyle = DataGridViewCellStyle12
        Me.gridVehiculos.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridVehiculos.Location = New System.Drawing.Point(0, 33)
        Me.gridVehiculos.Name = "gridVehiculos"
        Me.gridVehiculos.ReadOnly = true
        Me.gridVehiculos.RowHeadersVisible = false
        Me.gridVehiculos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridVehiculos.Size = New System.Drawing.Size(686, 385)
        Me.gridVehiculos.TabIndex = 1073
        '
        'codigovehiculo
        '
        Me.codigovehiculo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codigovehiculo.DataPropertyName = "codvehiculo"
        Me.codigovehiculo.FillWeight = 20!
        Me.codigovehiculo.HeaderText = "Nº"
        Me.codigovehiculo.Name = "codigovehiculo"
        Me.codigovehiculo.ReadOnly = true
        Me.codigovehiculo.Visible = false
        '
        'matricula
        '
        Me.matricula.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.matricula.DataPropertyName = "matricula"
        Me.matricula.FillWeight = 40!
        Me.matricula.HeaderText = "matricula"
        Me.matricula.Name = "matricula"
        Me.matricula.ReadOnly = true
        '
        'Nommarca
        '
        Me.Nommarca.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nommarca.DataPropertyName = "marca"
        Me.Nommarca.FillWeight = 40!
        Me.Nommarca.HeaderText = "Marca"
        Me.Nommarca.Name = "Nommarca"
        Me.Nommarca.ReadOnly = true
        '
        'Nommodelo
        '
        Me.Nommodelo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nommodelo.DataPropertyName = "modelo"
        Me.Nommodelo.FillWeight = 40!
        Me.Nommodelo.HeaderText = "Modelo"
        Me.Nommodelo.Name = "Nommodelo"
        Me.Nommodelo.ReadOnly = true
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.Location = New System.Drawing.Point(283, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(121, 20)
        Me.lblTitulo.TabIndex = 64
        Me.lblTitulo.Text = "Vehiculos"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBuscarXMatricula
        '
        Me.txtBuscarXMatricula.BackColor = System.Drawing.Color.White
        Me.txtBuscarXMatricula.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuscarXMatricula.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBuscarXMatricula.ForeColor = System.Drawing.Color.Black
        Me.txtBuscarXMatricula.Location = New System.Drawing.Point(91, 7)
        Me.txtBuscarXMatricula.MaxLength = 70
        Me.txtBuscarXMatricula.Name = "txtBuscarXMatricula"
        Me.txtBuscarXMatricula.Size = New System.Drawing.Size(209, 18)
        Me.txtBuscarXMatricula.TabIndex = 1127
        '
        'Label93
        '
        Me.Label93.Font = New System.Drawing.Font("Calibri", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Black
        Me.Label93.Location = New System.Drawing.Point(8, 7)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(84, 20)
        Me.Label93.TabIndex = 1126
        Me.Label93.Text = "Buscar Matricula"
        '
        'frmSelVehiculo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 441)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSelVehiculo"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSelVehiculo"
        Me.TopMost = true
        Me.Panel1.ResumeLayout(false)
        Me.frVehiculo.ResumeLayout(false)
        Me.frVehiculo.PerformLayout
        CType(Me.gridVehiculos,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents frVehiculo As Panel
    Friend WithEvents btnNuevoVehiculo As Button
    Friend WithEvents gridVehiculos As DataGridView
    Friend WithEvents codigovehiculo As DataGridViewTextBoxColumn
    Friend WithEvents matricula As DataGridViewTextBoxColumn
    Friend WithEvents Nommarca As DataGridViewTextBoxColumn
    Friend WithEvents Nommodelo As DataGridViewTextBoxColumn
    Friend WithEvents btnImprimirOrdenTrabajo As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtBuscarXMatricula As TextBox
    Friend WithEvents Label93 As Label
End Class
