' Anfitrion: an example that does the host program's part, and no more, for the parts that are
' libraries of another program. It builds the objects their callers hand them (ConexionBD on the
' stand-in database, Utilidades1, PermisosEmpleado) and opens the form its argument names; with
' "Emailer" it sends one mail through Emailer's Correo.Enviar to an SMTP server on this machine
' (ServidorCorreo) and prints what the server received.
'   Anfitrion.exe ProductosRecargoEquiv | Empleados | Emailer | a form's or user control's class name [NAME=value ...]
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Diagnostics
Imports System.Runtime.ExceptionServices

Public Module Anfitrion

    ' The seed's user, standing for the employee the host has signed in.
    Private Const Empleado As String = "1"

    Public bd As ConexionBD.ConexionBD
    Public ut As Utilidades.Utilidades1
    Public permisos As PermisosEmpleado.PermisosEmpleado
    ' The values the host knows (a customer, a program, a sale), named on the command line.
    Private nombrados As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Function Main(ByVal args() As String) As Integer
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        If args.Length = 0 Then
            Console.Error.WriteLine("Uso: Anfitrion.exe ProductosRecargoEquiv | Empleados | Emailer | nombre de la clase del formulario o control [NOMBRE=valor ...]")
            Return 2
        End If
        Try
            If args(0).Equals("Emailer", StringComparison.OrdinalIgnoreCase) Then
                Dim m As MimeKit.MimeMessage = EnviarCorreo()
                Console.WriteLine("El servidor SMTP recibió: asunto """ & m.Subject & """, para " & m.To.ToString() &
                                  ", adjunto " & String.Join(", ", m.Attachments.Select(Function(a) CType(a, MimeKit.MimePart).FileName)))
                Return 0
            End If
            Application.Run(Abrir(args(0), args.Skip(1).ToArray()))
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("No se pudo abrir " & args(0) & ": " & ex.Message)
            Return 1
        End Try
    End Function

    ' Builds the host's objects (the connection once) and returns the form named by its class name, its full name, or
    ' the name of its library (the form there that the host opens through Instance), made through
    ' its Shared Instance or else its constructor, with the host's objects where their types ask, its
    ' screen's working area for a size or a place, and the values given as NAME=value by the name of the
    ' parameter. A user control is placed on a plain window (Colocar).
    Public Function Abrir(ByVal nombre As String, ParamArray valores() As String) As Form
        Dim tipo As Type = Buscar(nombre)
        If valores.Any(Function(v) Not v.Contains("=")) Then Throw New ArgumentException("los valores se dan como NOMBRE=valor.")
        nombrados = valores.ToDictionary(Function(v) v.Substring(0, v.IndexOf("="c)), Function(v) v.Substring(v.IndexOf("="c) + 1), StringComparer.OrdinalIgnoreCase)
        If bd Is Nothing Then
            bd = ConexionBD.ConexionBD.AbrirConexion()
            ut = New Utilidades.Utilidades1(bd.conexion, "000", "", GetType(Anfitrion).Assembly.GetName().Version.ToString(), Application.StartupPath)
        End If
        permisos = New PermisosEmpleado.PermisosEmpleado(Empleado, nombre)
        Try
            If tipo.IsSubclassOf(GetType(UserControl)) Then Return Colocar(tipo)
            Dim instancia As PropertyInfo = tipo.GetProperty("Instance", BindingFlags.Public Or BindingFlags.Static)
            If instancia IsNot Nothing Then Return CType(instancia.GetValue(Nothing, Argumentos(instancia.GetIndexParameters())), Form)
            Dim constructor As ConstructorInfo = tipo.GetConstructors().OrderByDescending(Function(c) c.GetParameters().Count(Function(p) Valor(p) IsNot Nothing)).First()
            Return CType(constructor.Invoke(Argumentos(constructor.GetParameters())), Form)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Throw
        End Try
    End Function

    ' As the host places one on its windows: made with no arguments, its fields the host reaches
    ' (Public or Friend) that take its objects, or that the command line names, set; on a window its size.
    Private Function Colocar(ByVal tipo As Type) As Form
        Dim control As Control = CType(Activator.CreateInstance(tipo), Control)
        Dim campos As List(Of FieldInfo) = tipo.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Where(Function(c) c.IsPublic OrElse c.IsAssembly).ToList()
        Sobrantes(campos.Select(Function(c) c.Name))
        For Each campo As FieldInfo In campos.Where(Function(c) nombrados.ContainsKey(c.Name) OrElse {CObj(bd), ut, permisos}.Any(Function(o) c.FieldType Is o.GetType()))
            campo.SetValue(control, Valor(campo.Name, campo.FieldType))
        Next
        Dim ventana As New Form With {.Text = tipo.Name, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        ventana.Controls.Add(control)
        Return ventana
    End Function

    ' Refuses a value named on the command line that the form or control has no place for.
    Private Sub Sobrantes(ByVal nombres As IEnumerable(Of String))
        Dim sobran As String() = nombrados.Keys.Where(Function(k) Not nombres.Contains(k, StringComparer.OrdinalIgnoreCase)).ToArray()
        If sobran.Length > 0 Then Throw New ArgumentException("no recibe " & String.Join(", ", sobran) & "; recibe " & String.Join(", ", nombres) & ".")
    End Sub

    Private Function Argumentos(ByVal parametros() As ParameterInfo) As Object()
        Sobrantes(parametros.Select(Function(p) p.Name))
        Return parametros.Select(Function(p) If(Valor(p), If(p.IsOptional, p.DefaultValue,
                                     If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing)))).ToArray()
    End Function

    Private Function Valor(ByVal p As ParameterInfo) As Object
        Return Valor(p.Name, p.ParameterType)
    End Function

    ' The value named on the command line, else the host's object of the type, else its screen's
    ' working area as a size or a place, or its height and width (alto, ancho).
    Private Function Valor(ByVal nombre As String, ByVal tipo As Type) As Object
        If nombrados.ContainsKey(nombre) Then Return TypeDescriptor.GetConverter(tipo).ConvertFromInvariantString(nombrados(nombre))
        Dim area As Drawing.Rectangle = Screen.PrimaryScreen.WorkingArea
        If nombre = "alto" OrElse nombre = "ancho" Then Return If(nombre = "alto", area.Height, area.Width)
        Return {CObj(bd), ut, permisos, area.Size, area.Location}.FirstOrDefault(Function(o) tipo.IsInstanceOfType(o))
    End Function

    ' The forms and user controls of the libraries beside this program (the ones its project references).
    Private Function Buscar(ByVal nombre As String) As Type
        Dim formularios As New List(Of Type)
        For Each archivo As String In Directory.GetFiles(Path.GetDirectoryName(GetType(Anfitrion).Assembly.Location), "*.dll")
            Dim ensamblado As Assembly
            Try
                ensamblado = Assembly.Load(AssemblyName.GetAssemblyName(archivo))
            Catch ex As BadImageFormatException
                Continue For
            End Try
            If Not ensamblado.GetReferencedAssemblies().Any(Function(r) r.Name = "System.Windows.Forms") Then Continue For
            Dim tipos() As Type
            Try
                tipos = ensamblado.GetTypes()
            Catch ex As ReflectionTypeLoadException
                tipos = ex.Types
            End Try
            formularios.AddRange(tipos.Where(Function(t) t IsNot Nothing AndAlso (t.IsSubclassOf(GetType(Form)) OrElse t.IsSubclassOf(GetType(UserControl))) AndAlso Not t.IsAbstract))
        Next
        Dim hallados As List(Of Type) = formularios.Where(Function(t) nombre.Equals(t.Name, StringComparison.OrdinalIgnoreCase) OrElse
                                                               nombre.Equals(t.FullName, StringComparison.OrdinalIgnoreCase)).ToList()
        If hallados.Count = 0 Then
            hallados = formularios.Where(Function(t) nombre.Equals(t.Assembly.GetName().Name, StringComparison.OrdinalIgnoreCase) AndAlso
                                             t.GetProperty("Instance", BindingFlags.Public Or BindingFlags.Static) IsNot Nothing).ToList()
        End If
        If hallados.Count = 1 Then Return hallados(0)
        If hallados.Count = 0 Then Throw New ArgumentException("ninguna biblioteca referenciada tiene el formulario " & nombre & ".")
        Throw New ArgumentException("hay varios formularios " & nombre & " (" & String.Join(", ", hallados.Select(Function(t) t.FullName)) &
                                    "): dé el nombre completo o el de su biblioteca.")
    End Function

    ' Sends one mail with an attachment through Correo.Enviar to the SMTP server ServidorCorreo
    ' (netDumbster) started here on a free port of this machine, and returns the message as the
    ' server received it. Correo.Enviar deletes the attachment afterwards when eliminarAdjuntos is set.
    Public Function EnviarCorreo(Optional ByVal eliminarAdjuntos As Boolean = True) As MimeKit.MimeMessage
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        Dim inicio As New ProcessStartInfo("dotnet", """" & Path.Combine(Path.GetDirectoryName(GetType(Anfitrion).Assembly.Location), "ServidorCorreo", "ServidorCorreo.dll") & """ " & puerto) With
            {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using servidor As Process = Process.Start(inicio)
            Try
                If servidor.StandardOutput.ReadLine() <> "LISTO" Then Throw New InvalidOperationException("el servidor SMTP no arrancó.")
                Dim adjunto As String = Path.Combine(Path.GetTempPath(), "Anfitrion-adjunto.txt")
                File.WriteAllText(adjunto, "Adjunto del ejemplo Anfitrion.")
                Dim correo As New Emailer.Correo With {.Destinatario = "cliente@elrivo.example", .Asunto = "Ejemplo Anfitrion",
                    .Body = "<p>Correo enviado por el ejemplo Anfitrion.</p>", .CC = New String() {}, .BCC = New String() {}, .Adjuntos = {adjunto}}
                Dim configuracion As New Emailer.ConfiguracionCorreo With {.host = "127.0.0.1", .puerto = puerto,
                    .CredencialMail = "anfitrion", .CredencialPassword = "anfitrion", .CorreoDeEnvio = "anfitrion@elrivo.example"}
                Dim log As String = ""
                correo.Enviar(configuracion, log, eliminarAdjuntos)
                Dim linea As String = servidor.StandardOutput.ReadLine()
                If linea Is Nothing OrElse Not linea.StartsWith("MENSAJE ") Then Throw New InvalidOperationException("el servidor SMTP no recibió el correo: " & log)
                Return MimeKit.MimeMessage.Load(New MemoryStream(Convert.FromBase64String(linea.Substring(8))))
            Finally
                servidor.StandardInput.Close()
                servidor.WaitForExit(5000)
            End Try
        End Using
    End Function

End Module
