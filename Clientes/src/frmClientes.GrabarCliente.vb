Imports Ventas

Imports Utilidades.Ficheros.RutinasFicheros
Imports Utilidades.Mensajes
Imports Clientes.Clase_Clientes
Imports Impresion.Imprimir
Imports ConexionBD
Imports Utilidades.Conversor

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "Funciones Publicas"
    Public Function guardar_datos() As Boolean
        Dim guardado As Boolean = False
        If ComprobarDatosObligatorios() Then
            Dim sql As String = ""
            sql &= "nombre='" & txtNombre.Text & "'"
            sql &= ", nom_comercial='" & txtNomComercial.Text & "'"
            sql &= ", cif='" & txtCif.Text & "'"
            sql &= ", telefono='" & txtTelefono.Text & "'"
            sql &= ", telefono2='" & txtTelefono2.Text & "'"
            sql &= ", movil='" & txtMovil.Text & "'"
            sql &= ", email='" & txtEmail.Text & "'"
            sql &= ", web='" & txtWeb.Text & "'"

            sql &= ", dir_fac='" & txtDirFact.Text & "'"
            sql &= ", pob_fac='" & txtPobFact.Text & "'"
            sql &= ", prov_fac='" & txtProvFact.Text & "'"
            sql &= ", cp_fac='" & txtCPFact.Text & "'"
            sql &= ", pais_fac='" & cbPais_Fact.Text & "'"

            sql &= ", dir_fis='" & txtDirEnt.Text & "'"
            sql &= ", pob_fis='" & txtPobEnt.Text & "'"
            sql &= ", prov_fis='" & txtProvEnt.Text & "'"
            sql &= ", cp_fis='" & txtCPEnt.Text & "'"
            sql &= ", pais_fis='" & cbPais_Ent.Text & "'"

            sql &= ", tipo_cliente='" & IIf(cbTipoCliente.SelectedValue Is Nothing, vNullInt, cbTipoCliente.SelectedValue) & "'"
            If lblInfoDistribucion.Tag > vFalso Then
                sql &= ", distribuidor_entidad='" & lblInfoDistribucion.Tag & "'"
            Else
                sql &= ", distribuidor_entidad=" & vNullInt & ""
            End If
            sql &= ", es_distribuidor='" & CInt(chkDistribuidor.Checked) & "'"
            sql &= ", zona='" & IIf(cbZona.SelectedValue Is Nothing, vNullInt, cbZona.SelectedValue) & "'"

            Dim codFpagoAux As Long = vNullInt
            If IsDBNull(cbFPago.SelectedValue) = False Then
                If (cbFPago.SelectedValue Is Nothing) = False Then
                    codFpagoAux = cbFPago.SelectedValue
                End If
            End If
            sql &= ", cod_fpago='" & codFpagoAux & "'"

            sql &= ", nombre_banco='" & txtNomBanco.Text & "'"
            sql &= ", iban='" & txtIBAN.Text & "'"
            sql &= ", swift='" & txtSwift.Text & "'"
            sql &= ", cta_contable='" & Trim(txtCuenta.Text) & "'"

            sql &= ", f_vencimientos='" & IIf(cbVencimientos.SelectedValue Is Nothing, vNullInt, cbVencimientos.SelectedValue) & "'"
            sql &= ", portes='" & IIf(cbPortes.Text = vCadenaVacia, vCadenaVacia, cbPortes.Text) & "'"
            sql &= ", transportista='" & IIf(cbTransportista.SelectedValue Is Nothing, vNullInt, cbTransportista.SelectedValue) & "'"
            sql &= ", riesgo_max='" & IIf(txtRiesgoMaximo.Text = vCadenaVacia, 0, txtRiesgoMaximo.Text) & "'"
            sql &= ", contacto='" & txtContacto.Text & "'"
            sql &= ", no_atender='" & chkNoAtender.Checked & "'"
            sql &= ", cliente_muerto='" & chkClienteMuerto.Checked & "'"
            sql &= ", vip='" & chkVip.Checked & "'"

            sql &= ", descuento='" & IIf(txtDescuento.Text.Length = 0, vCeroDecimal, txtDescuento.Text) & "'"
            sql &= ", pago_credito='" & optCredito.Checked & "'"

            sql &= ", venc_1='" & IIf(txtVenc1.Text.Length = vNullInt, vNullInt0, txtVenc1.Text) & "'"
            sql &= ", venc_2='" & IIf(txtVenc2.Text.Length = vNullInt, vNullInt0, txtVenc2.Text) & "'"
            sql &= ", venc_3='" & IIf(txtVenc3.Text.Length = vNullInt, vNullInt0, txtVenc3.Text) & "'"

            Dim codTarifaAux As Long = vNullInt
            If IsDBNull(cbTarifas.SelectedValue) = False Then
                If (cbTarifas.SelectedValue Is Nothing) = False Then
                    codTarifaAux = cbTarifas.SelectedValue
                End If
            End If
            sql &= ", tarifa_distri='" & codTarifaAux & "'"

            Dim codEmpleadoAux As Long = vNullInt
            If IsDBNull(cbEmpleados.SelectedValue) = False Then
                If (cbEmpleados.SelectedValue Is Nothing) = False Then
                    codEmpleadoAux = cbEmpleados.SelectedValue
                End If
            End If
            sql &= ", empleado_visita='" & codEmpleadoAux & "'"

            sql &= ", email2='" & IIf(txtEmail2.Text.Length = vNullInt, vCadenaVacia, txtEmail2.Text) & "'"
            sql &= ", facebook='" & IIf(txtFacebook.Text.Length = vNullInt, vCadenaVacia, txtFacebook.Text) & "'"
            sql &= ", twitter='" & IIf(txtTwitter.Text.Length = vNullInt, vCadenaVacia, txtTwitter.Text) & "'"
            sql &= ", whatsapp='" & IIf(txtWhatsapp.Text.Length = vNullInt, vCadenaVacia, txtWhatsapp.Text) & "'"
            sql &= ", line='" & IIf(txtLine.Text.Length = vNullInt, vCadenaVacia, txtLine.Text) & "'"
            sql &= ", youtube='" & IIf(txtYoutube.Text.Length = vNullInt, vCadenaVacia, txtYoutube.Text) & "'"

            sql &= ", ning_recargo='" & IIf(optNingunRecargo.Checked, vCierto, vFalso) & "'"
            sql &= ", irpf='" & IIf(optIRPF.Checked, vCierto, vFalso) & "'"
            '' Recargos
            If optNingunRecargo.Checked Then
                sql &= ", recargo='" & vCeroDecimal & "'"
                sql &= ", r_equiv='" & vFalso & "'"
            ElseIf optIRPF.Checked Then
                sql &= ", recargo='" & IIf(txtRecargo.Text.Length = 0, vCeroDecimal, txtRecargo.Text) & "'"
                sql &= ", r_equiv='" & vFalso & "'"
            ElseIf optREquiv.Checked Then
                sql &= ", recargo='" & IIf(txtRecargo.Text.Length = 0, vCeroDecimal, txtRecargo.Text) & "'"
                sql &= ", r_equiv='" & vCierto & "'"
            End If

            If TieneHonorarios Then
                sql &= ", honorarios='" & IIf(chkGenerico.Checked, vFalso, vVerdadero) & "'"
            End If
            sql &= ", es_extranjero='" & chkEsExtranjero.Checked & "'"

            If codigo = vNullInt Then
                ' The new code is kept only once the insert has not thrown, so a save after a failed
                ' insert inserts the customer again instead of updating a row that does not exist.
                Dim codigoNuevo As Long = ProximoCod()
                sql &= ", codigo='" & codigoNuevo & "'"
                sql &= ", fecha_alta= '" & Date.Now.ToString(formatoFechaAnyoMesDiaMinusculas) & "'"

                Dim filasInsertadas As Integer = conect.Insert_BD_Local(ConstantesVentas.tablas.clientes, sql, "")
                codigo = codigoNuevo
                If filasInsertadas = vCeroEntero Then
                    Dim sql_incidencia As String = "fecha_alta='" & Date.Now.ToString(formatoFechaAnyoMesDiaMinusculas) & "'"
                    sql_incidencia &= ", hora='" & Date.Now.ToShortTimeString & "'"
                    sql_incidencia &= ", descripcion='" & txtNombre.Text & "'"
                    sql_incidencia &= ", empleado='" & usuario.codigo & "'"

                    Dim resultadoIncidencia As Integer = conect.Insert_BD_Local("incidencias", sql_incidencia, "")

                    guardado = Imprimir.vCierto

                    If mostrarMensajesConfirmacion Then

                        Dim r = MsgBox(Prompt:=cadenaImprimirNuevoCliente, Buttons:=vbYesNoCancel + vbDefaultButton2, Title:=tituloPreguntas)

                        If r = vbYes Then

                            ImprimirContratoConfi(uBonificaciones_Cliente, codigo)

                            Dim formEspera As New frmEspera
                            Dim resultado As DialogResult = formEspera.ShowDialog()

                            Dim RDL As String = vCadena
                            Dim lector2 As System.Data.DataTableReader = conect.ConsultaBD_DataTableReader(ConstantesVentas.consultas.getImpresora_y_plantilla(ConstantesVentas.tablas.documentos, ConstantesVentas.documentos.contrato_de_venta, codigoTienda))

                            If lector2.Read = vCierto Then
                                If lector2(ConstantesVentas.columnas.plantilla_reporting).ToString.Length > vNullInt Then
                                    RDL = lector2(ConstantesVentas.columnas.plantilla_reporting).ToString
                                End If
                            End If
                            lector2.Close()
                            Dim frmNuevo As New frmGrafico
                            frmNuevo.ReportViewer1.LocalReport.ReportEmbeddedResource = RDL
                            frmNuevo.Show()
                        End If
                    End If
                End If
            Else
                If conect.Update_BD_Local(ConstantesVentas.tablas.clientes, sql, ConstantesVentas.clientes.codigo & cIgual & codigo) = vCeroEntero Then
                    guardado = True
                    conect.GenerarIncidencia(ConstantesVentas.tablas.clientes, vCadenaVacia, vCadenaVacia, vCadenaVacia, ConstantesIncidencia.tipos.MODIFICACION, usuario.codigo, Clientes_Ventas.descripcion.MODIFICACION & cEspacioBlanco & txtNombre.Text)
                End If
            End If

            If SMS_Enabled Then
                Dim MandarMensaje As New EnvioEmail.EnviarCorreo(conect, configuracionCorreo)
                Dim txt As String = textoEnvio & vb13 & firmaEnvio
                MandarMensaje.GuardarHistoricoEnvios(codigo, Clientes_Ventas.nombre_tabla, ConstantesVentas.columnas.tlfo_movil, txt, usuario.codigo)
            End If

            If cerrar_extendido Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            MenosDatos(cmdMenosDatos, vCierto)
        End If
        Return guardado
    End Function
#End Region
End Class
