<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvisosTalleres

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    ''Se puede modificar usando el Diseñador de Windows Forms.  
    ''No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAvisosTalleres))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.gridAlertas = New System.Windows.Forms.DataGridView()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.codrevision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomcliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Matricula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomrevision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codcliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnviarEmail = New System.Windows.Forms.DataGridViewImageColumn()
        Me.EnviarSMS = New System.Windows.Forms.DataGridViewImageColumn()
        Me.EnviarWhatsapp = New System.Windows.Forms.DataGridViewImageColumn()
        Me.EmailCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Movil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WaCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Whatsapp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codTipoRevision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.gridAlertas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(973, 76)
        Me.Panel1.TabIndex = 31
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(58, 60)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(73, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(109, 32)
        Me.lblTitulo.TabIndex = 10
        Me.lblTitulo.Text = "Alertas"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Location = New System.Drawing.Point(0, 561)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(973, 47)
        Me.Panel2.TabIndex = 32
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.ForeColor = System.Drawing.Color.Black
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.Location = New System.Drawing.Point(844, 9)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(118, 30)
        Me.cmdSalir.TabIndex = 7
        Me.cmdSalir.Text = "Salir"
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.dtpHasta)
        Me.Panel3.Controls.Add(Me.gridAlertas)
        Me.Panel3.Controls.Add(Me.dtpDesde)
        Me.Panel3.Location = New System.Drawing.Point(0, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(973, 475)
        Me.Panel3.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(449, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 22)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Hasta"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(118, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 22)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Desde"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpHasta
        '
        Me.dtpHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(505, 11)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(106, 27)
        Me.dtpHasta.TabIndex = 35
        '
        'gridAlertas
        '
        Me.gridAlertas.AllowUserToAddRows = False
        Me.gridAlertas.AllowUserToDeleteRows = False
        Me.gridAlertas.AllowUserToResizeColumns = False
        Me.gridAlertas.AllowUserToResizeRows = False
        Me.gridAlertas.BackgroundColor = System.Drawing.Color.White
        Me.gridAlertas.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridAlertas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridAlertas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAlertas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codrevision, Me.nomcliente, Me.Matricula, Me.nomrevision, Me.codcliente, Me.EnviarEmail, Me.EnviarSMS, Me.EnviarWhatsapp, Me.EmailCliente, Me.Movil, Me.WaCliente, Me.Whatsapp, Me.SMS, Me.Email, Me.codTipoRevision})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridAlertas.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridAlertas.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridAlertas.Location = New System.Drawing.Point(2, 39)
        Me.gridAlertas.Name = "gridAlertas"
        Me.gridAlertas.ReadOnly = True
        Me.gridAlertas.RowHeadersVisible = False
        Me.gridAlertas.Size = New System.Drawing.Size(966, 429)
        Me.gridAlertas.TabIndex = 31
        '
        'dtpDesde
        '
        Me.dtpDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(175, 11)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(106, 27)
        Me.dtpDesde.TabIndex = 33
        '
        'codrevision
        '
        Me.codrevision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codrevision.DataPropertyName = "codrevision"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.codrevision.DefaultCellStyle = DataGridViewCellStyle3
        Me.codrevision.FillWeight = 5.68472!
        Me.codrevision.HeaderText = "Cód."
        Me.codrevision.Name = "codrevision"
        Me.codrevision.ReadOnly = True
        Me.codrevision.Visible = False
        '
        'nomcliente
        '
        Me.nomcliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomcliente.DataPropertyName = "nomcliente"
        Me.nomcliente.HeaderText = "Cliente"
        Me.nomcliente.Name = "nomcliente"
        Me.nomcliente.ReadOnly = True
        '
        'Matricula
        '
        Me.Matricula.DataPropertyName = "Matricula"
        Me.Matricula.HeaderText = "Matricula"
        Me.Matricula.Name = "Matricula"
        Me.Matricula.ReadOnly = True
        '
        'nomrevision
        '
        Me.nomrevision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.nomrevision.DataPropertyName = "nomrevision"
        Me.nomrevision.FillWeight = 5.68472!
        Me.nomrevision.HeaderText = "Descripción"
        Me.nomrevision.Name = "nomrevision"
        Me.nomrevision.ReadOnly = True
        '
        'codcliente
        '
        Me.codcliente.DataPropertyName = "codcliente"
        Me.codcliente.HeaderText = "codcliente"
        Me.codcliente.Name = "codcliente"
        Me.codcliente.ReadOnly = True
        Me.codcliente.Visible = False
        '
        'EnviarEmail
        '
        Me.EnviarEmail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EnviarEmail.HeaderText = "Email"
        Me.EnviarEmail.Image = CType(resources.GetObject("EnviarEmail.Image"), System.Drawing.Image)
        Me.EnviarEmail.Name = "EnviarEmail"
        Me.EnviarEmail.ReadOnly = True
        Me.EnviarEmail.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EnviarEmail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EnviarEmail.Width = 50
        '
        'EnviarSMS
        '
        Me.EnviarSMS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EnviarSMS.HeaderText = "SMS"
        Me.EnviarSMS.Image = CType(resources.GetObject("EnviarSMS.Image"), System.Drawing.Image)
        Me.EnviarSMS.Name = "EnviarSMS"
        Me.EnviarSMS.ReadOnly = True
        Me.EnviarSMS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EnviarSMS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.EnviarSMS.Width = 50
        '
        'EnviarWhatsapp
        '
        Me.EnviarWhatsapp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EnviarWhatsapp.HeaderText = "WA"
        Me.EnviarWhatsapp.Image = CType(resources.GetObject("EnviarWhatsapp.Image"), System.Drawing.Image)
        Me.EnviarWhatsapp.Name = "EnviarWhatsapp"
        Me.EnviarWhatsapp.ReadOnly = True
        Me.EnviarWhatsapp.Width = 70
        '
        'EmailCliente
        '
        Me.EmailCliente.DataPropertyName = "EmailCliente"
        Me.EmailCliente.HeaderText = "EmailCliente"
        Me.EmailCliente.Name = "EmailCliente"
        Me.EmailCliente.ReadOnly = True
        Me.EmailCliente.Visible = False
        '
        'Movil
        '
        Me.Movil.DataPropertyName = "Movil"
        Me.Movil.HeaderText = "Movil"
        Me.Movil.Name = "Movil"
        Me.Movil.ReadOnly = True
        Me.Movil.Visible = False
        '
        'WaCliente
        '
        Me.WaCliente.DataPropertyName = "WaCliente"
        Me.WaCliente.HeaderText = "WaCliente"
        Me.WaCliente.Name = "WaCliente"
        Me.WaCliente.ReadOnly = True
        Me.WaCliente.Visible = False
        '
        'Whatsapp
        '
        Me.Whatsapp.HeaderText = "Whatsapp"
        Me.Whatsapp.Name = "Whatsapp"
        Me.Whatsapp.ReadOnly = True
        '
        'SMS
        '
        Me.SMS.HeaderText = "SMS"
        Me.SMS.Name = "SMS"
        Me.SMS.ReadOnly = True
        '
        'Email
        '
        Me.Email.HeaderText = "Email"
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'codTipoRevision
        '
        Me.codTipoRevision.DataPropertyName = "codtiporevision"
        Me.codTipoRevision.HeaderText = "codtiporevision"
        Me.codTipoRevision.Name = "codtiporevision"
        Me.codTipoRevision.ReadOnly = True
        Me.codTipoRevision.Visible = False
        '
        'frmAvisosTalleres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 606)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAvisosTalleres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Avisos Talleres"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.gridAlertas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents gridAlertas As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents codrevision As DataGridViewTextBoxColumn
    Friend WithEvents nomcliente As DataGridViewTextBoxColumn
    Friend WithEvents Matricula As DataGridViewTextBoxColumn
    Friend WithEvents nomrevision As DataGridViewTextBoxColumn
    Friend WithEvents codcliente As DataGridViewTextBoxColumn
    Friend WithEvents EnviarEmail As DataGridViewImageColumn
    Friend WithEvents EnviarSMS As DataGridViewImageColumn
    Friend WithEvents EnviarWhatsapp As DataGridViewImageColumn
    Friend WithEvents EmailCliente As DataGridViewTextBoxColumn
    Friend WithEvents Movil As DataGridViewTextBoxColumn
    Friend WithEvents WaCliente As DataGridViewTextBoxColumn
    Friend WithEvents Whatsapp As DataGridViewTextBoxColumn
    Friend WithEvents SMS As DataGridViewTextBoxColumn
    Friend WithEvents Email As DataGridViewTextBoxColumn
    Friend WithEvents codTipoRevision As DataGridViewTextBoxColumn
End Class
