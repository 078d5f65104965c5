' Loads one client by REG_CODIGO into the form, optionally limited to the current store, and fills
' every data control from that row. Null columns fall back to empty text or named defaults. It
' then works out the warning banner, the tax surcharge option, the distributor label and the
' payment terms from the loaded values, and finally opens one sales-history view. If no row
' matches, clienteBorrado handles the form instead. cargandoDatos is held True from the start of
' the load until after either branch finishes.
Imports ClaseCliente = Clientes.Cliente
Imports ConexionBD
Imports Utilidades
Imports PermisosEmpleado
Imports FacturacionElectronicaPV
Imports System.Data.SqlClient
Imports EnviOEmail
Imports EnvioSMS
Imports EnvioMensajeria
Imports Clientes_Ventas
Imports Avisos
Imports Agenda
Imports AsignacionTarifas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Friend Sub ClienteSeleccionado()

        ' Raised before any control is touched and lowered at the end of the method, so other
        ' members of the form can see the controls are being filled by code.
        cargandoDatos = True

        Dim cliente As String = "SELECT clientes.*, razonSocial, nombreComercial, s.numSerieLiquidaciones FROM clientes " &
                                "LEFT JOIN tiendas s On s.idTienda = IdTiendaDefecto " &
                                "WHERE idCliente = " & REG_CODIGO

        ' With store filtering on, a client whose tienda differs from idTiendaActual returns no
        ' row and so takes the clienteBorrado branch.
        If REG_TIENDA_CODIGO Then
            cliente += " AND tienda = " & idTiendaActual
        End If


        Dim dt As DataTable = miConexPV.ConsultaBD_DataTable(cliente)


        If dt.Rows.Count > 0 Then

            ' Only the first row is used. codigo is then taken from the "cliente" column, not from
            ' idCliente.
            Dim rowCliente As DataRow = miConexPV.ConsultaBD_DataTable(cliente).Rows(0)

            codigo = rowCliente("cliente")

            ' Text fields follow the same pattern: DBNull becomes "", otherwise the stored value
            ' is shown. Combos instead fall back to a named default, such as
            ' DIRECCION_NO_SELECCIONADA for zona.
            txtNombre.Text = IIf(IsDBNull(rowCliente("nombreCliente")), "", rowCliente("nombreCliente"))

            txtNomComercial.Text = IIf(IsDBNull(rowCliente("nombreComercial")), "", rowCliente("nombreComercial"))
            txtCif.Text = IIf(IsDBNull(rowCliente("nif")), "", rowCliente("nif"))
            txtTelefono.Text = IIf(IsDBNull(rowCliente("telefono")), "", rowCliente("telefono"))
            txtMovil.Text = IIf(IsDBNull(rowCliente("movil")), "", rowCliente("movil"))
            txtEmail.Text = IIf(IsDBNull(rowCliente("email")), "", rowCliente("email"))
            txtWeb.Text = IIf(IsDBNull(rowCliente("web")), "", rowCliente("web"))
            txtTelefono2.Text = IIf(IsDBNull(rowCliente("telefono2")), "", rowCliente("telefono2"))
            cbZona.SelectedValue = IIf(IsDBNull(rowCliente("zona")), DIRECCION_NO_SELECCIONADA, rowCliente("zona"))
            txtDirFact.Text = IIf(IsDBNull(rowCliente("direccion")), "", rowCliente("direccion"))

            txtPobFact.Text = IIf(IsDBNull(rowCliente("poblacion")), "", rowCliente("poblacion"))
            txtProvFact.Text = IIf(IsDBNull(rowCliente("provincia")), "", rowCliente("provincia"))
            txtCPFact.Text = IIf(IsDBNull(rowCliente("codPostal")), "", rowCliente("codPostal"))

            ' The billing country starts at the default. A numeric value is treated as a key, so
            ' "7" selects item 7. Non-numeric text such as a country name is placed in the combo's
            ' Text instead.
            cbPais_Fact.SelectedValue = ID_PAIS_ESPAÑA
            If IsDBNull(rowCliente("pais")) = False Then
                If IsNumeric(rowCliente("pais")) Then
                    cbPais_Fact.SelectedValue = rowCliente("pais")
                Else
                    cbPais_Fact.Text = rowCliente("pais")
                End If
            End If

            txtDirEnt.Text = IIf(IsDBNull(rowCliente("dirEntrega")), "", rowCliente("dirEntrega"))
            txtPobEnt.Text = IIf(IsDBNull(rowCliente("pobEntrega")), "", rowCliente("pobEntrega"))
            txtProvEnt.Text = IIf(IsDBNull(rowCliente("provEntrega")), "", rowCliente("provEntrega"))
            txtCPEnt.Text = IIf(IsDBNull(rowCliente("cpEntrega")), "", rowCliente("cpEntrega"))
            ' The delivery country accepts only numeric keys. Stored text leaves the default
            ' selected.
            cbPais_Ent.SelectedValue = ID_PAIS_ESPAÑA
            If IsDBNull(rowCliente("paisEntrega")) = False Then
                If IsNumeric(rowCliente("paisEntrega")) Then cbPais_Ent.SelectedValue = rowCliente("paisEntrega")
            End If

            txtContacto.Text = IIf(IsDBNull(rowCliente("contacto")), "", rowCliente("contacto"))

            ' Null flags load unchecked, except extranjero further down, whose null default is
            ' checked.
            chkClienteMuerto.Checked = IIf(IsDBNull(rowCliente("muerto")), CHECK_DESMARCAR, rowCliente("muerto"))
            chkNoAtender.Checked = IIf(IsDBNull(rowCliente("mal_pagador")), CHECK_DESMARCAR, rowCliente("mal_pagador"))
            chkVip.Checked = IIf(IsDBNull(rowCliente("vip")), CHECK_DESMARCAR, rowCliente("vip"))

            ' A null discount becomes "0", so the length test before the discount comparison below
            ' still passes.
            txtDescuento.Text = IIf(IsDBNull(rowCliente("descuento")), "0", rowCliente("descuento"))
            txtFechaAlta.Text = IIf(IsDBNull(rowCliente("fechaAlta")), "", rowCliente("fechaAlta"))
            cbTipoCliente.SelectedValue = IIf(IsDBNull(rowCliente("idTipoCliente")), 1, rowCliente("idTipoCliente"))
            chkDistribuidor.Checked = IIf(IsDBNull(rowCliente("distribuidor")), CHECK_DESMARCAR, rowCliente("distribuidor"))

            txtNomBanco.Text = IIf(IsDBNull(rowCliente("nomBanco")), "", rowCliente("nomBanco"))
            txtIBAN.Text = IIf(IsDBNull(rowCliente("iban")), "", rowCliente("iban"))
            txtSwift.Text = IIf(IsDBNull(rowCliente("swift")), "", rowCliente("swift"))
            txtCuenta.Text = IIf(IsDBNull(rowCliente("ccc")), "", rowCliente("ccc"))
            cbFPago.SelectedValue = IIf(IsDBNull(rowCliente("idFPago")), ID_FORMA_PAGO_EFECTIVO, rowCliente("idFPago"))
            cbVencimientos.SelectedValue = IIf(IsDBNull(rowCliente("idVencimiento")), ID_VENCIMIENTO_DIAS_FECHA_FACTURA_SIN_LIMITE, rowCliente("idVencimiento"))
            cbPortes.Text = IIf(IsDBNull(rowCliente("portes")), "", rowCliente("portes"))
            cbTransportista.SelectedValue = IIf(IsDBNull(rowCliente("idTransportista")), ID_TRANSPORTISTA_NO_ASIGNADO, rowCliente("idTransportista"))
            txtRiesgoMaximo.Text = IIf(IsDBNull(rowCliente("riesgoMaximo")), "", rowCliente("riesgoMaximo"))

            cbTarifas.SelectedValue = IIf(IsDBNull(rowCliente("idTarifa")), ID_TARIFA_TIENDA_ACTUAL, rowCliente("idTarifa"))

            cbEmpleados.SelectedValue = IIf(IsDBNull(rowCliente("idEmpleado")), ID_EMPLEADO_SIN_ASIGNAR, rowCliente("idEmpleado"))

            txtEmail2.Text = IIf(IsDBNull(rowCliente("email2")), "", rowCliente("email2"))
            txtFacebook.Text = IIf(IsDBNull(rowCliente("facebook")), "", rowCliente("facebook"))
            txtTwitter.Text = IIf(IsDBNull(rowCliente("twitter")), "", rowCliente("twitter"))
            txtWhatsapp.Text = IIf(IsDBNull(rowCliente("whatsapp")), "", rowCliente("whatsapp"))
            txtLine.Text = IIf(IsDBNull(rowCliente("line")), "", rowCliente("line"))
            txtYoutube.Text = IIf(IsDBNull(rowCliente("youtube")), "", rowCliente("youtube"))

            chkEsExtranjero.Checked = IIf(IsDBNull(rowCliente("extranjero")), CHECK_MARCAR, rowCliente("extranjero"))

            lblRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
            txtRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
            ' Branch order decides the option. Both columns null, or both ACTIVO_NO, means no
            ' surcharge. Otherwise, a null or ACTIVO_SI recargoEquivalencia selects optIRPF and
            ' shows the exento value; for example, recargo null with exento ACTIVO_NO lands here.
            ' Only after that does a null or ACTIVO_SI exento select optREquiv and show the
            ' recargoEquivalencia value. lblRecargo.Tag records which column the text box holds.
            If (IsDBNull(rowCliente("recargoEquivalencia")) AndAlso IsDBNull(rowCliente("exento"))) OrElse (Not IsDBNull(rowCliente("recargoEquivalencia")) AndAlso Not IsDBNull(rowCliente("exento")) AndAlso rowCliente("recargoEquivalencia") = ACTIVO_NO AndAlso rowCliente("exento") = ACTIVO_NO) Then
                optNingunRecargo.Checked = CHECK_MARCAR
                txtRecargo.Text = ""
                txtRecargo.Tag = ""
            ElseIf IsDBNull(rowCliente("recargoEquivalencia")) OrElse rowCliente("recargoEquivalencia") = ACTIVO_SI Then
                optIRPF.Checked = CHECK_MARCAR
                txtRecargo.Text = rowCliente("exento")
                lblRecargo.Tag = "exento"
                txtRecargo.Tag = rowCliente("exento")
            ElseIf IsDBNull(rowCliente("exento")) OrElse rowCliente("exento") = ACTIVO_SI Then
                optREquiv.Checked = CHECK_MARCAR
                txtRecargo.Text = rowCliente("recargoEquivalencia")
                lblRecargo.Tag = "recargoEquivalencia"
                txtRecargo.Tag = rowCliente("recargoEquivalencia")
            End If

            If optNingunRecargo.Checked Then
                lblRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
                txtRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
            End If

            If optREquiv.Checked Then
                lblRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
                txtRecargo.Visible = RECARGO_DE_EQUIVALENCIA_MODULO_ACTIVADO
            End If


            ' Banner checks run from weakest to strongest and each one overwrites the text, colour
            ' and timer of the last. The precedence is therefore: deceased, then do-not-serve,
            ' then authorised discount, then VIP, then the plain note setting.
            frMensaje.Visible = NOTA_CLIENTE_MOSTRAR_MENSAJE_AL_ENTRAR
            tmrNoAtender.Enabled = NOTA_CLIENTE_MOSTRAR_MENSAJE_AL_ENTRAR


            If chkVip.Checked Then
                frMensaje.Visible = CLIENTE_VIP_MOTRAR_MENSAJE_AL_ENTRAR
                tmrNoAtender.Enabled = CLIENTE_VIP_MOTRAR_MENSAJE_AL_ENTRAR
                Label43.Text = "VIP"
                frMensaje.BackColor = Color.LightGreen

            End If

            If txtDescuento.Text.Length > 0 Then
                ' The text is converted to a number for the comparison. A VIP whose discount
                ' exceeds the limit ends up showing "AUTORIZADO (40%)"-style text rather than
                ' "VIP".
                If txtDescuento.Text > DESCUENTO_MAXIMO_CLIENTE_ESTANDAR_30 Then
                    frMensaje.Visible = CLIENTE_AUTORIZADO_MOSTRAR_MENSAJE_AL_ENTRAR
                    tmrNoAtender.Enabled = CLIENTE_AUTORIZADO_MOSTRAR_MENSAJE_AL_ENTRAR
                    Label43.Text = "AUTORIZADO (" & txtDescuento.Text & "%)"
                    frMensaje.BackColor = Color.LightGreen
                End If
            End If


            If chkNoAtender.Checked Then
                frMensaje.Visible = NOTA_CLIENTE_MOSTRAR_MENSAJE_AL_ENTRAR
                tmrNoAtender.Enabled = NOTA_CLIENTE_MOSTRAR_MENSAJE_AL_ENTRAR
                Label43.Text = "NO ATENDER"
                frMensaje.BackColor = Color.Yellow
            End If


            If chkClienteMuerto.Checked Then
                frMensaje.Visible = CLIENTE_FALLECIDO_MOSTRAR_MENSAJE_AL_ENTRAR
                tmrNoAtender.Enabled = CLIENTE_FALLECIDO_MOSTRAR_MENSAJE_AL_ENTRAR
                Label43.Text = "F A L L E C I D O"
                frMensaje.BackColor = Color.Orange
            End If


            ' The highlight timer follows the animation setting whether or not a note exists.
            tmrResaltoMensaje.Enabled = NOTA_CLIENTE_ANIMACION_MENSAJE

            cmdMensaje.BackColor = Color.White
            txtMensaje.Text = ""

            If IsDBNull(rowCliente("notaCliente")) = SIN_DATOS Then
                ' The note is copied only when its text is longer than MENSAJE_VACIO. Otherwise
                ' the box stays cleared and the button stays white from the lines above.
                If rowCliente("notaCliente").ToString.Length > MENSAJE_VACIO Then
                    txtMensaje.Text = rowCliente("notaCliente").ToString
                    tmrResaltoMensaje.Enabled = NOTA_CLIENTE_ANIMACION_MENSAJE

                End If
            End If


            ' Reset first, so a distributor shown for the previous client does not carry over when
            ' this one has none.
            lblInfoDistribucion.Visible = CHECK_DESMARCAR
            lblInfoDistribucion.Tag = CHECK_DESMARCAR

            If IsDBNull(rowCliente("idDistribuidor")) = SIN_DATOS Then
                If rowCliente("idDistribuidor") > CODIGO_NULO Then
                    ' The label appears only when BuscaDistribuidor returns non-empty text. Its
                    ' Tag then keeps the distributor id.
                    Dim texto As String = BuscaDistribuidor(rowCliente("idDistribuidor"))
                    If texto.Length > MENSAJE_VACIO Then
                        lblInfoDistribucion.Text = "DISTRIBUIDO POR: " & texto
                        lblInfoDistribucion.Tag = rowCliente("idDistribuidor")
                        lblInfoDistribucion.Visible = CHECK_MARCAR
                    End If

                End If

            End If
            ' Both payment options are cleared and the terms frame hidden first. Only vencCliente
            ' equal to CHECK_MARCAR selects credit and loads the three due days, using the DIA_VTO
            ' defaults when null. No path here checks optDebito.
            optCredito.Checked = CHECK_DESMARCAR
            optDebito.Checked = CHECK_DESMARCAR
            frVencimientos.Visible = CHECK_DESMARCAR
            If rowCliente("vencCliente") = CHECK_MARCAR Then
                optCredito.Checked = CHECK_MARCAR
                txtVenc1.Text = IIf(IsDBNull(rowCliente("vto_1")), DIA_VTO_1, rowCliente("vto_1"))
                txtVenc2.Text = IIf(IsDBNull(rowCliente("vto_2")), DIA_VTO_2, rowCliente("vto_2"))
                txtVenc3.Text = IIf(IsDBNull(rowCliente("vto_3")), DIA_VTO_3, rowCliente("vto_3"))
                frVencimientos.Visible = VENCIMIENTOS_VARIABLES_ACTIVADO
            End If

            ' Invokes the collapse handler directly, as if the button had been pressed.
            cmdMenosDatos_Click(cmdMenosDatos, EventArgs.Empty)

            ' The promo client is handled first: it loads promoFam, runs the promo routine and
            ' opens delivery notes. Any other client picks its view from verVentas, and values not
            ' matched fall through to quotes.
            If clientePromoFam AndAlso REG_CODIGO = CLIENTE_SEGURO_RC Then
                chkClientesPromo.Checked = IIf(IsDBNull(rowCliente("promoFam")), CHECK_DESMARCAR, rowCliente("promoFam"))
                cmdClientesPromoFam_Click()

                cmdAlbaranes_Click(cmdAlbaranes, EventArgs.Empty)
            Else
                ' ver ventas
                If verVentas = TIENDA_LIQUIDACIONES Then
                    cmdPresupuestos_Click(cmdPresupuestos, EventArgs.Empty)
                ElseIf verVentas = tipoTienda.Online Then
                    cmdFacturas_Click(cmdFacturas, EventArgs.Empty)
                ElseIf verVentas = "Albaranes" Then
                    cmdAlbaranes_Click(cmdAlbaranes, EventArgs.Empty)
                Else
                    cmdPresupuestos_Click(cmdPresupuestos, EventArgs.Empty)
                End If

            End If

            ' Built after the combos are set, so their display text is current. Empty parts are
            ' omitted, e.g. "Name - Type - Country" or just "Name".
            lblInfoCliente.Text = txtNombre.Text & IIf(cbTipoCliente.Text.Length > MENSAJE_VACIO, " - " & cbTipoCliente.Text, "") _
                        & IIf(cbPais_Fact.Text.Length > MENSAJE_VACIO, " - " & cbPais_Fact.Text, "")


            If esGenerico Then

                chkGenerico.Checked = IIf(IsDBNull(rowCliente("generico")), CHECK_DESMARCAR, rowCliente("generico"))
                Label72.Text = "Registros y operaciones de " & lblInfoCliente.Text

                frRegistros.Visible = True
                ' The grid is shrunk to end MARGEN_GRID_VENTAS above the records frame. With
                ' frRegistros.Top 500, gridVentas.Top 100 and a margin of 10, the height becomes
                ' 390.
                gridVentas.Height = frRegistros.Top - gridVentas.Top - MARGEN_GRID_VENTAS

                MostrarClientesCMB()

            End If

        Else
            ' No matching row, either because the id is absent or because the store filter
            ' excluded it.
            clienteBorrado()
        End If

        ' Cleared after both branches, once all controls and handlers above have run.
        cargandoDatos = False


    End Sub


End Class
