''' <summary>
''' Débitos a clientes: la venta (VENTAS) y sus cuotas a cobrar (FACTURACOBRAR), a través de
''' SentDebitosCliente. Las cuotas se generan de la cantidad y el primer vencimiento (mensuales,
''' la última lleva el redondeo); una venta con cobros aplicados no se modifica ni se elimina.
''' </summary>
Partial Public Class DebitosClientes
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentDebitos As New SentDebitosCliente.DebitosCliente
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim dtCobranza As New DataTable("COBRANZA")
    Dim Decimales As Integer

#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdBuscarCodigo.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
        cmdCuotas.Enabled = False
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdBuscarCodigo.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
        cmdCuotas.Enabled = True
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
            ds = sentDebitos.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        For Each txt As TextBox In New TextBox() {TextBox2, TextBox4, TextBox5, TextBox6}
            txt.Text = ""
            txt.Tag = 0
        Next
        TextBox3.Text = ""
        Fecha1.Text = ""
        Fecha2.Text = ""
        For Each lbl As Label In New Label() {Label11, Label12, Label13, Label14, Label17}
            lbl.Text = ""
        Next
        For Each importe As TxtMoneda.TxtMoneda In New TxtMoneda.TxtMoneda() {TxtMoneda2, TxtMoneda3, TxtMoneda4, TxtMoneda5}
            importe.TxtMonedaDecimales = Decimales
            importe.TextoSQL("0")
        Next
        TxtMoneda1.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE
        TxtMoneda1.TextoSQL("1")
        NumericUpDown1.Value = 1
        CrearCuotas()
    End Sub
    Public Sub texto()
        Label1.Text = "Comprobante"
        Label2.Text = "Número"
        Label3.Text = "Fecha"
        Label4.Text = "Cliente"
        Label5.Text = "Moneda"
        Label6.Text = "Cotización"
        Label7.Text = "Vendedor"
        Label8.Text = "Exenta"
        Label9.Text = "Gravada"
        Label10.Text = "IVA"
        Label15.Text = "Descuento"
        Label16.Text = "Total"
        Label18.Text = "Cuotas"
        Label19.Text = "1er. Vencimiento"
        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdBuscarCodigo.Text = "Buscar &Número"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"
        cmdCuotas.Text = "&Cuotas"

        Tool.SetToolTip(cmdNuevo, "Crea un débito nuevo")
        Tool.SetToolTip(cmdModificar, "Modifica un débito sin cobros")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Elimina un débito sin cobros")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdBuscar, "Busca débitos por cliente")
        Tool.SetToolTip(cmdBuscarCodigo, "Busca débitos por número")
        Tool.SetToolTip(cmdCuotas, "Genera las cuotas del débito")

        TextBox1.Visible = False
    End Sub
    Private Sub DebitosClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DecimalMoneda(0)
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub

    ''' <summary>
    ''' Una moneda con DECIMALES = 0 lleva importes enteros; las demás, los decimales de la
    ''' configuración. Sin moneda se toma la predeterminada de la empresa.
    ''' </summary>
    Private Sub DecimalMoneda(ByVal codmoneda As Long)
        Dim tieneDecimales As Boolean
        If codmoneda = 0 Then
            tieneDecimales = sentfuncion.DecimalPrincipal(Principal.EmpCodigo)
        Else
            tieneDecimales = Val(sentfuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", codmoneda, Principal.EmpCodigo)) <> 0
        End If
        Decimales = IIf(tieneDecimales, Principal.CANDECIMALESIMPORTE, 0)
        For Each importe As TxtMoneda.TxtMoneda In New TxtMoneda.TxtMoneda() {TxtMoneda2, TxtMoneda3, TxtMoneda4, TxtMoneda5}
            importe.TxtMonedaDecimales = Decimales
            importe.TextoSQL(importe.TxtMonedaBase)
        Next
    End Sub
#End Region

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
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

    Private Sub cmdBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        BuscarNumero()
    End Sub

    Private Sub cmdCuotas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCuotas.Click
        GenerarCuotas()
    End Sub

    Public Sub Nuevo()
        DeshabilitarBotones()
        DecimalMoneda(0)
        Limpiar()
        Fecha1.Text = Now.ToString("dd/MM/yyyy")
        Fecha2.Text = Now.AddMonths(1).ToString("dd/MM/yyyy")
        TextBox5.Text = sentfuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "PRIORIDAD", 1, Principal.EmpCodigo)
        If TextBox5.Text = "0" Then TextBox5.Text = ""
        TextBox2.Focus()
    End Sub

    Public Sub Modificar()
        If Val(TextBox1.Text) = 0 Then Exit Sub
        If Not sentDebitos.ComparaSaldo(Val(TextBox1.Text), 0, Principal.EmpCodigo) Then
            Mensaje("El débito tiene cobros aplicados, no puede modificarse")
            Exit Sub
        End If
        TextBox2.ReadOnly = True
        TextBox3.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        Fecha1.Focus()
    End Sub

    ''' <summary>
    ''' Lee los códigos escritos (como al salir de cada campo) y controla los datos del débito.
    ''' </summary>
    Private Function DatosValidos() As Boolean
        TextBox2_Validated(Nothing, Nothing)
        TextBox4_Validated(Nothing, Nothing)
        TextBox5_Validated(Nothing, Nothing)
        TextBox6_Validated(Nothing, Nothing)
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
            Mensaje("Ingrese una Moneda")
            TextBox5.Focus()
        ElseIf Val(TextBox6.Tag & "") = 0 Then
            Mensaje("Ingrese un Vendedor")
            TextBox6.Focus()
        ElseIf Total() <= 0 Then
            Mensaje("El total del débito debe ser mayor a cero")
            TxtMoneda2.Focus()
        Else
            Return True
        End If
        Return False
    End Function

    Public Sub Grabar()
        If Not DatosValidos() Then Exit Sub
        If cmdGrabar.Text = "&Grabar" AndAlso sentfuncion.DsRecorrerTabla("CODCOMPROBANTE", "VENTAS", "NUMVENTA", TextBox3.Text.Trim, Principal.EmpCodigo).Tables(0).Select("NUMCODIGO = '" & Val(TextBox2.Tag) & "'").Length > 0 Then
            Mensaje("Ya existe un débito con ese comprobante y número")
            TextBox3.Focus()
            Exit Sub
        End If
        ' Las cuotas se generan de nuevo si faltan o no suman el total.
        If SumaCuotas() <> Total() Then GenerarCuotas()
        If dtCobranza.Rows.Count = 0 Then Exit Sub

        If cmdGrabar.Text = "&Grabar" Then
            Dim codventa As Long = sentDebitos.Insertar(0, Val(TextBox5.Tag), Principal.UsuCodigo, Principal.EmpCodigo, Principal.SucCodigo,
                                                        Val(TextBox4.Tag), Val(TextBox2.Tag), TextBox3.Text.Trim, Fecha1.FechaCadena,
                                                        NumeroSQL(TxtMoneda1), NumeroSQL(TxtMoneda1), NumeroSQL(TxtMoneda2), NumeroSQL(TxtMoneda3),
                                                        NumeroSQL(TxtMoneda4), NumeroSQL(TxtMoneda5), Val(TextBox6.Tag), 0, dtCobranza)
            If codventa <> 0 Then
                TextBox1.Text = codventa
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If sentDebitos.Modificar(Val(TextBox1.Text), Val(TextBox5.Tag), Principal.UsuCodigo, Principal.EmpCodigo, Principal.SucCodigo,
                                     Val(TextBox4.Tag), Val(TextBox6.Tag), Val(TextBox2.Tag), TextBox3.Text.Trim, Fecha1.FechaDate,
                                     TxtMoneda1.TxtMonedaBase, TxtMoneda1.TxtMonedaBase, NumeroSQL(TxtMoneda2), NumeroSQL(TxtMoneda3),
                                     NumeroSQL(TxtMoneda4), NumeroSQL(TxtMoneda5), "0", dtCobranza) = True Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        Dim codigo As Long = Val(TextBox1.Text)
        VerificarDatos()
        AsignarDataBindsBuscarCodigo(codigo)
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        TextBox2.ReadOnly = False
        TextBox3.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        Limpiar()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) = 0 Then Exit Sub
        If Not sentDebitos.ComparaSaldo(Val(TextBox1.Text), 0, Principal.EmpCodigo) Then
            Mensaje("El débito tiene cobros aplicados, no puede eliminarse")
            Exit Sub
        End If
        Dim dlg As New frmMensaje
        dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
            If sentDebitos.Eliminar(Val(TextBox1.Text), Principal.SucCodigo, dtCobranza) = True Then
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
        MdBuscador.Buscar_Tabla("VENTAS V INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE",
                                "RTRIM(C.APELLIDO) + ', ' + RTRIM(C.NOMBRE)", "V.CODVENTA", "RTRIM(V.NUMVENTA)",
                                "Buscar Débito por Cliente", "V.CODEMPRESA = ",
                                "", "", "CONVERT(VARCHAR(10), V.FECHAVENTA, 103)", "Fecha", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            AsignarDataBindsBuscarCodigo(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    Public Sub BuscarNumero()
        MdBuscador.Buscar_Tabla("VENTAS", "NUMVENTA", "CODVENTA", "NUMVENTA", "Buscar Débito por Número", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            AsignarDataBindsBuscarCodigo(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODVENTA"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        If parametro_busqueda = 0 Then Exit Sub
        DsMover = sentDebitos.DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = parametro_busqueda
        TextBox2.Tag = fila("CODCOMPROBANTE")
        TextBox2.Text = fila("NUMTIPOCOMPRO") & ""
        Label11.Text = fila("DESCOMPROBANTE") & ""
        TextBox3.Text = Trim(fila("NUMVENTA") & "")
        Fecha1.Text = fila("FECHAVENTA") & ""
        TextBox4.Tag = fila("CODCLIENTE")
        TextBox4.Text = fila("NUMCLIENTE") & ""
        Label12.Text = fila("NOMBRECLIENTE") & ""
        TextBox5.Tag = fila("CODMONEDA")
        TextBox5.Text = fila("NUMMONEDA") & ""
        Label13.Text = fila("DESMONEDA") & ""
        TextBox6.Tag = fila("CODVENDEDOR")
        TextBox6.Text = fila("NUMVENDEDOR") & ""
        Label14.Text = fila("DESVENDEDOR") & ""
        DecimalMoneda(Val(TextBox5.Tag))
        TxtMoneda1.TextoSQL(fila("COTIZACION1") & "")
        TxtMoneda2.TextoSQL(fila("TOTALEXENTA") & "")
        TxtMoneda3.TextoSQL(fila("TOTALGRAVADA") & "")
        TxtMoneda4.TextoSQL(fila("TOTALIVA") & "")
        TxtMoneda5.TextoSQL(fila("TOTALDESCUENTO") & "")
        MostrarTotal()
        dtCobranza = sentDebitos.DsRecorrerCuotas(parametro_busqueda)
        DataGridView1.DataSource = dtCobranza
        NumericUpDown1.Value = Math.Max(1, dtCobranza.Rows.Count)
        If dtCobranza.Rows.Count > 0 Then Fecha2.Text = dtCobranza.Rows(0).Item("vencimiento") & ""
    End Sub

#Region "Importes y cuotas"
    ''' <summary>
    ''' Importe de la caja como lo leen las librerías (sin separador de miles, punto decimal).
    ''' </summary>
    Private Function NumeroSQL(ByVal importe As TxtMoneda.TxtMoneda) As String
        If importe.TxtMonedaBase.Trim = "" Then Return "0"
        Return importe.TxtMonedaBase.Replace(",", ".")
    End Function

    Private Function Importe(ByVal caja As TxtMoneda.TxtMoneda) As Decimal
        If caja.TxtMonedaBase.Trim = "" Then Return 0
        Return CDec(caja.TxtMonedaBase)
    End Function

    Private Function Total() As Decimal
        Return Importe(TxtMoneda2) + Importe(TxtMoneda3) + Importe(TxtMoneda4) - Importe(TxtMoneda5)
    End Function

    Private Sub MostrarTotal()
        Label17.Text = FormatNumber(Total(), Decimales)
    End Sub

    Private Function SumaCuotas() As Decimal
        Dim suma As Decimal = 0
        For Each fila As DataRow In dtCobranza.Rows
            suma += CDec(fila("importe"))
        Next
        Return suma
    End Function

    Private Sub CrearCuotas()
        dtCobranza = New DataTable("COBRANZA")
        dtCobranza.Columns.Add("cuota", GetType(Integer))
        dtCobranza.Columns.Add("vencimiento", GetType(String))
        dtCobranza.Columns.Add("importe", GetType(String))
        dtCobranza.Columns.Add("saldo", GetType(String))
        DataGridView1.DataSource = dtCobranza
    End Sub

    ''' <summary>
    ''' Reparte el total en cuotas mensuales desde el primer vencimiento; la última cuota lleva
    ''' la diferencia del redondeo.
    ''' </summary>
    Public Sub GenerarCuotas()
        MostrarTotal()
        CrearCuotas()
        If Total() <= 0 Then
            Mensaje("El total del débito debe ser mayor a cero")
            Exit Sub
        End If
        If Fecha2.FechaCadena = "" Then Fecha2.Text = IIf(Fecha1.FechaCadena = "", Now.ToString("dd/MM/yyyy"), Fecha1.FechaCadena)
        Dim cantidad As Integer = CInt(NumericUpDown1.Value)
        Dim cuota As Decimal = Math.Round(Total() / cantidad, Decimales, MidpointRounding.AwayFromZero)
        Dim resto As Decimal = Total()
        For i As Integer = 1 To cantidad
            Dim importeCuota As Decimal = IIf(i = cantidad, resto, cuota)
            dtCobranza.Rows.Add(i, Fecha2.FechaDate.AddMonths(i - 1).ToString("dd/MM/yyyy"), FormatNumber(importeCuota, Decimales), FormatNumber(importeCuota, Decimales))
            resto -= cuota
        Next
    End Sub
#End Region

#Region "Validaciones de los códigos"
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, Fecha1.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TxtMoneda1.KeyPress, TextBox6.KeyPress, TxtMoneda2.KeyPress, TxtMoneda3.KeyPress, TxtMoneda4.KeyPress, TxtMoneda5.KeyPress, NumericUpDown1.KeyPress, Fecha2.KeyPress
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
                    BuscarCodigo(TextBox5, Label13, "MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda")
                ElseIf sender Is TextBox6 Then
                    BuscarCodigo(TextBox6, Label14, "VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Buscar Vendedor")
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

    ''' <summary>
    ''' Pone en Tag el código del número escrito y en la etiqueta su descripción.
    ''' </summary>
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
        ValidarCodigo(TextBox4, Label12, "CLIENTES", "RTRIM(APELLIDO) + ', ' + RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "El cliente no existe")
    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If ValidarCodigo(TextBox5, Label13, "MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "La moneda no existe") Then
            DecimalMoneda(Val(TextBox5.Tag))
            If cmdGrabar.Enabled Then MonedaCotizacion()
        End If
    End Sub

    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        ValidarCodigo(TextBox6, Label14, "VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "El vendedor no existe")
    End Sub

    ''' <summary>
    ''' La cotización de venta cargada para la moneda a la fecha del débito; 1 si no hay ninguna.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Dim dsCotizacion As DataSet = sentfuncion.Moneda_Cotizacion(Principal.EmpCodigo, Val(TextBox5.Tag), Fecha1.FechaCadena)
        If dsCotizacion.Tables(0).Rows.Count > 0 Then
            TxtMoneda1.TextoSQL(dsCotizacion.Tables(0).Rows(0).Item("Cotizacion1Venta") & "")
        Else
            TxtMoneda1.TextoSQL("1")
        End If
    End Sub

    Private Sub Importes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoneda2.Validated, TxtMoneda3.Validated, TxtMoneda4.Validated, TxtMoneda5.Validated
        MostrarTotal()
    End Sub
#End Region

End Class
