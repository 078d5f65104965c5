' Builds a thirteen-month table of invoice totals for the current client, soft-deletes a client
' after a license check and a confirmation panel, lays out and fills the surcharge controls when
' the tax option changes, runs timers that blink buttons and slide a message panel, and loads the
' client's sending history into a grid. The handlers share form state: codigo selects the client,
' and cliAzure supplies the idCliente and tienda filters and runs every query. botonSeleccionado
' tells the blink timer which button to toggle, and ImplantandoModoCambios decides whether option
' changes call ModoCambios.
Imports System.Data.OleDb
Imports ConexionBD
Imports Utilidades
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Drawing.Drawing2D
Imports Redimensionar
Imports System.Net.Mail
Imports PermisosEmpleado
Imports Comprobaciones
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmClientes
    Inherits Form

    ''' <summary>
    ''' Returns before touching the grid or chart when codigo is zero or negative, so whatever they
    ''' were bound to before stays shown.
    ''' </summary>
    Private Sub PresentarEstadisticas()
        If codigo <= 0 Then
            Return
        End If

        Dim fechaCal = DateTime.Now
        Dim dt As New DataTable
        dt.Columns.Add("Fecha")
        Dim dcBases = dt.Columns.Add("Bases")
        Dim dcCuota = dt.Columns.Add("Cuotas")
        dt.Columns.Add("Cuota0")
        Dim dcCuotaRec = dt.Columns.Add("CuotaREC")
        Dim dcVentas = dt.Columns.Add("VentasTotal")
        Dim dcIRPF = dt.Columns.Add("IRPF")
        ' Runs 13 times, starting at the current month. AddMonths rolls the year over, so a start
        ' in month 11 gives months 11 and 12, then months 1 to 11 of the next year. Each pass runs
        ' one aggregate query for that month.
        For i = 0 To 12
            Dim consulta As String = "Select count(*) as Bases, sum(baseImponible) as TOTAL_BASES, sum(cuota) as Cuotas, sum(cuotaRecargo) as CuotaREC, sum(cuota0) as Cuota0 from facturasCabecera where codigoCliente = " & codigo & " and Month(Fecha) = " & fechaCal.Month & " And YEAR(Fecha) = " & fechaCal.Year
            ' The store filter is nested, so it applies only when idCliente is also positive.
            If cliAzure.idCliente > 0 Then
                consulta &= " and idCliente = " & cliAzure.idCliente
                If cliAzure.tienda > 0 Then
                    consulta &= " and tienda = " & cliAzure.tienda
                End If
            End If

            Dim dr As DataTableReader = cliAzure.ConsultaBD_DataTableReader(consulta)
            Dim bases As Integer = 0
            Dim basesTotal As Double = 0
            Dim cuotasTotal As Double = 0
            Dim cuotaRecTotal As Double = 0
            Dim ventasTotal As Double = 0
            ' The aggregate returns one row even when nothing matches. The sums are then NULL,
            ' which the IsDBNull checks turn into 0, while the count is already 0.
            If dr.Read Then
                bases = IIf(IsDBNull(dr.Item("Bases")), 0, dr.Item("Bases"))
                basesTotal = IIf(IsDBNull(dr.Item("TOTAL_BASES")), 0, dr.Item("TOTAL_BASES"))
                cuotasTotal = IIf(IsDBNull(dr.Item("Cuotas")), 0, dr.Item("Cuotas"))
                cuotaRecTotal = IIf(IsDBNull(dr.Item("CuotaREC")), 0, dr.Item("CuotaREC"))
                ventasTotal = IIf(IsDBNull(dr.Item("Cuota0")), 0, dr.Item("Cuota0"))
            End If
            dr.Close()

            ' VentasTotal receives the sum of baseImponible. Cuota0 and IRPF both come from
            ' cuota0, and Int truncates the IRPF value, so 12.7 becomes 12.
            Dim fila As DataRow = dt.Rows.Add()
            fila("Fecha") = MonthName(fechaCal.Month, True) & "/" & fechaCal.Year
            fila("Bases") = bases
            fila("Cuotas") = cuotasTotal
            fila("Cuota0") = ventasTotal
            fila("CuotaREC") = cuotaRecTotal
            fila("VentasTotal") = basesTotal
            fila("IRPF") = Int(ventasTotal)

            fechaCal = fechaCal.AddMonths(1)
        Next

        ' The same DataTable feeds both controls. DataBind makes the chart read the rows that were
        ' just built.
        gridEstadisticas.DataSource = dt
        chartEstadisticas.DataSource = dt
        chartEstadisticas.DataBind()
    End Sub

    Private Sub cmdEliminar_Click(sender As System.Object, e As System.EventArgs) Handles cmdEliminar.Click
        ' Shows the expired-module notice and stops when the license type is 0, unless tipoAviso
        ' is already "ModuloCaducado".
        If tipoAviso <> "ModuloCaducado" And gestorLicencias.ObtenerTipoLic() = 0 Then
            Dim modcad As New Avisos.frmModCaducado
            modcad.ShowDialog()
            Return
        End If
        ' The confirmation panel is sized to Panel3 and shows the client name, so the user
        ' confirms against the visible record.
        If MostrarEliminar(cmdEliminar.Name) = True Then
            frEliminar.Location = New Point(102, 70)
            frEliminar.Size = Panel3.Size
            frEliminar.Visible = True
            lblDescripcion.Text = txtNombre.Text
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        frEliminar.Visible = False
    End Sub

    Private Sub cmdEliminarProducto_Click(sender As Object, e As System.EventArgs) Handles cmdEliminarProducto.Click
        frEliminar.Visible = False
        ' Sets eliminado = 1 rather than removing the row. The incident is then logged with
        ' clienteActual.codigo, and the three Procesar calls run in this order.
        Dim idcli As Integer = cliAzure.Update_BD_Local("clientes", "eliminado = 1", "where codigo = " & codigo)
        cliAzure.GenerarIncidencia("clientes", "", "", "", "id", clienteActual.codigo, "Se ha eliminado el cliente " & txtNombre.Text)
        ProcesarClientes()
        ProcesarFacturasCabecera()
        ProcesarFacturasVenta()
    End Sub

    Private Sub CambiarRecargo()
        optREquiv.Left = optIRPF.Left + optIRPF.Width + 10
        optNingunRecargo.Left = optREquiv.Left + optREquiv.Width + 10
    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck, so the label and textbox visibility follow sender.Checked.
    ''' The later Left assignments replace the positions CambiarRecargo just set, placing the other
    ''' options to the right of the textbox.
    ''' </summary>
    Private Sub optIRPF_CheckedChanged(sender As Object, e As System.EventArgs) Handles optIRPF.CheckedChanged
        CambiarRecargo()
        lblRecargo.Visible = sender.Checked
        txtRecargo.Visible = sender.Checked
        lblRecargo.Left = sender.Left + sender.Width + 10
        txtRecargo.Left = lblRecargo.Left + lblRecargo.Width
        optREquiv.Left = txtRecargo.Left + txtRecargo.Width + 10
        optNingunRecargo.Left = optREquiv.Left + optREquiv.Width
        ' When the label's Tag is "15", the value kept in the textbox Tag is restored; otherwise
        ' the default "15" is written.
        If lblRecargo.Tag = "15" Then
            txtRecargo.Text = txtRecargo.Tag
        Else
            txtRecargo.Text = "15"
        End If
        If ImplantandoModoCambios Then
            ModoCambios()
        End If
    End Sub

    Private Sub optREquiv_CheckedChanged(sender As Object, e As System.EventArgs) Handles optREquiv.CheckedChanged
        CambiarRecargo()
        ' This option always resets the surcharge to the fixed value 5.2.
        txtRecargo.Text = "5.2"
        lblRecargo.Visible = True
        txtRecargo.Visible = True
        If ImplantandoModoCambios Then
            ModoCambios()
        End If
    End Sub
    Private Sub optNingunRecargo_CheckedChanged(sender As Object, e As System.EventArgs) Handles optNingunRecargo.CheckedChanged
        CambiarRecargo()
        ' Hides the surcharge fields when this option becomes checked and shows them again when it
        ' is unchecked.
        lblRecargo.Visible = If(optNingunRecargo.Checked = True, False, True)
        txtRecargo.Visible = If(optNingunRecargo.Checked = True, False, True)
        If ImplantandoModoCambios Then
            ModoCambios()
        End If

    End Sub

    Private Sub tmrResaltoBoton_Tick(sender As Object, e As EventArgs) Handles tmrResaltoBoton.Tick
        ' The timer switches itself off when no button is selected, so a stray tick does nothing.
        If botonSeleccionado Is Nothing Then
            tmrResaltoBoton.Enabled = False
            Return
        End If
        ' Each tick swaps between Gainsboro and the panel background, and cmdNuevoPresupuesto
        ' blinks in step with the selected button.
        If botonSeleccionado.BackColor = Color.Gainsboro Then
            botonSeleccionado.BackColor = frLlamadas.BackColor
            cmdNuevoPresupuesto.BackColor = frLlamadas.BackColor
        Else
            botonSeleccionado.BackColor = Color.Gainsboro
            cmdNuevoPresupuesto.BackColor = Color.Gainsboro
        End If
    End Sub

    Private Sub tmrNoAtender_Tick(sender As Object, e As EventArgs) Handles tmrNoAtender.Tick
        ' sentido flips at either edge of Panel3, so the panel bounces back and forth one pixel
        ' per tick.
        If frMensaje.Left + frMensaje.Width >= Panel3.Width Then
            sentido = False
        ElseIf frMensaje.Left <= 0 Then
            sentido = True
        End If
        frMensaje.Left += IIf(sentido, 1, -1)
    End Sub

    Private Sub frmClientes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If MostrarCrearNuevo Then
            CargarFicha(cmdNuevo, Nothing)
        End If
    End Sub

    Private Sub tmrResaltoNuevo_Tick(sender As Object, e As EventArgs) Handles tmrResaltoNuevo.Tick
        If cmdNuevo.BackColor = cmdSalir.BackColor Then
            cmdNuevo.BackColor = Color.Yellow
        Else
            cmdNuevo.BackColor = cmdSalir.BackColor
        End If
    End Sub

    Private Sub cmdHistEnvios_Click(sender As Object, e As EventArgs) Handles cmdHistEnvios.Click
        ocultarSubPaneles()
        cmdHistEnvios.BackColor = frLlamadas.BackColor
        ' botonSeleccionado is set before the timer starts, so the first tick already has a button
        ' to blink.
        botonSeleccionado = sender
        tmrResaltoBoton.Enabled = True
        frHistEnvios.Visible = True
        MostrarTablaHistEnvios()

        CambiarTamañoBoton(sender)
    End Sub

    Private Sub MostrarTablaHistEnvios()
        Dim sql As String = ""

        sql = "Select Fecha, tipo, email, direccion from historicoEnvios where (codigoCliente = " & codigo & ")"
        If cliAzure.idCliente > 0 Then
            ' Without consolidation, SQL gives AND precedence over OR, so a row matches on
            ' codigoCliente, or on both clientePadre and idCliente.
            If consolidarHistEnvios Then
                sql = sql & " or clientePadre = " & cliAzure.idCliente
            Else
                sql = sql & " or clientePadre = " & cliAzure.idCliente & " and idCliente = " & cliAzure.idCliente
            End If
            If cliAzure.tienda > 0 Then
                ' The Replace adds an opening parenthesis so the whole OR group is wrapped before
                ' the store condition is ANDed. For example, "where (A) or B" becomes "where ((A)
                ' or B) and (tienda ...)".
                sql = sql.Replace("where (", "where ((") & ") and (tienda = " & cliAzure.tienda & " or tiendaPadre = " & cliAzure.tienda & ")"
            End If
        End If
        sql &= " order by Fecha desc, tipo, email, direccion"

        Dim dt As DataTable = cliAzure.ConsultaBD_DataTable(sql)
        gridHistEnvios.DataSource = dt
    End Sub

End Class
