Partial Class RegistroGarraVio
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistroGarraVio))
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.cmdCambiarPrograma = New System.Windows.Forms.Button()
        Me.fr123 = New System.Windows.Forms.Panel()
        Me.cmdCompleta = New System.Windows.Forms.Button()
        Me.cmdBasica = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblProgramaRegistrar = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtReg1 = New System.Windows.Forms.TextBox()
        Me.lblRecargo = New System.Windows.Forms.Label()
        Me.txtReg2 = New System.Windows.Forms.TextBox()
        Me.txtReg3 = New System.Windows.Forms.TextBox()
        Me.txtReg5 = New System.Windows.Forms.TextBox()
        Me.txtReg4 = New System.Windows.Forms.TextBox()
        Me.lblDisco = New System.Windows.Forms.Label()
        Me.lblProcesador = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.frSolver = New System.Windows.Forms.Panel()
        Me.cmdDefinitivo = New System.Windows.Forms.Button()
        Me.cmdMantenimiento = New System.Windows.Forms.Button()
        Me.cmdAnual = New System.Windows.Forms.Button()
        Me.frDatosRegistro = New System.Windows.Forms.Panel()
        Me.lblVersionAnterior = New System.Windows.Forms.Label()
        Me.frRegistro2015 = New System.Windows.Forms.Panel()
        Me.txtR15_1 = New System.Windows.Forms.TextBox()
        Me.picCopiar15 = New System.Windows.Forms.PictureBox()
        Me.picEnviarCorreo15 = New System.Windows.Forms.PictureBox()
        Me.txtR15_5 = New System.Windows.Forms.TextBox()
        Me.txtR15_4 = New System.Windows.Forms.TextBox()
        Me.txtR15_3 = New System.Windows.Forms.TextBox()
        Me.txtR15_2 = New System.Windows.Forms.TextBox()
        Me.picCopiar = New System.Windows.Forms.PictureBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.txtLocal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picEnviarCorreo1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAvisoCrack = New System.Windows.Forms.Label()
        Me.frProgramas = New System.Windows.Forms.Panel()
        Me.cmdAceptarProg = New System.Windows.Forms.Button()
        Me.cmdCancelarProg = New System.Windows.Forms.Button()
        Me.panelProgramas = New PanelTactil.PanelTactil()
        Me.txtID = New System.Windows.Forms.MaskedTextBox()
        Me.lblProgramaAux = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCaducidad = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.fr123.SuspendLayout()
        Me.frSolver.SuspendLayout()
        Me.frDatosRegistro.SuspendLayout()
        Me.frRegistro2015.SuspendLayout()
        CType(Me.picCopiar15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnviarCorreo15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCopiar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnviarCorreo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frProgramas.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPrograma
        '
        Me.lblPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrograma.Location = New System.Drawing.Point(21, 19)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.Size = New System.Drawing.Size(563, 41)
        Me.lblPrograma.TabIndex = 10
        Me.lblPrograma.Text = "..."
        Me.lblPrograma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCambiarPrograma
        '
        Me.cmdCambiarPrograma.BackColor = System.Drawing.Color.White
        Me.cmdCambiarPrograma.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCambiarPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCambiarPrograma.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambiarPrograma.ForeColor = System.Drawing.Color.Black
        Me.cmdCambiarPrograma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCambiarPrograma.Location = New System.Drawing.Point(478, 20)
        Me.cmdCambiarPrograma.Name = "cmdCambiarPrograma"
        Me.cmdCambiarPrograma.Size = New System.Drawing.Size(106, 40)
        Me.cmdCambiarPrograma.TabIndex = 34
        Me.cmdCambiarPrograma.Text = "DameOtro 86.7"
        Me.cmdCambiarPrograma.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdCambiarPrograma.UseVisualStyleBackColor = False
        '
        'fr123
        '
        Me.fr123.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.fr123.Controls.Add(Me.cmdCompleta)
        Me.fr123.Controls.Add(Me.cmdBasica)
        Me.fr123.Location = New System.Drawing.Point(41, 122)
        Me.fr123.Name = "fr123"
        Me.fr123.Size = New System.Drawing.Size(116, 72)
        Me.fr123.TabIndex = 50
        '
        'cmdCompleta
        '
        Me.cmdCompleta.BackColor = System.Drawing.Color.White
        Me.cmdCompleta.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCompleta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCompleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompleta.ForeColor = System.Drawing.Color.Black
        Me.cmdCompleta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCompleta.Location = New System.Drawing.Point(4, 37)
        Me.cmdCompleta.Name = "cmdCompleta"
        Me.cmdCompleta.Size = New System.Drawing.Size(108, 28)
        Me.cmdCompleta.TabIndex = 35
        Me.cmdCompleta.Text = "CPresupuesto"
        Me.cmdCompleta.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdCompleta.UseVisualStyleBackColor = False
        '
        'cmdBasica
        '
        Me.cmdBasica.BackColor = System.Drawing.Color.White
        Me.cmdBasica.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdBasica.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBasica.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBasica.ForeColor = System.Drawing.Color.Black
        Me.cmdBasica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBasica.Location = New System.Drawing.Point(4, 3)
        Me.cmdBasica.Name = "cmdBasica"
        Me.cmdBasica.Size = New System.Drawing.Size(108, 28)
        Me.cmdBasica.TabIndex = 34
        Me.cmdBasica.Text = "Reparación"
        Me.cmdBasica.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdBasica.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(40, 63)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 60)
        Me.Button3.TabIndex = 48
        Me.Button3.Text = "Presupuesto"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button3.UseVisualStyleBackColor = False
        '
        'lblProgramaRegistrar
        '
        Me.lblProgramaRegistrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramaRegistrar.ForeColor = System.Drawing.Color.Black
        Me.lblProgramaRegistrar.Location = New System.Drawing.Point(295, 91)
        Me.lblProgramaRegistrar.Name = "lblProgramaRegistrar"
        Me.lblProgramaRegistrar.Size = New System.Drawing.Size(289, 20)
        Me.lblProgramaRegistrar.TabIndex = 67
        Me.lblProgramaRegistrar.Text = "CaminoRegistro"
        Me.lblProgramaRegistrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpHasta
        '
        Me.dtpHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpHasta.Location = New System.Drawing.Point(256, 87)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(101, 26)
        Me.dtpHasta.TabIndex = 28
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(138, 94)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 20)
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "Válido hasta"
        '
        'txtReg1
        '
        Me.txtReg1.BackColor = System.Drawing.Color.White
        Me.txtReg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg1.ForeColor = System.Drawing.Color.Black
        Me.txtReg1.Location = New System.Drawing.Point(299, 417)
        Me.txtReg1.MaxLength = 24
        Me.txtReg1.Name = "txtReg1"
        Me.txtReg1.Size = New System.Drawing.Size(217, 25)
        Me.txtReg1.TabIndex = 33
        Me.txtReg1.Text = "..."
        '
        'lblRecargo
        '
        Me.lblRecargo.AutoSize = True
        Me.lblRecargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecargo.ForeColor = System.Drawing.Color.Black
        Me.lblRecargo.Location = New System.Drawing.Point(267, 421)
        Me.lblRecargo.Name = "lblRecargo"
        Me.lblRecargo.Size = New System.Drawing.Size(36, 21)
        Me.lblRecargo.TabIndex = 32
        Me.lblRecargo.Text = "ABC:"
        Me.lblRecargo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReg2
        '
        Me.txtReg2.BackColor = System.Drawing.Color.White
        Me.txtReg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg2.ForeColor = System.Drawing.Color.Black
        Me.txtReg2.Location = New System.Drawing.Point(299, 446)
        Me.txtReg2.MaxLength = 24
        Me.txtReg2.Name = "txtReg2"
        Me.txtReg2.Size = New System.Drawing.Size(217, 25)
        Me.txtReg2.TabIndex = 35
        Me.txtReg2.Text = "..."
        '
        'txtReg3
        '
        Me.txtReg3.BackColor = System.Drawing.Color.White
        Me.txtReg3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg3.ForeColor = System.Drawing.Color.Black
        Me.txtReg3.Location = New System.Drawing.Point(299, 475)
        Me.txtReg3.MaxLength = 24
        Me.txtReg3.Name = "txtReg3"
        Me.txtReg3.Size = New System.Drawing.Size(217, 25)
        Me.txtReg3.TabIndex = 37
        Me.txtReg3.Text = "..."
        '
        'txtReg5
        '
        Me.txtReg5.BackColor = System.Drawing.Color.White
        Me.txtReg5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg5.ForeColor = System.Drawing.Color.Black
        Me.txtReg5.Location = New System.Drawing.Point(299, 533)
        Me.txtReg5.MaxLength = 24
        Me.txtReg5.Name = "txtReg5"
        Me.txtReg5.Size = New System.Drawing.Size(217, 25)
        Me.txtReg5.TabIndex = 41
        Me.txtReg5.Text = "..."
        '
        'txtReg4
        '
        Me.txtReg4.BackColor = System.Drawing.Color.White
        Me.txtReg4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReg4.ForeColor = System.Drawing.Color.Black
        Me.txtReg4.Location = New System.Drawing.Point(299, 504)
        Me.txtReg4.MaxLength = 24
        Me.txtReg4.Name = "txtReg4"
        Me.txtReg4.Size = New System.Drawing.Size(217, 25)
        Me.txtReg4.TabIndex = 39
        Me.txtReg4.Text = "..."
        '
        'lblDisco
        '
        Me.lblDisco.AutoSize = True
        Me.lblDisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisco.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDisco.Location = New System.Drawing.Point(75, 573)
        Me.lblDisco.Name = "lblDisco"
        Me.lblDisco.Size = New System.Drawing.Size(229, 21)
        Me.lblDisco.TabIndex = 65
        Me.lblDisco.Text = "Datos de disco duro S/N:"
        Me.lblDisco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProcesador
        '
        Me.lblProcesador.AutoSize = True
        Me.lblProcesador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcesador.ForeColor = System.Drawing.Color.DarkRed
        Me.lblProcesador.Location = New System.Drawing.Point(75, 396)
        Me.lblProcesador.Name = "lblProcesador"
        Me.lblProcesador.Size = New System.Drawing.Size(127, 21)
        Me.lblProcesador.TabIndex = 64
        Me.lblProcesador.Text = "Identificadores:"
        Me.lblProcesador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(6, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(106, 40)
        Me.Button5.TabIndex = 69
        Me.Button5.Text = "Solver 86.7"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button5.UseVisualStyleBackColor = False
        '
        'frSolver
        '
        Me.frSolver.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.frSolver.Controls.Add(Me.cmdDefinitivo)
        Me.frSolver.Controls.Add(Me.cmdMantenimiento)
        Me.frSolver.Controls.Add(Me.cmdAnual)
        Me.frSolver.Location = New System.Drawing.Point(41, 202)
        Me.frSolver.Name = "frSolver"
        Me.frSolver.Size = New System.Drawing.Size(116, 103)
        Me.frSolver.TabIndex = 68
        '
        'cmdDefinitivo
        '
        Me.cmdDefinitivo.BackColor = System.Drawing.Color.White
        Me.cmdDefinitivo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdDefinitivo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDefinitivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDefinitivo.ForeColor = System.Drawing.Color.Black
        Me.cmdDefinitivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDefinitivo.Location = New System.Drawing.Point(4, 72)
        Me.cmdDefinitivo.Name = "cmdDefinitivo"
        Me.cmdDefinitivo.Size = New System.Drawing.Size(108, 28)
        Me.cmdDefinitivo.TabIndex = 38
        Me.cmdDefinitivo.Text = "Definitivo"
        Me.cmdDefinitivo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdDefinitivo.UseVisualStyleBackColor = False
        '
        'cmdMantenimiento
        '
        Me.cmdMantenimiento.BackColor = System.Drawing.Color.White
        Me.cmdMantenimiento.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdMantenimiento.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMantenimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMantenimiento.ForeColor = System.Drawing.Color.Black
        Me.cmdMantenimiento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMantenimiento.Location = New System.Drawing.Point(4, 38)
        Me.cmdMantenimiento.Name = "cmdMantenimiento"
        Me.cmdMantenimiento.Size = New System.Drawing.Size(108, 28)
        Me.cmdMantenimiento.TabIndex = 37
        Me.cmdMantenimiento.Text = "Mantenimiento"
        Me.cmdMantenimiento.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdMantenimiento.UseVisualStyleBackColor = False
        '
        'cmdAnual
        '
        Me.cmdAnual.BackColor = System.Drawing.Color.White
        Me.cmdAnual.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAnual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAnual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnual.ForeColor = System.Drawing.Color.Black
        Me.cmdAnual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAnual.Location = New System.Drawing.Point(4, 5)
        Me.cmdAnual.Name = "cmdAnual"
        Me.cmdAnual.Size = New System.Drawing.Size(108, 28)
        Me.cmdAnual.TabIndex = 36
        Me.cmdAnual.Text = "Anual"
        Me.cmdAnual.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdAnual.UseVisualStyleBackColor = False
        '
        'frDatosRegistro
        '
        Me.frDatosRegistro.Controls.Add(Me.lblVersionAnterior)
        Me.frDatosRegistro.Controls.Add(Me.frRegistro2015)
        Me.frDatosRegistro.Controls.Add(Me.picCopiar)
        Me.frDatosRegistro.Controls.Add(Me.txtVersion)
        Me.frDatosRegistro.Controls.Add(Me.txtLocal)
        Me.frDatosRegistro.Controls.Add(Me.Label3)
        Me.frDatosRegistro.Controls.Add(Me.picEnviarCorreo1)
        Me.frDatosRegistro.Controls.Add(Me.Label1)
        Me.frDatosRegistro.Controls.Add(Me.lblAvisoCrack)
        Me.frDatosRegistro.Controls.Add(Me.txtReg5)
        Me.frDatosRegistro.Controls.Add(Me.txtReg4)
        Me.frDatosRegistro.Controls.Add(Me.txtReg3)
        Me.frDatosRegistro.Controls.Add(Me.txtReg2)
        Me.frDatosRegistro.Controls.Add(Me.txtReg1)
        Me.frDatosRegistro.Controls.Add(Me.lblRecargo)
        Me.frDatosRegistro.Controls.Add(Me.dtpHasta)
        Me.frDatosRegistro.Controls.Add(Me.Label39)
        Me.frDatosRegistro.Controls.Add(Me.lblProgramaRegistrar)
        Me.frDatosRegistro.Location = New System.Drawing.Point(0, 157)
        Me.frDatosRegistro.Name = "frDatosRegistro"
        Me.frDatosRegistro.Size = New System.Drawing.Size(588, 597)
        Me.frDatosRegistro.TabIndex = 70
        Me.frDatosRegistro.Visible = False
        '
        'lblVersionAnterior
        '
        Me.lblVersionAnterior.AutoSize = True
        Me.lblVersionAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionAnterior.ForeColor = System.Drawing.Color.Red
        Me.lblVersionAnterior.Location = New System.Drawing.Point(92, 39)
        Me.lblVersionAnterior.Name = "lblVersionAnterior"
        Me.lblVersionAnterior.Size = New System.Drawing.Size(249, 21)
        Me.lblVersionAnterior.TabIndex = 103
        Me.lblVersionAnterior.Text = "... USAR VERSION ANTERIOR"
        Me.lblVersionAnterior.Visible = False
        '
        'frRegistro2015
        '
        Me.frRegistro2015.BackColor = System.Drawing.Color.Honeydew
        Me.frRegistro2015.Controls.Add(Me.txtR15_1)
        Me.frRegistro2015.Controls.Add(Me.picCopiar15)
        Me.frRegistro2015.Controls.Add(Me.picEnviarCorreo15)
        Me.frRegistro2015.Controls.Add(Me.txtR15_5)
        Me.frRegistro2015.Controls.Add(Me.txtR15_4)
        Me.frRegistro2015.Controls.Add(Me.txtR15_3)
        Me.frRegistro2015.Controls.Add(Me.txtR15_2)
        Me.frRegistro2015.Location = New System.Drawing.Point(43, 332)
        Me.frRegistro2015.Name = "frRegistro2015"
        Me.frRegistro2015.Size = New System.Drawing.Size(473, 235)
        Me.frRegistro2015.TabIndex = 102
        Me.frRegistro2015.Visible = False
        '
        'txtR15_1
        '
        Me.txtR15_1.BackColor = System.Drawing.Color.White
        Me.txtR15_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtR15_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR15_1.ForeColor = System.Drawing.Color.Black
        Me.txtR15_1.Location = New System.Drawing.Point(255, 15)
        Me.txtR15_1.MaxLength = 24
        Me.txtR15_1.Name = "txtR15_1"
        Me.txtR15_1.Size = New System.Drawing.Size(188, 25)
        Me.txtR15_1.TabIndex = 59
        Me.txtR15_1.Text = "..."
        '
        'picCopiar15
        '
        Me.picCopiar15.Image = CType(resources.GetObject("picCopiar15.Image"), System.Drawing.Image)
        Me.picCopiar15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCopiar15.Location = New System.Drawing.Point(449, 16)
        Me.picCopiar15.Name = "picCopiar15"
        Me.picCopiar15.Size = New System.Drawing.Size(22, 23)
        Me.picCopiar15.TabIndex = 18
        Me.picCopiar15.TabStop = False
        '
        'picEnviarCorreo15
        '
        Me.picEnviarCorreo15.Image = CType(resources.GetObject("picEnviarCorreo15.Image"), System.Drawing.Image)
        Me.picEnviarCorreo15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picEnviarCorreo15.Location = New System.Drawing.Point(13, 19)
        Me.picEnviarCorreo15.Name = "picEnviarCorreo15"
        Me.picEnviarCorreo15.Size = New System.Drawing.Size(26, 23)
        Me.picEnviarCorreo15.TabIndex = 70
        Me.picEnviarCorreo15.TabStop = False
        '
        'txtR15_5
        '
        Me.txtR15_5.BackColor = System.Drawing.Color.White
        Me.txtR15_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtR15_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR15_5.ForeColor = System.Drawing.Color.Black
        Me.txtR15_5.Location = New System.Drawing.Point(255, 192)
        Me.txtR15_5.MaxLength = 24
        Me.txtR15_5.Name = "txtR15_5"
        Me.txtR15_5.Size = New System.Drawing.Size(188, 25)
        Me.txtR15_5.TabIndex = 63
        Me.txtR15_5.Text = "..."
        '
        'txtR15_4
        '
        Me.txtR15_4.BackColor = System.Drawing.Color.White
        Me.txtR15_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtR15_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR15_4.ForeColor = System.Drawing.Color.Black
        Me.txtR15_4.Location = New System.Drawing.Point(255, 161)
        Me.txtR15_4.MaxLength = 24
        Me.txtR15_4.Name = "txtR15_4"
        Me.txtR15_4.Size = New System.Drawing.Size(188, 25)
        Me.txtR15_4.TabIndex = 61
        Me.txtR15_4.Text = "..."
        '
        'txtR15_3
        '
        Me.txtR15_3.BackColor = System.Drawing.Color.White
        Me.txtR15_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtR15_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR15_3.ForeColor = System.Drawing.Color.Black
        Me.txtR15_3.Location = New System.Drawing.Point(255, 131)
        Me.txtR15_3.MaxLength = 24
        Me.txtR15_3.Name = "txtR15_3"
        Me.txtR15_3.Size = New System.Drawing.Size(188, 25)
        Me.txtR15_3.TabIndex = 57
        Me.txtR15_3.Text = "..."
        '
        'txtR15_2
        '
        Me.txtR15_2.BackColor = System.Drawing.Color.White
        Me.txtR15_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtR15_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR15_2.ForeColor = System.Drawing.Color.Black
        Me.txtR15_2.Location = New System.Drawing.Point(255, 103)
        Me.txtR15_2.MaxLength = 24
        Me.txtR15_2.Name = "txtR15_2"
        Me.txtR15_2.Size = New System.Drawing.Size(188, 25)
        Me.txtR15_2.TabIndex = 55
        Me.txtR15_2.Text = "..."
        '
        'picCopiar
        '
        Me.picCopiar.Image = CType(resources.GetObject("picCopiar.Image"), System.Drawing.Image)
        Me.picCopiar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCopiar.Location = New System.Drawing.Point(498, 14)
        Me.picCopiar.Name = "picCopiar"
        Me.picCopiar.Size = New System.Drawing.Size(22, 23)
        Me.picCopiar.TabIndex = 17
        Me.picCopiar.TabStop = False
        '
        'txtVersion
        '
        Me.txtVersion.BackColor = System.Drawing.Color.White
        Me.txtVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.ForeColor = System.Drawing.Color.Black
        Me.txtVersion.Location = New System.Drawing.Point(388, 14)
        Me.txtVersion.MaxLength = 24
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(109, 25)
        Me.txtVersion.TabIndex = 16
        '
        'txtLocal
        '
        Me.txtLocal.BackColor = System.Drawing.Color.White
        Me.txtLocal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocal.ForeColor = System.Drawing.Color.Black
        Me.txtLocal.Location = New System.Drawing.Point(104, 14)
        Me.txtLocal.MaxLength = 24
        Me.txtLocal.Name = "txtLocal"
        Me.txtLocal.Size = New System.Drawing.Size(219, 25)
        Me.txtLocal.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(344, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 20)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Versión"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picEnviarCorreo1
        '
        Me.picEnviarCorreo1.Image = CType(resources.GetObject("picEnviarCorreo1.Image"), System.Drawing.Image)
        Me.picEnviarCorreo1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picEnviarCorreo1.Location = New System.Drawing.Point(46, 13)
        Me.picEnviarCorreo1.Name = "picEnviarCorreo1"
        Me.picEnviarCorreo1.Size = New System.Drawing.Size(26, 23)
        Me.picEnviarCorreo1.TabIndex = 15
        Me.picEnviarCorreo1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Local"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAvisoCrack
        '
        Me.lblAvisoCrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvisoCrack.ForeColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.lblAvisoCrack.Location = New System.Drawing.Point(286, 65)
        Me.lblAvisoCrack.Name = "lblAvisoCrack"
        Me.lblAvisoCrack.Size = New System.Drawing.Size(297, 59)
        Me.lblAvisoCrack.TabIndex = 52
        Me.lblAvisoCrack.Text = "..."
        Me.lblAvisoCrack.Visible = False
        '
        'frProgramas
        '
        Me.frProgramas.Controls.Add(Me.cmdAceptarProg)
        Me.frProgramas.Controls.Add(Me.cmdCancelarProg)
        Me.frProgramas.Controls.Add(Me.panelProgramas)
        Me.frProgramas.Location = New System.Drawing.Point(37, 97)
        Me.frProgramas.Name = "frProgramas"
        Me.frProgramas.Size = New System.Drawing.Size(510, 434)
        Me.frProgramas.TabIndex = 74
        Me.frProgramas.Visible = False
        '
        'cmdAceptarProg
        '
        Me.cmdAceptarProg.BackColor = System.Drawing.Color.White
        Me.cmdAceptarProg.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptarProg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAceptarProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarProg.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptarProg.Location = New System.Drawing.Point(11, 386)
        Me.cmdAceptarProg.Name = "cmdAceptarProg"
        Me.cmdAceptarProg.Size = New System.Drawing.Size(108, 32)
        Me.cmdAceptarProg.TabIndex = 20
        Me.cmdAceptarProg.Text = "Aceptar"
        Me.cmdAceptarProg.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdAceptarProg.UseVisualStyleBackColor = False
        '
        'cmdCancelarProg
        '
        Me.cmdCancelarProg.BackColor = System.Drawing.Color.White
        Me.cmdCancelarProg.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarProg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCancelarProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarProg.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarProg.Location = New System.Drawing.Point(125, 386)
        Me.cmdCancelarProg.Name = "cmdCancelarProg"
        Me.cmdCancelarProg.Size = New System.Drawing.Size(108, 32)
        Me.cmdCancelarProg.TabIndex = 21
        Me.cmdCancelarProg.Text = "Cancelar"
        Me.cmdCancelarProg.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.cmdCancelarProg.UseVisualStyleBackColor = False
        '
        'panelProgramas
        '
        Me.panelProgramas.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.panelProgramas.ColorActivado = True
        Me.panelProgramas.ColorPanel_1 = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.panelProgramas.ColorPanel_2 = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.panelProgramas.ColorPanel_3 = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.panelProgramas.ColorVisible = True
        Me.panelProgramas.FlechaDerVisible = False
        Me.panelProgramas.FlechaIzqVisible = False
        Me.panelProgramas.Location = New System.Drawing.Point(11, 32)
        Me.panelProgramas.MovimientoActivado = True
        Me.panelProgramas.MovimientoVisible = True
        Me.panelProgramas.Name = "panelProgramas"
        Me.panelProgramas.NumColumnasPanelInterno = 4
        Me.panelProgramas.NumFilasPanelInterno = 1
        Me.panelProgramas.Size = New System.Drawing.Size(483, 350)
        Me.panelProgramas.TabIndex = 19
        '
        'txtID
        '
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(77, 21)
        Me.txtID.Mask = "0000"
        Me.txtID.Name = "txtID"
        Me.txtID.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtID.Size = New System.Drawing.Size(35, 16)
        Me.txtID.TabIndex = 100
        Me.txtID.Tag = ""
        Me.txtID.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblProgramaAux
        '
        Me.lblProgramaAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramaAux.ForeColor = System.Drawing.Color.DarkRed
        Me.lblProgramaAux.Location = New System.Drawing.Point(75, 778)
        Me.lblProgramaAux.Name = "lblProgramaAux"
        Me.lblProgramaAux.Size = New System.Drawing.Size(263, 21)
        Me.lblProgramaAux.TabIndex = 75
        Me.lblProgramaAux.Text = "..."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(142, 782)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 20)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Curso:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(41, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 17)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "ID:"
        '
        'lblCaducidad
        '
        Me.lblCaducidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaducidad.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCaducidad.Location = New System.Drawing.Point(178, 805)
        Me.lblCaducidad.Name = "lblCaducidad"
        Me.lblCaducidad.Size = New System.Drawing.Size(160, 21)
        Me.lblCaducidad.TabIndex = 77
        Me.lblCaducidad.Text = "..."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(75, 805)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 20)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "Caducidad.:"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVersion.Location = New System.Drawing.Point(177, 778)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(161, 21)
        Me.lblVersion.TabIndex = 104
        Me.lblVersion.Text = "..."
        '
        'RegistroGarraVio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Controls.Add(Me.frProgramas)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblCaducidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblProgramaAux)
        Me.Controls.Add(Me.frDatosRegistro)
        Me.Controls.Add(Me.lblProcesador)
        Me.Controls.Add(Me.lblDisco)
        Me.Controls.Add(Me.frSolver)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.fr123)
        Me.Controls.Add(Me.cmdCambiarPrograma)
        Me.Controls.Add(Me.lblPrograma)
        Me.Controls.Add(Me.txtID)
        Me.Name = "RegistroGarraVio"
        Me.Size = New System.Drawing.Size(587, 814)
        Me.fr123.ResumeLayout(False)
        Me.frSolver.ResumeLayout(False)
        Me.frDatosRegistro.ResumeLayout(False)
        Me.frDatosRegistro.PerformLayout()
        Me.frRegistro2015.ResumeLayout(False)
        Me.frRegistro2015.PerformLayout()
        CType(Me.picCopiar15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnviarCorreo15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCopiar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnviarCorreo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frProgramas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
