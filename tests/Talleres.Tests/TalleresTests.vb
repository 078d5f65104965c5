Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The jobs of the "Talleres" family's small screens and licence controls, through their own code as
''' the example Anfitrion opens them (with the host's objects), on rows 9161-9189 of the family's own
''' tables, the rates of the example's customer 0, the monthly sales of products T918x (sale 0's) and the sends to consumo@talleres.test, written here
''' and removed before and after. Among them the family's sends: a private message to an employee, a
''' ticket of the consumption history by mail (to the mail server on this machine), and a renewal's
''' copy to the licence server (which refuses).
''' </summary>
Public Class TalleresTests
    Implements IDisposable

    Private Const Direccion As String = "consumo@talleres.test"

    Private Shared ReadOnly Borrado As String() = {
        "DELETE FROM t_clientes WHERE codigo BETWEEN 9161 AND 9179", "DELETE FROM clientes_baja WHERE codigo BETWEEN 9161 AND 9179",
        "DELETE FROM albaranes_ventas_auxiliar WHERE id_ventas BETWEEN 9161 AND 9179 OR cliente BETWEEN 9161 AND 9179", "DELETE FROM total_albaranes WHERE idventa BETWEEN 9161 AND 9179",
        "DELETE FROM albaranes_ventas WHERE numero BETWEEN 9161 AND 9179", "DELETE FROM programas WHERE codprograma BETWEEN 9161 AND 9189",
        "DELETE FROM fac_clientes WHERE idcliente BETWEEN 9161 AND 9179", "DELETE FROM clientes WHERE codigo BETWEEN 9161 AND 9189",
        "DELETE FROM clientes_procesados WHERE codcliente BETWEEN 9161 AND 9189", "DELETE FROM vehiculos WHERE idcliente BETWEEN 9161 AND 9179",
        "DELETE FROM ventas_cabecera WHERE codcliente BETWEEN 9161 AND 9179 OR numero BETWEEN 9181 AND 9189", "DELETE FROM clientestarifa WHERE idcliente BETWEEN 9161 AND 9179 OR idcliente = 0",
        "DELETE FROM vistaempleadosdetablet WHERE codempleado BETWEEN 9181 AND 9189", "DELETE FROM privado WHERE idempleadoquerecepciona BETWEEN 9181 AND 9189",
        "DELETE FROM historicoenvios WHERE email = @p0", "DELETE FROM v_ventas_lineas WHERE numventa = 0",
        "DELETE FROM v_ventas_tipo_mensual WHERE idproducto LIKE 'T918_'"}

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Ejecutar(Borrado, Direccion)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado, Direccion)
    End Sub

    Private Shared Sub Ejecutar(ByVal sentencias() As String, ByVal ParamArray valores() As Object)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Valor(ByVal consulta As String, ByVal ParamArray valores() As Object) As Object
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand(consulta, cnn)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        Finally
            cnn.Close()
        End Try
    End Function

    ' The form as the example opens it, with the values given on its command line, shown (its Load runs).
    Private Shared Function Abrir(ByVal nombre As String, ParamArray valores() As String) As Form
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("Clientes." & nombre, valores)
        f.Show()
        Return f
    End Function

    Private Shared Function Control(ByVal c As Control, ByVal nombre As String) As Control
        Return c.Controls.Find(nombre, True)(0)
    End Function

    ' Clicks as a user does (PerformClick needs the control shown and enabled).
    Private Shared Sub Pulsar(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub PulsarCelda(ByVal grid As DataGridView, ByVal columna As String, ByVal fila As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(grid.Columns(columna).Index, fila)})
    End Sub

    ' The bote as the host places it (on a plain window, with its objects), shown with the renewals due
    ' in the next ten days.
    Private Shared Function Renovaciones(ByVal ventana As Form) As Clientes.BoteLicencias
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim bote As New Clientes.BoteLicencias With {.conLocal = Global.Anfitrion.Anfitrion.bd, .objUtilidades = Global.Anfitrion.Anfitrion.ut}
        ventana.Controls.Add(bote)
        ventana.Show()
        CType(Control(bote, "dtpDesde"), DateTimePicker).Value = Date.Today
        CType(Control(bote, "dtpHasta"), DateTimePicker).Value = Date.Today.AddDays(10)
        Pulsar(Control(bote, "btnAceptar"))
        Return bote
    End Function

    ' Closes the message boxes and dialogs the screen opens, keeping their texts.
    Private Shared Function Cerrar(ByVal vistos As List(Of String)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If d.Modal Then
                                       vistos.Add(String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                       d.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub BuscarClientes_FindsTheCustomersOfTheName()
        Ejecutar({"INSERT INTO t_clientes (codigo, nombre, telefono, email) VALUES (9161, 'TALLERES 9161 PEREZ', '600916100', 'a@talleres.test'), " &
                  "(9162, 'TALLERES 9162 PEREZ', '600916200', 'b@talleres.test'), (9163, 'TALLERES 9163 GOMEZ', '600916300', 'c@talleres.test')"})
        Dim f As Form = Abrir("frmBuscarClientes")
        Try
            Control(f, "txtNombre").Text = "916_ PEREZ"
            Pulsar(Control(f, "cmdBuscar"))
            Dim grid As DataGridView = CType(Control(f, "gridClientes"), DataGridView)
            Assert.Equal({"TALLERES 9161 PEREZ", "TALLERES 9162 PEREZ"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("nombre").Value)))
            PulsarCelda(grid, "nombre", 1)
            Assert.Equal(9162L, CType(f, Clientes.frmBuscarClientes).codigoSeleccionado)
            Assert.Equal(DialogResult.OK, f.DialogResult)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecuperarCliente_ListsAndReturnsTheCustomerTakenOff()
        Ejecutar({"INSERT INTO clientes_baja (codigo, descripcion) VALUES (9164, 'TALLERES 9164')"})
        Dim vistos As New List(Of String)
        Dim t As System.Windows.Forms.Timer = Cerrar(vistos)
        Dim f As Form = Abrir("frmRecuperarCliente")
        Try
            Dim grid As DataGridView = CType(Control(f, "grid_resultado"), DataGridView)
            Dim fila As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("descripcion").Value) = "TALLERES 9164")
            grid.CurrentCell = fila.Cells(0)
            Pulsar(Control(f, "cmdAceptar"))
            Assert.Equal(9164L, CType(f, Clientes.frmRecuperarCliente).codigoRecuperado)
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal(1, vistos.Count)
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AlbaranesBorrados_ListsTheDeletedDeliveryNote()
        Ejecutar({"INSERT INTO albaranes_ventas_auxiliar (id_ventas, ref_externa, cliente, fecha_auxiliar, modificado, num_albaran) VALUES (9165, 9165, 9161, CURRENT_DATE - 2, CURRENT_DATE - 2, 9165)",
                  "INSERT INTO total_albaranes (idventa, total) VALUES (9165, 120.50)", "INSERT INTO albaranes_ventas (numero, num_albaran, visto) VALUES (9165, 9165, 0)"})
        Dim f As Form = Abrir("frmAlbaranesBorrados")
        Try
            Pulsar(Control(f, "cmdComprobarAlbaranes"))
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            Dim fila As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("num_albaran").Value) = "9165")
            Assert.Equal(9161L, CLng(fila.Cells("Cliente").Value))
            Assert.Equal(120.5D, CDec(fila.Cells("total").Value))
        Finally
            f.Close()
        End Try
    End Sub

    ' Restoring answers Yes to the screen's question: both tables mark the note as seen.
    <Fact>
    Public Sub AlbaranesBorrados_RestoresTheDeliveryNote()
        Ejecutar({"INSERT INTO albaranes_ventas_auxiliar (id_ventas, ref_externa, cliente, tienda, fecha_auxiliar, modificado, num_albaran, num_venta) VALUES (9165, 9165, 9161, 0, CURRENT_DATE - 2, CURRENT_DATE - 2, 9165, 9165)",
                  "INSERT INTO total_albaranes (idventa, total) VALUES (9165, 120.50)", "INSERT INTO albaranes_ventas (numero, num_albaran, visto) VALUES (9165, 9165, 0)"})
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                   Pulsar(d.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First())
                               Next
                           End Sub
        t.Start()
        Dim f As Form = Abrir("frmAlbaranesBorrados")
        Try
            Pulsar(Control(f, "cmdComprobarAlbaranes"))
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            PulsarCelda(grid, "PasarAAlbaran", grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("num_albaran").Value) = "9165").Index)
            Assert.Equal("1", Convert.ToString(Valor("SELECT visto FROM albaranes_ventas WHERE numero = 9165")))
            Assert.Equal("1", Convert.ToString(Valor("SELECT visto FROM albaranes_ventas_auxiliar WHERE id_ventas = 9165")))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    ' A note whose number (num_albaran) is not its external reference: that number's note is marked seen and keeps its number.
    ' With the host's client set, another client's row of the same sale number keeps its own number.
    <Fact>
    Public Sub AlbaranesBorrados_RestoresTheNoteOfItsOwnNumber()
        Ejecutar({"INSERT INTO albaranes_ventas_auxiliar (id_ventas, ref_externa, cliente, tienda, fecha_auxiliar, modificado, num_albaran, num_venta) VALUES (9166, 9166, 9161, 0, CURRENT_DATE - 2, CURRENT_DATE - 2, 9169, 9166)",
                  "INSERT INTO albaranes_ventas_auxiliar (id_ventas, cliente, tienda, fecha_auxiliar, modificado, num_albaran, num_venta) VALUES (9167, 9162, 0, CURRENT_DATE - 2, CURRENT_DATE - 2, 9170, 9166)",
                  "INSERT INTO total_albaranes (idventa, total) VALUES (9166, 80)", "INSERT INTO albaranes_ventas (numero, num_albaran, visto) VALUES (9166, 9169, 0)"})
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                   Pulsar(d.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First())
                               Next
                           End Sub
        t.Start()
        Dim f As Form = Abrir("frmAlbaranesBorrados")
        Global.Anfitrion.Anfitrion.bd.idCliente = 9161
        Try
            Pulsar(Control(f, "cmdComprobarAlbaranes"))
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            PulsarCelda(grid, "PasarAAlbaran", grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("numero").Value) = "9166").Index)
            Assert.Equal("1", Convert.ToString(Valor("SELECT visto FROM albaranes_ventas WHERE numero = 9166")))
            Assert.Equal("9169", Convert.ToString(Valor("SELECT num_albaran FROM albaranes_ventas_auxiliar WHERE id_ventas = 9166")))
            Assert.Equal("9170", Convert.ToString(Valor("SELECT num_albaran FROM albaranes_ventas_auxiliar WHERE id_ventas = 9167")))
        Finally
            Global.Anfitrion.Anfitrion.bd.idCliente = 0
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SelPrograma_ReturnsTheProgramPressed()
        Ejecutar({"INSERT INTO programas (codprograma, programa) VALUES (9166, 'TALLERES 9166'), (9167, 'TALLERES 9167')"})
        Dim f As Form = Abrir("frmSelPrograma")
        Try
            Dim boton As Control = f.Controls.Find("panelProgramas", True)(0).Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).
                First(Function(c) c.Text = "TALLERES 9167")
            Pulsar(boton)
            Dim sel As Clientes.frmSelPrograma = CType(f, Clientes.frmSelPrograma)
            Assert.Equal(9167L, sel.codPrograma)
            Assert.Equal("TALLERES 9167", sel.nomPrograma)
            Assert.Equal(DialogResult.OK, f.DialogResult)
        Finally
            f.Close()
        End Try
    End Sub

    ' The customer's row has a mail, or none (NULL).
    <Theory>
    <InlineData("viejo@talleres.test")>
    <InlineData(Nothing)>
    Public Sub ClientesRenovacion_ChangesTheMailOfTheCustomer(ByVal correo As String)
        Ejecutar({"INSERT INTO fac_clientes (idcliente, email, enviados) VALUES (9168, @p0, 0)"}, If(correo, CObj(DBNull.Value)))
        Dim vistos As New List(Of String)
        Dim t As System.Windows.Forms.Timer = Cerrar(vistos)
        Dim f As Form = Abrir("frmClientesRenovacion")
        Try
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            PulsarCelda(grid, "Cliente", grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells("Cliente").Value) = "9168").Index)
            Control(f, "txtEmail").Text = "nuevo@talleres.test"
            Pulsar(Control(f, "Button1"))
            Assert.Equal("nuevo@talleres.test", CStr(Valor("SELECT email FROM fac_clientes WHERE idcliente = 9168")))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClientesActualizacion_ChangesTheMailOfTheCustomerNotYetTold()
        Ejecutar({"INSERT INTO clientes (codigo, nombre, apellido1, apellido2, email, enviados) VALUES (9177, 'TALLERES', '9177', 'ACT', 'viejo@talleres.test', '0')"})
        Dim vistos As New List(Of String)
        Dim t As System.Windows.Forms.Timer = Cerrar(vistos)
        Dim f As Form = Abrir("frmClientesActualizacion")
        Try
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            Dim fila As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("COD_CLIENTE").Value) = "9177")
            Assert.Equal("TALLERES 9177 ACT", CStr(fila.Cells("CLIENTE").Value))
            PulsarCelda(grid, "EMAIL", fila.Index)
            Control(f, "txtEmail").Text = "nuevo@talleres.test"
            Pulsar(Control(f, "Button1"))
            Assert.Equal("nuevo@talleres.test", CStr(Valor("SELECT email FROM clientes WHERE codigo = 9177")))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    ' Handed the host's screen for its size (as the host hands its window's), it keeps its own.
    <Fact>
    Public Sub Eliminar_OpensAtTheHostsSizeAndConfirms()
        Dim f As Form = Abrir("frmEliminar", "descripcion=TALLERES 9178")
        Try
            Assert.InRange(f.Width, 400, Screen.PrimaryScreen.WorkingArea.Width)
            Assert.Equal("TALLERES 9178", Control(f, "TextBox1").Text)
            Pulsar(Control(f, "cmdGuardar"))
            Assert.Equal(DialogResult.Yes, f.DialogResult)
        Finally
            f.Close()
        End Try
    End Sub

    ' The program the host hands (as frmClientes does after frmSelPrograma) chooses the customers.
    <Fact>
    Public Sub ClientesActualizacion_ListsTheCustomersOfTheProgramHanded()
        Ejecutar({"INSERT INTO clientes (codigo, nombre, apellido1, apellido2, email, enviados, programa) VALUES " &
                  "(9178, 'TALLERES', '9178', 'ACT', 'a@talleres.test', '0', 9178), (9179, 'TALLERES', '9179', 'ACT', 'b@talleres.test', '0', 9179)"})
        Dim f As Form = Abrir("frmClientesActualizacion", "_codProg=9178")
        Try
            Dim grid As DataGridView = CType(Control(f, "gridRegistros"), DataGridView)
            Assert.Equal({"9178"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("COD_CLIENTE").Value)))
        Finally
            f.Close()
        End Try
    End Sub

    ' Sending with no customer of the program still to tell: the customer whose code is the program's stays.
    <Fact>
    Public Sub ClientesActualizacion_SendingWithNothingPendingKeepsTheCustomers()
        Ejecutar({"INSERT INTO clientes (codigo, nombre, apellido1, apellido2, email, enviados) VALUES (9181, 'TALLERES', '9181', 'ACT', 'a@talleres.test', '0')"})
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                   Pulsar(d.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First())
                               Next
                           End Sub
        t.Start()
        Dim f As Form = Abrir("frmClientesActualizacion", "_codProg=9181")
        Try
            Pulsar(Control(f, "btnEnviarRenovaciones"))
            Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM clientes WHERE codigo = 9181")))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    ' As frmClientesTalleres opens it for a customer's new document.
    <Fact>
    Public Sub SelVehiculo_ReturnsTheVehicleChosen()
        Ejecutar({"INSERT INTO vehiculos (idvehiculo, idcliente, matricula, marca, modelo) VALUES (9171, 9171, '9171AAA', 'SEAT', 'IBIZA'), (9172, 9171, '9172BBB', 'SEAT', 'LEON')"})
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim f As New Clientes.frmSelVehiculo(Global.Anfitrion.Anfitrion.bd, Global.Anfitrion.Anfitrion.ut, "Pre", 9171)
        Try
            f.Show()
            Control(f, "txtBuscarXMatricula").Text = "9172"
            Dim grid As DataGridView = CType(Control(f, "gridVehiculos"), DataGridView)
            Assert.Equal(1, grid.Rows.Count)
            PulsarCelda(grid, "matricula", 0)
            Assert.Equal(9172L, f.codVehiculo)
            Assert.Equal(DialogResult.OK, f.DialogResult)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HistoricoConsumo_ListsTheCustomersOpenTickets()
        Ejecutar({"INSERT INTO ventas_cabecera (numero, codcliente, tienda, fechaventa, total, liquidado) VALUES (9173, 9173, 0, CURRENT_DATE, 15, 0), (9174, 9173, 0, CURRENT_DATE, 20, 1)",
                  "INSERT INTO clientestarifa (idcliente, tienda, email1) VALUES (9173, 0, 'cliente@talleres.test')"})
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim f As New Clientes.frmHistoricoConsumo(Global.Anfitrion.Anfitrion.bd, Global.Anfitrion.Anfitrion.ut, 9173)
        Try
            f.Show()
            Dim grid As DataGridView = CType(Control(f, "gridVentas"), DataGridView)
            Assert.Equal({9173L}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells("numero").Value)))
        Finally
            f.Close()
        End Try
    End Sub

    ' The renewals due in the chosen days: a click on Seleccionar marks the row for sending, a click
    ' elsewhere selects the customer for the host; the host marks the renewal through the bote.
    <Fact>
    Public Sub BoteLicencias_ListsTheRenewalDueAndMarksIt()
        Ejecutar({"INSERT INTO programas (codprograma, programa, procesable, renovablecliente) VALUES (9166, 'TALLERES 9166', '1', '1')",
                  "INSERT INTO clientes (codigo, codcliente, numero, estado, codtipocliente, codprograma, email, f_ultcompra, f_bajaproducto, renovado) " &
                  "VALUES (9170, 9170, 9170, 'A', 5, 9166, 'bote@talleres.test', CURRENT_DATE + 5 - INTERVAL '1 year', CURRENT_DATE + 30, '0')"})
        Dim ventana As New Form
        Try
            Dim bote As Clientes.BoteLicencias = Renovaciones(ventana)
            Dim grid As DataGridView = CType(Control(bote, "gridRegistros"), DataGridView)
            Dim fila As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("codCliente").Value) = "9170")
            PulsarCelda(grid, "Seleccionar", fila.Index)
            Assert.Equal("SI", CStr(fila.Cells("Seleccionar").Value))
            Dim elegido As Boolean = False
            AddHandler bote.ClickCliente, Sub() elegido = True
            PulsarCelda(grid, "email", fila.Index)
            Assert.True(elegido)
            Assert.Equal(9170L, bote.CodClienteSeleccionado)
            bote.PonerComoRenovado(9170, 1)
            Assert.Equal("1", CStr(Valor("SELECT renovado FROM clientes WHERE codigo = 9170")))
        Finally
            ventana.Close()
        End Try
    End Sub

    ' Named to the example, the user control opens on a window, with the host's connection.
    <Fact>
    Public Sub BoteLicencias_OpensOnAWindowAndListsTheRenewalDue()
        Ejecutar({"INSERT INTO programas (codprograma, programa, procesable, renovablecliente) VALUES (9166, 'TALLERES 9166', '1', '1')",
                  "INSERT INTO clientes (codigo, codcliente, numero, estado, codtipocliente, codprograma, email, f_ultcompra, f_bajaproducto, renovado) " &
                  "VALUES (9170, 9170, 9170, 'A', 5, 9166, 'bote@talleres.test', CURRENT_DATE + 5 - INTERVAL '1 year', CURRENT_DATE + 30, '0')"})
        Dim f As Form = Abrir("BoteLicencias")
        Try
            Dim bote As Control = f.Controls.OfType(Of Clientes.BoteLicencias)().Single()
            CType(Control(bote, "dtpDesde"), DateTimePicker).Value = Date.Today
            CType(Control(bote, "dtpHasta"), DateTimePicker).Value = Date.Today.AddDays(10)
            Pulsar(Control(bote, "btnAceptar"))
            Dim grid As DataGridView = CType(Control(bote, "gridRegistros"), DataGridView)
            Assert.Contains("9170", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("codCliente").Value)))
        Finally
            f.Close()
        End Try
    End Sub

    ' The program of a registration is chosen from the programs open to registration.
    <Fact>
    Public Sub RegistroAzure_ChoosesTheProgram()
        Ejecutar({"INSERT INTO programas (codprograma, programa, registrar) VALUES (9167, 'TALLERES 9167', 'Altas')"})
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim registro As New Clientes.RegistroAzure With {.conexionBD = Global.Anfitrion.Anfitrion.bd, .util = Global.Anfitrion.Anfitrion.ut,
            .permisos = Global.Anfitrion.Anfitrion.permisos}
        Dim ventana As New Form
        ventana.Controls.Add(registro)
        Try
            ventana.Show()
            Pulsar(Control(registro, "cmdCambiarPrograma"))
            Pulsar(Control(registro, "panelProgramas").Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).
                First(Function(c) c.Text = "TALLERES 9167"))
            Pulsar(Control(registro, "cmdAceptarProg"))
            Assert.Equal("TALLERES 9167", Control(registro, "lblPrograma").Text)
            Assert.Equal("9167", CStr(Control(registro, "lblPrograma").Tag))
        Finally
            ventana.Close()
        End Try
    End Sub

    ' No licence key is made: RegistroGarraVio cannot even be made (its settings are hidden), and
    ' RegistroAzure's licence service refuses, so no registration number is shown.
    <Fact>
    Public Sub LicenceControls_Refuse()
        Assert.ThrowsAny(Of Exception)(Function() New Clientes.RegistroGarraVio())
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim registro As New Clientes.RegistroAzure With {.conexionBD = Global.Anfitrion.Anfitrion.bd, .util = Global.Anfitrion.Anfitrion.ut,
            .permisos = Global.Anfitrion.Anfitrion.permisos, .emailEmpresa = "empresa@talleres.test"}
        Dim ventana As New Form
        ventana.Controls.Add(registro)
        Try
            ventana.Show()
            Pulsar(Control(registro, "cmdBasica"))
            Assert.Equal("", Control(registro, "lblNumRegistro").Text)
        Finally
            ventana.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EnviarMensajePrivado_StoresTheMessageForTheEmployeeChosen()
        Ejecutar({"INSERT INTO vistaempleadosdetablet (codempleado, nombrevisible, activo) VALUES (9181, 'ENVIOS 9181', 1), (9182, 'ENVIOS 9182', 1)"})
        Dim f As Form = Abrir("frmEnviarMensajePrivado")
        Try
            Dim empleados As ComboBox = CType(Control(f, "cbEmpleados"), ComboBox)
            empleados.SelectedIndex = empleados.FindStringExact("ENVIOS 9182")
            Control(f, "txtMensajeCorreo").Text = "Llamar al cliente de las 10"
            Pulsar(Control(f, "cmdEnviarEmail"))
            Assert.Equal("Llamar al cliente de las 10", CStr(Valor("SELECT mensaje FROM privado WHERE idempleadoquerecepciona = 9182")))
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM privado WHERE idempleadoquerecepciona = 9181")))
        Finally
            f.Close()
        End Try
    End Sub

    ' The host's sender goes to the SMTP server on this machine that ELRIVO_SMTP_PORT names: here
    ' ServidorCorreo (netDumbster), as the example's Emailer starts it. The ticket's file is made
    ' beside the program (in the screen's temp folder, removed after when empty) and removed before and after.
    <Fact>
    Public Sub HistoricoConsumo_MailsTheTicketAndRecordsTheSend()
        Ejecutar({"INSERT INTO ventas_cabecera (numero, codcliente, tienda, fechaventa, total, liquidado) VALUES (9181, 0, 0, CURRENT_DATE, 15, 0)",
                  "INSERT INTO clientestarifa (idcliente, tienda, email1) VALUES (0, 0, @p0)"}, Direccion)
        Dim archivo As String = Application.StartupPath & "\temp\9181.pdf"
        If IO.File.Exists(archivo) Then IO.File.Delete(archivo)
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        Dim inicio As New ProcessStartInfo("dotnet", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServidorCorreo", "ServidorCorreo.dll") & """ " & puerto) With
            {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using servidor As Process = Process.Start(inicio)
            Dim f As Form = Nothing
            Try
                Assert.Equal("LISTO", servidor.StandardOutput.ReadLine())
                Environment.SetEnvironmentVariable("ELRIVO_SMTP_PORT", CStr(puerto))
                f = Abrir("frmHistoricoConsumo")
                Dim grid As DataGridView = CType(Control(f, "gridVentas"), DataGridView)
                PulsarCelda(grid, "Enviar", grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("numero").Value) = "9181").Index)
                Dim linea As Tasks.Task(Of String) = servidor.StandardOutput.ReadLineAsync()
                Assert.True(linea.Wait(10000), "el servidor de correo no recibió nada")
                Dim m As MimeKit.MimeMessage = MimeKit.MimeMessage.Load(New IO.MemoryStream(Convert.FromBase64String(linea.Result.Substring(8))))
                Assert.Equal(Direccion, m.To.Mailboxes.Single().Address)
                Dim adjunto As MimeKit.MimePart = CType(m.Attachments.Single(), MimeKit.MimePart)
                Assert.Equal("9181.pdf", adjunto.FileName)
                Using s As New IO.StreamReader(adjunto.Content.Open())
                    Assert.Contains("numero: 9181", s.ReadToEnd())
                End Using
                Assert.Equal("Envio Presupuesto nº 9181", CStr(Valor("SELECT descripcion FROM historicoenvios WHERE email = @p0", Direccion)))
            Finally
                Environment.SetEnvironmentVariable("ELRIVO_SMTP_PORT", Nothing)
                If IO.File.Exists(archivo) Then IO.File.Delete(archivo)
                If IO.Directory.Exists(IO.Path.GetDirectoryName(archivo)) AndAlso Not IO.Directory.EnumerateFileSystemEntries(IO.Path.GetDirectoryName(archivo)).Any() Then IO.Directory.Delete(IO.Path.GetDirectoryName(archivo))
                If f IsNot Nothing Then f.Close()
                servidor.StandardInput.Close()
                servidor.WaitForExit(5000)
            End Try
        End Using
    End Sub

    ' Procesado copies the renewal to the licence server: it refuses, so the user is told and the
    ' renewal is neither marked nor kept as processed.
    <Fact>
    Public Sub BoteLicencias_RenewalRefusedByTheServerIsNotProcessed()
        Ejecutar({"INSERT INTO programas (codprograma, programa, procesable, renovablecliente) VALUES (9181, 'ENVIOS 9181', '1', '1')",
                  "INSERT INTO clientes (codigo, codcliente, numero, estado, codtipocliente, codprograma, email, f_ultcompra, f_bajaproducto, renovado) " &
                  "VALUES (9181, 9181, 9181, 'A', 5, 9181, 'bote@talleres.test', CURRENT_DATE - INTERVAL '1 year', CURRENT_DATE + 30, '0')"})
        Dim ventana As New Form
        Dim avisos As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
                                   avisos.Add(d.Text)
                                   d.Close()
                               Next
                           End Sub
        Try
            t.Start()
            Dim bote As Clientes.BoteLicencias = Renovaciones(ventana)
            Dim grid As DataGridView = CType(Control(bote, "gridRegistros"), DataGridView)
            Dim fila As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("codCliente").Value) = "9181")
            PulsarCelda(grid, "Procesado", fila.Index)
            Assert.Equal({"¡ERROR!"}, avisos)
            Assert.NotEqual("SI", Convert.ToString(fila.Cells("Procesado").Value))
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM clientes_procesados WHERE codcliente = 9181")))
        Finally
            t.Dispose()
            ventana.Close()
        End Try
    End Sub

    ' frmVerEstadisticas as the example opens it (its sale number is then 0) charts the five months it
    ' names (the last five, this one included): each month's sales of the sale's product (summed; none is
    ' 0), not those of another product.
    <Fact>
    Public Sub VerEstadisticas_ChartsTheSalesOfTheProductMonthByMonth()
        Dim meses As Date() = Enumerable.Range(-4, 5).Select(Function(n) Date.Now.AddMonths(n)).ToArray()
        Ejecutar({"INSERT INTO v_ventas_lineas (numventa, codproducto, concepto) VALUES (0, 'T9181', 'PRODUCTO 9181')",
                 "INSERT INTO v_ventas_tipo_mensual (idproducto, ano, mes, unidades_totales, ventas_totales) VALUES " &
                 "('T9181', @p0, @p1, 2, 1234.5), ('T9181', @p2, @p3, 1, 80), " &
                 "('T9181', @p2, @p3, 3, 20), ('T9182', @p4, @p5, 1, 999)"}, meses(0).Year, meses(0).Month, meses(2).Year, meses(2).Month, meses(1).Year, meses(1).Month)
        Dim f As Form = Abrir("frmVerEstadisticas")
        Try
            Dim ventas As Series = CType(f.Controls.Find("chartComparativa", True)(0), Chart).Series(1)
            Assert.Equal(meses.Select(Function(m) Microsoft.VisualBasic.MonthName(m.Month, True)), ventas.Points.Select(Function(p) p.AxisLabel))
            Assert.Equal({1234.5, 0, 100, 0, 0}, ventas.Points.Select(Function(p) p.YValues(0)))
        Finally
            f.Close()
        End Try
    End Sub

End Class
