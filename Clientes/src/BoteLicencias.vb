' Lists customers whose annual license is due for renewal in a chosen date window, filtered by
' program and country, and sends them renewal notices. Load sets the window; choosing a program on
' the button panel or pressing Aceptar runs RellenarGrid_Registros, which queries the database,
' binds the grid, keeps the table in dtRegistros and calls PintarFilas to colour rows and count
' earlier sends per customer. ProgramaActivo and codProgramaActivo are shared state: the program
' filter uses them, and so does the text of the single-customer notice sent for
' CodClienteSeleccionado. Records written to Clientes_Procesados by the helpers drop that purchase
' from later grid queries.
Imports ConexionBD
Imports ConexionODBC
Imports System.Data.OleDb
Imports System.Data.Sql
Imports PanelTactil
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports Utilidades
Imports ContactBusiness
Imports Ventas
Imports ServicioCorreos
Imports Comprobaciones
Imports Clientes_Ventas
Imports ImpresionVentas
Imports PermisosEmpleado
Imports EnvioEmail
Imports EnvioMensajes
Imports ComprobacionQR

Public Class BoteLicencias
    Inherits UserControl

    ''' <summary>
    ''' Database connection assigned from outside this control; every query here uses it directly,
    ''' so it must be set before any data is loaded.
    ''' </summary>
    Friend conLocal As ConexionBD.ConexionBD
    Friend objUtilidades As Utilidades1
    Friend codEmpleado As Long


    Friend WithEvents objpanel_Programa As ObjetoPanel
    Dim ProgramaActivo As String = "Todos"
    Dim codProgramaActivo As Integer = 0
    ''' <summary>
    ''' Set from outside; Button2 reads it to pick which customer gets the single notice.
    ''' </summary>
    Public CodClienteSeleccionado As Long = 0
    Event ClickCliente()
    ''' <summary>
    ''' Raised by the close button just before the control hides itself.
    ''' </summary>
    Event CierraBote()

    Dim NombreCliente As String
    Dim EmailOriginalCliente As String
    ''' <summary>
    ''' Default licence texts, used until AsignarDatosLicencia overwrites them; an empty program
    ''' name leaves them unchanged.
    ''' </summary>
    Dim NombreLicencia As String = "ESTÁNDAR"
    Dim DescripcionLicencia As String = "Licencia anual"
    Dim dtRegistros As DataTable

    Private Sub BoteLicencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hoy As Date = Date.Now
        ' On Fridays the window skips the weekend and runs Monday to Wednesday (today +3 to +5);
        ' on other days it runs from tomorrow to three days ahead.
        If hoy.DayOfWeek = DayOfWeek.Friday Then
            dtpDesde.Value = DateTime.Now.AddDays(3)
            dtpHasta.Value = DateTime.Now.AddDays(5)
        Else
            dtpDesde.Value = DateTime.Now.AddDays(1)
            dtpHasta.Value = DateTime.Now.AddDays(3)
        End If

        cmbPais.Text = "Todos"
    End Sub

    Private Sub RellenarPanelProgramas()
        Dim lista As New List(Of Object)
        Dim strSql As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim bgColor As Color

        objpanel_Programa = New ObjetoPanel
        objpanel_Programa = CrearObjetoPanel(Color.Yellow, 0, "Todos", 18)
        AddHandler objpanel_Programa.ClickBoton, AddressOf ClickBoton_Programa
        lista.Add(objpanel_Programa)

        strSql = "	select codprograma, programa
					from programas where procesable='1'"

        dt = conLocal.ConsultaBD_DataTable(strSql)

        For Each dr In dt.Rows
            bgColor = Color.White
            ' Programs whose name contains the uppercase marker get a green button, so they stand
            ' out from the white ones.
            If dr("Programa").ToString.Contains("REDSYS") Then bgColor = Color.LightGreen

            objpanel_Programa = New ObjetoPanel
            objpanel_Programa = CrearObjetoPanel(bgColor, dr("codPrograma"), dr("Programa").ToString, 20)
            ' Every button is wired to the same handler, which tells them apart by their Valor.
            AddHandler objpanel_Programa.ClickBoton, AddressOf ClickBoton_Programa
            lista.Add(objpanel_Programa)
        Next

        ' enviamos los botones al panel de programas
        panelProgramas.MostrarLista(lista)
    End Sub

    ''' <summary>
    ''' Builds one picker button with fixed styling; only the colour, value, caption and font size
    ''' vary between buttons.
    ''' </summary>
    Function CrearObjetoPanel(ByVal colorBoton As Color, ByVal valor As Long, ByVal descripcion As String, ByVal tamLetra As Integer) As ObjetoPanel
        Dim objetoPan As New ObjetoPanel

        objetoPan = New ObjetoPanel
        objetoPan.ColorBoton = colorBoton
        objetoPan.ColorMarcoBoton = Color.Silver
        objetoPan.MostrarImagen = False
        objetoPan.VisibleLabel = True

        objetoPan.AlineacionTextoLabel = ContentAlignment.MiddleCenter
        objetoPan.ColorLetraLabel = Color.Black
        objetoPan.ModoTamañoImagenPictureBox = Nothing
        objetoPan.FuenteTextoBoton = New Font("Tahoma", tamLetra, FontStyle.Regular)
        objetoPan.TextoBoton = descripcion
        ' Anchored on all four sides, so the button stretches with its cell in the panel.
        objetoPan.Anchor = AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top
        objetoPan.Padding = New Padding(6, 6, 6, 6)
        objetoPan.Valor = valor

        Return objetoPan
    End Function

    Private Sub ClickBoton_Programa(sender As Object, botonPulsado As Object)
        Dim objetoPan As New ObjetoPanel
        objetoPan = CType(botonPulsado, ObjetoPanel)
        ' Buttons with no value are ignored, so clicking them changes neither the filter nor the
        ' grid.
        If objetoPan.Valor Is Nothing Then
        Else
            ProgramaActivo = objetoPan.TextoBoton
            ' The code must be set before the grid is refilled, because RellenarGrid_Registros
            ' reads it to add the program filter.
            codProgramaActivo = objetoPan.Valor
            RellenarGrid_Registros()
            lblPrograma.Text = ProgramaActivo
            ' Hides the picker and shows Button1 again, so the picker can be reopened.
            frProgramas.Visible = False
            Button1.Visible = True
        End If
    End Sub

    Private Sub picAceptar_Click(sender As Object, e As EventArgs) Handles picAceptar.Click, btnAceptar.Click
        RellenarGrid_Registros()
    End Sub

    ''' <summary>
    ''' Runs the renewal query for the current date pickers, program and country, then binds the
    ''' result and repaints. Rows come only from active customers of type 5 whose product is still
    ''' in force, whose program is renewable, and whose latest purchase is from an earlier calendar
    ''' year. A row is also dropped when Clientes_Procesados already holds that customer with the
    ''' same purchase date.
    ''' </summary>
    Private Sub RellenarGrid_Registros()
        Dim strSeleccion As String = "'Seleccionar'"
        Dim strSql As String = ""
        Dim dt As DataTable

        '- Este grid configurado para recoger los que han cumplido hace 1 año.
        '- Pero los de 1año han podido renovar o no, y los otros ya han renovado.
        '- Es decir los de AÑo PASADO solo mostramos los que no han renovado.

        strSql = " select " + strSeleccion + " as Seleccionar, " + vbCrLf +
                " c.CodCliente, c.Cliente, f_AnyoPasado = dateadd(month,-6,c.F_UltCompra)," + vbCrLf +
                " c.F_UltCompra, " + vbCrLf +
                " Producto=p.Programa, codProducto=c.codPrograma, " + vbCrLf +
                " F_BajaProducto = c.f_alta + c.f_dias_limite, " + vbCrLf +
                " c.email, c.codtipocliente, c.limite, c.renovado, Importe = 200.00 " + vbCrLf +
                " From Clientes c with (nolock)" + vbCrLf +
                " Inner Join programas p With (nolock) On c.codprograma = p.codPrograma And p.RenovableCliente = '1'" + vbCrLf +
                " Left Join Clientes_Procesados cp With (nolock) On c.codcliente = cp.codcliente And cast(cp.fecha_compra As date) = c.F_UltCompra" + vbCrLf +
                " Where c.Estado = 'A'" + vbCrLf +
                " And c.F_BajaProducto > getdate()" + vbCrLf +
                " And cp.codcliente Is null" + vbCrLf +
                " And c.codtipocliente in (5)" + vbCrLf +
                " And year(c.F_UltCompra) < year(getdate())" + vbCrLf +
                " And ((c.F_UltCompra >= '" + dtpDesde.Value.AddDays(-6).ToString("yyyyMMdd") + "' And c.F_UltCompra < '" + dtpHasta.Value.AddMonths(-23).ToString("yyyyMMdd") + "')" + vbCrLf +
                " Or (c.F_UltCompra >= '" + dtpDesde.Value.AddYears(-1).ToString("yyyyMMdd") + "' And c.F_UltCompra <= '" + dtpHasta.Value.AddYears(-1).ToString("yyyyMMdd") + "'))"

        If codProgramaActivo > 0 Then strSql = strSql + " And c.codPrograma=" + CStr(codProgramaActivo)

        If cmbPais.Text.Length > 0 AndAlso cmbPais.Text.ToLower <> "todos" Then
            If cmbPais.Text.ToLower = "es" Then
                strSql += " And c.Pais = 'ES'"
            Else
                strSql += " And isnull(c.Pais,'') <> 'ES'"
            End If
        End If

        dt = conLocal.ConsultaBD_DataTable(strSql)

        gridRegistros.DataSource = dt
        ' The table is kept so btnSinRenovar can filter it later without querying again.
        dtRegistros = dt '  uso esto para renovarlo después.
        PintarFilas()
    End Sub

    ''' <summary>
    ''' Colours each grid row and fills its Enviados cell, then updates the two counters. It runs
    ''' again after every rebind, because a new data source loses the row styles.
    ''' </summary>
    Private Sub PintarFilas()
        '------------------------------------
        ' PINTAR FILAS
        '------------------------------------
        Dim cont As Integer = 0 ' primero contamos los que han cumplido hace 1 año 
        Dim renovado As Integer

        For Each fila As DataGridViewRow In gridRegistros.Rows

            renovado = 0
            If IsDBNull(fila.Cells("renovado").Value) Then
            Else
                ' A null renovado counts as 0, so only an explicit 1 marks the row as renewed.
                renovado = fila.Cells("renovado").Value
            End If

            ' Rows with no last purchase date, or already renewed, are counted in cont, painted
            ' green and get SELECCIONAR in the first column.
            If IsDBNull(fila.Cells("F_UltCompra").Value) Or renovado = 1 Then
                cont += 1
                fila.DefaultCellStyle.BackColor = Color.LightGreen
                fila.Cells("Seleccionar").Value = "SELECCIONAR"
            Else
                ' Other rows turn light yellow when the customer has an invoice from the last
                ' seven days, checked by one extra query per row.
                If ClienteConCompraRealDespuesDeLaporteRenovable(fila.Cells("CodCliente").Value) Then
                    fila.DefaultCellStyle.BackColor = Color.LightYellow
                End If
            End If

            ' The query doesn't return Enviados, so this cell belongs to a column defined on the
            ' grid itself; it is filled with one count query per row.
            fila.Cells("Enviados").Value = ContarEnviosCliente(fila.Cells("CodCliente").Value)
        Next

        lblTotal.Text = "Total: " + CStr(gridRegistros.Rows.Count)
        lblRenovados.Text = "Ren: " + CStr(cont)
    End Sub

    ''' <summary>
    ''' True when Clientes_PV has any row for the customer whose F_fra is later than the date seven
    ''' days ago; the date is compared as a yyyyMMdd string, so the time of day is ignored.
    ''' </summary>
    Private Function ClienteConCompraRealDespuesDeLaporteRenovable(ByVal codCliente As Long) As Boolean
        Dim resultado As Boolean = False

        Dim strSql As String = "select * from Clientes_PV c Left Join Programas p on c.codPrograma=p.codPrograma where  CodCliente=" + CStr(codCliente) + " AND F_fra >'" + Date.Now.AddDays(-7).ToString("yyyyMMdd") + "'"

        Dim dr As DataTableReader = conLocal.ConsultaBD_DataTableReader(strSql)
        If dr.Read Then
            resultado = True
        End If
        dr.Close()

        Return resultado

    End Function

    ''' <summary>
    ''' Counts the emails joined to the customer's processed-renewal records. A customer with none
    ''' gives 0, and a null count also becomes 0.
    ''' </summary>
    Private Function ContarEnviosCliente(ByVal codCliente As Long) As Long
        Dim resultado As Long = 0
        Dim strSql As String = "select count(*) as Enviados from Clientes_Procesados_Renovaciones c inner join Clientes_Procesados_Renovaciones_emails e on c.CodigoProcesado=e.CodigoProcesado where c.CodCliente=" + CStr(codCliente)
        Dim dr As DataTableReader = conLocal.ConsultaBD_DataTableReader(strSql)
        If dr.Read Then
            resultado = IIf(IsDBNull(dr("Enviados")), 0, dr("Enviados"))
        End If
        dr.Close()

        Return resultado

    End Function


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles Button3.Click
        RaiseEvent CierraBote()
        Me.Visible = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RellenarPanelProgramas()
        frProgramas.Left = Button3.Left
        frProgramas.Visible = True
        Button1.Visible = False
    End Sub

    ''' <summary>
    ''' Pushes one grid row's renewal to the synchronisation call. It returns False when the email
    ''' is blank or any step throws, and True once the call completes.
    ''' </summary>
    Private Async Function EnviarCuentaCorreos(fila As DataGridViewRow, codCliente As Long, fechaCompra As Date, mostrarMensajes As Boolean) As Threading.Tasks.Task(Of Boolean)
        Try
            Dim email As String = If(fila.Cells("email").Value IsNot Nothing AndAlso Not IsDBNull(fila.Cells("email").Value), Convert.ToString(fila.Cells("email").Value).Trim, "")

            If String.IsNullOrWhiteSpace(email) Then
                If mostrarMensajes Then MessageBox.Show($"El email del cliente VACIO ", $"¡ERROR!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Dim productoCliente As String = If(fila.Cells("Producto").Value IsNot Nothing AndAlso Not IsDBNull(fila.Cells("Producto").Value), Convert.ToString(fila.Cells("Producto").Value).Trim, "")

            ' 999 means "no type": the type lookup only runs for codes below 99, so a missing code
            ' leaves the type text empty.
            Dim TipoCliente As Long = 999
            If fila.Cells("codtipocliente").Value IsNot Nothing AndAlso IsDBNull(fila.Cells("codtipocliente").Value) = False Then
                TipoCliente = Convert.ToInt64(fila.Cells("codtipocliente").Value)
            End If

            Dim TipoClienteProcesado As String = ""
            If TipoCliente < 99 Then TipoClienteProcesado = ObtenerTipoCliente(TipoCliente)

            ' The product name wins over the type text when both exist; if both are blank the
            ' value sent is "vacio".
            Dim CodTipoClienteProcesado As String = If(String.IsNullOrWhiteSpace(productoCliente), TipoClienteProcesado, productoCliente)

            If String.IsNullOrWhiteSpace(CodTipoClienteProcesado) Then CodTipoClienteProcesado = "vacio"

            ' The licence type comes from the type text only, not the product name.
            Dim tipoLicencia As String = ObtenerTipoLicencia(TipoClienteProcesado)

            Await ConexionODBC.frmEmailsDescargas.SincronizarRenovacionClienteAzureAsync(mostrarMensajes, codCliente, email, CodTipoClienteProcesado, tipoLicencia, fechaCompra)

            Return True
        Catch ex As Exception
            ' The error box is shown in both modes; mostrarMensajes only changes its first line.
            MessageBox.Show(If(mostrarMensajes, "Error AL ENVIAR CORREO(s)", "Error al sincronizar la renovación del cliente") + Environment.NewLine + Environment.NewLine + ex.Message, "¡ERROR!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A Nothing argument is treated as empty, and upper-casing makes the check case-insensitive.
    ''' The first marker is tested first, so a name holding both markers gets that licence.
    ''' </summary>
    Private Function ObtenerTipoLicencia(tipoCliente As String) As String
        Dim texto As String = If(tipoCliente, "").Trim().ToUpperInvariant()
        If texto.Contains("REDSYS") Then
            Return "LICENCIA REDSYS"
        Else
            If texto.Contains("NUBE") Then
                Return "LICENCIA NUBE"
            Else
                Return "LICENCIA ESTÁNDAR"
            End If
        End If
    End Function

    ''' <summary>
    ''' Inserts a processed record for the customer and purchase date, then takes the highest Codigo
    ''' for that customer as the new record's id. It returns 0 when no code is found or the insert
    ''' fails. Because the date is stored as yyyyMMdd, the grid query's date match then excludes
    ''' that purchase.
    ''' </summary>
    Public Function GuardarBoteClienteProcesado(ByVal codCliente As Long, ByVal fechaCompra As Date) As Long
        Try
            Dim strValores As String = ""
            strValores = strValores + "fecha_compra='" + fechaCompra.ToString("yyyyMMdd") + "'"
            strValores = strValores + ",codcliente='" + CStr(codCliente) + "'"
            Dim n As Integer = conLocal.Insert_BD_Local("Clientes_Procesados", strValores, "")

            Dim strSql As String = "select max(Codigo) as Codigo from Clientes_Procesados where codcliente=" + CStr(codCliente) + " and Codigo is not null"
            Dim dt As DataTable = conLocal.ConsultaBD_DataTable(strSql)

            If dt.Rows.Count > 0 AndAlso IsDBNull(dt.Rows(0)("Codigo")) = False Then
                Return Convert.ToInt64(dt.Rows(0)("Codigo"))
            End If

            Return 0
        Catch ex As Exception
            MessageBox.Show("No se pudo guardar el registro en Clientes_Procesados" + Environment.NewLine + ex.Message, "ERROR APLICACIÓN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

    Public Function EliminarBoteClienteProcesado(ByVal codigoProcesado As Long) As Boolean
        Try
            ' Zero or negative codes return False without touching the table.
            If (codigoProcesado > 0) = False Then Return False

            conLocal.Delete_BD_Local("Clientes_Procesados", "Codigo=" + CStr(codigoProcesado))
            Return True
        Catch ex As Exception
            MessageBox.Show("No se pudo eliminar el registro de Clientes_Procesados" + Environment.NewLine + ex.Message, "ERROR APLICACIÓN", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates the Clientes row matched by its numero column, not by the customer code; the
    ''' affected count is not checked.
    ''' </summary>
    Public Sub PonerComoRenovado(ByVal numero As Long, ByVal renovado As Long)
        Dim i As Integer = conLocal.Update_BD_Local("Clientes", "renovado='" + CStr(renovado) + "'", "numero=" + CStr(numero))
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The read must come first, because AsignarDatosLicencia picks the licence texts from the
        ' ProgramaActivo value that LeerDatosCliente has just set.
        LeerDatosCliente()
        AsignarDatosLicencia()

        Dim envio As New ServicioCorreos.EnviarCorreo(conLocal, objUtilidades)
        envio.EnviarMensajeNotificacionLicAnual(EmailOriginalCliente, ProgramaActivo, NombreCliente, DescripcionLicencia, NombreLicencia)

        Dim texto As String = "Enviado aviso de renovación de licencia anual: " + ProgramaActivo
        ' Each notice is logged in the send history with type "E", the email and the employee who
        ' sent it.
        envio.GuardarHistoricoEnvios(CodClienteSeleccionado, "E", EmailOriginalCliente, texto, codEmpleado)
    End Sub

    ''' <summary>
    ''' Loads the selected customer's name, email and program into the shared fields, replacing
    ''' ProgramaActivo. If no row matches, the fields keep their previous values.
    ''' </summary>
    Private Sub LeerDatosCliente()
        Dim strSql As String = "select c.Cliente, c.email, p.Programa from Clientes c with (nolock) left join Programas p with (nolock) on c.codPrograma = p.codPrograma where c.CodCliente=" + CStr(CodClienteSeleccionado)
        Dim dr As DataTableReader = conLocal.ConsultaBD_DataTableReader(strSql)
        If dr.Read Then
            NombreCliente = CStr(IIf(IsDBNull(dr("Cliente")), "", dr("Cliente")))
            EmailOriginalCliente = CStr(IIf(IsDBNull(dr("email")), "", dr("email")))
            ProgramaActivo = CStr(IIf(IsDBNull(dr("Programa")), "", dr("Programa")))
        End If
    End Sub

    Private Sub AsignarDatosLicencia()
        If ProgramaActivo.Length > 0 Then
            ' This check is case-sensitive, while the one that follows upper-cases the name first.
            If ProgramaActivo.Contains("REDSYS") Then
                NombreLicencia = "REDSYS"
                DescripcionLicencia = "Licencia anual REDSYS"
            ElseIf UCase(ProgramaActivo).Contains("NUBE") Then
                NombreLicencia = "NUBE"
                DescripcionLicencia = "Licencia anual en la nube"
            Else
                NombreLicencia = "ESTÁNDAR"
                DescripcionLicencia = "Licencia anual"
            End If
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If MsgBox("¿Enviar renovaciones?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            For Each fila As DataGridViewRow In gridRegistros.Rows
                ' Only rows whose first cell is exactly "SI" are sent; each is sent on its own
                ' through EnviarRenovaciones.
                If fila.Cells("Seleccionar").Value = "SI" Then EnviarRenovaciones(fila)
            Next
            MsgBox("Envíos realizados", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Sends the annual-licence notice for one grid row. The customer type text stands in for the
    ''' program, both in the licence texts and in the message.
    ''' </summary>
    Public Sub EnviarRenovaciones(ByVal fila As DataGridViewRow)
        Dim codCliente As Long = CLng(fila.Cells("CodCliente").Value)
        Dim nombre As String = CStr(IIf(IsDBNull(fila.Cells("Cliente").Value), "", fila.Cells("Cliente").Value))
        Dim emailCliente As String = CStr(IIf(IsDBNull(fila.Cells("Email").Value), "", fila.Cells("Email").Value))
        ' A null type code becomes 0 and is looked up like any other code.
        Dim tipoCliente As Long = CLng(IIf(IsDBNull(fila.Cells("codtipocliente").Value), 0, fila.Cells("codtipocliente").Value))
        Dim tipoClienteTexto As String = ObtenerTipoCliente(tipoCliente)
        Dim nombreLic As String = ""
        Dim descripcionLic As String = ""
        ' The ByRef overload writes into the locals; with empty type text both stay "".
        AsignarDatosLicencia(tipoClienteTexto, nombreLic, descripcionLic)

        Dim envio As New ServicioCorreos.EnviarCorreo(conLocal, objUtilidades)
        envio.EnviarMensajeNotificacionLicAnual(emailCliente, tipoClienteTexto, nombre, descripcionLic, nombreLic)
    End Sub

    ''' <summary>
    ''' Same rules as the parameterless version, but it writes to the caller's variables and leaves
    ''' the class fields untouched.
    ''' </summary>
    Private Sub AsignarDatosLicencia(ByVal programa As String, ByRef NombreLicencia As String, ByRef DescripcionLicencia As String)
        If programa.Length > 0 Then
            If programa.Contains("REDSYS") Then
                NombreLicencia = "REDSYS"
                DescripcionLicencia = "Licencia anual REDSYS"
            ElseIf UCase(programa).Contains("NUBE") Then
                NombreLicencia = "NUBE"
                DescripcionLicencia = "Licencia anual en la nube"
            Else
                NombreLicencia = "ESTÁNDAR"
                DescripcionLicencia = "Licencia anual"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the type text for a customer-type code, despite the parameter name; it returns ""
    ''' when no row exists or the value is null.
    ''' </summary>
    Public Function ObtenerTipoCliente(ByVal CodCliente As Long) As String
        Dim resultado As String = ""
        Dim strSql As String = "select TipoCliente from TiposCliente where codtipocliente=" + CStr(CodCliente)
        Dim dr As DataTableReader = conLocal.ConsultaBD_DataTableReader(strSql)
        If dr.Read Then resultado = CStr(IIf(IsDBNull(dr("TipoCliente")), "", dr("TipoCliente")))
        Return resultado
    End Function

    ''' <summary>
    ''' True when Clientes_Procesados holds any row for the customer, whatever the purchase date.
    ''' </summary>
    Private Function ClienteYaProcesado(ByVal codCliente As Long) As Boolean
        Dim resultado As Boolean = False
        Dim strSql As String = "select * from Clientes_Procesados where codcliente=" + CStr(codCliente)
        Dim dr As DataTableReader = conLocal.ConsultaBD_DataTableReader(strSql)
        If dr.Read Then resultado = True
        dr.Close()
        Return resultado
    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Opens the renewal page in the system's default handler.
        Dim proceso As Process = Process.Start("https://licencias.example/renovacion")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Opens the renewal customers form as a modal dialog that shares this control's connection
        ' and utilities.
        Dim frm As New frmClientesRenovacion(conLocal, objUtilidades)
        Dim resultado As DialogResult = frm.ShowDialog()
    End Sub

    Private Sub btnSinRenovar_Click(sender As Object, e As EventArgs) Handles btnSinRenovar.Click
        ' An empty grid means there is nothing to filter; once rows exist, dtRegistros has been
        ' set by RellenarGrid_Registros.
        If gridRegistros.Rows.Count = 0 Then Exit Sub

        ' Keeps rows whose renovado is 0 or null, matching how PintarFilas treats a null as not
        ' renewed.
        Dim dv As New DataView(dtRegistros, "renovado = 0 OR renovado is null", "", DataViewRowState.CurrentRows)
        gridRegistros.DataSource = dv
        ' The rebind drops the row colours and Enviados values, so they are computed again for the
        ' filtered rows.
        PintarFilas()
    End Sub
End Class
