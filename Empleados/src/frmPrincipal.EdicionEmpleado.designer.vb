Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkActivo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdQuitarImagen As System.Windows.Forms.Button
    Friend WithEvents cmdQuitarColor As System.Windows.Forms.Button
    Friend WithEvents codigo_cli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkNivelAcceso As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlHorario As System.Windows.Forms.CheckBox
    Friend WithEvents codigo_emp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Apellidos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents telefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents direccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents localidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents provincia As System.Windows.Forms.DataGridViewTextBoxColumn
    ' Grid column "color"; its field is named colorColumna, since a member named color hides the Color type from the form's code.
    Friend WithEvents colorColumna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imagen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mostrar_agenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fecha_alta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents posicion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observaciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents swift As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuentabancaria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Activo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mostrar_NivelesAcceso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mostrar_ControlHorario As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
