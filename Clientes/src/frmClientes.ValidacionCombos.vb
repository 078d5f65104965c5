Imports ConexionBD
Imports System.Net.Mail
Imports PanelTactil
Imports Utilidades
Imports System.Data.SqlClient
Imports ServicioCorreos
Imports PermisosEmpleado
Imports FacturacionElectronicaPV.FuncionesComunes
Imports VisorRegistros
Imports VisorAzure
Imports ImpresionVentas
Imports Clientes_Ventas.Metodos_Generales
Imports System.Xml.Serialization

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Color
Imports System.Math
Imports Microsoft.Reporting.WinForms.ReportViewer
Imports System.Threading
Imports ContactBusiness.Varios

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Dim conn As ConexionBD.ConexionBD

    Dim botonMenuPulsado As Button
    Dim nombrePais As String

    Private Function comprobarSiExistenDatos() As Boolean
        'comprobamos que ya no hayan sido introducidos estos datos de oro. Si existen. Mensaje el probable duplicado y la anulación de la grabación
        Dim respuesta As Boolean = False

        ' The duplicate check runs only when both name and phone are filled. Otherwise it returns
        ' False without querying. A match needs name, phone and CIF to be equal at once, so an
        ' empty CIF only matches rows whose cif is also empty.
        If txtNombre.Text <> "" And txtTelefono.Text <> "" Then

            ' Single quotes are doubled so that a name such as O'Brien stays inside the SQL
            ' literal.
            Dim consulta As String = "SELECT idCliente " +
                "FROM clientes " +
                "WHERE nombreComercial='" & txtNombre.Text.Replace("'", "''") &
                "' And telefono='" & txtTelefono.Text.Replace("'", "''") &
                "' And cif='" & txtCif.Text.Replace("'", "''") &
                "'"

            Dim resultado As DataTableReader = conn.ConsultaBD_DataTableReader(consulta)
            ' Only existence matters, so just the first row is read before the reader is closed.
            If resultado.Read = True Then
                respuesta = True
            End If
            resultado.Close()
        End If

        Return respuesta
    End Function

    '_______________________________________
    ' Actualizar
    '-------------------------------------
    Private Sub actualizarCliente()
        Dim resultado As Integer
        'cualquier modificación del cliente obligará al cambio de fecha
        resultado = conn.Update_BD_Local("Clientes", "fechaModifica", "idCliente=" & codigo)

    End Sub

    'Funcion para buscar las condiciones del cliente
    '________________________________________________________
    Private Function buscarCondiciones() As Long

        ' With no rows this returns 0. Otherwise it takes the highest idCondiciones plus one,
        ' with NULL read as 0: a highest stored 7 gives 8, and only NULLs give 1.
        Dim idCondiciones As Long = 0

        Dim Consulta As String = "SELECT TOP 1 idCondiciones FROM Clientes ORDER BY idCondiciones DESC"
        Dim resultado As DataTableReader = conn.ConsultaBD_DataTableReader(Consulta)
        If resultado.Read Then
            idCondiciones = IIf(IsDBNull(resultado("idCondiciones")) = True, 0, resultado("idCondiciones"))
            idCondiciones += 1
        End If
        resultado.Close()

        Return idCondiciones

    End Function

    ''' <summary>
    ''' Each check shows one message and focuses the first failing field. Non-credit customers pass
    ''' once name and phone are present. Credit customers also need a due day, a bank name and an
    ''' account.
    ''' </summary>
    Private Function validarFormulario() As Boolean
        Dim resultado As Boolean = False

        If txtNombre.Text.Length > 0 Then
            If txtTelefono.Text.Length > 0 Then
                If optCredito.Checked = True Then
                    If txtVenc1.Text.Length > 0 Or txtVenc2.Text.Length > 0 Or txtVenc3.Text.Length > 0 Then

                        ' Val reads leading digits, so "15a" counts as 15 and text with no digits
                        ' counts as 0. The first due day must be 1 to 30, which rejects "0" and
                        ' "31". An empty second or third day always passes; a filled one must be 0
                        ' (how an empty one is saved) to 30.
                        If Val(txtVenc1.Text) > 0 And Val(txtVenc1.Text) < 31 And (txtVenc2.Text <> "" = False Or (Val(txtVenc2.Text) >= 0 And Val(txtVenc2.Text) < 31)) And (txtVenc3.Text <> "" = False Or (Val(txtVenc3.Text) >= 0 And Val(txtVenc3.Text) < 31)) Then

                            If txtNomBanco.Text.Length > 0 Then
                                ' Trimmed so an account made only of spaces counts as empty.
                                If Trim(txtCuenta.Text).Length > 0 Then
                                    resultado = True
                                Else
                                    MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
                                    txtCuenta.Focus()
                                End If
                            Else
                                MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
                                txtNomBanco.Focus()
                            End If
                        Else
                            MsgBox("El campo Vencimientos no contiene valores correctos.", vbCritical, "Revisar datos")
                            txtVenc1.Focus()
                        End If
                    Else
                        Dim confirmación As MsgBoxResult
                        confirmación = MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
                        txtVenc1.Focus()
                    End If
                Else
                    resultado = True
                End If
            Else
                MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
                txtTelefono.Focus()
            End If
        Else
            MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
            txtNombre.Focus()
        End If

        ' This runs after the checks above, so it can turn a passing form into False. It can also
        ' add a second message to one already shown. nombrePais must be set before calling,
        ' because ToLower is called on it. The country match ignores case.
        If (aplicaIVA Or aplicaRecargoEquivalencia) And txtCif.Text.Length > 0 And nombrePais.ToLower = "españa" And chkEsExtranjero.Checked = False Then
            If validarDni(txtCif.Text) = False Then
                resultado = False
                Dim confirmación As MsgBoxResult
                confirmación = MsgBox("El cliente tiene campos vacíos.", vbCritical, "Revisar datos")
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Función que valida un DNI
    ''' </summary>
    ''' <param name="dni">string con el dni que hay que verificar.</param>
    ''' <returns>Un valor True en caso de que el nif sea válido, y un valor False en caso de que el nif no sea válido</returns>
    Public Function validarDni(ByVal dni As String) As Boolean
        Dim resultado As Boolean = True
        'Validamos si el cliente es español
        If dni.Length <> 9 Then
            Return False
        Else
            If dni.Contains("X") = True Or dni.Contains("Y") = True Or dni.Contains("Z") = True Then
                resultado = True
                Return resultado
            Else
                'Validamos si es CIF Desarrollado en la DLL de ComprobacionQR.CalculosCIFDNI
                Dim es_CIF As Boolean = ComprobacionQR.CalculosCIFDNI.ValidarCIF(dni)

                If es_CIF = True Then
                    Return resultado
                Else
                    'Validamos que sea Nif o Nie dado que es menos de 9 digitos y no es empresa
                    resultado = False

                    Dim es_nif As Boolean = Verificar_NIF(dni)

                    If es_nif = True Then
                        resultado = True
                        Return resultado
                    Else
                        resultado = False
                        Dim esNIE As Boolean = Verificar_NIE(dni)
                        If esNIE = True Then
                            resultado = True
                            Return resultado
                        Else
                            resultado = False
                            Return resultado

                        End If
                    End If
                End If
            End If

        End If
    End Function


    'click en el botón de mostrar la dirección de entrega
    Private Sub cmdDirEnt_Click(sender As Object, e As EventArgs) Handles cmdDirEnt.Click
        ' The delivery and billing panels are shown one at a time.
        frDirEnt.Visible = True
        frDirFact.Visible = False
    End Sub

    'click en el botón de mostrar la dirección de facturación
    Private Sub cmdDirFact_Click(sender As Object, e As EventArgs) Handles cmdDirFact.Click
        frDirEnt.Visible = False
        frDirFact.Visible = True

    End Sub

    Private Sub cargarCombos()
        cargarCombo_FPago()
        cargarCombo_Vencimientos()
        cargarCombo_Transportistas()
        cargarCombo_Tarifas()
        cargarCombo_Empleados()
        cargarCombo_Vats_Paises()
        cargarCombo_TipoIVA()
        cargarCombo_Idiomas()
    End Sub

    Private Sub cargarCombo_FPago()
        'comprobamos si el id que buscamos podría ser de una tienda remota
        Dim consulta As String = "SELECT idFPago, descripcion FROM fpago"

        ' When conn.idCliente is 0 or less, every row is listed. The tienda filter is added only
        ' together with idCliente.
        If conn.idCliente > 0 Then
            consulta += " Where idCliente = " & CStr(conn.idCliente)
            If conn.tienda > 0 Then
                consulta += " And tienda =" & CStr(conn.tienda)
            End If
        End If

        cbFPago.DataSource = conn.ConsultaBD_DataTable(consulta)
        cbFPago.ValueMember = "idFPago"
        cbFPago.DisplayMember = "descripcion"
    End Sub

    Private Sub cargarCombo_Tarifas()
        'señadimos una nueva fila con el valor 0. Esa fila se usará en el caso de ventas de empresa
        Dim consulta As String = "SELECT idTarifa, nombre " &
                        "FROM gnstarifas  Where eliminado = 0 And fechaDesde <= '" & Format(Date.Now, FORMATO_FECHA_HORA_BD) & "'" &
                        " And (fechaHasta is null Or fechaHasta >='" & Format(Date.Now, FORMATO_FECHA_HORA_BD) & "')"

        If conn.idCliente > 0 Then
            consulta += " And idCliente = " & CStr(conn.idCliente)
            If conn.tienda > 0 Then
                consulta += " And tienda =" & CStr(conn.tienda)
            End If
        End If

        Dim dt As DataTable = conn.ConsultaBD_DataTable(consulta)
        'Creamos nueva fila
        Dim dr As DataRow = dt.NewRow
        ' The 0 row is added after the query so no filter can drop it. Index 0 makes it the first
        ' item. Its column names must match the query's.
        dr("idTarifa") = 0
        dr("nombre") = "Sin Tarifa"
        dt.Rows.InsertAt(dr, 0)

        cbTarifas.DataSource = dt
        cbTarifas.ValueMember = "idTarifa"
        cbTarifas.DisplayMember = "nombre"

    End Sub

    Private Sub cargarCombo_Empleados()
        Dim consulta As String = "SELECT idEmpleado, nombre FROM empleados"

        If conn.idCliente > 0 Then
            consulta += " Where idCliente = " & CStr(conn.idCliente)
            If conn.tienda > 0 Then
                consulta += " And tienda =" & CStr(conn.tienda)
            End If
        End If
        Dim dt As DataTable = conn.ConsultaBD_DataTable(consulta)
        Dim dr As DataRow = dt.NewRow
        ' Same idea as the tariff list: 0 means no sales rep and sits first.
        dr("idEmpleado") = 0
        dr("nombre") = "Sin comercial"
        dt.Rows.InsertAt(dr, 0)

        cbEmpleados.DataSource = dt
        cbEmpleados.ValueMember = "idEmpleado"
        cbEmpleados.DisplayMember = "nombre"
    End Sub


    Private Sub cargarCombo_Vencimientos()
        Dim consulta As String = "SELECT idVencimientos, descripcion FROM vencimientos"

        If conn.idCliente > 0 Then
            consulta += " Where idCliente = " & CStr(conn.idCliente)
            If conn.tienda > 0 Then
                consulta += " And tienda =" & CStr(conn.tienda)
            End If
        End If

        cbVencimientos.DataSource = conn.ConsultaBD_DataTable(consulta)
        cbVencimientos.ValueMember = "idVencimientos"
        cbVencimientos.DisplayMember = "descripcion"
    End Sub

    Private Sub cargarCombo_Transportistas()
        Dim consulta As String = "SELECT idTransportista, nombre FROM Transportistas"
        If conn.idCliente > 0 Then
            consulta += " Where idCliente = " & CStr(conn.idCliente)
            If conn.tienda > 0 Then
                consulta += " And tienda =" & CStr(conn.tienda)
            End If
        End If

        cbTransportista.DataSource = conn.ConsultaBD_DataTable(consulta)
        cbTransportista.ValueMember = "idTransportista"
        cbTransportista.DisplayMember = "nombre"
    End Sub


    ''' <summary>
    ''' One handler serves both discount and surcharge. The returned character replaces the typed
    ''' one, which limits input to a number with two decimals.
    ''' </summary>
    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress, txtRecargo.KeyPress
        Dim comprob As New Comprobaciones.Comprobaciones

        e.KeyChar = comprob.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

    Private Sub MenuIconsClickHandler(ByVal sender As System.Object, e As System.EventArgs)

        ' Letters are cleared before the new button is stored, so the timer highlights only the
        ' pressed one. The panel is made visible before its statistics are loaded.
        limpiarLetrasBotonesMenuIcono()
        botonMenuPulsado = sender
        tmrResaltoBoton.Enabled = True
        frEstadisticas.Visible = True
        cargarEstadisticas()

    End Sub
End Class
