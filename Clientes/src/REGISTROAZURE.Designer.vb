<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistroAzure
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.cmdCambiarPrograma = New System.Windows.Forms.Button()
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.calFechaCaducidad = New System.Windows.Forms.MonthCalendar()
        Me.frSolver = New System.Windows.Forms.Panel()
        Me.cmdDefinitivo = New System.Windows.Forms.Button()
        Me.cmdMantenimiento = New System.Windows.Forms.Button()
        Me.cmdAnual = New System.Windows.Forms.Button()
        Me.fr123 = New System.Windows.Forms.Panel()
        Me.cmdCompleta = New System.Windows.Forms.Button()
        Me.cmdBasica = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.frProgramas = New System.Windows.Forms.Panel()
        Me.cmdAceptarProg = New System.Windows.Forms.Button()
        Me.cmdCancelarProg = New System.Windows.Forms.Button()
        Me.panelProgramas = New PanelTactil.PanelTactil()
        Me.lblNumRegistro = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.frSolver.SuspendLayout()
        Me.fr123.SuspendLayout()
        Me.frProgramas.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Wingdings 3", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(4, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(105, 65)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "W"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = False
        '
        'cmdCambiarPrograma
        '
        Me.cmdCambiarPrograma.BackColor = System.Drawing.Color.White
        Me.cmdCambiarPrograma.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCambiarPrograma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCambiarPrograma.Font = New System.Drawing.Font("Wingdings 3", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdCambiarPrograma.ForeColor = System.Drawing.Color.Black
        Me.cmdCambiarPrograma.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCambiarPrograma.Location = New System.Drawing.Point(471, 43)
        Me.cmdCambiarPrograma.Name = "cmdCambiarPrograma"
        Me.cmdCambiarPrograma.Size = New System.Drawing.Size(129, 28)
        Me.cmdCambiarPrograma.TabIndex = 9
        Me.cmdCambiarPrograma.Text = "^"
        Me.cmdCambiarPrograma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCambiarPrograma.UseVisualStyleBackColor = False
        '
        'lblPrograma
        '
        Me.lblPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrograma.Location = New System.Drawing.Point(238, 44)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.Size = New System.Drawing.Size(364, 28)
        Me.lblPrograma.TabIndex = 8
        Me.lblPrograma.Text = "Label1"
        Me.lblPrograma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'calFechaCaducidad
        '
        Me.calFechaCaducidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calFechaCaducidad.Location = New System.Drawing.Point(3, 73)
        Me.calFechaCaducidad.Name = "calFechaCaducidad"
        Me.calFechaCaducidad.TabIndex = 11
        '
        'frSolver
        '
        Me.frSolver.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.frSolver.Controls.Add(Me.cmdDefinitivo)
        Me.frSolver.Controls.Add(Me.cmdMantenimiento)
        Me.frSolver.Controls.Add(Me.cmdAnual)
        Me.frSolver.Location = New System.Drawing.Point(374, 230)
        Me.frSolver.Name = "frSolver"
        Me.frSolver.Size = New System.Drawing.Size(223, 215)
        Me.frSolver.TabIndex = 14
        '
        'cmdDefinitivo
        '
        Me.cmdDefinitivo.BackColor = System.Drawing.Color.White
        Me.cmdDefinitivo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdDefinitivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDefinitivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDefinitivo.ForeColor = System.Drawing.Color.Black
        Me.cmdDefinitivo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDefinitivo.Location = New System.Drawing.Point(16, 157)
        Me.cmdDefinitivo.Name = "cmdDefinitivo"
        Me.cmdDefinitivo.Size = New System.Drawing.Size(186, 39)
        Me.cmdDefinitivo.TabIndex = 6
        Me.cmdDefinitivo.Text = "Definitivo"
        Me.cmdDefinitivo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdDefinitivo.UseVisualStyleBackColor = False
        '
        'cmdMantenimiento
        '
        Me.cmdMantenimiento.BackColor = System.Drawing.Color.White
        Me.cmdMantenimiento.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdMantenimiento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMantenimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMantenimiento.ForeColor = System.Drawing.Color.Black
        Me.cmdMantenimiento.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMantenimiento.Location = New System.Drawing.Point(16, 87)
        Me.cmdMantenimiento.Name = "cmdMantenimiento"
        Me.cmdMantenimiento.Size = New System.Drawing.Size(186, 39)
        Me.cmdMantenimiento.TabIndex = 5
        Me.cmdMantenimiento.Text = "Mantenimiento"
        Me.cmdMantenimiento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdMantenimiento.UseVisualStyleBackColor = False
        '
        'cmdAnual
        '
        Me.cmdAnual.BackColor = System.Drawing.Color.White
        Me.cmdAnual.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAnual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnual.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnual.ForeColor = System.Drawing.Color.Black
        Me.cmdAnual.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAnual.Location = New System.Drawing.Point(16, 13)
        Me.cmdAnual.Name = "cmdAnual"
        Me.cmdAnual.Size = New System.Drawing.Size(186, 39)
        Me.cmdAnual.TabIndex = 4
        Me.cmdAnual.Text = "Anual"
        Me.cmdAnual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAnual.UseVisualStyleBackColor = False
        '
        'fr123
        '
        Me.fr123.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.fr123.Controls.Add(Me.cmdCompleta)
        Me.fr123.Controls.Add(Me.cmdBasica)
        Me.fr123.Location = New System.Drawing.Point(374, 85)
        Me.fr123.Name = "fr123"
        Me.fr123.Size = New System.Drawing.Size(232, 139)
        Me.fr123.TabIndex = 13
        '
        'cmdCompleta
        '
        Me.cmdCompleta.BackColor = System.Drawing.Color.White
        Me.cmdCompleta.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCompleta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompleta.ForeColor = System.Drawing.Color.Black
        Me.cmdCompleta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCompleta.Location = New System.Drawing.Point(16, 71)
        Me.cmdCompleta.Name = "cmdCompleta"
        Me.cmdCompleta.Size = New System.Drawing.Size(193, 39)
        Me.cmdCompleta.TabIndex = 1
        Me.cmdCompleta.Text = "Completa (Ver.3)"
        Me.cmdCompleta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCompleta.UseVisualStyleBackColor = False
        '
        'cmdBasica
        '
        Me.cmdBasica.BackColor = System.Drawing.Color.White
        Me.cmdBasica.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdBasica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBasica.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBasica.ForeColor = System.Drawing.Color.Black
        Me.cmdBasica.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBasica.Location = New System.Drawing.Point(16, 13)
        Me.cmdBasica.Name = "cmdBasica"
        Me.cmdBasica.Size = New System.Drawing.Size(193, 39)
        Me.cmdBasica.TabIndex = 0
        Me.cmdBasica.Text = "Básica (Gratuita)"
        Me.cmdBasica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBasica.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(374, 45)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(91, 24)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Cargar"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'frProgramas
        '
        Me.frProgramas.Controls.Add(Me.cmdAceptarProg)
        Me.frProgramas.Controls.Add(Me.cmdCancelarProg)
        Me.frProgramas.Controls.Add(Me.panelProgramas)
        Me.frProgramas.Location = New System.Drawing.Point(2, 73)
        Me.frProgramas.Name = "frProgramas"
        Me.frProgramas.Size = New System.Drawing.Size(649, 446)
        Me.frProgramas.TabIndex = 18
        Me.frProgramas.Visible = False
        '
        'cmdAceptarProg
        '
        Me.cmdAceptarProg.BackColor = System.Drawing.Color.White
        Me.cmdAceptarProg.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptarProg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarProg.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptarProg.Location = New System.Drawing.Point(406, 38)
        Me.cmdAceptarProg.Name = "cmdAceptarProg"
        Me.cmdAceptarProg.Size = New System.Drawing.Size(46, 42)
        Me.cmdAceptarProg.TabIndex = 1
        Me.cmdAceptarProg.Text = "OK"
        Me.cmdAceptarProg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptarProg.UseVisualStyleBackColor = False
        '
        'cmdCancelarProg
        '
        Me.cmdCancelarProg.BackColor = System.Drawing.Color.White
        Me.cmdCancelarProg.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarProg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarProg.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarProg.Location = New System.Drawing.Point(458, 38)
        Me.cmdCancelarProg.Name = "cmdCancelarProg"
        Me.cmdCancelarProg.Size = New System.Drawing.Size(145, 42)
        Me.cmdCancelarProg.TabIndex = 2
        Me.cmdCancelarProg.Text = "Cancelar"
        Me.cmdCancelarProg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarProg.UseVisualStyleBackColor = False
        '
        'panelProgramas
        '
        Me.panelProgramas.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.panelProgramas.ColorActivado = False
        Me.panelProgramas.ColorPanel_1 = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.panelProgramas.ColorPanel_2 = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.panelProgramas.ColorPanel_3 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.panelProgramas.ColorVisible = True
        Me.panelProgramas.FlechaDerVisible = True
        Me.panelProgramas.FlechaIzqVisible = True
        Me.panelProgramas.Location = New System.Drawing.Point(0, 23)
        Me.panelProgramas.MovimientoActivado = True
        Me.panelProgramas.MovimientoVisible = True
        Me.panelProgramas.Name = "panelProgramas"
        Me.panelProgramas.NumColumnasPanelInterno = 2
        Me.panelProgramas.NumFilasPanelInterno = 2
        Me.panelProgramas.Size = New System.Drawing.Size(640, 409)
        Me.panelProgramas.TabIndex = 0
        '
        'lblNumRegistro
        '
        Me.lblNumRegistro.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumRegistro.Location = New System.Drawing.Point(137, 12)
        Me.lblNumRegistro.Name = "lblNumRegistro"
        Me.lblNumRegistro.Size = New System.Drawing.Size(168, 29)
        Me.lblNumRegistro.TabIndex = 17
        Me.lblNumRegistro.Text = "123456789"
        '
        'lblEmail
        '
        Me.lblEmail.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(775, 12)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(142, 29)
        Me.lblEmail.TabIndex = 16
        Me.lblEmail.Text = "123456789"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(440, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 37)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Renovar >"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(309, 41)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(20, 21)
        Me.lblTipo.TabIndex = 9
        Me.lblTipo.Text = "B"
        Me.lblTipo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFecha
        '
        Me.lblFecha.AutoSize = True
        Me.lblFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFecha.Location = New System.Drawing.Point(176, 42)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(59, 21)
        Me.lblFecha.TabIndex = 8
        Me.lblFecha.Text = "01/01/19"
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 21)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Caduca el : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtId
        '
        Me.txtId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.Location = New System.Drawing.Point(604, 47)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(168, 17)
        Me.txtId.TabIndex = 20
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Wingdings 3", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(5, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(127, 32)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "COVER >>"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'RegistroAzure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Honeydew
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.frProgramas)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblFecha)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblNumRegistro)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.fr123)
        Me.Controls.Add(Me.frSolver)
        Me.Controls.Add(Me.calFechaCaducidad)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.cmdCambiarPrograma)
        Me.Controls.Add(Me.lblPrograma)
        Me.Name = "RegistroAzure"
        Me.Size = New System.Drawing.Size(731, 478)
        Me.frSolver.ResumeLayout(False)
        Me.fr123.ResumeLayout(False)
        Me.frProgramas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button5 As Button
    Friend WithEvents cmdCambiarPrograma As Button
    Friend WithEvents lblPrograma As Label
    Friend WithEvents calFechaCaducidad As MonthCalendar
    Friend WithEvents frSolver As Panel
    Friend WithEvents cmdDefinitivo As Button
    Friend WithEvents cmdMantenimiento As Button
    Friend WithEvents cmdAnual As Button
    Friend WithEvents fr123 As Panel
    Friend WithEvents cmdCompleta As Button
    Friend WithEvents cmdBasica As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents frProgramas As Panel
    Friend WithEvents cmdAceptarProg As Button
    Friend WithEvents cmdCancelarProg As Button
    Friend WithEvents panelProgramas As PanelTactil.PanelTactil
    Friend WithEvents lblNumRegistro As Label
    Friend WithEvents lblEmail As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents lblTipo As Label
    Friend WithEvents lblFecha As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtId As TextBox
    Friend WithEvents Button2 As Button
End Class
