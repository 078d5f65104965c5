' Lets the user pick a received cheque through a search dialog, loads its bank, client, amount,
' dates, state, issuer and receipt data into bound controls, and saves a new state, change date,
' issuer and commission flag through CambioEstadoChequeRecibido2018. On load, AsignarEventos
' styles the controls and hooks Escape, Limpiar and texto reset the texts and captions,
' Configuraciones restores window size and colours, and HabilitarBotones leaves the form in browse
' mode. BuscarCheque fills the controls and records the loaded state and due date as a baseline in
' aux_estado and aux_vcto. Modificar switches to edit mode, and GrabarModificacion checks the
' input against that baseline before saving. Closing writes the window state and colours back to
' the same XML file.
Imports System.Math
Imports WinPopup.WinPopup
Imports System.Reflection
Imports System.Xml
Imports System.IO
''' <summary>
''' Finds a received cheque by bank and number, shows its details, and saves a new state, issuer,
''' change date and commission flag. Window state and gradient colours are read from and written to
''' ElriVo.xml.
''' </summary>
Public Class CambioEstadoComisionChequeRecibido
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Helper for code lookups and validations against the company's tables; every call made
    ''' through it in this form passes EmpCodigo as the company.
    ''' </summary>
    Dim sentfuncion As New Funcion.Funcion
    ''' <summary>
    ''' Data access object for the cheque list, the detail of one cheque, the receipt origin and the
    ''' save call Modificar2018.
    ''' </summary>
    Dim sentCambioEstado2018 As New SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
    ''' <summary>
    ''' When True, the next VerificarDatos fetches ds again. It starts True, and Cancelar,
    ''' GrabarModificacion and TextBox1_Validated set it back to True.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' Cheque list from DsRecorrerCodigo; Primero, Anterior, Siguiente and Ultimo move through it
    ''' with the form's BindingContext.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Detail set for a single cheque, queried by bank key and cheque number; most detail controls
    ''' bind to its Table.
    ''' </summary>
    Dim DsMover As New DataSet
    ''' <summary>
    ''' Colour names captured in ColorChanged and written to ElriVo.xml when the form closes.
    ''' </summary>
    Private color1, color2 As String
    ''' <summary>
    ''' Decimal places given to TxtMoneda1, chosen by DecimalMoneda from the cheque's currency.
    ''' </summary>
    Dim canDecimales As Integer
    ''' <summary>
    ''' Value passed to Modificar2018, derived from the state key in GrabarModificacion.
    ''' </summary>
    Dim estadoconf As Integer
    ''' <summary>
    ''' Together with aux_vcto, the state key and due date as they stood when the cheque was loaded,
    ''' reloaded or last saved; GrabarModificacion compares the edited values with them.
    ''' </summary>
    Dim aux_estado As Long
    Dim aux_vcto As String
    ''' <summary>
    ''' 0 when FlatRadioButton3 is checked and 1 otherwise; it is the last argument of
    ''' Modificar2018.
    ''' </summary>
    Dim comisionable As Integer
    ''' <summary>
    ''' Receipt rows from dtDatosReciboOrigen, fetched in BuscarCheque only when the cheque detail
    ''' has no voucher number.
    ''' </summary>
    Dim dtDatosRecibo As New DataTable

