#Region "Imports"

Imports ConexionBD.ConexionBD
Imports ConexionODBC.ConexionODBC
Imports Utilidades.Utilidades
Imports Redimensionar.Redimensionar
Imports System.Data.SqlClient
Imports EnvioEmail.EnviarCorreo
Imports EnvioMensajes.EnviarMensajes
Imports PermisosEmpleado.clsControlAcceso
Imports Avisos.frmAvisos
Imports VehiculosClientesContactos_Ventas
Imports Comprobaciones
Imports ComprobacionQR


#End Region


Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

#Region "Funciones"


    Public Function guardar_datos() As Boolean

        Dim Resultado As Boolean = False

        If tipoFicha.ToLower() = "" Then

            If ComprobarDatosCliente(conservar_bd, codigo) = True Then
                GoTo cagada
            End If

        End If

        If ConfirmarGuardar() Then


            Dim sql As String = ""
            sql = sql & "nombre='" & txtNombre.Text & "',"
            sql = sql & "nom_comercial='" & txtNomComercial.Text & "',"
            sql = sql & "cif='" & txtCif.Text & "',"
            sql = sql & "telefono='" & txtTelefono.Text & "',"
            sql = sql & "telefono2='" & txtTelefono2.Text & "',"
            sql = sql & "movil='" & txtMovil.Text & "',"
            sql = sql & "email='" & txtEmail.Text & "',"
            sql = sql & "web='" & txtWeb.Text & "',"

            sql = sql & "direccion_fact='" & txtDirFact.Text & "',"
            sql = sql & "poblacion_fact='" & txtPobFact.Text & "',"
            sql = sql & "provincia_fact='" & txtProvFact.Text & "',"
            sql = sql & "cp_fact='" & txtCPFact.Text & "',"
            sql = sql & "id_pais_fact='" & cbPais_Fact.Text & "',"

            sql = sql & "direccion_ent='" & txtDirEnt.Text & "',"
            sql = sql & "poblacion_ent='" & txtPobEnt.Text & "',"
            sql = sql & "provincia_ent='" & txtProvEnt.Text & "',"
            sql = sql & "cp_ent='" & txtCPEnt.Text & "',"
            sql = sql & "id_pais_ent='" & cbPais_Ent.Text & "',"

            sql = sql & "tipo_cliente='" & IIf(cbTipoCliente.SelectedValue Is Nothing, tiClientes.Normal, cbTipoCliente.SelectedValue) & "',"

            If lblInfoDistribucion.Tag > 0 Then
                sql = sql & "id_distri_principal='" & lblInfoDistribucion.Tag & "',"
            Else
                sql = sql & "id_distri_principal=NULL,"
            End If
            If chkDistribuidor.Checked Then
                sql = sql & "es_distribuidor='True',"
            Else
                sql = sql & "es_distribuidor='False',"
            End If

            sql = sql & "zona='" & IIf(cbZona.SelectedValue Is Nothing, tiZonas.Normal, cbZona.SelectedValue) & "',"


            Dim dfPago As Long = datoNulo
            If IsDBNull(cbFPago.SelectedValue) = False AndAlso (cbFPago.SelectedValue Is Nothing) = False Then
                dfPago = cbFPago.SelectedValue
            End If

            sql = sql & "id_forma_pago='" & dfPago & "',"
            sql = sql & "banco='" & txtNomBanco.Text & "',"
            sql = sql & "iban='" & txtIBAN.Text & "',"
            sql = sql & "swift='" & txtSwift.Text & "',"
            sql = sql & "cuenta_bancaria='" & Trim(txtCuenta.Text) & "',"
            sql = sql & "id_vencimiento='" & IIf(cbVencimientos.SelectedValue Is Nothing, tiVencimientos.FechaFactura, cbVencimientos.SelectedValue) & "',"
            sql = sql & "portes='" & IIf(cbPortes.Text = "", "", cbPortes.Text) & "',"
            sql = sql & "id_transportista='" & IIf(cbTransportista.SelectedValue Is Nothing, tiTransportistas.Normal, cbTransportista.SelectedValue) & "',"
            sql = sql & "riesgo_concedido='" & IIf(txtRiesgoMaximo.Text = "", datoNulo, txtRiesgoMaximo.Text) & "',"
            sql = sql & "persona_contacto='" & txtContacto.Text & "',"
            sql = sql & "no_atender='" & CStr(chkNoAtender.Checked) & "',"
            sql = sql & "cliente_muerto='" & CStr(chkClienteMuerto.Checked) & "',"
            sql = sql & "cliente_vip='" & CStr(chkVip.Checked) & "',"


            sql = sql & "descuento='" & IIf(txtDescuento.Text.Length = datoNulo, CStr(datoNulo), txtDescuento.Text) & "',"

            sql = sql & "avisar_financiera='" & CStr(optCredito.Checked) & "',"

            sql = sql & "venc_1='" & IIf(txtVenc1.Text.Length = datoNulo, datoNulo, txtVenc1.Text) & "',"
            sql = sql & "venc_2='" & IIf(txtVenc2.Text.Length = datoNulo, datoNulo, txtVenc2.Text) & "',"
            sql = sql & "venc_3='" & IIf(txtVenc3.Text.Length = datoNulo, datoNulo, txtVenc3.Text) & "',"

            Dim Tarifa As Long = datoNulo
            If IsDBNull(cbTarifas.SelectedValue) = False AndAlso (cbTarifas.SelectedValue Is Nothing) = False Then
                Tarifa = cbTarifas.SelectedValue
            End If

            sql = sql & "id_tarifa='" & CStr(Tarifa) & "',"

            Dim IDcomercial As Long = datoNulo
            If IsDBNull(cbEmpleados.SelectedValue) = False AndAlso (cbEmpleados.SelectedValue Is Nothing) = False Then
                IDcomercial = cbEmpleados.SelectedValue
            End If

            sql = sql & "id_comercial='" & CStr(IDcomercial) & "',"


            sql = sql & "email2='" & IIf(txtEmail2.Text.Length = datoNulo, "", txtEmail2.Text) & "',"
            sql = sql & "facebook='" & IIf(txtFacebook.Text.Length = datoNulo, "", txtFacebook.Text) & "',"
            sql = sql & "twitter='" & IIf(txtTwitter.Text.Length = datoNulo, "", txtTwitter.Text) & "',"
            sql = sql & "whatsapp='" & IIf(txtWhatsapp.Text.Length = datoNulo, "", txtWhatsapp.Text) & "',"
            sql = sql & "line='" & IIf(txtLine.Text.Length = datoNulo, "", txtLine.Text) & "',"
            sql = sql & "youtube='" & IIf(txtYoutube.Text.Length = datoNulo, "", txtYoutube.Text) & "',"

            'Quitadoel anrticipo (porcentaje, perocentaje cta aho)
            sql = sql & "porcentaje_anticipo='" & c_lbVacio & "',"
            sql = sql & "porcentaje_cta_aho='" & c_lbVacio & "',"

            If optNingunRecargo.Checked Then
                sql = sql & "op_ningun_recargo='True',"
                sql = sql & "tanto_po_recargo='" & CStr(datoNulo) & "',"
            ElseIf optIRPF.Checked = True Then
                sql = sql & "op_ningun_recargo='True',"
                sql = sql & "tanto_po_recargo='" & IIf(txtRecargo.Text.Length = datoNulo, CStr(datoNulo), txtRecargo.Text) & "',"
            ElseIf optREquiv.Checked Then
                sql = sql & "tanto_po_recargo='" & IIf(txtRecargo.Text.Length = datoNulo, CStr(datoNulo), txtRecargo.Text) & "',"
                sql = sql & "op_ningun_recargo='False',"
            End If

            sql = sql & "es_extranjero='" & chkEsExtranjero.Checked & "',"


            If codigo = datoNulo Then
                'Inserta nuevo registro

                codigo = NuevoIdCliente()

                sql = sql & "codigo='" & CStr(codigo) & "',"
                sql = sql & "fecha_creacion='" & Now.ToString(cteFormatoFechaMysql) & "',"

                If conservar_bd.Insert_BD_Local(tabla, sql, "") = True Then

                    'Insertado OK:

                    Dim info As String
                    info = c_lbFecha & Now.ToString(cteFormatoFechaMysql) & "',"
                    info = info & c_lbHora & Now.ToShortTimeString() & "',"
                    info = info & c_lbCliente & txtNombre.Text & "',"
                    info = info & c_lbCodigo & reg.codigo & "',"
                    conservar_bd.Insert_BD_Local(tabInfSis, info, "")


                    Resultado = True

                    If ImprimirContratoWL Then

                        'Mostrar el contrato:
                        If MsgBox(c_prImpContrato, MsgBoxStyle.YesNo, c_prImpContratoTit) = MsgBoxResult.Yes Then

                            ImprimirContratoConfi(conservar_bd_compru, codigo)

                            Dim f_espera As New frmEspera

                            Dim resp As DialogResult = f_espera.ShowDialog

                            Dim plantilla As String = cPlantillaContrato

                            Dim readerInfo As DataTableReader = conservar_bd.ConsultaBD_DataTableReader(consSql_ConfigFirmas)

                            If readerInfo.Read = True Then

                                If readerInfo.Item(1).ToString.Length > 0 Then
                                    plantilla = c_rutaContratoTallerConfirmar
                                End If

                            End If

                            readerInfo.Close()

                            Dim frm_cli As New frmGrafico

                            frm_cli.ReportViewer1.LocalReport.ReportEmbeddedResource = plantilla

                            frm_cli.Show()

                        End If

                    End If

                End If

            Else

                'Actualiza registro existente:
                If conservar_bd.Update_BD_Local(tabla, sql, c_lbVehMatricula & codigo) = True Then

                    'Actualizado OK:

                    GuardarDatosAseguradora()
                    Resultado = True

                    'MODIFICADO. Para generar incidencia al modificar a pesar si ha marcado el checkbox "CP pendiente de confirmar".
                    'Por el cambio, #12930
                    conservar_bd.GenerarIncidencia(tabla, "", "", "", tiIncidencias.Administrativa, CLng(reg.codigo), c_lbCliente & txtNombre.Text)

                End If

            End If

            If Resultado = True AndAlso EnviarEmailDatosBancarios = True Then


                Dim e As New EnviarCorreo(conservar_bd, c_cgEmpresa)
                Dim mensaje As String
                mensaje = usuarioId & c_lbGuardaDatosBancarios & Now.ToString(cteFormatoFechaMysql)
                e.GuardarHistoricoEnvios(codigo, tbClientes, tiEnvios.Email, mensaje, CLng(reg.codigo))

            End If


            If cerrar = True Then

                Me.DialogResult = DialogResult.OK
                Close()

            End If

            'Modifica el boton de menos datos (el ojo):
            cambiar_est_btn_menos_datos(cmdMenosDatos, tiVFicheros.habilitar)

        End If

cagada:

        Return Resultado

    End Function

#End Region


End Class
