' A Windows Forms filter screen that builds a report of customer payments and their applications.
' It collects a cut-off date, ranges of customer type, customer and voucher type, a currency with
' its exchange rate and a sort order. Load wires keys and fonts, clears the inputs, sets captions
' and sort choices, then restores window state and gradient colours from ElriVo.xml, and Closing
' writes them back. Each code box accepts '*' to open a lookup and reads the choice back from
' shared globals. The show button runs Validaciones, ArmarCondicion and InformeCobroAdelantado in
' that order, passing data through the condiciones, condicionesApli and orden fields.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports CrystalDecisions.CrystalReports.Engine
Imports SentInformes
Imports Clientes.Reportes
Imports Funcion
Imports BD

Public Class RangoCobroAplicacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SentInformes builds the report's data source, and sentFuncion serves every table check,
    ''' description lookup, default currency and exchange-rate query on this form.
    ''' </summary>
    Dim SentInformes As New Informes
    Dim sentFuncion As New Funcion.Funcion

    ''' <summary>
    ''' Color1 and Color2 hold the gradient colour names and are filled only by ColorChanged. The
    ''' Closing handler writes them to the config file as they stand.
    ''' </summary>
    Dim Color1, Color2 As String
    ''' <summary>
    ''' condiciones holds the customer, customer-type and voucher-type range filters,
    ''' condicionesApli holds the application-date filter, and orden holds the sort column.
    ''' ArmarCondicion rebuilds all three before each report.
    ''' </summary>
    Dim condiciones As String = ""
    Dim condicionesApli As String = ""
    ''' <summary>
    ''' Set by DecimalMoneda from the chosen currency and passed to the report as its decimal count.
    ''' </summary>
    Dim canDecimales As Integer
    Dim orden As String

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints right away so the new gradient shows, then keeps the colour names for the
        ' Closing handler to save.
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The whole client area is painted with a diagonal gradient between the two colour
        ' pickers, and the base background is not drawn. The empty Catch swallows brush errors,
        ' such as the exception LinearGradientBrush throws for a zero-sized rectangle when the
        ' window is minimised. Finally disposes the brush on every path.
        Dim b As System.Drawing.Brush = Nothing
        Try
            b = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(b, Me.ClientRectangle)
        Catch
        Finally
            If Not b Is Nothing Then b.Dispose()
        End Try
    End Sub

    Private Sub RangoCobroAdelantadoNoAplicados_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The gradient is computed from ClientRectangle, so a resize needs a full repaint or the
        ' old gradient would stay stretched at the old size.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml next to the running assembly, using &lt;add key value&gt; entries under
    ''' configuration/Usuario. A missing file makes Load throw. A missing element or key attribute
    ''' raises a null reference. Each key is tested separately, so with duplicate entries the last
    ''' one wins. Any window-state value other than "1" means Normal.
    ''' </summary>
    Public Sub Configuraciones()
        Dim Archivo As Reflection.Assembly
        ' The config file is found through the executing assembly's file location. Its folder, not
        ' the process's working directory, is where ElriVo.xml must sit.
        Archivo = System.Reflection.Assembly.GetExecutingAssembly

        Dim DirTrabajo As String = Archivo.Location
        Dim dirBase As String = DirTrabajo
        dirBase = Path.GetDirectoryName(DirTrabajo)
        Dim MiConfig As New FileInfo(dirBase & "\" & "ElriVo.xml")
        Dim Doc As Xml.XmlDocument
        Doc = New Xml.XmlDocument
        Doc.Load(MiConfig.FullName)

        Dim Nodo As XmlNode

        For Each Nodo In Doc.Item("configuration").Item("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    If Nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If

                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    ' Color.FromName turns the saved name back into a colour, which is the inverse
                    ' of the Color.Name value stored by ColorChanged.
                    Me.TopLeftColor.Color = System.Drawing.Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    Me.BottomRightColor.Color = System.Drawing.Color.FromName(Nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    Private Sub RangoCobroAdelantadoNoAplicados_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The file is found the same way Configuraciones finds it. Only the value attributes of
        ' existing add entries are rewritten, so a key missing from the file is never created.
        Dim Archivo As Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim DirTrabajo As String = Archivo.Location
        Dim dirBase As String = DirTrabajo
        dirBase = Path.GetDirectoryName(DirTrabajo)
        Dim MiConfig As New FileInfo(dirBase + "\ElriVo.xml")
        Dim Doc As Xml.XmlDocument = New Xml.XmlDocument

        Doc.Load(MiConfig.FullName)
        Dim Nodo As XmlNode
        For Each Nodo In Doc.Item("configuration").Item("Usuario")
            If Nodo.Name = "add" Then
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    ' Anything other than Maximized, including Minimized, is saved as "0", which
                    ' Configuraciones restores as Normal.
                    If Me.WindowState = FormWindowState.Maximized Then
                        Nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        Nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If Nodo.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    Nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' The whole document is written back over the original file, so any other Usuario entries
        ' are kept unchanged.
        Doc.Save(MiConfig.FullName)
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Escape (27) closes the form. AsignarEventos attaches this handler to each direct child
        ' control.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    Private Sub AsignarEventos(ByVal elControl As System.Windows.Forms.Control)

        Dim objfun As New Funcion.Funcion
        Dim miControl As System.Windows.Forms.Control
        ' Font sizes come from the shared TAMANO settings plus a quarter point. For example, a
        ' TAMANO1 of 8 gives 8.25 pt for text boxes and check boxes.
        Dim tamanoLetra1 As Single = CDbl(TAMANO1) + 0.25
        Dim tamanoLetra2 As Single = CDbl(TAMANO2) + 0.25
        Dim tamanoLetra3 As Single = CDbl(TAMANO3) + 0.25
        Dim tamanoLetra4 As Single = CDbl(TAMANO4) + 0.25
        ' Only the direct children of elControl are visited, because there is no recursion.
        ' Controls nested in a container keep their designer font and get no Escape handler.
        For Each miControl In elControl.Controls
            AddHandler miControl.KeyPress, AddressOf Salir
            ' Controls are matched by their exact runtime class name, so a subclass with a
            ' different name is left unstyled. Each group draws its RGB colour from one of the
            ' CONCOLOR settings through the ColorRed, ColorGreen and ColorBlue helpers.
            If miControl.GetType.Name = "TextBox" Or miControl.GetType.Name = "RadioButton" Or miControl.GetType.Name = "TxtConta" Or miControl.GetType.Name = "FlatComboBox" Or miControl.GetType.Name = "CheckedListBox" Or miControl.GetType.Name = "TxtMoneda" Then
                miControl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoLetra1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                miControl.ForeColor = System.Drawing.Color.FromArgb(objfun.ColorRed(CONCOLOR1), objfun.ColorGreen(CONCOLOR1), objfun.ColorBlue(CONCOLOR1))
            End If

            If miControl.GetType.Name = "Label" Or miControl.GetType.Name = "GroupBox" Then
                miControl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoLetra2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                miControl.ForeColor = System.Drawing.Color.FromArgb(objfun.ColorRed(CONCOLOR2), objfun.ColorGreen(CONCOLOR2), objfun.ColorBlue(CONCOLOR2))
            End If

            If miControl.GetType.Name = "CheckBox" Then
                miControl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoLetra1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                miControl.ForeColor = System.Drawing.Color.FromArgb(objfun.ColorRed(CONCOLOR4), objfun.ColorGreen(CONCOLOR4), objfun.ColorBlue(CONCOLOR4))
            End If

            If miControl.GetType.Name = "Button" Then
                miControl.Font = New System.Drawing.Font("Microsoft Sans Serif", tamanoLetra3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                miControl.ForeColor = System.Drawing.Color.FromArgb(objfun.ColorRed(CONCOLOR3), objfun.ColorGreen(CONCOLOR3), objfun.ColorBlue(CONCOLOR3))
            End If
        Next
    End Sub

    Sub Mensaje(ByVal mensaje_desplegar As String)
        ' "0" means there is nothing to show. This is how the Fecha2.Mensaje value is filtered,
        ' and any other text is shown through the WinPopup2 control with auto-show and auto-hide
        ' on.
        If mensaje_desplegar = "0" Then
        Else
            WinPopup2.WinPopupTitulo = "ElriVo"
            WinPopup2.WinPopupMensaje = mensaje_desplegar
            WinPopup2.WinPopupAutoHide = True
            WinPopup2.WinPopupGosthSpeed = 25
            WinPopup2.WinPopupAutoShow = True
            WinPopup2.WinPopupGosth = True
        End If
    End Sub

    Public Sub limpiar()
        ' Clears every code box and its description label, then fills in the defaults.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        Fecha2.ResetText()
        TextBox12.Text = ""
        TextBox13.Text = ""

        Label7.Text = ""
        Label8.Text = ""
        Label9.Text = ""
        Label17.Text = ""
        Label18.Text = ""
        Label21.Text = ""
        Label23.Text = ""
        ' The date must be set to today before MonedaPredeterminada runs, because the
        ' exchange-rate lookup it triggers reads Fecha2.FechaCadena.
        Fecha2.Text = Today.ToShortDateString
        MonedaPredeterminada()

        Fecha2.Focus()
        ' On the first load the combo is still empty here, because Texto fills it afterwards, so
        ' the guard skips setting the index.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Public Sub Texto()
        Label14.Text = "Hasta Fecha Aplicación"
        Label3.Text = "Desde Tipo Cliente"
        Label4.Text = "Hasta Tipo Cliente"

        Label1.Text = "Desde Cliente"
        Label2.Text = "Hasta Cliente"

        Label20.Text = "Desde Comprobante"
        Label22.Text = "Hasta Comprobante"

        Label11.Text = "Moneda"
        Label5.Text = "Cotización"

        CheckBox1.Text = "&Desc"

        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")

        ' CargarCombo appends its five entries on every call, so Texto must run only once, as Load
        ' does.
        Me.CargarCombo()
    End Sub

    Private Sub RangoCobroAdelantadoNoAplicados_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters. Handlers and fonts come first, then cleared inputs with the default
        ' currency and rate, then captions and sort choices, and last the saved window state and
        ' colours.
        AsignarEventos(Me)
        limpiar()
        Texto()
        Configuraciones()
        Fecha2.Focus()
    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        ' ArmarCondicion must run before the report, because InformeCobroAdelantado only reads the
        ' fields it fills. A failed check stops both.
        If Validaciones() Then
            ArmarCondicion()
            InformeCobroAdelantado()
        End If
    End Sub

    Private Sub cmdlimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        limpiar()
    End Sub

    Public Sub Buscar(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal orden As Long = 0)
        Dim frmBuscarCodigo As New BuscarCodigo
        Dim Parametros As Parametros
        ' The lookup contract works through shared globals. The table and field names are set
        ' before the modal BuscarCodigo dialog opens, and Campo_clave_tablas stays 0 unless the
        ' dialog closes with OK.
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion
        NombretablaBus = nombre_tabla
        frmBuscarCodigo.Text = nombre_tabla
        frmBuscarCodigo.ShowDialog()
        If frmBuscarCodigo.DialogResult = Windows.Forms.DialogResult.OK Then
            Parametros = frmBuscarCodigo.ResultadoBusqueda
            Campo_clave_tablas = Parametros.CodBuscar
        End If
        frmBuscarCodigo.Dispose()
    End Sub

    '-----------------------------------------------
    '---BUSCADOR PARA TIPO DE CLIENTE-----

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Enter moves on to the next box. '*' opens the customer-type lookup, and a non-"0" key
        ' means a row was picked. Its key is stored numerically in Tag, its number in the box and
        ' its description in the label. Handled stops the '*' from being typed.
        If Keyascii = 13 Then TextBox2.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label18.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Same lookup as TextBox1, but for the upper bound of the customer-type range.
        If Keyascii = 13 Then TextBox3.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    '----------------------------------------------------------
    '-----BUSCADOR DE CLIENTES--------
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim ValidChars As Object
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Only characters in this whitelist are accepted. Any other key is turned into 0 and
        ' dropped by the last line; for example, '-' is not in the list, so it is ignored.
        ' Backspace, Enter, space and '*' stay allowed so that editing, moving on and the lookup
        ' still work.
        ValidChars = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(ValidChars, Chr(Keyascii)) = 0 Then Keyascii = 0
        If Keyascii = 13 Then TextBox4.Focus()
        If Keyascii = 42 Then
            ' The customer lookup shows the trimmed surname and first name as one description and
            ' offers RUC and NUMCEDULA as extra search columns.
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim ValidChars As Object
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Same whitelist and customer lookup as TextBox3, for the upper customer bound. Enter
        ' moves to the voucher-type range.
        ValidChars = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(ValidChars, Chr(Keyascii)) = 0 Then Keyascii = 0
        If Keyascii = 13 Then TextBox12.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label17.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    '---FECHA 2---

    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then TextBox1.Focus()
        If Keyascii = 42 Then
            ' '*' on the date box shows whatever message the date control reports for its current
            ' input.
            Mensaje(Fecha2.Mensaje)
        End If
    End Sub
    '------------------------------------------------------

    '-----BUSCADOR TIPO DE COMPROBANTE--------

    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' '*' opens the voucher-type lookup for the lower bound. Enter moves to the upper bound.
        If Keyascii = 13 Then TextBox13.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Upper voucher-type bound. Enter moves on to the currency box.
        If Keyascii = 13 Then TextBox5.Focus()
        If Keyascii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox13.Tag = Val(Campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub
    '------------------------------------------------------

    '-----BUSCADOR DE MONEDA--------
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim ValidChars As Object
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ValidChars = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        ' Unlike the other boxes, '*' is zeroed before the lookup so that the final line marks it
        ' handled. Tag keeps the raw key string here, and the number and description are read
        ' again by CODMONEDA. The exchange rate is not refreshed until TextBox5_Validated runs
        ' when focus leaves.
        If InStr(ValidChars, Chr(Keyascii)) = 0 Then Keyascii = 0
        If Keyascii = 13 Then TxtMoneda1.Focus()
        If Keyascii = 42 Then
            Keyascii = 0
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox5.Tag = Campo_clave_tablas
                TextBox5.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
            End If
        End If
        If Keyascii = 0 Then e.Handled = True
    End Sub

    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        ' Enter on the exchange rate moves to the show button, which ends the Enter chain.
        If Keyascii = 13 Then cmdMostrar.Focus()
    End Sub
    '------------------------------------------------------------------------------------

    '-----AQUI EMPIEZAN LAS CONDICIONES KEY DOWN-----

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Up and Down step through one fixed cycle: Fecha2, TextBox1, TextBox2, TextBox3,
        ' TextBox4, TextBox12, TextBox13, TextBox5, TxtMoneda1, and back to Fecha2. Each handler
        ' names its own neighbours, so adding a field means editing both of them.
        Select Case e.KeyCode
            Case Keys.Up : Fecha2.Focus()
            Case Keys.Down : TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox1.Focus()
            Case Keys.Down : TextBox3.Focus()
        End Select
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox2.Focus()
            Case Keys.Down : TextBox4.Focus()
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox3.Focus()
            Case Keys.Down : TextBox12.Focus()
        End Select
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox13.Focus()
            Case Keys.Down : TxtMoneda1.Focus()
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up : TxtMoneda1.Focus()
            Case Keys.Down : Fecha2.Focus()
        End Select
    End Sub

    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TxtMoneda1.Focus()
            Case Keys.Down : TextBox1.Focus()
        End Select
    End Sub

    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox4.Focus()
            Case Keys.Down : TextBox13.Focus()
        End Select
    End Sub

    Private Sub TextBox13_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox13.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox12.Focus()
            Case Keys.Down : TextBox5.Focus()
        End Select
    End Sub

    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up : TextBox5.Focus()
            ' Down from the exchange rate wraps back to the date, which closes the cycle.
            Case Keys.Down : Fecha2.Focus()
        End Select
    End Sub

    '-----VALIDACIONES-----
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        ' A blank box clears its description. A Validar_Tabla result of 0 is treated as an unknown
        ' code, and a description of "0" is also shown as blank.
        If TextBox1.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label18.Text = ""
            Else
                Label18.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo)
                If Label18.Text = "0" Then Label18.Text = ""
            End If
        Else : Label18.Text = ""
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label8.Text = ""
            Else
                Label8.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo)
                If Label8.Text = "0" Then Label8.Text = ""
            End If
        Else : Label8.Text = ""
        End If
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length > 0 Then
            ' Customer numbers are checked with the string-key variant of the table check, and the
            ' description is the same surname and first-name expression the lookup uses.
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo) = 0 Then
                Mensaje("Cliente no definido...")
                Label7.Text = ""
            Else
                Label7.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo)
            End If
        Else : Label7.Text = ""
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo) = 0 Then
                Mensaje("Cliente no definido")
                Label17.Text = ""
            Else
                Label17.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo)
            End If
        Else : Label17.Text = ""
        End If
    End Sub

    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        ' An empty date is replaced with today, so the report and the rate lookup always have a
        ' date to use.
        Mensaje(Fecha2.Mensaje)
        If Fecha2.FechaCadena = "" Then Fecha2.Text = Today.ToShortDateString
    End Sub

    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length > 0 Then
            ' Voucher types are also checked by their number as a string key. The label is cleared
            ' when the code is unknown.
            If sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Comprobante no definido...")
                Label21.Text = ""
            Else
                Label21.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo)
            End If
        Else : Label21.Text = ""
        End If
    End Sub

    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        If TextBox13.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo) = 0 Then
                Mensaje("Tipo de Comprobante no definido...")
                Label23.Text = ""
            Else
                Label23.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo)
            End If
        Else : Label23.Text = ""
        End If
    End Sub

    Private Function funFecha() As String
        Dim ElDIa As String
        ' Builds day/month/year with two-digit day and month. For example, day 5 of month 3 gives
        ' "05/03/" followed by the four-digit year.
        ElDIa = Format(Now, "dd")
        ElDIa = ElDIa & "/" & Format(Now, "MM")
        ElDIa = ElDIa & "/" & Format(Now, "yyyy")
        Return ElDIa
    End Function

    Private Sub SeleccionaTexto(ByRef textbox As TextBox)
        ' Selects the whole text and focuses the box, so the user can overwrite the rejected bound
        ' directly.
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub

    Public Function Validaciones()
        ' Only pairs where both bounds are filled are checked, and only the first reversed pair is
        ' reported. Bounds are compared as text, not numbers, so a range from "9" to "10" counts
        ' as reversed because "9" sorts after "1".
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            If TextBox3.Text.Trim > TextBox4.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox4)
                Return False
            End If
        End If

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            If TextBox1.Text.Trim > TextBox2.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox2)
                Return False
            End If
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            If TextBox12.Text.Trim > TextBox13.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)
                Return False
            End If
        End If
        Return True
    End Function

    Private Function EscaparComilla(ByVal valor As String) As String
        ' Doubling each single quote keeps the value inside its SQL string literal; for example,
        ' O'Neil becomes O''Neil. Nothing is returned unchanged.
        If valor Is Nothing Then Return valor
        Return valor.Replace("'", "''")
    End Function

    '---ARMAR CONDICION---

    Public Sub ArmarCondicion()
        ' All three fragments are reset first, so a filter cleared since the last report does not
        ' carry over.
        condiciones = ""
        condicionesApli = ""
        orden = ""

        If Fecha2.FechaCadena <> "" Then
            ' The date filter goes into its own fragment on the AR alias and keeps rows applied on
            ' or before the cut-off. It is kept apart from the customer and voucher filters.
            condicionesApli = " AND AR.FECHAAPLICACION  <= CAST('" & EscaparComilla(Fecha2.FechaCadena) & "' AS DATETIME) "
        End If

        ' Each range gives three cases: both bounds make an inclusive range, one bound makes an
        ' open range, and neither adds nothing. For example, TextBox3 "100" with TextBox4 empty
        ' gives " AND CL.NUMCLIENTE >= '100' ". Every fragment starts with AND, so it can only
        ' follow an existing condition.
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones &= " AND CL.NUMCLIENTE >= '" & EscaparComilla(TextBox3.Text.Trim) & "' AND CL.NUMCLIENTE <= '" & EscaparComilla(TextBox4.Text.Trim) & "' "
        End If

        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condiciones &= " AND CL.NUMCLIENTE >= '" & EscaparComilla(TextBox3.Text.Trim) & "' "
        End If

        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones &= " AND CL.NUMCLIENTE <= '" & EscaparComilla(TextBox4.Text.Trim) & "' "
        End If

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones &= " AND TCL.NUMTIPOCLIENTE >= '" & EscaparComilla(TextBox1.Text.Trim) & "' AND TCL.NUMTIPOCLIENTE <= '" & EscaparComilla(TextBox2.Text.Trim) & "'"
        End If

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length = 0 Then
            condiciones &= " AND TCL.NUMTIPOCLIENTE >= '" & EscaparComilla(TextBox1.Text.Trim) & "'"
        End If

        If TextBox1.Text.Trim.Length = 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones &= " AND TCL.NUMTIPOCLIENTE <= '" & EscaparComilla(TextBox2.Text.Trim) & "'"
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones &= " AND TC.NUMTIPOCOMPRO >= '" & EscaparComilla(TextBox12.Text.Trim) & "' AND TC.NUMTIPOCOMPRO  <= '" & EscaparComilla(TextBox13.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length = 0 Then
            condiciones &= " AND TC.NUMTIPOCOMPRO  >= '" & EscaparComilla(TextBox12.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length = 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones &= " AND TC.NUMTIPOCOMPRO  <= '" & EscaparComilla(TextBox13.Text.Trim) & "' "
        End If

        ' The indexes follow the item order in CargarCombo. With no selection, orden stays empty,
        ' and a ticked CheckBox1 then leaves just " DESC ".
        Select Case ComboBox1.SelectedIndex
            Case 0 : orden = " NUMCLIENTEORDEN "
            Case 1 : orden = "CLIENTE"
            Case 2 : orden = "NUMTIPOCOMPROORDEN"
            Case 3 : orden = "NUMCOMPROBANTEORDEN"
            Case 4 : orden = "FECHAORDEN"
        End Select
        If CheckBox1.Checked Then orden = orden & " DESC "
    End Sub

    '-----INFORME COBRO ADELANTADO-----

    Public Sub InformeCobroAdelantado()
        Dim Archivo As New Funcion.Sistema
        Dim RutaFuente As String
        Dim CrystalReportLibro As Reportes.InfCobroAplicacionPendiente
        RutaFuente = Archivo.AppPath(False)

        Try
            ' A path ending in "bin" loses its last four characters, the folder name and its
            ' separator, so DsBalance.xsd is looked for one level up. The Finally has no Catch, so
            ' a path shorter than three characters still throws.
            Dim bin As String = RutaFuente.Substring(RutaFuente.Length - 3, 3)
            If bin = "bin" Then RutaFuente = RutaFuente.Substring(0, RutaFuente.Length - 4)
        Finally
        End Try

        CrystalReportLibro = New Reportes.InfCobroAplicacionPendiente
        RutaFuente = RutaFuente & "\" & "DsBalance.xsd"

        Dim verDialog As New VerInformes
        verDialog.MyCrystalReportViewer1.DisplayGroupTree = verDialog.MyCrystalReportViewer1.DisplayGroupTree
        ' The data builder receives the raw inputs, their description labels for the report
        ' header, the currency key, name and rate, the decimal count, and the three SQL fragments,
        ' and its result becomes the report's data source.
        CrystalReportLibro.SetDataSource(SentInformes.InfCobroAplicacionPendiente(RutaFuente, EmpCodigo, EmpDescripcion, TextBox5.Tag, TextBox5.Text, Label9.Text, TxtMoneda1.Text, canDecimales, TextBox3.Text.Trim, Label7.Text.Trim, TextBox4.Text.Trim, Label17.Text.Trim, TextBox1.Text.Trim, Label18.Text.Trim, TextBox2.Text.Trim, Label8.Text.Trim, TextBox12.Text.Trim, Label21.Text.Trim, TextBox13.Text.Trim, Label23.Text.Trim, Fecha2.FechaCadena, condiciones, condicionesApli, orden))
        verDialog.MyCrystalReportViewer1.ReportSource = CrystalReportLibro

        verDialog.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Show is modeless, so the filter form stays usable and each click opens a new viewer.
        verDialog.Show()

    End Sub


    '---VALIDACIONES TEXTBOX Y LABEL-------

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            ' Tag is replaced with the CODMONEDA found for the typed number. A result of 0 means
            ' no such currency, and the default currency is restored. Otherwise the description
            ' and the exchange rate for the date are refreshed.
            TextBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
            If TextBox5.Tag = 0 Then
                Mensaje("Codigo de Moneda no existe...")
                Me.MonedaPredeterminada()
            Else
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
                Me.MonedaCotizacion()
            End If
        Else
            Me.MonedaPredeterminada()
        End If
    End Sub


    Private Sub MonedaPredeterminada()
        Try
            Dim dsMoneda As New DataSet
            dsMoneda = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            ' Existing bindings are cleared first, because WinForms throws if a second binding
            ' targets the same property. Text, Tag and the label are bound to the default currency
            ' row that Predeterminado returns, ordered by PRIORIDAD.
            TextBox5.DataBindings.Clear()
            Label9.DataBindings.Clear()
            Label9.DataBindings.Add(New Binding("Text", dsMoneda, "Table.DESMONEDA"))
            TextBox5.DataBindings.Add(New Binding("Text", dsMoneda, "Table.NUMMONEDA"))
            TextBox5.DataBindings.Add(New Binding("Tag", dsMoneda, "Table.CODMONEDA"))
            Me.MonedaCotizacion()
        Catch
        Finally
            ' Errors are swallowed by the empty Catch, and an empty currency box afterwards is the
            ' only sign that no default currency was found.
            If TextBox5.Text = "" Then Mensaje("No existe una moneda predeterminada, por favor ingrese una")
        End Try
    End Sub


    Private Sub MonedaCotizacion()
        Try
            ' Decimals are set first, and the rate lookup uses the currency key in Tag and the
            ' current date, so both must already be filled.
            Me.DecimalMoneda()
            Dim dsMoneda As New DataSet
            dsMoneda = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox5.Tag, Fecha2.FechaCadena)
            ' The rate is bound to Cotizacion1Venta and the binding is then removed. After the two
            ' lines TxtMoneda1 has no binding, so later edits of the rate touch only its text.
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.DataBindings.Add(New Binding("Text", dsMoneda, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" + vbNewLine + ex.Message)
        Finally
            ' An empty rate after any outcome, error or not, prompts the user to enter a rate for
            ' that date.
            If TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " & Fecha2.FechaCadena & " , por favor ingrese una")
            End If
        End Try
    End Sub


    Private Sub DecimalMoneda()
        ' TxtMoneda1 shows CANDECIMALESIMPORTE decimals unless DecimalPrincipal is false, in which
        ' case it shows 0.
        If Not sentFuncion.DecimalPrincipal(EmpCodigo) Then
            TxtMoneda1.TxtMonedaDecimales = 0
        Else
            TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        End If
        ' The report decimals follow the currency's own DECIMALES column. For example, "0" gives
        ' canDecimales 0, and any other value gives CANDECIMALESIMPORTE.
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox5.Tag, EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
    End Sub

    '--- CARGAR ORDEN PARA REPORTES ----

    Private Sub CargarCombo()
        ' The item order must match the Select Case indexes in ArmarCondicion. Inserting or
        ' reordering an entry changes which column the report sorts by.
        ComboBox1.Items.Add("Codigo de Cliente")
        ComboBox1.Items.Add("Cliente")
        ComboBox1.Items.Add("Tipo Comprobante")
        ComboBox1.Items.Add("Numero de Comprobante")
        ComboBox1.Items.Add("Fecha de Comprobante")
        ComboBox1.SelectedIndex = 0
    End Sub

End Class
