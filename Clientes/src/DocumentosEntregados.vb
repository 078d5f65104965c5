' Windows Forms screen for debit documents, with header fields (voucher type, number, date,
' amount, exchange rate, instalment, client, note) over a read-only detail grid fed by an
' in-memory DataTable. On load it styles the direct child controls, clears the fields, sets
' captions and tooltips, reads the gradient colours from ElriVo.xml, and enters browse mode. Nuevo
' and Modificar switch to edit mode through DeshabilitarBotones, which swaps which toolbar buttons
' are enabled and shows the inline edit buttons. The background is a diagonal gradient taken from
' the two colour pickers. The window state and the colour names kept in Color1 and Color2 are
' written back to ElriVo.xml on close.
Imports System.Data.SqlClient
Imports LaMarvin.Windows.Forms
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Funcion
Imports Reportes
Imports System.Drawing

Partial Public Class DocumentosEntregados 
	Inherits System.Windows.Forms.Form

#Region " Declaraciones "
    ''' <summary>
    ''' Shared helper instance; Limpiar uses it to look up the comprobante code stored in
    ''' TextBox3.Tag.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
	''' <summary>
	''' Limpiar empties this data set's Tables collection on every clear.
	''' </summary>
	Private myDataSet As New DataSet
	''' <summary>
	''' Detail table shown in dgDetalle. MakeTableDocumentosEntregados replaces it with a fresh
	''' instance each time Limpiar runs, so any row reference taken earlier points to a discarded
	''' table after a clear.
	''' </summary>
	Private detDocumentosEntregados As DataTable
    ''' <summary>
    ''' Colour names captured by ColorChanged and written to ElriVo.xml on close. Configuraciones
    ''' sets the pickers directly and does not fill these.
    ''' </summary>
    Dim Color1, Color2 As String
    ''' <summary>
    ''' Set to 1 at the end of every Limpiar; no other value is assigned in this code.
    ''' </summary>
    Private Estado As Integer
    ''' <summary>
    ''' Recreated as an empty table named CODIGO on every call to Texto.
    ''' </summary>
    Private dtCodigo As DataTable

    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents cmdPrimero As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdUltimo As System.Windows.Forms.Button
    Friend WithEvents cmdSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdAnterior As System.Windows.Forms.Button
    ''' <summary>
    ''' The two pickers hold the start and end colours of the background gradient painted in
    ''' OnPaintBackground.
    ''' </summary>
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    ''' <summary>
    ''' Popup used by Mensaje to show transient notices.
    ''' </summary>
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents Tool As System.Windows.Forms.ToolTip
    Friend WithEvents cmdAux As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda3 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Read-only, unsortable grid whose columns are defined by MakeStyleDetalle.
    ''' </summary>
    Friend WithEvents dgDetalle As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' These inline edit buttons, together with cmdAux, are visible only while DeshabilitarBotones
    ''' has the form in edit mode.
    ''' </summary>
    Friend WithEvents CmdBorrar1 As cmdBorrar.cmdBorrar
    Friend WithEvents CmdNuevo1 As Global.cmdNuevo.cmdNuevo
    Friend WithEvents CmdGrabar1 As Global.cmdGrabar.cmdGrabar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Fecha1 As Fecha.Fecha
    Friend WithEvents TxtMoneda1 As TxtMoneda.TxtMoneda
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
#End Region

#Region " Metodos incluidos dentro Colors "
    ''' <summary>
    ''' Runs for both pickers, so changing either colour repaints the whole gradient and refreshes
    ''' both stored names.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Refresh forces OnPaintBackground to run again with the new picker colours.
        Me.Refresh()
        ' Color.Name gives a known colour's name, or the hex ARGB text for a custom colour. That
        ' string is later fed back through Color.FromName in Configuraciones.
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString

    End Sub
    ''' <summary>
    ''' Replaces the default background with a ForwardDiagonal gradient, top-left to bottom-right,
    ''' across the whole client area.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim gradientBrush As System.Drawing.Brush = Nothing
        Try
            ' Any exception from building the brush or filling is swallowed by the empty Catch,
            ' for example when the client rectangle has zero width or height. In that case the
            ' background is simply not painted.
            gradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(gradientBrush, Me.ClientRectangle)
        Catch
        Finally
            ' The brush is disposed in Finally so the GDI+ handle is released even when painting
            ' fails.
            If gradientBrush IsNot Nothing Then gradientBrush.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads ElriVo.xml from the folder holding the executing assembly and applies the saved
    ''' gradient colours. The closing handler later rewrites the same keys.
    ''' </summary>
    Public Sub Configuraciones()
        Dim ensamblado As Assembly = Assembly.GetExecutingAssembly()
        Dim ubicacion As String = ensamblado.Location()
        Dim cDirActual As String = ubicacion
        cDirActual = Path.GetDirectoryName(ubicacion)
        ' The file path is the assembly directory plus a fixed name. If the file is missing or has
        ' no configuration/Usuario element, the exception is not caught here and reaches the Load
        ' handler.
        Dim objDocument As New System.IO.FileInfo(cDirActual + "\ElriVo.xml")
        Dim docXML As New XmlDocument
        docXML.Load(objDocument.FullName)
        ' Only child elements named add are inspected, and each is expected to carry both key and
        ' value attributes.
        For Each objNode As XmlNode In docXML("configuration")("Usuario")
            If objNode.Name = "add" Then
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregados" Then
                End If
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregadosColor1" Then
                    ' Color.FromName resolves the stored name. Setting the picker's Color raises
                    ' ColorChanged, which is what fills Color1 and Color2 before the form can
                    ' close.
                    TopLeftColor.Color = Color.FromName(objNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregadosColor2" Then
                    BottomRightColor.Color = Color.FromName(objNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Shared KeyPress handler. Escape (character code 27) closes the form, which runs the closing
    ''' handler that saves the settings.
    ''' </summary>
    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Asc of a KeyChar is at most 255 for single-byte characters, so the Short conversion
        ' cannot overflow for these keys.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Styles only the direct children of elControl; it does not recurse, so controls nested inside
    ''' panels or group boxes keep their own fonts and colours. Type names are compared as plain
    ''' strings, so a subclass with a different name is not matched.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim Funciones As New Funcion.Funcion
        ' Each size is the application-wide value plus a quarter point. For example, TAMANO1 = 8
        ' gives an 8.25 pt font.
        Dim tam1 As Single = Principal.TAMANO1 + 0.25
        Dim tam2 As Single = Principal.TAMANO2 + 0.25
        Dim tam3 As Single = Principal.TAMANO3 + 0.25
        Dim tam4 As Single = Principal.TAMANO4 + 0.25
        Dim otroControl As Control
        ' Each pass builds a new Font object for every matching control.
        For Each otroControl In elControl.Controls

            ' Input-type controls get size tam1 and the CONCOLOR1 colour.
            If otroControl.GetType.Name = "TextBox" Or _
            otroControl.GetType.Name = "RadioButton" Or _
            otroControl.GetType.Name = "TxtConta" Or _
            otroControl.GetType.Name = "ComboBox" Or _
            otroControl.GetType.Name = "TxtMoneda" Or _
            otroControl.GetType.Name = "CheckedListBox" Or _
            otroControl.GetType.Name = "TxtDate" Or _
            otroControl.GetType.Name = "DataGrid" Then

                otroControl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' Each component returned by ColorRed, ColorGreen and ColorBlue is converted to
                ' Byte before Integer. A value outside 0–255 therefore raises an overflow during
                ' conversion rather than reaching FromArgb.
                otroControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(Funciones.ColorRed(Principal.CONCOLOR1), Byte), Integer), CType(CType(Funciones.ColorGreen(Principal.CONCOLOR1), Byte), Integer), CType(CType(Funciones.ColorBlue(Principal.CONCOLOR1), Byte), Integer))
            End If

            ' Labels and group boxes use tam2 and CONCOLOR2; buttons and TxtMoneda use tam3 and
            ' CONCOLOR3; check boxes use tam1 with CONCOLOR4.
            If otroControl.GetType.Name = "Label" Or _
             otroControl.GetType.Name = "GroupBox" Then

                otroControl.Font = New Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                otroControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(Funciones.ColorRed(Principal.CONCOLOR2), Byte), Integer), CType(CType(Funciones.ColorGreen(Principal.CONCOLOR2), Byte), Integer), CType(CType(Funciones.ColorBlue(Principal.CONCOLOR2), Byte), Integer))
            End If
            If otroControl.GetType.Name = "CheckBox" Then
                otroControl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                otroControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(Funciones.ColorRed(Principal.CONCOLOR4), Byte), Integer), CType(CType(Funciones.ColorGreen(Principal.CONCOLOR4), Byte), Integer), CType(CType(Funciones.ColorBlue(Principal.CONCOLOR4), Byte), Integer))
            End If

            If otroControl.GetType.Name = "Button" Then
                otroControl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                otroControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(Funciones.ColorRed(Principal.CONCOLOR3), Byte), Integer), CType(CType(Funciones.ColorGreen(Principal.CONCOLOR3), Byte), Integer), CType(CType(Funciones.ColorBlue(Principal.CONCOLOR3), Byte), Integer))
            End If

            ' TxtMoneda also matched the first block. This later block overwrites that font and
            ' colour with size tam3 and CONCOLOR3, so the order of these blocks decides the
            ' final look.
            If otroControl.GetType.Name = "TxtMoneda" Then
                otroControl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                otroControl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(Funciones.ColorRed(Principal.CONCOLOR3), Byte), Integer), CType(CType(Funciones.ColorGreen(Principal.CONCOLOR3), Byte), Integer), CType(CType(Funciones.ColorBlue(Principal.CONCOLOR3), Byte), Integer))
            End If

            ' Every direct child, styled or not, gets Salir, so Escape closes the form from any
            ' focused top-level control. Calling this method again would attach the handler a
            ' second time.
            AddHandler otroControl.KeyPress, AddressOf Salir
        Next
    End Sub

    ''' <summary>
    ''' The text "0" means there is nothing to show, and the popup is left untouched. Any other text
    ''' is shown in a popup that appears, fades and hides itself.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            '---ocuparlo cuando no hay win---
            WinPopup1.WinPopupAutoHide = True
            ' Fade speed for the auto-hide animation of the popup control.
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
            WinPopup1.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Browse mode: creation, deletion, search and the record navigation buttons are enabled,
    ''' saving and cancelling are disabled, and the inline edit buttons are hidden. cmdModificar
    ''' stays disabled both here and in edit mode.
    ''' </summary>
    Public Sub HabilitarBotones()
        Me.cmdNuevo.Enabled = True
        Me.cmdModificar.Enabled = False
        Me.cmdGrabar.Enabled = False
        Me.cmdCancelar.Enabled = False
        Me.cmdEliminar.Enabled = True
        Me.cmdBuscar.Enabled = True
        Me.cmdPrimero.Enabled = True
        Me.cmdAnterior.Enabled = True
        Me.cmdSiguiente.Enabled = True
        Me.cmdUltimo.Enabled = True
        Me.CmdGrabar1.Visible = False
        Me.CmdNuevo1.Visible = False
        Me.cmdAux.Visible = False
        Me.CmdBorrar1.Visible = False

    End Sub
    ''' <summary>
    ''' Edit mode, the exact opposite of HabilitarBotones for every button except cmdModificar. Only
    ''' save and cancel can be used, and the inline edit buttons become visible.
    ''' </summary>
    Public Sub DeshabilitarBotones()
        Me.cmdNuevo.Enabled = False
        Me.cmdModificar.Enabled = False
        Me.cmdGrabar.Enabled = True
        Me.cmdCancelar.Enabled = True
        Me.cmdEliminar.Enabled = False
        Me.cmdBuscar.Enabled = False
        Me.cmdPrimero.Enabled = False
        Me.cmdAnterior.Enabled = False
        Me.cmdSiguiente.Enabled = False
        Me.cmdUltimo.Enabled = False
        Me.CmdGrabar1.Visible = True
        Me.CmdNuevo1.Visible = True
        Me.cmdAux.Visible = True
        Me.CmdBorrar1.Visible = True

    End Sub
    ''' <summary>
    ''' Resets the form to an empty state. It clears header fields and labels, defaults the date to
    ''' today, rebuilds the detail table, unbinds the grid and locks the detail inputs as read-only.
    ''' Nuevo calls it and then reopens the inputs it needs.
    ''' </summary>
    Public Sub Limpiar()
        ' TextBox1 is hidden and, further down, set to "N" after the other fields are cleared.
        TextBox1.Text = "" : TextBox1.Visible = False
        TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = ""
        ' The date field takes today's date in the current culture's short date format.
        Fecha1.Text = Now.ToShortDateString : TextBox6.Text = ""
        TextBox7.Text = "" : TextBox8.Text = ""
        TextBox9.Text = "" : TextBox5.Text = ""
        TxtMoneda3.Text = "" : TextBox10.Text = ""
        TextBox11.Text = "" : TextBox1.Tag = ""
        MonedaCotizacion()
        TxtMoneda1.TxtMonedaDecimales = 2
        TxtMoneda1.TextoSQL(TxtMoneda1.TxtMonedaBase)
        TextBox3.Text = ""
        TextBox1.Text = "N"
        ' Looks up the comprobante code in TIPOCOMPROBANTE for the current TextBox2 text and the
        ' active company, keeping it in TextBox3.Tag.
        TextBox3.Tag = sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox2.Text, Principal.EmpCodigo)
        TxtMoneda3.ReadOnly = True : TextBox6.ReadOnly = True : TextBox5.ReadOnly = True
        TextBox9.ReadOnly = True : TextBox7.ReadOnly = True : TextBox8.ReadOnly = True
        TextBox10.ReadOnly = True : TextBox11.ReadOnly = True : Label11.Text = "" : Label7.Text = ""
        Label12.Text = "" : Panel1.Visible = False : TextBox12.Tag = 0 : TextBox12.Text = ""
        Label14.Text = "" : Label24.Text = "" : Fecha4.ResetText() : TxtMoneda2.Text = ""

        ' The radio button is forced on, so after a clear the caption is always Repartidor. The
        ' Else branch only applies when Texto runs with the other option selected.
        RadioButton2.Checked = True
        If RadioButton2.Checked Then
            Me.Label1.Text = "Repartidor"
        Else
            Me.Label1.Text = "Cobrador"
        End If

        ' The table and style are rebuilt before the grid is unbound, so the next binding starts
        ' from a fresh detDocumentosEntregados.
        Me.MakeTableDocumentosEntregados()
        MakeStyleDetalle()

        detDocumentosEntregados.Rows.Clear()
        dgDetalle.TableStyles.Clear()
        myDataSet.Tables.Clear()
        dgDetalle.DataSource = Nothing
        ' Focus goes to the voucher type field, which is the first field filled in for a new
        ' record.
        Estado = 1
        TextBox2.Focus()
    End Sub
    ''' <summary>
    ''' Sets every caption and tooltip, and the bold fonts of the pagaré summary labels. Load calls
    ''' it after AsignarEventos, so these explicit fonts replace the sizes that method gave the same
    ''' labels.
    ''' </summary>
    Public Sub Texto()
        ' A new empty CODIGO table replaces any previous one on each call.
        dtCodigo = New DataTable("CODIGO")

        If RadioButton2.Checked Then
            Me.Label1.Text = "Repartidor"
        Else
            Me.Label1.Text = "Cobrador"
        End If

        Me.Label2.Text = "Tipo Comprobante."
        Me.Label3.Text = "Número"
        Me.Label4.Text = "Fecha"
        Me.Label5.Text = "Importe"
        Me.Label10.Text = "Cotización del Día"
        Me.Label6.Text = "Nro. Cuota"
        Me.Label15.Text = "Tipo Débito"
        Me.Label16.Text = "Nro. Debito"
        Me.Label17.Text = "Moneda"
        Me.Label18.Text = "Cliente"
        Me.Label19.Text = "Nombre Cliente"
        Me.Label13.Text = "Observación"
        Me.Label20.Text = "Cliente*"
        Me.Label22.Text = "Nro Pagare"
        Me.Label21.Text = "Fecha Vcto"
        Me.Label23.Text = "Importe"
        Me.Label25.Text = "* Facturas Credito, + Facturas Contado"
        ' The fixed 10 and 12 point sizes here do not depend on the Principal size settings used
        ' by AsignarEventos.
        Me.Label25.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Me.Label22.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.Label24.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.Label24.ForeColor = Color.IndianRed
        Me.Label23.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.TxtMoneda2.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.TxtMoneda2.ForeColor = Color.IndianRed
        Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(Me.cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(Me.cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(Me.cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(Me.cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(Me.cmdBuscar, "Busca registros")
    End Sub
	''' <summary>
	''' Start-up order: apply fonts and Escape handling, clear, set captions, check data, load
	''' colours, then enter browse mode. Configuraciones runs after Limpiar and Texto, and its
	''' failures are not caught.
	''' </summary>
	Private Sub DocumentosEntregadoses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)  Handles MyBase.Load
        ' Must run before Texto, otherwise the bold fonts Texto sets would be overwritten by the
        ' generic label style.
        AsignarEventos(Me)
        MoverLinea(Me, False)
        Call Limpiar()
        Call Texto()
        Call VerificarDatos()
		Call Configuraciones()
		' Browse mode is set last, so the form always opens with navigation enabled and the edit
		' buttons hidden.
		Call HabilitarBotones()
		Me.cmdNuevo.Focus()
    End Sub

	''' <summary>
	''' The gradient is sized to the client rectangle, so it has to be repainted after every resize.
	''' </summary>
	Private Sub DocumentosEntregadoses_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		Me.Refresh()
    End Sub
    ''' <summary>
    ''' Writes the window state and both colours back to ElriVo.xml when the form closes, so Escape
    ''' (via Salir) also saves them. Color1 and Color2 are assigned only in ColorChanged, and
    ''' whatever they hold at this point is written out as the colour values.
    ''' </summary>
    Private Sub DocumentosEntregados_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ensamblado As Assembly = Assembly.GetExecutingAssembly()
        Dim ubicacion As String = ensamblado.Location()
        Dim cDirActual As String = ubicacion
        cDirActual = Path.GetDirectoryName(ubicacion)
        Dim objDocument As New System.IO.FileInfo(cDirActual + "\ElriVo.xml")
        Dim docXML As New XmlDocument
        docXML.Load(objDocument.FullName)
        For Each objNode As XmlNode In docXML("configuration")("Usuario")
            If objNode.Name = "add" Then
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregados" Then
                    ' Only a maximized window is stored as 1. Both normal and minimized states are
                    ' stored as 0.
                    If Me.WindowState = FormWindowState.Maximized Then
                        objNode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        objNode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregadosColor1" Then
                    objNode.Attributes.GetNamedItem("value").Value = Color1
                End If
                If objNode.Attributes.GetNamedItem("key").Value = "DocumentosEntregadosColor2" Then
                    objNode.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' The whole document is saved back to the same path, so any failure to write raises out of
        ' the closing handler.
        docXML.Save(objDocument.FullName)
    End Sub

