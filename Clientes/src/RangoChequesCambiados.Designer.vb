<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RangoChequesCambiados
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
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Fecha1 = New Fecha.Fecha()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Fecha2 = New Fecha.Fecha()
        Me.cmdMostrar = New System.Windows.Forms.Button()
        Me.cmdLimpiar = New System.Windows.Forms.Button()
        Me.WinPopup1 = New WinPopup.WinPopup()
        Me.Tool = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Desde Fecha"
        '
        'Fecha1
        '
        Me.Fecha1.Location = New System.Drawing.Point(150, 20)
        Me.Fecha1.Name = "Fecha1"
        Me.Fecha1.Size = New System.Drawing.Size(90, 20)
        Me.Fecha1.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(16, 49)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Hasta Fecha"
        '
        'Fecha2
        '
        Me.Fecha2.Location = New System.Drawing.Point(150, 46)
        Me.Fecha2.Name = "Fecha2"
        Me.Fecha2.Size = New System.Drawing.Size(90, 20)
        Me.Fecha2.TabIndex = 3
        '
        'cmdMostrar
        '
        Me.cmdMostrar.Location = New System.Drawing.Point(150, 82)
        Me.cmdMostrar.Name = "cmdMostrar"
        Me.cmdMostrar.Size = New System.Drawing.Size(96, 23)
        Me.cmdMostrar.TabIndex = 4
        Me.cmdMostrar.Text = "&Mostrar"
        '
        'cmdLimpiar
        '
        Me.cmdLimpiar.Location = New System.Drawing.Point(250, 82)
        Me.cmdLimpiar.Name = "cmdLimpiar"
        Me.cmdLimpiar.Size = New System.Drawing.Size(96, 23)
        Me.cmdLimpiar.TabIndex = 5
        Me.cmdLimpiar.Text = "&Limpiar"
        '
        'WinPopup1
        '
        Me.WinPopup1.Location = New System.Drawing.Point(400, 112)
        Me.WinPopup1.Name = "WinPopup1"
        Me.WinPopup1.Size = New System.Drawing.Size(230, 100)
        Me.WinPopup1.TabIndex = 6
        Me.WinPopup1.Visible = False
        '
        'RangoChequesCambiados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 222)
        Me.Controls.Add(Me.WinPopup1)
        Me.Controls.Add(Me.cmdLimpiar)
        Me.Controls.Add(Me.cmdMostrar)
        Me.Controls.Add(Me.Fecha2)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Fecha1)
        Me.Controls.Add(Me.Label41)
        Me.KeyPreview = True
        Me.Name = "RangoChequesCambiados"
        Me.Text = "Detalle de Cheques Cambiados"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Fecha1 As Fecha.Fecha
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Fecha2 As Fecha.Fecha
    Friend WithEvents cmdMostrar As System.Windows.Forms.Button
    Friend WithEvents cmdLimpiar As System.Windows.Forms.Button
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents Tool As System.Windows.Forms.ToolTip
End Class
