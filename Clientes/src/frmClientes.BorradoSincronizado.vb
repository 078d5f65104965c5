' Deletes a client-related record from the local database and queues it for server
' synchronisation. Before deleting, it copies the matching rows into a synchronisation table, and
' for two kinds of table it first adds the client's line quantities back into store stock. Queries
' are narrowed by the connection's client id, and by store when one is set. The form fields tabla
' and sinfocus, set elsewhere, decide which of these steps run.
Imports System.Data.SqlClient
Imports ConexionBD
Imports Agenda
Imports ContactBusiness
Imports Utilidades
Imports Incidencias
Imports Estadisticas
Imports Clientes_Ventas
Imports ServicioCorreos
Imports ComprobacionQR
Imports VisorAzure
Imports SMS
Imports System.ServiceModel
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When False, rows are copied into the synchronisation table before deletion; when True, they
    ''' are deleted without being queued.
    ''' </summary>
    Dim sinfocus As Boolean
    ''' <summary>
    ''' Name of the table the deletion concerns; it is written into each synchronisation row and
    ''' selects whether stock is restored.
    ''' </summary>
    Dim tabla As String

    ''' <summary>
    ''' Maps the logical table name to the physical table and key, optionally restores stock, queues
    ''' the rows and deletes them. Returns True only if the delete removed at least one row; an
    ''' exception from any step leaves it False.
    ''' </summary>
    Private Function envioDeleteSincronizacion(ByVal cliente As Long, ByVal nombretabla As String) As Boolean
        Dim res As Boolean = False
        Dim configTable As String = ""
        Dim clavePrimaria As String = config.descCampoCodigo(14)
        ' For example, descTabla(11) maps to descTabla(18) keyed by descCampoCodigo(14), and
        ' descTabla(25) keeps its own name but is keyed by aticodigo. A name matching no case
        ' leaves configTable empty.
        Select Case nombretabla
            Case config.descTabla(10)
                configTable = config.descTabla(10)
            Case config.descTabla(11)
                configTable = config.descTabla(18)
            Case config.descTabla(6)
                configTable = config.descTabla(24)
            Case config.descTabla(25)
                configTable = config.descTabla(25)
                clavePrimaria = "aticodigo"
        End Select
        Try
            ' Tests the field tabla, not the nombretabla parameter.
            If (tabla = config.descTabla(11) Or tabla = config.descTabla(6)) Then
                InsertaRegMantenimientoMinimo(cliente)
            End If
            ' sinfocus is Boolean, so this branch runs only when it is False.
            If (sinfocus = 0) Then
                ' The query template is a fragment array whose odd slots take names and values, so
                ' the pieces must stay in this order before Concat joins them.
                Dim arQueryServer() As String = config.ArrayQuerys(1)
                arQueryServer(3) = config.descCampoCodigo(1) 'Id del cliente en la tabla de sincronización
                arQueryServer(5) = configTable 'tabla del registro a sincronizar en servidor
                arQueryServer(7) = config.descCampoCodigo(17)
                arQueryServer(9) = clavePrimaria
                arQueryServer(11) = " = "
                arQueryServer(13) = cliente
                Dim oData As DataTableReader = bd.ConsultaBD_DataTableReader(String.Concat(arQueryServer))
                While oData.Read() = True
                    Dim unionFields As String = config.descCampoCodigo(1) & " = '" & CStr(cliente) & "'"
                    ' Each copied row is rebuilt as a "field = 'value'" list. Null text fields
                    ' become empty, most numeric fields become 0, and descCampoCodigo(4) becomes
                    ' 1.
                    unionFields = unionFields & ", " & config.descCampoCodigo(2) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(2))), "", oData(config.descCampoCodigo(2)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(16) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(16))), "", oData(config.descCampoCodigo(16)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(17) & " = '" & LiteralSql(oData(config.descCampoCodigo(17))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(3) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(3))), "0", oData(config.descCampoCodigo(3)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(4) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(4))), "1", oData(config.descCampoCodigo(4)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(5) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(5))), "0", oData(config.descCampoCodigo(5)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(6) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(6))), "0", oData(config.descCampoCodigo(6)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(7) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(7))), "0", oData(config.descCampoCodigo(7)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(9) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(9))), "0", oData(config.descCampoCodigo(9)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(18) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(18))), "", oData(config.descCampoCodigo(18)))) & "'"
                    unionFields = unionFields & ", " & config.descCampoCodigo(19) & " = '" & LiteralSql(IIf(IsDBNull(oData(config.descCampoCodigo(19))), "", oData(config.descCampoCodigo(19)))) & "'"
                    unionFields = unionFields & ", tabla = '" & LiteralSql(tabla) & "'"
                    ' The row count is not checked; a failed insert only surfaces if it throws.
                    Dim filas As Integer = bd.Insert_BD_Local(config.descTabla(26), unionFields, "")
                End While
                oData.Close()
            End If
            ' Deletion comes after the copy loop, because the copy reads the rows being deleted.
            If bd.Delete_BD_Local(configTable, clavePrimaria & " = " & CStr(cliente)) > 0 Then res = True
        Catch ex As Exception
        End Try
        Return res
    End Function

#If False Then ' a second copy of LiteralSQL (frmClientes.NotaCliente.vb), which is the one built
    Private Shared Function LiteralSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function
#End If

    ''' <summary>
    ''' Called only when tabla is descTabla(11) or descTabla(6), which picks the lines table. Each
    ''' line's descCampoCodigo(4) value is added back to the stock of its codinterno.
    ''' </summary>
    Private Sub InsertaRegMantenimientoMinimo(codigoCliente As Long)
        Dim tablaLineas As String = ""
        Dim query As String
        Dim dataLineas As DataTableReader
        Select Case tabla
            Case config.descTabla(11)
                tablaLineas = "Clientes_Ventas"
            Case config.descTabla(6)
                tablaLineas = "Clientes2_Articulos"
        End Select
        query = "select * from " & tablaLineas & " where idCliente = " & CStr(codigoCliente)
        ' The store filter is added only inside the client filter, so a store id without a client
        ' id is ignored.
        If (bd.idCliente > 0) Then
            query = query & " and " & config.descCampoCodigo(1) & " = " & CStr(bd.idCliente)
            'comprobamos codtienda
            If (bd.Tienda > 0) Then query = query & " and " & config.descCampoCodigo(9) & " = " & CStr(bd.Tienda)
        End If
        dataLineas = bd.ConsultaBD_DataTableReader(query)
        While dataLineas.Read()
            Dim filtroStock As String = "codinterno = " & dataLineas("codinterno")
            If (bd.idCliente > 0) Then
                filtroStock = filtroStock & " and " & config.descCampoCodigo(1) & " = " & CStr(bd.idCliente)
                If (bd.Tienda > 0) Then filtroStock = filtroStock & " and " & config.descCampoCodigo(9) & " = " & CStr(bd.Tienda)
            End If
            ' The new stock is the current stock plus the line value. For example, stock 10 plus a
            ' line of 3 writes '13'.
            bd.Update_BD_Local("Articulos_Tienda", "stock = '" & (ObtenerStock(bd, dataLineas("codinterno")) + dataLineas(config.descCampoCodigo(4))) & "'",
                               filtroStock)
        End While
        dataLineas.Close()
    End Sub

    ''' <summary>
    ''' Returns the stock of the first matching Articulos_Tienda row. It returns 0 when no row
    ''' matches or stock is NULL, and uses the same client and store narrowing as the update.
    ''' </summary>
    Public Function ObtenerStock(ByVal bd As ConexionBD.ConexionBD, ByVal codinterno As Long) As Double
        Dim resultado As Double = 0
        Dim query As String = "select stock from Articulos_Tienda where codinterno = " & codinterno
        If bd.idCliente > 0 Then
            query = query + " and " + config.descCampoCodigo(1) + " = " + CStr(bd.idCliente)
            If bd.Tienda > 0 Then query = query + " and " + config.descCampoCodigo(9) + " = " + CStr(bd.Tienda)
        End If

        Dim dataStock As DataTableReader = bd.ConsultaBD_DataTableReader(query)
        ' Only the first row is read, so if more than one row matches, the others are ignored.
        If (dataStock.Read()) Then
            resultado = IIf(IsDBNull(dataStock("stock")), 0, dataStock("stock"))
        End If
        dataStock.Close()
        Return resultado
    End Function
End Class
