''' <summary>
''' Form that collects ranges of dates, customer types, customers and voucher types, plus a
''' currency, a sort choice and a descending flag, and shows a report of applied advances for the
''' current company. On Load it styles and wires its direct child controls, clears the criteria,
''' sets captions and the sort list, then restores window state and gradient colours from
''' ElriVo.xml. The Closing handler writes those settings back to the same file. Enter moves focus
''' along a fixed chain that ends at cmdMostrar, arrow keys walk a ring of fields, and '*' in a
''' field opens a lookup whose result arrives through the shared Campo_*_tablas values. Clicking
''' cmdMostrar runs Validaciones, then ArmarCondicion fills condiciones and orden, and
''' InformeCobroAdelantado passes them to the report data source.
''' </summary>
Public Class RangoAnticiposAplicados
    ''' <summary>
    ''' Supplies the report data through InfAnticiposAplicados; one instance lives as long as the
    ''' form.
    ''' </summary>
    Private SentInformes As New SentInformes.Informes
    ''' <summary>
    ''' Shared helper for the table lookups, validations, default currency and exchange rate used by
    ''' the key and Validated handlers.
    ''' </summary>
    Private sentFuncion As New Funcion.Funcion
    ''' <summary>
    ''' Color1 and Color2 hold the colour names recorded by ColorChanged; the Closing handler writes
    ''' them to ElriVo.xml, and Configuraciones turns them back into colours with Color.FromName.
    ''' </summary>
    Private Color1 As String
    Private Color2 As String
    ''' <summary>
    ''' condiciones and orden are rebuilt from scratch by ArmarCondicion on each cmdMostrar click
    ''' and read by InformeCobroAdelantado, so the report reflects the criteria at the moment of the
    ''' click.
    ''' </summary>
    Private condiciones As String = ""
    ''' <summary>
    ''' Set by DecimalMoneda to 0 or Principal.CANDECIMALESIMPORTE, depending on the selected
    ''' currency's DECIMALES column.
    ''' </summary>
    Private canDecimales As Integer
    Private orden As String
    ''' <summary>
    ''' Runs for either colour picker. Refresh repaints the gradient at once, and the names are kept
    ''' so they can be saved when the form closes.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()

        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString

    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient from TopLeftColor to BottomRightColor
    ''' in place of the default background.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Try

            ' An empty client rectangle, as when the form is minimized, makes the
            ' LinearGradientBrush constructor throw; the empty Catch then leaves the background
            ' unpainted instead of failing the paint. Using disposes the brush after each paint.
            Using b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.TopLeftColor.Color, Me.BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)

                e.Graphics.FillRectangle(b, Me.ClientRectangle)

            End Using

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' The gradient is sized from ClientRectangle, so a resize forces a full repaint to stretch it
    ''' over the new size.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Restores window state and gradient colours from ElriVo.xml next to the executing assembly.
    ''' The file, its configuration/Usuario element, and a key and value attribute on every add node
    ''' must exist. Otherwise Load, the indexer or GetNamedItem(...).Value fails and the exception
    ''' escapes to the Load handler.
    ''' </summary>
    Sub Configuraciones()
        ' The file is looked up in the directory of the executing assembly, not in the current
        ' working directory.
        Dim objAssem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim ruta As String
        Dim xml_cnf As System.Xml.XmlNode
        ruta = objAssem.Location
        Dim ruta2 As String = ruta
        ruta2 = System.IO.Path.GetDirectoryName(ruta)
        Dim archivo As New System.IO.FileInfo(ruta2 & "\ElriVo.xml")
        Dim xml_doc As New System.Xml.XmlDocument

        xml_doc.Load(archivo.FullName)

        ' Walks the child nodes of Usuario; the Name test skips any node not named add.
        For Each xml_cnf In xml_doc("configuration")("Usuario")



            If xml_cnf.Name = "add" Then
                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then


                    ' Only the exact text "1" maximizes the form; "0" or any other value gives
                    ' Normal.
                    If xml_cnf.Attributes.GetNamedItem("value").Value = "1" Then
                        WindowState = FormWindowState.Maximized

                    Else
                        WindowState = FormWindowState.Normal

                    End If
                End If


                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    TopLeftColor.Color = Color.FromName(xml_cnf.Attributes.GetNamedItem("value").Value.ToString) ' Ok
                End If

                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    BottomRightColor.Color = Color.FromName(xml_cnf.Attributes.GetNamedItem("value").Value.ToString) ' Ok

                End If


            End If

        Next

    End Sub
    ''' <summary>
    ''' Writes window state and colours back into ElriVo.xml. The file is reloaded here so other
    ''' entries keep their current values. Only keys already present are updated; a missing key is
    ''' not created.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The same ElriVo.xml beside the executing assembly that Configuraciones reads.
        Dim objAssem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim ruta As String
        Dim xml_cnf As System.Xml.XmlNode
        ruta = objAssem.Location
        Dim ruta2 As String = ruta
        ruta2 = System.IO.Path.GetDirectoryName(ruta)
        Dim archivo As New System.IO.FileInfo(ruta2 & "\ElriVo.xml")
        Dim xml_doc As New System.Xml.XmlDocument

        xml_doc.Load(archivo.FullName)

        For Each xml_cnf In xml_doc("configuration")("Usuario")

            If xml_cnf.Name = "add" Then

                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicados" Then

                    ' Maximized saves "1"; Normal and Minimized both save "0", so a form closed
                    ' while minimized reopens Normal.
                    If Me.WindowState = FormWindowState.Maximized Then
                        xml_cnf.Attributes.GetNamedItem("value").Value = "1"

                    Else
                        xml_cnf.Attributes.GetNamedItem("value").Value = "0"

                    End If

                End If

                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor1" Then
                    ' Color1 and Color2 hold whatever names ColorChanged last recorded.
                    xml_cnf.Attributes.GetNamedItem("value").Value = Color1

                End If

                If xml_cnf.Attributes.GetNamedItem("key").Value = "RangoCobroAdelantadoNoAplicadosColor2" Then
                    xml_cnf.Attributes.GetNamedItem("value").Value = Color2

                End If


            End If

        Next

        ' Save rewrites the whole document as loaded at the start of this handler, so keys this
        ' form does not own are written back unchanged.
        xml_doc.Save(archivo.FullName)

    End Sub
    ''' <summary>
    ''' AsignarEventos wires this to the KeyPress of each direct child control. Asc of Esc is 27, so
    ''' Esc in any of them closes the form, which also raises Closing and saves the settings.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim intKey As Short

        intKey = Asc(e.KeyChar)
        If intKey = 27 Then
            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Only the direct children of elControl are visited; the loop does not recurse, so controls
    ''' nested inside a panel or group box keep their own font and colour and get no Esc handler.
    ''' Matching uses GetType.Name, so only those exact class names are styled.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim objFunciones As New Funcion.Funcion
        Dim size1 As Single
        Dim size2 As Single
        Dim size3 As Single
        Dim size4 As Single
        Dim cont As Control
        ' Each size is the configured base plus 0.25 point: a TAMANO1 of 8 gives 8.25. size1 goes
        ' to input controls and check boxes, size2 to labels and group boxes, size3 to buttons.
        size1 = Principal.TAMANO1 + 0.25
        size2 = Principal.TAMANO2 + 0.25
        size3 = Principal.TAMANO3 + 0.25
        size4 = Principal.TAMANO4 + 0.25

        For Each cont In elControl.Controls


            ' Handlers are added, never replaced; calling AsignarEventos twice on the same control
            ' would make Salir run twice per key.
            AddHandler cont.KeyPress, AddressOf Salir

            If cont.GetType.Name = "TextBox" Or cont.GetType.Name = "RadioButton" Or cont.GetType.Name = "TxtConta" Or cont.GetType.Name = "FlatComboBox" Or cont.GetType.Name = "CheckedListBox" Or cont.GetType.Name = "TxtMoneda" Then
                cont.Font = New Font("Microsoft Sans Serif", size1, FontStyle.Regular, GraphicsUnit.Point, 0)
                ' The configured colour is split into red, green and blue by the Funcion helpers
                ' and rebuilt with FromArgb. CONCOLOR1 goes to inputs, CONCOLOR2 to labels and
                ' group boxes, CONCOLOR4 to check boxes and CONCOLOR3 to buttons.
                cont.ForeColor = Color.FromArgb(objFunciones.ColorRed(Principal.CONCOLOR1), objFunciones.ColorGreen(Principal.CONCOLOR1), objFunciones.ColorBlue(Principal.CONCOLOR1))

            End If

            If cont.GetType.Name = "Label" Or cont.GetType.Name = "GroupBox" Then
                cont.Font = New Font("Microsoft Sans Serif", size2, FontStyle.Regular, GraphicsUnit.Point, 0)
                cont.ForeColor = Color.FromArgb(objFunciones.ColorRed(Principal.CONCOLOR2), objFunciones.ColorGreen(Principal.CONCOLOR2), objFunciones.ColorBlue(Principal.CONCOLOR2))

            End If


            If cont.GetType.Name = "CheckBox" Then
                cont.Font = New Font("Microsoft Sans Serif", size1, FontStyle.Regular, GraphicsUnit.Point, 0)
                cont.ForeColor = Color.FromArgb(objFunciones.ColorRed(Principal.CONCOLOR4), objFunciones.ColorGreen(Principal.CONCOLOR4), objFunciones.ColorBlue(Principal.CONCOLOR4))

            End If

            If cont.GetType.Name = "Button" Then
                cont.Font = New Font("Microsoft Sans Serif", size3, FontStyle.Regular, GraphicsUnit.Point, 0)
                cont.ForeColor = Color.FromArgb(objFunciones.ColorRed(Principal.CONCOLOR3), objFunciones.ColorGreen(Principal.CONCOLOR3), objFunciones.ColorBlue(Principal.CONCOLOR3))

            End If


        Next

    End Sub
    ''' <summary>
    ''' The literal "0" counts as no message, so callers can pass a control's Mensaje straight
    ''' through and nothing appears when it reports "0". Any other text is shown in a popup that
    ''' appears by itself and fades away.
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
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
    ''' Clears every criterion and description label, sets Fecha2 to today, reloads the default
    ''' currency with its rate, and puts focus on the first field.
    ''' </summary>
    Sub limpiar()

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        Fecha1.ResetText()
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
        ' ResetText above empties Fecha2 first; the end date then defaults to today, as
        ' Fecha2_Validated does when the field is left empty.
        Fecha2.Text = Today.ToShortDateString

        ' MonedaPredeterminada ends in MonedaCotizacion, which reads Fecha2 for the rate date, so
        ' Fecha2 must be set before this call.
        MonedaPredeterminada()
        Fecha1.Focus()
        ' On the first Load, CargarCombo has not run yet at this point because Texto calls it
        ' after limpiar; CargarCombo then selects index 0 itself.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Sets captions and tooltips, then fills the sort list. CargarCombo adds items without
    ''' clearing them first, so Texto must run once per form instance, as Load does.
    ''' </summary>
    Sub Texto()

        Label16.Text = "Desde Fecha"
        Label14.Text = "Hasta Fecha"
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
        CargarCombo()
    End Sub
    ''' <summary>
    ''' Order matters: controls are styled and wired first, then the criteria are cleared, captions
    ''' and sort list filled, and only then does Configuraciones restore window state and colours.
    ''' If ElriVo.xml cannot be read, the exception from Configuraciones ends the handler before
    ''' focus moves to Fecha1.
    ''' </summary>
    Private Sub RangoCobroAdelantadoNoAplicados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        limpiar()
        Texto()
        Configuraciones()
        Me.Fecha1.Focus()

    End Sub

    ''' <summary>
    ''' Nothing is built or shown unless every range check in Validaciones passes. ArmarCondicion
    ''' must run before InformeCobroAdelantado, which reads the condiciones and orden it leaves
    ''' behind.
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
    ''' Shows the applied advances that condiciones and orden select. DsBalance.xsd, the layout of
    ''' the report's data, ships beside the program.
    ''' </summary>
    Sub InformeCobroAdelantado()
        ' The schema path comes from the helper's application path, not from the current
        ' directory. The viewer is shown modeless and maximized, so several reports can stay open
        ' at once, each with its own report object.
        Dim Archivo As New Funcion.Sistema
        Dim RutaFuente As String = System.IO.Path.Combine(Archivo.AppPath(False), "DsBalance.xsd")

        Dim Reporte As New Reportes.InfCobroAplicacion
        Reporte.SetDataSource(SentInformes.InfAnticiposAplicados(RutaFuente, Principal.EmpCodigo, Principal.EmpDescripcion, condiciones, orden))
        Dim verDialog As New VerInformes
        verDialog.MyCrystalReportViewer1.ReportSource = Reporte
        verDialog.WindowState = FormWindowState.Maximized
        verDialog.Show()
    End Sub

    ''' <summary>
    ''' Presets the Principal search fields that the BuscarCodigo dialog reads, shows it modally,
    ''' and on OK leaves the chosen code in Campo_clave_tablas; otherwise that value stays 0. Inside
    ''' this method, orden names the optional parameter, not the form's field.
    ''' </summary>
    Sub Buscar(ByVal nombre_tabla As String, ByVal nombre_campo_descripcion As String, ByVal nombre_campo_codigo As String, ByVal nombre_campo_numcodigo As String, Optional ByVal orden As Long = 0)
        Dim xBusc As New BuscarCodigo

        'Buscar la Descripcion de la tabla

        Campo_clave_tablas = 0
        Principal.CodigoBus = nombre_campo_codigo
        Principal.NumCodigoBus = nombre_campo_numcodigo
        Principal.DescripcionBus = nombre_campo_descripcion
        Principal.NombretablaBus = nombre_tabla
        xBusc.Text = nombre_tabla

        xBusc.ShowDialog()

        If xBusc.DialogResult = DialogResult.OK Then

            Dim Rsp As Parametros = xBusc.ResultadoBusqueda

            Campo_clave_tablas = Rsp.CodBuscar

        End If

        ' ShowDialog does not dispose the form when it closes, so it is disposed here after its
        ' result has been read.
        xBusc.Dispose()

    End Sub

#Region "Cargar_TextBox"
    ''' <summary>
    ''' Enter moves to TextBox2. '*' opens the customer-type lookup; when Campo_clave_tablas comes
    ''' back other than "0", the key goes into Tag and the visible number and description into the
    ''' box and Label18. Handled swallows the '*' itself.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If

        If KeyAscii = 42 Then

            ' Lookup results come back only through the shared Campo_clave_tablas,
            ' Campo_numero_tablas and Campo_descripcion_tablas values, so they are read right
            ' after the call, before another lookup overwrites them.
            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label18.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If

        ' This handler never sets KeyAscii to 0 itself, so this branch only catches a NUL
        ' character.
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Upper customer-type bound: same steps as TextBox1, with the description in Label8 and Enter
    ''' moving to TextBox3.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            TextBox3.Focus()
        End If

        If KeyAscii = 42 Then

            Buscar_Tabla("TIPOCLIENTE", "DESTIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "Buscar Tipo de Cliente", "", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub
    ''' <summary>
    ''' Lower customer bound. Any character outside the allowed list is dropped: KeyAscii becomes 0
    ''' and the last test marks the key handled. Enter moves to TextBox4, and '*' opens the customer
    ''' lookup, which also receives the RUC and NUMCEDULA columns.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        'caracteres validos para la busqueda


        ' caracteres permitidos 
        Dim Caracteres As Object = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"

        'aqui obtenemos la posición exacta de cada letra del 
        'el valor de keyascii es capturado por la variable 
        'Caracteres en la posicion exacta

        If InStr(Caracteres, Chr(KeyAscii)) = 0 Then
            ' A rejected character also skips the '*' branch below, because KeyAscii is now 0.
            KeyAscii = 0
        Else

            If KeyAscii = 13 Then
                TextBox4.Focus()
            End If

        End If

        'capturamos el asterisco para ejecutar el buscar

        If KeyAscii = 42 Then
            'aqui verificamos si hay algun cero verdadero

            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")


            If Campo_clave_tablas <> "0" Then
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Me.Label7.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub
    ''' <summary>
    ''' Upper customer bound. It filters characters the same way as TextBox3, Enter moves to
    ''' TextBox12, and the description goes to Label17.
    ''' </summary>
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        'caracteres validos para la busqueda


        ' caracteres permitidos 
        Dim Caracteres As Object = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"

        'aqui obtenemos la posición exacta de cada letra del 
        'el valor de keyascii es capturado por la variable 
        'Caracteres en la posicion exacta

        If InStr(Caracteres, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else

            If KeyAscii = 13 Then
                TextBox12.Focus()
            End If

        End If

        'capturamos el asterisco para ejecutar el buscar

        If KeyAscii = 42 Then
            'aqui verificamos si hay algun cero verdadero

            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label17.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If
        If KeyAscii = 0 Then
            e.Handled = True
        End If


    End Sub
    ''' <summary>
    ''' '*' in a date field shows the control's own Mensaje text; Mensaje shows nothing when that
    ''' text is "0".
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Fecha2.Focus()

        End If

        If KeyAscii = 42 Then
            Mensaje(Fecha1.Mensaje)

        End If
    End Sub
    ''' <summary>
    ''' Enter from the end date continues the chain at TextBox1.
    ''' </summary>
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            TextBox1.Focus()

        End If

        If KeyAscii = 42 Then
            Mensaje(Fecha2.Mensaje)

        End If
    End Sub
    ''' <summary>
    ''' Lower voucher-type bound: Enter moves to TextBox13, and '*' opens the voucher-type lookup
    ''' and fills Tag, the text and Label21.
    ''' </summary>
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            TextBox13.Focus()
        End If

        If KeyAscii = 42 Then

            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then
                TextBox12.Tag = Val(Campo_clave_tablas)
                TextBox12.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Upper voucher-type bound, with its description in Label23; Enter moves on to the currency
    ''' field TextBox5.
    ''' </summary>
    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            TextBox5.Focus()
        End If


        If KeyAscii = 42 Then

            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then
                TextBox13.Tag = Val(Campo_clave_tablas)
                TextBox13.Text = Campo_numero_tablas
                Label23.Text = Campo_descripcion_tablas

            End If

            e.Handled = True

        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Currency field. Characters outside the list are dropped; Chr(13) is in the list, so Enter
    ''' still moves to TxtMoneda1.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' caracteres permitidos 
        Dim Caracteres As Object = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(8) & Chr(13) & " *"

        If InStr(Caracteres, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        End If

        If KeyAscii = 13 Then
            TxtMoneda1.Focus()
        End If

        If KeyAscii = 42 Then
            ' Clearing KeyAscii here makes the last test mark the '*' as handled, so it never
            ' reaches the text box.
            KeyAscii = 0

            Buscar_Tabla("MONEDA", "DESMONEDA", "CODMONEDA", "NUMMONEDA", "Buscar Moneda", "", "", "", "", "", "", "", "", "", "", "", "")

            If Campo_clave_tablas <> "0" Then

                ' Tag keeps the lookup key as returned, without Val. The visible number and the
                ' description are read again from MONEDA by that CODMONEDA key instead of from the
                ' shared lookup values. The rate is loaded later, when TextBox5_Validated runs on
                ' leaving the field.
                Me.TextBox5.Tag = Campo_clave_tablas
                Me.TextBox5.Text = Me.sentFuncion.Descripcion_Tabla("NUMMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, Principal.EmpCodigo)
                Me.Label9.Text = Me.sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", Campo_clave_tablas, Principal.EmpCodigo)

            End If

        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Enter in the rate field moves to cmdMostrar, the end of the Enter chain.
    ''' </summary>
    Private Sub TxtMoneda1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMoneda1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Me.cmdMostrar.Focus()
        End If

    End Sub
#End Region
#Region "Cargar_TextBox_Maquina_Estados"
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        Select Case e.KeyCode

            ' Up and Down walk a ring: Fecha1, Fecha2, TextBox1, TextBox2,
            ' TextBox3, TextBox4, TextBox12, TextBox13, TextBox5, TxtMoneda1, and back to Fecha1.
            Case Keys.Up
                Me.Fecha2.Focus()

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
    ''' Up from the currency field goes back to TextBox13, so the ring keeps the same order as the
    ''' Enter chain.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode

            Case Keys.Up
                TextBox13.Focus()

            Case Keys.Down
                TxtMoneda1.Focus()

        End Select

    End Sub
    ''' <summary>
    ''' Up from the first date wraps around to TxtMoneda1, which closes the ring.
    ''' </summary>
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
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
                Fecha1.Focus()

            Case Keys.Down
                TextBox1.Focus()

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
                ' Down from the rate field wraps to Fecha1. Enter moves from here to cmdMostrar,
                ' but the arrow keys never reach the button.
                Fecha1.Focus()

        End Select

    End Sub
#End Region
#Region "Validaciones"
    ''' <summary>
    ''' Runs when focus leaves TextBox1. An unknown type number shows a popup and clears Label18,
    ''' but the typed text stays and ArmarCondicion still uses it. An empty box only clears the
    ''' label.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Trim.Length > 0 Then

            If Me.sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label18.Text = ""
            Else
                Label18.Text = Me.sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox1.Text, Principal.EmpCodigo)
                ' A description of "0" from Descripcion_Tabla is shown as an empty label.
                If Label18.Text = "0" Then Label18.Text = ""

            End If

        Else
            Label18.Text = ""

        End If

    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim.Length > 0 Then

            If Me.sentFuncion.Validar_Tabla("CODTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Tipo de Cliente no definido...")
                Label8.Text = ""
            Else
                Label8.Text = Me.sentFuncion.Descripcion_Tabla("DESTIPOCLIENTE", "TIPOCLIENTE", "NUMTIPOCLIENTE", TextBox2.Text, Principal.EmpCodigo)
                If Label8.Text = "0" Then Label8.Text = ""

            End If

        Else
            Label8.Text = ""

        End If

    End Sub
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated

        If TextBox3.Text.Trim.Length > 0 Then


            ' Customers are checked with Validar_Tabla_cod_string against NUMCLIENTE, while
            ' ArmarCondicion later compares NUMCLIENTE as a number.
            If Me.sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox3.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Cliente no definido...")
                Label7.Text = ""
            Else
                ' The description joins the trimmed APELLIDO and NOMBRE with a space, the same
                ' expression that the '*' lookup displays.
                Label7.Text = Me.sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox3.Text, Principal.EmpCodigo)

            End If


        Else
            Label7.Text = ""

        End If

    End Sub
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim.Length > 0 Then


            If Me.sentFuncion.Validar_Tabla_cod_string("NUMCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Cliente no definido")
                Label17.Text = ""
            Else
                Label17.Text = Me.sentFuncion.Descripcion_Tabla("(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "NUMCLIENTE", TextBox4.Text, Principal.EmpCodigo)

            End If

        Else
            Label17.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Shows whatever message the date control reports. Fecha1 may stay empty, which leaves the
    ''' lower date open in ArmarCondicion.
    ''' </summary>
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)

    End Sub
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Mensaje(Fecha2.Mensaje)
        ' An empty end date is replaced with today, so ArmarCondicion usually gets an upper date
        ' bound.
        If Fecha2.FechaCadena = "" Then Fecha2.Text = Today.ToShortDateString


    End Sub
    Private Sub TextBox12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Validated

        If TextBox12.Text.Trim.Length > 0 Then


            ' Voucher types are checked against NUMTIPOCOMPRO, the same column ArmarCondicion
            ' filters on.
            If Me.sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Tipo de Comprobante no definido...")
                Label21.Text = ""
            Else
                Label21.Text = Me.sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox12.Text, Principal.EmpCodigo)

            End If

        Else
            Label21.Text = ""

        End If


    End Sub
    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated


        If TextBox13.Text.Trim.Length > 0 Then


            If Me.sentFuncion.Validar_Tabla_cod_string("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, Principal.EmpCodigo) = 0 Then
                Mensaje("Tipo de Comprobante no definido...")
                Label23.Text = ""
            Else
                Label23.Text = Me.sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text, Principal.EmpCodigo)

            End If

        Else
            Label23.Text = ""

        End If

    End Sub
#End Region
#Region "Metodos_y_Funciones"

    ''' <summary>
    ''' Builds today's date as dd/MM/yyyy from separate day, month and year parts, joined with a
    ''' literal slash whatever the culture. Day 5 of month 3 gives "05/03/" followed by the
    ''' four-digit year.
    ''' </summary>
    Private Function funFecha() As String

        funFecha = Format(Now, "dd")
        funFecha = funFecha & "/" & Format(Now, "MM")
        funFecha = funFecha & "/" & Format(Now, "yyyy")

    End Function
    ''' <summary>
    ''' Selects all the text and focuses the box, so the user can retype a rejected bound at once.
    ''' </summary>
    Private Sub SeleccionaTexto(ByRef textbox As System.Windows.Forms.TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()

    End Sub
    ''' <summary>
    ''' Checks each from/to pair only when both sides are filled. The first failure shows a popup,
    ''' moves focus to the field to correct and returns False. No return type is declared, so the
    ''' result is an Object holding a Boolean.
    ''' </summary>
    Public Function Validaciones()

        If TextBox3.Text.Trim.Length() <> 0 And TextBox4.Text.Trim.Length() <> 0 Then

            ' This is a numeric comparison, read the same way ArmarCondicion reads the customer
            ' numbers for its filter.
            If (Val(TextBox3.Text.Trim()) > Val(TextBox4.Text.Trim())) Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox4)
                Return (False)
            End If

        End If

        ' Customer types are compared as text, so a from of "9" with a to of "10" is rejected
        ' because "9" sorts after "10".
        If TextBox1.Text.Trim.Length() <> 0 And TextBox2.Text.Trim.Length() <> 0 Then
            If (TextBox1.Text.Trim() > TextBox2.Text.Trim()) Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox2)
                Return (False)
            End If
        End If

        ' The dates are compared only when both pass IsDate in the current culture; an empty or
        ' unreadable side skips the check.
        If IsDate(Fecha1.FechaCadena) And IsDate(Fecha2.FechaCadena) Then
            If (CDate(Fecha2.FechaCadena) < CDate(Fecha1.FechaCadena)) Then
                Mensaje("La fecha desde debe ser Menor")
                Me.Fecha1.Focus()
                Return (False)
            End If
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then

            ' Voucher types are compared as text as well, like the customer types.
            If (TextBox12.Text.Trim > TextBox13.Text.Trim) Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                SeleccionaTexto(TextBox13)
                Return (False)
            End If

        End If

        Return True

    End Function
    ''' <summary>
    ''' Builds condiciones as clauses that each start with AND, so no filled field gives an empty
    ''' string. For each pair, two bounds give a closed range, one bound an open-ended range, and
    ''' none adds nothing. For example, TextBox3 "15" with TextBox4 empty adds " AND CL.NUMCLIENTE
    ''' &gt;= 15 ".
    ''' </summary>
    Sub ArmarCondicion()

        condiciones = ""
        orden = ""

        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            ' Dates go in as the control's FechaCadena text inside a CAST to DATETIME; SqlTexto
            ' doubles any quote so the text cannot end the literal early.
            condiciones = condiciones & " AND CO.FECHACOBRO >= CAST('" & SqlTexto(Fecha1.FechaCadena) & "' AS DATETIME) AND CO.FECHACOBRO  <= CAST('" & SqlTexto(Fecha2.FechaCadena) & "' AS DATETIME) "
        End If

        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena = "" Then
            condiciones = condiciones & " AND CO.FECHACOBRO  >= CAST('" & SqlTexto(Fecha1.FechaCadena) & "' AS DATETIME) "
        End If

        If Fecha1.FechaCadena = "" And Fecha2.FechaCadena <> "" Then
            condiciones = condiciones & "AND CO.FECHACOBRO  <= CAST('" & SqlTexto(Fecha2.FechaCadena) & "' AS DATETIME) "
        End If

        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            ' Customer numbers pass through SqlNumero and are written without quotes: "0012"
            ' becomes 12.
            condiciones = condiciones & " AND CL.NUMCLIENTE >= " & SqlNumero(TextBox3.Text.Trim) & " AND CL.NUMCLIENTE <=" & SqlNumero(TextBox4.Text.Trim) & " "
        End If

        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND CL.NUMCLIENTE >= " & SqlNumero(TextBox3.Text.Trim) & " "
        End If

        If TextBox3.Text.Trim.Length = 0 And TextBox4.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND CL.NUMCLIENTE <= " & SqlNumero(TextBox4.Text.Trim) & " "
        End If


        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            ' Customer-type and voucher-type numbers are written as quoted text, with quotes
            ' inside them doubled.
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE >= '" & SqlTexto(TextBox1.Text.Trim) & "' AND TCL.NUMTIPOCLIENTE <= '" & SqlTexto(TextBox2.Text.Trim) & "'"
        End If

        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE >= '" & SqlTexto(TextBox1.Text.Trim) & "'"
        End If

        If TextBox1.Text.Trim.Length = 0 And TextBox2.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TCL.NUMTIPOCLIENTE <= '" & SqlTexto(TextBox2.Text.Trim) & "'"
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO >= '" & SqlTexto(TextBox12.Text.Trim) & "' AND TC.NUMTIPOCOMPRO  <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length <> 0 And TextBox13.Text.Trim.Length = 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO  >= '" & SqlTexto(TextBox12.Text.Trim) & "' "
        End If

        If TextBox12.Text.Trim.Length = 0 And TextBox13.Text.Trim.Length <> 0 Then
            condiciones = condiciones & " AND TC.NUMTIPOCOMPRO  <= '" & SqlTexto(TextBox13.Text.Trim) & "' "
        End If

        ' The indices follow the order in which CargarCombo adds the items. A SelectedIndex of -1
        ' leaves orden empty.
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

        End Select

        ' Desc applies to whichever sort column was chosen: index 4 with CheckBox1 checked gives
        ' "FECHAORDEN DESC ".
        If CheckBox1.Checked = True Then
            orden = orden & " DESC "
        End If

    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a T-SQL string literal: it's becomes
    ''' it''s.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    ''' <summary>
    ''' Val reads the leading number, stops at the first character it cannot use and gives 0 when
    ''' there are no leading digits; the invariant culture keeps a dot as decimal separator. "12abc"
    ''' gives "12", "3.5" gives "3.5" and "abc" gives "0".
    ''' </summary>
    Private Function SqlNumero(ByVal valor As String) As String
        Return Val(valor).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' The validator's result is stored in Tag, and MonedaCotizacion and DecimalMoneda then use Tag
    ''' as the CODMONEDA key. A result of 0 means the typed number is unknown, so the default
    ''' currency comes back; an empty box also restores the default.
    ''' </summary>
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim.Length > 0 Then
            TextBox5.Tag = Me.sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, Principal.EmpCodigo)
            If TextBox5.Tag = 0 Then
                Mensaje("Codigo de Moneda no existe...")
                MonedaPredeterminada()
            Else
                Label9.Text = Me.sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "NUMMONEDA", TextBox5.Text, Principal.EmpCodigo)
                MonedaCotizacion()
            End If
        Else
            MonedaPredeterminada()
        End If
    End Sub

    ''' <summary>
    ''' Loads the currency with the top PRIORIDAD, binds its number, description and code to
    ''' TextBox5 and Label9, then loads its rate. Any exception is ignored, and the Finally shows a
    ''' warning when TextBox5 is still empty.
    ''' </summary>
    Private Sub MonedaPredeterminada()
        Try

            Dim Ds As New DataSet
            Ds = Me.sentFuncion.Predeterminado("CODMONEDA", "NUMMONEDA", "DESMONEDA", "MONEDA", Principal.EmpCodigo, "PRIORIDAD")

            ' Existing bindings are cleared first because binding the same control property a
            ' second time throws, and limpiar and TextBox5_Validated call this method again and
            ' again.
            Me.TextBox5.DataBindings.Clear()
            Me.Label9.DataBindings.Clear()

            Me.Label9.DataBindings.Add(New System.Windows.Forms.Binding("Text", Ds, "Table.DESMONEDA"))
            Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Ds, "Table.NUMMONEDA"))
            ' Tag is bound to CODMONEDA, which MonedaCotizacion reads as the currency key right
            ' after.
            Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Ds, "Table.CODMONEDA"))

            MonedaCotizacion()

        Catch


        Finally
            If Me.TextBox5.Text = "" Then
                Mensaje("No existe una moneda predeterminada, por favor ingrese una")

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Sets the decimals first, then fetches the selling rate for the currency in TextBox5.Tag on
    ''' Fecha2's date. Errors appear in a message box, and the Finally shows a warning when no rate
    ''' was found for that date.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            DecimalMoneda()
            Dim Ds As New DataSet
            Ds = Me.sentFuncion.Moneda_Cotizacion(Principal.EmpCodigo, TextBox5.Tag, Fecha2.FechaCadena)
            Me.TxtMoneda1.DataBindings.Clear()
            ' Adding the binding fills Text with the rate; clearing it right after leaves that
            ' value in the control, no longer tied to Ds.
            Me.TxtMoneda1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Ds, "Table.Cotizacion1Venta"))
            Me.TxtMoneda1.DataBindings.Clear()

            Me.TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            If TxtMoneda1.Text.Length = 0 Then Mensaje("No existe una cotización cargada para la fecha " & Fecha2.FechaCadena & " , por favor ingrese una")
        End Try
    End Sub

    ''' <summary>
    ''' The rate field's decimals follow the company setting, while canDecimales follows the
    ''' currency's DECIMALES column; both take Principal.CANDECIMALESIMPORTE when decimals are
    ''' allowed.
    ''' </summary>
    Private Sub DecimalMoneda()

        If Me.sentFuncion.DecimalPrincipal(Principal.EmpCodigo) = False Then
            Me.TxtMoneda1.TxtMonedaDecimales = 0
        Else
            Me.TxtMoneda1.TxtMonedaDecimales = Principal.CANDECIMALESIMPORTE

        End If

        If Me.sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", TextBox5.Tag, Principal.EmpCodigo) = "0" Then
            canDecimales = 0
        Else
            canDecimales = Principal.CANDECIMALESIMPORTE
        End If

    End Sub
#End Region
    ''' <summary>
    ''' The item order must match the Case indices in ArmarCondicion: 0 sorts by customer number, 1
    ''' by customer, 2 by voucher type, 3 by voucher number and 4 by date.
    ''' </summary>
    Private Sub CargarCombo()
        ComboBox1.Items.Add("Codigo de Cliente")
        ComboBox1.Items.Add("Cliente")
        ComboBox1.Items.Add("Tipo Comprobante")
        ComboBox1.Items.Add("Numero de Comprobante")
        ComboBox1.Items.Add("Fecha de Comprobante")
        ComboBox1.SelectedIndex = 0
    End Sub
End Class
