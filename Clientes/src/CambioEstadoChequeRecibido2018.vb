' Form for changing the state of a received cheque: the user finds a cheque by bank and number,
' reviews its data, switches to edit mode, enters a new state, process date, drawer and commission
' flag, and saves through sentCambioEstado.Modificar2018. BuscarCheque or the navigation methods
' fill the controls by data binding from DsMover, the detail row returned by
' DsRecorrerDescripcion, while ds holds the company's cheque list. Edit mode is entered with
' Modificar and left through GrabarModificacion or Cancelar, which switch the buttons and
' read-only fields together. aux_estado and aux_vcto keep the state and due date as loaded, so
' saving can demand a new due date when the state changes. Window state and gradient colours are
' read from an XML settings file at load and written back on closing.
Imports SentCambioEstadoChequeRecibido2018
Imports System
Imports System.Xml
Imports System.IO
Imports System.Reflection
Imports System.ComponentModel


Public Class CambioEstadoChequeRecibido2018


    ''' <summary>
    ''' Shared helper for the table lookups used across the form: validating typed numbers, fetching
    ''' descriptions and codes, and the currency decimal check.
    ''' </summary>
    Dim sentfuncion As New Funcion.Funcion
    ''' <summary>
    ''' Data access for this screen: DsRecorrerCodigo fills ds, DsRecorrerDescripcion fills DsMover
    ''' and Modificar2018 saves the change.
    ''' </summary>
    Dim sentCambioEstado As New SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
    ''' <summary>
    ''' When True, the next VerificarDatos reloads ds. It is set back to True after a save, a cancel
    ''' or a bank change, so navigation works on a fresh list.
    ''' </summary>
    Dim CargarDatos As Boolean = True
    ''' <summary>
    ''' List of cheques for the company; its current row supplies the bank code and cheque number
    ''' that AsignarDataBinds uses to fetch the detail.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Detail row for the selected cheque; every displayed field except the bank code is bound to
    ''' its Table.
    ''' </summary>
    Dim DsMover As New DataSet
    Dim color1, color2 As String
    ''' <summary>
    ''' Decimal places for the amount, set by DecimalMoneda from the cheque's currency.
    ''' </summary>
    Dim canDecimales As Integer
    ''' <summary>
    ''' Value sent to Modificar2018, derived from the state tag in GrabarModificacion.
    ''' </summary>
    Dim estadoconf As Integer
    ''' <summary>
    ''' aux_estado and aux_vcto hold the state code and due date as loaded by BuscarCheque or
    ''' Cancelar, or as last saved; GrabarModificacion compares the current values against them.
    ''' </summary>
    Dim aux_estado As Long
    Dim aux_vcto As String
    ''' <summary>
    ''' 0 when FlatRadioButton3 is checked, otherwise 1; the same pairing
    ''' AsignarDataBindsBuscarCodigo uses when showing the COMISIONABLE column.
    ''' </summary>
    Dim comisionable As Integer

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Handles both colour pickers. OnPaintBackground reads the picker colours directly, so a
    ''' repaint is all the new gradient needs.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged

        ' Force this form to repaint
        Me.Refresh()

        ' Colour names are kept so the Closing handler can write them back, and Configuraciones
        ' reads them back by name or, for a custom colour, by its hexadecimal ARGB value.
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString

    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient from TopLeftColor to BottomRightColor
    ''' instead of the plain back colour.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' A zero-sized client area, as when the form is minimized, makes the gradient brush
        ' constructor throw; the empty Catch then skips painting for that pass.
        Try
            Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
                e.Graphics.FillRectangle(b, Me.ClientRectangle)
            End Using
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' A gradient depends on the size of the rectangle, so each resize repaints the full form
    ''' rather than only the newly exposed area.
    ''' </summary>
    Private Sub CambioEstadoChequeRecibido_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Applies saved settings at load: the maximized flag and the two gradient colours. A key that
    ''' is not present leaves the designer value in place.
    ''' </summary>
    Public Sub Configuraciones()
        Dim ensamblado As [Assembly] = [Assembly].GetExecutingAssembly()
        Dim cad As String = ensamblado.Location
        Dim padre As String = cad
        padre = Path.GetDirectoryName(cad)
        ' Settings live in ElriVo.xml beside the executing assembly, as add elements with key and
        ' value under configuration/Usuario.
        Dim archivo As New FileInfo(padre & "\" & "ElriVo.xml")
        Dim doc As New XmlDocument
        doc.Load(archivo.FullName)
        Dim nodo As XmlNode
        For Each nodo In doc("configuration")("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequera" Then
                    ' Only the value "1" maximizes; any other value, such as "0", gives a normal
                    ' window.
                    If nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor1" Then
                    Me.TopLeftColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = "CambioEstadoChequeraColor2" Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the current settings back to the same file on closing, mirroring Configuraciones: "1"
    ''' when maximized, else "0", and the colour names kept by ColorChanged. Only keys already
    ''' present are updated; none are added.
    ''' </summary>
    Private Sub CambioEstadoChequeRecibido_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim ensamblado As [Assembly] = [Assembly].GetExecutingAssembly()
        Dim cad As String = ensamblado.Location
        Dim padre As String = cad
        padre = Path.GetDirectoryName(cad)
        Dim archivo As New FileInfo(padre & "\" & "ElriVo.xml")
        Dim doc As New XmlDocument
        doc.Load(archivo.FullName)
        Dim nodo As XmlNode
        For Each nodo In doc("configuration")("Usuario")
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
        Next
        ' Saves the whole document over the file it was loaded from, so other settings in it are
        ' kept as they were read.
        doc.Save(archivo.FullName)
    End Sub

    ''' <summary>
    ''' Applies the shared font and colour settings to each direct child of the given control and
    ''' hooks Salir on every one, so Escape in any of them closes the form. Only elControl.Controls
    ''' is walked; controls nested inside containers are not visited.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim sentFunciones As New Funcion.Funcion
        ' Each configured size gets 0.25 point added; for example a TAMANO1 of 8 gives 8.25-point
        ' text in the input controls and check boxes.
        Dim Tamano1 As Single = Principal.TAMANO1 + 0.25
        Dim Tamano2 As Single = Principal.TAMANO2 + 0.25
        Dim Tamano3 As Single = Principal.TAMANO3 + 0.25
        Dim Tamano4 As Single = Principal.TAMANO4 + 0.25
        'se recorre todos los controles para poner la propiedad evento salir 
        Dim x As Control
        For Each x In elControl.Controls
            AddHandler x.KeyPress, AddressOf Salir
            'se pregunta si el control es de tipo text
            If x.GetType.Name = "TextBox" Or x.GetType.Name = "RadioButton" Or x.GetType.Name = "TxtConta" Or x.GetType.Name = "ComboBox" Or x.GetType.Name = "TxtMoneda" Then
                x.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' ColorRed, ColorGreen and ColorBlue split one stored colour value per category
                ' into channels; FromArgb with three arguments makes the colour fully opaque.
                x.ForeColor = System.Drawing.Color.FromArgb(sentFunciones.ColorRed(Principal.CONCOLOR1), sentFunciones.ColorGreen(Principal.CONCOLOR1), sentFunciones.ColorBlue(Principal.CONCOLOR1))
            End If
            If x.GetType.Name = "Label" Or x.GetType.Name = "GroupBox" Then
                x.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano2, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                x.ForeColor = System.Drawing.Color.FromArgb(sentFunciones.ColorRed(Principal.CONCOLOR2), sentFunciones.ColorGreen(Principal.CONCOLOR2), sentFunciones.ColorBlue(Principal.CONCOLOR2))
            End If
            If x.GetType.Name = "CheckBox" Then
                x.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano1, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                x.ForeColor = System.Drawing.Color.FromArgb(sentFunciones.ColorRed(Principal.CONCOLOR4), sentFunciones.ColorGreen(Principal.CONCOLOR4), sentFunciones.ColorBlue(Principal.CONCOLOR4))
            End If
            If x.GetType.Name = "Button" Then
                x.Font = New System.Drawing.Font("Microsoft Sans Serif", Tamano3, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                x.ForeColor = System.Drawing.Color.FromArgb(sentFunciones.ColorRed(Principal.CONCOLOR3), sentFunciones.ColorGreen(Principal.CONCOLOR3), sentFunciones.ColorBlue(Principal.CONCOLOR3))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared KeyPress handler added by AsignarEventos. Character code 27 is Escape, which closes
    ''' the form and so also runs the settings save in the Closing handler.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Browse mode, the opposite of DeshabilitarBotones: only Modificar and search are available,
    ''' and focus goes to the search button.
    ''' </summary>
    Public Sub HabilitarBotones()

        Me.cmdModificar.Enabled = True
        Me.cmdGrabar.Enabled = False
        Me.cmdCancelar.Enabled = False
        Me.cmdBuscarCodigo.Enabled = True
        cmdBuscarCodigo.Focus()

    End Sub

    ''' <summary>
    ''' Edit mode: saving or cancelling are the only ways out. Search and Modificar are off, so the
    ''' loaded cheque cannot be replaced during an edit.
    ''' </summary>
    Public Sub DeshabilitarBotones()

        Me.cmdModificar.Enabled = False
        Me.cmdGrabar.Enabled = True
        Me.cmdCancelar.Enabled = True
        Me.cmdBuscarCodigo.Enabled = False

    End Sub

    ''' <summary>
    ''' True makes the listed fields read-only and False makes them editable; Modificar passes True
    ''' to lock the cheque's fixed data during an edit. TextBox9, TextBox7, TextBox2 and TextBox1
    ''' become editable in both cases, and TextBox8 and TextBox12 are not touched here.
    ''' </summary>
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

    End Sub

    ''' <summary>
    ''' Shows the text in the WinPopup1 notice, which appears by itself and hides automatically;
    ''' validation and save results all go through here instead of a modal box.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)

        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True

    End Sub

    ''' <summary>
    ''' Loads the cheque list into ds once per CargarDatos cycle and binds the form to its current
    ''' row. Each navigation method calls this first, so a pending reload happens before the
    ''' position moves.
    ''' </summary>
    Public Sub VerificarDatos()

        If CargarDatos = True Then
            ds.Clear()
            ' A new DataSet gets a fresh binding position, so after a reload the form shows the
            ' first row of the list.
            ds = sentCambioEstado.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If

    End Sub

    ''' <summary>
    ''' Blanks every field and description label. Bindings are not removed here; the next
    ''' AsignarDataBinds or AsignarDataBindsBuscarCodigo call clears and rebinds them.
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
        ' Selecting FlatRadioButton2 resets the source choice. Queries use option 1 only while
        ' FlatRadioButton1 is checked.
        FlatRadioButton2.Checked = True

    End Sub

    ''' <summary>
    ''' Sets captions and tooltips at runtime; the &amp; in each button text marks its access-key
    ''' letter.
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
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdGrabar.Text = "&Grabar Mod."
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdBuscarCodigo.Text = "&Buscar"
        Label22.Text = "Ubicación de Caja"
        ' Label23 shows the cash-box number bound in AsignarDataBindsBuscarCodigo, in a larger
        ' bold font than the other labels.
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold)
        Tool.SetToolTip(Me.cmdModificar, "Modifica un registro")
        Tool.SetToolTip(Me.cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdBuscarCodigo, "Busca registros")
        FlatRadioButton2.Checked = True

    End Sub

    ''' <summary>
    ''' Sets the amount's decimal places from the currency number in TextBox5, so it must run after
    ''' TextBox5 has been filled. A DECIMALES result of "0" gives 0 places; any other result uses
    ''' the company-wide CANDECIMALESIMPORTE.
    ''' </summary>
    Private Sub DecimalMoneda()

        If sentfuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "NUMMONEDA", TextBox5.Text.Trim, Principal.EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = Principal.CANDECIMALESIMPORTE
        End If
        TxtMoneda1.TxtMonedaDecimales = canDecimales

    End Sub

    ''' <summary>
    ''' Load order: styling, blanking, captions, saved settings, then browse mode. texto runs after
    ''' AsignarEventos so Label23's bold font is not replaced by the label styling.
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

#Region " Metodos de Navegacion y Busqueda "

    ''' <summary>
    ''' Each navigation method reloads ds if a reload is pending, moves the binding position on its
    ''' Table, then rebinds. AsignarDataBinds reads the bank and cheque of the new current row to
    ''' fetch its detail into DsMover.
    ''' </summary>
    Public Sub Primero()

        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)

    End Sub

    Public Sub Anterior()

        VerificarDatos()
        ' The currency manager keeps Position between 0 and Count - 1, so stepping before the
        ' first row or past the last leaves the position at the end it reached.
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
    ''' Enters edit mode only when a bank is shown in TextBox1. The process date defaults to today
    ''' and focus goes to the state field.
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
            ' The editable description TextBox9 starts from the drawer name in Label17, or stays
            ' empty when no drawer number is loaded in TextBox12.
            TextBox9.Text = Label17.Text
            If TextBox12.Text = "" Then
                TextBox9.Text = ""
            End If
        Catch
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving: unlocks the fields, blanks them, forces a reload of ds and
    ''' shows its first row. That row's state and due date become the new baseline for the change
    ''' check.
    ''' </summary>
    Public Sub Cancelar()

        HabilitarTextbox(False)
        Limpiar()
        HabilitarBotones()
        CargarDatos = True
        aux_estado = 0
        aux_vcto = ""
        VerificarDatos()
        aux_estado = TextBox8.Tag
        aux_vcto = TextBox7.Text
        cmdModificar.Focus()

    End Sub

    ''' <summary>
    ''' Looks up a cheque in CHEQUERECIBIDO joined to BANCO and, when one is chosen, loads it by
    ''' bank code and cheque number. A result key of "0" means nothing was chosen.
    ''' </summary>
    Public Sub Buscar()

        MdBuscador.Buscar_Tabla_Ultimo("CHEQUERECIBIDO C INNER JOIN BANCO B ON C.CODBANCO = B.CODBANCO", "RTRIM(C.NUMCHEQUE) + '/' + RTRIM(B.DESBANCO)", "B.CODBANCO", "C.NUMCHEQUE", "Buscar Cheque Recibido", "B.CODEMPRESA = ", "", "", "B.NUMBANCO", "Cód. Banco", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            Me.TextBox1.Tag = MdBuscador.Campo_clave_tablas
            Me.TextBox2.Text = MdBuscador.Campo_numero_tablas
            Me.TextBox1.Text = MdBuscador.Campo1_clave
            AsignarDataBindsBuscarCodigo(Val(Me.TextBox1.Tag), Me.TextBox2.Text)
        End If

    End Sub

    ''' <summary>
    ''' Validates edit-mode input in order and stops at the first failure, with a message and focus
    ''' on the field at fault: state present, process date present, not later than now and not
    ''' earlier than the entry date in TextBox6. The due-date rule and the drawer number come next.
    ''' Modificar2018 is called only after every check passes.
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
        If Fecha1.FechaDate > Now() Then
            Mensaje("La fecha no puede ser mayor a la del día")
            Fecha1.ResetText()
            Fecha1.Focus()
            Exit Sub
        End If
        ' CDate parses the entry-date text in the current culture. Example: with an entry date of
        ' 10 March, a process date of 9 March is rejected.
        If Fecha1.FechaDate < CDate(TextBox6.Text) Then
            Mensaje("La fecha no puede ser menor a la del Ingreso")
            Fecha1.ResetText()
            Fecha1.Focus()
            Exit Sub
        End If
        Dim opcion As Integer
        ' opcion follows the same source choice used when the cheque was loaded: 1 with
        ' FlatRadioButton1, otherwise 2.
        If Me.FlatRadioButton1.Checked = True Then
            opcion = 1
        Else
            opcion = 2
        End If
        ' Only state tags 2 and 3 set estadoconf, to 3 and 4. Any other tag sends 0.
        estadoconf = 0
        If TextBox8.Tag = 2 Then
            estadoconf = 3
        ElseIf TextBox8.Tag = 3 Then
            estadoconf = 4
        End If
        If Me.FlatRadioButton3.Checked = True Then
            comisionable = 0
        Else
            comisionable = 1
        End If

        ' A changed state requires a changed due date. Example: a cheque loaded with state tag 1
        ' and due date 15/06 is refused when state tag 2 is chosen while TextBox7 still reads
        ' 15/06, until the due date is edited. An unchanged state skips this check.
        If TextBox8.Tag <> aux_estado Then
            If CDate(TextBox7.Text) = CDate(aux_vcto) Then
                Mensaje("Favor ingrese una nueva fecha de vencimiento del cheque")
                TextBox7.Focus()
                Exit Sub
            End If
        End If
        If TextBox12.Text = "" Then
            Mensaje("Debe ingresar el código del librador")
            TextBox12.Focus()
            Exit Sub
        End If
        ' TextBox2.Tag is the cheque number captured by BuscarCheque or AsignarDataBinds.
        ' TextBox12.Tag is the drawer code, not its number.
        If sentCambioEstado.Modificar2018(Me.TextBox2.Tag, Val(TextBox1.Tag), Val(TextBox8.Tag), Principal.UsuCodigo, estadoconf,
                                                Principal.EmpCodigo, opcion, Fecha1.FechaCadena, _
                                                Me.TextBox2.Text, TextBox7.Text, TextBox9.Text, Val(TextBox12.Tag), comisionable) Then
            ' Either result leaves edit mode the same way below; only the message differs.
            Mensaje("Registro Modificado")
        Else
            Mensaje("Registro no se ha modificado")
        End If
        HabilitarTextbox(False)
        ' The saved state and due date become the new baseline, so a second edit of the same
        ' cheque compares against them. CargarDatos makes the next navigation reload ds.
        aux_estado = TextBox8.Tag
        aux_vcto = TextBox7.Text
        CargarDatos = True
        cmdBuscarCodigo.Focus()
        HabilitarBotones()

    End Sub

    ''' <summary>
    ''' Binds the form to the cheque at the current position of ds. The bank code and cheque number
    ''' are bound from ds first, because DsRecorrerDescripcion reads them back from TextBox1.Tag and
    ''' TextBox2.Text to fetch the detail row into DsMover, which feeds every other field.
    ''' </summary>
    Private Sub AsignarDataBinds(ByVal ds As DataSet)

        'se borran los data binding de los controles de textBox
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
        Dim opcion As Integer
        If Me.FlatRadioButton1.Checked = True Then
            opcion = 1
        Else
            opcion = 2
        End If

        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Tag", ds, "Table.CODBANCO"))
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.NUMCHEQUE"))
        DsMover.Dispose()
        DsMover.Clear()
        DsMover = sentCambioEstado.DsRecorrerDescripcion(Me.TextBox2.Text.Trim, Val(Me.TextBox1.Tag), Principal.EmpCodigo, opcion)
        ' TextBox2.Tag keeps the trimmed cheque number apart from the bound text;
        ' GrabarModificacion sends the Tag as the cheque key.
        Me.TextBox2.Tag = Me.TextBox2.Text.Trim
        ' TextBox1 keeps its Tag bound to the bank code from ds, while its Text shows the bank
        ' number from DsMover.
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMBANCO"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCLIENTE"))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMMONEDA"))
        Me.TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.IMPORTE"))
        Me.TextBox6.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAINGRESO"))
        Me.TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAVENCIMIENTO"))
        ' Tag holds the state code used for saving and comparisons; Text shows the state number
        ' the user types or picks.
        Me.TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODESTADO"))
        Me.TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMESTADO"))
        Me.TextBox9.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.LIBRADOR"))
        Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMTIPOCOMPRO"))
        Me.TextBox10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOMPROBANTE"))
        Me.TextBox11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOBRADOR"))

        Me.Label10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESBANCO"))
        Me.Label11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.CLIENTE"))
        Me.Label12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMONEDA"))
        Me.Label13.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESESTADO"))
        Me.Label15.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOMPROBANTE"))
        Me.Label18.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOBRADOR"))

        ' DecimalMoneda reads the currency number just bound to TextBox5. The amount binding is
        ' then dropped and its current text passed back through TextoText after the decimal count
        ' is set, so the amount no longer follows DsMover.
        DecimalMoneda()
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda1.TextoText(TxtMoneda1.Text)

    End Sub

    ''' <summary>
    ''' Loads one cheque chosen by search, given its bank code and cheque number, directly into
    ''' DsMover without touching ds. Unlike AsignarDataBinds it also binds the drawer code and
    ''' number, drawer name, process date, cash-box number and commission flag.
    ''' </summary>
    Private Sub AsignarDataBindsBuscarCodigo(ByVal codbanco As Long, ByVal numcheque As String)

        'se borran los data binding de los controles de textBox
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
        FlatRadioButton3.DataBindings.Clear()
        FlatRadioButton4.DataBindings.Clear()
        ' The same FlatRadioButton1 choice that picked the search table in BuscarCheque is passed
        ' to DsRecorrerDescripcion as opcion.
        Dim opcion As Integer
        If Me.FlatRadioButton1.Checked = True Then
            opcion = 1
        Else
            opcion = 2
        End If
        DsMover.Dispose()
        DsMover.Clear()
        DsMover = sentCambioEstado.DsRecorrerDescripcion(numcheque, codbanco, Principal.EmpCodigo, opcion)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMBANCO"))
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCHEQUE"))
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCLIENTE"))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMMONEDA"))
        Me.TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.IMPORTE"))
        Me.TextBox6.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAINGRESO"))
        Me.TextBox7.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAVENCIMIENTO"))
        Me.TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODESTADO"))
        Me.TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMESTADO"))
        Me.TextBox9.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.LIBRADOR"))
        Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMTIPOCOMPRO"))
        Me.TextBox10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOMPROBANTE"))
        Me.TextBox11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMCOBRADOR"))
        Me.TextBox12.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.CODLIBRADOR"))
        Me.TextBox12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMLIBRADOR"))

        Me.Label10.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESBANCO"))
        Me.Label11.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.CLIENTE"))
        Me.Label12.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESMONEDA"))
        Me.Label13.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESESTADO"))
        Me.Label15.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOMPROBANTE"))
        Me.Label18.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESCOBRADOR"))
        Me.Label17.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.DESLIBRADOR"))
        Me.Fecha1.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.FECHAPROCESO"))
        Me.Label23.DataBindings.Add(New System.Windows.Forms.Binding("Text", DsMover, "Table.NUMEROCAJA"))
        ' COMISIONABLE is bound to a Tag and mapped to the radio pair by hand: 1 checks
        ' FlatRadioButton4, 0 checks FlatRadioButton3, and any other value leaves both as they
        ' were.
        Me.FlatRadioButton4.DataBindings.Add(New System.Windows.Forms.Binding("Tag", DsMover, "Table.COMISIONABLE"))
        If Me.FlatRadioButton4.Tag = 1 Then
            FlatRadioButton3.Checked = False
            FlatRadioButton4.Checked = True
        ElseIf Me.FlatRadioButton4.Tag = 0 Then
            FlatRadioButton3.Checked = True
            FlatRadioButton4.Checked = False
        End If

        DecimalMoneda()
        TxtMoneda1.DataBindings.Clear()
        TxtMoneda1.TextoText(TxtMoneda1.Text)

    End Sub

#End Region

    ''' <summary>
    ''' Key handling for the bank field: Enter (13) moves to the cheque number, * (42) opens the
    ''' bank lookup, and character code 0 is swallowed.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox2.Focus()
        End If
        If Keyascii = 42 Then
            Dim miDs As New DataSet
            MdBuscador.Buscar_Tabla_Ultimo("BANCO", "DESBANCO", "CODBANCO", "NUMBANCO", "Banco", "", "", "", "", "", "", "", "", "", "", "")
            TextBox1.DataBindings.Clear()
            miDs.Dispose()
            miDs.Clear()
            ' The chosen key becomes the bank number shown in TextBox1, through a dataset column
            ' named NUMCODIGO, and the bank name in Label10. A name result of "0" means there is
            ' none and is blanked; Handled keeps the * out of the text.
            miDs = sentfuncion.DsRecorrerTabla("NUMBANCO", "BANCO", "CODBANCO", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", miDs, "Table.NUMCODIGO"))
            Label10.Text = sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            If Label10.Text = "0" Then
                Label10.Text = ""
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves on; other keys are typed normally, so the cheque number stays editable.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox3.Focus()
        Else
        End If

    End Sub

    ''' <summary>
    ''' Every key but Enter is swallowed here and in the amount, currency and entry-date handlers
    ''' below, so those fields show loaded data only.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TxtMoneda1.Focus()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox5.Focus()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox6.Focus()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox7.Focus()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The due date accepts typing; Enter moves to the state field.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox8.Focus()
        Else
        End If

    End Sub

    ''' <summary>
    ''' State field: Enter goes to the drawer number and * opens the cheque-state lookup. The lookup
    ''' fills only the text and description; TextBox8.Tag, used when saving, is set by
    ''' TextBox8_Validated when focus leaves.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            TextBox12.Focus()
        End If
        If Keyascii = 42 Then
            Dim miDs As New DataSet
            MdBuscador.Buscar_Tabla_Ultimo("ESTADOCHEQUE", "DESESTADO", "CODESTADO", "NUMESTADO", "Estado del Cheque", "", "", "", "", "", "", "", "", "", "", "")
            TextBox8.DataBindings.Clear()
            miDs.Dispose()
            miDs.Clear()
            miDs = sentfuncion.DsRecorrerTabla("NUMESTADO", "ESTADOCHEQUE", "CODESTADO", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            TextBox8.DataBindings.Add(New System.Windows.Forms.Binding("Text", miDs, "Table.NUMCODIGO"))
            Label13.Text = sentfuncion.Descripcion_Tabla("DESESTADO", "ESTADOCHEQUE", "CODESTADO", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            If Label13.Text = "0" Then
                Label13.Text = ""
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The drawer description ends its Enter chain by moving focus to the Modificar button.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress

        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            cmdModificar.Focus()
        Else

        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Up and Down arrows step through the fields in a ring: TextBox1, 2, 3, the amount, 5, 6, 7,
    ''' 8, 12, 9 and back to TextBox1. From TextBox9, Up goes to TextBox8 rather than TextBox12.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox9.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox2.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TxtMoneda1.Focus()
        End If
    End Sub

    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox3.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Up Then
            TxtMoneda1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox6.Focus()
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox5.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox7.Focus()
        End If
    End Sub

    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox6.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox8.Focus()
        End If
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox7.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox12.Focus()
        End If
    End Sub

    Private Sub TextBox9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox8.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed state number to its code through Validar_Tabla. A result of 0 means no
    ''' such state, so the text is cleared and focus returned. Empty text leaves the Tag unchanged,
    ''' and GrabarModificacion then rejects the empty text.
    ''' </summary>
    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated

        If (TextBox8.Text.Trim <> "") Then
            TextBox8.Tag = sentfuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox8.Text, Principal.EmpCodigo)
            If TextBox8.Tag = 0 Then
                Mensaje("El Estado de Cheque ingresado no existe")
                TextBox8.Text = ""
                TextBox8.Focus()
            Else
                Label13.Text = sentfuncion.Descripcion_Tabla("DESESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox8.Text.Trim, Principal.EmpCodigo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Length used as a condition is True for any non-empty text. A valid bank number fills its
    ''' name, and an invalid one is cleared with a message; in both cases CargarDatos is set so the
    ''' next navigation reloads ds.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Length Then
            If sentfuncion.Validar_Tabla_cod_string("NUMBANCO", "BANCO", "NUMBANCO", TextBox1.Text.Trim, Principal.EmpCodigo) Then
                Label10.Text = sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "NUMBANCO", TextBox1.Text.Trim, Principal.EmpCodigo)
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

    ''' <summary>
    ''' The search button runs BuscarCheque, which also sets the baseline for the change check.
    ''' </summary>
    Private Sub cmdBuscarCodigo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        BuscarCheque()
    End Sub

    ''' <summary>
    ''' Opens the cheque search on CAJACHEQUESRECIBIDOS when FlatRadioButton1 is checked, else on
    ''' CHEQUERECIBIDO, listing drawer and bank with the due date as day/month/year text and the
    ''' state. A chosen row's bank code and cheque number load the cheque, and its state and due
    ''' date become the baseline for GrabarModificacion.
    ''' </summary>
    Sub BuscarCheque()

        aux_estado = 0
        aux_vcto = ""
        If Me.FlatRadioButton1.Checked = True Then
            MdBuscador.Buscar_Tabla("CAJACHEQUESRECIBIDOS CH " & _
                                    "INNER JOIN BANCO B ON B.CODBANCO = CH.CODBANCO " & _
                                    "INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO", _
                                     "RTRIM(CH.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", _
                                     "B.CODBANCO", "RTRIM(CH.NUMCHEQUE)", _
                                     "Buscar Cheque", "CH.CODEMPRESA = ", _
                                          "", "", "CONVERT(VARCHAR(10), CH.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", "", "", "", "", "")
        Else
            MdBuscador.Buscar_Tabla("CHEQUERECIBIDO CH " & _
                                    "INNER JOIN BANCO B ON B.CODBANCO = CH.CODBANCO " & _
                                    "INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO", _
                                     "RTRIM(CH.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)", _
                                     "B.CODBANCO", "RTRIM(CH.NUMCHEQUE)", _
                                     "Buscar Cheque", "CH.CODEMPRESA = ", _
                                          "", "", "CONVERT(VARCHAR(10), CH.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", "", "", "", "", "")
        End If


        ' A key of "0" means the search closed without a choice, and the displayed fields are left
        ' as they were.
        If MdBuscador.Campo_clave_tablas <> "0" Then
            Me.TextBox1.Tag = MdBuscador.Campo_clave_tablas
            Me.TextBox2.Text = MdBuscador.Campo_numero_tablas
            ' Both Text and Tag get the cheque number: the Tag is what GrabarModificacion sends,
            ' while the Text is rebound by the load that follows.
            Me.TextBox2.Tag = MdBuscador.Campo_numero_tablas
            AsignarDataBindsBuscarCodigo(TextBox1.Tag, TextBox2.Text)
            aux_estado = TextBox8.Tag
            aux_vcto = TextBox7.Text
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
    ''' The arrow ring continues here: TextBox12 sits between the state field and TextBox9.
    ''' </summary>
    Private Sub TextBox12_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox12.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox8.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox9.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Drawer field: Enter goes to the save button, and * opens the drawer lookup, which puts the
    ''' code in Tag and the number in Text directly. A name that is found is also copied into the
    ''' editable description TextBox9.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        If Keyascii = 13 Then
            cmdGrabar.Focus()
        End If
        If Keyascii = 42 Then
            MdBuscador.Buscar_Tabla_Ultimo("LIBRADOR", "DESLIBRADOR", "CODLIBRADOR", "NUMLIBRADOR", "Libradores", "", "", "", "", "", "", "", "", "", "", "")
            TextBox12.Tag = MdBuscador.Campo_clave_tablas
            TextBox12.Text = sentfuncion.Descripcion_Tabla("NUMLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "CODLIBRADOR", MdBuscador.Campo_clave_tablas, Principal.EmpCodigo)
            If Label17.Text = "0" Then
                Label17.Text = ""
            ElseIf Label17.Text <> "" Then
                TextBox9.Text = Label17.Text
            End If
            e.Handled = True
        End If
        If Keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Resolves a typed drawer number to its code and name. An unknown number opens
    ''' LibradorMostrador prefilled with it; on OK the code and name are looked up again by the same
    ''' number, otherwise the field is cleared with a message. An empty drawer number at the end
    ''' always empties TextBox9.
    ''' </summary>
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Length Then
            If sentfuncion.Validar_Tabla_cod_string("NUMLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, Principal.EmpCodigo) Then
                TextBox12.Tag = sentfuncion.Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, Principal.EmpCodigo)
                Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, Principal.EmpCodigo)
                TextBox9.Text = Label17.Text
            Else
                Mensaje("Librador no Existe")
                Dim frmLib As New LibradorMostrador
                frmLib.TextBox2.Text = TextBox12.Text.Trim
                If frmLib.ShowDialog = Windows.Forms.DialogResult.OK Then
                    TextBox12.Tag = sentfuncion.Descripcion_Tabla("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, Principal.EmpCodigo)
                    Label17.Text = sentfuncion.Descripcion_Tabla("DESLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox12.Text.Trim, Principal.EmpCodigo)
                    TextBox9.Text = Label17.Text
                Else
                    Mensaje("Hubo un error")
                    TextBox12.Text = ""
                    Label17.Text = ""
                    TextBox12.Focus()
                End If
                ' Closing a form shown with ShowDialog does not dispose it, so it is disposed here
                ' once its result has been read.
                frmLib.Dispose()
            End If
        End If
        If TextBox12.Text = "" Then
            TextBox9.Text = ""
        End If
    End Sub

End Class