#Region " Mover "
    Public Sub MoverLinea(ByVal a As Object, ByVal Mostrar As Boolean)
    End Sub
    Private Sub TextBox9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        MoverLinea(sender, True)
    End Sub
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        MoverLinea(sender, True)
    End Sub

#End Region

#Region " Creación de la Tabla Temporal con los Clientes y Estilo"

	''' <summary>
	''' Builds the detail table's schema. Lin is a Long, and the other columns, Importe included,
	''' are strings, so amounts in the grid are stored as text.
	''' </summary>
	Private Sub MakeTableDocumentosEntregados()
		detDocumentosEntregados = New DataTable("detDocumentosEntregados")
		detDocumentosEntregados.Clear()
		' The DataColumn names here must match the MappingName values in MakeStyleDetalle exactly
		' for a column to appear.
		Dim Lin As New DataColumn("Lin", GetType(Long))
        Dim TipoDebito As New DataColumn("TipoDebito", GetType(String))
        Dim CodComprobante As New DataColumn("CodComprobante", GetType(String))
        Dim NroDebito As New DataColumn("NumeroDebito", GetType(String))
		Dim CodVenta As New DataColumn("CodVenta", GetType(String))
        Dim NumCuota As New DataColumn("NUMEROCUOTA", GetType(String))
        Dim Moneda As New DataColumn("Moneda", GetType(String))
        Dim Importe As New DataColumn("Importe", GetType(String))
        Dim NumCliente As New DataColumn("NumCliente", GetType(String))
        Dim Cliente As New DataColumn("Cliente", GetType(String))
        Dim Observacion As New DataColumn("Observacion", GetType(String))

        ' Columns are added in a different order from their declaration. The displayed order comes
        ' from the grid style, not from this table.
        detDocumentosEntregados.Columns.Add(Lin)
        detDocumentosEntregados.Columns.Add(TipoDebito)
        detDocumentosEntregados.Columns.Add(NroDebito)
        detDocumentosEntregados.Columns.Add(Moneda)
        detDocumentosEntregados.Columns.Add(Importe)
        detDocumentosEntregados.Columns.Add(NumCliente)
        detDocumentosEntregados.Columns.Add(Cliente)
        detDocumentosEntregados.Columns.Add(CodVenta)
        detDocumentosEntregados.Columns.Add(NumCuota)
        detDocumentosEntregados.Columns.Add(CodComprobante)        
        detDocumentosEntregados.Columns.Add(Observacion)

    End Sub

	''' <summary>
	''' Defines the grid's column layout. Displayed columns follow the order they are added here,
	''' and the widths sum to 937 pixels.
	''' </summary>
	Private Sub MakeStyleDetalle()
		Dim TableStyle As New DataGridTableStyle
		' The style is applied only when this MappingName equals the bound table's name,
		' detDocumentosEntregados.
		TableStyle.MappingName = "detDocumentosEntregados"
        TableStyle.AlternatingBackColor = Color.LightGray
        'Aqui creo las columnas
		Dim textCol As New DataGridTextBoxColumn

		textCol.MappingName = "Lin"
		textCol.HeaderText = "Nº"
		textCol.Width = 50
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "TipoDebito"
        textCol.HeaderText = "Tipo de Debito"
        textCol.Width = 90
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "CodComprobante"
        textCol.HeaderText = "CodComprobante"
        ' A one-pixel width keeps the column bound, so its value stays in each row, while it is
        ' effectively invisible. CodVenta uses the same width.
        textCol.Width = 1
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "NumeroDebito"
        textCol.HeaderText = "Nro. Debito"
        textCol.Width = 95
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "CodVenta"
        textCol.HeaderText = "CodVenta"
        textCol.Width = 1
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "NUMEROCUOTA"
        textCol.HeaderText = "Nro. Cuota"
        textCol.Width = 35
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "Moneda"
        textCol.HeaderText = "Moneda"
        textCol.Width = 65
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "Importe"
        textCol.HeaderText = "Importe"
        textCol.Width = 105
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "NumCliente"
        textCol.HeaderText = "Cliente"
        textCol.Width = 80
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "Cliente"
        textCol.HeaderText = "Nombre de Cliente"
        textCol.Width = 235
        TableStyle.GridColumnStyles.Add(textCol)

        textCol = New DataGridTextBoxColumn
        textCol.MappingName = "Observacion"
        textCol.HeaderText = "Observacion"
        textCol.Width = 180
        TableStyle.GridColumnStyles.Add(textCol)


        'Luego determino el color de fondo que toma la seleccion.
        TableStyle.SelectionBackColor = Color.PaleGreen

        ' Existing styles are removed first, so repeated calls leave a single style on the grid.
        dgDetalle.TableStyles.Clear()
		dgDetalle.ReadOnly = True
		dgDetalle.AllowSorting = False
		dgDetalle.TableStyles.Add(TableStyle)

	End Sub
