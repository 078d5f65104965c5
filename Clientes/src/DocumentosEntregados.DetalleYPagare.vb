Imports System.Data.SqlClient

Partial Public Class DocumentosEntregados
    Inherits System.Windows.Forms.Form

#Region " Declaraciones del detalle "
    Private SentDocumentosEntregados As New Global.SentDocumentosEntregados.SentDocumentosEntregados
    Private sentInformes As New SentInformes.Informes
    ' Raised after a save, cancel or delete so the next navigation reloads the list of sheets.
    Private CargarDatos As Boolean = True
    Private drDetalle As SqlDataReader
    ' Lines taken off and voucher changed while modifying a sheet (passed on to Modificar).
    Private filadel As String = ""
    Private filacomp As String = ""
    ' The debit of the line being loaded into the detail.
    Private codcomprobante As Long
    Private comprobante As String
    Private nummoneda As String
    Private codmoneda As Long
    Private observacion As String
    Private importe As Decimal
    Private numcliente As String
    Private cliente As String
    Private numventa As String
    Private codventa As Long
    Private codnumerocuota As Long
#End Region

#Region " Detalle "
    ''' <summary>
    ''' The day's rate of the second currency, as the sheet's exchange rate.
    ''' </summary>
    Private Sub MonedaCotizacion()
        TxtMoneda1.Text = ""
        Dim codmoneda2 As Long = Val(funcion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", MONEDA2, EmpCodigo))
        If codmoneda2 = 0 Then Exit Sub
        Dim dsCotizacion As DataSet = funcion.Moneda_Cotizacion(EmpCodigo, codmoneda2, Now.ToShortDateString)
        If dsCotizacion.Tables(0).Rows.Count > 0 Then
            TxtMoneda1.Text = dsCotizacion.Tables(0).Rows(0).Item("Cotizacion1Venta").ToString
        End If
    End Sub

    ''' <summary>
    ''' Decimals of the currency kept in TextBox7.Tag for the amount box.
    ''' </summary>
    Private Sub DecimalMoneda()
        TxtMoneda3.TxtMonedaDecimales = Val(funcion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox7.Tag, EmpCodigo))
    End Sub

    ''' <summary>
    ''' The promissory note of the sheet (in MONEDA1, at rate 1) is for the sum of its lines, each taken
    ''' to the main currency at its sale's rate (VENTAS.COTIZACION1), as the pagarés sum their invoices.
    ''' </summary>
    Private Sub TotalPlanilla()
        Dim total As Decimal = 0
        For Each fila As DataRow In detDocumentosEntregados.Rows
            Dim cotizacion As Decimal = Val(funcion.Descripcion_Tabla("COTIZACION1", "VENTAS", "CODVENTA", fila("CodVenta"), EmpCodigo))
            total += CDec(fila("Importe")) * IIf(cotizacion = 0, 1, cotizacion)
        Next
        TxtMoneda2.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda2.TextoText(total.ToString)
    End Sub

    ''' <summary>
    ''' Adds the debit held in the fields above as the next line of the sheet.
    ''' </summary>
    Private Sub MakeDatasetDocumentosEntregados()
        Dim fila As DataRow = detDocumentosEntregados.NewRow
        fila("Lin") = detDocumentosEntregados.Rows.Count + 1
        fila("TipoDebito") = comprobante
        fila("CodComprobante") = codcomprobante
        fila("NumeroDebito") = numventa
        fila("CodVenta") = codventa
        fila("NUMEROCUOTA") = codnumerocuota
        fila("Moneda") = nummoneda
        fila("Importe") = importe.ToString("N" & TxtMoneda3.TxtMonedaDecimales)
        fila("NumCliente") = numcliente
        fila("Cliente") = cliente
        fila("Observacion") = observacion
        detDocumentosEntregados.Rows.Add(fila)
    End Sub

    Private Sub Mostrar_datagrid()
        dgDetalle.DataSource = detDocumentosEntregados
    End Sub

    ''' <summary>
    ''' Loads the balance, currency and client of the debit typed in TextBox9 (type), TextBox6
    ''' (number) and TextBox5 (instalment; 0 or empty for a cash invoice).
    ''' </summary>
    Private Function CargarDebito() As Boolean
        Dim venta As Long = Val(MdBuscador.LeerTabla("SELECT ISNULL(MAX(CODVENTA), 0) FROM VENTAS WHERE CODCOMPROBANTE = @CodComprobante AND NUMVENTA = @NumVenta AND CODEMPRESA = @EmpCodigo", "@CodComprobante", Val(TextBox9.Tag), "@NumVenta", TextBox6.Text.Trim).Rows(0)(0))
        If venta = 0 Then
            Mensaje("Débito inexistente. Favor Verifique....")
            TextBox6.Focus()
            Return False
        End If
        Dim dsDebito As DataSet
        If Val(TextBox5.Text) = 0 Then
            dsDebito = SentDocumentosEntregados.DsCargarDatosContado(EmpCodigo, Val(TextBox9.Tag), venta, "0")
        Else
            dsDebito = SentDocumentosEntregados.DsCargarDatos(EmpCodigo, Val(TextBox9.Tag), venta, TextBox5.Text.Trim)
        End If
        If dsDebito.Tables(0).Rows.Count = 0 Then
            Mensaje("La cuota no existe para este Débito. Favor Verifique....")
            TextBox5.Focus()
            Return False
        End If
        Dim fila As DataRow = dsDebito.Tables(0).Rows(0)
        TextBox6.Tag = venta
        TextBox5.Text = fila("NUMEROCUOTA").ToString
        TextBox7.Tag = fila("CODMONEDA") : TextBox7.Text = fila("NUMMONEDA").ToString
        DecimalMoneda()
        TxtMoneda3.TextoSQL(fila("SALDO").ToString)
        TextBox8.Text = fila("NUMCLIENTE").ToString
        TextBox10.Text = fila("CLIENTE").ToString
        Return True
    End Function

    Private Sub AgregarDebito()
        If Val(TextBox9.Tag) = 0 Then
            Mensaje("Ingrese Tipo de Débito")
            TextBox9.Focus() : Exit Sub
        End If
        If Not CargarDebito() Then Exit Sub
        For Each fila As DataRow In detDocumentosEntregados.Rows
            If Val(fila("CodVenta")) = Val(TextBox6.Tag) And Val(fila("NUMEROCUOTA")) = Val(TextBox5.Text) Then
                Mensaje("El Débito ya está cargado en la Planilla...")
                TextBox6.Focus() : Exit Sub
            End If
        Next
        codcomprobante = Val(TextBox9.Tag) : comprobante = TextBox9.Text.Trim
        nummoneda = TextBox7.Text : codmoneda = Val(TextBox7.Tag)
        observacion = TextBox11.Text.Trim
        importe = CDec(TxtMoneda3.Text)
        numcliente = TextBox8.Text : cliente = TextBox10.Text
        numventa = TextBox6.Text.Trim : codventa = Val(TextBox6.Tag)
        codnumerocuota = Val(TextBox5.Text)
        MakeDatasetDocumentosEntregados()
        MakeStyleDetalle()
        Mostrar_datagrid()
        LimpiarDebito()
        TextBox6.Focus()
    End Sub

    Private Sub LimpiarDebito()
        TextBox6.Text = "" : TextBox6.Tag = 0 : TextBox5.Text = ""
        TextBox7.Text = "" : TextBox7.Tag = 0 : TxtMoneda3.Text = ""
        TextBox8.Text = "" : TextBox10.Text = "" : TextBox11.Text = ""
    End Sub

    ''' <summary>
    ''' Takes the selected line off the sheet and numbers the rest again.
    ''' </summary>
    Private Sub BorrarDebito()
        If detDocumentosEntregados.Rows.Count = 0 Then Exit Sub
        Dim posicion As Integer = dgDetalle.CurrentRowIndex
        If posicion < 0 Or posicion >= detDocumentosEntregados.Rows.Count Then Exit Sub
        detDocumentosEntregados.Rows.RemoveAt(posicion)
        For i As Integer = 0 To detDocumentosEntregados.Rows.Count - 1
            detDocumentosEntregados.Rows(i).Item("Lin") = i + 1
        Next
    End Sub

    Private Sub CmdGrabar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdGrabar1.Click
        AgregarDebito()
    End Sub

    Private Sub CmdNuevo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdNuevo1.Click
        LimpiarDebito()
        TextBox9.Focus()
    End Sub

    Private Sub CmdBorrar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdBorrar1.Click
        BorrarDebito()
    End Sub

    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            Me.Label1.Text = "Repartidor"
        Else
            Me.Label1.Text = "Cobrador"
        End If
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox9.Tag = funcion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox9.Text.Trim, EmpCodigo)
            Label12.Text = funcion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox9.Text.Trim, EmpCodigo)
            If Label12.Text = "0" Then Label12.Text = ""
            TextBox6.Focus()
        End If
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Débito", "", "", "", "", "", "", "", "", "", "", "", "")
            If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                TextBox9.Tag = MdBuscador.Campo_clave_tablas
                TextBox9.Text = MdBuscador.Campo_numero_tablas
                Label12.Text = MdBuscador.Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' "*" looks for the credit invoices of the type with a balance, "+" for its cash invoices.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TextBox5.Focus()
        End If
        If KeyAscii = 42 Then
            MdBuscador.Buscar_Tabla("VENTAS V INNER JOIN FACTURACOBRAR FC ON FC.CODVENTA = V.CODVENTA INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE", "MAX(RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE))", "V.CODVENTA", "MAX(V.NUMVENTA)", "Buscar Facturas Crédito", "FC.SALDOCUOTA > 0 AND V.CODCOMPROBANTE = @CodComprobante AND V.CODEMPRESA =", "V.CODVENTA", "", "MIN(FC.CODNUMEROCUOTA)", "Cuota", "", "", "", "", "", "", "", "@CodComprobante", Val(TextBox9.Tag))
            If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                TextBox6.Text = MdBuscador.Campo_numero_tablas
                TextBox5.Text = MdBuscador.Campo1_clave
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 43 Then
            MdBuscador.Buscar_Tabla("VENTAS V INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE", "RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE)", "V.CODVENTA", "V.NUMVENTA", "Buscar Facturas Contado", "V.CODVENTA NOT IN (SELECT CODVENTA FROM FACTURACOBRAR) AND V.CODCOMPROBANTE = @CodComprobante AND V.CODEMPRESA =", "", "", "", "", "", "", "", "", "", "", "", "@CodComprobante", Val(TextBox9.Tag))
            If CDbl(MdBuscador.Campo_clave_tablas) <> 0 Then
                TextBox6.Text = MdBuscador.Campo_numero_tablas
                TextBox5.Text = "0"
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If CargarDebito() Then TextBox11.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        If Asc(e.KeyChar) = 13 Then
            AgregarDebito()
            e.Handled = True
        End If
    End Sub
