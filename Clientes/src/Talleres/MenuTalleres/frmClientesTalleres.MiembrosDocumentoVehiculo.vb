' The rest of frmClientesTalleres: members that checking a customer's data and opening a document
' for a vehicle use and no piece holds, written from their callers.
Partial Public Class frmClientesTalleres

    Private Const FormatoFechaMySQL As String = "yyyy-MM-dd HH:mm:ss"
    ' Insurer looked up for the customer (none until one is searched).
    Private codigoAseguradoraBuscada As String = ""
    ' The electronic invoicing of the installation: neither system is applied here.
    Private APLICA_INFLADO_Y_TICKETBAY As Boolean = FuncionesGlobales.TicketBaiActivado
    Private APLICA_VERIFACTU As Boolean = FuncionesGlobales.VeriFactuActivado


    ' A company's tax code starts with a letter; a self-employed person's with a digit (a NIF).
    Private ReadOnly Property ComprobarEsEmpresa As Boolean
        Get
            Return txtCif.Text.Length > 0 AndAlso Char.IsLetter(txtCif.Text(0)) AndAlso "XYZ".IndexOf(Char.ToUpper(txtCif.Text(0))) < 0
        End Get
    End Property

    Private ReadOnly Property ComprobarEsAutonomo As Boolean
        Get
            Return txtCif.Text.Length > 0 AndAlso Char.IsDigit(txtCif.Text(0))
        End Get
    End Property

    ' Centres the frame of the chosen panel on the form.
    Private Sub AjustayCentra()
        frTab.Left = (ClientSize.Width - frTab.Width) \ 2
    End Sub

    ' Customer's data as the invoicing systems need them: tax code, names and address, joined
    ' with "|"; "" when the customer is not there.
    Private Function ObtenerDatosVeriFactuClienteXCodigo(ByVal cn As Object, ByVal codCliente As Long, ByRef cif As String, ByRef razonSocial As String, ByRef nombreComercial As String, ByRef direccion As String) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT Nif, Nombre, NCliente, DomicilioFiscal FROM Clientes WHERE Codigo = @codigo")
        cmd.Parameters.AddWithValue("@codigo", codCliente)
        Dim dr As DataTableReader = cf.ConsultaBD_DataTableReader(cmd)
        Dim datos As String = ""
        If dr.Read Then
            cif = If(IsDBNull(dr("Nif")), "", CStr(dr("Nif")))
            razonSocial = If(IsDBNull(dr("Nombre")), "", CStr(dr("Nombre")))
            nombreComercial = If(IsDBNull(dr("NCliente")), "", CStr(dr("NCliente")))
            direccion = If(IsDBNull(dr("DomicilioFiscal")), "", CStr(dr("DomicilioFiscal")))
            datos = cif & "|" & razonSocial & "|" & nombreComercial & "|" & direccion
        End If
        dr.Close()
        Return datos
    End Function

    Private Function ObtenerDatosTicketBaiClienteXCodigo(ByVal cn As Object, ByVal codCliente As Long, ByRef cif As String, ByRef razonSocial As String, ByRef nombreComercial As String, ByRef direccion As String) As String
        Return ObtenerDatosVeriFactuClienteXCodigo(cn, codCliente, cif, razonSocial, nombreComercial, direccion)
    End Function

    ' The data panel has no combo of vehicles, sellers or customers (the sellers are the employees,
    ' cbEmpleados): nothing to fill.
    Private Sub carga_combo_Vehiculo()
    End Sub

    Private Sub carga_combo_Vendedor()
    End Sub

    Private Sub carga_combo_Clientes()
    End Sub

    ' The customer's sales (budgets, orders and invoices), newest first.
    Private Sub CargarDatosVentas()
        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM ventas WHERE codCliente = @cliente ORDER BY fecha DESC")
        cmd.Parameters.AddWithValue("@cliente", codigo)
        gridVentas.DataSource = cf.ConsultaBD_DataTable(cmd)
    End Sub

    ' Saves the vehicle typed in the data panel for the customer.
    Private Sub crear_vehiculo()
        Dim cmd As New SqlClient.SqlCommand("INSERT INTO vehiculos (idCliente, matricula) VALUES (@cliente, @matricula)")
        cmd.Parameters.AddWithValue("@cliente", codigo)
        cmd.Parameters.AddWithValue("@matricula", lblMatricula.Text)
        cf.GrabacionBD(cmd)
        CargarDatosVehiculo()
    End Sub

End Class
