' The window that frmClientes opens and that neither this family's projects nor any file of the
' repository hold: a plain window, with the members frmClientes uses.
Public Class frmRegistroCliente
    Inherits Form
    Public Sub New(bd As ConexionBD.ConexionBD, ut As Utilidades.Utilidades1, permisos As PermisosEmpleado.PermisosEmpleado, codigo As Long)
    End Sub
End Class