#Region "Inicio"

    ''' <summary>
    ''' Repaints so the background gradient follows the colour pickers at once, and keeps both
    ''' colour names for the save on closing.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, _
                                                                                             BottomRightColor.ColorChanged
        Me.Refresh()
        ' Color.Name gives the text that Configuraciones later turns back into a colour, by name
        ' or by its hexadecimal ARGB value.
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub
    ''' <summary>
    ''' Fills the whole client area with a diagonal gradient from TopLeftColor to BottomRightColor.
    ''' Any exception while painting is caught and ignored. The brush is disposed in Finally, and
    ''' the Nothing check covers the case where the brush was never built.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim pincel As Brush
        Try
            pincel = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(pincel, Me.ClientRectangle)
        Catch
        Finally
            If Not pincel Is Nothing Then
                pincel.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The gradient is computed from ClientRectangle, so a repaint after each resize rebuilds it
    ''' for the new size.
    ''' </summary>
    Private Sub CambioEstadoChequeRecibido_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads the add entries under configuration/Usuario in ElriVo.xml, next to the assembly.
    ''' CambioEstadoChequera "1" maximises the window, and the two Color keys set the gradient ends.
    ''' A missing file, section or key attribute throws here.
    ''' </summary>
    Public Sub Configuraciones()
        Dim archivo As FileInfo
        Dim documento As XmlDocument
        Dim nodo As XmlNode
        Dim nodos As System.Collections.IEnumerator
        ' ElriVo.xml is looked for in the folder of the running assembly, not in the current
        ' working directory.
        Dim ensamblado As [Assembly] = [Assembly].GetExecutingAssembly()
        Dim ubicacion As String = ensamblado.Location
        Dim carpeta As String
        carpeta = ubicacion
        carpeta = Path.GetDirectoryName(ubicacion)
        archivo = New FileInfo(carpeta + "\ElriVo.xml")
        documento = New XmlDocument()
        ' With no resolver, external resources that the file refers to are not fetched while
        ' loading.
        documento.XmlResolver = Nothing
        documento.Load(archivo.FullName)
        ' Only the direct children of configuration/Usuario are scanned. Nodes that are not named
        ' add, such as comments, fail the name check and are skipped.
        nodos = documento.Item("configuration").Item("Usuario").GetEnumerator()

        While nodos.MoveNext
            nodo = nodos.Current
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequera" Then
                    ' Any value other than "1" gives a normal window.
                    If nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor1" Then
                    TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor2" Then
                    BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        End While
    End Sub
    ''' <summary>
    ''' Does the reverse of Configuraciones. It loads the same file again, overwrites the value of
    ''' the three known keys in place, and saves it. Keys that are absent are not added. It also
    ''' runs when Escape closes the form through Salir.
    ''' </summary>
    Private Sub CambioEstadoChequeRecibido_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim archivo As FileInfo
        Dim documento As XmlDocument
        Dim nodo As XmlNode
        Dim nodos As System.Collections.IEnumerator
        Dim ensamblado As [Assembly] = [Assembly].GetExecutingAssembly()
        Dim ubicacion As String = ensamblado.Location
        Dim carpeta As String
        carpeta = ubicacion
        carpeta = Path.GetDirectoryName(ubicacion)
        archivo = New FileInfo(carpeta + "\ElriVo.xml")
        documento = New XmlDocument()
        documento.XmlResolver = Nothing
        documento.Load(archivo.FullName)
        nodos = documento.Item("configuration").Item("Usuario").GetEnumerator()

        While nodos.MoveNext
            nodo = nodos.Current
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequera" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor1" Then
                    nodo.Attributes.GetNamedItem("value").Value = color1
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor2" Then
                    nodo.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        End While
        ' The whole document is written back to the path it was read from. Any I/O error here
        ' raises an exception from the Closing handler.
        documento.Save(archivo.FullName)
    End Sub
    ''' <summary>
    ''' Walks only the direct children of the given control, with no recursion into containers. It
    ''' hooks Salir to each child's KeyPress and sets font and colour by exact type name. Each font
    ''' size is the matching global TAMANO value plus 0.25 point; for example, a TAMANO1 of 8 gives
    ''' 8.25. Each colour is built from a CONCOLOR value through the Funcion ColorRed, ColorGreen
    ''' and ColorBlue helpers.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As System.Windows.Forms.Control)
        Dim funcionColores As New Funcion.Funcion
        Dim TamanoFuente1 As Single = TAMANO1 + 0.25
        Dim TamanoFuente2 As Single = TAMANO2 + 0.25
        Dim TamanoFuente3 As Single = TAMANO3 + 0.25
        Dim TamanoFuente4 As Single = TAMANO4 + 0.25
        Dim orControl As System.Windows.Forms.Control

        For Each orControl In elControl.Controls
            AddHandler orControl.KeyPress, AddressOf Salir
            ' Matching is on GetType.Name, so a control of a derived type with a different name
            ' gets no styling here.
            If orControl.GetType.Name = "TextBox" Or orControl.GetType.Name = "RadioButton" Or orControl.GetType.Name = "TxtConta" Or orControl.GetType.Name = "ComboBox" Or orControl.GetType.Name = "TxtMoneda" Then
                orControl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoFuente1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                orControl.ForeColor = System.Drawing.Color.FromArgb(funcionColores.ColorRed(CONCOLOR1), funcionColores.ColorGreen(CONCOLOR1), funcionColores.ColorBlue(CONCOLOR1))
            End If
            If orControl.GetType.Name = "Label" Or orControl.GetType.Name = "GroupBox" Then
                orControl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoFuente2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                orControl.ForeColor = System.Drawing.Color.FromArgb(funcionColores.ColorRed(CONCOLOR2), funcionColores.ColorGreen(CONCOLOR2), funcionColores.ColorBlue(CONCOLOR2))
            End If
            If orControl.GetType.Name = "CheckBox" Then
                orControl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoFuente1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                orControl.ForeColor = System.Drawing.Color.FromArgb(funcionColores.ColorRed(CONCOLOR4), funcionColores.ColorGreen(CONCOLOR4), funcionColores.ColorBlue(CONCOLOR4))
            End If

            If orControl.GetType.Name = "Button" Then
                orControl.Font = New System.Drawing.Font("Microsoft Sans Serif", TamanoFuente3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                orControl.ForeColor = System.Drawing.Color.FromArgb(funcionColores.ColorRed(CONCOLOR3), funcionColores.ColorGreen(CONCOLOR3), funcionColores.ColorBlue(CONCOLOR3))
            End If
        Next

    End Sub
    ''' <summary>
    ''' AsignarEventos hooks this to every top-level control. Character 27 is Escape, which closes
    ''' the form and so triggers the XML save in the Closing handler.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 27 Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Browse mode: search and modify are enabled, save and cancel are disabled, and focus goes to
    ''' search.
    ''' </summary>
    Public Sub HabilitarBotones()
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdBuscarCodigo.Enabled = True
        cmdBuscarCodigo.Focus()
    End Sub
    ''' <summary>
    ''' Edit mode, the inverse of HabilitarBotones: save and cancel are the only enabled buttons, so
    ''' the user must finish or cancel the edit before searching again.
    ''' </summary>
    Public Sub DeshabilitarBotones()
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdBuscarCodigo.Enabled = False
    End Sub
    Public Sub HabilitarTextbox(ByVal estado As Boolean)

        TextBox3.ReadOnly = estado
        TxtMoneda1.ReadOnly = estado
        TextBox5.ReadOnly = estado
        TextBox6.ReadOnly = estado
        TextBox4.ReadOnly = estado
        TextBox10.ReadOnly = estado
        TextBox11.ReadOnly = estado
        TextBox9.ReadOnly = False
        TextBox7.ReadOnly = False
        TextBox2.ReadOnly = False

        TextBox1.ReadOnly = False
        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True


        TextBox3.ReadOnly = True
        TextBox4.ReadOnly = True
        TextBox5.ReadOnly = True
        TextBox6.ReadOnly = True
        TextBox7.ReadOnly = True
        TextBox8.ReadOnly = True
        TextBox9.ReadOnly = True
        TextBox10.ReadOnly = True
        TextBox11.ReadOnly = True
        TextBox12.ReadOnly = True
        TxtMoneda1.ReadOnly = True
        Fecha1.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Every popup in the form goes through here, so callers pass only the text. The title is fixed
    ''' as ElriVo, and auto-hide and auto-show are switched on each time.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        'WinPopup Titulo
        WinPopup1.WinPopupTitulo = "ElriVo"
        'WinPopup mensaje que desea mostrar
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        'Aparición normal 
        WinPopup1.WinPopupAutoShow = True
        'Aparición fantasmal
        WinPopup1.WinPopupGosth = True
    End Sub
    ''' <summary>
    ''' Lazy load of the navigation list. ds is fetched once and kept until CargarDatos is True
    ''' again, so navigation between saves reuses the same rows. After each fetch, the current row
    ''' is bound through AsignarDataBinds.
    ''' </summary>
    Public Sub VerificarDatos()
        If (CargarDatos) Then
            ds.Clear()
            ds = sentCambioEstado2018.DsRecorrerCodigo(EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    ''' <summary>
    ''' Empties every text box and description label and resets Fecha1. FlatRadioButton2 and
    ''' FlatRadioButton4 are checked again as the default choices.
    ''' </summary>
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TxtMoneda1.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox4.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        Fecha1.ResetText()
        Label10.Text = ""
        Label11.Text = ""
        Label12.Text = ""
        Label13.Text = ""
        Label15.Text = ""
        Label18.Text = ""
        Label17.Text = ""
        Label23.Text = ""
        Label25.Text = ""
        FlatRadioButton2.Checked = True
        FlatRadioButton4.Checked = True
    End Sub
    ''' <summary>
    ''' Captions, access keys (the &amp; prefix) and tooltips are set in code, so they replace
    ''' whatever the designer set. Label23 shows NUMEROCAJA and gets a larger bold font.
    ''' </summary>
    Public Sub texto()


        Label1.Text = "Banco"
        Label2.Text = "Numero de Cheque"
        Label3.Text = "Cliente"
        Label4.Text = "Importe"
        Label5.Text = "Moneda"
        Label6.Text = "Fecha de Ingreso"
        Label7.Text = "Fecha de Vencimiento"
        Label8.Text = "Estado del Cheque"
        Label9.Text = "Descripción Librador"
        Label19.Text = "Tipo Comprobante"
        Label20.Text = "Nro. Comprobante"
        Label21.Text = "Cobrador"
        Label14.Text = "Fecha Modif."
        Label16.Text = "Librador"

        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar Mod."
        cmdCancelar.Text = "&Cancelar"

        cmdBuscarCodigo.Text = "&Buscar"


        Label22.Text = "Ubicación de Caja"
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold)

        Tool.SetToolTip(cmdModificar, "Modifica un registro")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")

        Tool.SetToolTip(cmdBuscarCodigo, "Busca registros")
        FlatRadioButton2.Checked = True
        FlatRadioButton4.Checked = True
    End Sub
    ''' <summary>
    ''' Reads the DECIMALES column of the MONEDA row whose NUMMONEDA matches the currency number in
    ''' TextBox5. Only the value "0" is tested. For example, DECIMALES "0" gives 0 decimals, while
    ''' DECIMALES "2" with a global CANDECIMALESIMPORTE of 3 gives 3. TextBox5 must already hold
    ''' this cheque's currency, which is why both bind methods call this after binding it.
    ''' </summary>
    Private Sub DecimalMoneda()
        If sentfuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox5.Text.Trim, EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
        TxtMoneda1.TxtMonedaDecimales = canDecimales
    End Sub
