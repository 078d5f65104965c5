' Members of ConexionBD that frmClientes (Clientes/src/frmClientes*.vb) calls, written from its callers.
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

    ' The marks of a sale copied to Vellerel (frmClientes.VentaVellerel.vb): the quote it comes from (none here,
    ' so a new sale number is taken), the installation whose dates are written day first (none), and
    ' the "no" of its Premidia and workshop-insurance flags.
    Public Const MAT_PRESUUESTO_NULO As Long = 0, MAT_RF_PR As Long = MAT_PRESUUESTO_NULO, MAT_CLIENTE_GARMEVEX As Long = -1
    Public Const MAT_CLIENTE_PREMIDIA_FALSE As Integer = 0, MAT_CLIENTE_SEGUROS_TALLER_FALSE As Integer = 0

    ' True when the connection opens (frmClientes.HistoricoVehiculos.vb checks its vehicles' database so).
    Public Function ComprobarConexion(ByVal cn As System.Data.Common.DbConnection) As Boolean
        Try
            If cn.State <> ConnectionState.Open Then cn.Open()
            Return True
        Catch ex As NotSupportedException
            Return False
        Catch ex As System.Data.Common.DbException
            Return False
        End Try
    End Function

    ' The first state of an invoice that the listings count (frmClientes.FacturasCliente.vb): every state.
    Public IDEstadoFacturacionInicial As Long = 0

End Class
