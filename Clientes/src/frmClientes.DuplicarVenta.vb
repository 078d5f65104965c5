Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ConexionBD.ConexionBD
Imports Utilidades
Imports PermisosEmpleado.PermisosEmpleado

Imports Redimensionar
Imports ServicioCorreos
Imports EnvioEmail.EnvioEmail
Imports EnvioMensajes.ModuloEnviarMensajes
Imports SMS.Comunicar
Imports VisorRegistros
Imports ImpresionVentas
Imports FacturacionElectronicaPV
Imports VB = Microsoft.VisualBasic

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Dim EmpleadoMod As PermisosEmpleado.PermisosEmpleado
    Dim accesoBD As Boolean 'Si se accede a la BD o no
    Dim historia As String

    Private Function DuplicarVenta(ByVal historia As String, ByVal numVentaOrigen As Long, ByRef numVentaNueva As Long) As Boolean
        Dim formatoFecha As String = ""
        Dim ok As Boolean = True
        Dim tabla As String = ""
        If historia = "" Then
            tabla = ""
        ElseIf historia = "" Then
            tabla = ""
        ElseIf historia = "Presupuesto" Then
            tabla = ""
        End If
        Dim sql As String = ""
        Dim numVenta As Long = 0
        Dim total As Double = TotalFactura(numVenta, tabla)
        If numVenta = 0 Then
            numVenta = ObtenerNumVenta(bd, historia)
            numVentaNueva = numVenta
        End If
        If ok Then
            Dim fecha As String = DateTime.Now.ToString(formatoFecha)
            If accesoBD AndAlso bd.idCliente = 0 Then fecha = DateTime.Now.ToString("")
            Dim sqlInsert As String = ""
            Dim estado As String = ""
            sql = "" & tabla & "" & numVentaOrigen
            Dim dr As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
            If dr.Read() Then
                Dim idCliente As Long = CLng(IIf(IsDBNull(dr("")), 0, dr("")))
                sqlInsert = sqlInsert & "" & numVenta & ""
                sqlInsert = sqlInsert & "" & fecha & ""
                sqlInsert = sqlInsert & "" & idCliente & ""
                sqlInsert = sqlInsert & "" & estado & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), 0, dr("")) & ""
                sqlInsert = sqlInsert & "" & IIf(IsDBNull(dr("")), "", dr("")) & ""
                If EmpleadoMod Is Nothing Then
                    sqlInsert += ""
                Else
                    sqlInsert = sqlInsert & "" & EmpleadoMod.codigo & ""
                End If
                If historia = "" Then
                    Dim meses As Integer = ObtenerMesesValidez()
                    If meses > 0 Then sqlInsert = sqlInsert & "" & DateTime.Now.AddMonths(meses).ToString(formatoFecha) & ""
                End If
                If historia = "" Or historia = "Presupuesto" Then sqlInsert = sqlInsert & "" & ObtenerFechaVencimiento(bd, idCliente).ToString(formatoFecha) & ""
                If bd.Insert_BD_Local(tabla, sqlInsert, "") < 1 Then
                    ok = False
                Else
                    If historia = "" Or historia = "Presupuesto" Then
                        Dim concepto As String = ""
                        If historia = "Presupuesto" Then concepto = ""
                        Dim pagado As Double = 0
                        If pagado = 0 Then GuardarMovimientoVenta(bd, historia, numVenta, fecha, 0, concepto, If(EmpleadoMod Is Nothing, 0L, CLng(EmpleadoMod.codigo)), CDbl(IIf(IsDBNull(dr("")), 0, dr(""))), 0, CStr(IIf(IsDBNull(dr("")), "", dr(""))), 0)
                    End If
                End If
            End If
            dr.Close()
        End If
        Return ok
    End Function

    Sub GuardarMovimientoVenta(ByVal bd As ConexionBD.ConexionBD, ByVal tipoVenta As String, ByVal numeroFactura As Long, ByVal fechaMovimiento As String, ByVal FormaPago As Long, ByVal Observacion As String, ByVal Empleado As Long, ByVal debe As Double, ByVal haber As Double, ByVal terminal As String, Optional ByVal numAbono As Long = -1)
        Dim seccion As String = "Ventas"
        Dim Sql As String = ""

        If tipoVenta = "Presupuesto" Then
            seccion = "Tarifas"
            Sql = ""
        End If

        Dim SqlValues As String = ""
        SqlValues = Sql & "" & numeroFactura & ""
        SqlValues = SqlValues & "" & 0 & ""
        SqlValues = SqlValues & "" & fechaMovimiento & ""
        SqlValues = SqlValues & "" & Observacion & ""
        SqlValues = SqlValues & "" & Empleado & ""
        SqlValues = SqlValues & "" & FormaPago & ""
        SqlValues = SqlValues & "" & numAbono & ""
        SqlValues = SqlValues & "" & debe & ""
        SqlValues = SqlValues & "" & haber & ""
        SqlValues = SqlValues & "" & terminal & ""
        SqlValues += ""

        If tipoVenta <> "Presupuesto" Then
            SqlValues += ""
        End If

        bd.Insert_BD_Local(seccion, SqlValues, "")
    End Sub

End Class