#End Region
#Region "Eventos"
    ''' <summary>
    ''' The steps run in this order: styling, clearing, captions, XML settings, then browse mode. If
    ''' Configuraciones throws, for example because ElriVo.xml is missing, the exception ends Load
    ''' before HabilitarBotones runs.
    ''' </summary>
    Private Sub CambioEstadoChequeRecibido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
        HabilitarBotones()
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        GrabarModificacion()

    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub
    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Primero()

    End Sub
    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Anterior()
    End Sub
    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Siguiente()

    End Sub
    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Ultimo()

    End Sub
    Private Sub cmdBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Buscar()

    End Sub
    ''' <summary>
    ''' Primero, Anterior, Siguiente and Ultimo share one pattern. Each loads ds if needed, moves
    ''' the binding manager for ds and Table, then rebinds the detail controls for the new row.
    ''' </summary>
    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)
    End Sub
    Public Sub Anterior()
        VerificarDatos()
        ' The binding manager clamps Position to the list, so stepping back from the first row
        ' stays on the first row; Siguiente behaves the same way at the last row.
        Me.BindingContext(ds, "Table").Position -= 1
        AsignarDataBinds(ds)
    End Sub
    Public Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position += 1
        AsignarDataBinds(ds)
    End Sub
    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
        AsignarDataBinds(ds)
    End Sub
    ''' <summary>
    ''' Enters edit mode only when TextBox1 holds a bank, since an empty TextBox1 means no cheque is
    ''' loaded. It proposes today as the change date and moves focus to the state field. It also
    ''' copies the issuer name from Label17 into TextBox9, or blanks TextBox9 when there is no
    ''' issuer number in TextBox12. Any exception is caught and ignored.
    ''' </summary>
    Public Sub Modificar()

        Try
            If TextBox1.Text.Trim = "" Then
                Exit Sub
            End If


            HabilitarTextbox(True)
            Fecha1.Text = Now.ToShortDateString
            DeshabilitarBotones()

            TextBox8.Focus()
            TextBox9.Text = Label17.Text


            If TextBox12.Text = "" Then
                TextBox9.Text = ""

            End If

        Catch

        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Leaves edit mode, clears the screen and forces VerificarDatos to fetch ds again and rebind.
    ''' The screen then shows a stored row from that list instead of the values that were being
    ''' edited.
    ''' </summary>
    Public Sub Cancelar()
        HabilitarTextbox(False)
        Limpiar()
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        ' The baseline is taken from the newly bound row, so the next save compares against it.
        aux_estado = TextBox8.Tag
        aux_vcto = TextBox7.Text
        cmdModificar.Focus()

    End Sub
    ''' <summary>
    ''' Opens the search over received cheques joined to banks. MdBuscador returns "0" as the key
    ''' when nothing was chosen, and then the screen is left as it is. Otherwise the bank key goes
    ''' to TextBox1.Tag, the cheque number and bank number are shown, and the detail is bound by key
    ''' and number.
    ''' </summary>
    Public Sub Buscar()

        Buscar_Tabla_Ultimo("CHEQUERECIBIDO C INNER JOIN BANCO B ON C.CODBANCO = B.CODBANCO", "RTRIM(C.NUMCHEQUE) + '/' + RTRIM(B.DESBANCO)", "B.CODBANCO", "C.NUMCHEQUE", "Buscar Cheque Recibido", "B.CODEMPRESA = ", "", "", "B.NUMBANCO", "Cód. Banco", "", "", "", "", "", "")

        If Not (MdBuscador.Campo_clave_tablas = "0") Then

            TextBox1.Tag = MdBuscador.Campo_clave_tablas
            TextBox2.Text = MdBuscador.Campo_numero_tablas
            TextBox1.Text = MdBuscador.Campo1_clave
            AsignarDataBindsBuscarCodigo(Val(TextBox1.Tag), TextBox2.Text)
        End If
    End Sub
    ''' <summary>
    ''' Checks the input in a fixed order and stops at the first failure, with a popup and focus on
    ''' the field involved: state given, change date given, change date not after now, change date
    ''' not before the entry date, new due date when the state changes, issuer given. Modificar2018
    ''' is called only when every check passes.
    ''' </summary>
    Public Sub GrabarModificacion()

        If TextBox8.Text.Trim = "" Then
            Mensaje("Debe ingresar un Estado")
            TextBox8.Focus()
            Exit Sub
        End If
        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese una fecha")
            Fecha1.Focus()
            Exit Sub
        End If
        If Fecha1.FechaDate > Now Then
            Mensaje("La fecha no puede ser mayor a la del día")
            Fecha1.ResetText()
            Fecha1.Focus()
            Exit Sub
        End If
        ' TextBox6 holds the entry date as text and is converted for the comparison. For example,
        ' an entry date of 15/03 with a change date of 14/03 is refused.
        If Fecha1.FechaDate < TextBox6.Text Then
            Mensaje("La fecha no puede ser menor a la del Ingreso")
            Fecha1.ResetText()
            Fecha1.Focus()
            Exit Sub
        End If
        Dim cobroestado As Integer
        ' The same radio button that sets cobroestado here chooses the search table in
        ' BuscarCheque and is passed to DsRecorrerDescripcion.
        If FlatRadioButton1.Checked = True Then
            cobroestado = 1
        Else
            cobroestado = 2
        End If
        ' FlatRadioButton3 means not commissionable (0). Any other choice, including the default
        ' FlatRadioButton4 set by Limpiar and texto, gives 1.
        If FlatRadioButton3.Checked = True Then
            comisionable = 0
        Else
            comisionable = 1
        End If

        ' State code 2 maps to estadoconf 3, and code 3 maps to 4. Any other code sends
        ' estadoconf 0.
        If TextBox8.Tag = 2 Then
            estadoconf = 3
        ElseIf TextBox8.Tag = 3 Then
            estadoconf = 4
        Else
            estadoconf = 0
        End If
        ' Changing the state requires a new due date. For example, a cheque loaded with state 2
        ' and due date 10/05, switched to state 3 while TextBox7 still reads 10/05, is refused.
        ' aux_estado and aux_vcto are the baseline taken in BuscarCheque, in Cancelar or at the
        ' last save.
        If TextBox8.Tag <> aux_estado Then
            If CDate(TextBox7.Text) = CDate(aux_vcto) Then
                Mensaje("Favor ingrese una nueva fecha de vencimiento del cheque")
                TextBox7.Focus()
                Exit Sub
            End If
        End If
        ' Modificar2018 receives the issuer key from TextBox12.Tag, which the lookup or
        ' TextBox12_Validated fills; this check only ensures that a number was entered.
        If TextBox12.Text = "" Then
            Mensaje("Debe ingresar el código del librador")
            TextBox12.Focus()
            Exit Sub
        End If

        ' The first argument is TextBox2.Tag, the cheque number as picked in BuscarCheque or as
        ' loaded by AsignarDataBinds, not the edited text. The change date is sent in the
        ' control's string form.
        If sentCambioEstado2018.Modificar2018(TextBox2.Tag, Val(TextBox1.Tag), Val(TextBox8.Tag), Principal.UsuCodigo, estadoconf, EmpCodigo, cobroestado, Fecha1.FechaCadena, TextBox2.Text, TextBox7.Text, TextBox9.Text, Val(TextBox12.Tag), comisionable) = True Then
            Mensaje("Registro Modificado")
        Else
            Mensaje("Registro no se ha modificado")
        End If
        ' The baseline moves to the state and due date just saved, and CargarDatos makes the next
        ' navigation fetch the list again, whether or not the save succeeded.
        HabilitarTextbox(False)
        aux_estado = TextBox8.Tag
        aux_vcto = TextBox7.Text
        CargarDatos = True
        cmdBuscarCodigo.Focus()
        HabilitarBotones()

    End Sub

