' Filter screen for a report on applied collections: it gathers ranges of client, client type,
' voucher type and application date, plus a user and a currency, then builds SQL fragments and
' hands them to a report. Input flows through KeyPress handlers, where Enter moves on and '*'
' opens a lookup that returns its choice in module-level Campo_* variables, and through Validated
' handlers that fill the description labels. cmdMostrar then runs Validaciones, ArmarCondicion and
' InformeCobroAdelantado in that order, and the last two share the fields condiciones,
' condicionesApli and orden. The currency default, its decimals and its exchange rate come from
' MonedaPredeterminada, DecimalMoneda and MonedaCotizacion, which depend on TextBox5.Tag and
' Fecha4. Window state and gradient colors are read from OndaNet.xml on load and written back on
' closing.
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports Funcion
Imports Funcion.funciones
Imports Funcion.Sistema
Imports BD
Imports DbConnection
Imports BaseDeDatos
Imports System.ComponentModel


Public Class RangoCobroAplicacionN

    ''' <summary>
    ''' Report data builder; InformeCobroAdelantado calls its InfCobroAplicacionTotal to obtain the
    ''' report's data source.
    ''' </summary>
    Dim SentInformes As SentInformes.Informes
    ''' <summary>
    ''' Lookup helper used by the Validated handlers and the currency methods; it is created in the
    ''' constructor before InitializeComponent, so it exists when form events fire.
    ''' </summary>
    Dim sentFuncion As Funcion.Funcion
    ''' <summary>
    ''' Names of the gradient corner colors, set in ColorChanged and written to OndaNet.xml by the
    ''' Closing handler.
    ''' </summary>
    Dim Color1 As String
    Dim Color2 As String

    ''' <summary>
    ''' AND clauses for client, client type, voucher type and user; ArmarCondicion rebuilds them
    ''' from scratch on each report request.
    ''' </summary>
    Dim condiciones As String = ""
    ''' <summary>
    ''' AND clause on AR.FECHAAPLICACION only, kept apart from condiciones and passed to the report
    ''' builder as its own argument; it stays empty when both dates are blank.
    ''' </summary>
    Dim condicionesApli As String = ""
    ''' <summary>
    ''' Decimal count for amounts, set by DecimalMoneda from the selected currency's DECIMALES
    ''' column and forwarded to the report.
    ''' </summary>
    Dim canDecimales As Integer
    ''' <summary>
    ''' ORDER BY column alias chosen from ComboBox1, with DESC appended when CheckBox1 is checked.
    ''' </summary>
    Dim orden As String

    Public Sub New()
        MyBase.New()

        SentInformes = New SentInformes.Informes
        sentFuncion = New Funcion.Funcion

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Repaints so OnPaintBackground uses the new corner colors, and records their names so the
    ''' Closing handler can persist them.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        Me.Refresh()
        Color1 = Me.TopLeftColor.Color.Name.ToString
        Color2 = Me.BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Fills the whole client area with a diagonal gradient from TopLeftColor to BottomRightColor
    ''' in place of the default background. The empty Catch swallows any drawing error, and the
    ''' brush is disposed in Finally.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim l As System.Drawing.Brush
        Try
            l = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.TopLeftColor.Color, Me.BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(l, Me.ClientRectangle)
        Catch
        Finally
            If Not (l Is Nothing) Then
                l.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Refresh is needed because the gradient is computed from ClientRectangle, so it must be
    ''' recomputed for the new size.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads OndaNet.xml from the folder of the executing assembly and applies the add elements
    ''' under configuration/Usuario. The key RangoCobroAdelantadoNoAplicados selects a maximized
    ''' window (value 1) or a normal one, and the two Color keys set the gradient corners by color
    ''' name. Keys that are absent leave the designer values in place.
    ''' </summary>
    Sub Configuraciones()
        Dim MiEnsamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim ArchivoConfiguracion As System.IO.FileInfo
        Dim Directorio As String
        Dim Nodo As System.Xml.XmlNode
        Directorio = MiEnsamblado.Location
        Directorio = IO.Path.GetDirectoryName(Directorio)
        ArchivoConfiguracion = New System.IO.FileInfo(Directorio & "\OndaNet.xml")
        Dim xKey As New XmlDocument
        xKey.Load(ArchivoConfiguracion.FullName)
        ' The XmlNode indexer returns Nothing for a missing element, so a file without
        ' configuration/Usuario makes this loop throw.
        For Each Nodo In xKey("configuration")("Usuario")
            If Nodo.Name = "add" Then
                'MAXIMAZAR-------------------------------------------------------------------------
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    If Nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                '-------------------------------------------------------------------------
                'Color fuente del formulario----------------------------------------------
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    TopLeftColor.Color = System.Drawing.Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If

                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    BottomRightColor.Color = System.Drawing.Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Counterpart of Configuraciones, run as the form closes: it updates the same three keys in
    ''' place and saves the file. Only keys that already exist are written; no add element is
    ''' created.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim MiEnsamblado As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim ArchivoConfiguracion As System.IO.FileInfo
        Dim Directorio As String
        Dim Nodo As System.Xml.XmlNode
        Directorio = MiEnsamblado.Location
        Directorio = IO.Path.GetDirectoryName(Directorio)
        ArchivoConfiguracion = New System.IO.FileInfo(Directorio & "\OndaNet.xml")
        Dim xKey As New XmlDocument
        xKey.Load(ArchivoConfiguracion.FullName)
        For Each Nodo In xKey("configuration")("Usuario")
            If Nodo.Name = "add" Then
                'MAXIMAZAR-------------------------------------------------------------------------
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        Nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        Nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                '-------------------------------------------------------------------------
                'Color fuente del formulario----------------------------------------------
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color1
                End If

                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' Save rewrites the whole file, including the entries of other forms that were only read
        ' here.
        xKey.Save(ArchivoConfiguracion.FullName)
    End Sub

    ''' <summary>
    ''' AsignarEventos attaches this to the child controls' KeyPress, so Esc (ASCII 27) closes the
    ''' form from any of them.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'Interceptar la pulsación de ESC sobre el formulario
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Select Case KeyAscii
            Case 27
                Me.Close()
        End Select
    End Sub
    'Es llamada desde el Form_Load con Me (este formulario) como parametro
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim C As Control
        Dim objFuncion As New Funcion.Funcion
        Dim tamano1, tamano2, tamano3, tamano4 As Single
        ' Each configured size from Principal is enlarged by a quarter point; for example, a
        ' TAMANO1 of 8 gives 8.25.
        tamano1 = Principal.TAMANO1 + 0.25
        tamano2 = Principal.TAMANO2 + 0.25
        tamano3 = Principal.TAMANO3 + 0.25
        tamano4 = Principal.TAMANO4 + 0.25

        For Each C In elControl.Controls

            'Asigna evento salir al formulario
            AddHandler C.KeyPress, AddressOf Salir

            If C.GetType.Name = "TextBox" Or C.GetType.Name = "RadioButton" Or C.GetType.Name = "TxtConta" Or C.GetType.Name = "FlatComboBox" Or C.GetType.Name = "CheckedListBox" Or C.GetType.Name = "TxtMoneda" Then
                C.Font = New Font("Microsoft Sans Serif", tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' ColorRed, ColorGreen and ColorBlue split the Principal.CONCOLOR values into
                ' components; CByte throws if a component falls outside 0 to 255.
                C.ForeColor = Color.FromArgb(CByte(objFuncion.ColorRed(Principal.CONCOLOR1)), CByte(objFuncion.ColorGreen(Principal.CONCOLOR1)), CByte(objFuncion.ColorBlue(Principal.CONCOLOR1)))
            End If
            If C.GetType.Name = "Label" Or C.GetType.Name = "GroupBox" Then
                C.Font = New Font("Microsoft Sans Serif", tamano2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                C.ForeColor = Color.FromArgb(CByte(objFuncion.ColorRed(Principal.CONCOLOR2)), CByte(objFuncion.ColorGreen(Principal.CONCOLOR2)), CByte(objFuncion.ColorBlue(Principal.CONCOLOR2)))
            End If
            If C.GetType.Name = "CheckBox" Then
                C.Font = New Font("Microsoft Sans Serif", tamano1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                C.ForeColor = Color.FromArgb(CByte(objFuncion.ColorRed(Principal.CONCOLOR4)), CByte(objFuncion.ColorGreen(Principal.CONCOLOR4)), CByte(objFuncion.ColorBlue(Principal.CONCOLOR4)))
            End If
            If C.GetType.Name = "Button" Then
                C.Font = New Font("Microsoft Sans Serif", tamano3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                C.ForeColor = Color.FromArgb(CByte(objFuncion.ColorRed(Principal.CONCOLOR3)), CByte(objFuncion.ColorGreen(Principal.CONCOLOR3)), CByte(objFuncion.ColorBlue(Principal.CONCOLOR3)))
            End If

        Next C
    End Sub

    ''' <summary>
    ''' Shows a self-hiding popup with the given text. The value "0" is treated as no message, which
    ''' lets callers pass Fecha3.Mensaje or Fecha4.Mensaje directly.
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
        If Not mensaje_desplegar = "0" Then
            Me.WinPopup2.WinPopupTitulo = "OndaNet"
            Me.WinPopup2.WinPopupMensaje = mensaje_desplegar
            Me.WinPopup2.WinPopupAutoHide = True
            Me.WinPopup2.WinPopupGosthSpeed = 25
            Me.WinPopup2.WinPopupAutoShow = True
            Me.WinPopup2.WinPopupGosth = True
        End If
    End Sub

    ''' <summary>
    ''' Resets every criterion and description label. Fecha4 is set to today before
    ''' MonedaPredeterminada runs, because the exchange rate that MonedaCotizacion then loads is
    ''' looked up for Fecha4's date.
    ''' </summary>
    Sub limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        Fecha3.ResetText()
        Fecha4.ResetText()
        TextBox12.Text = ""
        TextBox13.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        Label9.Text = ""
        Label17.Text = ""
        Label18.Text = ""
        Label21.Text = ""
        Label23.Text = ""
        Fecha4.Text = Today.ToShortDateString
        MonedaPredeterminada()
        Fecha3.Focus()
        ' On the first call from Load the combo is still empty, since CargarCombo runs later
        ' inside Texto, so this guard skips it.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Sets captions and tooltips at run time and fills the sort combo. It is called once from
    ''' Load; a second call would add the six sort options again.
    ''' </summary>
    Sub Texto()
        Label6.Text = "Desde Fecha de Aplicación"
        Label10.Text = "Hasta Fecha de Aplicación"
        Label3.Text = "Desde Tipo Cliente"
        Label4.Text = "Hasta Tipo Cliente"
        Label1.Text = "Desde Cliente"
        Label2.Text = "Hasta Cliente"
        Label20.Text = "Desde Comprobante"
        Label22.Text = "Hasta Comprobante"
        Label11.Text = "Moneda"
        Label12.Text = "Usuario"
        Label5.Text = "Cotización"
        Label13.Text = ""
        CheckBox1.Text = "&Desc"
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
        CargarCombo()
    End Sub


#Region "Eventos de  Controles"

    ''' <summary>
    ''' The order matters: styling runs first, then limpiar loads the default currency, Texto fills
    ''' ComboBox1, and Configuraciones runs last so the saved window state and colors override the
    ''' designer values.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        limpiar()
        Texto()
        Configuraciones()
        Fecha3.Focus()
    End Sub

    ''' <summary>
    ''' Validaciones must pass before ArmarCondicion refreshes the shared condiciones,
    ''' condicionesApli and orden fields that InformeCobroAdelantado reads. On failure no report
    ''' opens, and focus goes to the offending box.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() Then
            ArmarCondicion()

            InformeCobroAdelantado()
        End If

    End Sub

    Private Sub cmdlimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        limpiar()
    End Sub

    ''' <summary>
    ''' Passes the table and field names to BuscarCodigo through the module-level variables
    ''' CodigoBus, NumCodigoBus, DescripcionBus and NombretablaBus, shows it modally and leaves the
    ''' chosen code in Campo_clave_tablas. Campo_clave_tablas is reset to "0" first, so "0"
    ''' afterward means the dialog was cancelled. The orden argument is not read.
    ''' </summary>
    Sub Buscar(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal orden As Long = 0)

        Dim objBuscar_Codigo As New BuscarCodigo

        Dim resultadoBusqueda As Parametros

        Campo_clave_tablas = CStr(0)

        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion

        NombretablaBus = nombre_tabla

        objBuscar_Codigo.Text = nombre_tabla

        objBuscar_Codigo.ShowDialog()

        If objBuscar_Codigo.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Si se estubiese usando SDI llamar al método de carga...
            resultadoBusqueda = objBuscar_Codigo.ResultadoBusqueda
            Campo_clave_tablas = resultadoBusqueda.CodBuscar

        End If

        objBuscar_Codigo.Dispose()


    End Sub


    ' Tipo de Cliente desde
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter (13) moves to TextBox2; '*' (42) opens the client type lookup instead of being
        ' typed.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("TIPOCLIENTE", _
                                    "DESTIPOCLIENTE", _
                                    "CODTIPOCLIENTE", _
                                    "NUMTIPOCLIENTE", _
                                    "Buscar Tipo de Cliente", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")

            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                ' Buscar_Tabla reports its result in Campo_clave_tablas (the key, or "0" if
                ' nothing was chosen), Campo_numero_tablas (the visible number) and
                ' Campo_descripcion_tablas. The key goes into Tag through Val, the number into the
                ' text and the description into Label18.
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label18.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            ' This box has no character filter, so KeyAscii is zero here only when the typed
            ' character itself has code 0.
            e.Handled = True
        End If

    End Sub

    ' Tipo de Cliente hasta
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Same pattern as TextBox1 for the upper client type bound; the results go to TextBox2 and
        ' Label8.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            TextBox3.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("TIPOCLIENTE", _
                                    "DESTIPOCLIENTE", _
                                    "CODTIPOCLIENTE", _
                                    "NUMTIPOCLIENTE", _
                                    "Buscar Tipo de Cliente", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")

            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ' Cliente desde 
    ' TextBox3.MaxLength  "30"
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress

        ' The client number boxes filter keystrokes. Any character not in TextKey, such as '%' or
        ' '-', sets KeyAscii to 0, so the final check marks it handled and it never reaches the
        ' box. Backspace (8), Enter (13), space and '*' are in the list, so they pass.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim TextKey As Object

        TextKey = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(TextKey, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        ElseIf KeyAscii = 13 Then
            TextBox4.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", _
                                           "CODCLIENTE", _
                                           "NUMCLIENTE", _
                                           "Buscar Clientes", _
                                           "", _
                                           "", "", _
                                           "RUC", "Ruc", _
                                           "NUMCEDULA", "Cédula", _
                                           "", "", _
                                           "", "", _
                                           "")


            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                ' Buscar_Tabla_Complejo searches CLIENTES showing apellido plus nombre, with RUC
                ' and cédula as extra search columns. The returned number fills the box and the
                ' full name fills Label7.
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ' Cliente hasta 
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress

        ' Same filter and lookup as TextBox3, for the upper client bound; Enter moves on to
        ' TextBox12.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim TextKey As Object

        TextKey = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(TextKey, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        ElseIf KeyAscii = 13 Then
            TextBox12.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", _
                                           "CODCLIENTE", _
                                           "NUMCLIENTE", _
                                           "Buscar Clientes", _
                                           "", _
                                           "", "", _
                                           "RUC", "Ruc", _
                                           "NUMCEDULA", "Cédula", _
                                           "", "", _
                                           "", "", _
                                           "")


            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label17.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ' tipo de Comprobante desde
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress

        ' Lower voucher type bound: Enter moves to TextBox13, and '*' looks up TIPOCOMPROBANTE by
        ' NUMTIPOCOMPRO.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))


        If KeyAscii = 13 Then
            TextBox13.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", _
                                    "DESCOMPROBANTE", _
                                    "CODCOMPROBANTE", _
                                    "NUMTIPOCOMPRO", _
                                    "Buscar Tipo de Comprobante", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")

            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    'tipo de Comprobante Hasta
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress

        ' Upper voucher type bound; Enter moves to the user box, TextBox6.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            TextBox6.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", _
                                    "DESCOMPROBANTE", _
                                    "CODCOMPROBANTE", _
                                    "NUMTIPOCOMPRO", _
                                    "Buscar Tipo de Comprobante", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")

            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                TextBox13.Tag = Val(Campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas

            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub


    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        ' The currency box filters keys like the client boxes. '*' is zeroed before the lookup, so
        ' the final check marks it handled.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Dim TextKey As Object

        TextKey = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(TextKey, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        ElseIf KeyAscii = 13 Then
            TxtMoneda1.Focus()
        End If

        If KeyAscii = 42 Then
            KeyAscii = 0

            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")

            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                ' Unlike the other lookups, the key is stored as the raw string, and the number
                ' and description are read again from MONEDA by that CODMONEDA.
                TextBox5.Tag = Campo_clave_tablas
                TextBox5.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)

            End If


        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the exchange rate moves focus to cmdMostrar, so the report can be started from the
    ''' keyboard.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            cmdMostrar.Focus()
        End If

    End Sub
    ''' <summary>
    ''' The arrow keys walk a fixed circular order: Fecha3, Fecha4, TextBox1, TextBox2, TextBox3,
    ''' TextBox4, TextBox12, TextBox13, TextBox6, TextBox5, TxtMoneda1, then back to Fecha3. Up from
    ''' TextBox1 jumps to TxtMoneda1 rather than Fecha4.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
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
                TextBox12.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' Up from the currency skips TextBox6 and returns to TextBox13, while Down from TextBox6 lands
    ''' here.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TxtMoneda1.Focus()

        End Select
    End Sub
    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox13.Focus()

        End Select
    End Sub
    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox12.Focus()
            Case Keys.Down
                TextBox6.Focus()

        End Select
    End Sub

    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                Fecha3.Focus()

        End Select
    End Sub



    ''' <summary>
    ''' Checks the typed client type number against TIPOCLIENTE; Validar_Tabla returns 0 when no row
    ''' matches. A description of "0" from Descripcion_Tabla is treated as no description, and the
    ''' label is cleared.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label18.Text = ""
            Else
                Label18.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo)
                If Label18.Text = "0" Then
                    Label18.Text = ""
                End If
            End If
        Else
            Label18.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox1_Validated, for the upper bound and writing Label8.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label8.Text = ""
            Else
                Label8.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo)
                If Label8.Text = "0" Then
                    Label8.Text = ""
                End If
            End If
        Else
            Label8.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Client numbers are matched as strings through Validar_Tabla_cod_string, which returns a
    ''' Boolean. The label then shows apellido and nombre, trimmed and joined by a space.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length > 0 Then

            If Not sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo) Then
                Mensaje("Cliente no definido...")
                Label7.Text = ""
            Else
                Label7.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo)

            End If
        Else
            Label7.Text = ""
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim.Length > 0 Then
            If Not sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo) Then
                Mensaje("Cliente no definido")
                Label17.Text = ""
            Else
                Label17.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo)

            End If
        Else
            Label17.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Voucher type bounds are validated as strings against NUMTIPOCOMPRO, while client types use
    ''' the numeric Validar_Tabla.
    ''' </summary>
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length > 0 Then
            If Not sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo) Then
                Mensaje("Tipo de Comprobante no definido...")
                Label21.Text = ""
            Else
                Label21.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo)

            End If
        Else
            Label21.Text = ""
        End If

    End Sub

    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        If TextBox13.Text.Trim.Length > 0 Then

            If Not sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo) Then
                Mensaje("Tipo de Comprobante no definido...")
                Label23.Text = ""
            Else
                Label23.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo)

            End If
        Else
            Label23.Text = ""
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Builds the current date as day/month/year with a two-digit day and month and a four-digit
    ''' year; for example, day 5 of month 3 gives "05/03/" followed by the year.
    ''' </summary>
    Private Function funFecha() As String
        'formatea la fecha actual en formato dia/mes/año
        'para luego guardarla en la Base de Datos
        Dim cadena As String

        cadena = Format(Now, "dd")
        cadena = cadena & "/" & Format(Now, "MM") & "/" & Format(Now, "yyyy")
        funFecha = cadena

    End Function

    ''' <summary>
    ''' Selects all the text and focuses the box, so the user can type straight over the rejected
    ''' bound.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As TextBox)

        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()

    End Sub

    ' Funcion para Validar all Clientes
    Function Validaciones()

        ' Each pair is checked only when both bounds are filled. The comparison is between
        ' strings, not numbers, so "9" > "10" and that pair is rejected, while "A1" to "B1"
        ' passes.
        If ((Not TextBox3.Text.Trim.Length = 0) And (Not TextBox4.Text.Trim.Length = 0)) Then
            If TextBox3.Text.Trim > TextBox4.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox4)

                Return False
            End If

        End If


        If (Not TextBox1.Text.Trim.Length = 0) And (Not TextBox2.Text.Trim.Length = 0) Then
            If TextBox1.Text.Trim > TextBox2.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox2)

                Return False
            End If
        End If

        'comprobante

        If ((Not TextBox12.Text.Trim.Length = 0) And (Not TextBox13.Text.Trim.Length = 0)) Then
            If TextBox12.Text.Trim > TextBox13.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)

                Return False
            End If

        End If

        ' Dates, user and currency are not checked here; an empty or one-sided range is accepted
        ' and handled by ArmarCondicion.
        Return True
    End Function

    ' Duplica las comillas simples de un valor que se inserta entre comillas en la condicion SQL
    Private Function ComillasSQL(ByVal valor As String) As String
        ' Doubles single quotes, so a value like ab'c becomes ab''c and cannot close the SQL
        ' string literal early.
        Return valor.Replace("'", "''")
    End Function

    ' Funcion para Crear Condicione y armar Reporte
    Sub ArmarCondicion()


        ' All three fields are cleared first, so criteria from a previous report do not carry
        ' over.
        condiciones = ""
        condicionesApli = ""
        orden = ""
        ' RANGO DE CLIENTES
        If ((Not TextBox3.Text.Trim.Length = 0) And (Not TextBox4.Text.Trim.Length = 0)) Then
            ' With both bounds filled the range is inclusive; for example, C01 and C20 yield " AND
            ' CL.NUMCLIENTE >= 'C01' AND CL.NUMCLIENTE <= 'C20' ". The next two blocks each handle
            ' a single bound, and nothing is added when both are empty.
            condiciones &= " AND CL.NUMCLIENTE >= '" & ComillasSQL(TextBox3.Text.Trim) & "' AND CL.NUMCLIENTE <= '" & ComillasSQL(TextBox4.Text.Trim) & "' "

        End If

        If (Not TextBox3.Text.Trim.Length = 0) And (TextBox4.Text.Trim.Length = 0) Then
            condiciones &= " AND CL.NUMCLIENTE >= '" & ComillasSQL(TextBox3.Text.Trim) & "' "

        End If
        If (TextBox3.Text.Trim.Length = 0 And (Not TextBox4.Text.Trim.Length = 0)) Then
            condiciones &= " AND CL.NUMCLIENTE <= '" & ComillasSQL(TextBox4.Text.Trim) & "' "
        End If

        'RANGO DE TIPO DE CLIENTE
        If (Not TextBox1.Text.Trim.Length = 0) And (Not TextBox2.Text.Trim.Length = 0) Then

            ' The client type block uses ElseIf, so at most one of its three forms is added, and
            ' the values are compared as quoted strings in SQL as well.
            condiciones &= " AND TCL.NUMTIPOCLIENTE >= '" & ComillasSQL(TextBox1.Text.Trim) & "' AND TCL.NUMTIPOCLIENTE <= '" & ComillasSQL(TextBox2.Text.Trim) & "'"

        ElseIf (Not TextBox1.Text.Trim.Length = 0) And (TextBox2.Text.Trim.Length = 0) Then
            condiciones &= " AND TCL.NUMTIPOCLIENTE >= '" & ComillasSQL(TextBox1.Text.Trim) & "'"

        ElseIf ((TextBox1.Text.Trim.Length = 0) And (Not TextBox2.Text.Trim.Length = 0)) Then
            condiciones &= " AND TCL.NUMTIPOCLIENTE <= '" & ComillasSQL(TextBox2.Text.Trim) & "'"

        End If

        'RANGO DE Tipo de Comprobante

        If (Not TextBox12.Text.Trim.Length = 0) And (Not TextBox13.Text.Trim.Length = 0) Then

            condiciones &= " AND TC.NUMTIPOCOMPRO >= '" & ComillasSQL(TextBox12.Text.Trim) & "' AND TC.NUMTIPOCOMPRO  <= '" & ComillasSQL(TextBox13.Text.Trim) & "' "

        ElseIf (Not TextBox12.Text.Trim.Length = 0) And (TextBox13.Text.Trim.Length = 0) Then
            condiciones &= " AND TC.NUMTIPOCOMPRO  >= '" & ComillasSQL(TextBox12.Text.Trim) & "' "

        ElseIf ((TextBox12.Text.Trim.Length = 0) And (Not TextBox13.Text.Trim.Length = 0)) Then
            condiciones &= " AND TC.NUMTIPOCOMPRO  <= '" & ComillasSQL(TextBox13.Text.Trim) & "' "

        End If
        ' The user filter is an exact match on the DESUSUARIO text, not on the code held in
        ' TextBox6.Tag.
        If Not TextBox6.Text.Trim.Length = 0 Then
            condiciones &= " AND U.DESUSUARIO = '" & ComillasSQL(TextBox6.Text.Trim) & "'"
        End If
        'Por fecha
        If (Not Fecha3.FechaCadena = "") And (Not Fecha4.FechaCadena = "") Then

            ' Dates go into condicionesApli rather than condiciones. The FechaCadena strings are
            ' concatenated as they are and converted by the server with CAST, so their format has
            ' to be one the database accepts.
            condicionesApli = " AND AR.FECHAAPLICACION >= CAST('" & Fecha3.FechaCadena & "' AS DATETIME) AND AR.FECHAAPLICACION  <= CAST('" & Fecha4.FechaCadena & "' AS DATETIME) "

        ElseIf (Not Fecha3.FechaCadena = "") And (Fecha4.FechaCadena = "") Then
            condicionesApli = " AND AR.FECHAAPLICACION  >= CAST('" & Fecha3.FechaCadena & "' AS DATETIME) "

        ElseIf (Fecha3.FechaCadena = "") And (Not Fecha4.FechaCadena = "") Then
            condicionesApli = "AND AR.FECHAAPLICACION  <= CAST('" & Fecha4.FechaCadena & "' AS DATETIME) "
        End If




        ' SelectedIndex follows the order in which CargarCombo added the items; for example, index
        ' 1 with CheckBox1 checked gives "CLIENTE DESC ". With no selection (-1), no case matches
        ' and orden stays empty.
        Select Case ComboBox1.SelectedIndex
            Case 0
                orden = " NUMCLIENTEORDEN "

            Case 1
                orden = "CLIENTE"
            Case 2
                orden = "NUMTIPOCOMPROORDEN"

            Case 3
                orden = "NUMCOMPROBANTEORDEN"

            Case 4
                orden = "FECHAORDEN"
            Case 5
                orden = "FECHAORDENAPLI"
        End Select
        If CheckBox1.Checked Then
            orden &= " DESC "
        End If
    End Sub

    ''' <summary>
    ''' Locates DsBalance.xsd next to the application, gets the data from
    ''' SentInformes.InfCobroAplicacionTotal, binds it to an InfCobroAplicacion report and shows it
    ''' maximized in a new VerInformes viewer.
    ''' </summary>
    Sub InformeCobroAdelantado()
        Dim Path As String
        Dim InfVerInformes As VerInformes
        Dim Reporte As Reportes.InfCobroAplicacion
        Dim objComprobante As New Sistema

        Path = objComprobante.AppPath(False)
        'Tratamiento del path (eliminar bin)
        Try
            ' When AppPath ends in bin, the last four characters (the separator and bin) are
            ' removed, so the schema is taken from the parent folder; for example, X\bin becomes
            ' X. A path shorter than three characters makes Substring throw, and since there is no
            ' Catch the exception leaves the method.
            Dim stlength As Integer = Path.Length
            Dim stEnd As String = Path.Substring(stlength - 3, 3)

            If stEnd = "bin" Then
                Path = Path.Substring(0, Path.Length - 4)
            End If
        Finally
        End Try
        Reporte = New Reportes.InfCobroAplicacion
        Path = Path & "\DsBalance.xsd"

        InfVerInformes = New VerInformes
        InfVerInformes.MyCrystalReportViewer1.DisplayGroupTree = InfVerInformes.MyCrystalReportViewer1.DisplayGroupTree

        ' Along with the prebuilt condiciones, orden and condicionesApli, the call receives the
        ' raw bounds and their label descriptions, the currency key, number and name, the exchange
        ' rate and canDecimales. TextBox6.Text is passed untrimmed.
        Reporte.SetDataSource(SentInformes.InfCobroAplicacionTotal(Path, EmpCodigo, EmpDescripcion, TextBox5.Tag, TextBox5.Text, _
                             Label9.Text, TxtMoneda1.Text, canDecimales, TextBox3.Text.Trim, Label7.Text.Trim, TextBox4.Text.Trim, _
                             Label17.Text.Trim, TextBox1.Text.Trim, Label18.Text.Trim, TextBox2.Text.Trim, Label8.Text.Trim, _
                             TextBox12.Text.Trim, Label21.Text.Trim, TextBox13.Text.Trim, Label23.Text.Trim, Fecha3.FechaCadena, _
                             Fecha4.FechaCadena, condiciones, orden, condicionesApli, TextBox6.Text))

        InfVerInformes.MyCrystalReportViewer1.ReportSource = Reporte

        InfVerInformes.WindowState = FormWindowState.Maximized
        ' Show is modeless, so each click on cmdMostrar opens another viewer window.
        InfVerInformes.Show()

    End Sub
    ''' <summary>
    ''' The Tag is replaced by the CODMONEDA found for the typed number. A result of 0 means the
    ''' currency is unknown and the default is restored; otherwise the description and the exchange
    ''' rate for Fecha4 are reloaded.
    ''' </summary>
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            TextBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
            If TextBox5.Tag = 0 Then
                Mensaje("Codigo de Moneda no existe...")
                MonedaPredeterminada()
            Else
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            MonedaPredeterminada()
        End If
    End Sub

    ''' <summary>
    ''' Loads the company's default currency through Predeterminado, passing PRIORIDAD, and binds
    ''' its number, code and description from the "Table" table of the returned dataset to TextBox5
    ''' and Label9. Existing bindings are cleared first, because adding a second binding for the
    ''' same property throws. Finally warns when the box is left empty, even after an error.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim Ds As New DataSet()
            Ds = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            TextBox5.DataBindings.Clear()
            Label9.DataBindings.Clear()
            Me.Label9.DataBindings.Add(New Binding("Text", Ds, "Table.DESMONEDA"))
            TextBox5.DataBindings.Add(New Binding("Text", Ds, "Table.NUMMONEDA"))
            TextBox5.DataBindings.Add(New Binding("Tag", Ds, "Table.CODMONEDA"))
            ' The exchange rate depends on TextBox5.Tag, so it is fetched only after the Tag
            ' binding exists.
            MonedaCotizacion()
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            If TextBox5.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets the decimal counts first, then reads Cotizacion1Venta for the currency in TextBox5.Tag
    ''' on Fecha4's date.
    ''' </summary>
    Private Sub MonedaCotizacion()
        ' Moneda Cotizacion del Comprobante 
        Try
            DecimalMoneda()
            Dim ds As New DataSet
            ds = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox5.Tag, Fecha4.FechaCadena)
            TxtMoneda1.DataBindings.Clear()
            ' The binding is added only to pull the rate into the text and is removed at once, so
            ' later edits to the box are not tied to the dataset; TextoSQL then receives the
            ' copied text.
            TxtMoneda1.DataBindings.Add(New Binding("Text", ds, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)

        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally

            ' An empty rate, including one left empty by a failed lookup, prompts the user to
            ' enter a rate for Fecha4's date.
            If TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & Fecha4.FechaCadena & " , por favor ingrese una")
            End If
        End Try

        Return
    End Sub
    ''' <summary>
    ''' TxtMoneda1's decimals follow the company-wide DecimalPrincipal setting, while canDecimales
    ''' follows the DECIMALES column of the currency in TextBox5.Tag. A value of "0" there gives
    ''' whole amounts; any other value gives CANDECIMALESIMPORTE.
    ''' </summary>
    Private Sub DecimalMoneda()
        'Decimalenimporte
        If sentFuncion.DecimalPrincipal(EmpCodigo) = False Then
            TxtMoneda1.TxtMonedaDecimales = 0
        Else
            TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        End If
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox5.Tag, EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
    End Sub
    ''' <summary>
    ''' The item order must match the Select Case in ArmarCondicion, from index 0 (client code)
    ''' through 5 (application date).
    ''' </summary>
    Private Sub CargarCombo()
        ComboBox1.Items.Add("Codigo de Cliente")
        ComboBox1.Items.Add("Cliente")
        ComboBox1.Items.Add("Tipo Comprobante")
        ComboBox1.Items.Add("Numero de Comprobante")
        ComboBox1.Items.Add("Fecha de Comprobante")
        ComboBox1.Items.Add("Fecha de Aplicación")
        ComboBox1.SelectedIndex = 0
    End Sub


    Private Sub Fecha3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                Fecha4.Focus()

        End Select
    End Sub


    ''' <summary>
    ''' Enter moves on to Fecha4; '*' shows the date control's own Mensaje text.
    ''' </summary>
    Private Sub Fecha3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            Fecha4.Focus()
        End If
        If KeyAscii = 42 Then
            Mensaje(Fecha3.Mensaje)
        End If
    End Sub

    ''' <summary>
    ''' Shows Fecha3's message after validation; Mensaje ignores the value "0".
    ''' </summary>
    Private Sub Fecha3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha3.Validated
        Mensaje(Fecha3.Mensaje)
    End Sub

    Private Sub Fecha4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha3.Focus()
            Case Keys.Down
                TextBox1.Focus()

        End Select
    End Sub


    Private Sub Fecha4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox1.Focus()
        End If
        If KeyAscii = 42 Then
            Mensaje(Fecha4.Mensaje)
        End If
    End Sub

    ''' <summary>
    ''' The upper date falls back to today when left empty, so once this box has been visited only
    ''' the lower bound can stay open-ended.
    ''' </summary>
    Private Sub Fecha4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha4.Validated
        Mensaje(Fecha4.Mensaje)
        If Fecha4.FechaCadena = "" Then
            Fecha4.Text = Today.ToShortDateString
        End If
    End Sub

    Private Sub FlatRadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TextBox5.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' The user lookup lists DESUSUARIO, with the literal '' passed as the code field and
    ''' NIVELCUENTA as the number column. The chosen name fills the text, and its CODUSUARIO, read
    ''' through Principal.funcion, goes into Tag.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 13 Then
            TextBox5.Focus()
        End If

        If KeyAscii = 42 Then
            '************************************************************************
            '*Método que Carga vebtana de Ayuda a través de una 
            '*variable pública Campo_Busqueda Debe de Estan definidas las 
            '* la MdBuscador en ModBuscador
            '************************************************************************

            MdBuscador.Buscar_Tabla("USUARIO", _
                                    "DESUSUARIO", _
                                    "''", _
                                    "NIVELCUENTA", _
                                    "Buscar Usuario", _
                                    "", "", "", "", "", "", "", "", "", "", "", "")


            'Campo_clave_tablas propiedad que control q se cerro ventana

            If Not Campo_clave_tablas = "0" Then
                TextBox6.Text = Campo_descripcion_tablas
                TextBox6.Tag = Principal.funcion.Validar_Tabla("CODUSUARIO", "USUARIO", "DESUSUARIO", TextBox6.Text, EmpCodigo)
            End If

            'liberar KeyAscii

            e.Handled = True
        End If

        ' Borra beep
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    ''' <summary>
    ''' A name not found in USUARIO is cleared after the warning, so ArmarCondicion never filters on
    ''' an unknown user typed here.
    ''' </summary>
    Private Sub TextBox6_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.Validated
        If TextBox6.Text.Trim.Length > 0 Then
            If Not sentFuncion.Validar_Tabla_cod_string("CODUSUARIO", "USUARIO", "DESUSUARIO", TextBox6.Text, EmpCodigo) Then
                Mensaje("Usuario no definido...")
                TextBox6.Text = ""
            End If
        Else
            TextBox6.Text = ""
        End If
    End Sub
End Class
