Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The family's sends, through the screens' own code as the example Anfitrion opens them: a private
''' message to an employee, a ticket of the consumption history by mail (to the mail server on this
''' machine), and a renewal's copy to the licence server (which refuses). Rows 9181-9189, the rates of
''' the example's customer 0 and the sends to consumo@talleres.test, written here and removed before and after.
''' </summary>
Public Class EnviosTests
    Implements IDisposable

    Private Const Direccion As String = "consumo@talleres.test"

    Private Shared ReadOnly Borrado As String() = {
        "DELETE FROM vistaempleadosdetablet WHERE codempleado BETWEEN 9181 AND 9189", "DELETE FROM privado WHERE idempleadoquerecepciona BETWEEN 9181 AND 9189",
        "DELETE FROM ventas_cabecera WHERE numero BETWEEN 9181 AND 9189", "DELETE FROM clientestarifa WHERE idcliente = 0",
        "DELETE FROM historicoenvios WHERE email = '" & Direccion & "'", "DELETE FROM programas WHERE codprograma BETWEEN 9181 AND 9189",
        "DELETE FROM clientes WHERE codigo BETWEEN 9181 AND 9189", "DELETE FROM clientes_procesados WHERE codcliente BETWEEN 9181 AND 9189"}

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Ejecutar(Borrado)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Valor(ByVal consulta As String) As Object
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand(consulta, cnn)
                Return cmd.ExecuteScalar()
            End Using
        Finally
            cnn.Close()
        End Try
    End Function

    Private Shared Function Control(ByVal c As Control, ByVal nombre As String) As Control
        Return c.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Pulsar(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub PulsarCelda(ByVal grid As DataGridView, ByVal columna As String, ByVal fila As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(grid.Columns(columna).Index, fila)})
    End Sub

    <Fact>
    Public Sub EnviarMensajePrivado_StoresTheMessageForTheEmployeeChosen()
        Ejecutar("INSERT INTO vistaempleadosdetablet (codempleado, nombrevisible, activo) VALUES (9181, 'ENVIOS 9181', 1), (9182, 'ENVIOS 9182', 1)")
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("Clientes.frmEnviarMensajePrivado")
        Try
            f.Show()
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
        Ejecutar("INSERT INTO ventas_cabecera (numero, codcliente, tienda, fechaventa, total, liquidado) VALUES (9181, 0, 0, CURRENT_DATE, 15, 0)",
                 "INSERT INTO clientestarifa (idcliente, tienda, email1) VALUES (0, 0, '" & Direccion & "')")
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
                f = Global.Anfitrion.Anfitrion.Abrir("Clientes.frmHistoricoConsumo")
                f.Show()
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
                Assert.Equal("Envio Presupuesto nº 9181", CStr(Valor("SELECT descripcion FROM historicoenvios WHERE email = '" & Direccion & "'")))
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
        Ejecutar("INSERT INTO programas (codprograma, programa, procesable, renovablecliente) VALUES (9181, 'ENVIOS 9181', '1', '1')",
                 "INSERT INTO clientes (codigo, codcliente, numero, estado, codtipocliente, codprograma, email, f_ultcompra, f_bajaproducto, renovado) " &
                 "VALUES (9181, 9181, 9181, 'A', 5, 9181, 'bote@talleres.test', CURRENT_DATE - INTERVAL '1 year', CURRENT_DATE + 30, '0')")
        Global.Anfitrion.Anfitrion.Abrir("Clientes.frmSelPrograma").Dispose()
        Dim bote As New Clientes.BoteLicencias With {.conLocal = Global.Anfitrion.Anfitrion.bd, .objUtilidades = Global.Anfitrion.Anfitrion.ut}
        Dim ventana As New Form
        ventana.Controls.Add(bote)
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
            ventana.Show()
            CType(Control(bote, "dtpDesde"), DateTimePicker).Value = Date.Today
            CType(Control(bote, "dtpHasta"), DateTimePicker).Value = Date.Today.AddDays(10)
            Pulsar(Control(bote, "btnAceptar"))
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

End Class
