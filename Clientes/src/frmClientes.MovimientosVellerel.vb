Imports Utilidades.Conversiones
Imports PanelTactil
Imports System.Math
Imports ConexionODBC
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private cBDLog As ConexionBD.ConexionBD

    Public Sub GuardarMovimientoVentaVellerel(bdGarravio As ConexionBD.ConexionBD,
                                              tipoVenta As String,
                                              numeroFactura As Long,
                                              numeroNuevo As Long)
        Dim tabla As String = "movimientos_tpv"
        Dim campo As String = "NUMVENTA_M"
        If tipoVenta <> "VENTA" Then
            tabla = "movimientos_tpv_pendiente"
            campo = "NUMPEDIDO_M"
        End If
        Using dtMovimientosVenta As DataTableReader =
        bdGarravio.ConsultaBD_DataTableReader("SELECT * FROM " & tabla & " WHERE " & campo & " = " & numeroFactura)

        While dtMovimientosVenta.Read()
            Dim sqlInsert As String = ""
            sqlInsert = campo & " = " & numeroNuevo & ","
            sqlInsert = sqlInsert & " IDARTICULO_M = " & dtMovimientosVenta("IDARTICULO_M") & ","
            sqlInsert = sqlInsert & " CBARRAS_M = " & dtMovimientosVenta("CBARRAS_M") & ","
            sqlInsert = sqlInsert & " CANTIDAD_M = " & dtMovimientosVenta("CANTIDAD_M") & ","
            sqlInsert = sqlInsert & " PVP_CON_IVA_M = " & dtMovimientosVenta("PVP_CON_IVA_M") & ","
            sqlInsert = sqlInsert & " TIPO_IVA_M = " & dtMovimientosVenta("TIPO_IVA_M") & ","
            sqlInsert = sqlInsert & " PVP_SIN_IVA_M = " & dtMovimientosVenta("PVP_SIN_IVA_M") & ","
            sqlInsert = sqlInsert & " DESCRIPCION_M = " & dtMovimientosVenta("DESCRIPCION_M") & ","
            sqlInsert = sqlInsert & " LOTE_M = " & dtMovimientosVenta("LOTE_M") & ","
            sqlInsert = sqlInsert & " CADUCIDAD_M = " & dtMovimientosVenta("CADUCIDAD_M") & ","
            sqlInsert &= " FECHAVENTA_M = NOW(), FECHAPAGO_M = NOW()"

            cBDLog.Insert_BD_Local(tabla, sqlInsert, "")
        End While
        End Using
    End Sub
End Class
