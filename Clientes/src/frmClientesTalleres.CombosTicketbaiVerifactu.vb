' Loads the lookup combo boxes of the client form and checks whether a client, or the certificate
' setup, has what Verifactu or TicketBAI invoicing needs. Each combo loader builds a SELECT,
' narrows it to bd.idCliente and then bd.tienda when those are positive, and binds the resulting
' DataTable. The completeness checks read client data through FacturacionElectronicaPV helpers
' and, when data is missing, open a modal notice form.
Imports System.Data.SqlClient
Imports ConexionBD.ConexionBD
Imports PanelTactil.PanelTactil
Imports Comprobaciones
Imports FacturacionElectronicaPV.FuncionesComunes
Imports FacturacionElectronicaPV

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared with "Factura" in DatosIncompletosVerifactu; any other value, including Nothing,
    ''' skips the certificate check.
    ''' </summary>
    Dim tipoDocumento As String

    ''' <summary>
    ''' Set by PanelControl to the button that raised the event.
    ''' </summary>
    Dim btnOnline As Button

#Region "Controladores para Formularios"

    ''' <summary>
    ''' Reads both checkboxes whichever one raised the event, so both address frames are refreshed
    ''' together.
    ''' </summary>
    Private Sub chkDirEnv_CheckedChanged(sender As Object, e As EventArgs)
        frDirEnt.Visible = chkDirEnv.Checked
        frDirFact.Visible = chkDirFact.Checked
    End Sub
    ''' <summary>
    ''' Each loader runs its own query and binds its own combo, so none depends on another having
    ''' run first.
    ''' </summary>
    Private Sub cargar_combos()
        Carga_combo_FPago()
        carga_combo_Vencimientos()
        carga_combo_Transportista()
        carga_combo_Tarifas()
        carga_combo_Empleado()
        carga_combo_Vehiculo()
        carga_combo_Vendedor()
        carga_combo_Clientes()
    End Sub
    Private Sub Carga_combo_FPago()
        Dim sqlstring As String = "SELECT * from FormaPago"
        ' The store filter is only added inside the client filter. With idCliente 0 there is no
        ' WHERE and every row is returned. With idCliente 3 and tienda 0 the query ends in "WHERE
        ' idCliente = 3".
        If bd.idCliente > 0 Then
            sqlstring = sqlstring & " WHERE idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sqlstring = sqlstring & " AND Tienda = " & bd.tienda
            End If
        End If
        ' DataSource is set before ValueMember and DisplayMember, which name columns of the bound
        ' table.
        cbFPago.DataSource = bd.ConsultaBD_DataTable(sqlstring)
        cbFPago.ValueMember = "Codigo"
        cbFPago.DisplayMember = "FPago"
    End Sub
    Private Sub carga_combo_Tarifas()
        ' Keeps tarifas whose FechaBaja is later than now or null and whose FechaAlta is at or
        ' before now or null. Because this query already has a WHERE, the client and store filters
        ' are joined with AND.
        Dim sqlstring As String = "SELECT Codigo, Tarifa FROM Tarifas WHERE (FechaBaja > '" & Format(System.DateTime.Now, FormatoFechaMySQL) & "' or FechaBaja is null) AND (FechaAlta <= '" & Format(System.DateTime.Now, FormatoFechaMySQL) & "' or FechaAlta is null) "
        If bd.idCliente > 0 Then
            sqlstring = sqlstring & " AND IdCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sqlstring = sqlstring & " AND Tienda = " & bd.tienda
            End If
        End If
        Dim tarifas As DataTable = bd.ConsultaBD_DataTable(sqlstring)
        ' Inserts a blank row with Codigo 0 at index 0, so the combo offers an empty choice whose
        ' SelectedValue is 0.
        Dim nuevaFila As DataRow = tarifas.NewRow()
        nuevaFila("Codigo") = 0
        nuevaFila("Tarifa") = " "
        tarifas.Rows.InsertAt(nuevaFila, 0)
        cbTarifas.DataSource = tarifas
        cbTarifas.ValueMember = "Codigo"
        cbTarifas.DisplayMember = "Tarifa"
    End Sub
    Private Sub carga_combo_Empleado()
        Dim sqlstring As String = "SELECT Cod, nombre from Empleados"
        If bd.idCliente > 0 Then
            sqlstring = sqlstring & " WHERE idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sqlstring = sqlstring & " AND Tienda = " & bd.tienda
            End If
        End If
        Dim empleados As DataTable = bd.ConsultaBD_DataTable(sqlstring)
        ' Same blank first row as in the tarifas combo, here with Cod 0.
        Dim nuevaFila As DataRow = empleados.NewRow()
        nuevaFila("Cod") = 0
        nuevaFila("nombre") = " "
        empleados.Rows.InsertAt(nuevaFila, 0)
        cbEmpleados.DataSource = empleados
        cbEmpleados.ValueMember = "Cod"
        cbEmpleados.DisplayMember = "nombre"
    End Sub
    Private Sub carga_combo_Vencimientos()
        Dim sqlstring As String = "SELECT COD_VENCI, VENCIMIENTO from VENCIMIENTOS"
        If bd.idCliente > 0 Then
            sqlstring = sqlstring & " WHERE idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sqlstring = sqlstring & " AND Tienda = " & bd.tienda
            End If
        End If
        cbVencimientos.DataSource = bd.ConsultaBD_DataTable(sqlstring)
        cbVencimientos.ValueMember = "COD_VENCI"
        cbVencimientos.DisplayMember = "VENCIMIENTO"
    End Sub
    Private Sub carga_combo_Transportista()
        Dim sqlstring As String = "select * From TRANSPORTISTA"
        If bd.idCliente > 0 Then
            sqlstring = sqlstring & " WHERE idCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                sqlstring = sqlstring & " AND Tienda = " & bd.tienda
            End If
        End If
        cbTransportista.DataSource = bd.ConsultaBD_DataTable(sqlstring)
        cbTransportista.ValueMember = "Codigo"
        cbTransportista.DisplayMember = "FPago"
    End Sub

    ''' <summary>
    ''' Handles both txtRecargo and txtDescuento. Each keystroke is replaced by what
    ''' textoNumericoDosDecimales returns for that key and the sending text box.
    ''' </summary>
    Private Sub txtRecargo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRecargo.KeyPress, txtDescuento.KeyPress
        Dim cComprobar As Comprobaciones.Comprobaciones = New Comprobaciones.Comprobaciones
        e.KeyChar = cComprobar.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub
    ''' <summary>
    ''' DirectCast throws if sender is not a Button. The stored button and the enabled
    ''' tmrResaltoBoton timer are shared with the timer's handler.
    ''' </summary>
    Private Sub PanelControl(sender As Object, e As EventArgs)
        AjustayCentra()
        btnOnline = DirectCast(sender, Button)
        tmrResaltoBoton.Enabled = True
        frEstadisticas.Visible = False
        Console.WriteLine(btnOnline.Name)
    End Sub

    ''' <summary>
    ''' Returns True when the lookup returns a non-empty string and razonSocialCliente is non-empty
    ''' after the call. Otherwise it shows frmAvisoClienteIncompleto and returns True only if that
    ''' dialog closes with OK. The And does not short-circuit, so both lengths are evaluated.
    ''' </summary>
    Public Function ClienteIncompletoVerifactu(ByVal codigo As Long) As Boolean
        Dim conn As ConexionNet
        conn = New ConexionNet(bd.conexion)
        Dim strValoresCliente As String = ""
        Dim cifCliente As String = ""
        Dim razonSocialCliente As String = ""
        Dim nombreComercialCliente As String = ""
        Dim direccionCliente As String = ""
        strValoresCliente = ObtenerDatosVeriFactuClienteXCodigo(conn, codigo, cifCliente, razonSocialCliente, nombreComercialCliente, direccionCliente)
        Dim resultadoVerifactu As Boolean = False
        If strValoresCliente.Length > 0 And razonSocialCliente.Length > 0 Then
            resultadoVerifactu = True
        Else
            ' Places the dialog a quarter of the form's width from the left, 160 down, half as
            ' wide and as tall as the form. For example, a 1200-wide form gives the point (300,
            ' 160) and a width of 600.
            Dim punto As Drawing.Point = New Drawing.Point((Me.Width / 4), 160)
            Dim tamano As Drawing.Size = New Drawing.Size(Me.Width / 2, Me.Height)
            Dim mAvisoIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(bd.conexion, C_ut.disco_num, C_ut.proc, "", punto, tamano, codigo)
            Dim resp = mAvisoIncompleto.ShowDialog()
            If resp = Windows.Forms.DialogResult.OK Then
                resultadoVerifactu = True
            End If
        End If

        Return resultadoVerifactu
    End Function

    ''' <summary>
    ''' Unlike the client checks, True here means data is missing. It returns True only for a
    ''' Factura with verifactuActivo set and an empty certificate key or certificate name, after
    ''' showing frmAvisoVeriFactu. The dialog's result is ignored.
    ''' </summary>
    Public Function DatosIncompletosVerifactu() As Boolean

        If tipoDocumento = "Factura" Then
            If verifactuActivo = True Then
                If FacturacionElectronicaPV.FuncionesComunes.claveCertificadoVeriFactu.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoVeriFactu.Length = 0 Then
                    Dim punto As Drawing.Point = New Drawing.Point(500, 150)
                    Dim tamano As Drawing.Size = New Drawing.Size(850, 500)
                    Dim tabVeri As New FacturacionElectronicaPV.frmAvisoVeriFactu(bd.conexion, C_ut.disco_num, C_ut.proc, "", punto, tamano)
                    tabVeri.ShowDialog()
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Stricter than the Verifactu check: the nombre comercial and the dirección must also be
    ''' non-empty.
    ''' </summary>
    Public Function ClienteIncompletoTicketbai(ByVal codigo As Long) As Boolean
        Dim conn As ConexionNet
        conn = New ConexionNet(bd.conexion)
        Dim strValoresCliente As String = ""
        Dim cifCliente As String = ""
        Dim razonSocialCliente As String = ""
        Dim nombreComercialCliente As String = ""
        Dim direccionCliente As String = ""
        strValoresCliente = ObtenerDatosTicketBaiClienteXCodigo(conn, codigo, cifCliente, razonSocialCliente, nombreComercialCliente, direccionCliente)
        Dim resultadoTicketbai As Boolean = False
        ' For example, if razon social and nombre comercial are filled but direccionCliente is
        ' empty, the condition fails and the notice dialog opens 200 down.
        If (strValoresCliente.Length > 0 And razonSocialCliente.Length > 0) And (nombreComercialCliente.Length > 0 And direccionCliente.Length > 0) Then
            resultadoTicketbai = True
        Else
            Dim punto As Drawing.Point = New Drawing.Point((Me.Width / 4), 200)
            Dim tamano As Drawing.Size = New Drawing.Size(Me.Width / 2, Me.Height)
            Dim mAvisoIncompleto As FacturacionElectronicaPV.frmAvisoClienteIncompleto = New FacturacionElectronicaPV.frmAvisoClienteIncompleto(bd.conexion, C_ut.disco_num, C_ut.proc, "", punto, tamano, codigo)
            Dim resp = mAvisoIncompleto.ShowDialog()
            If resp = Windows.Forms.DialogResult.OK Then
                resultadoTicketbai = True
            End If
        End If

        Return resultadoTicketbai
    End Function
#End Region
End Class
