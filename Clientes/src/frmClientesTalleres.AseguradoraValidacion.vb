Partial Public Class frmClientesTalleres
    Inherits Form

    Public Sub GuardarDatosAseguradora()

        Dim strCif As String = txtCif.Text.Replace("'", "")

        If codigoAseguradoraBuscada.Length > 0 And codigoAseguradoraBuscada <> txtCif.Text.Replace("'", "") Then
            strCif = codigoAseguradoraBuscada.Replace("'", "")
        End If

        Dim sql As String = ""
        Dim codigoAseg As Long

        sql = "SELECT codigo FROM aseguradoras WHERE codigo_empresa_aseguradora = '" + strCif + "'"
        Dim reader = BD.ConsultaBD_DataTableReader(sql)

        If reader.Read Then
            codigoAseg = reader("codigo")
        End If
        reader.Close()
        'si existe o no el cliente en la tabla aseguradoras
        If (codigoAseg) > 0 Then
            'si existe actualiza los datos
            Dim sql_exist As String = ""

            sql_exist += "nombre = '" + txtNombre.Text.Replace("'", "''") + "',"
            sql_exist += "cif = '" + txtCif.Text.Replace("'", "''") + "',"
            sql_exist += "direccion = '" + txtDirFact.Text.Replace("'", "''") + "',"
            sql_exist += "localidad = '" + txtPobFact.Text.Replace("'", "''") + "',"
            sql_exist += "provincia = '" + txtProvFact.Text.Replace("'", "''") + "',"
            sql_exist += "cp = '" + txtCPFact.Text.Replace("'", "''") + "',"
            sql_exist += "pais = '" + cbPais_Fact.Text.Replace("'", "''") + "',"
            sql_exist += "telefono = '" + txtTelefono.Text.Replace("'", "''") + "',"
            sql_exist += "web = '" + txtWeb.Text.Replace("'", "''") + "',"
            sql_exist += "contacto = '" + txtContacto.Text.Replace("'", "''") + "',"
            sql_exist += "movil = '" + txtMovil.Text.Replace("'", "''") + "',"
            sql_exist += "email = '" + txtEmail.Text.Replace("'", "''") + "',"
            sql_exist += "nombre_banco = '" + txtNomBanco.Text.Replace("'", "''") + "',"
            sql_exist += "iban = '" + txtIBAN.Text.Replace("'", "''") + "',"
            sql_exist += "swift = '" + txtSwift.Text.Replace("'", "''") + "',"
            sql_exist += "cuenta = '" + txtCuenta.Text.Replace("'", "''") + "',"
            sql_exist = sql_exist & "email_2 = '" & IIf(txtEmail2.Text.Length = 0, "", txtEmail2.Text.Replace("'", "''")) & "',"
            sql_exist = sql_exist & "facebook = '" & IIf(txtFacebook.Text.Length = 0, "", txtFacebook.Text.Replace("'", "''")) & "',"
            sql_exist = sql_exist & "twitter = '" & IIf(txtTwitter.Text.Length = 0, "", txtTwitter.Text.Replace("'", "''")) & "',"
            sql_exist = sql_exist & "whatsapp = '" & IIf(txtWhatsapp.Text.Length = 0, "", txtWhatsapp.Text.Replace("'", "''")) & "',"
            sql_exist = sql_exist & "line_app = '" & IIf(txtLine.Text.Length = 0, "", txtLine.Text.Replace("'", "''")) & "',"
            sql_exist = sql_exist & "youtube = '" & IIf(txtYoutube.Text.Length = 0, "", txtYoutube.Text.Replace("'", "''")) & "',"
            Dim resultado_exist = BD.Update_BD_Local("aseguradoras", sql_exist, "codigo = " & codigoAseg)
        End If


    End Sub
    'Return true: existe el DNI/NIE
    'Return false: el dni/nie no existe
    Private Function ExisteDNI() As Boolean
        Dim existe As Boolean = False
        Dim sql As String
        sql = "SELECT 1 FROM clientes where cif = '" & txtCif.Text.Replace("'", "''") & "'"
        Dim reader = BD.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            existe = True
        End If
        reader.Close()
        Return existe
    End Function
    Private Sub CambioEstadoCRM()
        BD.Update_BD_Local("clientes", "estado_CRM = 'Sin establecer'", "codigo = " & codigo)
    End Sub
    'Devuelve el codigo siguiente al del ultimo cliente
    Private Function DevuelveUltCodigoCliente() As Long
        Dim codigo As Long = 0
        Dim sql As String = "SELECT TOP 1 codigo as ult_cod_cli from clientes order by codigo desc"
        Dim reader = BD.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            codigo = IIf(IsDBNull(reader("ult_cod_cli")), 1, reader("ult_cod_cli"))
            codigo += 1
        End If
        reader.Close()
        Return codigo
    End Function
    'retorna true si los campos obligatorios de clientes esta rellenado
    Private Function ComprobarCamposClientes() As Boolean
        Dim canGoBack As Boolean = False

        If txtNombre.Text.Length > 2 Then
            If txtTelefono.Text.Length > 8 Then
                If optCredito.Checked Then
                    If (txtVenc1.Text.Length > 0 Or txtVenc2.Text.Length > 0 Or txtVenc3.Text.Length > 0) Then
                        If Val(txtVenc1.Text) > 0 And Val(txtVenc1.Text) < 29 And (txtVenc2.Text = "" Or Not Val(txtVenc2.Text) < 1 And Val(txtVenc2.Text) < 29) And (txtVenc3.Text = "" Or Not Val(txtVenc3.Text) < 1 And Val(txtVenc3.Text) < 29) Then
                            If txtNomBanco.Text.Length > 0 Then
                                If Trim(txtCuenta.Text).Length > 0 Then
                                    canGoBack = True
                                Else
                                    Dim result As MsgBoxResult = MsgBox("Tienes que rellanar el campo cuenta bancaria", vbOKOnly + vbInformation, "Aviso")
                                    txtCuenta.Focus()
                                End If
                            Else
                                MsgBox("Tienes que rellanar el campo nombre banco", vbOKOnly + vbInformation, "Aviso")
                                txtNomBanco.Focus()
                            End If
                        Else
                            Dim result As MsgBoxResult = MsgBox("La forma de pago es crédito, rellena el campo venci1", vbOKOnly + vbInformation, "Aviso")
                            txtVenc1.Focus()
                        End If
                    Else
                        Dim result As MsgBoxResult = MsgBox("La forma de pago es crédito, rellena algún vencimiento", vbOKOnly + vbInformation, "Aviso")
                        txtVenc1.Focus()
                    End If
                Else
                    canGoBack = True
                End If
            Else
                Dim result As MsgBoxResult = MsgBox("El teléfono tiene que tener mas de 8 digitos", vbOKOnly + vbInformation, "Aviso")
                txtTelefono.Focus()
            End If
        Else
            Dim result As MsgBoxResult = MsgBox("El nombre tiene que tener mas de 2 caracteres", vbOKOnly + vbInformation, "Aviso")
            txtNombre.Focus()
        End If
        Dim camposBasicosOk As Boolean = canGoBack
        If ComprobarEsEmpresa Then
            canGoBack = False
            If txtCif.Text.Length <> 9 Then
                canGoBack = False
                MsgBox("El cif/dni tiene que tener 9 caracteres", vbOKOnly + vbInformation, "Aviso")
                txtCif.Focus()
                Return canGoBack
            Else
                If txtDirFact.Text.Length > 2 Then
                    If txtCPFact.Text.Length > 0 Then
                        canGoBack = camposBasicosOk
                    Else
                        Dim result As MsgBoxResult = MsgBox("El cp de fact. no puede estar vacio", vbOKOnly + vbInformation, "Aviso")
                        txtCPFact.Focus()
                    End If
                Else
                    MsgBox("Tienes que rellenar la direccion de fact.", vbOKOnly + vbInformation, "Aviso")
                    txtDirFact.Focus()
                End If
            End If
        End If

        If (ComprobarEsAutonomo Or ComprobarEsEmpresa) And txtCif.Text.Length > 0 And tipoCliente.ToLower = "particular" And Not chkEsExtranjero.Checked Then
            If validarDni(txtCif.Text) = False Then
                canGoBack = False
                MsgBox("El DNI/NIE no es correcto", vbOKOnly + vbInformation, "Verifica el Nif")
            End If
        End If
        Return canGoBack
    End Function
    'devuelve true/false si el CIF/DNI/NIE es valido
    'True: El CIF/DNI/NIE es valido
    'False: El CIF/DNI/NIE no teiene un formato Valido
    Public Function validarDni(dni As String) As Boolean
        Dim canGoBack As Boolean = True
        If dni.Length = 8 Then
            Return True
        End If
        If dni.Contains("X") Or dni.Contains("Y") Or dni.Contains("Z") Then
            canGoBack = True
            Return canGoBack
        End If
        Dim esValido As Boolean = ComprobacionQR.CalculosCIFDNI.ValidarCIF(dni)

        If esValido Then
            Return canGoBack
        Else
            canGoBack = False
            esValido = FacturacionElectronicaPV.FuncionesComunes.Verificar_NIF(dni)
            If esValido Then
                canGoBack = True
                Return canGoBack

            End If

            canGoBack = False
            esValido = FacturacionElectronicaPV.FuncionesComunes.Verificar_NIE(dni)
            If esValido Then
                canGoBack = True
                Return canGoBack
            Else
                canGoBack = False
                Return canGoBack
            End If

        End If

        Return canGoBack
    End Function

    Private Sub cmdDirEnt_Click(sender As Object, e As EventArgs) Handles cmdDirEnt.Click

        frDirEnt.Visible = True
        frDirFact.Visible = True

    End Sub

End Class
