' Gathers filter ranges for a report: an application date limit, ledger accounts, client types,
' clients and receipt types, plus a currency and its exchange rate. It checks each entry against
' its lookup table, turns the ranges into SQL fragments and hands everything to a report viewer.
' Load styles the controls, clears the fields, loads the default currency, fills the captions and
' sort list, then restores window state and gradient colours from an XML settings file that the
' closing handler writes back. Pressing Show runs Validaciones, then ArmarCondicion, which fills
' the shared condiciones, condicionesApli and orden fields, then InformeCobroAdelantado, which
' reads them together with canDecimales set by DecimalMoneda. Lookups opened with '*' return their
' result through the shared Campo_clave_tablas, Campo_numero_tablas and Campo_descripcion_tablas
' values.
Imports System.Windows.Forms
Public Class RangoCobroAplicacionCtaContable
    ''' <summary>
    ''' Report data source builder; InformeCobroAdelantado passes it every filter value together
    ''' with the SQL fragments.
    ''' </summary>
    Dim SentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Lookup helper used for table validation, descriptions, the default currency, exchange rates
    ''' and decimal settings.
    ''' </summary>
    Dim sentFuncion As New Funcion.Funcion
    'Formulario

    Dim condiciones As String = ""
    ''' <summary>
    ''' Holds only the application date limit, kept apart from condiciones and passed to the report
    ''' builder as its own argument.
    ''' </summary>
    Dim condicionesApli As String = ""
    ''' <summary>
    ''' Decimal count for amounts, set by DecimalMoneda to either 0 or CANDECIMALESIMPORTE and
    ''' passed to the report.
    ''' </summary>
    Dim canDecimales As Integer
    ''' <summary>
    ''' Sort column name chosen from ComboBox1 by ArmarCondicion, optionally followed by DESC.
    ''' </summary>
    Dim orden As String

    ''' <summary>
    ''' Colour names filled only in ColorChanged and written to the settings file by the closing
    ''' handler.
    ''' </summary>
    Dim Color1, Color2 As String
    ''' <summary>
    ''' Repaints the gradient with the new colours and records their names so the closing handler
    ''' can persist them.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub
    ''' <summary>
    ''' Paints the client area with a diagonal gradient from TopLeftColor to BottomRightColor
    ''' instead of a flat background. Any failure creating or using the brush, for example with a
    ''' zero-sized client area, is swallowed and leaves the background unpainted. The brush is
    ''' released in Finally whenever it was created.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim l As Drawing.Drawing2D.LinearGradientBrush
        Try
            l = New Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(l, Me.ClientRectangle)
        Catch
        Finally
            If l IsNot Nothing Then l.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The gradient is computed from the client rectangle, so a resize must force a full repaint or
    ''' the old gradient would be stretched or left in strips.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Restores window state and gradient colours from the add entries under configuration/Usuario
    ''' in the XML file beside the executing assembly. Only the three keys this form uses are acted
    ''' on. A value of "1" maximizes the window and any other value leaves it normal. Colours are
    ''' resolved by name with Color.FromName.
    ''' </summary>
    Sub Configuraciones()
        'Para cargar las configuraciones de Interface.
        Dim Asm As Reflection.Assembly
        Dim Fila As System.IO.FileInfo
        Dim Temp, Temp2 As String
        Dim xNode As Xml.XmlNode
        Asm = Reflection.Assembly.GetExecutingAssembly
        Temp = Asm.Location
        Temp2 = Temp
        Temp2 = IO.Path.GetDirectoryName(Temp)
        Fila = New System.IO.FileInfo(Temp2 & "\ElriVo.xml")
        Dim xDoc As New Xml.XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities referenced by the
        ' file.
        xDoc.XmlResolver = Nothing
        xDoc.Load(Fila.FullName)
        ' Child elements are walked by name; nodes other than add elements, such as comments, are
        ' skipped by the Name check.
        For Each xNode In xDoc("configuration")("Usuario")
            If xNode.Name = "add" Then
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    If xNode.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    Me.TopLeftColor.Color = System.Drawing.Color.FromName(xNode.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    Me.BottomRightColor.Color = System.Drawing.Color.FromName(xNode.Attributes.GetNamedItem("value").Value.ToString)
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the current window state and colour names back into the same settings file. Only
    ''' existing add entries with matching keys are updated; keys missing from the file are not
    ''' created. The document is saved even if nothing matched.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Para guardar las configuraciones de Interface.
        Dim Asm As Reflection.Assembly
        Dim Fila As System.IO.FileInfo
        Dim Temp, Temp2 As String
        Dim xNode As Xml.XmlNode
        Asm = Reflection.Assembly.GetExecutingAssembly
        Temp = Asm.Location
        Temp2 = Temp
        Temp2 = IO.Path.GetDirectoryName(Temp)
        Fila = New System.IO.FileInfo(Temp2 & "\ElriVo.xml")
        Dim xDoc As New Xml.XmlDocument
        xDoc.XmlResolver = Nothing
        xDoc.Load(Fila.FullName)
        For Each xNode In xDoc("configuration")("Usuario")
            If xNode.Name = "add" Then
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then
                    ' A minimized window counts as not maximized, so it is stored as "0" and
                    ' restored as Normal next time.
                    If Me.WindowState = FormWindowState.Maximized Then
                        xNode.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        xNode.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    xNode.Attributes.GetNamedItem("value").Value = Me.Color1
                End If
                If xNode.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    xNode.Attributes.GetNamedItem("value").Value = Me.Color2
                End If

            End If
        Next
        ' Saving rewrites the whole file; every other entry is written back as it was loaded.
        xDoc.Save(Fila.FullName)
    End Sub
   
    ''' <summary>
    ''' Closes the form when Esc (code 27) is pressed in any control that AsignarEventos wired to
    ''' this handler.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim N As Short
        N = Asc(e.KeyChar)
        If N = 27 Then
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Styles the direct children of elControl by type name and wires Esc to Salir on each of them.
    ''' Only one level is visited, so controls nested inside a GroupBox or panel keep their own
    ''' fonts and colours and get no Esc handler from this loop.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As System.Windows.Forms.Control)
        Dim Ctrl As System.Windows.Forms.Control
        Dim objFunciones As New Funcion.Funcion
        Dim Tam_fuente1, Tam_fuente2, Tam_fuente3, Tam_fuente4 As Single
        ' Each global font size is raised by a quarter point; for example a size of 8 becomes
        ' 8.25.
        Tam_fuente1 = TAMANO1 + 0.25
        Tam_fuente2 = TAMANO2 + 0.25
        Tam_fuente3 = TAMANO3 + 0.25
        Tam_fuente4 = TAMANO4 + 0.25


        For Each Ctrl In elControl.Controls
            AddHandler Ctrl.KeyPress, AddressOf Salir

            ' Matching uses the exact class name string, so a subclass with a different name is
            ' not styled. TxtConta controls match here for font and colour and again below for
            ' their mask.
            If Ctrl.GetType.Name = "TextBox" Or Ctrl.GetType.Name = "RadioButton" Or Ctrl.GetType.Name = "TxtConta" Or Ctrl.GetType.Name = "FlatComboBox" Or Ctrl.GetType.Name = "CheckedListBox" Or Ctrl.GetType.Name = "TxtMoneda" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", Tam_fuente1, FontStyle.Regular, GraphicsUnit.Point, 0)
                ' The colour setting is split into red, green and blue parts by the helper; CByte
                ' throws if a part falls outside 0 to 255.
                Ctrl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR1)), CByte(objFunciones.ColorGreen(CONCOLOR1)), CByte(objFunciones.ColorBlue(CONCOLOR1)))
            End If

            If Ctrl.GetType.Name = "Label" Or Ctrl.GetType.Name = "GroupBox" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", Tam_fuente2, FontStyle.Regular, GraphicsUnit.Point, 0)
                Ctrl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR2)), CByte(objFunciones.ColorGreen(CONCOLOR2)), CByte(objFunciones.ColorBlue(CONCOLOR2)))
            End If

            If Ctrl.GetType.Name = "CheckBox" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", Tam_fuente1, FontStyle.Regular, GraphicsUnit.Point, 0)
                Ctrl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR4)), CByte(objFunciones.ColorGreen(CONCOLOR4)), CByte(objFunciones.ColorBlue(CONCOLOR4)))
            End If

            If Ctrl.GetType.Name = "Button" Then
                Ctrl.Font = New Font("Microsoft Sans Serif", Tam_fuente3, FontStyle.Regular, GraphicsUnit.Point, 0)
                Ctrl.ForeColor = Color.FromArgb(CByte(objFunciones.ColorRed(CONCOLOR3)), CByte(objFunciones.ColorGreen(CONCOLOR3)), CByte(objFunciones.ColorBlue(CONCOLOR3)))
            End If

            If Ctrl.GetType.Name = "TxtConta" Then
                ' Account inputs take the global account format FORMATOCUENTA as their mask, and
                ' Refresh redraws them with it.
                CType(Ctrl, TxtConta.TxtConta).Mask = FORMATOCUENTA
                Ctrl.Refresh()
            End If

            AddHandler Ctrl.KeyPress, AddressOf Salir
        Next
    End Sub
    ''' <summary>
    ''' Shows the text in the auto-hiding popup. The string "0" means there is nothing to show,
    ''' which lets callers pass Fecha2.mensaje unchanged. The lowercase mensaje calls elsewhere in
    ''' the form reach this same method because VB names are case-insensitive.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup2.WinPopupTitulo = "ElriVo"
            WinPopup2.WinPopupMensaje = mensaje_desplegar
            WinPopup2.WinPopupAutoHide = True
            WinPopup2.WinPopupGosthSpeed = 25
            WinPopup2.WinPopupAutoShow = True
            WinPopup2.WinPopupGosth = True
        End If
    End Sub
    ''' <summary>
    ''' Resets every filter to its empty state. Text fields and descriptions are cleared and the
    ''' account inputs go back to Cuenta "0" with Tag 0. The date is set to today, and the default
    ''' currency and its rate are reloaded. On the first call from Load the sort list is still
    ''' empty, so its index is reset only when items exist.
    ''' </summary>
    Sub limpiar()

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""

        Fecha2.ResetText()

        TextBox12.Text = ""
        TextBox13.Text = ""

        TxtConta1.Cuenta = "0"
        TxtConta1.Text = ""
        ' Reassigning the same Mask re-applies it to the now empty text.
        TxtConta1.Mask = TxtConta1.Mask
        TxtConta1.Tag = 0
        TxtConta2.Cuenta = "0"
        TxtConta2.Text = ""
        TxtConta2.Mask = TxtConta2.Mask
        TxtConta2.Tag = 0

        Label7.Text = ""
        Label16.Text = ""
        Label15.Text = ""
        Label8.Text = ""
        Label9.Text = ""
        Label17.Text = ""
        Label18.Text = ""
        Label21.Text = ""
        Label23.Text = ""
        ' Today's short date replaces the reset text so the date limit is filled after clearing,
        ' and MonedaPredeterminada then looks up the rate for that date.
        Fecha2.Text = Today.ToShortDateString
        MonedaPredeterminada()
        Fecha2.Focus()
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Sets captions and tooltips, selects RadioButton1, which InformeCobroAdelantado treats as the
    ''' summary report, and fills the sort list.
    ''' </summary>
    Sub Texto()
        Label14.Text = "Hasta Fecha Aplicación"
        Label3.Text = "Desde Tipo Cliente"
        Label4.Text = "Hasta Tipo Cliente"
        Label1.Text = "Desde Cliente"
        Label2.Text = "Hasta Cliente"
        Label20.Text = "Desde Comprobante"
        Label22.Text = "Hasta Comprobante"
        Label11.Text = "Moneda"
        Label5.Text = "Cotización"
        Label6.Text = "Desde Cta. Contable"
        Label10.Text = "Hasta Cta. Contable"
        CheckBox1.Text = "&Desc"
        RadioButton1.Checked = True
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
        cargarCombo()
    End Sub
    ''' <summary>
    ''' Order matters here. Controls are styled first. limpiar fills the date and default currency
    ''' before the captions and sort list exist. Saved window and colour settings are applied last,
    ''' before focus goes to the date.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        limpiar()
        Texto()
        Configuraciones()
        Fecha2.Focus()

    End Sub
    
    ''' <summary>
    ''' The SQL fragments are rebuilt and the report opened only when every range passes; a failed
    ''' check leaves the previous fragments in place without using them.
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
    ''' Shows the code search dialog for a table, passing the table and column names through shared
    ''' module-level values. Campo_clave_tablas is set to 0 first, so it stays 0 when the dialog is
    ''' cancelled and holds the chosen key only on OK.
    ''' </summary>
    Sub Buscar(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal orden As Long = 0)
        Dim buscacodigo As New BuscarCodigo
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion
        NombretablaBus = nombre_tabla
        buscacodigo.Text = nombre_tabla
        buscacodigo.ShowDialog()
        If buscacodigo.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim res As Parametros = buscacodigo.ResultadoBusqueda
            Campo_clave_tablas = res.CodBuscar
        End If
        buscacodigo.Dispose()
    End Sub
    ''' <summary>
    ''' Enter moves to the next range field. '*' opens the client type lookup; when a key other than
    ''' "0" comes back, it is stored in Tag, the number goes to Text and the description to Label18.
    ''' The '*' itself is marked handled so it never reaches the text.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TextBox2.Focus()
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label18.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        ' This field applies no character filter, so code 0 arrives only for a NUL character.
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Same as TextBox1 for the upper client type, filling Label8 and moving on to the first client
    ''' field.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TextBox3.Focus()
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Only characters in Cadena are accepted: letters including accented ones and ñ, digits, a few
    ''' symbols, backspace, Enter, space and '*'. Anything else becomes code 0 and is swallowed. '*'
    ''' opens the client lookup, which also offers RUC and cédula columns, and fills Tag, Text and
    ''' Label7.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object
        Cadena = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        ' InStr returns 0 when the typed character is not in Cadena.
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox4.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Upper client bound with the same filter and lookup as TextBox3, filling Label17; Enter moves
    ''' to the first receipt type field.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object
        Cadena = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox12.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label17.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Enter moves to the first account field; '*' shows any pending message from the date control
    ''' instead of opening a lookup.
    ''' </summary>
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            TxtConta1.Focus()
        End If
        If KeyAscii = 42 Then
            mensaje(Fecha2.mensaje)
        End If
    End Sub
    ''' <summary>
    ''' Lower receipt type bound: '*' opens the receipt type lookup and fills Tag, Text and Label21.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TextBox13.Focus()
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Upper receipt type bound, filling Label23; Enter moves on to the currency field.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TextBox5.Focus()
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox13.Tag = Val(Campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If

        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Currency field with the same character filter as the client fields. For '*' the code is
    ''' zeroed first, so the star is always swallowed. The exchange rate is not refreshed here; that
    ''' happens when the field is validated.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Cadena As Object
        Cadena = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"
        If InStr(Cadena, Chr(KeyAscii)) = 0 Then KeyAscii = 0
        If KeyAscii = 13 Then TxtMoneda1.Focus()
        If KeyAscii = 42 Then
            KeyAscii = 0
            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox5.Tag = Campo_clave_tablas
                ' Number and description are read back by CODMONEDA, the key, rather than taken
                ' from the shared lookup values.
                TextBox5.Text = sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
                Label9.Text = sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, EmpCodigo)
            End If
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Enter on the rate field moves focus to the Show button.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then cmdMostrar.Focus()
    End Sub
    ''' <summary>
    ''' Up and Down arrows step through the fields in a ring: Fecha2, TxtConta1, TxtConta2,
    ''' TextBox1, TextBox2, TextBox3, TextBox4, TextBox12, TextBox13, TextBox5, TxtMoneda1, then
    ''' back to Fecha2. Each KeyDown handler holds one link of that ring, so adding a field means
    ''' updating both neighbours.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta2.Focus()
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
  
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox13.Focus()
            Case Keys.Down
                TxtMoneda1.Focus()
        End Select
    End Sub
 
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                Fecha2.Focus()
        End Select
    End Sub
    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtMoneda1.Focus()
            Case Keys.Down
                TxtConta1.Focus()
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
                TextBox5.Focus()
        End Select
    End Sub
 
    Private Sub TxtMoneda1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMoneda1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                Fecha2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Checks the typed client type number and shows its description in Label18. The label is
    ''' cleared when the number is unknown or blank, or when the description lookup returns "0".
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo) = 0 Then
                mensaje("Tipo de Cliente no definido...")
                Label18.Text = ""
            Else
                Label18.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, EmpCodigo)
                If Label18.Text = "0" Then Label18.Text = ""
            End If
        Else
            Label18.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Same check as TextBox1 for the upper client type, using Label8.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo) = 0 Then
                mensaje("Tipo de Cliente no definido...")

                Label8.Text = ""
            Else
                Label8.Text = sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, EmpCodigo)
                If Label8.Text = "0" Then Label8.Text = ""
            End If
        Else
            Label8.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Client numbers are matched as strings. The description is the trimmed surname and first name
    ''' joined by a space, built in the SQL expression.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If TextBox3.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo) = 0 Then
                mensaje("Cliente no definido...")
                Label7.Text = ""
            Else
                Label7.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, EmpCodigo)

            End If
        Else
            Label7.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same client check for the upper bound, using Label17.
    ''' </summary>
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo) = 0 Then
                mensaje("Cliente no definido")
                Label17.Text = ""
            Else
                Label17.Text = sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, EmpCodigo)
            End If
        Else
            Label17.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Shows any message from the date control and falls back to today when the date is blank. It
    ''' then reloads the exchange rate, because the rate is looked up for this date.
    ''' </summary>
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        mensaje(Fecha2.mensaje)
        If Fecha2.FechaCadena = "" Then
            Fecha2.Text = Today.ToShortDateString
        End If
        MonedaCotizacion()
    End Sub
    ''' <summary>
    ''' Receipt type numbers are validated as strings; the description goes to Label21.
    ''' </summary>
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated
        If TextBox12.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo) = 0 Then
                mensaje("Tipo de Comprobante no definido...")
                Label21.Text = ""
            Else
                Label21.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, EmpCodigo)
            End If
        Else
            Label21.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Upper receipt type with the same check; the description goes to Label23.
    ''' </summary>
    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        If TextBox13.Text.Trim.Length > 0 Then
            If sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo) = 0 Then
                mensaje("Tipo de Comprobante no definido...")
                Label23.Text = ""
            Else
                Label23.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, EmpCodigo)
            End If
        Else
            Label23.Text = ""
        End If
    End Sub
    Private Function funFecha() As String
        Dim s As String
        s = Format(Now, "dd")
        s = s & "/" & Format(Now, "MM")
        s = s & "/" & Format(Now, "yyyy")
        funFecha = s
    End Function
    ''' <summary>
    ''' Selects the whole text and focuses the box so the user can overwrite a rejected value.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub
    ''' <summary>
    ''' Rejects a range whose lower end sorts after its upper end. Clients are checked first, then
    ''' client types, then receipt types; the first failure stops the check and focuses the upper
    ''' field. A range with either end blank is not checked. Values are compared as strings, so a
    ''' range from "9" to "10" is rejected because "9" sorts after "1".
    ''' </summary>
    Public Function Validaciones()
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            If TextBox3.Text.Trim > TextBox4.Text.Trim Then
                mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox4)
                Return False
            End If
        End If
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            If TextBox1.Text.Trim > TextBox2.Text.Trim Then
                mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox2)
                Return False
            End If
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            If TextBox12.Text.Trim > TextBox13.Text.Trim Then
                mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the three shared fragments from the current inputs. Each filter pair yields a
    ''' closed range when both ends are filled, a single bound when one is, and nothing when both
    ''' are blank. Single quotes are doubled before being embedded. For example, client "A01" with
    ''' no upper end adds " AND CL.NUMCLIENTE &gt;= 'A01' ".
    ''' </summary>
    Sub ArmarCondicion()
        condiciones = ""
        condicionesApli = ""
        orden = ""
        'Fecha
        If (Fecha2.FechaCadena <> "") Then
            ' The date limit goes only into condicionesApli and applies to AR.FECHAAPLICACION; a
            ' blank date adds no limit.
            condicionesApli = " AND AR.FECHAAPLICACION  <= CAST('" & Fecha2.FechaCadena.Replace("'", "''") & "' AS DATETIME) "
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CL.NUMCLIENTE >= '" & TextBox3.Text.Trim.Replace("'", "''") & "' AND CL.NUMCLIENTE <= '" & TextBox4.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND CL.NUMCLIENTE >= '" & TextBox3.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CL.NUMCLIENTE <= '" & TextBox4.Text.Trim.Replace("'", "''") & "' "
        End If
       

        'Grupos
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE >= '" & TextBox1.Text.Trim.Replace("'", "''") & "' AND TCL.NUMTIPOCLIENTE <= '" & TextBox2.Text.Trim.Replace("'", "''") & "'"
        End If
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE >= '" & TextBox1.Text.Trim.Replace("'", "''") & "'"
        End If
        If TextBox1.Text.Trim.Length = 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE <= '" & TextBox2.Text.Trim.Replace("'", "''") & "'"
        End If
        ''----Por tipo de comprobante----
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO >= '" & TextBox12.Text.Trim.Replace("'", "''") & "' AND TC.NUMTIPOCOMPRO  <= '" & TextBox13.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO  >= '" & TextBox12.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox12.Text.Trim.Length = 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO  <= '" & TextBox13.Text.Trim.Replace("'", "''") & "' "
        End If
        ''--Cuenta Contable
        If TxtConta1.Cuenta <> "" And TxtConta1.Cuenta <> "0" And TxtConta2.Cuenta <> "" And TxtConta2.Cuenta <> "0" Then
            condiciones = condiciones & "AND PL.NUMPLANCUENTA >= '" & TxtConta1.Cuenta.Replace("'", "''") & "' AND PL.NUMPLANCUENTA <= '" & TxtConta2.Cuenta.Replace("'", "''") & "' "
        End If
        If TxtConta1.Cuenta <> "" And TxtConta1.Cuenta <> "0" And (TxtConta2.Cuenta = "" Or TxtConta2.Cuenta = "0") Then
            condiciones = condiciones & "AND PL.NUMPLANCUENTA >= '" & TxtConta1.Cuenta.Replace("'", "''") & "' "
        End If
        If (TxtConta1.Cuenta = "" Or TxtConta1.Cuenta = "0") And TxtConta2.Cuenta <> "" And TxtConta2.Cuenta <> "0" Then
            condiciones = condiciones & "AND PL.NUMPLANCUENTA <= '" & TxtConta2.Cuenta.Replace("'", "''") & "' "
        End If

        'Ordenar por 
        Select Case ComboBox1.SelectedIndex
            Case 0 'Codigo de Cliente
                orden = " NUMCLIENTEORDEN "
            Case 1 'Cliente
                orden = "CLIENTE"
            Case 2 ' Tipo de Comprobante
                orden = "NUMTIPOCOMPROORDEN"

            Case 3 'Comprobante
                orden = "NUMCOMPROBANTEORDEN"

            Case 4 'Fecha de Aplicacion
                orden = "FECHAORDEN"
        End Select
        ' DESC is appended to whichever column was chosen, reversing the report order.
        If CheckBox1.Checked = True Then
            orden = orden & " DESC "
        End If
    End Sub

  
    ''' <summary>
    ''' Locates DsBalance.xsd in the application folder, or one level up when that folder ends in
    ''' "bin". It then builds either the summary report, when RadioButton1 is checked, or the detail
    ''' report. Both are fed by the same data source call. That call receives the raw range inputs
    ''' and their looked-up descriptions, the currency key, number, name and rate, canDecimales, the
    ''' date, the account texts as displayed, and the three SQL fragments.
    ''' </summary>
    Sub InformeCobroAdelantado()
        Dim Ubica As String
        Dim f As New Funcion.Sistema
        Ubica = f.AppPath(False)
        Try
            Dim subdirectorio As String
            ' Removing four characters drops the "\bin" suffix, so a path ending in "App\bin"
            ' becomes one ending in "App".
            subdirectorio = Ubica.Substring(Ubica.Length - 3, 3)
            If subdirectorio = "bin" Then
                Ubica = Ubica.Substring(0, Ubica.Length - 4)
            End If
        Finally
        End Try
        Ubica = Ubica & "\DsBalance.xsd"
        Dim VerInf As New VerInformes
        Dim informe As Object
        VerInf.MyCrystalReportViewer1.DisplayGroupTree = VerInf.MyCrystalReportViewer1.DisplayGroupTree
        If RadioButton1.Checked Then

            informe = New Reportes.InfCobroAplicacionPendienteCtaContableResumen
            ' The summary and detail branches pass identical data; only the report class differs.
            informe.SetDataSource(SentInformes.InfCobroAplicacionPendienteCtaContable(Ubica, EmpCodigo, EmpDescripcion, TextBox5.Tag, TextBox5.Text, Label9.Text, TxtMoneda1.Text, canDecimales, TextBox3.Text.Trim, Label7.Text.Trim, TextBox4.Text.Trim, Label17.Text.Trim, TextBox1.Text.Trim, Label18.Text.Trim, TextBox2.Text.Trim, Label8.Text.Trim, TextBox12.Text.Trim, Label21.Text.Trim, TextBox13.Text.Trim, Label23.Text.Trim, Fecha2.FechaCadena, TxtConta1.Text, TxtConta2.Text, condiciones, condicionesApli, orden))
        Else

            informe = New Reportes.InfCobroAplicacionPendienteCtaContableDet
            informe.SetDataSource(SentInformes.InfCobroAplicacionPendienteCtaContable(Ubica, EmpCodigo, EmpDescripcion, TextBox5.Tag, TextBox5.Text, Label9.Text, TxtMoneda1.Text, canDecimales, TextBox3.Text.Trim, Label7.Text.Trim, TextBox4.Text.Trim, Label17.Text.Trim, TextBox1.Text.Trim, Label18.Text.Trim, TextBox2.Text.Trim, Label8.Text.Trim, TextBox12.Text.Trim, Label21.Text.Trim, TextBox13.Text.Trim, Label23.Text.Trim, Fecha2.FechaCadena, TxtConta1.Text, TxtConta2.Text, condiciones, condicionesApli, orden))
        End If
        VerInf.MyCrystalReportViewer1.ReportSource = informe
        VerInf.WindowState = FormWindowState.Maximized
        ' The viewer opens non-modally, so each click opens a new report window while the filter
        ' form stays usable.
        VerInf.Show()

    End Sub
 
    ''' <summary>
    ''' Looks up the typed currency number and stores its key in Tag. A result of 0 means unknown
    ''' and restores the default currency; otherwise the description and the rate for the current
    ''' date are refreshed. A blank field also falls back to the default.
    ''' </summary>
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            TextBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, EmpCodigo)
            If TextBox5.Tag = 0 Then
                mensaje("Codigo de Moneda no existe...")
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
    ''' Loads the default currency, passing PRIORIDAD to the helper along with the column names. Its
    ''' number, key and description are bound to TextBox5 and Label9 from the returned table.
    ''' Existing bindings are cleared first because binding the same property twice throws. Errors
    ''' are swallowed, and if the currency number is still empty afterwards, a message asks the user
    ''' to enter one.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try
            Dim ds As New DataSet
            ds = sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", EmpCodigo, "PRIORIDAD")
            TextBox5.DataBindings.Clear()
            Label9.DataBindings.Clear()
            Label9.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.DESMONEDA"))
            TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.NUMMONEDA"))
            TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Tag", ds, "Table.CODMONEDA"))
            MonedaCotizacion()
        Catch

        Finally
            If TextBox5.Text = "" Then mensaje("No existe una moneda predeterminada, por favor ingrese una")
        End Try
    End Sub
    ''' <summary>
    ''' Sets the decimal places first, then fetches the rate for the currency key in TextBox5.Tag on
    ''' the date in Fecha2. Binding Text to Cotizacion1Venta and removing the binding at once copies
    ''' the value without leaving the field tied to the DataSet. The copied text is then passed to
    ''' TextoSQL.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            DecimalMoneda()
            Dim ds As New DataSet
            ds = sentFuncion.Moneda_Cotizacion(EmpCodigo, TextBox5.Tag, Fecha2.FechaCadena)
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", ds, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            ' The rate belongs to Fecha2's date and is looked up when the currency is reset or
            ' validated, or when the date is validated.
            If Me.TxtMoneda1.Text.Length = 0 Then mensaje("No existe una cotización cargada para la fecha " & Fecha2.FechaCadena & " , por favor ingrese una")
        End Try
    End Sub
    ''' <summary>
    ''' The rate field gets 0 decimals or CANDECIMALESIMPORTE, depending on DecimalPrincipal.
    ''' canDecimales comes from the currency's DECIMALES column: "0" gives 0 and any other value
    ''' gives CANDECIMALESIMPORTE, so that column switches decimals off or on but does not set their
    ''' count.
    ''' </summary>
    Private Sub DecimalMoneda()
        If Not sentFuncion.DecimalPrincipal(EmpCodigo) Then
            Me.TxtMoneda1.TxtMonedaDecimales = 0
        Else
            Me.TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        End If
        If sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", CStr(TextBox5.Tag), EmpCodigo) = "0" Then canDecimales = 0 Else canDecimales = CANDECIMALESIMPORTE
    End Sub
    ''' <summary>
    ''' Item order defines the index that ArmarCondicion maps to a sort column, so any new entry
    ''' must be added in step with its Select Case.
    ''' </summary>
    Private Sub CargarCombo()
        ComboBox1.Items.Add("Codigo de Cliente")
        ComboBox1.Items.Add("Cliente")
        ComboBox1.Items.Add("Tipo Comprobante")
        ComboBox1.Items.Add("Numero de Comprobante")
        ComboBox1.Items.Add("Fecha de Comprobante")
        ComboBox1.SelectedIndex = 0
    End Sub
   
    ''' <summary>
    ''' Up goes back to the date and Down goes to the upper account field.
    ''' </summary>
    Private Sub TxtConta1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtConta1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha2.Focus()
            Case Keys.Down
                TxtConta2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Only characters in the global STRINGCADENA are accepted, so the '*' lookup opens only if
    ''' that string contains '*'. The lookup lists accounts with ASENTABLE = 1 for the company. On a
    ''' non-zero key it stores the key in Tag, sets the account number through SetText and shows the
    ''' description in Label15. The key code is then zeroed so the star is swallowed.
    ''' </summary>
    Private Sub TxtConta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta1.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        If InStr(STRINGCADENA, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TxtConta2.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "NUMPLANCUENTA", "Buscar Cuenta", "ASENTABLE = 1 AND CODEMPRESA =", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta1.Tag = Campo_clave_tablas
                TxtConta1.SetText(Campo_numero_tablas)
                Label15.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' A Cuenta of "0" means the field was left blank; this is allowed and only resets Tag.
    ''' Otherwise the account number must exist with asentable = 1, a condition appended to the
    ''' company code argument. The returned key goes to Tag, and the description is fetched by key
    ''' into Label15. An unknown account shows a message and resets the control to its blank state.
    ''' </summary>
    Private Sub TxtConta1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta1.Validated
        If TxtConta1.Cuenta <> "0" Then
            'CASOS DONDE SE PUEDEN PASAR EL CONTROL EN BLANCO
            Dim r As Long
            r = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta1.Cuenta, EmpCodigo & "  and asentable = 1")
            If r <> 0 Then
                TxtConta1.Tag = r
                Label15.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", r.ToString, EmpCodigo)
            Else
                mensaje("La cuenta contable no existe, ingrese otra")
                'Inicializando el control
                TxtConta1.Cuenta = "0"
                TxtConta1.Text = ""
                TxtConta1.Mask = TxtConta1.Mask
                Label15.Text = ""
            End If
        Else
            TxtConta1.Tag = 0
        End If

    End Sub

    ''' <summary>
    ''' Up goes to the lower account field and Down goes to the first client type field.
    ''' </summary>
    Private Sub TxtConta2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtConta2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TxtConta1.Focus()
            Case Keys.Down
                TextBox1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Upper account bound with the same filter and lookup as TxtConta1, filling Label16; Enter
    ''' moves to TextBox1.
    ''' </summary>
    Private Sub TxtConta2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtConta2.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)
        If InStr(STRINGCADENA, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then
                TextBox1.Focus()
            End If
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "NUMPLANCUENTA", "Buscar Cuenta", "ASENTABLE = 1 AND CODEMPRESA =", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                TxtConta2.Tag = Campo_clave_tablas
                TxtConta2.SetText(Campo_numero_tablas)
                Label16.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same validation as TxtConta1 for the upper account; on failure the field is reset and
    ''' Label16 cleared.
    ''' </summary>
    Private Sub TxtConta2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtConta2.Validated
        If TxtConta2.Cuenta <> "0" Then
            'CASOS DONDE SE PUEDEN PASAR EL CONTROL EN BLANCO
            Dim r As Long
            r = funcion.Validar_Tabla("CODPLANCUENTA", "PLANCUENTAS", "NUMPLANCUENTA", TxtConta2.Cuenta, EmpCodigo & "  and asentable = 1")
            If r <> 0 Then
                TxtConta2.Tag = r
                Label16.Text = funcion.Descripcion_Tabla("DESPLANCUENTA", "PLANCUENTAS", "CODPLANCUENTA", r.ToString, EmpCodigo)
            Else
                mensaje("La cuenta contable no existe, ingrese otra")
                'Inicializando el control
                TxtConta2.Cuenta = "0"
                TxtConta2.Text = ""
                TxtConta2.Mask = TxtConta1.Mask
                Label16.Text = ""
            End If
        Else
            TxtConta2.Tag = 0
        End If

    End Sub
End Class
