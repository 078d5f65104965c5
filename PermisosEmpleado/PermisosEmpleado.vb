' PermisosEmpleado: the maker's employee permissions. Written from its callers: a restriction is a
' row of RESTRICCIONES_EMPLEADO (employee code, system, action, control); an employee without
' rows is restricted in nothing.
Imports System.Data.SqlClient

Public Class PermisosEmpleado

    Public codigo As String
    Public modulo As String
    ' Nothing until ObtenerListaRestricciones loads it.
    Public ListaRestricciones As List(Of Permisos)

    Public Sub New(ByVal _codigo As String, ByVal _modulo As String)
        codigo = _codigo
        modulo = _modulo
    End Sub

    Public Sub ObtenerListaRestricciones(ByVal bd As ConexionBD.ConexionBD)
        Dim lista As New List(Of Permisos)
        For Each fila As DataRow In Restricciones(bd, "SELECT sistema, accion, control FROM RESTRICCIONES_EMPLEADO WHERE codigo_empleado = @codigo", Nothing, Nothing).Rows
            lista.Add(New Permisos(CStr(fila("sistema")), CStr(fila("accion")), CStr(fila("control"))))
        Next
        ListaRestricciones = lista
    End Sub

    ' True when the employee may modify in that form of that program (no 'Modificar' restriction).
    Public Function ObtenerRestriccionModificar(ByVal bd As ConexionBD.ConexionBD, ByVal formulario As String, ByVal programa As String) As Boolean
        Return Restricciones(bd, "SELECT sistema FROM RESTRICCIONES_EMPLEADO WHERE codigo_empleado = @codigo AND sistema = @sistema AND accion = 'Modificar' AND control = @control", programa, formulario).Rows.Count = 0
    End Function

    Private Function Restricciones(ByVal bd As ConexionBD.ConexionBD, ByVal sql As String, ByVal sistema As String, ByVal control As String) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, bd.conexion)
            cmd.Parameters.AddWithValue("@codigo", codigo)
            If sistema IsNot Nothing Then cmd.Parameters.AddWithValue("@sistema", sistema)
            If control IsNot Nothing Then cmd.Parameters.AddWithValue("@control", control)
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

End Class

Public Class Permisos

    Public sistema As String
    Public accion As String
    Public control As String

    Public Sub New(ByVal _sistema As String, ByVal _accion As String, ByVal _control As String)
        sistema = _sistema
        accion = _accion
        control = _control
    End Sub

    ' Two restrictions are the same when system, action and control match (ListaRestricciones.Contains).
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim otro As Permisos = TryCast(obj, Permisos)
        If otro Is Nothing Then Return False
        Return String.Equals(sistema, otro.sistema, StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(accion, otro.accion, StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(control, otro.control, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return (If(sistema, "").ToUpperInvariant() & "|" & If(accion, "").ToUpperInvariant() & "|" & If(control, "").ToUpperInvariant()).GetHashCode()
    End Function

End Class
