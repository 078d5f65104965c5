''' <summary>
''' Créditos: el cobro a un cliente (COBRANZAS) y las cuotas que paga (FACTURAAFECTADA, que baja
''' el saldo de FACTURACOBRAR), a través de SentCobroRetencion. Al ingresar el importe se reparte
''' sobre las cuotas pendientes, de la más antigua a la más nueva; el usuario puede cambiar lo que
''' paga cada cuota. Lo que no se aplica queda como anticipo (SALDOCOBRO), que se aplica después
''' con AplicarReciboCliente.
''' </summary>
Partial Public Class CobroCliente
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Protected sentCobro As New SentCobroRetencion.CobroRetencion
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Protected dtFacturas As New DataTable

    ''' <summary>
    ''' True cuando el reparto del importe sobre las cuotas no se puede cambiar a mano.
    ''' </summary>
    Protected Overridable ReadOnly Property DistribucionAutomatica() As Boolean
        Get
            Return False
        End Get
    End Property

#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
    End Sub
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If (mensaje_desplegar <> "0") Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub
    Public Sub VerificarDatos()
        If CargarDatos Then
            ds.Clear()
            ds = sentCobro.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        For Each txt As TextBox In New TextBox() {TextBox2, TextBox4, TextBox5, TextBox6, TextBox7}
            txt.Text = ""
            txt.Tag = 0
        Next
        TextBox3.Text = ""
        Fecha1.Text = ""
        For Each lbl As Label In New Label() {Label11, Label12, Label13, Label14, Label15, Label16}
            lbl.Text = ""
        Next
        TxtMoneda1.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
        TxtMoneda1.TextoSQL("1")
        TxtMoneda2.TxtMonedaDecimales = 0
        TxtMoneda2.TextoSQL("0")
        dtFacturas = New DataTable
        MostrarFacturas()
    End Sub
    Public Sub texto()
        Label1.Text = "Comprobante"
        Label2.Text = "Número"
        Label3.Text = "Fecha"
        Label4.Text = "Cliente"
        Label5.Text = "Cobrador"
        Label6.Text = "Forma de Cobro"
        Label7.Text = "Moneda"
        Label8.Text = "Cotización"
        Label9.Text = "Importe"
        Label10.Text = "Anticipo"
        cmdNuevo.Text = "&Nuevo"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdNuevo, "Crea un cobro nuevo")
        Tool.SetToolTip(cmdGrabar, "Graba el cobro y las cuotas que paga")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Elimina el cobro y devuelve el saldo a las cuotas")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdBuscar, "Busca cobros")

        TextBox1.Visible = False
    End Sub
    Private Sub CobroCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub
