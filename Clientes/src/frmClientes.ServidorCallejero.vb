' Copies each line of a sales document from a table read through the BD_Consulta connection into
' the table of the same name written through BD_Local, one new record per line read. The document
' kind in nombre_empresa chooses that table and whether stock moves. For stock-moving documents,
' each product line lowers the article's stock and, when BD_Configurado is set, adds a
' kardex_articulos entry. Every write goes through the BD_Local field, so it must be assigned
' before the method runs, and values travel to the helpers as "campo:valor; " text lists.
Imports ConexionBD.ConexionBD

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form
#Region "Declaraciones"
    ' VARIABLES _____________________________________________________________________________________________________
    Private BD_Permisos As PermisosEmpleado.PermisosEmpleado
    ''' <summary>
    ''' When True, each stock decrease is also logged as an outgoing movement in kardex_articulos.
    ''' </summary>
    Private BD_Configurado As Boolean
    ''' <summary>
    ''' Connection for every write in the method below, and for the current stock lookup.
    ''' </summary>
    Private BD_Local As ConexionBD.ConexionBD
    ''' <summary>
    ''' Compared against Presupuesto_Venta, Pedido_Venta and Albaran_Venta to pick the table name
    ''' and the stock behaviour, and copied as tipo_factura into kardex entries.
    ''' </summary>
    Private nombre_empresa As String

