' Provides invoice helpers for the client form. It works out a due date from up to three fixed
' days of the month stored for each invoice series, and hands out sequential numbers from a
' counter row for each client and shop. It also reads a document total and switches the form to
' its payment panel. FechaVtoMenos1mes relies on CrearFechaVto to turn a day number into a date in
' the current month. ObtenerNumVenta and FechaVtoMenos1mes take the connection as a parameter,
' while TotalFactura and Modificar_Factura_Info_Pagos use the form's own bd. tipoPresupuesto and
' mostrarRegistros must hold their values before the payment panel is shown, since that method
' reads them.
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports ServicioCorreos

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the payment panel also makes frRegistros visible; when False, that frame's
    ''' visibility is left unchanged.
    ''' </summary>
    Dim mostrarRegistros As Boolean
    ''' <summary>
    ''' Holding "Presupuesto" makes the payment panel use budget wording instead of invoice wording.
    ''' </summary>
    Dim tipoPresupuesto As String

    ''' <summary>
    ''' Returns the first of vtoFijo, vtoFijo2 and vtoFijo3, taken as days of the current month,
    ''' that is still ahead, or else vtoFijo in the next month. Because CrearFechaVto gives midnight
    ''' and the test uses Date.Now, the due day itself already counts as passed. Example: with
    ''' vtoFijo 10 and vtoFijo2 20, on 15 March the result is 20 March. With no row for the series,
    ''' the current date and time is returned.
    ''' </summary>
    Friend Function FechaVtoMenos1mes(bd As ConexionBD.ConexionBD, idSerie As Long) As Date 'método para obtener que solo le pone el vencimiento de 1 mes. 
        Dim fecha As Date = Date.Now
        Dim consulta As String = "Select vtoFijo from BDD_CONTADOR_IDSERIES_FACTURAS where idSerie=" & CStr(idSerie)
        Dim reader As DataTableReader
        reader = bd.ConsultaBD_DataTableReader(consulta)
        If reader.Read Then
            Dim Fijo As Integer = IIf(IsDBNull(reader("vtoFijo")), 0, reader("vtoFijo"))

            Dim fechavNoVto As Date

            fechavNoVto = CrearFechaVto(Fijo, Date.Now.Month, Date.Now.Year)
            If Date.Now > fechavNoVto Then
                Fijo = IIf(IsDBNull(reader("vtoFijo2")), 0, reader("vtoFijo2"))
                ' A zero or null second day means the series has a single due day, so the result
                ' goes straight to vtoFijo in the next month.
                If Fijo > 0 Then
                    fechavNoVto = CrearFechaVto(Fijo, Date.Now.Month, Date.Now.Year)
                    If Date.Now > fechavNoVto Then
                        Fijo = IIf(IsDBNull(reader("vtoFijo3")), 0, reader("vtoFijo3"))
                        fechavNoVto = CrearFechaVto(Fijo, Date.Now.Month, Date.Now.Year)
                        If Date.Now > fechavNoVto Then
                            Fijo = IIf(IsDBNull(reader("vtoFijo")), 0, reader("vtoFijo"))
                            fechavNoVto = CrearFechaVto(Fijo, Date.Now.Month, Date.Now.Year)
                            ' AddMonths keeps the day where the next month has it and otherwise
                            ' uses that month's last day, so 31 January becomes the last day of
                            ' February.
                            fecha = fechavNoVto.AddMonths(1)
                        Else
                            fecha = fechavNoVto
                        End If
                    Else
                        fecha = fechavNoVto
                    End If
                Else
                    Fijo = IIf(IsDBNull(reader("vtoFijo")), 0, reader("vtoFijo"))
                    fechavNoVto = CrearFechaVto(Fijo, Date.Now.Month, Date.Now.Year) 'fecha de vencimiento
                    fecha = fechavNoVto.AddMonths(1)
                End If
            Else
                fecha = fechavNoVto
            End If
        End If
        Return fecha
    End Function

    ''' <summary>
    ''' Builds the date for day cDia of the given month and moves an impossible day to a valid one:
    ''' in February any day over 28 becomes the last day, and in a 30-day month day 31 becomes the
    ''' 30th. Any other invalid input, such as day 0, falls back to the current date and time.
    ''' </summary>
    Private Function CrearFechaVto(cDia As Integer, cMes As Integer, cAño As Integer) As Date
        'Al convertir el string del día a dateTime, si no existe ese día en ese mes, dará un fallo, 
        'Así q buscamos si existe o no para cambiarlo por el último día del mes que proceda, y este será el vencimiento.
        Dim dFechaResul As Date = Date.Now
        Try

            dFechaResul = New Date(cAño, cMes, cDia)
        Catch ex As Exception
            ' Lists the 30-day months, used to pull day 31 back to the 30th, so 31 April becomes
            ' 30 April.
            Dim listaMeses30 As New List(Of Integer)
            listaMeses30.Add(4)
            listaMeses30.Add(6)
            listaMeses30.Add(9)
            listaMeses30.Add(11)
            listaMeses30.Add(29)

            ' February is clamped to its last day, the 29th in leap years. A day 29 in a leap year never
            ' reaches this, since New Date accepts it. Example: day 30, month 2 gives 28 February, or 29 in a leap year.
            If cMes = 2 And cDia > 28 Then
                dFechaResul = New Date(cAño, cMes, Date.DaysInMonth(cAño, cMes))
            ElseIf listaMeses30.Contains(cMes) And cDia = 31 Then
                dFechaResul = New Date(cAño, cMes, 30)
            End If
        End Try

        Return dFechaResul
    End Function

    ''' <summary>
    ''' Returns the counter's current value and stores that value plus one, so a stored 41 returns
    ''' 41 and leaves 42. When no counter row matches, it inserts a row holding 1 and returns 0.
    ''' </summary>
    Public Function ObtenerNumVenta(bd As ConexionBD.ConexionBD, tipoVenta As String) As Long
        Dim numVenta As Long = 0
        Dim campoTipoVenta As String = ""
        ' Each document type maps to its own counter column, and Reparacion uses the invoice
        ' counter column.
        If tipoVenta = "Albaran Factura" Then
            campoTipoVenta = "Contador_Albaranes"
        ElseIf tipoVenta = "Presupuesto" Then
            campoTipoVenta = "Contador_Presupuestos"
        ElseIf tipoVenta = "Reparacion" Then
            campoTipoVenta = "Contador_Facturas"
        ElseIf tipoVenta = "Revision" Then
            campoTipoVenta = "Contador_Trabajos_Coche_Taller"
        ElseIf tipoVenta = "Devolucion" Then
            campoTipoVenta = "Contador_Devoluciones"
        End If

        Dim filtro As String = ""
        ' The row is selected by client only when idCliente is positive, and narrowed by shop only
        ' when tienda is also positive; otherwise no filter is applied.
        If bd.idCliente > 0 Then
            filtro = " where idClienteTaller=" + CStr(bd.idCliente)
            If bd.tienda > 0 Then
                filtro = filtro + " and idTienda=" + CStr(bd.tienda)
            End If
        End If
        Dim consulta As String = "Select " + campoTipoVenta + " From BDD_TABLA_FACTURAS_ALBARANES_PRESUPUESTOS" + filtro

        ' Consultamos en local si existe ya el contador
        Dim reader As DataTableReader
        reader = bd.ConsultaBD_DataTableReader(consulta)
        If reader.Read Then 'Si existe, se suma +1 y se actualiza
            numVenta = reader(campoTipoVenta)
            bd.Update_BD_Local("BDD_TABLA_FACTURAS_ALBARANES_PRESUPUESTOS", campoTipoVenta + "=" + CStr(numVenta + 1), filtro)
        Else ' Si no existe, se inserta fila con cont + 1
            Dim consultaInsert As String = "INSERT INTO BDD_TABLA_FACTURAS_ALBARANES_PRESUPUESTOS (idClienteTaller, idTienda, " + campoTipoVenta + ")"
            consultaInsert = consultaInsert + " Values ( " + CStr(bd.idCliente) + ", " + CStr(bd.tienda) + ", " + CStr(numVenta + 1) + ")"
            Dim resul As Integer = bd.Insert_BD_Local("BDD_TABLA_FACTURAS_ALBARANES_PRESUPUESTOS", consultaInsert, "")
        End If

        Return numVenta
    End Function

    ''' <summary>
    ''' Reads Total from the table named BDD_TABLA_ plus tabla for the given document number, using
    ''' the form's bd; a missing row or a null Total gives 0.
    ''' </summary>
    Public Function TotalFactura(NumVenta As Long, tabla As String) As Double
        Dim Total As Double
        Dim consulta As String = "Select Total from BDD_TABLA_" + tabla + " where NumPresupuesto=" + CStr(NumVenta)

        Dim reader As DataTableReader
        reader = bd.ConsultaBD_DataTableReader(consulta)

        If reader.Read Then
            Total = IIf(IsDBNull(reader("Total")), 0, reader("Total"))
        End If
        reader.Close()

        Return Total
    End Function

    ''' <summary>
    ''' Sets the heading labels and the payment total, places frPagos over the area of
    ''' frPresupuestos, and hides the albarán register.
    ''' </summary>
    Private Sub Modificar_Factura_Info_Pagos(numeroFac As Long, TablaFac As String)
        Label66.Text = "FACTURA NÚM. ini " + CStr(numeroFac)
        Label67.Text = "Importe Factura ini" 'Cambiar el label de su Nº

        If tipoPresupuesto = "Presupuesto" Then
            Label66.Text = "PRESUPUESTO NÚM.-" + CStr(numeroFac)
            Label67.Text = "Importe Presupuesto"
        End If
        lblNumFacturaCobro.Text = CStr(numeroFac)

        Dim Importe As Double = 0

        lblInfoPendiente.Visible = False
        txtPendiente.Visible = False

        Calcular_Pago_Factura(bd, TablaFac, numeroFac, gridPagos, Importe, lblInfoSaldo.Text)

        ' The label shows the amount without its sign and with two decimals, while Tag keeps the
        ' signed value.
        lblTotalSaldo.Text = FormatNumber(Math.Abs(Importe), 2, TriState.True, TriState.True, TriState.True)
        lblTotalSaldo.Tag = Importe

        frPagos.Location = New Point(6, 183)
        frPagos.Size = frPresupuestos.Size
        frPagos.Visible = True
        frRegistroAlbaranes.Visible = False

        If mostrarRegistros Then
            frRegistros.Visible = True
        End If
    End Sub
End Class
