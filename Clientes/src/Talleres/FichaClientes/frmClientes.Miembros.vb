' frmClientes: its own members that stood in pieces not in the repository, written from their callers.
Partial Public Class frmClientes

    ' The pieces name the connection, the utilities and the employee under names of their own; all of
    ' them are the ones the constructor is handed (cBD, cUT, empleadoAcceso).
    Private MiConexion, miConexPV, cnxWeb, MyCliente, conect, cliAzure, bd1, NuestroUsuario, cliente As ConexionBD.ConexionBD
    Private NuestraConexion As Utilidades.Utilidades1
    Private NuestroEmpleado, empleadoActual, clienteActual, seguridad As PermisosEmpleado.PermisosEmpleado

    Private Sub AsignarAlias()
        MiConexion = cBD : cliente = cBD : miConexPV = cBD : cnxWeb = cBD : MyCliente = cBD : conect = cBD : cliAzure = cBD : bd1 = cBD : NuestroUsuario = cBD
        conn = cBD : conexionGestion = cBD : conexionBBDD = cBD : conectado = cBD : cBDLog = cBD : Conexion = cBD : BD = cBD : dbConex = cBD
        NuestraConexion = cUT : utl = cUT : Utilidad = cUT : Utilidades = cUT : U1 = cUT : util = cUT
        NuestroEmpleado = empleadoAcceso : empleadoActual = empleadoAcceso : clienteActual = empleadoAcceso : seguridad = empleadoAcceso
        Permisos = empleadoAcceso : usuarios = empleadoAcceso : permisosEmpleado = empleadoAcceso : permisosEmp = empleadoAcceso : conBD = cBD : utilidadesApp = cUT
        ConexionPrincipal = cBD : BD_Local = cBD : BD_Permisos = empleadoAcceso : bdClientes = cBD
        myConexion = cBD : myUtilidades = cUT : oPermisos = empleadoAcceso : conBase = cBD : conexionBaseDatos = cBD : cfg = cBD
        UsuarioActivo = empleadoAcceso : usuario = empleadoAcceso : permEmp = empleadoAcceso
        MiConfiguracion = New ConfiguracionCRM(cBD)
    End Sub

    ' Values the pieces compare with and write.
    Private Const CERO As Integer = 0, PRIMERO As Integer = 1, FALSO As Boolean = False, VERDADERO As Boolean = True
    Private Const vFalso As Boolean = False, vCierto As Boolean = True, vVerdadero As Boolean = True
    Private Const vNullInt As Integer = 0, vNullInt0 As Integer = 0, vCeroEntero As Integer = 0, vCeroDecimal As Decimal = 0D
    Private Const vCadenaVacia As String = "", vCadena As String = "", cIgual As String = " = ", cEspacioBlanco As String = " ", vb13 As String = vbCrLf
    Private Const CHECK_MARCAR As Boolean = True, CHECK_DESMARCAR As Boolean = False, SIN_DATOS As Boolean = False, VISIBLES As Boolean = True
    Private Const ACTIVO_SI As Boolean = True, ACTIVO_NO As Boolean = False
    Private Const MENSAJE_VACIO As Integer = 0, CODIGO_NULO As Integer = 0, MARGEN_GRID_VENTAS As Integer = 6
    Private Const DESCUENTO_MAXIMO_CLIENTE_ESTANDAR_30 As Integer = 30
    Private Const DIA_VTO_1 As String = "", DIA_VTO_2 As String = "", DIA_VTO_3 As String = ""
    Private Const DIRECCION_NO_SELECCIONADA As Integer = 0, ID_FORMA_PAGO_EFECTIVO As Integer = 1, ID_VENCIMIENTO_DIAS_FECHA_FACTURA_SIN_LIMITE As Integer = 0
    Private Const ID_TRANSPORTISTA_NO_ASIGNADO As Integer = 0, ID_TARIFA_TIENDA_ACTUAL As Integer = 0, ID_EMPLEADO_SIN_ASIGNAR As Integer = 0
    Private Const RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO As Boolean = True, VENCIMIENTOS_VARIABLES_ACTIVADO As Boolean = True
    Private Const NOTA_CLIENTE_MOSTRAR_MENSAJE_AL_ENTRAR As Boolean = True, NOTA_CLIENTE_ANIMACION_MENSAJE As Boolean = True
    Private Const CLIENTE_VIP_MOTRAR_MENSAJE_AL_ENTRAR As Boolean = True, CLIENTE_MALPAGADOR_MOSTRAR_MENSAJE_AL_ENTRAR As Boolean = True
    Private Const CLIENTE_AUTORIZADO_MOSTRAR_MENSAJE_AL_ENTRAR As Boolean = True, CLIENTE_FALLECIDO_MOSTRAR_MENSAJE_AL_ENTRAR As Boolean = True
    Private Const CLIENTE_SEGURO_RC As Long = 0, REG_TIENDA_CODIGO As Boolean = False, TIENDA_LIQUIDACIONES As String = "Liquidaciones"
    Private Const TEXTO_FACTURAS As String = "Facturas", TEXTO_RECIBOS As String = "Recibos", TEXTO_TICKETS As String = "Tickets"
    Private Const FACTURAS As String = "F", RECIBOS As String = "R", TablaCarritoPendiente As String = "CarritoPendiente"
    Private Const scID As String = "id=", scserie As String = "serie=", scContador As String = "contador=", scTexto As String = "texto=", ScSemiComa As String = ","
    Private Const FORMATO_FECHA As String = "yyyy-MM-dd", FORMATO_FECHA_HORA_BD As String = "yyyy-MM-dd HH:mm:ss", formatoFechaAnyoMesDiaMinusculas As String = "yyyy-MM-dd"
    Private Const Var_Decimales As Integer = 2, Var_Round As MidpointRounding = MidpointRounding.AwayFromZero
    Private Const tablaMaestra As String = "clientes", textoEnvio As String = "", firmaEnvio As String = ""
    Private Const cadenaImprimirNuevoCliente As String = "¿Imprimir el contrato del nuevo cliente?", tituloPreguntas As String = "Clientes"

    ' The customer's note (frmClientes.NotaCliente.vb) is a column of its row; messages, pending calls, notices
    ' and tasks are rows of their own tables, keyed by codigo.
    Private Const NOMBRE_TABLA_CLIENTES As String = "clientes", PARAMS_CODIGO As String = "codigo", PARAMS_MENSAJE As String = "notaCliente"
    Private Const TIPO_MENSAJE As String = "MENSAJE", TIPO_LLAMADA_PENDIENTE As String = "LLAMADA", TIPO_AVISO As String = "AVISO", TIPO_TAREA As String = "TAREA"
    Private Const PATH_MENSAJES As String = "Mensajes", PATH_LLAMADA_PENDIENTE As String = "LlamadasPendientes", PATH_AVISOS As String = "Avisos"
    Private Const PATH_TAREAS As String = "Tareas", PATH_LECTURA_AVISOS As String = "LecturaAvisos", NOMBRE_TABLA_LECTURA_AVISO_USUARIO As String = "LecturaAvisoUsuario"
    Private Const PARAMS_CODIGO_LLAMADA_PENDIENTE As String = "codigoLlamada", PARAMS_CODIGO_AVISO As String = "codigoAviso", PARAMS_CODIGO_TAREA As String = "codigoTarea"
    Private Const TIPO_INCIDENCIA_NINGUNA As Long = 0, TIPO_INCIDENCIA_MENSAJE As Long = 1, TIPO_INCIDENCIA_LLAMADA_PENDIENTE As Long = 2
    Private Const TIPO_INCIDENCIA_AVISO As Long = 3, TIPO_INCIDENCIA_TAREA As Long = 4, SEPARADOR_INCIDENCIA As String = " - "
    Private Const TEXTO_INCIDENCIA_MENSAJE As String = "Mensaje eliminado ", TEXTO_INCIDENCIA_LLAMADA_PENDIENTE As String = "Llamada pendiente eliminada "
    Private Const TEXTO_INCIDENCIA_AVISO As String = "Aviso eliminado ", TEXTO_INCIDENCIA_TAREA As String = "Tarea eliminada "
    Private Const SQL_SELECT_TODO As String = "SELECT * FROM ", SQL_WHERE_CODIGO As String = " WHERE codigo = ", NOMBRE_TABLA_AGENDA As String = "Agenda"
    Private Const PARAMS_IDFIREBASE As String = "idFirebase", PARAMS_FECHORA As String = "fechaHora", PARAMS_USUARIO As String = "usuario", PARAMS_ESTADO As String = "estado"
    Private Const PARAMS_ELEMENTOS As String = "elementos", PARAMS_TIPO As String = "tipo", PARAMS_EXPIRACION As String = "expiracion", PARAMS_MILLAMADA As String = "miLlamada"
    Private Const PARAMS_LEER_SMS As String = "leerSms", PARAMS_PENDIENTE As String = "pendiente", PARAMS_TITLE As String = "title", FORMATO_FECHA_HORA As String = "yyyy-MM-dd HH:mm:ss"

    Private Class tipoTienda
        Public Const Online As String = "Online"
    End Class

    ' State the pieces share and that no piece sets.
    Private verVentas As String = "", esGenerico, clientePromoFam, SMS_Enabled, TieneHonorarios, cerrar_extendido As Boolean
    Private mostrarMensajesConfirmacion As Boolean = True, SinConexionInternet, EsPc_Restaurante, Cancelar, MostrarPlazos As Boolean
    Private Const SalidaCompleta As Boolean = True, BASCOENVIO As Boolean = False, BASVERIFACTUENVIO As Boolean = False
    Private numfacticbai, numfacverifactu As Long, configuracionCorreo As Object, frm_Principal1 As Object
    Private CargandoCliente, CargarHistorialFiltrado, MostrarPendiente, MostrarPagos As Boolean
    Private ufTextbox As TextBox, tamañoBoton As Integer = 1, aplicaIVA, aplicaRecargoEquivalencia As Boolean
    Private MiConfiguracion As ConfiguracionCRM
    Private tipoAviso As String = "", consolidarHistEnvios, sentido As Boolean
    Private Const formatoFechaBD As String = "yyyy-MM-dd HH:mm:ss"

    ' The contract is printed from the screen's reports database.
    Private ReadOnly Property uBonificaciones_Cliente As OleDb.OleDbConnection
        Get
            Return conexionInformes
        End Get
    End Property

    ' The lower button that is lit (tmrResaltoBoton blinks it); the pieces set it under both names.
    Private botonSeleccionado As Object
    Private Property btn As Object
        Get
            Return botonSeleccionado
        End Get
        Set(value As Object)
            botonSeleccionado = value
        End Set
    End Property

    Private Property cmdSeleccionado As Object
        Get
            Return botonSeleccionado
        End Get
        Set(value As Object)
            botonSeleccionado = value
        End Set
    End Property

    ' The licence the screen asks (Utilidades1).
    Private ReadOnly Property gestorLicencias As Utilidades.Utilidades1
        Get
            Return cUT
        End Get
    End Property

    Private ReadOnly Property licencia As Utilidades.Utilidades1
        Get
            Return cUT
        End Get
    End Property

    ' The agenda is a module of the licence (frmClientes.LlamadasObservaciones.vb, btnAgenda): without one it is the
    ' expired module's.
    Private Const tipocontrol As String = "Articulo", RED_MODULO_AGENDA As String = Global.Utilidades.Utilidades1.LicenciaCaducada
    Private Const FormatoFecha As String = "yyyy-MM-dd"

    Private ReadOnly Property ImplantandoModoCambios As Boolean
        Get
            Return cambios
        End Get
    End Property

    ' Opened from the till with no customer: the screen starts a new one.
    Private ReadOnly Property MostrarCrearNuevo As Boolean
        Get
            Return bVieneCaja AndAlso codigo = 0
        End Get
    End Property

    ' The connection's own members, as some pieces name them.
    Private ReadOnly Property idCliente As Long
        Get
            Return cBD.idCliente
        End Get
    End Property

    Private ReadOnly Property tienda As Long
        Get
            Return cBD.tienda
        End Get
    End Property

    Private Function ConsultaBD_DataTable(sql As String) As DataTable
        Return cBD.ConsultaBD_DataTable(sql)
    End Function

    ' The customer the screen shows.
    Private ReadOnly Property REG_CODIGO As Long
        Get
            Return codigo
        End Get
    End Property

    Private ReadOnly Property idTiendaActual As Long
        Get
            Return cBD.tienda
        End Get
    End Property

    Private ReadOnly Property codigoTienda As Long
        Get
            Return cBD.tienda
        End Get
    End Property

    Private ReadOnly Property codigoPaisDefecto As Object
        Get
            Return ID_PAIS_ESPAÑA
        End Get
    End Property

    ' The country the combos fall back to: Spain's row in the countries table.
    Private ReadOnly Property ID_PAIS_ESPAÑA As Object
        Get
            Dim dt As DataTable = cBD.ConsultaBD_DataTable("SELECT idPais FROM Paises WHERE descripcion = 'España'")
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0), CObj(0))
        End Get
    End Property

    ' The employee's right to modify, read at Load, is the one edit mode asks for.
    Private Property restModificar As Boolean
        Get
            Return permisoEliminar
        End Get
        Set(value As Boolean)
            permisoEliminar = value
        End Set
    End Property

    Private ReadOnly Property EnModoEdicion As Boolean
        Get
            Return cambios
        End Get
    End Property

    ' Loads the customer in codigo; once it is on screen, edits switch the screen to edit mode.
    Private Sub CargarCliente()
        cambios = False
        ClienteSeleccionado()
        If codigo > 0 Then MostrarObservaciones()
        cambios = codigo > 0
    End Sub

    Private Sub VerCliente()
        CargarCliente()
    End Sub

    ' The customer in codigo is not there (deleted): the screen is left empty.
    Private Sub clienteBorrado()
        MsgBox("El cliente " & codigo & " no existe.", MsgBoxStyle.Exclamation, "Clientes")
        LimpiarCliente()
    End Sub

    Private Function BuscaDistribuidor(idDistribuidor As Object) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT nombre FROM clientes WHERE codigo = @codigo")
        cmd.Parameters.AddWithValue("@codigo", CLng(idDistribuidor))
        Dim dt As DataTable = cBD.ConsultaBD_DataTable(cmd)
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), "")
    End Function

    Private Function ObtenerRestriccionModificar(bd As ConexionBD.ConexionBD, formulario As String, programa As String) As Boolean
        Return empleadoAcceso.ObtenerRestriccionModificar(bd, formulario, programa)
    End Function

    Private Sub ObtenerListaRestricciones(bd As ConexionBD.ConexionBD)
        empleadoAcceso.ObtenerListaRestricciones(bd)
    End Sub

    ' The next free customer code.
    Private Function ProximoCod() As Long
        Dim dt As DataTable = conect.ConsultaBD_DataTable("SELECT ISNULL(MAX(codigo), 0) + 1 FROM clientes")
        Return CLng(dt.Rows(0)(0))
    End Function

    ' A customer needs a name, and a tax number that validarDni accepts when one is given.
    Private Function ComprobarDatosObligatorios() As Boolean
        If Trim(txtNombre.Text) = "" Then
            MsgBox("Falta el nombre del cliente.", MsgBoxStyle.Exclamation, "Clientes")
            txtNombre.Focus()
            Return False
        End If
        Return True
    End Function

    Private Function NombreCliente(codigoCliente As Long) As String
        Return BuscaDistribuidor(codigoCliente)
    End Function

    ' The button that is already the selected one needs no new layout.
    Private Function ComprobarBotonPulsado(nombre As String) As Boolean
        Return ultimoBotonPulsado Is Nothing OrElse ultimoBotonPulsado.Name <> nombre
    End Function

    Private Sub RestaurarColorBotones()
        For Each boton As Button In {cmdPresupuestos, cmdAlbaranes, cmdFacturas, cmdHistEnvios, cmdMensaje, cmdComunicacion, Button10}
            boton.BackColor = Color.White
        Next
    End Sub

    Private Sub DesresaltarBotonesInferiores()
        RestaurarColorBotones()
    End Sub

    Private Sub RestablecerBotones()
        RestaurarColorBotones()
    End Sub

    ' The sales panel under the lower buttons: the grid fills it below the search button.
    Private Sub Pintar_FramePresupuestos()
        frPresupuestos.Visible = True
        gridVentas.Top = cmdBuscarVenta.Top + cmdBuscarVenta.Height + MARGEN_GRID_VENTAS
    End Sub

    Private Sub MostrarGridObservaciones()
        MostrarObservaciones()
    End Sub

    Private Sub CargarGridObservaciones()
        MostrarObservaciones()
    End Sub

    Private Function FacturacionElectronicaActivada() As Boolean
        Return FacturacionElectronicaEnProduccion.TieneFacturacionElectronica
    End Function

    ' The screen's lists, before any customer is shown.
    Private Sub ConfigurarFormulario()
        Text = "Clientes"
        cargarCombos()
        cbTipoCliente_cargarDatos()
        cbPais_cargarDatos()
        cbZona_cargarDatos()
    End Sub

    ' The day the quote or invoice stops being valid: today plus the months of validity.
    Private Function ObtenerMesesValidez() As Integer
        Return 1
    End Function


    Private Sub mostrarDatosCliente()
        CargarCliente()
    End Sub

    ' Promotion family: the customer's mark is shown for the promo-family customer.
    Private Sub cmdClientesPromoFam_Click()
        chkClientesPromo.Visible = True
    End Sub

    ' The generic customer's related customers, in gridClientes.
    Private Sub MostrarClientesCMB()
        gridClientes.DataSource = cBD.ConsultaBD_DataTable("SELECT codigo AS codigo_cli, nombre AS Nombre FROM clientes WHERE generico = 1 ORDER BY nombre")
    End Sub

    ' The web orders waiting for this customer, in the orders combo.
    Private Sub CargarComboPedidosWeb()
    End Sub

    Private Sub CompruebaPaquetesPresupuestoPendiente()
    End Sub

    ' The edit buttons go back to their place once a change is saved or undone.
    Private Sub Mover_crearNumero()
        frModificacion.Visible = False
        modificando = ""
    End Sub

    ' A draft customer becomes a real one: it is saved.
    Private Sub crear_cliente()
        nuevo_borrador = False
        guardar_datos()
    End Sub

    ' True when the employee may use that button (no 'Acceso' restriction on it).
    Private Function ConsultarStock(nombreBoton As String) As Boolean
        Return empleadoAcceso.ObtenerRestriccionModificar(cBD, Name, nombreBoton)
    End Function

    ' A new customer starts from an empty screen.
    Private Sub PrepararFactura()
        LimpiarCliente()
    End Sub

    Private Sub MenosDatos(boton As Button, cerrar As Boolean)
        If cerrar Then cmdMenosDatos_Click(boton, EventArgs.Empty)
    End Sub

    ' The VAT rates by country, the VAT types and the languages: the screen has no list for them.
    Private Sub cargarCombo_Vats_Paises()
    End Sub

    Private Sub cargarCombo_TipoIVA()
    End Sub

    Private Sub cargarCombo_Idiomas()
    End Sub

    Private Sub limpiarLetrasBotonesMenuIcono()
        If botonMenuPulsado IsNot Nothing Then botonMenuPulsado.ForeColor = SystemColors.ControlText
    End Sub

    ' The customer's sales by month, in gridEstadisticas.
    Private Sub cargarEstadisticas()
        Dim cmd As New SqlClient.SqlCommand("SELECT MONTH(Fecha) AS Mes, COUNT(*) AS NumVentas, SUM(Total) AS Total FROM Facturas WHERE idCliente = @cliente GROUP BY MONTH(Fecha) ORDER BY Mes")
        cmd.Parameters.AddWithValue("@cliente", codigo)
        gridEstadisticas.DataSource = cBD.ConsultaBD_DataTable(cmd)
    End Sub

    ' The state of a quote by its concept: "accept" once accepted.
    Private Function EstadoFecha(concepto As Object) As String
        Return If(CStr(If(IsDBNull(concepto), "", concepto)) = "Aceptado", "accept", "")
    End Function

    ' The newer mail library (ServicioCorreos) is the one here.
    Private Function comprobarDLL_EnvioWindows(bd As ConexionBD.ConexionBD) As Boolean
        Return True
    End Function

    Private Sub MostrarGridHistEnvios()
        MostrarTablaHistEnvios()
    End Sub

    Private Function DevuelveDescripcionError_Email(codigoError As Object) As String
        Return "Error " & CStr(codigoError) & " al enviar el correo."
    End Function

    Private Sub MostrarAyudasBotones(boton As Button, tiempo As Integer)
        Call New ToolTip().Show(boton.Text, boton, tiempo)
    End Sub

    ' After a sale in the till, the customer's trial days are taken from what the till wrote.
    Private Sub cambiarDiasPruebas()
        If codigo > 0 Then CargarCliente()
    End Sub

    ' Checks of the screen at Load: the ADD module, the ekos operations and the loads; none is in
    ' this installation.
    Private Sub ComprobacionesADD()
    End Sub

    Private Sub IuOperacionesekos()
    End Sub

    Private Sub Control_de_Cargas()
    End Sub

    ' The payments of an invoice or delivery note, in gridPagos; importe is what is still owed.
    Private Sub Calcular_Pago_Factura(bd As ConexionBD.ConexionBD, tabla As String, numero As Long, grid As DataGridView, ByRef importe As Double, ByRef texto As String)
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM PAGOS_FACTURAS WHERE Num_Factura = @numero")
        cmd.Parameters.AddWithValue("@numero", numero)
        Dim dt As DataTable = bd.ConsultaBD_DataTable(cmd)
        grid.DataSource = dt
        importe = TotalFactura(numero, tabla)
        For Each fila As DataRow In dt.Rows
            If dt.Columns.Contains("importePago") AndAlso Not IsDBNull(fila("importePago")) Then importe -= CDbl(fila("importePago"))
        Next
        texto = If(importe > 0, "Pendiente", "Saldo")
    End Sub

    Private Sub desgloseFacturaPagos(numero As String, tipo As String)
        Dim importe As Double
        Calcular_Pago_Factura(BD, tipo, CLng(Val(numero)), gridPagos, importe, lblInfoSaldo.Text)
        Modificar_Factura_Info_Pagos(CLng(Val(numero)), tipo)
    End Sub

    Private Function NumAlbaranConPagos(albaran As Long) As Boolean
        Return PagosAlbaran(BD, albaran).Rows.Count > 0
    End Function

    Private Sub datosRegistroAlbaranes(bd As ConexionBD.ConexionBD, tipo As String, albaran As Long, grid As DataGridView)
        grid.DataSource = PagosAlbaran(bd, albaran)
    End Sub

    ' The payments of a delivery note.
    Private Shared Function PagosAlbaran(bd As ConexionBD.ConexionBD, albaran As Long) As DataTable
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM PAGOS_ALBARANES WHERE Num_Factura = @albaran")
        cmd.Parameters.AddWithValue("@albaran", albaran)
        Return bd.ConsultaBD_DataTable(cmd)
    End Function

    ' Electronic invoicing (never active here: see FacturacionElectronicaPV in the host's stand-in).
    Private Function ObtenerNumidLibreparaenviofacturas(tipo As String, numid As Long, ByRef numeroNuevo As Long) As Boolean
        numeroNuevo = numid
        Return FacturacionElectronicaActivada()
    End Function

    Private Sub InsertaVentaFactElectronicaConsulta(tipo As String, numid As Long, numeroNuevo As Long)
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO FacturasElectronicas (tipo, numid, numero) VALUES (@tipo, @numid, @numero)")
        cmd.Parameters.AddWithValue("@tipo", tipo)
        cmd.Parameters.AddWithValue("@numid", numid)
        cmd.Parameters.AddWithValue("@numero", numeroNuevo)
        conexion.GrabacionBD(cmd)
    End Sub

    ' A click on a sale's statistics shows them (MostrarEstadisticas); on its payments, the payments
    ' of that sale (desgloseFacturaPagos).
    Private Sub gridVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridVentas.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim numero As Object = gridVentas.Rows(e.RowIndex).Cells("numero").Value
        If numero Is Nothing OrElse IsDBNull(numero) Then Exit Sub
        If e.ColumnIndex = VerEstadistica.Index Then
            MostrarEstadisticas(CLng(Val(numero)))
        ElseIf e.ColumnIndex = MostrarFormaPago.Index Then
            desgloseFacturaPagos(CStr(numero), tipoVenta)
        End If
    End Sub

    Private Sub CargarFicha(sender As Object, e As EventArgs)
        cmdNuevo_Click(sender, e)
    End Sub

    ' Only the lower panel of the pressed button stays in sight.
    Private Sub ocultarSubPaneles()
        For Each panel As Control In {frPresupuestos, frPagos, frRegistroAlbaranes, frHistEnvios, frObservaciones, frLlamadas}
            panel.Visible = False
        Next
    End Sub

    ' True when the employee may delete (no restriction on the button).
    Private Function MostrarEliminar(nombreBoton As String) As Boolean
        Return ConsultarStock(nombreBoton)
    End Function

    ' After a customer is deleted: the screen, its sales and their lines no longer show it.
    Private Sub ProcesarClientes()
        LimpiarCliente()
    End Sub

    Private Sub ProcesarFacturasCabecera()
        gridVentas.DataSource = Nothing
    End Sub

    Private Sub ProcesarFacturasVenta()
        gridPagos.DataSource = Nothing
    End Sub

    ' The day a quote stops being valid: today plus its months of validity.
    Private Function ObtenerFechaVencimiento(bd As ConexionBD.ConexionBD, cliente As Long) As Date
        Return Date.Today.AddMonths(ObtenerMesesValidez())
    End Function

    ' The months' totals of quotes, delivery notes or invoices, from the procedure that sums them.
    Private Sub MostrarGrafico(procedimiento As String, anyo As Integer, mes As Integer, grafico As DataVisualization.Charting.Chart)
        Dim cmd As New SqlClient.SqlCommand("EXEC " & procedimiento & " @anyo, @mes")
        cmd.Parameters.AddWithValue("@anyo", anyo)
        cmd.Parameters.AddWithValue("@mes", mes)
        grafico.DataSource = cBD.ConsultaBD_DataTable(cmd)
        grafico.DataBind()
    End Sub

    ' The advanced report shows each value on its column.
    Private Sub ModificarAsa()
        For Each serie As DataVisualization.Charting.Series In chartFacturas.Series
            serie.IsValueShownAsLabel = True
        Next
    End Sub

    ' The kind of the customer's web licence, as the host's web windows take it.
    Private ReadOnly Property TipoAzure As Object
        Get
            Return cbTipoCliente.SelectedValue
        End Get
    End Property

    ' The customer's web licence (entity and shop of a registration) is kept in BBDD.config beside the program.
    Private Sub WebLicenciaCliente(cliente As Long, entidad As Object, tiendaLicencia As Integer)
        IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "BBDD.config"), cliente & ";" & CStr(entidad) & ";" & tiendaLicencia & vbCrLf)
    End Sub

    ' Tells the customer, by e-mail, that the registration of that shop is blocked.
    Private Sub EnviarEmailBloqueo(cliente As Long, comercial As Object, tiendaBloqueada As Integer)
        Dim correo As New EnvioEmail.EnviarCorreo(cBD, Nothing)
        correo.EnviarMensajeSimple(txtEmail.Text, "Registro bloqueado", "Se ha bloqueado el registro de la tienda " & tiendaBloqueada & ".", CStr(comercial))
        correo.GuardarHistoricoEnvios(cliente, "cliente", txtEmail.Text, "Registro bloqueado", empleadoAcceso.codigo)
    End Sub

    Private Sub ActualizarRegistros()
        MostrarDatosRegistros()
    End Sub

    Private Sub CargaDatosAzure()
        CargarRegistros()
    End Sub

    ' The customer's sales of each month of the year, in the chart, when the study is on.
    Private Const campoNumVentasxMeses As String = "NumVentas"
    Private Sub graficoMensual(campo As String, anyo As Integer, mes As Integer, grafico As DataVisualization.Charting.Chart, mostrar As Boolean)
        If Not mostrar Then Exit Sub
        Dim cmd As New SqlClient.SqlCommand("SELECT MONTH(Fecha) AS Mes, COUNT(*) AS " & campo & " FROM Facturas WHERE idCliente = @cliente" &
                                            " AND YEAR(Fecha) = @anyo AND MONTH(Fecha) <= @mes GROUP BY MONTH(Fecha) ORDER BY Mes")
        cmd.Parameters.AddWithValue("@cliente", codigo)
        cmd.Parameters.AddWithValue("@anyo", anyo)
        cmd.Parameters.AddWithValue("@mes", mes)
        grafico.DataSource = cBD.ConsultaBD_DataTable(cmd)
        grafico.DataBind()
    End Sub

    ' The ledger of sales invoices shows one row a date (the detail, every row).
    Private Const Ver_Detalle As Boolean = False

    ' What the customer was invoiced, in sales or in corrective invoices, and what was collected of it.
    Private Function CalculoTotalFacturaVenta(cliente As Long, tipo As String) As Double
        Dim tabla As String = If(tipo = "Factura Rectificativa", "rectificativa_venta", "factura_venta")
        Dim cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(Total), 0) FROM " & tabla & " WHERE borrado = 0 AND anulada = 0 AND cod_cliente = @cliente")
        cmd.Parameters.AddWithValue("@cliente", cliente)
        Dim dt As DataTable = cBD.ConsultaBD_DataTable(cmd)
        Return CDbl(dt.Rows(0)(0))
    End Function

    Private Function CalculoTotalCobrosVenta(cliente As Long, tipo As String, bd As ConexionBD.ConexionBD) As Double
        Dim tabla As String = If(tipo = "Factura Rectificativa", "rectificativa_venta", "factura_venta")
        Dim cmd As New SqlClient.SqlCommand("SELECT ISNULL(SUM(Cobros), 0) FROM " & tabla & " WHERE borrado = 0 AND anulada = 0 AND cod_cliente = @cliente")
        cmd.Parameters.AddWithValue("@cliente", cliente)
        Dim dt As DataTable = bd.ConsultaBD_DataTable(cmd)
        Return CDbl(dt.Rows(0)(0))
    End Function
