<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BoteLicencias
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BoteLicencias))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.frProgramas = New System.Windows.Forms.Panel()
        Me.panelProgramas = New PanelTactil.PanelTactil()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.picAceptar = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblRenovados = New System.Windows.Forms.Label()
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnSinRenovar = New System.Windows.Forms.Button()
        Me.gridRegistros = New System.Windows.Forms.DataGridView()
        Me.cmbPais = New System.Windows.Forms.ComboBox()
        Me.Cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Seleccionar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f_AnyoPasado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Enviados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Procesado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.F_UltCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codtipocliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.renovado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodigoProcesado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.frProgramas.SuspendLayout()
        CType(Me.picAceptar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRegistros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.Location = New System.Drawing.Point(82, 16)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(305, 30)
        Me.lblTitulo.TabIndex = 40
        Me.lblTitulo.Text = "BOTE - RENOVACIÓN LICENCIAS"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpHasta
        '
        Me.dtpHasta.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(290, 120)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(143, 35)
        Me.dtpHasta.TabIndex = 84
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(195, 117)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 38)
        Me.Label39.TabIndex = 120
        Me.Label39.Text = "HASTA:"
        '
        'dtpDesde
        '
        Me.dtpDesde.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(104, 120)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(143, 35)
        Me.dtpDesde.TabIndex = 160
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(20, 120)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 38)
        Me.Label40.TabIndex = 196
        Me.Label40.Text = "DESDE:"
        '
        'frProgramas
        '
        Me.frProgramas.Controls.Add(Me.panelProgramas)
        Me.frProgramas.Location = New System.Drawing.Point(463, 122)
        Me.frProgramas.Name = "frProgramas"
        Me.frProgramas.Size = New System.Drawing.Size(208, 33)
        Me.frProgramas.TabIndex = 216
        Me.frProgramas.Visible = False
        '
        'panelProgramas
        '
        Me.panelProgramas.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.panelProgramas.ColorActivado = True
        Me.panelProgramas.ColorPanel_1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.panelProgramas.ColorPanel_2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.panelProgramas.ColorPanel_3 = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.panelProgramas.ColorVisible = True
        Me.panelProgramas.FlechaDerVisible = True
        Me.panelProgramas.FlechaIzqVisible = True
        Me.panelProgramas.Location = New System.Drawing.Point(0, 0)
        Me.panelProgramas.MovimientoActivado = True
        Me.panelProgramas.MovimientoVisible = True
        Me.panelProgramas.Name = "panelProgramas"
        Me.panelProgramas.NumColumnasPanelInterno = 1
        Me.panelProgramas.NumFilasPanelInterno = 1
        Me.panelProgramas.Size = New System.Drawing.Size(208, 33)
        Me.panelProgramas.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(449, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 37)
        Me.Label1.TabIndex = 356
        Me.Label1.Text = "PROGRAMA:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(677, 122)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(200, 37)
        Me.Button3.TabIndex = 404
        Me.Button3.Text = "SELECCIONAR"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'picAceptar
        '
        Me.picAceptar.Image = CType(resources.GetObject("picAceptar.Image"), System.Drawing.Image)
        Me.picAceptar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picAceptar.Location = New System.Drawing.Point(677, 56)
        Me.picAceptar.Name = "picAceptar"
        Me.picAceptar.Size = New System.Drawing.Size(107, 34)
        Me.picAceptar.TabIndex = 436
        Me.picAceptar.TabStop = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(1022, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 54)
        Me.Button1.TabIndex = 464
        Me.Button1.Text = "!PRUEBAS!"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(901, 16)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(120, 37)
        Me.lblTotal.TabIndex = 488
        Me.lblTotal.Text = "999999 TOTAL"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRenovados
        '
        Me.lblRenovados.Location = New System.Drawing.Point(991, 16)
        Me.lblRenovados.Name = "lblRenovados"
        Me.lblRenovados.Size = New System.Drawing.Size(87, 37)
        Me.lblRenovados.TabIndex = 512
        Me.lblRenovados.Text = "999999 REN"
        Me.lblRenovados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrograma
        '
        Me.lblPrograma.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrograma.Location = New System.Drawing.Point(537, 120)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.Size = New System.Drawing.Size(136, 37)
        Me.lblPrograma.TabIndex = 552
        Me.lblPrograma.Text = "Label29"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Wingdings", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 60)
        Me.Button2.TabIndex = 604
        Me.Button2.Text = "¡"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(892, 703)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(186, 60)
        Me.Button4.TabIndex = 656
        Me.Button4.Text = "Ô"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(826, 198)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(248, 40)
        Me.TextBox1.TabIndex = 700
        Me.TextBox1.Text = "<16"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(826, 156)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(248, 40)
        Me.TextBox2.TabIndex = 736
        Me.TextBox2.Text = "<16"
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(826, 106)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(208, 44)
        Me.Button5.TabIndex = 760
        Me.Button5.Text = "Siguiente"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Location = New System.Drawing.Point(392, 56)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(130, 54)
        Me.btnAceptar.TabIndex = 788
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.Location = New System.Drawing.Point(104, 703)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(207, 60)
        Me.Button6.TabIndex = 836
        Me.Button6.Text = "Õ"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnSinRenovar
        '
        Me.btnSinRenovar.BackColor = System.Drawing.Color.White
        Me.btnSinRenovar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnSinRenovar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSinRenovar.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSinRenovar.ForeColor = System.Drawing.Color.Black
        Me.btnSinRenovar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSinRenovar.Location = New System.Drawing.Point(463, 703)
        Me.btnSinRenovar.Name = "btnSinRenovar"
        Me.btnSinRenovar.Size = New System.Drawing.Size(220, 60)
        Me.btnSinRenovar.TabIndex = 888
        Me.btnSinRenovar.Text = "Ö"
        Me.btnSinRenovar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSinRenovar.UseVisualStyleBackColor = False
        '
        'gridRegistros
        '
        Me.gridRegistros.AllowUserToAddRows = False
        Me.gridRegistros.AllowUserToDeleteRows = False
        Me.gridRegistros.AllowUserToResizeColumns = False
        Me.gridRegistros.AllowUserToResizeRows = False
        Me.gridRegistros.BackgroundColor = System.Drawing.Color.White
        Me.gridRegistros.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Wingdings", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRegistros.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridRegistros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRegistros.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cliente, Me.Seleccionar, Me.codCliente, Me.f_AnyoPasado, Me.Enviados, Me.Importe, Me.Procesado, Me.Producto, Me.codProducto, Me.F_UltCompra, Me.email, Me.codtipocliente, Me.renovado, Me.numero, Me.CodigoProcesado})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridRegistros.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridRegistros.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridRegistros.Location = New System.Drawing.Point(15, 186)
        Me.gridRegistros.Name = "gridRegistros"
        Me.gridRegistros.ReadOnly = True
        Me.gridRegistros.RowHeadersVisible = False
        Me.gridRegistros.Size = New System.Drawing.Size(1033, 511)
        Me.gridRegistros.TabIndex = 1060
        '
        'cmbPais
        '
        Me.cmbPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPais.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPais.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPais.FormattingEnabled = True
        Me.cmbPais.Items.AddRange(New Object() {"Todos", "ES", "NO ES"})
        Me.cmbPais.Location = New System.Drawing.Point(820, 56)
        Me.cmbPais.Name = "cmbPais"
        Me.cmbPais.Size = New System.Drawing.Size(195, 44)
        Me.cmbPais.TabIndex = 1124
        '
        'Cliente
        '
        Me.Cliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Cliente.DataPropertyName = "Cliente"
        Me.Cliente.HeaderText = "Cliente"
        Me.Cliente.Name = "Cliente"
        Me.Cliente.ReadOnly = True
        '
        'Seleccionar
        '
        Me.Seleccionar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        Me.Seleccionar.DataPropertyName = "Seleccionar"
        Me.Seleccionar.HeaderText = "Seleccionar"
        Me.Seleccionar.Name = "Seleccionar"
        Me.Seleccionar.ReadOnly = True
        Me.Seleccionar.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Seleccionar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Seleccionar.Width = 82
        '
        'codCliente
        '
        Me.codCliente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.codCliente.DataPropertyName = "codCliente"
        Me.codCliente.HeaderText = "codCliente"
        Me.codCliente.Name = "codCliente"
        Me.codCliente.ReadOnly = True
        Me.codCliente.Visible = False
        '
        'f_AnyoPasado
        '
        Me.f_AnyoPasado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.f_AnyoPasado.DataPropertyName = "f_AnyoPasado"
        Me.f_AnyoPasado.FillWeight = 200.0!
        Me.f_AnyoPasado.HeaderText = "Ult Compra"
        Me.f_AnyoPasado.Name = "f_AnyoPasado"
        Me.f_AnyoPasado.ReadOnly = True
        '
        'Enviados
        '
        Me.Enviados.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Enviados.DataPropertyName = "Enviados"
        Me.Enviados.HeaderText = "Enviados"
        Me.Enviados.Name = "Enviados"
        Me.Enviados.ReadOnly = True
        Me.Enviados.Width = 40
        '
        'Importe
        '
        Me.Importe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        '
        'Procesado
        '
        Me.Procesado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Procesado.DataPropertyName = "Procesado"
        Me.Procesado.FalseValue = "0"
        Me.Procesado.HeaderText = "Procesado"
        Me.Procesado.Name = "Procesado"
        Me.Procesado.ReadOnly = True
        Me.Procesado.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Procesado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Procesado.TrueValue = "1"
        Me.Procesado.Width = 66
        '
        'Producto
        '
        Me.Producto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Producto.DataPropertyName = "Producto"
        Me.Producto.HeaderText = "Producto"
        Me.Producto.Name = "Producto"
        Me.Producto.ReadOnly = True
        '
        'codProducto
        '
        Me.codProducto.DataPropertyName = "codProducto"
        Me.codProducto.HeaderText = "codProducto"
        Me.codProducto.Name = "codProducto"
        Me.codProducto.ReadOnly = True
        Me.codProducto.Visible = False
        '
        'F_UltCompra
        '
        Me.F_UltCompra.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.F_UltCompra.DataPropertyName = "F_UltCompra"
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.F_UltCompra.DefaultCellStyle = DataGridViewCellStyle3
        Me.F_UltCompra.FillWeight = 200.0!
        Me.F_UltCompra.HeaderText = "Fecha Compra"
        Me.F_UltCompra.Name = "F_UltCompra"
        Me.F_UltCompra.ReadOnly = True
        '
        'email
        '
        Me.email.DataPropertyName = "email"
        Me.email.HeaderText = "email"
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        Me.email.Visible = False
        '
        'codtipocliente
        '
        Me.codtipocliente.DataPropertyName = "codtipocliente"
        Me.codtipocliente.HeaderText = "codtipocliente"
        Me.codtipocliente.Name = "codtipocliente"
        Me.codtipocliente.ReadOnly = True
        Me.codtipocliente.Visible = False
        '
        'renovado
        '
        Me.renovado.DataPropertyName = "renovado"
        Me.renovado.HeaderText = "renovado"
        Me.renovado.Name = "renovado"
        Me.renovado.ReadOnly = True
        Me.renovado.Visible = False
        '
        'numero
        '
        Me.numero.DataPropertyName = "numero"
        Me.numero.HeaderText = "numero"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        Me.numero.Visible = False
        '
        'CodigoProcesado
        '
        Me.CodigoProcesado.DataPropertyName = "CodigoProcesado"
        Me.CodigoProcesado.HeaderText = "CodigoProcesado"
        Me.CodigoProcesado.Name = "CodigoProcesado"
        Me.CodigoProcesado.ReadOnly = True
        Me.CodigoProcesado.Visible = False
        '
        'BoteLicencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbPais)
        Me.Controls.Add(Me.gridRegistros)
        Me.Controls.Add(Me.btnSinRenovar)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.lblPrograma)
        Me.Controls.Add(Me.lblRenovados)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picAceptar)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.frProgramas)
        Me.Controls.Add(Me.dtpHasta)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.dtpDesde)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.Button2)
        Me.Name = "BoteLicencias"
        Me.Size = New System.Drawing.Size(1300, 771)
        Me.frProgramas.ResumeLayout(False)
        CType(Me.picAceptar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRegistros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitulo As Label
    Friend WithEvents dtpHasta As DateTimePicker
    Friend WithEvents Label39 As Label
    Friend WithEvents dtpDesde As DateTimePicker
    Friend WithEvents Label40 As Label
    Friend WithEvents frProgramas As Panel
    Friend WithEvents panelProgramas As PanelTactil.PanelTactil
    Friend WithEvents Label1 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents picAceptar As PictureBox
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTotal As Label
    Friend WithEvents lblRenovados As Label
    Friend WithEvents lblPrograma As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents btnSinRenovar As Button
    Friend WithEvents gridRegistros As DataGridView
    Friend WithEvents cmbPais As ComboBox
    Friend WithEvents Cliente As DataGridViewTextBoxColumn
    Friend WithEvents Seleccionar As DataGridViewTextBoxColumn
    Friend WithEvents codCliente As DataGridViewTextBoxColumn
    Friend WithEvents f_AnyoPasado As DataGridViewTextBoxColumn
    Friend WithEvents Enviados As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents Procesado As DataGridViewCheckBoxColumn
    Friend WithEvents Producto As DataGridViewTextBoxColumn
    Friend WithEvents codProducto As DataGridViewTextBoxColumn
    Friend WithEvents F_UltCompra As DataGridViewTextBoxColumn
    Friend WithEvents email As DataGridViewTextBoxColumn
    Friend WithEvents codtipocliente As DataGridViewTextBoxColumn
    Friend WithEvents renovado As DataGridViewTextBoxColumn
    Friend WithEvents numero As DataGridViewTextBoxColumn
    Friend WithEvents CodigoProcesado As DataGridViewTextBoxColumn
End Class