#End Region

    ''' <summary>
    ''' Reads every line whose codigo_remoto_factura equals id_articulo; id_remoto_articulo is
    ''' written as codigo_remoto_articulo in each new record and as codigo_remoto_factura in each
    ''' kardex entry.
    ''' </summary>
    Private Sub Enviar_Compras_A_Servidor_Callejero(ByVal BD_Consulta As ConexionBD.ConexionBD,
                                                    ByVal albaran_completo As String,
                                                    ByVal id_articulo As Long,
                                                    ByVal id_remoto_articulo As Long)
        ' Gives eight date digits, a space, then six time digits for the kardex fecha field.
        Dim formato_fecha_hora As String = "yyyyMMdd HHmmss"
        Dim actualizar_stock As Boolean = True
        Dim prefijo As String = ""
        ' Quotes never touch stock; orders and delivery notes leave actualizar_stock True.
        If nombre_empresa = "Presupuesto_Venta" Then
            prefijo = "presupuestos_ventas"
            actualizar_stock = False
        ElseIf nombre_empresa = "Pedido_Venta" Then
            prefijo = "pedidos_ventas"
        ElseIf nombre_empresa = "Albaran_Venta" Then
            prefijo = "albaranes_ventas"
        End If
        Dim consulta As String = "SELECT * " & _
            "FROM " & prefijo & _
            " WHERE codigo_remoto_factura=" & CStr(id_articulo)

        ' The reader stays open across the loop and is closed only after the last row.
        Dim dt As DataTableReader = BD_Consulta.ConsultaBD_DataTableReader(consulta)

        While dt.Read
            'Campos Recuperados de la BD Local:
            Dim codigo_remoto_articulo As Long = CLng(IIf(IsDBNull(dt("codigo_remoto_articulo")), Tipos.Numero_Cero, dt("codigo_remoto_articulo")))
            Dim albaran As String = CStr(IIf(IsDBNull(dt("albaran")), Tipos.Numero_Cero, dt("albaran")))
            Dim albaran_completo_linea As String = CStr(IIf(IsDBNull(dt("albaran_completo")), Tipos.Numero_Cero, dt("albaran_completo")))
            ' Cut to 50 characters; the same shortened text goes into both the new record and the
            ' kardex entry.
            If albaran_completo_linea.Length > 50 Then albaran_completo_linea = albaran_completo_linea.Substring(0, 50)
            ' A missing quantity counts as one unit, not zero, so stock still drops by one for
            ' such a line.
            Dim numero_unidades As Double = CDbl(IIf(IsDBNull(dt("numero_unidades")), 1, dt("numero_unidades")))
            Dim precio_unitario As Double = CDbl(IIf(IsDBNull(dt("precio_unitario")), Tipos.Numero_Cero, dt("precio_unitario")))
            Dim precio_total_con_iva As Double = CDbl(IIf(IsDBNull(dt("precio_total_con_iva")), Tipos.Numero_Cero, dt("precio_total_con_iva")))
            Dim iva As Double = CDbl(IIf(IsDBNull(dt("porcentaje_iva")), Tipos.Numero_Cero, dt("porcentaje_iva")))
            Dim tipo_articulo As String = CStr(IIf(IsDBNull(dt("tipo_articulo")), "", dt("tipo_articulo")))
            Dim codigo_remoto_albaran As Integer = CInt(IIf(IsDBNull(dt("codigo_remoto_albaran")), Tipos.Numero_Cero, dt("codigo_remoto_albaran")))
            Dim precio_total_con_iva_sin_irpf As Double = CDbl(IIf(IsDBNull(dt("precio_total_con_iva_sin_irpf")), Tipos.Numero_Cero, dt("precio_total_con_iva_sin_irpf")))
            Dim precio_total_sin_iva As Double = CDbl(IIf(IsDBNull(dt("precio_total_sin_iva")), Tipos.Numero_Cero, dt("precio_total_sin_iva")))
            ' Half away from zero to two decimals: 2.125 becomes 2.13, where banker's rounding
            ' would give 2.12.
            precio_total_sin_iva = Math.Round(precio_total_sin_iva, 2, MidpointRounding.AwayFromZero)
            Dim tipo_articulo_venta As String = CStr(IIf(IsDBNull(dt("tipo_articulo")), "", dt("tipo_articulo")))

            ' An exception on one line is shown in a message box and the loop goes on with the
            ' next line.
            Try
                'Preparamos consulta de insercion para Servidor Callejero:
                Dim consulta_servidor_callejero As String = ""
                ' Fields are appended as "name:value; " pairs, each ending in a semicolon and
                ' space, in the format Insert_BD_Local receives.
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "codigo_remoto_articulo:" & CStr(id_remoto_articulo) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "codigo_remoto_cliente:" & CStr(codigo_remoto_articulo) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "albaran_remoto:" & albaran & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "albaran_completo:" & albaran_completo_linea & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "precio_unitario:" & CStr(precio_unitario) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "unidades_vendidas:" & CStr(numero_unidades) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "iva:" & CStr(iva) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "precio_total_sin_iva:" & CStr(precio_total_sin_iva) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "precio_total_con_iva:" & CStr(precio_total_con_iva) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "precio_total_con_iva_sin_irpf:" & CStr(precio_total_con_iva_sin_irpf) & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "tipo_articulo:" & tipo_articulo_venta & "; "
                consulta_servidor_callejero = consulta_servidor_callejero & _
                    "codigo_remoto_albaran:" & CStr(codigo_remoto_albaran) & "; "

                'Insertar registro en Servidor Callejero:
                Dim id_remoto_compra_contact As Integer = BD_Local.Insert_BD_Local(prefijo, _
                                                                                   consulta_servidor_callejero, _
                                                                                   "")

                ' Only orders and delivery notes get here; lines not typed Producto are inserted
                ' without any stock change.
                If actualizar_stock = True Then
                    If tipo_articulo_venta = "Producto" Then
                        ' The new stock is the current value minus the units sold: with 10 in
                        ' stock and 3 units, stock=7 is written for that id_remoto.
                        Dim stock_actual As Double = ObtenerStock(BD_Local, codigo_remoto_articulo)
                        Dim actualizado As Integer = BD_Local.Update_BD_Local("articulos", "stock=" & CStr(stock_actual - numero_unidades) & "; ", "id_remoto=" & CStr(codigo_remoto_articulo))

                        ' The kardex entry is written after the stock update, so it is skipped if
                        ' that update throws.
                        If BD_Configurado = True Then
                            'Asentar movimiento en kardex articulos:
                            Dim consulta_kardex As String = ""
                            consulta_kardex = consulta_kardex & "id_remoto_articulo:" & CStr(codigo_remoto_articulo) & "; "
                            consulta_kardex = consulta_kardex & "albaran_completo:" & albaran_completo_linea & "; "
                            consulta_kardex = consulta_kardex & "cantidad_salida:" & CStr(numero_unidades) & "; "
                            consulta_kardex = consulta_kardex & "fecha:" & DateTime.Now.ToString(formato_fecha_hora) & "; "
                            consulta_kardex = consulta_kardex & "codigo_remoto_factura:" & CStr(id_remoto_articulo) & "; "
                            consulta_kardex = consulta_kardex & "usuario:" & BD_Permisos.codigo & "; "

                            ' Only a negative quantity on a delivery note sets the flag to 1;
                            ' every other case, including negative quantities on orders, sends 0.
                            If numero_unidades < 0 And nombre_empresa = "Albaran_Venta" Then
                                consulta_kardex = consulta_kardex & "Insertar_movimiento_sin_stock=1; "
                            Else
                                consulta_kardex = consulta_kardex & "Insertar_movimiento_sin_stock=0; "
                            End If
                            consulta_kardex = consulta_kardex & "tipo_factura:" & nombre_empresa & "; "

                            BD_Local.Insert_BD_Local("kardex_articulos",
                                                     consulta_kardex,
                                                     "")

                        End If
                    End If
                End If
            Catch ex As Exception
                ' The message includes the exception text so the user sees which insert or update
                ' failed.
                MsgBox("Se ha producido estaerror al contactar con Servidor Callejero: " & ex.Message,
                       vbOKOnly + vbExclamation, "Error...")
            End Try

        End While

        ' Releases the reader once every row has been processed.
        dt.Close()

    End Sub

End Class
