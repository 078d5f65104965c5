' Loads one customer record from the Clientes table into the form's controls. The row is picked by
' codigo and, when they are set, by the id and store held in FichaCliente. MostrarCliente raises
' MostrandoCliente while it runs and copies each column into text boxes, check boxes and combo
' boxes, with a default for each NULL column. It then works out the tax option, the warning
' banner, the distributor link, the payment mode and which document buttons are shown, and keeps
' the loaded code, name and trade name in the anterior* fields. When RellenarAutomatico is set it
' also opens the customer's sales panel; when no row matches it clears the form through
' LimpiarDatosCliente.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports ConexionBD.ConexionBD
Imports ContactBusiness
Imports EnvioEmail
Imports EnvioMensajes.EnvioMensajes
Imports EnvioMensajes.ListaDestinatarios
Imports Estadisticas.EstadisticasTalleres
Imports FacturacionElectronicaPV.FacturacionElectronica
Imports ImpresionVentas
Imports Incidencias.modSincronizarTareas
Imports Microsoft.Reporting.WinForms
Imports PanelTactil
Imports PermisosEmpleado.GestionPermisos.Empleado
Imports Utilidades
Imports Ventas.frmVentasTalleres
Imports VisorAzure.GestionarWindowsAzure
Imports VisorRegistros.MostrarRegistros
Imports Vehiculos.BusquedaVehiculosPincipal
Imports Vehiculos.GestionVehiculos
Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MostrandoCliente is True for the whole load and is set back to False only by the last line
    ''' of the method, so other handlers in the class can read it while controls are being filled
    ''' from code.
    ''' </summary>
    Sub MostrarCliente()
        Dim SQL As String
        MostrandoCliente = True

        ' The query always filters on codigo. The id condition is added only when
        ' FichaCliente.idCliente is above -1, and the store condition also needs
        ' FichaCliente.tienda above -1. Example: codigo 15, idCliente 7 and tienda -1 give SELECT
        ' * FROM Clientes WHERE Codigo = 15 AND id=7 ORDER BY ID;.
        SQL = "SELECT * FROM Clientes WHERE "
        If codigo = anteriorCodigo Then
            SQL = SQL & "Codigo = " & codigo
        Else
            SQL = SQL & "Codigo = " & codigo
        End If
        If FichaCliente.idCliente > -1 Then
            SQL = SQL & " AND id=" & FichaCliente.idCliente
            If FichaCliente.tienda > -1 Then SQL = SQL & " AND idTienda=" & FichaCliente.tienda
        End If
        SQL = SQL & " ORDER BY ID;"

        Dim aCliente As DataTable = FichaCliente.ConsultaBD_DataTable(SQL)
        If aCliente.Rows.Count > 0 Then
            ' Only the first row is used, which is the lowest ID because of the ORDER BY. Any
            ' further rows with the same code are ignored.
            Dim RC As DataRow = FichaCliente.ConsultaBD_DataTable(SQL).Rows(0)

            ' The anterior* fields record the code, name and trade name as they were loaded from
            ' the row, with a NULL name column stored as an empty string.
            anteriorCodigo = RC.Item("Codigo")
            anteriorNombre = Trim$(IIf(IsDBNull(RC.Item("Nombre")), "", RC.Item("Nombre")))
            anteriorNCliente = Trim$(IIf(IsDBNull(RC.Item("NCliente")), "", RC.Item("NCliente")))

            codigo = RC.Item("Codigo")
            txtNombre.Text = Trim(IIf(IsDBNull(RC.Item("Nombre")), "", RC.Item("Nombre")))
            txtNomComercial.Text = Trim(IIf(IsDBNull(RC.Item("NCliente")), "", RC.Item("NCliente")))

            txtCif.Text = Trim(IIf(IsDBNull(RC.Item("Nif")), "", RC.Item("Nif")))
            txtTelefono.Text = Trim(IIf(IsDBNull(RC.Item("Telefono")), "", RC.Item("Telefono")))
            txtMovil.Text = Trim(IIf(IsDBNull(RC.Item("Movil")), "", RC.Item("Movil")))
            txtEmail.Text = Trim(IIf(IsDBNull(RC.Item("Email")), "", RC.Item("Email")))
            txtWeb.Text = Trim(IIf(IsDBNull(RC.Item("Web")), "", RC.Item("Web")))
            txtTelefono2.Text = Trim(IIf(IsDBNull(RC.Item("Tlfn2")), "", RC.Item("Tlfn2")))

            ' Lookup combos fall back to a default code when the column is NULL, here
            ' NuevaZonaArea. The same pattern is used below for type, payment method, due day,
            ' carrier, tariff and employee.
            cbZona.SelectedValue = IIf(IsDBNull(RC.Item("Zona")), NuevaZonaArea, RC.Item("Zona"))

            'DOMICILIO FRAS
            txtDirFact.Text = Trim(IIf(IsDBNull(RC.Item("DomicilioFiscal")), "", RC.Item("DomicilioFiscal")))
            txtPobFact.Text = Trim(IIf(IsDBNull(RC.Item("PoblacionFiscal")), "", RC.Item("PoblacionFiscal")))
            txtProvFact.Text = Trim(IIf(IsDBNull(RC.Item("ProvinciaFiscal")), "", RC.Item("ProvinciaFiscal")))
            txtCPFact.Text = Trim(IIf(IsDBNull(RC.Item("CPFiscal")), "", RC.Item("CPFiscal")))
            ' The country combo is first set to miPais_CodigoDefecto, so a NULL PaisFiscal keeps
            ' that default. A numeric value selects by value, and any other value is written
            ' straight into the combo's Text.
            cbPais_Fact.SelectedValue = miPais_CodigoDefecto
            If IsDBNull(RC.Item("PaisFiscal")) Then
            Else
                If IsNumeric(RC.Item("PaisFiscal")) Then
                    cbPais_Fact.SelectedValue = RC.Item("PaisFiscal")
                Else
                    cbPais_Fact.Text = RC.Item("PaisFiscal")
                End If
            End If
            'DOMICILIO ENT
            txtDirEnt.Text = Trim(IIf(IsDBNull(RC.Item("DomicilioEnt")), "", RC.Item("DomicilioEnt")))
            txtPobEnt.Text = Trim(IIf(IsDBNull(RC.Item("PoblacionEnt")), "", RC.Item("PoblacionEnt")))
            txtProvEnt.Text = Trim(IIf(IsDBNull(RC.Item("ProvinciaEnt")), "", RC.Item("ProvinciaEnt")))
            txtCPEnt.Text = Trim(IIf(IsDBNull(RC.Item("CPEnt")), "", RC.Item("CPEnt")))
            ' Unlike the billing address, a non-numeric PaisEnt is ignored and the default country
            ' stays selected.
            cbPais_Ent.SelectedValue = miPais_CodigoDefecto

            If IsDBNull(RC.Item("PaisEnt")) Then
            Else
                If IsNumeric(RC.Item("PaisEnt")) Then cbPais_Ent.SelectedValue = RC.Item("PaisEnt")
            End If

            txtContacto.Text = Trim(IIf(IsDBNull(RC.Item("Contacto")), "", RC.Item("Contacto")))
            ' A NULL in ClienteMuerto, NoAtender or Vips reads as False, so that customer gets
            ' none of the warnings further down.
            chkClienteMuerto.Checked = IIf(IsDBNull(RC.Item("ClienteMuerto")), False, RC.Item("ClienteMuerto"))
            chkNoAtender.Checked = IIf(IsDBNull(RC.Item("NoAtender")), False, RC.Item("NoAtender"))
            chkVip.Checked = IIf(IsDBNull(RC.Item("Vips")), False, RC.Item("Vips"))
            ' Descuento defaults to "0" rather than empty, so a NULL discount passes the later
            ' length check and compares as 0.
            txtDescuento.Text = IIf(IsDBNull(RC.Item("Descuento")), "0", RC.Item("Descuento"))

            'Fechas -------------------------------------------------------
            txtFechaAlta.Text = IIf(IsDBNull(RC.Item("Fechaalta")), "", RC.Item("Fechaalta"))

            'Cliente Distribuidor -----------------------------------------
            cbTipoCliente.SelectedValue = IIf(IsDBNull(RC.Item("Tipo")), NuevoTipoCliente, RC.Item("Tipo"))
            chkDistribuidor.Checked = IIf(IsDBNull(RC.Item("DistribuidorGrupo")), False, RC.Item("DistribuidorGrupo"))
            txtNomBanco.Text = Trim(IIf(IsDBNull(RC.Item("NombreBanco")), "", RC.Item("NombreBanco")))
            txtIBAN.Text = Trim(IIf(IsDBNull(RC.Item("IBAN")), "", RC.Item("IBAN")))
            txtSwift.Text = Trim(IIf(IsDBNull(RC.Item("Swift")), "", RC.Item("Swift")))
            txtCuenta.Text = Trim(IIf(IsDBNull(RC.Item("NCuenta")), "", RC.Item("NCuenta")))

            cbFPago.SelectedValue = IIf(IsDBNull(RC.Item("FPago")), miFormaPago_CodigoDefecto, RC.Item("FPago"))
            cbVencimientos.SelectedValue = IIf(IsDBNull(RC.Item("Dia")), miVencimiento_CodigoDefecto, RC.Item("Dia"))
            cbPortes.Text = Trim(IIf(IsDBNull(RC.Item("Portes")), "", RC.Item("Portes")))
            cbTransportista.SelectedValue = IIf(IsDBNull(RC.Item("Transporte")), miTransportista_CodigoDefecto, RC.Item("Transporte"))
            txtRiesgoMaximo.Text = IIf(IsDBNull(RC.Item("Riesgo")), "", RC.Item("Riesgo"))

            cbTarifas.SelectedValue = IIf(IsDBNull(RC.Item("Tarifa")), miTarifa_CodigoDefecto, RC.Item("Tarifa"))
            cbEmpleados.SelectedValue = IIf(IsDBNull(RC.Item("Empleado")), miEmpleado_CodigoDefecto, RC.Item("Empleado"))
            txtEmail2.Text = Trim(IIf(IsDBNull(RC.Item("Email2")), "", RC.Item("Email2")))
            txtFacebook.Text = Trim(IIf(IsDBNull(RC.Item("Facebook")), "", RC.Item("Facebook")))
            txtTwitter.Text = Trim(IIf(IsDBNull(RC.Item("Twitter")), "", RC.Item("Twitter")))
            txtWhatsapp.Text = Trim(IIf(IsDBNull(RC.Item("Whatsapp")), "", RC.Item("Whatsapp")))
            txtLine.Text = Trim(IIf(IsDBNull(RC.Item("Line")), "", RC.Item("Line")))
            txtYoutube.Text = Trim(IIf(IsDBNull(RC.Item("Youtube")), "", RC.Item("Youtube")))
            chkEsExtranjero.Checked = IIf(IsDBNull(RC.Item("EsExtranjero")), False, RC.Item("EsExtranjero"))
            ' The surcharge label and box start hidden. Only the equivalence-surcharge case below
            ' makes them visible again; the IRPF case leaves them hidden.
            lblRecargo.Visible = False
            txtRecargo.Visible = False

            ' If both columns are NULL, no surcharge option is chosen. A NULL or zero recargo
            ' selects IRPF, and otherwise a NULL or zero IRPF selects equivalence surcharge. When
            ' recargo and IRPF are both non-zero, none of the three options is set here, so the
            ' option checked before this call stays. Example: recargo 5.2 with IRPF NULL checks
            ' optREquiv and puts 5.2 in txtRecargo.
            If IsDBNull(RC.Item("recargo")) And IsDBNull(RC.Item("IRPF")) Then
                optNingunRecargo.Checked = True
                txtRecargo.Text = ""
                txtRecargo.Tag = NingunRecargoTraducido
            Else
                If IsDBNull(RC.Item("recargo")) OrElse RC.Item("recargo") = 0 Then
                    optIRPF.Checked = True
                    txtRecargo.Text = IIf(IsDBNull(RC.Item("IRPF")), "", RC.Item("IRPF"))
                    lblRecargo.Tag = "IRPF"
                    ' lblRecargo.Tag names the column the value came from and txtRecargo.Tag keeps
                    ' the raw value. In this branch that value is DBNull when recargo was 0 and
                    ' IRPF was NULL.
                    txtRecargo.Tag = RC.Item("IRPF")
                Else
                    If (IsDBNull(RC.Item("IRPF")) OrElse RC.Item("IRPF") = 0) Then
                        optREquiv.Checked = True
                        txtRecargo.Text = RC.Item("recargo")
                        lblRecargo.Tag = "recargo"
                        txtRecargo.Tag = RC.Item("recargo")
                    End If
                End If
            End If
            If optREquiv.Checked = True Then
                lblRecargo.Visible = True
                txtRecargo.Visible = True
            End If
            If optNingunRecargo.Checked = True Then
                lblRecargo.Visible = False
                txtRecargo.Visible = False
            End If

            ' Each check below overwrites Label43 and the banner colour, so the last one that
            ' applies wins, in the order VIP, discount above 30, do-not-serve, dead customer.
            ' Example: a VIP with discount 40 shows the discount text, and also setting NoAtender
            ' turns it into the yellow do-not-serve warning. When none applies, the banner and
            ' tmrNoAtender stay off.
            frMensaje.Visible = False
            tmrNoAtender.Enabled = False
            If chkVip.Checked Then
                frMensaje.Visible = True
                tmrNoAtender.Enabled = True
                Label43.Text = ClienteVIPTraducido
                frMensaje.BackColor = Color.LightGreen
            End If
            If txtDescuento.Text.Length > 0 Then
                If CDbl(txtDescuento.Text) > 30 Then
                    frMensaje.Visible = True
                    tmrNoAtender.Enabled = True
                    ' The text is the translated prefix, then the discount as stored, then a
                    ' literal suffix. Example: a discount of 35 ends the message with "35%!!!!!!".
                    Label43.Text = DescuentoTraducido & txtDescuento.Text & "%!!!!!!"
                    frMensaje.BackColor = Color.LightGreen
                End If
            End If
            If chkNoAtender.Checked Then
                frMensaje.Visible = True
                tmrNoAtender.Enabled = True
                Label43.Text = AvisoNoAtenderTraducido
                frMensaje.BackColor = Color.Yellow
            End If
            If chkClienteMuerto.Checked Then
                frMensaje.Visible = True
                tmrNoAtender.Enabled = True
                Label43.Text = ClienteMuertoTraducido
                frMensaje.BackColor = Color.Orange
            End If

            ' The highlight timer starts from the FormatoTextoResaltado setting. It is forced on
            ' whenever Observaciones2 holds text, and that text is also shown in txtMensaje.
            tmrResaltoMensaje.Enabled = FormatoTextoResaltado
            cmdMensaje.BackColor = Color.White
            txtMensaje.Text = ""
            If IsDBNull(RC.Item("Observaciones2")) Then
            Else
                If RC.Item("Observaciones2").ToString.Length > 0 Then
                    txtMensaje.Text = RC.Item("Observaciones2").ToString
                    tmrResaltoMensaje.Enabled = True
                End If
            End If

            ' lblInfoDistribucion.Tag holds the assigned distributor id, or 0 when there is none.
            ' The label is shown only when the id is positive and ObtenerWebDistribuidorAdscrito
            ' returns a non-empty URL.
            lblInfoDistribucion.Visible = False
            lblInfoDistribucion.Tag = 0
            If IsDBNull(RC.Item("DistribuidorAdscrito")) Then
            Else
                If RC.Item("DistribuidorAdscrito") > 0 Then
                    Dim URL = ObtenerWebDistribuidorAdscrito(RC.Item("DistribuidorAdscrito"))
                    If URL.Length > 0 Then
                        lblInfoDistribucion.Text = DistribuidorAdscritoTraducido & URL
                        lblInfoDistribucion.Tag = RC.Item("DistribuidorAdscrito")
                        lblInfoDistribucion.Visible = True
                    End If
                End If
            End If

            ' A True esDebito checks debit and shows the due-date frame with the three Vencimiento
            ' columns, each defaulting to 1 when NULL. False checks credit. NULL leaves both
            ' options unchecked and the frame hidden.
            optCredito.Checked = False
            optDebito.Checked = False
            frVencimientos.Visible = False
            If Not IsDBNull(RC.Item("esDebito")) Then
                If RC.Item("esDebito") = True Then
                    optDebito.Checked = True
                    txtVenc1.Text = IIf(IsDBNull(RC.Item("Vencimiento1")), 1, RC.Item("Vencimiento1"))
                    txtVenc2.Text = IIf(IsDBNull(RC.Item("Vencimiento2")), 1, RC.Item("Vencimiento2"))
                    txtVenc3.Text = IIf(IsDBNull(RC.Item("Vencimiento3")), 1, RC.Item("Vencimiento3"))

                    frVencimientos.Visible = True
                ElseIf RC.Item("esDebito") = False Then
                    optCredito.Checked = True
                End If
            End If

            ' cmdMenosDatos is always passed to DeshabilitarBotones first. With a specific
            ' customer id, cmdAlbaranes follows. Otherwise the button comes from the search mode,
            ' where CbusquedaPresupuesto takes precedence over opcionDefaultBotones, and "Ninguno"
            ' skips this step.
            DeshabilitarBotones(cmdMenosDatos)
            If FichaCliente.idCliente <> -1 Then
                DeshabilitarBotones(cmdAlbaranes)
            Else
                If opcionDefaultBotones <> "Ninguno" Then
                    If CbusquedaPresupuesto = True Then
                        DeshabilitarBotones(cmdPresupuestos)
                        ' With presupuestos_facturas set, only the button matching the chosen
                        ' document type stays visible. The same pattern repeats in each branch
                        ' below.
                        If presupuestos_facturas = True Then
                            cmdPresupuestos.Visible = True
                            cmdFacturas.Visible = False
                            cmdAlbaranes.Visible = False
                            btnOrdenTrabajo.Visible = False
                            btnRecogida.Visible = False
                        End If

                    ElseIf opcionDefaultBotones = "Facturas" Then
                        DeshabilitarBotones(cmdFacturas)
                        If presupuestos_facturas = True Then
                            cmdPresupuestos.Visible = False
                            cmdFacturas.Visible = True
                            cmdAlbaranes.Visible = False
                            btnOrdenTrabajo.Visible = False
                            btnRecogida.Visible = False
                        End If

                    ElseIf opcionDefaultBotones = "Albaranes" Then
                        DeshabilitarBotones(cmdAlbaranes)
                        If presupuestos_facturas = True Then
                            cmdPresupuestos.Visible = False
                            cmdFacturas.Visible = False
                            cmdAlbaranes.Visible = True
                            btnOrdenTrabajo.Visible = False
                            btnRecogida.Visible = False
                        End If
                    ElseIf opcionDefaultBotones = "Orden Trabajo" Then
                        DeshabilitarBotones(btnOrdenTrabajo)
                        If presupuestos_facturas = True Then
                            cmdPresupuestos.Visible = False
                            cmdFacturas.Visible = False
                            cmdAlbaranes.Visible = False
                            btnOrdenTrabajo.Visible = True
                            btnRecogida.Visible = False
                        End If
                    ElseIf opcionDefaultBotones = "Recogida" Then
                        DeshabilitarBotones(btnRecogida)
                        If presupuestos_facturas = True Then
                            cmdPresupuestos.Visible = False
                            cmdFacturas.Visible = False
                            cmdAlbaranes.Visible = False
                            btnOrdenTrabajo.Visible = False
                            btnRecogida.Visible = True
                        End If
                    Else
                        ' Any value of opcionDefaultBotones not matched above is handled like
                        ' "Recogida", but the visibility of the buttons is left unchanged.
                        DeshabilitarBotones(btnRecogida)
                    End If
                End If
            End If

            ' Type and country are added with " - " only when their combo text is non-empty.
            ' Example: name TALLER SUR, an empty type and country Francia give "TALLER SUR -
            ' Francia".
            lblInfoCliente.Text = txtNombre.Text & IIf(cbTipoCliente.Text.Length > 0, " - " & cbTipoCliente.Text, "") &
            IIf(cbPais_Fact.Text.Length > 0, " - " & cbPais_Fact.Text, "")


            If RellenarAutomatico = True Then

                Label72.Text = "DETALLE PRESUPUESTOS / FACTURAS DE " & lblInfoCliente.Text
                frRegistros.Visible = True

                ' The sales grid is shrunk to end 4 pixels above the records frame before the list
                ' is loaded. Example: grid Top 100 and frame Top 400 give Height 296.
                gridVentas.Height = frRegistros.Top - gridVentas.Top - 4
                Call CargarPresupuestosFacturasCliente()

            End If

        Else
            ' When no row matches, LimpiarDatosCliente runs instead, and codigo and the anterior*
            ' fields keep their previous values.
            LimpiarDatosCliente()
        End If
        ' This line runs on both paths, so MostrandoCliente is cleared whether or not a row was
        ' found.
        MostrandoCliente = False
    End Sub

End Class