#End Region
#Region "Binding"
    ''' <summary>
    ''' Used by navigation. The current row of ds supplies only the bank key and the cheque number,
    ''' which select one detail row through DsRecorrerDescripcion, and the other controls bind to
    ''' that detail set. Existing bindings are cleared first, because adding a second binding to the
    ''' same property of a control throws.
    ''' </summary>
    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TxtMoneda1.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
        TextBox8.DataBindings.Clear()
        TextBox9.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox10.DataBindings.Clear()
        TextBox11.DataBindings.Clear()
        Label10.DataBindings.Clear()
        Label11.DataBindings.Clear()
        Label12.DataBindings.Clear()
        Label13.DataBindings.Clear()
        Label15.DataBindings.Clear()
        Label18.DataBindings.Clear()
        Fecha1.DataBindings.Clear()
        ' cobroestado is read from the radio buttons each time a cheque is bound, so changing
        ' FlatRadioButton1 changes the value sent with the next detail query.
        Dim cobroestado As Integer
        If FlatRadioButton1.Checked = True Then
            cobroestado = 1
        Else
            cobroestado = 2
        End If
        ' Binding Tag first puts the current row's bank key in TextBox1.Tag, so Val(TextBox1.Tag)
        ' below already reads this row.
        TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Tag", ds, "Table.CODBANCO"))

        TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.NUMCHEQUE"))
        DsMover.Dispose()
        DsMover.Clear()
        DsMover = sentCambioEstado2018.DsRecorrerDescripcion(TextBox2.Text.Trim, Val(TextBox1.Tag), EmpCodigo, cobroestado)
        TextBox2.Tag = TextBox2.Text.Trim


        ' TextBox1.Text is bound to the bank number from the detail set, while TextBox1.Tag stays
        ' bound to the bank key from ds.
        TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMBANCO"))
        TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCLIENTE"))
        TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMMONEDA"))
        TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.IMPORTE"))
        TextBox6.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAINGRESO"))
        TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAVENCIMIENTO"))
        TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODESTADO"))
        TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMESTADO"))
        TextBox9.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.LIBRADOR"))
        TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMTIPOCOMPRO"))
        TextBox10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOMPROBANTE"))
        TextBox11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOBRADOR"))
        Label10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESBANCO"))
        Label11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.CLIENTE"))
        Label12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMONEDA"))
        Label13.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESESTADO"))
        Label15.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOMPROBANTE"))
        Label18.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOBRADOR"))


        ' DecimalMoneda runs after TextBox5 is bound, so it reads this cheque's currency.
        DecimalMoneda()

        ' TxtMoneda1 is unbound, and the amount it received from the binding is passed to
        ' TextoText after the decimal count is set; after this the amount no longer follows the
        ' data source.
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda1.TextoText(TxtMoneda1.Text)
    End Sub
    ''' <summary>
    ''' The search path binds every detail control to the single DsMover row for this bank key and
    ''' cheque number. It also binds the issuer, the change date, the NUMEROCAJA label, the
    ''' collection date and the commission flag, which the navigation bind does not bind.
    ''' </summary>
    Private Sub AsignarDataBindsBuscarCodigo(ByVal codbanco As Long, ByVal numcheque As String)

        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TxtMoneda1.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
        TextBox8.DataBindings.Clear()
        TextBox9.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox10.DataBindings.Clear()
        TextBox11.DataBindings.Clear()
        TextBox12.DataBindings.Clear()
        Label10.DataBindings.Clear()
        Label11.DataBindings.Clear()
        Label12.DataBindings.Clear()
        Label13.DataBindings.Clear()
        Label15.DataBindings.Clear()
        Label18.DataBindings.Clear()
        Label17.DataBindings.Clear()
        Fecha1.DataBindings.Clear()
        Label23.DataBindings.Clear()
        Label25.DataBindings.Clear()
        FlatRadioButton3.DataBindings.Clear()
        FlatRadioButton4.DataBindings.Clear()
        Dim cobroestado As Integer
        If FlatRadioButton1.Checked = True Then
            cobroestado = 1
        Else
            cobroestado = 2
        End If
        DsMover.Dispose()
        DsMover.Clear()
        DsMover = sentCambioEstado2018.DsRecorrerDescripcion(numcheque, codbanco, EmpCodigo, cobroestado)
        TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMBANCO"))
        TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCHEQUE"))
        TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCLIENTE"))
        TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMMONEDA"))
        TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.IMPORTE"))
        TextBox6.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAINGRESO"))
        TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAVENCIMIENTO"))
        TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODESTADO"))

        TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMESTADO"))
        TextBox9.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.LIBRADOR"))
        TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMTIPOCOMPRO"))
        TextBox10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOMPROBANTE"))
        TextBox11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOBRADOR"))
        ' Tag carries the issuer key that Modificar2018 receives, while Text shows the issuer
        ' number that the user sees and can change.
        TextBox12.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODLIBRADOR"))
        TextBox12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMLIBRADOR"))
        Label10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESBANCO"))
        Label11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.CLIENTE"))
        Label12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMONEDA"))
        Label13.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESESTADO"))
        Label15.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOMPROBANTE"))
        Label18.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOBRADOR"))
        Label17.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESLIBRADOR"))
        Fecha1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAPROCESO"))
        'Ubicación de caja
        Label23.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMEROCAJA"))
        Label25.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHACOBRO"))
        FlatRadioButton4.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.COMISIONABLE"))
        ' The commission flag arrives through FlatRadioButton4's Tag binding and is turned into
        ' the checked state of the radio pair.
        If FlatRadioButton4.Tag = 1 Then
            FlatRadioButton3.Checked = False
            FlatRadioButton4.Checked = True
        ElseIf FlatRadioButton4.Tag = 0 Then
            FlatRadioButton3.Checked = True
            FlatRadioButton4.Checked = False
        End If
        DecimalMoneda()
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda1.TextoText(TxtMoneda1.Text)

    End Sub

#End Region
#Region "Teclas"
    ''' <summary>
    ''' Enter (13) moves to TextBox2. An asterisk (42) opens the bank lookup, rebinds TextBox1 to
    ''' the chosen bank number and shows the bank's name, where a "0" description is shown as blank.
    ''' The asterisk and the null character are both marked handled, so neither is typed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox2.Focus()
        End If
        If AsciiChar = 42 Then
            Dim DS2 As New DataSet
            Buscar_Tabla_Ultimo("BANCO", "DESBANCO", "CODBANCO", "NUMBANCO", "Banco", "", "", "", "", "", "", "", "", "", "", "")
            TextBox1.DataBindings.Clear()
            DS2.Dispose()
            DS2.Clear()
            ' The chosen key comes from MdBuscador.Campo_clave_tablas, the same shared field that
            ' the cheque searches set.
            DS2 = sentfuncion.DsRecorrerTabla("NUMBANCO", "BANCO", "CODBANCO", MdBuscador.Campo_clave_tablas, EmpCodigo)
            TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DS2, "Table.NUMCODIGO"))
            Label10.Text = sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", MdBuscador.Campo_clave_tablas, EmpCodigo)
            If Label10.Text = "0" Then
                Label10.Text = ""
            End If

            e.Handled = True
        End If

        If AsciiChar = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the client field, and other keys are typed normally.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox3.Focus()
        End If

    End Sub
    ''' <summary>
    ''' For display-only fields, Enter moves to the next field and every other key is discarded, so
    ''' the value can't be typed over; the next three handlers follow the same pattern.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TxtMoneda1.Focus()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox5.Focus()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox6.Focus()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox7.Focus()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter goes on to the state field. Keys are not discarded here, because a state change
    ''' requires typing a new due date.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox8.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Enter moves to the issuer number. An asterisk opens the state lookup, rebinds the text to
    ''' the chosen state number and shows its description. Tag is not set here; TextBox8_Validated
    ''' sets it from the number when focus leaves, and GrabarModificacion relies on that key.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            TextBox12.Focus()
        End If

        If AsciiChar = 42 Then
            Dim DS2 As New DataSet
            Buscar_Tabla_Ultimo("ESTADOCHEQUE", "DESESTADO", "CODESTADO", "NUMESTADO", "Estado del Cheque", "", "", "", "", "", "", "", "", "", "", "")
            TextBox8.DataBindings.Clear()

            DS2.Dispose()
            DS2.Clear()
            DS2 = sentfuncion.DsRecorrerTabla("NUMESTADO", "ESTADOCHEQUE", "CODESTADO", MdBuscador.Campo_clave_tablas, EmpCodigo)
            TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", DS2, "Table.NUMCODIGO"))
            Label13.Text = sentfuncion.Descripcion_Tabla("DESESTADO", "ESTADOCHEQUE", "CODESTADO", MdBuscador.Campo_clave_tablas, EmpCodigo)
            If Label13.Text = "0" Then
                Label13.Text = ""
            End If

            e.Handled = True
        End If


        If AsciiChar = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the issuer description sends focus back to the modify button.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            cmdModificar.Focus()
        End If
        If AsciiChar = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The Down arrow walks TextBox1, TextBox2, TextBox3, TxtMoneda1, TextBox5, TextBox6, TextBox7,
    ''' TextBox8, TextBox12, TextBox9 and then back to TextBox1. The Up arrow mostly reverses that
    ''' order, except that Up from TextBox9 goes to TextBox8.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode() = Keys.Up Then
            TextBox9.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TextBox2.Focus()
        End If
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode() = Keys.Up Then
            TextBox1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox3.Focus()
        End If
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode() = Keys.Up Then

            TextBox2.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TxtMoneda1.Focus()
        End If
    End Sub
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        If e.KeyCode() = Keys.Up Then
            TextBox3.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox5.Focus()
        End If
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode() = Keys.Up Then
            TxtMoneda1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox6.Focus()
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode() = Keys.Up Then

            TextBox5.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TextBox7.Focus()
        End If
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode() = Keys.Up Then

            TextBox6.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TextBox8.Focus()
        End If

    End Sub
    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode() = Keys.Up Then

            TextBox7.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TextBox12.Focus()
        End If


    End Sub
    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        If e.KeyCode() = Keys.Up Then

            TextBox8.Focus()
        ElseIf e.KeyCode = Keys.Down Then

            TextBox1.Focus()
        End If

    End Sub
#End Region
#Region "Validated"

    ''' <summary>
    ''' Turns the typed state number into its key in Tag through Validar_Tabla. A key of 0 means the
    ''' state is unknown: the text is cleared and a message is shown. Otherwise Label13 shows the
    ''' state description. GrabarModificacion compares this key with aux_estado and maps it to
    ''' estadoconf.
    ''' </summary>
    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        If TextBox8.Text.Trim <> "" Then

            TextBox8.Tag = sentfuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox8.Text, EmpCodigo)

            If TextBox8.Tag = 0 Then
                Mensaje("El Estado de Cheque ingresado no existe")
                TextBox8.Text = ""
                TextBox8.Focus()
            Else
                Label13.Text = sentfuncion.Descripcion_Tabla("DESESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox8.Text.Trim, EmpCodigo)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Checks that the typed bank number exists and shows its name, or clears the field with a
    ''' message. In both cases CargarDatos is set, so the next navigation fetches the list again.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Length <> 0 Then
            If sentfuncion.Validar_Tabla_cod_string("NUMBANCO", "BANCO", "NUMBANCO", TextBox1.Text.Trim, EmpCodigo) = True Then

                Label10.Text = sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "NUMBANCO", TextBox1.Text.Trim, EmpCodigo)


            Else
                Mensaje("Banco no Existe")
                TextBox1.Text = ""
                TextBox1.Focus()
            End If
            CargarDatos = True
        End If
    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated

    End Sub
    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged

    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub

