Imports System.Data.SqlClient

''' <summary>
''' The exchange of several received cheques for several new ones ("Cambio de Varios Cheques"),
''' as CambioCheque exchanges one: the cheques to exchange (detCambioChequesCA, grid dgDetalle2)
''' are searched and added, the new cheques and payments (detCambioCheques, grid dgDetalle) are
''' typed in a line at a time, and Grabar hands both to CambioEstadoChequeRecibido2018.
''' </summary>
Partial Public Class CambioChequesVarios

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        sentFuncion = New Global.Funcion.Funcion
        sentCambioChequesVariosRecibidos = New Global.SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
    End Sub

    Private Sub CambioChequesVarios_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        ' Contado (RadioButton9) works on the cash register's cheques, Crédito on the collections'.
        RadioButton10.Checked = True
        TextBox38.Text = ""
        limpiar()
        HabilitarBotones()
        TraerNumeroCambio()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        limpiar()
        TraerNumeroCambio()
        AgregarChequeCambiar()
        Modificar()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        limpiar()
        HabilitarBotones()
    End Sub

    ' The picture buttons of the cheques to exchange: add (search) one more, take one out.
    Private Sub Volcar3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar3.Click, Nuevo3.Click
        If cmdGrabar.Enabled Then AgregarChequeCambiar()
    End Sub

    Private Sub Borrar3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borrar3.Click
        If cmdGrabar.Enabled Then Quitar(detCambioChequesCA, dgDetalle2)
    End Sub

    ' The picture buttons of the new cheques: add the line in the fields, a new line, take one out.
    Private Sub Volcar4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar4.Click
        If cmdGrabar.Enabled Then agregarDetalle()
    End Sub

    Private Sub Nuevo4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuevo4.Click
        limpiarDetalle()
        TextBox35.Focus()
    End Sub

    Private Sub Borrar4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borrar4.Click
        If cmdGrabar.Enabled Then Quitar(detCambioCheques, dgDetalle)
    End Sub

    Private Sub TextBox38_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox38.Validated
        TraerNumeroCambio()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        TextBox37.Text = If(CheckBox2.Checked, "SI", "NO")
    End Sub

    ''' <summary>Clears the exchange on screen: both details, their grids and totals.</summary>
    Private Sub limpiar()
        detCambioChequesCA = Tabla("detCambioChequesCA", "CodBanco", "NumBanco", "DesBanco", "NumCheque", "Importe", "NumMoneda", "FechaVcto", "DesLibrador", "DesCliente", "CodCobranza")
        detCambioCheques = Tabla("detCambioCheques", "CodForCobro", "NumForCobro", "CodBanco", "NumBanco", "DesBanco", "NumCheque", "CodMoneda", "NumMoneda",
                                 "FechaIngreso", "FechaVcto", "CodEstado", "NumEstado", "Importe", "CodLibrador", "NumLibrador", "DesLibrador", "Cotizacion1", "Cotizacion2", "Interes")
        Estilo(dgDetalle2, detCambioChequesCA, "NumCheque|Num. Cheque|90", "NumBanco|Cod. Banco|70", "DesBanco|Descripcion|170", "Importe|Importe|90",
               "NumMoneda|Moneda|60", "FechaVcto|Fecha Vencimiento|90", "DesLibrador|Librador|120")
        Estilo(dgDetalle, detCambioCheques, "NumForCobro|Forma de Cobro|90", "Importe|Importe|90", "NumBanco|Cod. Banco|70", "DesBanco|Descripcion|150",
               "NumCheque|Num. Cheque|80", "NumMoneda|Moneda|60", "FechaIngreso|Fecha Ingreso|80", "FechaVcto|Fecha Vencimiento|90", "DesLibrador|Librador|100")
        dtVentasAfectadas = New DataTable
        Fecha5.Text = Now.ToString("dd/MM/yyyy")
        limpiarDetalle()
        MakeTotales()
    End Sub

    ''' <summary>Clears the fields of one new line; a new cheque takes the state numbered 0.</summary>
    Private Sub limpiarDetalle()
        For Each c As Control In New Control() {TextBox35, TextBox9, TextBox10, TextBox19, TextBox15, TextBox21, TextBox20, Fecha2}
            c.Text = ""
        Next
        TxtMoneda6.TextoSQL("0")
        TxtMoneda3.TextoSQL("0")
        TxtMoneda4.TextoSQL("0")
        TextBox22.Text = "0"
        Fecha1.Text = Now.ToString("dd/MM/yyyy")
        CheckBox2.Checked = False
        TextBox37.Text = "NO"
    End Sub

    Private Shared Function Tabla(ByVal nombre As String, ByVal ParamArray columnas() As String) As DataTable
        Tabla = New DataTable(nombre)
        For Each columna As String In columnas
            Tabla.Columns.Add(columna, GetType(String)).DefaultValue = ""
        Next
    End Function

    ''' <summary>Gives the grid the layout of tabla, with the columns given as "Column|Header|Width".</summary>
    Private Shared Sub Estilo(ByVal grid As DataGrid, ByVal tabla As DataTable, ByVal ParamArray columnas() As String)
        Dim estiloTabla As New DataGridTableStyle With {.MappingName = tabla.TableName, .AlternatingBackColor = Color.LightGray, .AllowSorting = False, .SelectionBackColor = Color.PaleGreen}
        For Each columna As String In columnas
            Dim partes() As String = columna.Split("|"c)
            estiloTabla.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = partes(0), .HeaderText = partes(1), .Width = CInt(partes(2))})
        Next
        grid.ReadOnly = True
        grid.TableStyles.Clear()
        grid.TableStyles.Add(estiloTabla)
    End Sub

    Private Sub HabilitarBotones()
        cmdBuscar.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        GroupBox13.Enabled = True
    End Sub

    Private Sub Modificar()
        If detCambioChequesCA.Rows.Count = 0 Then
            Mensaje("Debe buscar el cheque para modificar")
            cmdBuscar.Focus()
            Exit Sub
        End If
        cmdBuscar.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        ' The cheques to exchange all come from the tables of one modality.
        GroupBox13.Enabled = False
        TextBox35.Focus()
    End Sub

    ''' <summary>
    ''' Searches a received cheque of the chosen modality (as CambioCheque's BuscarChequeXNumero)
    ''' and adds it to the cheques to exchange; the first one gives the client, currency, rates
    ''' and box of the exchange.
    ''' </summary>
    Private Sub AgregarChequeCambiar()
        sistema = If(RadioButton9.Checked, 1, 2)
        Buscar_Tabla(If(sistema = 1, "CAJACHEQUESRECIBIDOS", "CHEQUERECIBIDO") & " CR INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO", "RTRIM(CR.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CR.NUMCHEQUE)", "Buscar Cheque", "CR.CODESTADO NOT IN (4,5) AND CR.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CR.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado",
                     "", "", "", "", "")
        If Campo_clave_tablas = "0" Then Exit Sub
        For Each fila As DataRow In detCambioChequesCA.Rows
            If fila("CodBanco") = Campo_clave_tablas AndAlso fila("NumCheque") = Campo_numero_tablas.Trim Then
                Mensaje("Cheque ya existe en el detalle")
                Exit Sub
            End If
        Next
        dr = sentCambioChequesVariosRecibidos.DsRecorrerDescripcionChequesCambiar2(Campo_numero_tablas, Campo_clave_tablas, EmpCodigo, sistema)
        If dr Is Nothing Then Exit Sub
        Try
            If Not dr.Read() Then
                Mensaje("No se encontraron los datos del cheque. Verifique.")
                Exit Sub
            End If
            Dim cheque As DataRow = detCambioChequesCA.NewRow()
            For Each columna As String In New String() {"CODBANCO", "NUMBANCO", "DESBANCO", "NUMCHEQUE", "NUMMONEDA", "DESLIBRADOR", "CODCOBRANZA"}
                cheque(columna) = If(IsDBNull(dr(columna)), "", CStr(dr(columna)).Trim)
            Next
            cheque("FechaVcto") = CStr(dr("FECHAVENCIMIENTO"))
            cheque("DesCliente") = If(IsDBNull(dr("CLIENTE")), "", CStr(dr("CLIENTE")))
            cheque("Importe") = CDec(dr("IMPORTE")).ToString("#,##0.##")
            If detCambioChequesCA.Rows.Count = 0 Then
                _codCliente = If(IsDBNull(dr("CODCLIENTE")), "0", CStr(dr("CODCLIENTE")))
                _codMoneda = CStr(dr("CODMONEDA"))
                _cotizacion1 = CStr(dr("COTIZACION1"))
                _cotizacion2 = CStr(dr("COTIZACION2"))
                nroCaja = CStr(dr("NUMCAJA"))
                comisionable = CStr(dr("COMISIONABLE"))
            End If
            detCambioChequesCA.Rows.Add(cheque)
            ' The sales an earlier exchange of the cheque paid (as CambioCheque's VentasAfectadas).
            If sistema <> 1 AndAlso CLng(dr("CODCAMBIO_REF")) <> 0 Then
                For Each venta As DataRow In sentCambioChequesVariosRecibidos.dtVentasAfectadas(CStr(dr("CODCAMBIO_REF"))).Rows
                    dtVentasAfectadas.ImportRow(venta)
                Next
            End If
        Finally
            dr.Close()
        End Try
        MakeTotales()
    End Sub

    ''' <summary>
    ''' Puts the line in the fields into the new cheques, as CambioCheque's agregarDetalle and
    ''' agregarEFE: codes are looked up from the numbers typed; a line whose payment form has the
    ''' code 2 (the data part's cheque) needs the cheque's data, others an amount and a due date.
    ''' </summary>
    Private Sub agregarDetalle()
        TextBox35.Tag = sentFuncion.Validar_Tabla("CODFORCOBRO", "TIPOFORMACOBRO", "NUMFORCOBRO", TextBox35.Text.Trim, EmpCodigo)
        Dim cheque As Boolean = CLng(TextBox35.Tag) = 2
        If cheque Then
            TextBox9.Tag = sentFuncion.Validar_Tabla("CODBANCO", "BANCO", "NUMBANCO", TextBox9.Text.Trim, EmpCodigo)
            TextBox10.Text = sentFuncion.Descripcion_Tabla("DESBANCO", "BANCO", "NUMBANCO", TextBox9.Text.Trim, EmpCodigo)
            TextBox15.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox15.Text.Trim, EmpCodigo)
            TextBox22.Tag = sentFuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox22.Text.Trim, EmpCodigo)
            TextBox21.Tag = sentFuncion.Validar_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, EmpCodigo)
            TextBox20.Text = sentFuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox21.Text.Trim, EmpCodigo)
        End If
        If CLng(TextBox35.Tag) = 0 Then
            Mensaje("Ingrese la Forma de Pago")
            TextBox35.Focus()
        ElseIf Val(TxtMoneda6.TxtMonedaBase) = 0 Then
            Mensaje("Ingrese el importe")
            TxtMoneda6.Focus()
        ElseIf Fecha2.FechaCadena = "" Then
            Mensaje("Ingrese la Fecha de Vencimiento")
            Fecha2.Focus()
        ElseIf Not cheque AndAlso detCambioCheques.Select("CodForCobro <> '2' AND NumForCobro = '" & TextBox35.Text.Trim.Replace("'", "''") & "'").Length > 0 Then
            Mensaje("Forma de Cobro ya existe en el detalle")
            TextBox35.Focus()
        ElseIf cheque AndAlso CLng(TextBox9.Tag) = 0 Then
            Mensaje("El código de Banco ingresado no existe")
            TextBox9.Focus()
        ElseIf cheque AndAlso (TextBox19.Text.Trim = "" OrElse sentFuncion.DsRecorrerTabla("CODBANCO", "CHEQUERECIBIDO", "CODCOBRANZA > 0 AND NUMCHEQUE", TextBox19.Text.Trim, EmpCodigo).Tables(0).Select("NUMCODIGO = '" & CLng(TextBox9.Tag) & "'").Length > 0 OrElse
                                  sentFuncion.DsRecorrerTabla("CODBANCO", "CAJACHEQUESRECIBIDOS", "CODINGRESO > 0 AND NUMCHEQUE", TextBox19.Text.Trim, EmpCodigo).Tables(0).Select("NUMCODIGO = '" & CLng(TextBox9.Tag) & "'").Length > 0 OrElse
                                  detCambioCheques.Select("CodBanco = '" & CLng(TextBox9.Tag) & "' AND NumCheque = '" & TextBox19.Text.Trim.Replace("'", "''") & "'").Length > 0) Then
            Mensaje("Ingrese un Número de Cheque que no exista")
            TextBox19.Focus()
        ElseIf cheque AndAlso CLng(TextBox15.Tag) = 0 Then
            Mensaje("Ingrese la Moneda del Cheque")
            TextBox15.Focus()
        ElseIf cheque AndAlso (Fecha1.FechaCadena = "" OrElse Fecha2.FechaDate < Fecha1.FechaDate) Then
            Mensaje("Fecha de Vencimiento no puede ser menor a la Fecha de Ingreso")
            Fecha1.Focus()
        ElseIf cheque AndAlso CLng(TextBox22.Tag) = 0 Then
            Mensaje("Ingrese el Estado")
            TextBox22.Focus()
        ElseIf cheque AndAlso CLng(TextBox21.Tag) = 0 Then
            Mensaje("Ingrese el Librador")
            TextBox21.Focus()
        Else
            Dim fila As DataRow = detCambioCheques.NewRow()
            fila("CodForCobro") = CStr(TextBox35.Tag)
            fila("NumForCobro") = TextBox35.Text.Trim.ToUpper
            fila("Importe") = TxtMoneda6.Text
            fila("FechaVcto") = Fecha2.FechaCadena
            fila("Interes") = TextBox37.Text
            fila("Cotizacion1") = "0"
            fila("Cotizacion2") = "0"
            If cheque Then
                fila("CodBanco") = CStr(TextBox9.Tag) : fila("NumBanco") = TextBox9.Text.Trim : fila("DesBanco") = TextBox10.Text
                fila("NumCheque") = TextBox19.Text.Trim : fila("FechaIngreso") = Fecha1.FechaCadena
                fila("CodMoneda") = CStr(TextBox15.Tag) : fila("NumMoneda") = TextBox15.Text.Trim
                fila("CodEstado") = CStr(TextBox22.Tag) : fila("NumEstado") = TextBox22.Text.Trim
                fila("CodLibrador") = CStr(TextBox21.Tag) : fila("NumLibrador") = TextBox21.Text.Trim : fila("DesLibrador") = TextBox20.Text
                fila("Cotizacion1") = TxtMoneda3.Text : fila("Cotizacion2") = TxtMoneda4.Text
            End If
            detCambioCheques.Rows.Add(fila)
            limpiarDetalle()
            MakeTotales()
            TextBox35.Focus()
        End If
    End Sub

    Private Sub Quitar(ByVal tabla As DataTable, ByVal grid As DataGrid)
        If grid.CurrentRowIndex >= 0 AndAlso grid.CurrentRowIndex < tabla.Rows.Count Then tabla.Rows.RemoveAt(grid.CurrentRowIndex)
        MakeTotales()
    End Sub

    ''' <summary>
    ''' The totals, as CambioCheque's MakeTotales: the cheques to exchange (TxtMoneda25), the new
    ''' cheques and payments (TxtMoneda27), the interest lines INT+/INT- (TxtMoneda26), the whole
    ''' exchange (TxtMoneda12) and the difference, new less exchanged (TxtMoneda5).
    ''' </summary>
    Private Sub MakeTotales()
        Dim cambiar, total, interes, interesNeg As Decimal
        For Each fila As DataRow In detCambioChequesCA.Rows
            cambiar += CDec(fila("Importe"))
        Next
        For Each fila As DataRow In detCambioCheques.Rows
            If fila("NumForCobro") = "INT-" Or fila("NumForCobro") = "INT+" Then
                interes += CDec(fila("Importe"))
                If fila("NumForCobro") = "INT-" Then interesNeg += CDec(fila("Importe"))
            Else
                total += CDec(fila("Importe"))
            End If
        Next
        TxtMoneda25.TextoSQL(CStr(cambiar))
        TxtMoneda27.TextoSQL(CStr(total))
        TxtMoneda26.TextoSQL(CStr(interes))
        TxtMoneda12.TextoSQL(CStr(interes + total - interesNeg))
        TxtMoneda5.TextoSQL(CStr(total - cambiar - interesNeg))
        TxtMoneda5.BackColor = If(total - cambiar - interesNeg < 0, Color.Red, Color.White)
        ' Fresh read-only views, as CambioCheque's MostrarDetalle.
        dgDetalle2.DataSource = New DataView(detCambioChequesCA) With {.AllowNew = False}
        dgDetalle.DataSource = New DataView(detCambioCheques) With {.AllowNew = False}
    End Sub

    ''' <summary>
    ''' Saves the exchange through the data part, with CambioCheque's checks: cheques to exchange
    ''' and new ones present, the new ones covering the old exactly (difference 0).
    ''' </summary>
    Private Sub Grabar()
        If detCambioChequesCA.Rows.Count = 0 Then
            Mensaje("Debe buscar los cheques a cambiar")
        ElseIf detCambioCheques.Rows.Count = 0 Then
            Mensaje("Favor ingresar los cheques nuevos")
            TextBox35.Focus()
        ElseIf CDec(TxtMoneda27.TxtMonedaBase) < CDec(TxtMoneda25.TxtMonedaBase) Then
            Mensaje("El importe total de los cheques a cambiar es INFERIOR al importe actual de estos cheques. Verifique.")
            TextBox35.Focus()
        ElseIf Val(TextBox39.Text) = 0 Then
            ' The data part records the number as this PC's last of the voucher (DETPC).
            Mensaje("Ingrese el Comprobante del cambio")
            TextBox38.Focus()
        ElseIf CDec(TxtMoneda5.TxtMonedaBase) <> 0 Then
            MsgBox("El monto de la Diferencia en este cambio no es 0(cero). Verifique.", MsgBoxStyle.Information, "Verificación de la Diferencia de Cambio")
            TextBox35.Focus()
        Else
            ' The collections the cheques came in; when they are several, the data part draws one of
            ' the exchange's own for the new cheques (bancodCobranzaX).
            Dim afectadas As New List(Of String)
            For Each fila As DataRow In detCambioChequesCA.Rows
                afectadas.Add(CStr(Val(fila("CodCobranza"))))
            Next
            codCobranzaX = CInt(afectadas(0))
            bancodCobranzaX = If(afectadas.Distinct().Count() > 1, 1, 0)
            If Not sentCambioChequesVariosRecibidos.InsertarCambiosChequesVarios(UsuCodigo, SucCodigo, EmpCodigo, sistema, detCambioCheques, detCambioChequesCA, TxtMoneda27.Text, TxtMoneda26.Text, nroCaja, CInt(Val(comisionable)), Fecha5.FechaCadena,
                                                                                 CStr(codCobranzaX), String.Join(",", afectadas), bancodCobranzaX, CInt(Val(_codCliente)), CLng(Val(_codMoneda)), _cotizacion1, _cotizacion2, TextBox39.Text.Trim, IpMaquina, CStr(Val(TextBox38.Tag)), dtVentasAfectadas) Then
                Mensaje("El cambio de Cheque no se ha podido realizar. Vuelva a intentarlo!!!")
                Exit Sub
            End If
            Mensaje("Cambio de Cheque realizado correctamente")
            limpiar()
            HabilitarBotones()
            TraerNumeroCambio()
            cmdBuscar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The exchange's voucher (TextBox38, its code in Tag, its name in Label52) and the next number
    ''' of it this PC gives in TextBox39, as CambioCheque's TraerNumeroCambio.
    ''' </summary>
    Private Sub TraerNumeroCambio()
        TextBox38.Tag = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox38.Text.Trim, EmpCodigo)
        Label52.Text = If(CLng(TextBox38.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox38.Text.Trim, EmpCodigo))
        TextBox39.Text = ""
        If CLng(TextBox38.Tag) = 0 Then Exit Sub
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand("SELECT ISNULL(MAX(ULTIMO), 0) + 1 FROM DETPC WHERE IP = @IP AND CODEMPRESA = @CODEMPRESA AND CODSUCURSAL = @CODSUCURSAL AND CODCOMPROBANTE = @CODCOMPROBANTE", cnn)
            cmd.Parameters.AddWithValue("@IP", IpMaquina)
            cmd.Parameters.AddWithValue("@CODEMPRESA", EmpCodigo)
            cmd.Parameters.AddWithValue("@CODSUCURSAL", SucCodigo)
            cmd.Parameters.AddWithValue("@CODCOMPROBANTE", CLng(TextBox38.Tag))
            TextBox39.Text = CStr(CLng(cmd.ExecuteScalar()))
        Finally
            cnn.Close()
        End Try
    End Sub

End Class
