' Members of ConexionBD that frmClientes (001_Clientes/src/frmClientes*.vb) calls, written from its callers.
Imports System.Data.SqlClient

Partial Public Class ConexionBD

    ' frmClientes wraps its Access reports database (OLE DB, Jet/ACE) in a ConexionBD: that driver is a
    ' Windows component that can't be had here, so such a connection can't be made.
    Public Sub New(ByVal cn As System.Data.Common.DbConnection, ByVal _idCliente As Long, ByVal _tienda As Object)
        Throw New NotSupportedException("La base de datos de informes (Access) no está disponible: " & cn.ConnectionString)
    End Sub

    ' Runs a whole statement as it is given; returns the rows it touched.
    Public Function GrabacionBD(ByVal sql As String) As Integer
        Return Ejecutar(New SqlCommand(sql))
    End Function

End Class
