Imports System.Data.SqlClient

''' <summary>
''' The routines of the cheque exchange ("Cambio de Cheques") the other pieces call and none
''' holds: the screen's start, clearing, the buttons' two modes, the detail table of the new
''' cheques and payments (detCambioCheques), the detail of an exchange already made, the next
''' exchange number, the picture buttons of the detail, and the data parts it works through.
''' </summary>
Partial Public Class CambioCheque

    ' The cheque exchange data part and the VAT part, by the names the pieces call them.
    Private sentCambioEstadoChequeRecibido2018 As New Global.SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
    Private sentIva As New Global.SentIva.Iva

    ''' <summary>
    ''' The received-cheque tables an exchange works on, as the data part's sistema reads it:
    ''' 1 the cash register's (CAJACHEQUESRECIBIDOS, what RadioButton1 searches), else the
    ''' collections' (CHEQUERECIBIDO).
    ''' </summary>
    Private Enum SistemaTransferencia
        administrativo = 1
        ventas = 2
    End Enum

    ''' <summary>Sale condition in TextBox13: 1 is cash, as TextBox13_TextChanged reads it.</summary>
    Private Enum CondVenta
        Contado = 1
    End Enum

    Private Sub CambioCheque_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Configuraciones()
        ' Enter on the last field of a line hands on to txtFocus ("linea"), which adds the line;
        ' the bank code of a line gets its code and name when left.
        AddHandler txtFocus.GotFocus, AddressOf txtFocus_GotFocus
        AddHandler TextBox9.Validated, AddressOf TextBox9_Validated
        ' The exchange's voucher is typed in; leaving it draws the number.
        TextBox27.Text = ""
        limpiar()
        limpiarDetalle()
        HabilitarBotones()
        TraerNumeroCambio()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub

    ' Agregar detalle: adds (or, for a line taken from the grid, replaces) the line in the fields.
    Private Sub Volcar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Volcar2.Click
        If Not cmdGrabar.Enabled Then Exit Sub
        If EsCheque() Then
            agregarDetalle()
        Else
            agregarEFE()
        End If
    End Sub

    ' Enter leaves the amount; TxtMoneda6_Validated then goes on to the bank or the due date.
    Private Sub TxtMoneda6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TxtMoneda6.KeyPress
        If e.KeyChar = ChrW(13) Then SelectNextControl(TxtMoneda6, True, True, True, True)
    End Sub

    ' Nuevo detalle: clears the line fields for another line.
    Private Sub Nuevo2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuevo2.Click
        If cmdGrabar.Enabled Then agregarNuevoDetalle()
    End Sub

    ' Eliminar detalle: takes the grid's current line out of the detail.
    Private Sub Borrar2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Borrar2.Click
        If Not cmdGrabar.Enabled OrElse detCambioCheques Is Nothing OrElse detCambioCheques.Rows.Count = 0 Then Exit Sub
        Dim fila As Integer = dgDetalle.CurrentRowIndex
        If fila < 0 OrElse fila >= detCambioCheques.Rows.Count Then Exit Sub
        detCambioCheques.Rows.RemoveAt(fila)
        For i As Integer = 0 To detCambioCheques.Rows.Count - 1
            detCambioCheques.Rows(i)("Lin") = i + 1
        Next
        MostrarDetalle()
        MakeTotales()
        If detCambioCheques.Rows.Count = 0 Then
            GroupBox2.Enabled = True
            GroupBox7.Enabled = True
            TextBox2.ReadOnly = False
        End If
        limpiarDetalle()
    End Sub

    ''' <summary>Clears the exchange on screen: the cheque exchanged, its data and the detail.</summary>
    Private Sub limpiar()
        LimpiarDatabinds()
        LimpiarDatabindsMoneda()
        TextBox17.Text = ""
        TextBox17.Tag = 0
        Label31.Text = ""
        TextBox4.Text = ""
        TxtMoneda17.TextoSQL("0")
        TextBox2.Text = ""
        TextBox2.Tag = 0
        Label19.Text = ""
        TextBox6.Text = ""
        TextBox6.Tag = 0
        Label21.Text = ""
        TextBox5.Text = ""
        TextBox18.Text = ""
        TextBox3.Text = ""
        TextBox3.Tag = 0
        Label20.Text = ""
        TextBox14.Text = ""
        TextBox7.Text = ""
        TextBox7.Tag = 0
        Label29.Text = ""
        TextBox23.Text = "0"
        TextBox25.Text = ""
        TextBox26.Text = ""
        TextBox26.Tag = 0
        TextBox28.Text = "0"
        TextBox28.Tag = 0
        Fecha3.Text = Now.ToString("dd/MM/yyyy")
        CheckBox1.Checked = False
        dtVentasAfectadas = New DataTable
        ' The grid keeps a (now empty) detail: Mono's DataGrid fails when left without one.
        CrearDetalle()
        MakeDataStyleConColor()
        MostrarDetalle()
        MakeTotales()
        GroupBox2.Enabled = True
        GroupBox7.Enabled = True
        TextBox2.ReadOnly = False
    End Sub

    ''' <summary>Clears the fields of one detail line.</summary>
    Private Sub limpiarDetalle()
        TextBox24.Text = ""
        TextBox24.Tag = 0
        TxtMoneda6.TextoSQL("0")
        TextBox9.Text = ""
        TextBox9.Tag = 0
        TextBox10.Text = ""
        TextBox19.Text = ""
        TextBox15.Text = ""
        TextBox15.Tag = 0
        Fecha1.Text = Now.ToString("dd/MM/yyyy")
        Fecha2.Text = ""
        TextBox22.Text = ""
        TextBox22.Tag = 0
        TextBox21.Text = ""
        TextBox21.Tag = 0
        TextBox20.Text = ""
        TxtMoneda3.TextoSQL("0")
        TxtMoneda4.TextoSQL("0")
        CheckBox2.Checked = False
        TextBox29.Text = "NO"
        EstadoDetalle = 0
        Linea = 0
    End Sub

    Private Sub LimpiarDatabinds()
        For Each c As Control In New Control() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox11, TextBox12, TextBox13,
                                                TextBox14, TextBox16, TextBox17, TextBox18, TextBox23, TextBox25, TextBox26, TextBox28, TxtMoneda17,
                                                Label19, Label20, Label21, Label29, Label31, Fecha3}
            c.DataBindings.Clear()
        Next
    End Sub

    Private Sub LimpiarDatabindsMoneda()
        For Each c As Control In New Control() {TxtMoneda1, TxtMoneda2, TextBox15, TextBox16, rbCotizacion1Venta, rbCotizacion1Compra, rbCotizacion2Venta, rbCotizacion2Compra}
            c.DataBindings.Clear()
        Next
    End Sub

    ''' <summary>Browsing: search and modify on, save and cancel off.</summary>
    Private Sub HabilitarBotones()
        cmdBuscar.Enabled = True
        cmdBuscar2.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
    End Sub

    ''' <summary>Entering an exchange: save and cancel on, the rest off, the line fields open.</summary>
    Private Sub DeshabilitarBotones()
        cmdBuscar.Enabled = False
        cmdBuscar2.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        TextBox24.Enabled = True
        TxtMoneda6.Enabled = True
        HabilitarCamposCheque()
        ' The cheque's data give its currency by number only (TextBox6); the save asks its code.
        TextBox6.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox6.Text.Trim, EmpCodigo)
    End Sub

    ''' <summary>
    ''' An empty detail: the lines of the exchange, one a new cheque or payment, with the columns
    ''' the grid shows and the data part stores (codes and amounts as the screen shows them).
    ''' </summary>
    Private Sub CrearDetalle()
        detCambioCheques = New DataTable("detCambioCheques")
        detCambioCheques.Columns.Add("Lin", GetType(Integer))
        For Each columna As String In New String() {"CodForCobro", "NumForCobro", "CodBanco", "NumBanco", "DesBanco", "NumCheque", "CodMoneda", "NumMoneda",
                                                   "FechaIngreso", "FechaVcto", "NumCliente", "DesCliente", "CodEstado", "NumEstado", "Importe",
                                                   "CodLibrador", "NumLibrador", "DesLibrador", "Cotizacion1", "Cotizacion2", "Interes"}
            detCambioCheques.Columns.Add(columna, GetType(String)).DefaultValue = ""
        Next
        myDataSet = New DataSet
        myDataSet.Tables.Add(detCambioCheques)
    End Sub

    ''' <summary>
    ''' Puts the line in the fields into the detail: a new line, or the one taken from the grid
    ''' (EstadoDetalle 2, line Linea). Lines other than cheques keep no bank, cheque or drawer.
    ''' </summary>
    Private Sub MakeDataSet()
        If detCambioCheques Is Nothing Then CrearDetalle()
        Dim fila As DataRow
        If EstadoDetalle = 2 AndAlso Linea >= 1 AndAlso Linea <= detCambioCheques.Rows.Count Then
            fila = detCambioCheques.Rows(Linea - 1)
        Else
            fila = detCambioCheques.NewRow()
            fila("Lin") = detCambioCheques.Rows.Count + 1
            detCambioCheques.Rows.Add(fila)
        End If
        Dim cheque As Boolean = EsCheque()
        fila("CodForCobro") = CStr(Val(TextBox24.Tag))
        fila("NumForCobro") = TextBox24.Text.Trim
        fila("CodBanco") = If(cheque, CStr(Val(TextBox9.Tag)), "")
        fila("NumBanco") = If(cheque, TextBox9.Text.Trim, "")
        fila("DesBanco") = If(cheque, TextBox10.Text.Trim, "")
        fila("NumCheque") = If(cheque, TextBox19.Text.Trim, "")
        fila("CodMoneda") = If(cheque, CStr(Val(TextBox15.Tag)), "")
        fila("NumMoneda") = If(cheque, TextBox15.Text.Trim, "")
        fila("FechaIngreso") = If(cheque, Fecha1.Text, "")
        fila("FechaVcto") = Fecha2.Text
        fila("NumCliente") = TextBox2.Text.Trim
        fila("DesCliente") = Label19.Text.Trim
        fila("CodEstado") = If(cheque, CStr(Val(TextBox22.Tag)), "")
        fila("NumEstado") = If(cheque, TextBox22.Text.Trim, "")
        fila("Importe") = TxtMoneda6.Text
        fila("CodLibrador") = If(cheque, CStr(Val(TextBox21.Tag)), "")
        fila("NumLibrador") = If(cheque, TextBox21.Text.Trim, "")
        fila("DesLibrador") = If(cheque, TextBox20.Text.Trim, "")
        fila("Cotizacion1") = If(cheque, TxtMoneda3.Text, "0")
        fila("Cotizacion2") = If(cheque, TxtMoneda4.Text, "0")
        fila("Interes") = If(TextBox29.Text.Trim = "SI", "SI", "NO")
        EstadoDetalle = 0
        MostrarDetalle()
        MakeTotales()
    End Sub

    ''' <summary>
    ''' Shows the detail in the grid as a fresh read-only view: Mono's DataGrid does not follow rows
    ''' added to or taken from the list it shows, and ends the program on a click into an empty
    ''' one that could add rows.
    ''' </summary>
    Private Sub MostrarDetalle()
        dgDetalle.DataSource = New DataView(detCambioCheques) With {.AllowNew = False}
    End Sub

    ''' <summary>The detail of the exchange on screen, from the tables of its system.</summary>
    Private Sub CargarDetalle()
        If RadioButton1.Checked Then
            CargarDetalleCajaChequeRecibido()
        Else
            CargarDetalleChequeRecibido()
        End If
    End Sub

    Private Sub CargarDetalleCajaChequeRecibido()
        LlenarDetalle(sentCambioEstadoChequeRecibido2018.drDetalleCajaChequesRecibidos(Codigo(TextBox26.Tag), TextBox4.Text.Trim, EmpCodigo))
    End Sub

    Private Sub CargarDetalleChequeRecibido()
        LlenarDetalle(sentCambioEstadoChequeRecibido2018.drDetalleChequeRecibido(Codigo(TextBox26.Tag), TextBox4.Text.Trim, EmpCodigo))
    End Sub

    ''' <summary>Fills the detail with the exchange's lines the reader gives, and shows them.</summary>
    Private Sub LlenarDetalle(ByVal dr As SqlDataReader)
        CrearDetalle()
        If dr IsNot Nothing Then
            Try
                Dim columnas As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To dr.FieldCount - 1
                    columnas(dr.GetName(i)) = i
                Next
                Dim origen As New Dictionary(Of String, String) From {
                    {"CodForCobro", "CODFORCOBRO"}, {"NumForCobro", "NUMFORCOBRO"}, {"CodBanco", "CODBANCO"}, {"NumBanco", "NUMBANCO"},
                    {"DesBanco", "DESBANCO"}, {"NumCheque", "NUMCHEQUE"}, {"CodMoneda", "CODMONEDA"}, {"NumMoneda", "NUMMONEDA"},
                    {"FechaIngreso", "FECHAINGRESO"}, {"FechaVcto", "FECHAVENCIMIENTO"}, {"NumCliente", "NUMCLIENTE"}, {"DesCliente", "CLIENTE"},
                    {"CodEstado", "CODESTADO"}, {"NumEstado", "NUMESTADO"}, {"Importe", "IMPORTE"}, {"CodLibrador", "CODLIBRADOR"},
                    {"NumLibrador", "NUMLIBRADOR"}, {"DesLibrador", "DESLIBRADOR"}, {"Cotizacion1", "COTIZACION1"},
                    {"Cotizacion2", "COTIZACION2"}, {"Interes", "INTERES"}}
                While dr.Read()
                    Dim fila As DataRow = detCambioCheques.NewRow()
                    fila("Lin") = detCambioCheques.Rows.Count + 1
                    For Each par As KeyValuePair(Of String, String) In origen
                        If columnas.ContainsKey(par.Value) AndAlso Not dr.IsDBNull(columnas(par.Value)) Then
                            fila(par.Key) = CStr(dr.GetValue(columnas(par.Value))).Trim
                        End If
                    Next
                    detCambioCheques.Rows.Add(fila)
                End While
            Finally
                dr.Close()
            End Try
        End If
        MakeDataStyleConColor()
        MostrarDetalle()
        MakeTotales()
    End Sub

    ''' <summary>
    ''' The exchange's voucher (TextBox27, its code in Tag) and the next number of it this PC
    ''' gives (DETPC's last + 1) in TextBox26; the save records that number as the last.
    ''' </summary>
    Private Sub TraerNumeroCambio()
        TextBox27.Tag = 0
        If TextBox27.Text.Trim = "" Then Exit Sub
        TextBox27.Tag = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox27.Text.Trim, EmpCodigo)
        If Val(TextBox27.Tag) = 0 Then Exit Sub
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand("SELECT ISNULL(MAX(ULTIMO), 0) + 1 FROM DETPC WHERE IP = @IP AND CODEMPRESA = @CODEMPRESA AND CODSUCURSAL = @CODSUCURSAL AND CODCOMPROBANTE = @CODCOMPROBANTE", cnn)
            cmd.Parameters.AddWithValue("@IP", IpMaquina)
            cmd.Parameters.AddWithValue("@CODEMPRESA", EmpCodigo)
            cmd.Parameters.AddWithValue("@CODSUCURSAL", SucCodigo)
            cmd.Parameters.AddWithValue("@CODCOMPROBANTE", Val(TextBox27.Tag))
            TextBox26.Text = CStr(CLng(cmd.ExecuteScalar()))
        Finally
            cnn.Close()
        End Try
    End Sub

    ' A line is a cheque when its payment form has the code 2: the data part stores those lines
    ' as new received cheques.
    Private Function EsCheque() As Boolean
        Return Codigo(TextBox24.Tag) = 2
    End Function

    ' A code held in a Tag (a number, its text, or nothing) as a number.
    Private Shared Function Codigo(ByVal valor As Object) As Long
        If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
        Return CLng(Val(CStr(valor)))
    End Function

    ' The look-ups CambioCheque.CamposDetalle.vb calls unqualified, as the program's Funcion gives them.
    Private Function Descripcion_Tabla(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As String
        Return sentFuncion.Descripcion_Tabla(campo, tabla, campoClave, valor, emp)
    End Function

    Private Function Validar_Tabla_cod_string(ByVal campo As String, ByVal tabla As String, ByVal campoClave As String, ByVal valor As Object, ByVal emp As Object) As Boolean
        Return sentFuncion.Validar_Tabla_cod_string(campo, tabla, campoClave, valor, emp)
    End Function

End Class
