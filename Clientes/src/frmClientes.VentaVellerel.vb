' Records a Vellerel sale as a new row in the local database of the form's main connection. The
' one function maps the invoice code to a series table. It reads the matching sale from a source
' connection and flattens that row into a semicolon-separated key=value string for the main
' connection's local insert. Workshop and technical-service sales then log a movement and copy
' licence records. The form-level main connection and date-format flag are read during the call.
Imports ConexionBD
Imports Utilidades

Imports ImpresionVentas
Imports ConexionODBC
Imports Ventas
Imports Vehiculos
Imports Revisiones
Imports Incidencias
Imports Microsoft.Reporting.WinForms

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When true and the main connection's client is BD.MAT_CLIENTE_GARMEVEX, the default sale date
    ''' uses day-first format instead of yyyy-MM-dd.
    ''' </summary>
    Private AplicarFormatoFechaCliente As Boolean
    ''' <summary>
    ''' Supplies sale numbering, the client id, the licence expiry date and the local insert, while
    ''' the c1 parameter supplies the source sale row.
    ''' </summary>
    Private ConexionPrincipal As ConexionBD.ConexionBD
    Private CodigoFacturaActual As String

#Region "Ventas Vellerel"


    ''' <summary>
    ''' Returns False only when the local insert reports a negative result. IDRef is overwritten
    ''' only when a new sale number has to be generated; otherwise it keeps the caller's value.
    ''' </summary>
    Private Function InsertarVentaVellerel(c1 As ConexionBD.ConexionBD, CodFactura As String, NumVenta As Long, ByRef IDRef As Long) As Boolean
        Dim F As String = "yyyy-MM-dd"
        Dim InsertCorrecto As Boolean = True
        Dim SerieFactura As String = "B"
        ' F maps to series B, R to H and S to R, and any other code falls back to B. For example,
        ' code "S" makes the query below read from table R.
        If CodFactura = "F" Then
            SerieFactura = "B"
        ElseIf CodFactura = "R" Then
            SerieFactura = "H"
        ElseIf CodFactura = "S" Then
            SerieFactura = "R"
        End If
        Dim SQL As String = ""
        Dim IDPresupuesto As Long = BD.MAT_RF_PR
        Dim ImporteTotal As Double = TotalFactura(IDPresupuesto, SerieFactura)
        ' With no budget id set, a fresh number for this invoice code becomes the idventa written
        ' below.
        If IDPresupuesto = BD.MAT_PRESUUESTO_NULO Then
            IDPresupuesto = ObtenerNumVenta(ConexionPrincipal, CodFactura)
            'Pasarlo por referencia a la funcion
            IDRef = IDPresupuesto
        End If

        If InsertCorrecto Then
            Dim FechaVenta, FechaEmision, DescCliente As String
            Dim DR As DataTableReader
            FechaVenta = Date.Now.ToString(F)
            If AplicarFormatoFechaCliente AndAlso ConexionPrincipal.idCliente = BD.MAT_CLIENTE_GARMEVEX Then
                FechaVenta = Date.Now.ToString("dd/MM/yyyy")
            End If

            FechaEmision = ""
            DescCliente = "Venta Vellerel"

            SQL = "Select * from " & SerieFactura & " where idventa=" & NumVenta
            DR = c1.ConsultaBD_DataTableReader(SQL)
            ' If no source row matches NumVenta, nothing is inserted and the function still
            ' returns True.
            If DR.Read Then
                Dim EsNuloFechaEntrada As Boolean = IsDBNull(DR(7))

                ' Columns are read by position, so the source table's column order must match
                ' these ordinals.
                FechaVenta = IIf(EsNuloFechaEntrada, Date.Now.ToString("dd/MM/yyyy"), DR(7))
                Dim KilometrosVentaTaller As Long = IIf(IsDBNull(DR(11)), 0, DR(11))

                ' Builds text such as "idventa=15;fecha=01/02/2024;…". Null columns get the
                ' defaults shown, and observaciones gets the literal text null.
                FechaEmision += "idventa=" & IDPresupuesto & ";"
                FechaEmision += "fecha=" & FechaVenta & ";"
                FechaEmision += "fecha_entrada=" & IIf(IsDBNull(DR(22)), Date.Now.ToString("dd/MM/yyyy HH:mm"), DR(22)) & ";"
                FechaEmision += "kilometros=" & KilometrosVentaTaller & ";"
                FechaEmision += "descripcion=" & DescCliente & ";"
                FechaEmision += "unidades=" & IIf(IsDBNull(DR(16)), 1, DR(16)) & ";"
                FechaEmision += "tipo=" & IIf(IsDBNull(DR(91)), 1, DR(91)) & ";"
                FechaEmision += "idtienda=" & IIf(IsDBNull(DR(64)), 0, DR(64)) & ";"
                FechaEmision += "idempleado=" & IIf(IsDBNull(DR(32)), 0, DR(32)) & ";"
                FechaEmision += "idformapago=" & IIf(IsDBNull(DR(31)), 0, DR(31)) & ";"
                FechaEmision += "descuento=" & IIf(IsDBNull(DR(70)), 0, DR(70)) & ";"
                FechaEmision += "premidia=" & IIf(IsDBNull(DR(85)), BD.MAT_CLIENTE_PREMIDIA_FALSE, DR(85)) & ";"
                FechaEmision += "seguros_taller=" & IIf(IsDBNull(DR(83)), BD.MAT_CLIENTE_SEGUROS_TALLER_FALSE, DR(83)) & ";"
                FechaEmision += "observaciones=" & IIf(IsDBNull(DR(67)), "null", DR(67)) & ";"
                FechaEmision += "estado=" & IIf(IsDBNull(DR(93)), 0, DR(93)) & ";"

                If CodFactura = "F" Then
                    Dim MesesGarantia As Integer = ObtenerMesesGarantia()
                    ' The warranty end date is added only for a positive month count.
                    If MesesGarantia > 0 Then
                        FechaEmision += "fecha_fin_garantia=" & Date.Now.AddMonths(MesesGarantia).ToString(F) & ";"
                    End If
                End If

                If CodFactura = "R" Or CodFactura = "S" Then
                    FechaEmision += "fecha_caducidad=" & ObtenerFechaCaducidadLicencia(ConexionPrincipal, KilometrosVentaTaller).ToString(F) & ";"
                End If

                ' The movement and licence copies for R and S happen only after a successful
                ' insert.
                If ConexionPrincipal.Insert_BD_Local(SerieFactura, FechaEmision, "") < 0 Then
                    InsertCorrecto = False
                Else
                    If CodFactura = "R" Or CodFactura = "S" Then
                        Dim DescMovimiento As String = "Venta taller"
                        If CodFactura = "S" Then
                            DescMovimiento = "Venta servicio técnico"
                        End If
                        GuardarMovimientoVentaVellerel(c1, CodFactura, NumVenta, IDRef)
                        CopiarRegistrosLicenciasVellerel(c1, KilometrosVentaTaller)
                    End If
                End If
            End If

        End If

        Return InsertCorrecto
    End Function
#End Region

End Class
