' Moves a client's cart rows from one of several cart tables into Carrito_Avisos, then deletes
' them from the source table. HacerActualizacionBD picks the source table from its order code. For
' "Tal" or "Caj" clients it first calls HacerCarritoPlantilla, which writes ObtenerStock's
' quantity plus each row's stock into Carrito. Rows are copied and deleted only when
' RegistroAbierto is True. tipo_cliente and RegistroAbierto are form fields that must be set
' before the call, and bd is the shared connection.
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim RegistroAbierto As Boolean
    Dim tipo_cliente As String

    ''' <summary>
    ''' Returns True only when the final delete removes at least one row. An unrecognised orden
    ''' leaves tabla empty, and any exception inside the Try leaves the result False.
    ''' </summary>
    Private Function HacerActualizacionBD(codinterno As Long, orden As String) As Boolean
        Dim completado As Boolean = False
        Dim tabla As String = ""
        Dim campo As String = "cod"
        If orden = "UPDATE" Then
            tabla = "Carrito"
        ElseIf orden = "Tal" Then
            tabla = "Carrito_Talleres"
        ElseIf orden = "Caj" Then
            tabla = "Carrito_Cajas"
        ElseIf orden = "DELETE" Then
            tabla = "Carrito_Plantillas"
            ' Plantillas rows are matched on codplantilla instead of cod.
            campo = "codplantilla"
        ElseIf orden = "Rev" Then
            tabla = "Carrito_Revisiones"
        End If

        Try
            ' This runs before the RegistroAbierto check, so Carrito is updated even when no rows
            ' are copied.
            If tipo_cliente = "Tal" Or tipo_cliente = "Caj" Then
                Call HacerCarritoPlantilla(codinterno)
            End If
            If RegistroAbierto = True Then
                Dim dr As DataTableReader
                dr = bd.ConsultaBD_DataTableReader("SELECT * FROM " & tabla & " where " & campo & " = " & codinterno)
                ' Insertar
                Do While dr.Read
                    Dim sql_insert As String = "cod = '" & codinterno & "'"
                    ' A null text column becomes an empty string, a null numeric one becomes "0",
                    ' and a null stock becomes "1". ref is used as read. Every value is quoted and
                    ' passed through TextoLiteral.
                    sql_insert = sql_insert & ", nofprd = '" & TextoLiteral(IIf(IsDBNull(dr("nofprd")), "", dr("nofprd"))) & "'"
                    sql_insert = sql_insert & ", descripcion = '" & TextoLiteral(IIf(IsDBNull(dr("descripcion")), "", dr("descripcion"))) & "'"
                    sql_insert = sql_insert & ", ref = '" & TextoLiteral(dr("ref")) & "'"
                    sql_insert = sql_insert & ", precioiva = '" & TextoLiteral(IIf(IsDBNull(dr("precioiva")), "0", dr("precioiva"))) & "'"
                    sql_insert = sql_insert & ", stock = '" & TextoLiteral(IIf(IsDBNull(dr("stock")), "1", dr("stock"))) & "'"
                    sql_insert = sql_insert & ", iva = '" & TextoLiteral(IIf(IsDBNull(dr("iva")), "0", dr("iva"))) & "'"
                    sql_insert = sql_insert & ", facturable = '" & TextoLiteral(IIf(IsDBNull(dr("facturable")), "0", dr("facturable"))) & "'"
                    sql_insert = sql_insert & ", pagosincita = '" & TextoLiteral(IIf(IsDBNull(dr("pagosincita")), "0", dr("pagosincita"))) & "'"
                    sql_insert = sql_insert & ", descuento = '" & TextoLiteral(IIf(IsDBNull(dr("descuento")), "0", dr("descuento"))) & "'"
                    sql_insert = sql_insert & ", fechaDescuento = '" & TextoLiteral(IIf(IsDBNull(dr("fechaDescuento")), "", dr("fechaDescuento"))) & "'"
                    sql_insert = sql_insert & ", codinternoDescuento = '" & TextoLiteral(IIf(IsDBNull(dr("codinternoDescuento")), "", dr("codinternoDescuento"))) & "'"
                    ' Copied rows are tagged with the form's tipo_cliente, not with orden.
                    sql_insert = sql_insert & ", tipo_cliente = '" & TextoLiteral(tipo_cliente) & "'"
                    Dim p As Integer = bd.Insert_BD_Local("Carrito_Avisos", sql_insert, "")
                Loop
                ' cerramos reader
                dr.Close()
                ' This delete runs only after RegistroAbierto allowed the copy above.
                If bd.Delete_BD_Local(tabla, campo & " = " & codinterno) > 0 Then
                    completado = True
                End If
            End If
        Catch ex As Exception
        End Try

        HacerActualizacionBD = completado
    End Function

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string. Doubling single quotes lets the
    ''' value sit inside a quoted SQL literal, so l'aigua becomes l''aigua.
    ''' </summary>
    Private Shared Function TextoLiteral(valor As Object) As String
        Dim texto As String = "" & valor
        Return texto.Replace("'", "''")
    End Function

    Private Sub HacerCarritoPlantilla(codinterno As Long)
        Dim tabla As String = ""
        Dim sql As String
        Dim dr As DataTableReader
        ' Any other tipo_cliente leaves tabla empty. The only caller reaches this for "Tal" or
        ' "Caj".
        Select Case tipo_cliente
            Case "Tal"
                tabla = "Talleres"
            Case "Caj"
                tabla = "Canales"
        End Select
        sql = "SELECT kydper, stock FROM " & tabla & " where cod = " & codinterno

        ' The shop filter is added only when a client id is set. A tienda value without an
        ' idCliente is ignored.
        If bd.idCliente > 0 Then
            sql = sql & " and idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sql = sql & " and tienda = " & bd.tienda
            End If
        End If

        dr = bd.ConsultaBD_DataTableReader(sql)
        ' For each matching row, Carrito's cpersoncalle for that kydper is set to the stock from
        ' ObtenerStock plus the row's stock. For example, 5 in FI_PRODSTK and 2 in the row give 7.
        Do While dr.Read
            ' comprobamos el stock
            Dim p As Integer = bd.Update_BD_Local("Carrito", "cpersoncalle = '" & (ObtenerStock(bd, CLng(dr("kydper"))) + dr("stock")) & "'", "kydper = " & dr("kydper"))
        Loop
        dr.Close()
    End Sub

    Public Function ObtenerStock(bd As ConexionBD.ConexionBD, codinterno As Long) As Double
        ' Returned as -1000000 when no FI_PRODSTK row matches. A null cantidad gives -100000
        ' instead.
        Dim stock As Double = -1000000
        Dim sql As String = "SELECT cantidad FROM FI_PRODSTK where cod = " & codinterno

        If bd.idCliente > 0 Then
            sql = sql & " and idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sql = sql & " and tienda = " & bd.tienda
            End If
        End If

        Dim reader As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        ' Only the first matching row is read.
        If reader.Read Then
            stock = IIf(IsDBNull(reader("cantidad")), -100000, reader("cantidad"))
        End If
        reader.Close()

        Return stock

    End Function

End Class