#End Region
    ''' <summary>
    ''' Handler wired to the search button; it runs BuscarCheque.
    ''' </summary>
    Private Sub cmdBuscarCodigo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        BuscarCheque()
    End Sub
    ''' <summary>
    ''' The baseline is reset before the search, so after a cancelled search aux_estado is 0 and
    ''' aux_vcto is empty. When FlatRadioButton1 is checked the search runs on CAJACHEQUESRECIBIDOS,
    ''' and otherwise on CHEQUERECIBIDO. Both list issuer and bank, with the due date in SQL Server
    ''' style 103 (dd/mm/yyyy) and the state description.
    ''' </summary>
    Sub BuscarCheque()
        aux_estado = 0
        aux_vcto = ""
        If FlatRadioButton1.Checked = True Then


            Buscar_Tabla("CAJACHEQUESRECIBIDOS CH INNER JOIN BANCO B ON B.CODBANCO = CH.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO", "RTRIM(CH.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CH.NUMCHEQUE)", "Buscar Cheque", "CH.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CH.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", "", "", "", "", "")
        Else


            Buscar_Tabla("CHEQUERECIBIDO CH INNER JOIN BANCO B ON B.CODBANCO = CH.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO", "RTRIM(CH.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", "B.CODBANCO", "RTRIM(CH.NUMCHEQUE)", "Buscar Cheque", "CH.CODEMPRESA = ", "", "", "CONVERT(VARCHAR(10), CH.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", "", "", "", "", "")
        End If

        If Not (MdBuscador.Campo_clave_tablas = "0") Then


            ' When a cheque is picked, the bank key and cheque number go into both tag and text
            ' before the detail bind. After the bind, the loaded state key and due date become the
            ' baseline.
            TextBox1.Tag = MdBuscador.Campo_clave_tablas
            TextBox2.Text = MdBuscador.Campo_numero_tablas
            TextBox2.Tag = MdBuscador.Campo_numero_tablas
            AsignarDataBindsBuscarCodigo(TextBox1.Tag, TextBox2.Text)
            aux_estado = TextBox8.Tag
            aux_vcto = TextBox7.Text
            ' When the detail row has no voucher number, the receipt data are fetched separately.
            ' If several rows come back, the last one is what stays on screen, because each pass
            ' overwrites the same controls.
            If TextBox10.Text = "" Then
                dtDatosRecibo.Rows.Clear()
                dtDatosRecibo = sentCambioEstado2018.dtDatosReciboOrigen(TextBox2.Text, TextBox1.Tag, EmpCodigo)
                If dtDatosRecibo.Rows.Count > 0 Then
                    For i As Integer = 0 To dtDatosRecibo.Rows.Count - 1
                        TextBox4.Text = dtDatosRecibo.Rows(i).Item("NUMTIPOCOMPRO")
                        Label15.Text = dtDatosRecibo.Rows(i).Item("DESCOMPROBANTE")
                        TextBox10.Text = dtDatosRecibo.Rows(i).Item("NUMCOMPROBANTE")
                        Label25.Text = dtDatosRecibo.Rows(i).Item("FECHACOBRO")
                        TextBox11.Text = dtDatosRecibo.Rows(i).Item("NUMCOBRADOR")
                        Label18.Text = dtDatosRecibo.Rows(i).Item("DESCOBRADOR")
                    Next
                End If
            End If
            HabilitarTextbox(True)
            cmdModificar.Focus()
        End If
    End Sub
    Private Sub Fecha1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha1.TextChanged

    End Sub


    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged

    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged

    End Sub


    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged


    End Sub
    ''' <summary>
    ''' Up goes back to the state field, and Down goes to the issuer description.
    ''' </summary>
    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        If e.KeyCode() = Keys.Up Then
            TextBox8.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox9.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Enter jumps to the save button. An asterisk opens the issuer lookup, stores the chosen key
    ''' in Tag and the issuer number in Text, and copies the name into TextBox9 unless the
    ''' description came back as "0" or empty. The asterisk and the null character are not typed.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim AsciiChar As Int16
        AsciiChar = Asc(e.KeyChar)
        If AsciiChar = 13 Then
            cmdGrabar.Focus()
        End If
        If AsciiChar = 42 Then
            Buscar_Tabla_Ultimo("LIBRADOR", "DESLIBRADOR", "CODLIBRADOR", "NUMLIBRADOR", "Libradores", "", "", "", "", "", "", "", "", "", "", "")

            TextBox12.Tag = MdBuscador.Campo_clave_tablas
            TextBox12.Text = sentfuncion.Descripcion_Tabla("NUMLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, EmpCodigo)
            Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, EmpCodigo)

            If Label17.Text = "0" Then
                Label17.Text = ""
            ElseIf Not Label17.Text = "" Then
                TextBox9.Text = Label17.Text
            End If


            e.Handled = True
        End If

        If AsciiChar = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' For a known issuer number, the key goes to Tag and the name goes to Label17 and TextBox9.
    ''' For an unknown number, LibradorMostrador opens with the number filled in; on OK the same
    ''' number is looked up again, and otherwise the field and label are cleared. If TextBox12 is
    ''' empty at the end, TextBox9 is blanked.
    ''' </summary>
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Length <> 0 Then
            If sentfuncion.Validar_Tabla_cod_string("NUMLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, EmpCodigo) = True Then
                TextBox12.Tag = sentfuncion.Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, EmpCodigo)
                Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, EmpCodigo)
                TextBox9.Text = Label17.Text
            Else
                Mensaje("Librador no Existe")
                Dim frm As New LibradorMostrador
                frm.TextBox2.Text = TextBox12.Text.Trim
                If frm.ShowDialog() = DialogResult.OK Then
                    TextBox12.Tag = sentfuncion.Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, EmpCodigo)
                    Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, EmpCodigo)
                    TextBox9.Text = Label17.Text
                Else
                    Mensaje("Hubo un error")
                    TextBox12.Text = ""
                    Label17.Text = ""
                    TextBox12.Focus()
                End If
                frm.Dispose()
            End If
        End If

        If TextBox12.Text = "" Then
            TextBox9.Text = ""

        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub FlatRadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatRadioButton3.CheckedChanged

    End Sub
End Class
