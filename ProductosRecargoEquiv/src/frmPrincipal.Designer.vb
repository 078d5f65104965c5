<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdYoutube = New System.Windows.Forms.Button()
        Me.frOkCancel = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdAyuda = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.frEliminar = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmdEliminarProveedor = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmdCancelarEliminar = New System.Windows.Forms.Button()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtBuscaNombre = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridSecciones = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRecargo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbImpuesto = New System.Windows.Forms.ComboBox()
        Me.nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Impuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecargoEquiv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Codigo_secc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.frOkCancel.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.frEliminar.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridSecciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1032, 83)
        Me.Panel1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitulo.Location = New System.Drawing.Point(291, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(451, 38)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "PRODUCTOS LIGADOS"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cmdYoutube)
        Me.Panel2.Controls.Add(Me.frOkCancel)
        Me.Panel2.Controls.Add(Me.cmdAyuda)
        Me.Panel2.Controls.Add(Me.cmdEliminar)
        Me.Panel2.Controls.Add(Me.cmdNuevo)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Location = New System.Drawing.Point(0, 679)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1032, 109)
        Me.Panel2.TabIndex = 1
        '
        'cmdYoutube
        '
        Me.cmdYoutube.BackColor = System.Drawing.Color.White
        Me.cmdYoutube.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdYoutube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdYoutube.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYoutube.ForeColor = System.Drawing.Color.Black
        Me.cmdYoutube.Image = CType(resources.GetObject("cmdYoutube.Image"), System.Drawing.Image)
        Me.cmdYoutube.Location = New System.Drawing.Point(58, 4)
        Me.cmdYoutube.Name = "cmdYoutube"
        Me.cmdYoutube.Size = New System.Drawing.Size(71, 56)
        Me.cmdYoutube.TabIndex = 145
        Me.cmdYoutube.UseVisualStyleBackColor = False
        Me.cmdYoutube.Visible = False
        '
        'frOkCancel
        '
        Me.frOkCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frOkCancel.Controls.Add(Me.cmdCancelar)
        Me.frOkCancel.Controls.Add(Me.cmdGuardar)
        Me.frOkCancel.Location = New System.Drawing.Point(3, 58)
        Me.frOkCancel.Name = "frOkCancel"
        Me.frOkCancel.Size = New System.Drawing.Size(1032, 62)
        Me.frOkCancel.TabIndex = 107
        Me.frOkCancel.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.White
        Me.cmdCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.Location = New System.Drawing.Point(595, 2)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(208, 54)
        Me.cmdCancelar.TabIndex = 81
        Me.cmdCancelar.Text = "CANCELAR"
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackColor = System.Drawing.Color.White
        Me.cmdGuardar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdGuardar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGuardar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGuardar.ForeColor = System.Drawing.Color.Black
        Me.cmdGuardar.Image = CType(resources.GetObject("cmdGuardar.Image"), System.Drawing.Image)
        Me.cmdGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGuardar.Location = New System.Drawing.Point(801, 2)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(208, 54)
        Me.cmdGuardar.TabIndex = 80
        Me.cmdGuardar.Text = "GUARDAR"
        Me.cmdGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdGuardar.UseVisualStyleBackColor = False
        '
        'cmdAyuda
        '
        Me.cmdAyuda.BackColor = System.Drawing.Color.White
        Me.cmdAyuda.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAyuda.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAyuda.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.ForeColor = System.Drawing.Color.Black
        Me.cmdAyuda.Image = CType(resources.GetObject("cmdAyuda.Image"), System.Drawing.Image)
        Me.cmdAyuda.Location = New System.Drawing.Point(19, 20)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(71, 56)
        Me.cmdAyuda.TabIndex = 45
        Me.cmdAyuda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAyuda.UseVisualStyleBackColor = False
        Me.cmdAyuda.Visible = False
        '
        'cmdEliminar
        '
        Me.cmdEliminar.BackColor = System.Drawing.Color.White
        Me.cmdEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
        Me.cmdEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEliminar.Location = New System.Drawing.Point(89, 20)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(239, 56)
        Me.cmdEliminar.TabIndex = 78
        Me.cmdEliminar.Text = "ELIMINAR REGISTRO"
        Me.cmdEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEliminar.UseVisualStyleBackColor = False
        '
        'cmdNuevo
        '
        Me.cmdNuevo.BackColor = System.Drawing.Color.White
        Me.cmdNuevo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdNuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNuevo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdNuevo.Image = CType(resources.GetObject("cmdNuevo.Image"), System.Drawing.Image)
        Me.cmdNuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdNuevo.Location = New System.Drawing.Point(327, 20)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(247, 56)
        Me.cmdNuevo.TabIndex = 77
        Me.cmdNuevo.Text = "AÑADIR NUEVO"
        Me.cmdNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdNuevo.UseVisualStyleBackColor = False
        '
        'cmdSalir
        '
        Me.cmdSalir.BackColor = System.Drawing.Color.White
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.ForeColor = System.Drawing.Color.Black
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSalir.Location = New System.Drawing.Point(834, 20)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(180, 56)
        Me.cmdSalir.TabIndex = 44
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.Panel3.Controls.Add(Me.frEliminar)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.gridSecciones)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(0, 89)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1032, 588)
        Me.Panel3.TabIndex = 2
        '
        'frEliminar
        '
        Me.frEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.frEliminar.Controls.Add(Me.Panel4)
        Me.frEliminar.Location = New System.Drawing.Point(0, -4)
        Me.frEliminar.Name = "frEliminar"
        Me.frEliminar.Size = New System.Drawing.Size(90, 64)
        Me.frEliminar.TabIndex = 103
        Me.frEliminar.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmdEliminarProveedor)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.cmdCancelarEliminar)
        Me.Panel4.Controls.Add(Me.lblDescripcion)
        Me.Panel4.Location = New System.Drawing.Point(159, 51)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(702, 414)
        Me.Panel4.TabIndex = 56
        '
        'cmdEliminarProveedor
        '
        Me.cmdEliminarProveedor.BackColor = System.Drawing.Color.White
        Me.cmdEliminarProveedor.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEliminarProveedor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEliminarProveedor.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEliminarProveedor.ForeColor = System.Drawing.Color.Black
        Me.cmdEliminarProveedor.Image = CType(resources.GetObject("cmdEliminarProveedor.Image"), System.Drawing.Image)
        Me.cmdEliminarProveedor.Location = New System.Drawing.Point(337, 312)
        Me.cmdEliminarProveedor.Name = "cmdEliminarProveedor"
        Me.cmdEliminarProveedor.Size = New System.Drawing.Size(286, 57)
        Me.cmdEliminarProveedor.TabIndex = 55
        Me.cmdEliminarProveedor.Text = "ELIMINAR REGISTRO"
        Me.cmdEliminarProveedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEliminarProveedor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEliminarProveedor.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(37, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(638, 107)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "Si elimina el ámbito, no podrá utilizarlo más al gestionar los productos."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCancelarEliminar
        '
        Me.cmdCancelarEliminar.BackColor = System.Drawing.Color.White
        Me.cmdCancelarEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarEliminar.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarEliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarEliminar.Image = CType(resources.GetObject("cmdCancelarEliminar.Image"), System.Drawing.Image)
        Me.cmdCancelarEliminar.Location = New System.Drawing.Point(79, 312)
        Me.cmdCancelarEliminar.Name = "cmdCancelarEliminar"
        Me.cmdCancelarEliminar.Size = New System.Drawing.Size(259, 57)
        Me.cmdCancelarEliminar.TabIndex = 54
        Me.cmdCancelarEliminar.Text = "CANCELAR"
        Me.cmdCancelarEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarEliminar.UseVisualStyleBackColor = False
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDescripcion.Location = New System.Drawing.Point(36, 135)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(631, 80)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = "[DESCRIPCION]"
        Me.lblDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.txtBuscaNombre)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Location = New System.Drawing.Point(596, 376)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(413, 38)
        Me.Panel5.TabIndex = 108
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 19)
        Me.PictureBox1.TabIndex = 70
        Me.PictureBox1.TabStop = False
        '
        'txtBuscaNombre
        '
        Me.txtBuscaNombre.BackColor = System.Drawing.Color.White
        Me.txtBuscaNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBuscaNombre.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscaNombre.ForeColor = System.Drawing.Color.Black
        Me.txtBuscaNombre.Location = New System.Drawing.Point(33, 17)
        Me.txtBuscaNombre.Name = "txtBuscaNombre"
        Me.txtBuscaNombre.Size = New System.Drawing.Size(377, 15)
        Me.txtBuscaNombre.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(30, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 15)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Buscar"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.cmbImpuesto)
        Me.GroupBox1.Controls.Add(Me.txtRecargo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(59, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 245)
        Me.GroupBox1.TabIndex = 105
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "NOMBRE"
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.White
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNombre.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.ForeColor = System.Drawing.Color.Black
        Me.txtNombre.Location = New System.Drawing.Point(132, 31)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(317, 20)
        Me.txtNombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(23, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 20)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Nombre:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(23, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 19)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Puestos a teclado: F12 Guardar"
        '
        'gridSecciones
        '
        Me.gridSecciones.AllowUserToAddRows = False
        Me.gridSecciones.AllowUserToDeleteRows = False
        Me.gridSecciones.AllowUserToResizeColumns = False
        Me.gridSecciones.AllowUserToResizeRows = False
        Me.gridSecciones.BackgroundColor = System.Drawing.Color.White
        Me.gridSecciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(214, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridSecciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridSecciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSecciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nombre, Me.Impuesto, Me.RecargoEquiv, Me.Codigo_secc})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridSecciones.DefaultCellStyle = DataGridViewCellStyle2
        Me.gridSecciones.GridColor = System.Drawing.Color.WhiteSmoke
        Me.gridSecciones.Location = New System.Drawing.Point(596, 35)
        Me.gridSecciones.Name = "gridSecciones"
        Me.gridSecciones.ReadOnly = True
        Me.gridSecciones.RowHeadersVisible = False
        Me.gridSecciones.Size = New System.Drawing.Size(413, 335)
        Me.gridSecciones.TabIndex = 75
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(593, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(268, 19)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "Productos ligados"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(23, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 20)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Impuesto:"
        '
        'txtRecargo
        '
        Me.txtRecargo.BackColor = System.Drawing.Color.White
        Me.txtRecargo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRecargo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecargo.ForeColor = System.Drawing.Color.Black
        Me.txtRecargo.Location = New System.Drawing.Point(164, 100)
        Me.txtRecargo.MaxLength = 50
        Me.txtRecargo.Name = "txtRecargo"
        Me.txtRecargo.Size = New System.Drawing.Size(113, 20)
        Me.txtRecargo.TabIndex = 107
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(23, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 20)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "R.Equivalencia"
        '
        'cmbImpuesto
        '
        Me.cmbImpuesto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbImpuesto.FormattingEnabled = True
        Me.cmbImpuesto.Location = New System.Drawing.Point(132, 64)
        Me.cmbImpuesto.Name = "cmbImpuesto"
        Me.cmbImpuesto.Size = New System.Drawing.Size(121, 24)
        Me.cmbImpuesto.TabIndex = 109
        '
        'nombre
        '
        Me.nombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.nombre.DataPropertyName = "nombre"
        Me.nombre.HeaderText = "NOMBRE"
        Me.nombre.Name = "nombre"
        Me.nombre.ReadOnly = True
        '
        'Impuesto
        '
        Me.Impuesto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Impuesto.DataPropertyName = "Impuesto"
        Me.Impuesto.FillWeight = 40.0!
        Me.Impuesto.HeaderText = "Impuesto"
        Me.Impuesto.Name = "Impuesto"
        Me.Impuesto.ReadOnly = True
        '
        'RecargoEquiv
        '
        Me.RecargoEquiv.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RecargoEquiv.DataPropertyName = "RecargoEquiv"
        Me.RecargoEquiv.FillWeight = 40.0!
        Me.RecargoEquiv.HeaderText = "R.Equivalencia"
        Me.RecargoEquiv.Name = "RecargoEquiv"
        Me.RecargoEquiv.ReadOnly = True
        '
        'Codigo_secc
        '
        Me.Codigo_secc.DataPropertyName = "Codigo_secc"
        Me.Codigo_secc.HeaderText = "codigo_secc"
        Me.Codigo_secc.Name = "Codigo_secc"
        Me.Codigo_secc.ReadOnly = True
        Me.Codigo_secc.Visible = False
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Productos Recargo de Equivalencia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.frOkCancel.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.frEliminar.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridSecciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNombre As TextBox
    Friend WithEvents cmdSalir As Button
    Friend WithEvents cmdAyuda As Button
    Friend WithEvents gridSecciones As DataGridView
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdEliminar As Button
    Friend WithEvents cmdNuevo As Button
    Friend WithEvents frEliminar As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdEliminarProveedor As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents cmdCancelarEliminar As Button
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents frOkCancel As Panel
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdGuardar As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtBuscaNombre As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cmdYoutube As Button
    Friend WithEvents cmbImpuesto As ComboBox
    Friend WithEvents txtRecargo As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents nombre As DataGridViewTextBoxColumn
    Friend WithEvents Impuesto As DataGridViewTextBoxColumn
    Friend WithEvents RecargoEquiv As DataGridViewTextBoxColumn
    Friend WithEvents Codigo_secc As DataGridViewTextBoxColumn
End Class
