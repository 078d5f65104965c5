Imports System.IO
Imports System.Xml

' The screens' tests (tests/Clientes.Tests) fill the forms' Friend controls.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Clientes.Tests")>

''' <summary>
''' The program's globals and shared routines, reached as Principal.X and unqualified. Sub Main
''' reads the user, company, branch, system and PC codes from OndaNet.xml beside the program,
''' looks up their descriptions in the database and opens MDIClientes2.
''' </summary>
Public Module Principal

#Region "Globales"
    Public UsuCodigo As Long
    Public UsuDescripcion As String = ""
    Public UsuNivel As Integer
    Public UsuPassword As String = ""
    Public EmpCodigo As Long
    Public EmpDescripcion As String = ""
    Public SucCodigo As Long
    Public SucDescripcion As String = ""
    Public NumSistemas As Long
    Public ModuloCodigo As String = ""
    Public IpMaquina As String = ""
    Public nomImpresora As String = ""

    ' Characters a code field accepts: upper-case letters, digits, Backspace, Enter and "*" (search).
    Public StringCadena As String = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZ0123456789" + Chr(8) + Chr(13) + "*"

    ' Decimals of amounts in a currency with decimals, and the screens' font sizes and colours
    ' (colour as an RGB number, R + G * 256 + B * 65536). OndaNet.xml may set each by its name.
    Public CANDECIMALESIMPORTE As Integer = 2
    Public CANDECIMALESCANTIDAD As Integer = 2
    Public TAMANO1 As Single = 8
    Public TAMANO2 As Single = 8
    Public TAMANO3 As Single = 8
    Public TAMANO4 As Single = 8
    Public CONCOLOR1 As Long = 0
    Public CONCOLOR2 As Long = 0
    Public CONCOLOR3 As Long = 0
    Public CONCOLOR4 As Long = 0

    ' Currency numbers (NUMMONEDA) of the local and the second currency.
    Public MONEDA1 As String = ""
    Public MONEDA2 As String = ""

    ' Shared search settings read by BuscarCodigo.
    Public CodigoBus As String = ""
    Public DescripcionBus As String = ""
    Public NumCodigoBus As String = ""
    Public NombreTablaBus As String = ""

    Public funcion As New Funcion.Funcion
    ' The report-data provider the range screens ask for their report's rows.
    Public informe As New SentInformes.Informes
    Public Ver As VerInformes
    Public reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
#End Region

#Region "Inicio"
    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Iniciar()
        ' The first argument may name an older main window: MDI or MdiClientes.
        Dim args() As String = Environment.GetCommandLineArgs()
        Dim opcion As String = If(args.Length > 1, args(1).ToUpper, "")
        Application.Run(If(opcion = "MDI", New MDI, If(opcion = "MDICLIENTES", CType(New MdiClientes, Form), New MDIClientes2)))
    End Sub

    ''' <summary>
    ''' Sets the globals: codes from OndaNet.xml, descriptions and level from the database.
    ''' </summary>
    Public Sub Iniciar()
        LeerConfiguracion(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\OndaNet.xml")
        UsuDescripcion = funcion.Descripcion_Tabla("DESUSUARIO", "USUARIO", "CODUSUARIO", CStr(UsuCodigo), EmpCodigo)
        UsuNivel = Val(funcion.Descripcion_Tabla("NIVELCUENTA", "USUARIO", "CODUSUARIO", CStr(UsuCodigo), EmpCodigo))
        EmpDescripcion = funcion.Descripcion_Tabla("DESEMPRESA", "EMPRESA", "CODEMPRESA", CStr(EmpCodigo), EmpCodigo)
        SucDescripcion = funcion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", CStr(SucCodigo), EmpCodigo)
    End Sub

    ''' <summary>
    ''' Reads the add entries of configuration/Usuario; each key names the global it sets.
    ''' </summary>
    Public Sub LeerConfiguracion(ByVal archivo As String)
        Dim doc As New XmlDocument
        doc.Load(New FileInfo(archivo).FullName)
        For Each node As XmlNode In doc("configuration")("Usuario")
            If node.Name = "add" Then
                Dim valor As String = node.Attributes.GetNamedItem("value").Value
                Select Case node.Attributes.GetNamedItem("key").Value.ToUpper
                    Case "IPMAQUINA" : IpMaquina = valor
                    Case "USUCODIGO" : UsuCodigo = Val(valor)
                    Case "EMPCODIGO" : EmpCodigo = Val(valor)
                    Case "SUCCODIGO" : SucCodigo = Val(valor)
                    Case "NUMSISTEMAS" : NumSistemas = Val(valor)
                    Case "CANDECIMALESIMPORTE" : CANDECIMALESIMPORTE = Val(valor)
                    Case "CANDECIMALESCANTIDAD" : CANDECIMALESCANTIDAD = Val(valor)
                    Case "TAMANO1" : TAMANO1 = Val(valor)
                    Case "TAMANO2" : TAMANO2 = Val(valor)
                    Case "TAMANO3" : TAMANO3 = Val(valor)
                    Case "TAMANO4" : TAMANO4 = Val(valor)
                    Case "CONCOLOR1" : CONCOLOR1 = Val(valor)
                    Case "CONCOLOR2" : CONCOLOR2 = Val(valor)
                    Case "CONCOLOR3" : CONCOLOR3 = Val(valor)
                    Case "CONCOLOR4" : CONCOLOR4 = Val(valor)
                    Case "MONEDA1" : MONEDA1 = valor
                    Case "MONEDA2" : MONEDA2 = valor
                End Select
            End If
        Next
    End Sub
#End Region

#Region "Rutinas"
    ''' <summary>
    ''' Shows a message; "0" is the "nothing to say" answer of the validation routines.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            MsgBox(mensaje_desplegar, MsgBoxStyle.Information, "ElriVo")
        End If
    End Sub

    ''' <summary>
    ''' Shows a message in the form's popup, as the forms' own Mensaje does; without a popup,
    ''' as Mensaje(text).
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String, ByVal win As WinPopup.WinPopup)
        If win Is Nothing Then
            Mensaje(mensaje_desplegar)
            Exit Sub
        End If
        win.WinPopupTitulo = "ElriVo"
        win.WinPopupMensaje = mensaje_desplegar
        win.WinPopupAutoHide = True
        win.WinPopupGosthSpeed = 25
        win.WinPopupAutoShow = True
        win.WinPopupGosth = True
    End Sub

    ''' <summary>
    ''' Gives the direct children of elControl the configured fonts and colours, and closes the
    ''' form with Escape pressed in any of them.
    ''' </summary>
    Public Sub AsignarEventos(ByVal elControl As Control)
        Dim Tamano1 As Single = Principal.TAMANO1 + 0.25
        Dim Tamano2 As Single = Principal.TAMANO2 + 0.25
        Dim Tamano3 As Single = Principal.TAMANO3 + 0.25
        For Each otroControl As Control In elControl.Controls
            Select Case otroControl.GetType.Name
                Case "TextBox", "RadioButton", "TxtConta", "ComboBox", "CheckedListBox", "TxtDate", "DataGrid"
                    otroControl.Font = New Font("Microsoft Sans Serif", Tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    otroControl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR1), funcion.ColorGreen(CONCOLOR1), funcion.ColorBlue(CONCOLOR1))
                Case "Label", "GroupBox"
                    otroControl.Font = New Font("Microsoft Sans Serif", Tamano2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    otroControl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR2), funcion.ColorGreen(CONCOLOR2), funcion.ColorBlue(CONCOLOR2))
                Case "CheckBox"
                    otroControl.Font = New Font("Microsoft Sans Serif", Tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    otroControl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR4), funcion.ColorGreen(CONCOLOR4), funcion.ColorBlue(CONCOLOR4))
                Case "Button", "TxtMoneda"
                    otroControl.Font = New Font("Microsoft Sans Serif", Tamano3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    otroControl.ForeColor = Color.FromArgb(funcion.ColorRed(CONCOLOR3), funcion.ColorGreen(CONCOLOR3), funcion.ColorBlue(CONCOLOR3))
            End Select
            AddHandler otroControl.KeyPress, AddressOf Salir
        Next
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 27 Then
            CType(sender, Control).FindForm().Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Turns a colour name a screen saved (Color.Name) back into the colour: a known colour by its
    ''' name, a custom one by the hexadecimal ARGB value its name holds.
    ''' </summary>
    Public Function ColorDesdeNombre(ByVal nombre As String) As System.Drawing.Color
        Dim argb As Integer
        Dim c As System.Drawing.Color = System.Drawing.Color.FromName(nombre)
        If Not c.IsKnownColor AndAlso Integer.TryParse(nombre, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, argb) Then
            c = System.Drawing.Color.FromArgb(argb)
        End If
        Return c
    End Function
End Module
