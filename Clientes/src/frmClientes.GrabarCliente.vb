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
            Dim cmd As New SqlClient.SqlCommand
            sql &= Campo(cmd, "nombre", txtNombre.Text)
            sql &= ", " & Campo(cmd, "nom_comercial", txtNomComercial.Text)
            sql &= ", " & Campo(cmd, "cif", txtCif.Text)
            sql &= ", " & Campo(cmd, "telefono", txtTelefono.Text)
            sql &= ", " & Campo(cmd, "telefono2", txtTelefono2.Text)
            sql &= ", " & Campo(cmd, "movil", txtMovil.Text)
            sql &= ", " & Campo(cmd, "email", txtEmail.Text)
            sql &= ", " & Campo(cmd, "web", txtWeb.Text)

            sql &= ", " & Campo(cmd, "dir_fac", txtDirFact.Text)
            sql &= ", " & Campo(cmd, "pob_fac", txtPobFact.Text)
            sql &= ", " & Campo(cmd, "prov_fac", txtProvFact.Text)
            sql &= ", " & Campo(cmd, "cp_fac", txtCPFact.Text)
            sql &= ", " & Campo(cmd, "pais_fac", cbPais_Fact.Text)

            sql &= ", " & Campo(cmd, "dir_fis", txtDirEnt.Text)
            sql &= ", " & Campo(cmd, "pob_fis", txtPobEnt.Text)
            sql &= ", " & Campo(cmd, "prov_fis", txtProvEnt.Text)
            sql &= ", " & Campo(cmd, "cp_fis", txtCPEnt.Text)
            sql &= ", " & Campo(cmd, "pais_fis", cbPais_Ent.Text)

            sql &= ", " & Campo(cmd, "tipo_cliente", IIf(cbTipoCliente.SelectedValue Is Nothing, vNullInt, cbTipoCliente.SelectedValue))
            If lblInfoDistribucion.Tag > vFalso Then
                sql &= ", " & Campo(cmd, "distribuidor_entidad", lblInfoDistribucion.Tag)
            Else
                sql &= ", " & Campo(cmd, "distribuidor_entidad", vNullInt)
            End If
            sql &= ", " & Campo(cmd, "es_distribuidor", CInt(chkDistribuidor.Checked))
            sql &= ", " & Campo(cmd, "zona", IIf(cbZona.SelectedValue Is Nothing, vNullInt, cbZona.SelectedValue))

            Dim codFpagoAux As Long = vNullInt
            If IsDBNull(cbFPago.SelectedValue) = False Then
                If (cbFPago.SelectedValue Is Nothing) = False Then
                    codFpagoAux = cbFPago.SelectedValue
                End If
            End If
            sql &= ", " & Campo(cmd, "cod_fpago", codFpagoAux)

            sql &= ", " & Campo(cmd, "nombre_banco", txtNomBanco.Text)
            sql &= ", " & Campo(cmd, "iban", txtIBAN.Text)
            sql &= ", " & Campo(cmd, "swift", txtSwift.Text)
            sql &= ", " & Campo(cmd, "cta_contable", Trim(txtCuenta.Text))

            sql &= ", " & Campo(cmd, "f_vencimientos", IIf(cbVencimientos.SelectedValue Is Nothing, vNullInt, cbVencimientos.SelectedValue))
            sql &= ", " & Campo(cmd, "portes", IIf(cbPortes.Text = vCadenaVacia, vCadenaVacia, cbPortes.Text))
            sql &= ", " & Campo(cmd, "transportista", IIf(cbTransportista.SelectedValue Is Nothing, vNullInt, cbTransportista.SelectedValue))
            sql &= ", " & Campo(cmd, "riesgo_max", IIf(txtRiesgoMaximo.Text = vCadenaVacia, 0, txtRiesgoMaximo.Text))
            sql &= ", " & Campo(cmd, "contacto", txtContacto.Text)
            sql &= ", " & Campo(cmd, "no_atender", chkNoAtender.Checked)
            sql &= ", " & Campo(cmd, "cliente_muerto", chkClienteMuerto.Checked)
            sql &= ", " & Campo(cmd, "vip", chkVip.Checked)

            sql &= ", " & Campo(cmd, "descuento", IIf(txtDescuento.Text.Length = 0, vCeroDecimal, txtDescuento.Text))
            sql &= ", " & Campo(cmd, "pago_credito", optCredito.Checked)

            sql &= ", " & Campo(cmd, "venc_1", IIf(txtVenc1.Text.Length = vNullInt, vNullInt0, txtVenc1.Text))
            sql &= ", " & Campo(cmd, "venc_2", IIf(txtVenc2.Text.Length = vNullInt, vNullInt0, txtVenc2.Text))
            sql &= ", " & Campo(cmd, "venc_3", IIf(txtVenc3.Text.Length = vNullInt, vNullInt0, txtVenc3.Text))

            Dim codTarifaAux As Long = vNullInt
            If IsDBNull(cbTarifas.SelectedValue) = False Then
                If (cbTarifas.SelectedValue Is Nothing) = False Then
                    codTarifaAux = cbTarifas.SelectedValue
                End If
            End If
            sql &= ", " & Campo(cmd, "tarifa_distri", codTarifaAux)

            Dim codEmpleadoAux As Long = vNullInt
            If IsDBNull(cbEmpleados.SelectedValue) = False Then
                If (cbEmpleados.SelectedValue Is Nothing) = False Then
                    codEmpleadoAux = cbEmpleados.SelectedValue
                End If
            End If
            sql &= ", " & Campo(cmd, "empleado_visita", codEmpleadoAux)

            sql &= ", " & Campo(cmd, "email2", IIf(txtEmail2.Text.Length = vNullInt, vCadenaVacia, txtEmail2.Text))
            sql &= ", " & Campo(cmd, "facebook", IIf(txtFacebook.Text.Length = vNullInt, vCadenaVacia, txtFacebook.Text))
            sql &= ", " & Campo(cmd, "twitter", IIf(txtTwitter.Text.Length = vNullInt, vCadenaVacia, txtTwitter.Text))
            sql &= ", " & Campo(cmd, "whatsapp", IIf(txtWhatsapp.Text.Length = vNullInt, vCadenaVacia, txtWhatsapp.Text))
            sql &= ", " & Campo(cmd, "line", IIf(txtLine.Text.Length = vNullInt, vCadenaVacia, txtLine.Text))
            sql &= ", " & Campo(cmd, "youtube", IIf(txtYoutube.Text.Length = vNullInt, vCadenaVacia, txtYoutube.Text))

            sql &= ", " & Campo(cmd, "ning_recargo", IIf(optNingunRecargo.Checked, vCierto, vFalso))
            sql &= ", " & Campo(cmd, "irpf", IIf(optIRPF.Checked, vCierto, vFalso))
            '' Recargos
            If optNingunRecargo.Checked Then
                sql &= ", " & Campo(cmd, "recargo", vCeroDecimal)
                sql &= ", " & Campo(cmd, "r_equiv", vFalso)
            ElseIf optIRPF.Checked Then
                sql &= ", " & Campo(cmd, "recargo", IIf(txtRecargo.Text.Length = 0, vCeroDecimal, txtRecargo.Text))
                sql &= ", " & Campo(cmd, "r_equiv", vFalso)
            ElseIf optREquiv.Checked Then
                sql &= ", " & Campo(cmd, "recargo", IIf(txtRecargo.Text.Length = 0, vCeroDecimal, txtRecargo.Text))
                sql &= ", " & Campo(cmd, "r_equiv", vCierto)
            End If

            If TieneHonorarios Then
                sql &= ", " & Campo(cmd, "honorarios", IIf(chkGenerico.Checked, vFalso, vVerdadero))
            End If
            sql &= ", " & Campo(cmd, "es_extranjero", chkEsExtranjero.Checked)

            If codigo = vNullInt Then
                ' The new code is kept only once the insert has not thrown, so a save after a failed
                ' insert inserts the customer again instead of updating a row that does not exist.
                Dim codigoNuevo As Long = ProximoCod()
                sql &= ", " & Campo(cmd, "codigo", codigoNuevo)
                sql &= ", " & Campo(cmd, "fecha_alta", Date.Now.ToString(formatoFechaAnyoMesDiaMinusculas))

                Dim filasInsertadas As Integer = InsertarCampos(conect, ConstantesVentas.tablas.clientes, sql, cmd)
                codigo = codigoNuevo
                If filasInsertadas > vCeroEntero Then
                    Dim cmdIncidencia As New SqlClient.SqlCommand
                    Dim sql_incidencia As String = Campo(cmdIncidencia, "fecha_alta", Date.Now.ToString(formatoFechaAnyoMesDiaMinusculas))
                    sql_incidencia &= ", " & Campo(cmdIncidencia, "hora", Date.Now.ToShortTimeString)
                    sql_incidencia &= ", " & Campo(cmdIncidencia, "descripcion", txtNombre.Text)
                    sql_incidencia &= ", " & Campo(cmdIncidencia, "empleado", usuario.codigo)

                    Dim resultadoIncidencia As Integer = InsertarCampos(conect, "incidencias", sql_incidencia, cmdIncidencia)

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
                If ActualizarCampos(conect, ConstantesVentas.tablas.clientes, sql, ConstantesVentas.clientes.codigo & cIgual & codigo, cmd) > vCeroEntero Then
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

    ' "columna=@columna" for a list of values as Insert_BD_Local and Update_BD_Local take it: the value
    ' goes as the parameter @columna, as the text it reads as.
    Private Shared Function Campo(ByVal cmd As SqlClient.SqlCommand, ByVal columna As String, ByVal valor As Object) As String
        cmd.Parameters.AddWithValue("@" & columna, CStr(valor))
        Return columna & "=@" & columna
    End Function

    ' The INSERT that Insert_BD_Local makes of the list, run with cmd's parameters.
    Private Shared Function InsertarCampos(ByVal bd As ConexionBD.ConexionBD, ByVal tabla As String, ByVal campos As String, ByVal cmd As SqlClient.SqlCommand) As Integer
        Dim pares As IEnumerable(Of String()) = campos.Split(","c).Where(Function(c) c.Trim() <> "").Select(Function(c) c.Split("="c))
        cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", pares.Select(Function(p) p(0).Trim())) & ") VALUES (" & String.Join(", ", pares.Select(Function(p) p(1).Trim())) & ")"
        Return bd.GrabacionBD(cmd)
    End Function

    ' The UPDATE that Update_BD_Local makes of the list and the condition, run with cmd's parameters.
    Private Shared Function ActualizarCampos(ByVal bd As ConexionBD.ConexionBD, ByVal tabla As String, ByVal campos As String, ByVal condicion As String, ByVal cmd As SqlClient.SqlCommand) As Integer
        cmd.CommandText = "UPDATE " & tabla & " SET " & campos.Trim().TrimEnd(","c) & " WHERE " & condicion
        Return bd.GrabacionBD(cmd)
    End Function
#End Region
End Class
