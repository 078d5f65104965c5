' Applies a client's state-3 order lines to stock and looks up a client record ID. For each order
' line that matches, altaMovimientoStockCliente adds its quantity to the client's inventory. When
' the actstockcli setting is nonzero, it also updates the article's general stock and, for a new
' client, logs a stock movement. obtenerIdTienda reads the first Clientes ID that matches the
' connection's client and store values. Both methods share the conBD connection, and each closes
' its reader when done.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports Redimensionar
Imports ConexionBD
Imports System.ServiceModel

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its codigo is written as IDEmpleado on each logged stock movement.
    ''' </summary>
    Private permisosEmp As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' Stock movements are logged only while this is True.
    ''' </summary>
    Private esNuevoCliente As Boolean
    Private conBD As ConexionBD.ConexionBD
    Private origen As String

    Private Sub altaMovimientoStockCliente(ByVal idArticulo As Long, ByVal idTiendaDep As Long, ByVal idTiendaArt As Long)

        Dim sFormato_Fecha As String = My.Resources.FormatoFechaHora
        ' A nonzero actstockcli setting turns on the general stock update and movement logging
        ' further down.
        Dim actStock As Boolean = My.Settings.actstockcli <> 0
        Dim tpMov As String = ""
        If (Me.origen = GeneraMovimiento.GenMovStockOrigen.MTO_VTA) Then
            tpMov = GeneraMovimiento.GenMovStockOrigen.MTO_VTA
            actStock = My.Settings.actstockcli <> 0
        ElseIf (Me.origen = GeneraMovimiento.GenMovStockOrigen.MTO_INUT) Then
            tpMov = GeneraMovimiento.GenMovStockOrigen.MTO_INUT
        ElseIf (Me.origen = GeneraMovimiento.GenMovStockOrigen.MTO_APARATO) Then
            tpMov = GeneraMovimiento.GenMovStockOrigen.MTO_APARATO
        End If
        ' The filter uses this form's codigo, so it must hold the client before this runs.
        Dim strMov As String = "SELECT IDArticulo,IDCliente,Cantidad,IDTienda FROM LineasPedidosCli WHERE Estado=3 AND IDArticulo=" + CStr(idArticulo) + " AND IDCliente=" + CStr(Me.codigo)
        Dim dtrMov As DataTableReader = Me.conBD.ConsultaBD_DataTableReader(strMov)
        While (dtrMov.Read)
            ' Null columns read as 0, so a null quantity adds nothing.
            Dim idArtBD As Long = IIf(IsDBNull(dtrMov(0)), 0, dtrMov(0))
            Dim idClienteBD As Long = IIf(IsDBNull(dtrMov(1)), 0, dtrMov(1))
            Dim cantBD As Double = IIf(IsDBNull(dtrMov(2)), 0, dtrMov(2))
            Dim idTiendaBD As Double = IIf(IsDBNull(dtrMov(3)), 0, dtrMov(3))

            Try
                Dim strAltaMov As String = ""

                strAltaMov += "UPDATE InventarioClientes"
                ' The quantity is added with its sign, so a negative line lowers the client's
                ' existences.
                strAltaMov += " SET Existencias = Existencias + " + CStr(cantBD)
                strAltaMov += " WHERE (idArticulo = " + CStr(idArtBD)
                strAltaMov += " AND idCliente = " + CStr(idClienteBD)
                strAltaMov += " AND tienda = " + CStr(idTiendaBD) + ")"

                ' Any failure in this update is swallowed, and the loop goes on to the stock step
                ' anyway.
                Me.conBD.Insert_BD_Local(strAltaMov, "")

            Catch ex As Exception

            End Try

            If (actStock = True) Then
                ' This is a read-then-write of the stock. For example, a stock of 10 and a
                ' quantity of 2 store Stock=12.
                Dim stock As Double = ObtenerStock(Me.conBD, idArtBD)
                Me.conBD.Update_BD_Local("Stock0", "Stock=" + CStr(stock + cantBD), "ID=" + CStr(idArtBD))
                If (esNuevoCliente = True) Then
                    Dim strAltaMovimientoStock As String = ""
                    strAltaMovimientoStock += "IDArticulo = " + CStr(idArtBD)
                    strAltaMovimientoStock += ",Fecha = '" + System.DateTime.Now.ToString(sFormato_Fecha) + "'"
                    strAltaMovimientoStock += ",IDTiendaDep = " + CStr(idTiendaDep)
                    strAltaMovimientoStock += ",IDTiendaArt = " + CStr(idTiendaArt)
                    strAltaMovimientoStock += ",Cantidad = " + CStr(cantBD)
                    strAltaMovimientoStock += ",IDEmpleado = " + CStr(Me.permisosEmp.codigo)
                    ' A zero or positive quantity is logged as TipoMov 3 and a negative one as
                    ' TipoMov 4, both with origin MTO_INUTC.
                    If (cantBD >= 0) Then
                        strAltaMovimientoStock += ",TipoMov = 3,Origen = " + CStr(GeneraMovimiento.GenMovStockOrigen.MTO_INUTC)
                    Else
                        strAltaMovimientoStock += ",TipoMov = 4,Origen = " + CStr(GeneraMovimiento.GenMovStockOrigen.MTO_INUTC)
                    End If
                    ' origen is added unquoted, so it must hold a value the database accepts as it
                    ' stands.
                    strAltaMovimientoStock += ",DocOrigen = '', editable = " + Me.origen
                    Me.conBD.Insert_BD_Local("MovimientosStock", strAltaMovimientoStock, "")
                End If
            End If

        End While
        dtrMov.Close()

    End Sub

    Private Function obtenerIdTienda() As Integer

        ' This value is returned unchanged when no Clientes row is found.
        Dim id As Integer = Rutinas.NUMERO_ERROR
        Dim cadenaBusqueda As String = "SELECT ID FROM Clientes"

        If (Me.conBD.idCliente > Rutinas.NUMERO_MINIMO) Then
            cadenaBusqueda += " WHERE idCliente = " + CStr(Me.conBD.idCliente)
            ' The store filter is added only after the client filter. With no valid client, the
            ' first row of the whole table is used.
            If (Me.conBD.tienda > Rutinas.NUMERO_MINIMO) Then
                cadenaBusqueda += " AND tienda = " + CStr(Me.conBD.tienda)
            End If
        End If
        Dim datoReader As DataTableReader
        datoReader = Me.conBD.ConsultaBD_DataTableReader(cadenaBusqueda)
        If (datoReader.Read = True) Then
            ' Only the first row is read, and a null ID gives NUMERO_MINIMO.
            id = IIf(IsDBNull(datoReader("ID")), Rutinas.NUMERO_MINIMO, datoReader("ID"))
        End If
        datoReader.Close()

        Return (id)

    End Function

End Class
