' Shows a client's monthly invoice statistics, handles deactivating the client, lays out the
' surcharge options and loads the client's shipment history. GraficaEstadisticas fills one
' DataTable that feeds both the grid and the chart. The delete flow has two steps: cmdEliminar
' only opens the confirmation frame, and cmdEliminarProducto does the update and reloads the data.
' Three timers animate the form by toggling colours or moving a frame on each tick. Every query is
' filtered by the client's codigo and, when set, by conn.idCliente and conn.tienda.
Imports ConexionBD
Imports Utilidades

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Private permiso As PermisosEmpleado.PermisosEmpleado
    Private uti As Utilidades.Utilidades1
    ''' <summary>
    ''' Chooses the connection filter in Historial_Envios.
    ''' </summary>
    Private FacturaBorrador As Boolean
    Private clColores As Redimensionar.Colorear
    ''' <summary>
    ''' ModoCambios is called from the surcharge handlers only while this is True.
    ''' </summary>
    Private Iniciando As Boolean
    ''' <summary>
    ''' The button that tmrResaltoBoton blinks; while Nothing, the timer does no blinking.
    ''' </summary>
    Private estadoresaltobotonAyuda As System.Windows.Forms.Button
    ''' <summary>
    ''' Direction of the tmrNoAtender slide, kept between ticks: True moves right, False moves left.
    ''' </summary>
    Private bDirection1 As Boolean

    Private Sub GraficaEstadisticas()
        ' A codigo of 0 or less leaves the grid and chart unchanged.
        If codigo > 0 Then
            Dim FechaActual As Date = Date.Now()

            Dim TablaEstadisticas As New DataTable
            TablaEstadisticas.Columns.Add("mes")
            TablaEstadisticas.Columns.Add("ingresos")
            TablaEstadisticas.Columns.Add("flujo")
            TablaEstadisticas.Columns.Add("presupuestos")
            TablaEstadisticas.Columns.Add("horas")
            TablaEstadisticas.Columns.Add("costesmano")
            TablaEstadisticas.Columns.Add("margen")
            ' Starts at the current month and moves forward one month per pass, so a run in
            ' November gives November, December, January and February.
            For mes As Integer = 1 To 4
                Dim SQLStr As String = "SELECT sum(total) AS ingresos, sum(presupuestos_importe) AS flujo, sum(presupuestos_tiempo) AS presupuestos, sum(horas) AS horas, sum(costesmano) AS costesmano, sum(margen) AS margen" &
                    " FROM (SELECT total, 0 AS presupuestos_importe, 0 AS presupuestos_tiempo, 0 AS horas, 0 AS costesmano, 0 AS margen FROM facturascab WHERE cliente=" & codigo & " AND month(fecha)=" & FechaActual.Month & " AND year(fecha)=" & FechaActual.Year
                ' The shop filter is added only when a connection client is also set.
                If conn.idCliente > 0 Then
                    SQLStr += " AND conta_cod_conexion=" & conn.idCliente
                    If conn.tienda > 0 Then
                        SQLStr += " AND tiendas_codigo=" & conn.tienda
                    End If
                End If
                SQLStr += ") AS t"
                Dim dr As DataTableReader = conn.ConsultaBD_DataTableReader(SQLStr)
                Dim Ingresos As Integer = 0
                Dim CostesMano As Double = 0
                Dim Flujo As Double = 0
                Dim Horas As Double = 0
                Dim Presupuestos As Double = 0
                ' A month with no invoices gives null sums, which become 0 here.
                If dr.Read() Then
                    Ingresos = IIf(IsDBNull(dr("ingresos")) = True, 0, dr("ingresos"))
                    CostesMano = IIf(IsDBNull(dr("costesmano")) = True, 0, dr("costesmano"))
                    Flujo = IIf(IsDBNull(dr("flujo")) = True, 0, dr("flujo"))
                    Horas = IIf(IsDBNull(dr("horas")) = True, 0, dr("horas"))
                    Presupuestos = IIf(IsDBNull(dr("presupuestos")) = True, 0, dr("presupuestos"))

                End If
                dr.Close()
                ' Each pass adds exactly one row, so the table always has four rows.
                Dim rowActual As DataRow = TablaEstadisticas.Rows.Add()
                ' Obtenemos el mes seleccionado
                rowActual("mes") = MonthName(FechaActual.Month, True) & " " & FechaActual.Year
                rowActual("ingresos") = Ingresos
                rowActual("flujo") = Flujo
                rowActual("presupuestos") = Presupuestos
                rowActual("horas") = Horas
                rowActual("costesmano") = CostesMano
                rowActual("margen") = Int(Presupuestos)
                ' AddMonths moves the year on after December, so the year in the label and in the
                ' next query stays correct.
                FechaActual = FechaActual.AddMonths(1)
            Next
            ' The grid and the chart share one table; the chart also needs DataBind to redraw.
            gridEstadisticas.DataSource = TablaEstadisticas
            chartEstadisticas.DataSource = TablaEstadisticas
            chartEstadisticas.DataBind()
        End If
    End Sub

    Private Sub cmdEliminarProducto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click

        'Si el usuario que ha iniciado sesion tiene la licencia caducada el
        'sistema mostrara el formulario de advertencia
        If uti.ObtenerTipoLic <> "Licencia demo" And uti.ObtenerTipoLic = Utilidades.Licencia.Modelo1 Then
            'y el usuario no tiene permisos para la pestaña se mostrara el formulario
            'de aviso para modulos de licenciea caducada
            Dim f As New Avisos.frmModCaducado
            f.ShowDialog()
        Else
            ' aqui comprobaras si tiene acceso al boto
            If PermisosBotones(cmdEliminar.Name) Then
                'Muestra la frame de confirmación
                frEliminar.Location = New Point(52, 116)
                ' The frame covers Panel3 while the confirmation is shown.
                frEliminar.Size = Panel3.Size
                frEliminar.Visible = True
                lblDescripcion.Text = txtNombre.Text
            End If
        End If
    End Sub

    Private Sub cmdCancelarEliminar_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frEliminar.Visible = False
    End Sub


    ''' <summary>
    ''' Confirms the delete by setting Activo to 0 rather than removing the row. It then logs an
    ''' incident with the user's code and reloads the client, address and phone data.
    ''' </summary>
    Private Sub cmdEliminarProducto_Click_1(sender As Object, e As EventArgs) Handles cmdEliminarProducto.Click
        frEliminar.Visible = False
        conn.Update_BD_Local("Clientes", "Activo =0", "codigo=" & codigo)
        conn.GenerarIncidencia("Clientes", "", "", "", "Borrado usuario", Me.permiso.codigo, "El usuario " & txtNombre.Text)
        CargarDatos()
        CargarGridDir()
        CargarGridTef()
    End Sub

    ''' <summary>
    ''' Lays the options out left to right with 10 px gaps; with optIRPF at Left 20 and Width 80,
    ''' optREquiv goes to 110.
    ''' </summary>
    Private Sub ColocarOpcionesRecargo()
        optREquiv.Left = optIRPF.Left + optIRPF.Width + 10
        optNingunRecargo.Left = optREquiv.Left + optREquiv.Width + 10
    End Sub

    ''' <summary>
    ''' The Tag of the option that raised the event decides whether the surcharge field is shown.
    ''' The field is then placed right after that option, and the other two options are pushed to
    ''' the right of it.
    ''' </summary>
    Private Sub optIRPF_CheckedChanged(sender As Object, e As EventArgs) Handles optIRPF.CheckedChanged
        ColocarOpcionesRecargo()
        lblRecargo.Visible = CBool(sender.Tag)
        txtRecargo.Visible = CBool(sender.Tag)
        lblRecargo.Left = sender.Left + sender.Width + 10
        txtRecargo.Left = lblRecargo.Left + lblRecargo.Width
        optREquiv.Left = txtRecargo.Left + txtRecargo.Width + 10
        optNingunRecargo.Left = optREquiv.Left + optREquiv.Width
        ' Only the "R52" label tag restores the value stored in txtRecargo.Tag; any other tag
        ' clears the box.
        If lblRecargo.Tag = "R52" Then
            txtRecargo.Text = txtRecargo.Tag
        Else
            txtRecargo.Text = ""
        End If
        If Iniciando Then
            ModoCambios()
        End If
    End Sub


    ''' <summary>
    ''' Also runs when the option is unchecked, so the surcharge is reset to "0" and hidden in both
    ''' cases.
    ''' </summary>
    Private Sub optREquiv_CheckedChanged(sender As Object, e As EventArgs) Handles optREquiv.CheckedChanged
        ColocarOpcionesRecargo()
        txtRecargo.Text = "0"
        lblRecargo.Visible = False
        txtRecargo.Visible = False
        If Iniciando Then
            ModoCambios()
        End If
    End Sub

    Private Sub optNingunRecargo_CheckedChanged(sender As Object, e As EventArgs) Handles optNingunRecargo.CheckedChanged

        ColocarOpcionesRecargo()
        ' The surcharge field stays visible only while this option is unchecked, because the
        ' handler runs on both check and uncheck.
        lblRecargo.Visible = optNingunRecargo.Checked = False
        txtRecargo.Visible = optNingunRecargo.Checked = False
        If Iniciando Then
            ModoCambios()
        End If
    End Sub


    Private Sub tmrResaltoBoton_Tick(sender As Object, e As EventArgs) Handles tmrResaltoBoton.Tick
        ' Leaves the timer running so that a later tick can blink the button once it is set.
        If estadoresaltobotonAyuda Is Nothing Then
            tmrResaltoBoton.Enabled = True
            Return
        End If
        ' cmdNuevoPresupuesto copies the help button's colour, so both buttons blink together.
        If estadoresaltobotonAyuda.BackColor = Color.Gainsboro Then
            estadoresaltobotonAyuda.BackColor = clColores.ObtenerColor_Foco
            cmdNuevoPresupuesto.BackColor = clColores.ObtenerColor_Foco
        Else
            estadoresaltobotonAyuda.BackColor = Color.Gainsboro
            cmdNuevoPresupuesto.BackColor = Color.Gainsboro
        End If

    End Sub

    Private Sub tmrNoAtender_Tick(sender As Object, e As EventArgs) Handles tmrNoAtender.Tick
        ' Flips direction when the frame reaches either edge of Panel3. With a width of 500 and a
        ' frame of 200 at Left 300, the right edge reaches 500, so the frame moves left to 297.
        If (frMensaje.Left + frMensaje.Width) >= Panel3.Width = True Then
            bDirection1 = False
        Else
            If frMensaje.Left <= 0 = True Then
                bDirection1 = True
            End If

        End If
        frMensaje.Left = frMensaje.Left + IIf(bDirection1 = True, 3, -3)

    End Sub

    Private Sub frmClientes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub


    Private Sub tmrResaltoNuevo_Tick(sender As Object, e As EventArgs) Handles tmrResaltoNuevo.Tick
        ' Switches cmdNuevo between yellow and cmdSalir's colour on each tick.
        If cmdNuevo.BackColor = cmdSalir.BackColor Then
            cmdNuevo.BackColor = Color.Yellow
        Else
            cmdNuevo.BackColor = cmdSalir.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Both history buttons open the same panel after the other panels are closed.
    ''' </summary>
    Private Sub cmdHistEnvios_Click(sender As Object, e As EventArgs) Handles cmdHistEnvios.Click, cmdHistEnvios2.Click
        CerrarPaneles()
        frHistEnvios.Visible = True
        Historial_Envios()
        lblTituloMenu.Text = "Envíos"
    End Sub

    ''' <summary>
    ''' Builds only the filter and ordering text, which is passed to conn.ConsultaBD_DataTable. The
    ''' shop is checked on both the plain and the facturascli tiendas_codigo columns.
    ''' </summary>
    Private Sub Historial_Envios()
        Dim Where As String = ""
        Where = "(Idcliente=" & codigo & ")"
        If conn.idCliente > 0 Then
            ' Without FacturaBorrador, rows whose facturascli.Clientes_Ventas_Id matches the
            ' connection client are also included.
            If FacturaBorrador Then
                Where = Where & " AND conta_cod_conexion=" & conn.idCliente
            Else
                Where = Where & " AND (conta_cod_conexion=" & conn.idCliente & " OR facturascli.Clientes_Ventas_Id=" & conn.idCliente & ")"
            End If
            If conn.tienda > 0 Then
                Where = Where & " AND tiendas_codigo=" & conn.tienda & " AND facturascli.tiendas_codigo=" & conn.tienda
            End If
        End If
        ' The ordering is appended last, after all the filters, so the newest shipments come
        ' first.
        Where = Where & " order By fecha DESC"
        Dim dt As DataTable = conn.ConsultaBD_DataTable(Where)
        gridHistEnvios.DataSource = dt
    End Sub

End Class