#End Region

#Region " Pagaré de la Planilla "
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            Fecha4.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label14.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length = 0 Then
            TextBox12.Tag = 0 : Label14.Text = ""
            Exit Sub
        End If
        TextBox12.Tag = Val(funcion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox12.Text.Trim, EmpCodigo))
        If Val(TextBox12.Tag) = 0 Then
            Label14.Text = ""
            Mensaje("Cliente inexistente. Favor Verifique....")
        Else
            Label14.Text = funcion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", TextBox12.Tag, EmpCodigo)
        End If
    End Sub

    Private Sub Fecha4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha4.KeyPress
        If Asc(e.KeyChar) = 13 Then
            TxtMoneda2.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TxtMoneda2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmdGenerar.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts the note's client, due date and amount and saves the sheet with it.
    ''' </summary>
    Private Sub cmdGenerar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGenerar.Click
        If Val(TextBox12.Tag) = 0 Then
            Mensaje("Ingrese el Cliente del Pagare")
            TextBox12.Focus() : Exit Sub
        End If
        If Fecha4.FechaCadena = "" Then
            Mensaje("Ingrese la Fecha de Vencimiento del Pagare")
            Fecha4.Focus() : Exit Sub
        End If
        Panel1.Visible = False
        Grabar()
    End Sub
#End Region

#Region " Informe "
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Val(TextBox3.Tag) = 0 Or TextBox4.Text.Trim.Length = 0 Then
            Mensaje("No ha seleccionado Planilla para imprimir...")
            Exit Sub
        End If
        InformeDocumentosEntregados()
    End Sub

    ''' <summary>
    ''' The sheet on screen, line by line, in the report viewer.
    ''' </summary>
    Private Sub InformeDocumentosEntregados()
        Dim Direccion As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DsBalance.xsd"
        Principal.Ver = New VerInformes
        Principal.reporte = New infDocumentosEntregados
        Principal.reporte.SetDataSource(sentInformes.InfDocumentosEntregados(Direccion, EmpCodigo, EmpDescripcion, Val(TextBox3.Tag), TextBox4.Text.Trim))
        Principal.Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Principal.Ver.MyCrystalReportViewer1.ReportSource = Principal.reporte
        Principal.Ver.Show()
    End Sub
#End Region

End Class
