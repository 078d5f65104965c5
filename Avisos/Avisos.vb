' Avisos: the maker's notice windows (expired module, permission denied, licence item limit).
' Written from their callers: each is a small dialog with its message and an OK button.
Public Class frmAviso
    Inherits Form

    Protected lblMensaje As New Label
    Protected WithEvents cmdAceptar As New Button

    Public Sub New(ByVal titulo As String, ByVal mensaje As String)
        Text = titulo
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(420, 150)
        lblMensaje.SetBounds(12, 12, 396, 90)
        lblMensaje.Text = mensaje
        cmdAceptar.SetBounds(320, 110, 88, 28)
        cmdAceptar.Text = "Aceptar"
        cmdAceptar.DialogResult = DialogResult.OK
        Controls.Add(lblMensaje)
        Controls.Add(cmdAceptar)
        AcceptButton = cmdAceptar
    End Sub

End Class

Public Class frmModCaducado
    Inherits frmAviso

    Public Sub New()
        MyBase.New("Módulo caducado", "La licencia de este módulo ha caducado o no está activa." & vbCrLf & "Póngase en contacto con su distribuidor para renovarla.")
        Name = "frmModCaducado"
    End Sub

End Class

Public Class frmPermisoDenegado
    Inherits frmAviso

    ' valoresDefecto: the caller's installation asks for the default texts (both give the same notice here).
    Public Sub New(Optional ByVal valoresDefecto As Boolean = False)
        MyBase.New("Permiso denegado", "No tiene permiso para realizar esta acción." & vbCrLf & "Consulte con el administrador del programa.")
        Name = "frmPermisoDenegado"
    End Sub

End Class

Public Class frmAvisoLimite
    Inherits frmAviso

    Public Sub New(ByVal modulo As String)
        MyBase.New("Límite de la licencia", "Ha alcanzado el número de registros que su licencia permite en " & modulo & "." & vbCrLf & "Amplíe su licencia para añadir más.")
        Name = "frmAvisoLimite"
    End Sub

End Class