#End Region
#Region " Menu Superior "

	''' <summary>
	''' Each toolbar click handler only forwards to the routine of the same name, so keyboard or
	''' code paths that call those routines behave like the buttons.
	''' </summary>
	Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
		Call Nuevo()
	End Sub

	Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
		Call Modificar()
	End Sub

	Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
		Call Grabar()
	End Sub

	Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
		Call Cancelar()
	End Sub

	Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
		Call Eliminar()
	End Sub

	Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
		Call Primero()
	End Sub

	Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
		Call Anterior()
	End Sub

	Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
		Call Siguiente()
	End Sub

	Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
		Call Ultimo()
	End Sub

	Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
		Call Buscar()
	End Sub
#End Region

#Region " Mantención "

	''' <summary>
	''' Starts a new record. It clears everything, switches to edit mode and reopens the header and
	''' detail inputs that Limpiar left read-only.
	''' </summary>
	Public Sub Nuevo()
        Try
            Call Limpiar()
            Call DeshabilitarBotones()
            ' The ampersand makes N the Alt-key mnemonic of the save button while a new record is
            ' being entered.
            Me.cmdGrabar.Text = "&NUEVO"
            TextBox2.ReadOnly = False
            TextBox3.ReadOnly = False
            TextBox4.ReadOnly = False
            TextBox9.ReadOnly = False
            TextBox6.ReadOnly = False
            TextBox5.ReadOnly = False
            TextBox11.ReadOnly = False
            TextBox2.Focus()
        Catch ex As Exception
            ' If preparing the new record fails, the form goes back to browse mode and reports the
            ' message.
            Call HabilitarBotones()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Nuevo Registro")
        Finally : End Try
    End Sub

	''' <summary>
	''' After a Yes confirmation, the voucher type, number and TextBox4 are locked and the other
	''' inputs are opened. Unlike Nuevo, it does not call Limpiar, so the displayed values stay in
	''' place to be edited.
	''' </summary>
	Public Sub Modificar()
        ' Any exception in this block is swallowed silently by the empty Catch.
        Try
            ' On No the method returns at once, and the form stays in whatever mode it was in.
            If MsgBox("¿Está seguro que Desea Modificar esta Planilla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar Planilla") = MsgBoxResult.Yes Then
                Me.TextBox9.Focus()
                TextBox2.ReadOnly = True
                TextBox3.ReadOnly = True
                TextBox4.ReadOnly = True
                TextBox9.ReadOnly = False
                TextBox6.ReadOnly = False
                TextBox5.ReadOnly = False
                TextBox11.ReadOnly = False
                DeshabilitarBotones()
                ' The save button caption, with Alt+G as its mnemonic, differs from Nuevo's.
                Me.cmdGrabar.Text = "&Grabar Mod."
            Else
                Exit Sub
            End If
        Catch
        End Try
    End Sub

#End Region

End Class
