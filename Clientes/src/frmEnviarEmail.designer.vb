<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnviarEmail
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnviarEmail))
        Me.frEnviarEmail = New Clientes.PanelRedondeado()
        Me.lblCaracteres = New System.Windows.Forms.Label()
        Me.cmdCancelarEmail = New System.Windows.Forms.Button()
        Me.cmdEnviarEmail = New System.Windows.Forms.Button()
        Me.txtMensajeCorreo = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtDirEnvio = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtAsunto = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frEnviarEmail.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'frEnviarEmail
        '
        Me.frEnviarEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(242,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(242,Byte),Integer))
        Me.frEnviarEmail.BorderColor = System.Drawing.Color.White
        Me.frEnviarEmail.Controls.Add(Me.lblCaracteres)
        Me.frEnviarEmail.Controls.Add(Me.cmdCancelarEmail)
        Me.frEnviarEmail.Controls.Add(Me.cmdEnviarEmail)
        Me.frEnviarEmail.Controls.Add(Me.txtMensajeCorreo)
        Me.frEnviarEmail.Controls.Add(Me.Label55)
        Me.frEnviarEmail.Controls.Add(Me.txtDirEnvio)
        Me.frEnviarEmail.Controls.Add(Me.Label57)
        Me.frEnviarEmail.Controls.Add(Me.Label58)
        Me.frEnviarEmail.Controls.Add(Me.txtAsunto)
        Me.frEnviarEmail.Controls.Add(Me.Label56)
        Me.frEnviarEmail.Controls.Add(Me.Label59)
        Me.frEnviarEmail.Edge = 20
        Me.frEnviarEmail.Location = New System.Drawing.Point(13, 12)
        Me.frEnviarEmail.Name = "frEnviarEmail"
        Me.frEnviarEmail.Size = New System.Drawing.Size(794, 408)
        Me.frEnviarEmail.TabIndex = 0
        '
        'lblCaracteres
        '
        Me.lblCaracteres.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCaracteres.ForeColor = System.Drawing.Color.Black
        Me.lblCaracteres.Location = New System.Drawing.Point(11, 348)
        Me.lblCaracteres.Name = "lblCaracteres"
        Me.lblCaracteres.Size = New System.Drawing.Size(291, 23)
        Me.lblCaracteres.TabIndex = 119
        Me.lblCaracteres.Text = "Nº caracteres: 0"
        Me.lblCaracteres.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCaracteres.Visible = false
        '
        'cmdCancelarEmail
        '
        Me.cmdCancelarEmail.BackColor = System.Drawing.Color.White
        Me.cmdCancelarEmail.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdCancelarEmail.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarEmail.Image = CType(resources.GetObject("cmdCancelarEmail.Image"),System.Drawing.Image)
        Me.cmdCancelarEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelarEmail.Location = New System.Drawing.Point(652, 361)
        Me.cmdCancelarEmail.Name = "cmdCancelarEmail"
        Me.cmdCancelarEmail.Size = New System.Drawing.Size(124, 31)
        Me.cmdCancelarEmail.TabIndex = 6
        Me.cmdCancelarEmail.Text = "Cancelar"
        Me.cmdCancelarEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelarEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelarEmail.UseVisualStyleBackColor = false
        '
        'cmdEnviarEmail
        '
        Me.cmdEnviarEmail.BackColor = System.Drawing.Color.White
        Me.cmdEnviarEmail.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdEnviarEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEnviarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdEnviarEmail.ForeColor = System.Drawing.Color.Black
        Me.cmdEnviarEmail.Image = CType(resources.GetObject("cmdEnviarEmail.Image"),System.Drawing.Image)
        Me.cmdEnviarEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnviarEmail.Location = New System.Drawing.Point(424, 361)
        Me.cmdEnviarEmail.Name = "cmdEnviarEmail"
        Me.cmdEnviarEmail.Size = New System.Drawing.Size(124, 31)
        Me.cmdEnviarEmail.TabIndex = 5
        Me.cmdEnviarEmail.Text = "Enviar"
        Me.cmdEnviarEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEnviarEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEnviarEmail.UseVisualStyleBackColor = false
        Me.cmdEnviarEmail.Visible = false
        '
        'txtMensajeCorreo
        '
        Me.txtMensajeCorreo.BackColor = System.Drawing.Color.White
        Me.txtMensajeCorreo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMensajeCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMensajeCorreo.ForeColor = System.Drawing.Color.Black
        Me.txtMensajeCorreo.Location = New System.Drawing.Point(11, 126)
        Me.txtMensajeCorreo.MaxLength = 1000000
        Me.txtMensajeCorreo.Multiline = true
        Me.txtMensajeCorreo.Name = "txtMensajeCorreo"
        Me.txtMensajeCorreo.Size = New System.Drawing.Size(765, 219)
        Me.txtMensajeCorreo.TabIndex = 4
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(11, 104)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(204, 19)
        Me.Label55.TabIndex = 117
        Me.Label55.Text = "Mensaje: (100.000 Caracteres)"
        '
        'txtDirEnvio
        '
        Me.txtDirEnvio.BackColor = System.Drawing.Color.White
        Me.txtDirEnvio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDirEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtDirEnvio.ForeColor = System.Drawing.Color.Black
        Me.txtDirEnvio.Location = New System.Drawing.Point(185, 11)
        Me.txtDirEnvio.MaxLength = 200
        Me.txtDirEnvio.Name = "txtDirEnvio"
        Me.txtDirEnvio.Size = New System.Drawing.Size(591, 26)
        Me.txtDirEnvio.TabIndex = 1
        Me.txtDirEnvio.Visible = false
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(11, 14)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(168, 19)
        Me.Label57.TabIndex = 114
        Me.Label57.Text = "Dirección Envío:"
        Me.Label57.Visible = false
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(11, 72)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(168, 19)
        Me.Label58.TabIndex = 116
        Me.Label58.Text = "Asunto:"
        Me.Label58.Visible = false
        '
        'txtAsunto
        '
        Me.txtAsunto.BackColor = System.Drawing.Color.White
        Me.txtAsunto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAsunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAsunto.ForeColor = System.Drawing.Color.Black
        Me.txtAsunto.Location = New System.Drawing.Point(185, 69)
        Me.txtAsunto.MaxLength = 200
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.Size = New System.Drawing.Size(591, 26)
        Me.txtAsunto.TabIndex = 2
        Me.txtAsunto.Visible = false
        '
        'Label56
        '
        Me.Label56.AutoSize = true
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(11, 41)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(137, 19)
        Me.Label56.TabIndex = 115
        Me.Label56.Text = "Dirección Envío:"
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(183, 99)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(294, 19)
        Me.Label59.TabIndex = 118
        Me.Label59.Text = "(Los datos personales serán encriptados)"
        Me.Label59.Visible = false
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.frEnviarEmail)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(819, 428)
        Me.Panel1.TabIndex = 1
        '
        'frmEnviarEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(819, 428)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEnviarEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmEnviarEmail"
        Me.frEnviarEmail.ResumeLayout(false)
        Me.frEnviarEmail.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents lblCaracteres As Label
    Friend WithEvents cmdCancelarEmail As Button
    Friend WithEvents cmdEnviarEmail As Button
    Friend WithEvents txtMensajeCorreo As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents txtDirEnvio As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents txtAsunto As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents frEnviarEmail As PanelRedondeado
    Friend WithEvents Panel1 As Panel
End Class