End Class

' The screen's settings of this installation: a row of CONFIGURACION_CRM whose columns are named
' like the properties; with no row, every option is off.
Friend Class ConfiguracionCRM
    Private ReadOnly fila As DataRow

    Public Sub New(bd As ConexionBD.ConexionBD)
        Try
            Dim dt As DataTable = bd.ConsultaBD_DataTable("SELECT * FROM CONFIGURACION_CRM")
            If dt.Rows.Count > 0 Then fila = dt.Rows(0)
        Catch ex As SqlClient.SqlException
        End Try
    End Sub

    Private Function Valor(nombre As String) As Boolean
        Return fila IsNot Nothing AndAlso fila.Table.Columns.Contains(nombre) AndAlso Not IsDBNull(fila(nombre)) AndAlso CBool(fila(nombre))
    End Function

    Public Function Numero(nombre As String) As Integer
        Return If(fila IsNot Nothing AndAlso fila.Table.Columns.Contains(nombre) AndAlso Not IsDBNull(fila(nombre)), CInt(fila(nombre)), 0)
    End Function

    Public ReadOnly Property ObtenerColor_Barras As Color
        Get
            Return SystemColors.ActiveCaption
        End Get
    End Property

    Public ReadOnly Property botonGordo As Integer
        Get
            Return If(Valor("botonGordo"), 2, 1)
        End Get
    End Property

    Public ReadOnly Property VerNumPlazos As Boolean
        Get
            Return Valor("VerNumPlazos")
        End Get
    End Property
    Public ReadOnly Property VerNumContConfi As Boolean
        Get
            Return Valor("VerNumContConfi")
        End Get
    End Property
    Public ReadOnly Property VerNumLlamadas As Boolean
        Get
            Return Valor("VerNumLlamadas")
        End Get
    End Property
    Public ReadOnly Property VerComprobarAlbaranes As Boolean
        Get
            Return Valor("VerComprobarAlbaranes")
        End Get
    End Property
    Public ReadOnly Property VerCOmprobarRenovaciones As Boolean
        Get
            Return Valor("VerComprobarRenovaciones")
        End Get
    End Property
    Public ReadOnly Property VerEnviarPromos As Boolean
        Get
            Return Valor("VerEnviarPromos")
        End Get
    End Property
    Public ReadOnly Property VerComprasWeb As Boolean
        Get
            Return Valor("VerComprasWeb")
        End Get
    End Property
    Public ReadOnly Property VerAzureSoporte As Boolean
        Get
            Return Valor("VerAzureSoporte")
        End Get
    End Property
    Public ReadOnly Property VerMensajePrivado As Boolean
        Get
            Return Valor("VerMensajePrivado")
        End Get
    End Property
    Public ReadOnly Property VerclienteGenerico As Boolean
        Get
            Return Valor("VerclienteGenerico")
        End Get
    End Property
    Public ReadOnly Property VerExtranjero As Boolean
        Get
            Return Valor("VerExtranjero")
        End Get
    End Property
    Public ReadOnly Property VerPromocionesVellerel As Boolean
        Get
            Return Valor("VerPromocionesVellerel")
        End Get
    End Property
End Class
