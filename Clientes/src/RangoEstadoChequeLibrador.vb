' Windows form that collects report filters for received cheques: client, bank and seller ranges,
' a due-date range, a cheque state and a report currency. It then hands a filter string and a date
' window to the report builder and opens the report in a separate viewer window. On load it styles
' the direct child controls, fills the currency and state combos, sets captions, and restores
' window state and gradient colours from OndaNet.xml; it writes those settings back on closing.
' The Mostrar button runs Validaciones, ArmarCondicion, MesesAfectados and EstadisticoCompras in
' that order, passing results through the fields condiciones, fechadesde and fechahasta. Lookups
' share the global Campo_clave_tablas, and ComboBox5.Tag holds the chosen currency code.
Imports Funcion.Cadenas
Imports System.Xml
Imports System.Reflection
Imports System.IO
Public Class RangoEstadoChequeLibrador
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the data source that EstadisticoCompras passes to the report.
    ''' </summary>
    Private SentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Shared helper for lookups, range validation, condition building, currency lists and exchange
    ''' rates used throughout the form.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    Private condiciones As String = ""
    Private orden As String = ""
    Private existencia As Long = 0
    Private costo As Long = 0
    Private moneda_informe As Long = 0
    ''' <summary>
    ''' Only placeholders: MesesAfectados always overwrites both dates with a full dd/mm/yyyy string
    ''' before the report is built.
    ''' </summary>
    Private fechadesde As String = "01/01/"
    Private fechahasta As String = "31/12/"
    Dim ann As New Funcion.Sistema
    Private CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    ''' <summary>
    ''' Names of the gradient colours, captured only when a picker changes; the Closing handler
    ''' writes them to OndaNet.xml.
    ''' </summary>
    Private Color1 As String
    Private Color2 As String
    ''' <summary>
    ''' Reader used by cargarcombobox5; it is closed there before the combo's selection changes, so
    ''' the change handler can run its own queries.
    ''' </summary>
    Private dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' DECIMALES value of the selected currency; DecimalMoneda turns it into canDecimales, which is
    ''' either 0 or CANDECIMALESIMPORTE.
    ''' </summary>
    Private decimales As Integer
    Private canDecimales As Integer
    Private modo As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Both colour pickers share this handler: Refresh repaints the gradient through
    ''' OnPaintBackground, then the colour names are stored for saving.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        '************************************
        ' We've just changed one of the
        ' colours, refresh form
        '************************************
        Me.Refresh()
        ' Color.Name gives the colour's name for a named colour, which Configuraciones can later
        ' hand back to Color.FromName.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString

    End Sub

    ''' <summary>
    ''' Replaces the default background with a gradient across the whole client area. A zero-sized
    ''' client area, as when the form is minimized, makes the LinearGradientBrush constructor throw;
    ''' the empty Catch lets painting go on without a background instead of failing.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim elBrush As Brush = Nothing
        Try
            ' ForwardDiagonal runs the blend from the top-left corner (TopLeftColor) to the
            ' bottom-right corner (BottomRightColor).
            elBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(elBrush, Me.ClientRectangle)
        Catch
        Finally
            ' The brush is disposed on every path because a new brush is created on each paint.
            If Not elBrush Is Nothing Then elBrush.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The gradient brush is sized to ClientRectangle, so a resize must repaint or the old gradient
    ''' would be stretched or clipped.
    ''' </summary>
    Private Sub RangoEstadisticoCompras_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads per-user settings from OndaNet.xml in the assembly's folder. A key value of "1"
    ''' maximizes the form and any other value sets it to Normal; the two colour keys go through
    ''' Color.FromName. Only "add" children of configuration/Usuario are read, and each must carry
    ''' key and value attributes.
    ''' </summary>
    Public Sub Configuraciones()
        '****************************
        'Obtengo la ruta del ensamblado actual y convierte en String
        'y cargo toda la ruta en objDiskFile
        '****************************
        Dim ensambladoActual As Assembly = Assembly.GetExecutingAssembly
        ' Location is the full path of the assembly file, so the file name must be stripped before
        ' the config name is appended.
        Dim objdiskfile As String = ensambladoActual.Location
        '****************************
        'Guardo en strAccessFileName toda la ruta
        '***************************
        Dim strAccessFileName As String = objdiskfile
        '****************************
        'Tomo la informacion solo hasta el directorio \bin\..."
        'la cruda es hasta /bin/reps/factura.rpt por eso nececitamos solo el directorio "\bin\..."
        '****************************
        strAccessFileName = Path.GetDirectoryName(objdiskfile)
        '****************************
        'Guardamos la ruta de OndaNet.xml
        '***************************
        Dim ConfigFile As New FileInfo(strAccessFileName & "\OndaNet.xml")
        '****************************
        'Cargamos el archivo xml
        '***************************
        Dim configDoc As New XmlDocument
        ' A missing or malformed file makes Load throw, and nothing in this method catches it, so
        ' the error leaves the form's Load handler.
        configDoc.Load(ConfigFile.FullName)
        Dim node As XmlNode
        ' The XmlNode indexer returns the first child element with that name; if configuration or
        ' Usuario is absent it yields Nothing and the loop cannot run.
        For Each node In configDoc("configuration")("Usuario")
            If node.Name = "add" Then
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesCliente" Then
                    If node.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor1" Then
                    TopLeftColor.Color = Color.FromName(node.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor2" Then
                    BottomRightColor.Color = Color.FromName(node.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors Configuraciones: the same three keys are rewritten from the current window state and
    ''' the stored colour names, and the file is saved. Only keys already present are updated; no
    ''' new "add" nodes are created. The handler runs on every close, including the Esc key handled
    ''' by Salir.
    ''' </summary>
    Private Sub RangoEstadisticoCompras_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '****************************
        'ACTUALIZACION DE LA BASE XML
        '****************************
        '****************************
        'Obtengo la ruta del ensamblado actual y convierte en String
        'y cargo toda la ruta en objDiskFile
        '****************************
        Dim ensambladoActual As Assembly = Assembly.GetExecutingAssembly
        Dim objdiskfile As String = ensambladoActual.Location
        '****************************
        'Guardo en strAccessFileName toda la ruta
        '***************************
        Dim strAccessFileName As String = objdiskfile
        '****************************
        'Tomo la informacion solo hasta el directorio \bin\..."
        'la cruda es hasta /bin/reps/factura.rpt por eso nececitamos solo el directorio "\bin\..."
        '****************************
        strAccessFileName = Path.GetDirectoryName(objdiskfile)
        '****************************
        'Guardamos la ruta de OndaNet.xml
        '***************************
        Dim ConfigFile As New FileInfo(strAccessFileName & "\OndaNet.xml")
        '****************************
        'Cargamos el archivo xml
        '***************************
        Dim configDoc As New XmlDocument
        configDoc.Load(ConfigFile.FullName)
        Dim node As XmlNode
        For Each node In configDoc("configuration")("Usuario")
            If node.Name = "add" Then
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesCliente" Then
                    ' Both Normal and Minimized are saved as "0", so a form closed while minimized
                    ' reopens in Normal state.
                    If Me.WindowState = FormWindowState.Maximized Then
                        node.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        node.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor1" Then
                    node.Attributes.GetNamedItem("value").Value = Color1
                End If
                If node.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor2" Then
                    node.Attributes.GetNamedItem("value").Value = Color2

                End If
            End If
        Next
        ' Save rewrites the whole document, so the entries this form did not touch are kept as
        ' they were loaded.
        configDoc.Save(ConfigFile.FullName)
    End Sub

    ''' <summary>
    ''' Applies fonts and colours and hooks the Esc key, but only on the direct children of
    ''' elControl; controls inside a GroupBox are not visited. Matching uses the runtime type name
    ''' as a string, so a subclass with another name is skipped. Each size is the global TAMANO
    ''' value plus 0.25 points.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim objFunciones As New Funcion.Funcion
        Dim tam1 As Single = TAMANO1 + 0.25
        Dim tam2 As Single = TAMANO2 + 0.25
        Dim tam3 As Single = TAMANO3 + 0.25
        Dim tam4 As Single = TAMANO4 + 0.25
        Dim ctl As Control
        For Each ctl In elControl.Controls
            ' A ComboBox matches this block and the ComboBox block below; the later block runs
            ' last, so combos end up with tam3 and CONCOLOR3.
            If ctl.GetType.Name = "TextBox" Or ctl.GetType.Name = "RadioButton" Or ctl.GetType.Name = "TxtConta" Or ctl.GetType.Name = "ComboBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' ColorRed, ColorGreen and ColorBlue split a CONCOLOR value into components; CByte
                ' requires each to be between 0 and 255.
                ctl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR1)), CByte(objFunciones.ColorGreen(CONCOLOR1)), CByte(objFunciones.ColorBlue(CONCOLOR1)))
            End If
            If ctl.GetType.Name = "Label" Or ctl.GetType.Name = "GroupBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR2)), CByte(objFunciones.ColorGreen(CONCOLOR2)), CByte(objFunciones.ColorBlue(CONCOLOR2)))
            End If
            If ctl.GetType.Name = "CheckBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR4)), CByte(objFunciones.ColorGreen(CONCOLOR4)), CByte(objFunciones.ColorBlue(CONCOLOR4)))
            End If
            If ctl.GetType.Name = "Button" Then
                ctl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR3)), CByte(objFunciones.ColorGreen(CONCOLOR3)), CByte(objFunciones.ColorBlue(CONCOLOR3)))
            End If
            If ctl.GetType.Name = "ComboBox" Then
                ctl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ctl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR3)), CByte(objFunciones.ColorGreen(CONCOLOR3)), CByte(objFunciones.ColorBlue(CONCOLOR3)))
            End If
            ' Every visited child gets Salir, so Esc closes the form from any of them; the
            ' control's own KeyPress handlers still run as well.
            AddHandler ctl.KeyPress, AddressOf Salir
        Next
    End Sub

    ''' <summary>
    ''' Character 27 is Esc.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The string "0" means there is nothing to show; descripcion_rango results are passed in
    ''' unchanged, so a "0" result produces no popup. Otherwise the popup is set to show itself and
    ''' then fade and hide automatically.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "OndaNet"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox15.Text = ""
        TextBox16.Text = ""
        TextBox17.Text = ""
        TextBox18.Text = ""
        Label52.Text = ""
        Label53.Text = ""
        Label6.Text = ""
        Label7.Text = ""
        Label10.Text = ""
        Label11.Text = ""
        Label23.Text = ""
        Label24.Text = ""
        ComboBox5.Items.Clear()
        ' Reloading the currency combo also resets ComboBox5.Tag to the preferred currency's code.
        cargarcombobox5()
        ComboBox5.Enabled = True
        RadioButton1.Checked = True
        ComboBox3.Items.Clear()
        cargarcombobox3()
        ComboBox3.SelectedIndex = 0
        ' Clears the global lookup result so a code chosen in an earlier search is not reused.
        Campo_clave_tablas = 0

        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Fills the currency combo for the company and selects the currency whose PRIORIDAD is 1. If
    ''' several rows have priority 1, the last one wins; if none has it, index 0 is selected and Tag
    ''' keeps "0". Example: rows A (PRIORIDAD 0) then B (PRIORIDAD 1) give SelectedIndex 1 and Tag
    ''' set to B's CODMONEDA.
    ''' </summary>
    Private Sub cargarcombobox5()
        Dim indice As Integer = 0
        dr = sentFuncion.lista_moneda(EmpCodigo)
        ' Default currency code used when no row has priority 1.
        ComboBox5.Tag = "0"
        While dr.Read
            ComboBox5.Items.Add(dr("DESMONEDA"))
            If dr("PRIORIDAD") = 1 Then
                ComboBox5.Tag = dr("CODMONEDA")
                indice = ComboBox5.Items.Count - 1
            End If
        End While
        ' The reader is closed before SelectedIndex is set, so the change handler can open its own
        ' queries.
        dr.Close()
        ' With no rows this assignment throws. If the combo raises SelectedIndexChanged here, its
        ' handler replaces Tag with the code of the selected currency and reloads decimals and
        ' rate.
        ComboBox5.SelectedIndex = indice
    End Sub

    ''' <summary>
    ''' Sets all visible captions and tooltips; the &amp; in the button texts gives Alt+M and Alt+L
    ''' access keys. TxtMoneda1 is given CANDECIMALESIMPORTE decimals for the exchange rate.
    ''' </summary>
    Public Sub texto()
        Label1.Text = "Desde Codigo"
        Label12.Text = "Hasta Codigo"
        Label2.Text = "Desde Banco"
        Label13.Text = "Hasta Banco"
        Label8.Text = "Desde Fecha Mov."
        Label32.Text = "Hasta Fecha Mov."
        Label50.Text = "Desde Vendedor"
        Label51.Text = "Hasta Vendedor"
        Label3.Text = "Estado"
        CheckBox3.Text = "Listar Todos"
        Label30.Text = "Moneda"
        Label29.Text = "Cotización"
        RadioButton1.Text = "Todos en Moneda del Informe"
        RadioButton2.Text = "Totales en Moneda del Informe"
        GroupBox3.Text = "Moneda del informe"
        GroupBox5.Text = "Opciones"
        TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        cmdMostrar.Text = "&Mostrar"
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        cmdLimpiar.Text = "&Limpiar"
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    Private Sub cargarcombobox3()
        Dim sql As String
        Dim midb As New BD.ABD
        Dim cn As SqlClient.SqlConnection
        Dim cm As New SqlClient.SqlCommand
        ComboBox3.Items.Add("TODOS")
        cn = midb.Abrir
        sql = ""

        ' The company code is sent as a parameter rather than joined into the SQL text.
        sql = "SELECT CODESTADO AS CODIGO, DESESTADO AS ESTADO FROM ESTADOCHEQUE  WHERE CODEMPRESA = @CODEMPRESA "
        Try
            cm = New SqlClient.SqlCommand(sql, cn)
            cm.Parameters.AddWithValue("@CODEMPRESA", EmpCodigo)
            Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader()
            ' The empty Catch means a read error leaves whatever states were already added; the
            ' Finally still closes the reader and the connection.
            Try
                While dr.Read()
                    ComboBox3.Items.Add(dr("ESTADO"))
                End While

            Catch
            Finally
                dr.Close()
                cn.Close()
                midb.Cerrar(cn)
            End Try

        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: Limpiar fills ComboBox5 and sets its Tag, which DecimalMoneda and
    ''' MonedaCotizacion read. Configuraciones runs after the controls are filled, so the restored
    ''' window state and colours apply to a populated form.
    ''' </summary>
    Private Sub RangoEstadoChequeClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
        DecimalMoneda()
        MonedaCotizacion()
    End Sub

    ''' <summary>
    ''' Shows the shared search dialog modally after storing the table and field names in globals
    ''' that the dialog reads. On OK, Campo_clave_tablas receives the chosen code; on any other
    ''' result it stays 0.
    ''' </summary>
    Public Sub BuscarCodigo(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal ordenbusqueda As Long = 0)
        Dim buscador As New BuscarCodigo
        Dim resultado As Parametros
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion
        NombreTablaBus = nombre_tabla
        buscador.Text = nombre_tabla
        buscador.ShowDialog()
        If buscador.DialogResult = Windows.Forms.DialogResult.OK Then
            resultado = buscador.ResultadoBusqueda
            Campo_clave_tablas = resultado.CodBuscar
        End If
        buscador.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as BuscarCodigo; the search globals and Campo_clave_tablas are set in the same
    ''' way.
    ''' </summary>
    Public Sub Buscar_tabla(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal where As String = "", Optional ByVal ordenbusqueda As Long = 0)
        Dim buscador As New BuscarCodigo
        Dim resultado As Parametros
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion
        NombreTablaBus = nombre_tabla
        buscador.Text = nombre_tabla
        buscador.ShowDialog()
        If buscador.DialogResult = Windows.Forms.DialogResult.OK Then
            resultado = buscador.ResultadoBusqueda
            Campo_clave_tablas = resultado.CodBuscar
        End If
        buscador.Dispose()
    End Sub
    ''' <summary>
    ''' Enter moves to TextBox18. The '*' key opens the seller search and binds the text box to
    ''' NUMCODIGO for the code found in Campo_clave_tablas. The seller's description is shown in
    ''' Label52, and the '*' is then swallowed so it never reaches the text. The other range boxes
    ''' use the same pattern with their own table and label.
    ''' </summary>
    Private Sub TextBox17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox17.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox18.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet

            ' The trailing empty strings fill the remaining parameters of the search routine.
            Call Buscar_Tabla_Ultimo("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Vendedor", "", "", "", "", "", "", "", "", "", "", "")
            ' Existing bindings are removed first because adding a second binding to the Text
            ' property of the same control throws.
            TextBox17.DataBindings.Clear()
            q.Dispose()
            q.Clear()
            ' The dataset comes from the global lookup result; NUMCODIGO is the column the binding
            ' below reads.
            q = sentFuncion.DsRecorrerTabla("NUMVENDEDOR", "VENDEDOR", "CODVENDEDOR", Campo_clave_tablas, EmpCodigo)
            TextBox17.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label52.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "CODVENDEDOR", Campo_clave_tablas, EmpCodigo)
            ' Descripcion_Tabla returns "0" when it finds no description, which is shown as an
            ' empty label.
            If Label52.Text = "0" Then
                Label52.Text = ""
            End If

            e.Handled = True
        End If

        ' KeyAscii is a copy of the typed character, so this only suppresses a NUL character.
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox18_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox18.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox15.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet

            Call Buscar_Tabla_Ultimo("VENDEDOR", "DESVENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "Vendedor", "", "", "", "", "", "", "", "", "", "", "")
            TextBox18.DataBindings.Clear()
            q.Dispose()
            q.Clear()
            q = sentFuncion.DsRecorrerTabla("NUMVENDEDOR", "VENDEDOR", "CODVENDEDOR", Campo_clave_tablas, EmpCodigo)
            TextBox18.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label53.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "CODVENDEDOR", Campo_clave_tablas, EmpCodigo)
            If Label53.Text = "0" Then
                Label53.Text = ""
            End If

            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Client range start: Enter goes to TextBox2; '*' searches CLIENTES, whose description is the
    ''' trimmed surname and first name joined by a space.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox2.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet
            Call Buscar_Tabla_Ultimo("CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Cliente", "", "", "", "", "", "", "", "", "", "", "")
            TextBox1.DataBindings.Clear()
            q.Dispose()
            q.Clear()
            q = sentFuncion.DsRecorrerTabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            TextBox1.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label6.Text = sentFuncion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            If Label6.Text = "0" Then
                Label6.Text = ""
            End If
            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox3.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet
            Call Buscar_Tabla_Ultimo("CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Cliente", "", "", "", "", "", "", "", "", "", "", "")

            TextBox2.DataBindings.Clear()
            q.Dispose()
            q.Clear()
            q = sentFuncion.DsRecorrerTabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            TextBox2.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label7.Text = sentFuncion.Descripcion_Tabla("RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            If Label7.Text = "0" Then
                Label7.Text = ""
            End If
            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Bank range start: CODBANCO serves as both code and number here, so the bound text shows the
    ''' bank code itself.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox4.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet

            Call Buscar_Tabla_Ultimo("BANCO", "DESBANCO", "CODBANCO", "CODBANCO", "Banco", "", "", "", "", "", "", "", "", "", "", "")
            TextBox3.DataBindings.Clear()

            q.Dispose()
            q.Clear()
            q = sentFuncion.DsRecorrerTabla("CODBANCO", "BANCO", "CODBANCO", Campo_clave_tablas, EmpCodigo)
            TextBox3.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label10.Text = sentFuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", Campo_clave_tablas, EmpCodigo)
            If Label10.Text = "0" Then
                Label10.Text = ""
            End If

            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Enter from the last bank field moves to the seller range, keeping the Enter chain 1, 2, 3,
    ''' 4, 17, 18, 15, 16, then Mostrar.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox17.Focus()
        If KeyAscii = 42 Then
            Dim q As New DataSet

            Call Buscar_Tabla_Ultimo("BANCO", "DESBANCO", "CODBANCO", "CODBANCO", "Banco", "", "", "", "", "", "", "", "", "", "", "")
            TextBox4.DataBindings.Clear()

            q.Dispose()
            q.Clear()
            q = sentFuncion.DsRecorrerTabla("CODBANCO", "BANCO", "CODBANCO", Campo_clave_tablas, EmpCodigo)
            TextBox4.DataBindings.Add(New Binding("Text", q, "Table.NUMCODIGO"))
            Label11.Text = sentFuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", Campo_clave_tablas, EmpCodigo)
            If Label11.Text = "0" Then
                Label11.Text = ""
            End If

            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Date entry filter: only '/', digits, Backspace, Enter and space are let through; any other
    ''' key becomes 0 and is swallowed. When the text already has 2 or 5 characters, a '/' is
    ''' appended before the typed key. For example, after the day digits "12", typing the first
    ''' month digit gives "12/" and then that digit.
    ''' </summary>
    Private Sub TextBox15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox15.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim j As Object = "/0123456789" & Chr(8) & Chr(13) & " "
        ' InStr returns 0 when the character is not in the allowed set.
        If InStr(CStr(j), Chr(CInt(KeyAscii))) = 0 Then
            KeyAscii = 0
        Else
            ' Enter and space also trigger the slash at lengths 2 and 5; only Backspace is
            ' excluded. AppendText always writes at the end, whatever the caret position.
            If KeyAscii <> 8 And (TextBox15.Text.Length = 2 Or TextBox15.Text.Length = 5) Then
                TextBox15.AppendText("/")
            End If
            If KeyAscii = 13 Then TextBox16.Focus()
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox16.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim j As Object = "/0123456789" & Chr(8) & Chr(13) & " "
        If InStr(CStr(j), Chr(CInt(KeyAscii))) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii <> 8 And (TextBox16.Text.Length = 2 Or TextBox16.Text.Length = 5) Then
                TextBox16.AppendText("/")
            End If

            ' Enter in the last date field puts focus on the Mostrar button.
            If KeyAscii = 13 Then cmdMostrar.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Up and Down arrows walk the same ring as Enter: 1, 2, 3, 4, 17, 18, 15, 16 and back to 1;
    ''' the other KeyDown handlers follow this ring.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox16.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox17.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' The dates come after the seller range in the ring, so Up from the "Desde" date goes to
    ''' TextBox18.
    ''' </summary>
    Private Sub TextBox15_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox15.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox18.Focus()
            Case Keys.Down
                TextBox16.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Down from the last date wraps around to the first client field.
    ''' </summary>
    Private Sub TextBox16_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox16.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox15.Focus()
            Case Keys.Down
                TextBox1.Focus()
        End Select
    End Sub
    Private Sub TextBox17_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox17.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox18.Focus()
        End Select
    End Sub

    Private Sub TextBox18_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox18.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox17.Focus()
            Case Keys.Down
                TextBox15.Focus()
        End Select
    End Sub
    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub
    ''' <summary>
    ''' Validaciones must pass first because it also rewrites the date fields in normalized form;
    ''' ArmarCondicion and MesesAfectados then read those fields, and EstadisticoCompras uses the
    ''' results of both.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click

        If Validaciones() = True Then
            ArmarCondicion()
            MesesAfectados()
            EstadisticoCompras()

        End If
    End Sub
    Private Sub ArmarCondicion()
        condiciones = ""
        If CheckBox3.Checked = False Then
            condiciones = sentFuncion.armar_condiciones_informe(condiciones, "C.NUMCLIENTE", TextBox1, TextBox2, 10, 0)
            condiciones = sentFuncion.armar_condiciones_informe(condiciones, "B.NUMBANCO", TextBox3, TextBox4, 10, 0)
            If Not ComboBox3.Text = "TODOS" Then
                ' The state text is turned back into its CODESTADO by description. For example, a
                ' state whose code is 3 appends "AND E.CODESTADO = 3 " to condiciones.
                Dim estado As Long = sentFuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "DESESTADO", ComboBox3.Text, EmpCodigo)
                condiciones = condiciones & "AND E.CODESTADO = " & estado & " "
            End If

            ' Due-date range on CR.FECHAVCTO, using the date fields already normalized by
            ' Validaciones.
            condiciones = sentFuncion.armar_condiciones_informe(condiciones, "CR.FECHAVCTO", TextBox15, TextBox16, 10, 0)
            condiciones = sentFuncion.armar_condiciones_informe(condiciones, "VN.NUMVENDEDOR", TextBox17, TextBox18, 10, 0)
        End If
    End Sub

    Public Sub MesesAfectados()
        If TextBox15.Text.Trim = "" And TextBox16.Text.Trim = "" Then
            ' The year is taken as the last four characters of the short date string, which
            ' assumes the culture's short date ends with a four-digit year.
            fechadesde = "01/01/" & Derecha(Date.Now.ToShortDateString, 4)
            fechahasta = "31/12/" & Derecha(Date.Now.ToShortDateString, 4)
        Else
            If TextBox16.Text.Trim = "" Then
                fechadesde = TextBox15.Text
                fechahasta = "31/12/" & Derecha(TextBox15.Text, 4)
            Else
                If TextBox15.Text.Trim = "" Then
                    fechadesde = "01/01/" & Derecha(TextBox16.Text, 4)
                    fechahasta = TextBox16.Text
                Else
                    fechadesde = TextBox15.Text
                    fechahasta = TextBox16.Text
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the client, bank and seller ranges and the two dates, and stops at the first failure
    ''' with a popup. Each date that parses is written back as CDate's result, which normalizes it
    ''' to the current short date format. Equal Desde and Hasta dates pass because the comparison is
    ''' strict.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If sentFuncion.validated_rango_informe(TextBox1, TextBox2) = False Then
            Call Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
            Validaciones = False
            Exit Function
        End If
        If sentFuncion.validated_rango_informe(TextBox3, TextBox4) = False Then
            Call Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
            Validaciones = False
            Exit Function
        End If
        If TextBox15.Text.Trim.Length <> 0 Or TextBox16.Text.Trim.Length <> 0 Then
            If TextBox15.Text.Trim <> "" Then
                Try
                    ' Assigning the Date to Text converts it back to a string in the current
                    ' culture's short date format.
                    TextBox15.Text = CDate(TextBox15.Text)
                Catch ex As Exception
                    Call Mensaje("La Fecha Desde esta mal escrita")
                    TextBox15.Focus()
                    Validaciones = False
                    Exit Function
                Finally
                End Try
            End If
            If TextBox16.Text.Trim <> "" Then
                Try
                    TextBox16.Text = CDate(TextBox16.Text)
                Catch ex As Exception
                    Call Mensaje("La Fecha Hasta esta mal escrita")
                    TextBox16.Focus()
                    Validaciones = False
                    Exit Function
                End Try
            End If
            If TextBox15.Text.Trim.Length <> 0 And TextBox16.Text.Trim.Length <> 0 Then
                If CDate(TextBox16.Text) < CDate(TextBox15.Text) Then
                    Call Mensaje("La fecha desde debe ser Menor")
                    TextBox16.Focus()
                    Validaciones = False
                    Exit Function
                End If
            End If
        End If
        ' The seller range is checked last, after both dates are already normalized.
        If sentFuncion.validated_rango_informe(TextBox17, TextBox18) = False Then
            Call Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
            Validaciones = False
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' A non-empty seller number must exist in VENDEDOR; if not, the label is cleared and a popup
    ''' is shown, but the typed text is kept. An empty field just clears the label.
    ''' </summary>
    Private Sub TextBox17_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.Validated
        If TextBox17.Text.Trim.Length > 0 Then
            If Not sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, EmpCodigo) Then
                Label52.Text = ""
                Call Mensaje("Vendedor no esta definido")
            Else
                Label52.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox17.Text, EmpCodigo)
            End If
        Else
            Label52.Text = ""
        End If
    End Sub
    Private Sub TextBox18_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox18.Validated
        If TextBox18.Text.Trim.Length > 0 Then
            If Not sentFuncion.Validar_Tabla_cod_string("NUMVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, EmpCodigo) Then
                Label53.Text = ""
                Call Mensaje("Vendedor no esta definido")
            Else
                Label53.Text = sentFuncion.Descripcion_Tabla("DESVENDEDOR", "VENDEDOR", "NUMVENDEDOR", TextBox18.Text, EmpCodigo)
            End If
        Else
            Label53.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' descripcion_rango fills Label6 from the typed client number and returns a message, where "0"
    ''' means nothing to report.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Dim Mi_Mensaje As String = sentFuncion.descripcion_rango(TextBox1, Label6, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo)
        Call Mensaje(Mi_Mensaje)
    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Dim Mi_Mensaje As String = sentFuncion.descripcion_rango(TextBox2, Label7, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo)
        Call Mensaje(Mi_Mensaje)
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Dim Mi_Mensaje As String = sentFuncion.descripcion_rango(TextBox3, Label10, "CODBANCO", "BANCO", "DESBANCO", EmpCodigo)
        Call Mensaje(Mi_Mensaje)
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Dim Mi_Mensaje As String = sentFuncion.descripcion_rango(TextBox4, Label11, "CODBANCO", "BANCO", "DESBANCO", EmpCodigo)
        Call Mensaje(Mi_Mensaje)
    End Sub
    ''' <summary>
    ''' Normalizes the Desde date. It is cleared and refocused when it is later than a filled Hasta
    ''' date or when CDate cannot parse it.
    ''' </summary>
    Private Sub TextBox15_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.Validated
        If TextBox15.Text.Trim.Length <> 0 Then
            Try
                TextBox15.Text = CDate(TextBox15.Text)
                If TextBox16.Text.Trim.Length <> 0 Then
                    If CDate(TextBox16.Text) < CDate(TextBox15.Text) Then
                        Call Mensaje("La fecha desde debe ser menor")
                        TextBox15.Text = ""
                        TextBox15.Focus()
                    End If
                End If
            Catch ex As Exception
                Call Mensaje("La fecha esta mal escrita")
                TextBox15.Text = ""
                TextBox15.Focus()
            Finally
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Normalizes the Hasta date and clears it when it is earlier than Desde or unparsable. Both
    ''' dates must also share the last four characters, for example 15/12/YYYY and 10/01/YYYY+1
    ''' fail. Validaciones repeats the order check but not this same-year check.
    ''' </summary>
    Private Sub TextBox16_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox16.Validated
        If TextBox16.Text.Trim.Length <> 0 Then
            Try
                TextBox16.Text = CDate(TextBox16.Text)
                If TextBox15.Text.Trim.Length <> 0 Then
                    If CDate(TextBox15.Text) > CDate(TextBox16.Text) Then
                        Call Mensaje("La fecha Hasta debe ser mayor")
                        TextBox16.Text = ""
                        TextBox16.Focus()
                        Exit Sub
                    End If
                    If Derecha(TextBox15.Text, 4) <> Derecha(TextBox16.Text, 4) Then
                        Call Mensaje("La Fecha Hasta debe estar dentro del mismo año")
                        TextBox16.Text = ""
                        TextBox16.Focus()
                    End If
                End If
            Catch ex As Exception
                Call Mensaje("La fecha esta mal escrita")
                TextBox16.Text = ""
                TextBox16.Focus()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Looks up DECIMALES for the currency code in ComboBox5.Tag. Any non-zero value selects the
    ''' fixed CANDECIMALESIMPORTE rather than the table's own count.
    ''' </summary>
    Public Sub DecimalMoneda()
        decimales = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", ComboBox5.Tag, EmpCodigo)
        If decimales = 0 Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If

    End Sub

    ''' <summary>
    ''' Today's date as dd/MM/yyyy, with the slashes added literally so the separator does not
    ''' depend on the culture.
    ''' </summary>
    Private Function funFecha() As String
        Dim MiFecha As String = Format(Now, "dd")
        MiFecha = MiFecha & "/" & Format(Now, "MM")
        MiFecha = MiFecha & "/" & Format(Now, "yyyy")
        Return MiFecha
    End Function

    ''' <summary>
    ''' Fetches the currency's rate for today and copies Cotizacion1Venta into TxtMoneda1 through a
    ''' temporary binding. The binding is cleared at once, so the text stays but is no longer tied
    ''' to the dataset. When no rate exists, CDec on the empty text throws, so a message box
    ''' appears, and the Finally adds the "no rate" popup.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim DsMoneda As New DataSet
            DsMoneda = sentFuncion.Moneda_Cotizacion(EmpCodigo, ComboBox5.Tag, funFecha)
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.DataBindings.Add(New Binding("Text", DsMoneda, "Table.Cotizacion1Venta"))

            Dim cotizacion As Decimal
            TxtMoneda1.DataBindings.Clear()
            ' CDec requires the bound text to be numeric; empty or non-numeric text goes to the
            ' Catch.
            cotizacion = CDec(TxtMoneda1.Text)
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            If TxtMoneda1.Text.Length = 0 Then
                Call Mensaje("No existe una cotización cargada para la fecha " & funFecha() & " , por favor ingrese una")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps the selected description back to CODMONEDA, stores it in Tag, then reloads the decimal
    ''' setting and the rate. The empty-text guard skips this while the combo is cleared.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If ComboBox5.Text.Trim.Length <> 0 Then
            ComboBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "DESMONEDA", ComboBox5.Text, EmpCodigo)
            DecimalMoneda()
            MonedaCotizacion()
        End If
    End Sub
    Private Sub TextBox15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged

    End Sub

    Private Sub TextBox16_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox16.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub

    Private Sub TextBox17_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox17.TextChanged

    End Sub

    Private Sub TextBox18_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox18.TextChanged

    End Sub

    '-----INFORME ESTADO DE CHEQUES POR LIBRADOR-----

    ''' <summary>
    ''' Hands the report the received cheques of condiciones that fall due from fechadesde to
    ''' fechahasta, per drawer and state.
    ''' </summary>
    Private Sub EstadisticoCompras()
        Dim rpt As New Reportes.infEstadoChequeLibrador
        Dim ver As New VerInformes
        ' The report data is built from the company, the date window from MesesAfectados and the
        ' filter from ArmarCondicion, so all three must be current before this call.
        rpt.SetDataSource(SentInformes.InfEstadoChequeLibrador(EmpCodigo, EmpDescripcion, fechadesde, fechahasta, condiciones))
        ver.MyCrystalReportViewer1.DisplayGroupTree = False
        ver.MyCrystalReportViewer1.ReportSource = rpt
        ver.WindowState = FormWindowState.Maximized
        ' Show opens the viewer without blocking, so this form stays usable and each Mostrar opens
        ' another viewer window.
        ver.Show()
    End Sub

    ''' <summary>
    ''' The last cantidad characters of texto (all of it when shorter).
    ''' </summary>
    Private Function Derecha(ByVal texto As String, ByVal cantidad As Integer) As String
        Return Microsoft.VisualBasic.Right(texto, cantidad)
    End Function
End Class
