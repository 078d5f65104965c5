' Utilidades1: the maker's utilities object that the form libraries (ProductosRecargoEquiv,
' Empleados) are handed by their host or build for themselves. Written from its callers: only
' the members they call. The maker's licence cannot be had and no key is made for it: without a
' licence the type is the expired one and no item may be added, so the licence checks stay in force.
Imports System.Data.SqlClient

Public Class Utilidades1

    ' Licence type of a missing or expired licence (callers compare ObtenerTipoLic with it).
    Public Const LicenciaCaducada As String = "0"

    ' Prefixes the callers put before their table names (database and owner of this
    ' installation's tables); empty: the tables of the connection's own database.
    Public disco_num As String = ""
    Public proc As String = ""

    Public conexion As SqlConnection
    Public codigo As String
    Public cadena As String
    Public version As String
    Public ruta As String

    Public Sub New(ByVal cn As SqlConnection, ByVal _codigo As String, ByVal _cadena As String, ByVal _version As String, ByVal _ruta As String)
        conexion = cn
        codigo = _codigo
        cadena = _cadena
        version = _version
        ruta = _ruta
    End Sub

    Public Function ObtenerTipoLic() As String
        Return LicenciaCaducada
    End Function

    ' True while the licence lets one more item of the module be added.
    Public Function ComprobarLimiteItems(ByVal modulo As String) As Boolean
        Return ObtenerTipoLic() <> LicenciaCaducada
    End Function

End Class