#End Region

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Public Sub Nuevo()
        DeshabilitarBotones()
        Limpiar()
        Fecha1.Text = Now.ToString("dd/MM/yyyy")
        TextBox7.Text = sentfuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "PRIORIDAD", 1, Principal.EmpCodigo)
        If TextBox7.Text = "0" Then TextBox7.Text = ""
        TextBox2.Focus()
    End Sub

    Private Function DatosValidos() As Boolean
        TextBox2_Validated(Nothing, Nothing)
        TextBox5_Validated(Nothing, Nothing)
        TextBox6_Validated(Nothing, Nothing)
        Dim clienteAnterior As String = TextBox4.Tag & "|" & TextBox7.Tag
        ValidarCodigo(TextBox4, Label12, "CLIENTES", "RTRIM(APELLIDO) + ', ' + RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "El cliente no existe")
        ValidarCodigo(TextBox7, Label15, "MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "La moneda no existe")
        ' Las cuotas pendientes se leen de nuevo si cambió el cliente o la moneda.
        If clienteAnterior <> TextBox4.Tag & "|" & TextBox7.Tag Or dtFacturas.Columns.Count = 0 Then CargarPendientes()
        If Val(TextBox2.Tag & "") = 0 Then
            Mensaje("Ingrese un Comprobante")
            TextBox2.Focus()
        ElseIf TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese un Número")
            TextBox3.Focus()
        ElseIf Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese la Fecha")
            Fecha1.Focus()
        ElseIf Val(TextBox4.Tag & "") = 0 Then
            Mensaje("Ingrese un Cliente")
            TextBox4.Focus()
        ElseIf Val(TextBox5.Tag & "") = 0 Then
            Mensaje("Ingrese un Cobrador")
            TextBox5.Focus()
        ElseIf Val(TextBox6.Tag & "") = 0 Then
            Mensaje("Ingrese una Forma de Cobro")
            TextBox6.Focus()
        ElseIf Val(TextBox7.Tag & "") = 0 Then
            Mensaje("Ingrese una Moneda")
            TextBox7.Focus()
        ElseIf Importe(TxtMoneda2) <= 0 Then
            Mensaje("Ingrese el Importe cobrado")
            TxtMoneda2.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Public Sub Grabar()
        DataGridView1.EndEdit()
        If Not DatosValidos() Then Exit Sub
        If DistribucionAutomatica OrElse Aplicado() = 0 Then Distribuir()
        For Each fila As DataRow In dtFacturas.Rows
            If CDec(fila("apagar")) < 0 Or CDec(fila("apagar")) > CDec(fila("saldo")) Then
                Mensaje("La cuota " & fila("cuota") & " de " & fila("numventa") & " no puede pagar más que su saldo")
                Exit Sub
            End If
        Next
        If Aplicado() > Importe(TxtMoneda2) Then
            Mensaje("Lo aplicado a las cuotas supera el importe cobrado")
            Exit Sub
        End If
        Dim codigo As Long = sentCobro.Insertar(TextBox3.Text.Trim, Principal.UsuCodigo, Principal.EmpCodigo, Principal.SucCodigo, Val(TextBox7.Tag),
                                                Val(TextBox2.Tag), Val(TextBox5.Tag), Val(TextBox4.Tag), Val(TextBox6.Tag), "1",
                                                CInt(Importe(TxtMoneda2)), CInt(Importe(TxtMoneda2) - Aplicado()), 0,
                                                CInt(Importe(TxtMoneda1)), CInt(Importe(TxtMoneda1)), Fecha1.FechaCadena, dtFacturas)
        If codigo = 0 Then
            Mensaje("El registro no se ha guardado")
            Exit Sub
        End If
        Mensaje("Registro guardado correctamente")
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        AsignarDataBindsBuscarCodigo(codigo)
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        HabilitarBotones()
        CargarDatos = True
        Limpiar()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) = 0 Then Exit Sub
        Dim dlg As New frmMensaje
        dlg.lblMensaje.Text = "Esta seguro de eliminar el cobro? Las cuotas recuperan lo que pagó."
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
            If sentCobro.Desaplicar(Val(TextBox1.Text), True) Then
                Limpiar()
                CargarDatos = True
                VerificarDatos()
                Mensaje("Registro Eliminado")
            Else
                Mensaje("Registro no fue Eliminado")
            End If
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)
    End Sub

    Public Sub Anterior()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position -= 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position += 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla("COBRANZAS CO INNER JOIN CLIENTES C ON C.CODCLIENTE = CO.CODCLIENTE",
                                "RTRIM(C.APELLIDO) + ', ' + RTRIM(C.NOMBRE)", "CO.CODCOBRANZA", "RTRIM(CO.NUMCOMPROBANTE)",
                                "Buscar Cobro", "CO.CODEMPRESA = ",
                                "", "", "CONVERT(VARCHAR(10), CO.FECHACOBRO, 103)", "Fecha", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            AsignarDataBindsBuscarCodigo(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODCOBRANZA"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        If parametro_busqueda = 0 Then Exit Sub
        DsMover = sentCobro.DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = parametro_busqueda
        TextBox2.Tag = fila("CODCOMPROBANTE")
        TextBox2.Text = Trim(fila("NUMTIPOCOMPRO") & "")
        Label11.Text = fila("DESCOMPROBANTE") & ""
        TextBox3.Text = Trim(fila("NUMCOMPROBANTE") & "")
        Fecha1.Text = Format(fila("FECHACOBRO"), "dd/MM/yyyy")
        TextBox4.Tag = fila("CODCLIENTE")
        TextBox4.Text = Trim(fila("NUMCLIENTE") & "")
        Label12.Text = fila("NOMBRES") & ""
        TextBox5.Tag = fila("CODCOBRADOR")
        TextBox5.Text = Trim(fila("NUMCOBRADOR") & "")
        Label13.Text = fila("DESCOBRADOR") & ""
        TextBox6.Tag = fila("CODFORCOBRO")
        TextBox6.Text = Trim(fila("NUMFORCOBRO") & "")
        Label14.Text = fila("DESFORCOBRO") & ""
        TextBox7.Tag = fila("CODMONEDA")
        TextBox7.Text = Trim(fila("NUMMONEDA") & "")
        Label15.Text = fila("DESMONEDA") & ""
        TxtMoneda1.TextoSQL(fila("COTIZACION1") & "")
        TxtMoneda2.TextoSQL(fila("IMPORTECOBRO") & "")
        Label16.Text = FormatNumber(fila("SALDOCOBRO"), 0)
        dtFacturas = sentCobro.DsFacturasAfectadas(parametro_busqueda)
        MostrarFacturas()
    End Sub

#Region "Cuotas"
    ''' <summary>
    ''' Las cuotas pendientes del cliente en la moneda del cobro, sin nada aplicado.
    ''' </summary>
    Protected Sub CargarPendientes()
        If Val(TextBox4.Tag & "") = 0 Or Val(TextBox7.Tag & "") = 0 Then
            dtFacturas = New DataTable
        Else
            dtFacturas = sentCobro.DsFacturasPendientes(Val(TextBox4.Tag), Val(TextBox7.Tag), Principal.EmpCodigo)
        End If
        MostrarFacturas()
    End Sub

    Protected Sub MostrarFacturas()
        DataGridView1.DataSource = dtFacturas
        For Each columna As DataGridViewColumn In DataGridView1.Columns
            columna.ReadOnly = columna.Name <> "apagar" Or DistribucionAutomatica Or Not cmdGrabar.Enabled
        Next
    End Sub

    ''' <summary>
    ''' Reparte el importe cobrado sobre las cuotas en el orden en que están (la más antigua
    ''' primero): cada cuota recibe su saldo hasta agotar el importe.
    ''' </summary>
    Public Sub Distribuir()
        Dim resto As Decimal = Importe(TxtMoneda2)
        For Each fila As DataRow In dtFacturas.Rows
            Dim apagar As Decimal = Math.Min(resto, CDec(fila("saldo")))
            fila("apagar") = apagar
            resto -= apagar
        Next
        Label16.Text = FormatNumber(Importe(TxtMoneda2) - Aplicado(), 0)
    End Sub

    Protected Function Aplicado() As Decimal
        Dim suma As Decimal = 0
        For Each fila As DataRow In dtFacturas.Rows
            suma += CDec(fila("apagar"))
        Next
        Return suma
    End Function

    Protected Function Importe(ByVal caja As TxtMoneda.TxtMoneda) As Decimal
        If caja.TxtMonedaBase.Trim = "" Then Return 0
        Return CDec(caja.TxtMonedaBase)
    End Function
#End Region

#Region "Validaciones de los códigos"
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, Fecha1.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress, TxtMoneda1.KeyPress, TxtMoneda2.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                Me.SelectNextControl(sender, True, True, True, True)
                e.Handled = True
            Case 42
                If sender Is TextBox2 Then
                    BuscarCodigo(TextBox2, Label11, "TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante")
                ElseIf sender Is TextBox4 Then
                    BuscarCodigo(TextBox4, Label12, "CLIENTES", "RTRIM(APELLIDO) + ', ' + RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Buscar Cliente")
                ElseIf sender Is TextBox5 Then
                    BuscarCodigo(TextBox5, Label13, "COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "Buscar Cobrador")
                ElseIf sender Is TextBox6 Then
                    BuscarCodigo(TextBox6, Label14, "TIPOFORMACOBRO", "DESFORCOBRO", "CODFORCOBRO", "NUMFORCOBRO", "Buscar Forma de Cobro")
                ElseIf sender Is TextBox7 Then
                    BuscarCodigo(TextBox7, Label15, "MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda")
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub BuscarCodigo(ByVal txt As TextBox, ByVal lbl As Label, ByVal tabla As String, ByVal descripcion As String, ByVal codigo As String, ByVal numero As String, ByVal titulo As String)
        MdBuscador.Buscar_Tabla(tabla, descripcion, codigo, numero, titulo, "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            txt.Tag = MdBuscador.Campo_clave_tablas
            txt.Text = MdBuscador.Campo_numero_tablas
            lbl.Text = MdBuscador.Campo_descripcion_tablas
        End If
    End Sub

    Private Function ValidarCodigo(ByVal txt As TextBox, ByVal lbl As Label, ByVal tabla As String, ByVal descripcion As String, ByVal codigo As String, ByVal numero As String, ByVal noExiste As String) As Boolean
        If txt.Text.Trim = "" Then
            txt.Tag = 0
            lbl.Text = ""
            Return False
        End If
        txt.Tag = sentfuncion.Validar_Tabla(codigo, tabla, numero, txt.Text.Trim, Principal.EmpCodigo)
        If Val(txt.Tag & "") = 0 Then
            Mensaje(noExiste)
            lbl.Text = ""
            Return False
        End If
        lbl.Text = sentfuncion.Descripcion_Tabla(descripcion, tabla, codigo, txt.Tag.ToString, Principal.EmpCodigo)
        Return True
    End Function

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        ValidarCodigo(TextBox2, Label11, "TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "El comprobante no existe")
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If Not cmdGrabar.Enabled Then Exit Sub
        ValidarCodigo(TextBox4, Label12, "CLIENTES", "RTRIM(APELLIDO) + ', ' + RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "El cliente no existe")
        CargarPendientes()
    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        ValidarCodigo(TextBox5, Label13, "COBRADOR", "DESCOBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "El cobrador no existe")
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        ValidarCodigo(TextBox6, Label14, "TIPOFORMACOBRO", "DESFORCOBRO", "CODFORCOBRO", "NUMFORCOBRO", "La forma de cobro no existe")
    End Sub

    Private Sub TextBox7_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7.Validated
        If Not cmdGrabar.Enabled Then Exit Sub
        If ValidarCodigo(TextBox7, Label15, "MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "La moneda no existe") Then
            Dim dsCotizacion As DataSet = sentfuncion.Moneda_Cotizacion(Principal.EmpCodigo, Val(TextBox7.Tag), Fecha1.FechaCadena)
            If dsCotizacion.Tables(0).Rows.Count > 0 Then
                TxtMoneda1.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion1Venta") & "")
            Else
                TxtMoneda1.TextoSQL("1")
            End If
        End If
        CargarPendientes()
    End Sub

    Private Sub TxtMoneda2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda2.Validated
        If cmdGrabar.Enabled Then Distribuir()
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Label16.Text = FormatNumber(Importe(TxtMoneda2) - Aplicado(), 0)
    End Sub
#End Region

End Class
