Imports FacturacionElectronicaPV
Imports Ventas

Partial Public Class frmClientesTalleres
    Inherits Form

    Private permisos As PermisosEmpleado.PermisosEmpleado
    Private util As Utilidades.Utilidades1
    Private tienda As Long
    Private FormOrigen As String
    ''' <summary>
    ''' Grid row of the chosen vehicle. A value of 0 or less counts as none chosen, so the vehicle
    ''' selector opens instead.
    ''' </summary>
    Private filaVehic As Integer

    ''' <summary> 
    ''' Nueva venta. Toma el cliente 
    ''' </summary>
    Private Sub cmdNuevoPresupuesto_Click(sender As Object, e As EventArgs) Handles cmdNuevoPresupuesto.Click

        ' continuar starts True and the checks below can only clear it. Once it is False, no child
        ' screen opens and the grids are not reloaded.
        Dim continuar As Boolean = True
        ' Company and customer data are checked only for tienda 2, and only when the screen was
        ' opened from sales or workshop sales.
        If tienda = 2 Then
            If FormOrigen = Constantes.VentasString Or FormOrigen = Constantes.VentaTalleresString Then
                ' A True result means the company data are incomplete. The user must finish them
                ' in the dialog; any result other than OK leaves without opening anything.
                If ComprobarDatosEmpresa(bd) = True Then
                    Dim formulario As New frmComprobarDatosEmpresa(bd, util)
                    If formulario.ShowDialog = DialogResult.OK Then
                        continuar = True
                    Else
                        continuar = False
                        Exit Sub
                    End If
                End If
                ' A True result means the customer is missing data. ComprobarDatosCliente has
                ' already shown the list of missing fields, so this just stops.
                If ComprobarDatosCliente(bd, codigo) = True Then
                    continuar = False
                    Exit Sub
                End If
            End If
        End If
        'Comprobar y obligar a introducir datos de Ticketbai, si es necesario
        '-------------------------------------------------------------------
        If APLICA_INFLADO_Y_TICKETBAY Then
            If FormOrigen = Constantes.VentasString Or FormOrigen = Constantes.VentaTalleresString Then
                ' Because of OrElse, the customer is checked only when the Ticketbai setup itself
                ' is complete. DatosIncompletosTicketbai shows its own warning before returning
                ' True; ClienteIncompletoTicketbai returns True when the customer's data are
                ' complete or its notice is accepted.
                If DatosIncompletosTicketbai() = True OrElse
                   ClienteIncompletoTicketbai(codigo) = False Then
                    continuar = False
                End If
            End If
        End If

        '-------------------------------------------------------------------
        'Comprobar y obligar a introducir datos de Verifactu, si es necesario
        '-------------------------------------------------------------------
        If APLICA_VERIFACTU Then
            If FormOrigen = Constantes.VentasString Or FormOrigen = Constantes.VentaTalleresString Then
                ' The same short-circuit rule applies here: the customer is checked only when the
                ' Verifactu setup is complete.
                If DatosIncompletosVerifactu() = True OrElse
                   ClienteIncompletoVerifactu(codigo) = False Then
                    continuar = False
                End If
            End If
        End If

        '-------------------------------------------------------------------
        If continuar Then
            TopMost = False 'Para que no liemos
            If FormOrigen = Constantes.PresupuestoTalleresString Then
                If filaVehic > 0 Then
                    'Tenemos que llevarnos el código de vehículo que tiene este cliente en la tabla de ventas
                    Dim AbrirVentas As frmOrdenTrabajo = frmOrdenTrabajo.Instance(bd, util, permisos, Constantes.PresupuestoTalleresString, codigo, filaVehic)
                    If AbrirVentas.ShowDialog = DialogResult.OK Then
                    End If
                Else
                    'Si no hay vehículos, abro el selector,sin pasarle cod_vehiculo, impidiendo el paso si no hay vehículos
                    Dim selVehiculo As New frmSelVehiculo(bd, util, FormOrigen, codigo)
                    If selVehiculo.ShowDialog = DialogResult.OK Then
                        ' The chosen row is kept, so the next click skips the selector.
                        filaVehic = selVehiculo.FilaVehiculo
                        'Tenemos que llevarnos el código de vehículo que tiene este cliente en la tabla de ventas
                        Dim AbrirVentas As frmOrdenTrabajo = frmOrdenTrabajo.Instance(bd, util, permisos, Constantes.PresupuestoTalleresString, codigo, filaVehic)
                        If AbrirVentas.ShowDialog = DialogResult.OK Then
                        End If
                    End If
                End If
            ElseIf FormOrigen = Constantes.RecogidaString Then
                If filaVehic > 0 Then
                    'Tenemos que llevarnos el código de vehículo que tiene este cliente en la tabla de ventas
                    Dim AbrirVentas As frmRecogida = frmRecogida.Instance(bd, util, permisos, Constantes.RecogidaString, codigo, filaVehic)
                    If AbrirVentas.ShowDialog = DialogResult.OK Then
                    End If
                Else
                    'Si no hay vehículos, abro el selector,sin pasarle cod_vehiculo, impidiendo el paso si no hay vehículos
                    Dim selVehiculo As New frmSelVehiculo(bd, util, FormOrigen, codigo)
                    If selVehiculo.ShowDialog = DialogResult.OK Then
                        filaVehic = selVehiculo.FilaVehiculo

                        'Tenemos que llevarnos el código de vehículo que tiene este cliente en la tabla de ventas
                        Dim AbrirVentas As frmRecogida = frmRecogida.Instance(bd, util, permisos, Constantes.RecogidaString, codigo, filaVehic)
                        If AbrirVentas.ShowDialog = DialogResult.OK Then
                        End If
                    End If
                End If
            ElseIf FormOrigen = Constantes.VentaTalleresString Then
                If filaVehic > 0 Then
                    'Tenemos que llevarnos el código de vehículo que tiene este cliente en la tabla de ventas
                    Dim codVehic As Long = 0
                    ' The vehicle id is read from the vehicle grid at row filaVehic, so that row
                    ' must exist in gridVehiculos.
                    codVehic = gridVehiculos.Rows(filaVehic).Cells(VentasGridView.ColIdVehiculo).Value
                    Dim Abrir As New Clientes_Ventas.AbrirVentas
                    Abrir.AbreVentaTalleres(bd, util, permisos, FormOrigen, codigo, codVehic)
                Else
                    'Si no hay vehículos, abro el selector,sin pasarle cod_vehiculo, impidiendo el paso si no hay vehículos
                    Dim selVehiculo As New frmSelVehiculo(bd, util, FormOrigen, codigo)
                    If selVehiculo.ShowDialog = DialogResult.OK Then
                        CargarDatosVehiculo()
                        filaVehic = selVehiculo.FilaVehiculo
                        Dim codVehic As Long = 0
                        ' In this branch the id comes from the selector, not the grid, so it does
                        ' not depend on the grid reload above.
                        codVehic = selVehiculo.codVehiculo
                        Dim Abrir As New Clientes_Ventas.AbrirVentas
                        Abrir.AbreVentaTalleres(bd, util, permisos, FormOrigen, codigo, codVehic)
                    End If
                End If
            Else
                If filaVehic > 0 Then
                    Dim codVehic As Long = 0
                    codVehic = gridVehiculos.Rows(filaVehic).Cells(VentasGridView.ColIdVehiculo).Value
                    Dim Abrir As New Clientes_Ventas.AbrirVentas
                    Abrir.AbreVentaTalleres(bd, util, permisos, FormOrigen, codigo, codVehic)
                Else
                    'Si no hay vehículos, abro el selector,sin pasarle cod_vehiculo, impidiendo el paso si no hay vehículos
                    Dim selVehiculo As New frmSelVehiculo(bd, util, FormOrigen, codigo)
                    If selVehiculo.ShowDialog = DialogResult.OK Then
                        ' The grid must be reloaded before filaVehic is used to read a row from
                        ' it.
                        CargarDatosVehiculo()
                        filaVehic = selVehiculo.FilaVehiculo
                        Dim codVehic As Long = 0
                        ' If the selector returns row 0, codVehic stays 0 and the sale still
                        ' opens.
                        If filaVehic > 0 Then
                            codVehic = gridVehiculos.Rows(filaVehic).Cells(VentasGridView.ColIdVehiculo).Value
                        End If

                        Dim Abrir As New Clientes_Ventas.AbrirVentas
                        Abrir.AbreVentaTalleres(bd, util, permisos, FormOrigen, codigo, codVehic)
                    End If
                End If
            End If
            ' Both grids are reloaded after the child screen closes, so a new order, pick-up or
            ' sale shows up here.
            CargarDatosVentas()
            CargarDatosVehiculo()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a billing field is empty or the CIF/NIF is not valid. It reads the
    ''' on-screen text boxes and shows the list of missing data in a message box.
    ''' </summary>
    Public Function ComprobarDatosCliente(ByVal bd As ConexionBD.ConexionBD, ByVal codigo As Long) As Boolean
        Dim cadComprobacion As String = "El cliente " & txtNombre.Text & " no tiene los siguientes datos necesarios para su envío a Lannolix: " & vbNewLine & vbNewLine
        Dim datosincompletos As Boolean = False
        If txtNombre.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- Razón Social" & vbCrLf
            datosincompletos = True
        End If
        If txtCif.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- CIF/NIF" & vbCrLf
            datosincompletos = True
        End If
        If txtDirFact.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- Dirección" & vbCrLf
            datosincompletos = True
        End If
        If txtPobFact.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- Población" & vbCrLf
            datosincompletos = True
        End If
        If txtProvFact.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- Provincia" & vbCrLf
            datosincompletos = True
        End If
        If txtCPFact.Text.Length = 0 Then
            cadComprobacion = cadComprobacion & "- Código Postal" & vbCrLf
            datosincompletos = True
        End If

        ' Only values longer than 8 characters are validated. For example, "12345678" (8
        ' characters) is not checked.
        If txtCif.Text.Length > 8 AndAlso validarDni(txtCif.Text) = False Then
            ' This is the last possible item, so no line break follows it.
            cadComprobacion &= "- CIF/NIF no válido"
            datosincompletos = True
        End If

        If datosincompletos = True Then
            Dim msgres = MsgBox(cadComprobacion, vbCritical, "AVISO")
        End If

        Return datosincompletos
    End Function


    ''' <summary>
    ''' Returns True when the company data are incomplete. Only the cod = 1 row is read, further
    ''' filtered by idempresamagis and tienda when those are above 0. If no row is found, it returns
    ''' False.
    ''' </summary>
    Public Function ComprobarDatosEmpresa(ByVal bd As ConexionBD.ConexionBD) As Boolean
        Dim runEmpresa As String = ""
        Dim datosIncompletos As Boolean = False
        Dim quesql As String = "SELECT Run_up,domicilio,Provincia,Poblacion,codigoPostal,run_name,tlf FROM empresas WHERE cod = 1"
        If bd.idCliente > 0 Then
            quesql &= " AND idempresamagis = " & bd.idCliente
            If bd.tienda > 0 Then
                quesql &= " AND tienda = " & bd.tienda
            End If
        End If
        Dim rdC As DataTableReader = bd.ConsultaBD_DataTableReader(quesql)
        If rdC.Read Then
            ' Uses Or, so the row is flagged when any of the six fields is empty.
            If String.IsNullOrEmpty(rdC.Item("domicilio")) = True Or
                    String.IsNullOrEmpty(rdC.Item("Run_up")) = True Or
                    String.IsNullOrEmpty(rdC.Item("Provincia")) = True Or
                    String.IsNullOrEmpty(rdC.Item("Poblacion")) = True Or
                    String.IsNullOrEmpty(rdC.Item("codigoPostal")) = True Or
                    String.IsNullOrEmpty(rdC.Item("tlf")) = True Then
                datosIncompletos = True
                runEmpresa = rdC.Item("Run_up")
            End If
        End If
        rdC.Close()
        If datosIncompletos Then
            If runEmpresa.Length = 0 Then
                datosIncompletos = True
            Else
                datosIncompletos = validarDni(runEmpresa)
            End If
        End If
        Return datosIncompletos
    End Function

    ''' <summary>
    ''' Returns True after showing the warning when any Ticketbai setting is empty. The dialog
    ''' result does not change the return value.
    ''' </summary>
    Public Function DatosIncompletosTicketbai() As Boolean

        If APLICA_INFLADO_Y_TICKETBAY Then
            If FuncionesComunes.claveCertificadoTicketbai.Length = 0 Or
                            FuncionesComunes.NombrecertificadoTicketbai.Length = 0 Or
                              FuncionesComunes.dniTicketbai.Length = 0 Or
                              FuncionesComunes.tlfTicketbai.Length = 0 Or
                              FuncionesComunes.RazonTicketbai.Length = 0 Or
                              FuncionesComunes.CiudadTicketbai.Length = 0 Or
                              FuncionesComunes.ProvinciaTicketbai.Length = 0 Then


                Dim position As New Point(0, 0)
                Dim tamanol As New Size(0, 0)
                Dim form As FacturacionElectronicaPV.frmAvisoTicketbai
                form = New FacturacionElectronicaPV.frmAvisoTicketbai(bd.conexion, util.disco_num, util.proc, "adm_ticketbai.xml", position, tamanol)

                Dim resulAviso As DialogResult = form.ShowDialog

                Return True
            End If
        End If

        Return False

    End Function



    Private Sub cmdBuscarVenta_Click(sender As Object, e As EventArgs) Handles cmdBuscarVenta.Click
        buscaVentas()
    End Sub

    ''' <summary>
    ''' Places the search panel at the top-left of frPresupuestos at full width, and moves the sales
    ''' grid below it with 5 px gaps. For example, with a 60 px panel in a 400 px container, the
    ''' grid gets Top 65 and Height 330.
    ''' </summary>
    Private Sub buscaVentas()

        frBuscaPresupuesto.Top = 0
        frBuscaPresupuesto.Left = 0
        frBuscaPresupuesto.Width = frPresupuestos.Width
        frBuscaPresupuesto.Visible = True


        gridVentas.Top = frBuscaPresupuesto.Height + 5
        gridVentas.Height = frPresupuestos.Height - gridVentas.Top - 5


    End Sub

End Class
