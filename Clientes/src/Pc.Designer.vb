<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pc
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.cmdPrimero = New System.Windows.Forms.Button()
        Me.cmdAnterior = New System.Windows.Forms.Button()
        Me.cmdSiguiente = New System.Windows.Forms.Button()
        Me.cmdUltimo = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdDeshacer = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.WinPopup1 = New WinPopup.WinPopup()
        Me.Tool = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número de PC"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(130, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.MaxLength = 3
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripción"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(130, 46)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(250, 20)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.MaxLength = 50
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'cmdPrimero
        '
        Me.cmdPrimero.Location = New System.Drawing.Point(16, 86)
        Me.cmdPrimero.Name = "cmdPrimero"
        Me.cmdPrimero.Size = New System.Drawing.Size(32, 23)
        Me.cmdPrimero.TabIndex = 4
        Me.cmdPrimero.Text = "<<"
        '
        'cmdAnterior
        '
        Me.cmdAnterior.Location = New System.Drawing.Point(52, 86)
        Me.cmdAnterior.Name = "cmdAnterior"
        Me.cmdAnterior.Size = New System.Drawing.Size(32, 23)
        Me.cmdAnterior.TabIndex = 5
        Me.cmdAnterior.Text = "<"
        '
        'cmdSiguiente
        '
        Me.cmdSiguiente.Location = New System.Drawing.Point(88, 86)
        Me.cmdSiguiente.Name = "cmdSiguiente"
        Me.cmdSiguiente.Size = New System.Drawing.Size(32, 23)
        Me.cmdSiguiente.TabIndex = 6
        Me.cmdSiguiente.Text = ">"
        '
        'cmdUltimo
        '
        Me.cmdUltimo.Location = New System.Drawing.Point(124, 86)
        Me.cmdUltimo.Name = "cmdUltimo"
        Me.cmdUltimo.Size = New System.Drawing.Size(32, 23)
        Me.cmdUltimo.TabIndex = 7
        Me.cmdUltimo.Text = ">>"
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(160, 86)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(72, 23)
        Me.cmdNuevo.TabIndex = 8
        Me.cmdNuevo.Text = "&Nuevo"
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(236, 86)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(72, 23)
        Me.cmdModificar.TabIndex = 9
        Me.cmdModificar.Text = "&Modificar"
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(312, 86)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(72, 23)
        Me.cmdGrabar.TabIndex = 10
        Me.cmdGrabar.Text = "&Grabar"
        '
        'cmdDeshacer
        '
        Me.cmdDeshacer.Location = New System.Drawing.Point(388, 86)
        Me.cmdDeshacer.Name = "cmdDeshacer"
        Me.cmdDeshacer.Size = New System.Drawing.Size(72, 23)
        Me.cmdDeshacer.TabIndex = 11
        Me.cmdDeshacer.Text = "&Deshacer"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(464, 86)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(72, 23)
        Me.cmdEliminar.TabIndex = 12
        Me.cmdEliminar.Text = "&Eliminar"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(540, 86)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(72, 23)
        Me.cmdBuscar.TabIndex = 13
        Me.cmdBuscar.Text = "&Buscar"
        '
        'WinPopup1
        '
        Me.WinPopup1.Location = New System.Drawing.Point(400, 116)
        Me.WinPopup1.Name = "WinPopup1"
        Me.WinPopup1.Size = New System.Drawing.Size(230, 100)
        Me.WinPopup1.TabIndex = 14
        Me.WinPopup1.Visible = False
        '
        'Pc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 226)
        Me.Controls.Add(Me.WinPopup1)
        Me.Controls.Add(Me.cmdBuscar)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdDeshacer)
        Me.Controls.Add(Me.cmdGrabar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.cmdUltimo)
        Me.Controls.Add(Me.cmdSiguiente)
        Me.Controls.Add(Me.cmdAnterior)
        Me.Controls.Add(Me.cmdPrimero)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "Pc"
        Me.Text = "Habilitar Máquinas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdDeshacer As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents Tool As System.Windows.Forms.ToolTip
End Class
