Option Strict On
Option Explicit On

Partial Public Class CambioCheque
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label25 As System.Windows.Forms.Label

    Friend WithEvents Volcar2 As System.Windows.Forms.PictureBox

    Friend WithEvents Nuevo1 As System.Windows.Forms.PictureBox

    Friend WithEvents Nuevo2 As System.Windows.Forms.PictureBox

    Friend WithEvents Volcar1 As System.Windows.Forms.PictureBox

    Friend WithEvents Borrar2 As System.Windows.Forms.PictureBox

    Friend WithEvents Borrar1 As System.Windows.Forms.PictureBox

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

    Friend WithEvents Label9 As System.Windows.Forms.Label

    Friend WithEvents TxtMoneda12 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents TxtMoneda3 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents TxtMoneda4 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents Label26 As System.Windows.Forms.Label

    Friend WithEvents Label27 As System.Windows.Forms.Label

    Friend WithEvents Label33 As System.Windows.Forms.Label

    Friend WithEvents TxtMoneda5 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox

    Friend WithEvents Label34 As System.Windows.Forms.Label

    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox

    Friend WithEvents Label35 As System.Windows.Forms.Label

    Friend WithEvents Fecha3 As Global.Fecha.Fecha

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox

    Friend WithEvents cmdBuscar2 As System.Windows.Forms.Button

    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox

    Friend WithEvents Label36 As System.Windows.Forms.Label

    Friend WithEvents TxtMoneda7 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents Label37 As System.Windows.Forms.Label

    Friend WithEvents Label38 As System.Windows.Forms.Label

    Friend WithEvents TxtMoneda8 As Global.TxtMoneda.TxtMoneda

    Friend WithEvents Label39 As System.Windows.Forms.Label

    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox

    Friend WithEvents Label43 As System.Windows.Forms.Label

End Class
