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
            Dim cmd As New SqlCommand
            sql = sql & Campo(cmd, "nombre", txtNombre.Text) & ","
            sql = sql & Campo(cmd, "nom_comercial", txtNomComercial.Text) & ","
            sql = sql & Campo(cmd, "cif", txtCif.Text) & ","
            sql = sql & Campo(cmd, "telefono", txtTelefono.Text) & ","
            sql = sql & Campo(cmd, "telefono2", txtTelefono2.Text) & ","
            sql = sql & Campo(cmd, "movil", txtMovil.Text) & ","
            sql = sql & Campo(cmd, "email", txtEmail.Text) & ","
            sql = sql & Campo(cmd, "web", txtWeb.Text) & ","

            sql = sql & Campo(cmd, "direccion_fact", txtDirFact.Text) & ","
            sql = sql & Campo(cmd, "poblacion_fact", txtPobFact.Text) & ","
            sql = sql & Campo(cmd, "provincia_fact", txtProvFact.Text) & ","
            sql = sql & Campo(cmd, "cp_fact", txtCPFact.Text) & ","
            sql = sql & Campo(cmd, "id_pais_fact", cbPais_Fact.Text) & ","

            sql = sql & Campo(cmd, "direccion_ent", txtDirEnt.Text) & ","
            sql = sql & Campo(cmd, "poblacion_ent", txtPobEnt.Text) & ","
            sql = sql & Campo(cmd, "provincia_ent", txtProvEnt.Text) & ","
            sql = sql & Campo(cmd, "cp_ent", txtCPEnt.Text) & ","
            sql = sql & Campo(cmd, "id_pais_ent", cbPais_Ent.Text) & ","

            sql = sql & Campo(cmd, "tipo_cliente", IIf(cbTipoCliente.SelectedValue Is Nothing, tiClientes.Normal, cbTipoCliente.SelectedValue)) & ","

            If lblInfoDistribucion.Tag > 0 Then
                sql = sql & Campo(cmd, "id_distri_principal", lblInfoDistribucion.Tag) & ","
            Else
                sql = sql & "id_distri_principal=NULL,"
            End If
            If chkDistribuidor.Checked Then
                sql = sql & Campo(cmd, "es_distribuidor", "True") & ","
            Else
                sql = sql & Campo(cmd, "es_distribuidor", "False") & ","
            End If

            sql = sql & Campo(cmd, "zona", IIf(cbZona.SelectedValue Is Nothing, tiZonas.Normal, cbZona.SelectedValue)) & ","


            Dim dfPago As Long = datoNulo
            If IsDBNull(cbFPago.SelectedValue) = False AndAlso (cbFPago.SelectedValue Is Nothing) = False Then
                dfPago = cbFPago.SelectedValue
            End If

            sql = sql & Campo(cmd, "id_forma_pago", dfPago) & ","
            sql = sql & Campo(cmd, "banco", txtNomBanco.Text) & ","
            sql = sql & Campo(cmd, "iban", txtIBAN.Text) & ","
            sql = sql & Campo(cmd, "swift", txtSwift.Text) & ","
            sql = sql & Campo(cmd, "cuenta_bancaria", Trim(txtCuenta.Text)) & ","
            sql = sql & Campo(cmd, "id_vencimiento", IIf(cbVencimientos.SelectedValue Is Nothing, tiVencimientos.FechaFactura, cbVencimientos.SelectedValue)) & ","
            sql = sql & Campo(cmd, "portes", IIf(cbPortes.Text = "", "", cbPortes.Text)) & ","
            sql = sql & Campo(cmd, "id_transportista", IIf(cbTransportista.SelectedValue Is Nothing, tiTransportistas.Normal, cbTransportista.SelectedValue)) & ","
            sql = sql & Campo(cmd, "riesgo_concedido", IIf(txtRiesgoMaximo.Text = "", datoNulo, txtRiesgoMaximo.Text)) & ","
            sql = sql & Campo(cmd, "persona_contacto", txtContacto.Text) & ","
            sql = sql & Campo(cmd, "no_atender", CStr(chkNoAtender.Checked)) & ","
            sql = sql & Campo(cmd, "cliente_muerto", CStr(chkClienteMuerto.Checked)) & ","
            sql = sql & Campo(cmd, "cliente_vip", CStr(chkVip.Checked)) & ","


            sql = sql & Campo(cmd, "descuento", IIf(txtDescuento.Text.Length = datoNulo, CStr(datoNulo), txtDescuento.Text)) & ","

            sql = sql & Campo(cmd, "avisar_financiera", CStr(optCredito.Checked)) & ","

            sql = sql & Campo(cmd, "venc_1", IIf(txtVenc1.Text.Length = datoNulo, datoNulo, txtVenc1.Text)) & ","
            sql = sql & Campo(cmd, "venc_2", IIf(txtVenc2.Text.Length = datoNulo, datoNulo, txtVenc2.Text)) & ","
            sql = sql & Campo(cmd, "venc_3", IIf(txtVenc3.Text.Length = datoNulo, datoNulo, txtVenc3.Text)) & ","

            Dim Tarifa As Long = datoNulo
            If IsDBNull(cbTarifas.SelectedValue) = False AndAlso (cbTarifas.SelectedValue Is Nothing) = False Then
                Tarifa = cbTarifas.SelectedValue
            End If

            sql = sql & Campo(cmd, "id_tarifa", CStr(Tarifa)) & ","

            Dim IDcomercial As Long = datoNulo
            If IsDBNull(cbEmpleados.SelectedValue) = False AndAlso (cbEmpleados.SelectedValue Is Nothing) = False Then
                IDcomercial = cbEmpleados.SelectedValue
            End If

            sql = sql & Campo(cmd, "id_comercial", CStr(IDcomercial)) & ","


            sql = sql & Campo(cmd, "email2", IIf(txtEmail2.Text.Length = datoNulo, "", txtEmail2.Text)) & ","
            sql = sql & Campo(cmd, "facebook", IIf(txtFacebook.Text.Length = datoNulo, "", txtFacebook.Text)) & ","
            sql = sql & Campo(cmd, "twitter", IIf(txtTwitter.Text.Length = datoNulo, "", txtTwitter.Text)) & ","
            sql = sql & Campo(cmd, "whatsapp", IIf(txtWhatsapp.Text.Length = datoNulo, "", txtWhatsapp.Text)) & ","
            sql = sql & Campo(cmd, "line", IIf(txtLine.Text.Length = datoNulo, "", txtLine.Text)) & ","
            sql = sql & Campo(cmd, "youtube", IIf(txtYoutube.Text.Length = datoNulo, "", txtYoutube.Text)) & ","

            'Quitadoel anrticipo (porcentaje, perocentaje cta aho)
            sql = sql & Campo(cmd, "porcentaje_anticipo", c_lbVacio) & ","
            sql = sql & Campo(cmd, "porcentaje_cta_aho", c_lbVacio) & ","

            If optNingunRecargo.Checked Then
                sql = sql & Campo(cmd, "op_ningun_recargo", "True") & ","
                sql = sql & Campo(cmd, "tanto_po_recargo", CStr(datoNulo)) & ","
            ElseIf optIRPF.Checked = True Then
                sql = sql & Campo(cmd, "op_ningun_recargo", "True") & ","
                sql = sql & Campo(cmd, "tanto_po_recargo", IIf(txtRecargo.Text.Length = datoNulo, CStr(datoNulo), txtRecargo.Text)) & ","
            ElseIf optREquiv.Checked Then
                sql = sql & Campo(cmd, "tanto_po_recargo", IIf(txtRecargo.Text.Length = datoNulo, CStr(datoNulo), txtRecargo.Text)) & ","
                sql = sql & Campo(cmd, "op_ningun_recargo", "False") & ","
            End If

            sql = sql & Campo(cmd, "es_extranjero", chkEsExtranjero.Checked) & ","


            If codigo = datoNulo Then
                'Inserta nuevo registro

                codigo = NuevoIdCliente()

                sql = sql & Campo(cmd, "codigo", CStr(codigo)) & ","
                sql = sql & Campo(cmd, "fecha_creacion", Now.ToString(cteFormatoFechaMysql)) & ","

                If InsertarCampos(conservar_bd, tabla, sql, cmd) > 0 Then

                    'Insertado OK:

                    Dim info As String
                    Dim cmdInfo As New SqlCommand
                    info = Campo(cmdInfo, "fecha", Now.ToString(cteFormatoFechaMysql)) & ","
                    info = info & Campo(cmdInfo, "hora", Now.ToShortTimeString()) & ","
                    info = info & Campo(cmdInfo, "cliente", txtNombre.Text) & ","
                    info = info & Campo(cmdInfo, "codigo", reg.codigo) & ","
                    InsertarCampos(conservar_bd, tabInfSis, info, cmdInfo)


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
                If ActualizarCampos(conservar_bd, tabla, sql, c_lbVehMatricula & codigo, cmd) > 0 Then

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

    ' "columna=@columna" for a list of values as Insert_BD_Local and Update_BD_Local take it: the value
    ' goes as the parameter @columna, as the text it reads as.
    Private Shared Function Campo(ByVal cmd As SqlCommand, ByVal columna As String, ByVal valor As Object) As String
        cmd.Parameters.AddWithValue("@" & columna, CStr(valor))
        Return columna & "=@" & columna
    End Function

    ' The INSERT that Insert_BD_Local makes of the list, run with cmd's parameters.
    Private Shared Function InsertarCampos(ByVal bd As ConexionBD.ConexionBD, ByVal tabla As String, ByVal campos As String, ByVal cmd As SqlCommand) As Integer
        Dim pares As IEnumerable(Of String()) = campos.Split(","c).Where(Function(c) c.Trim() <> "").Select(Function(c) c.Split("="c))
        cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", pares.Select(Function(p) p(0).Trim())) & ") VALUES (" & String.Join(", ", pares.Select(Function(p) p(1).Trim())) & ")"
        Return bd.GrabacionBD(cmd)
    End Function

    ' The UPDATE that Update_BD_Local makes of the list and the condition, run with cmd's parameters.
    Private Shared Function ActualizarCampos(ByVal bd As ConexionBD.ConexionBD, ByVal tabla As String, ByVal campos As String, ByVal condicion As String, ByVal cmd As SqlCommand) As Integer
        cmd.CommandText = "UPDATE " & tabla & " SET " & campos.Trim().TrimEnd(","c) & " WHERE " & condicion
        Return bd.GrabacionBD(cmd)
    End Function

#End Region


End Class
