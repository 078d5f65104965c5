Imports SentTurno
Imports SentUsuarios
Imports System.IO
Imports System.Xml

''' <summary>
''' Presents a cashier sign-in dialog that checks a cashier number and password against the
''' database, selects a shift and an open cash-register opening, and reports the outcome through its
''' Tag when it closes. On load it clears the inputs, applies gradient colours read from ElriVo.xml
''' and preselects a shift from the clock. On closing it writes the colours back to the same file.
''' Validated and KeyPress handlers fill fields not declared in this class (CodCobrador, NumCaja,
''' CodTurno, numapertura and others) as the user moves through TextBox1, TextBox2, FlatComboBox1
''' and TextBox3, and btnAceptar_Click reads those values. Acceso becomes True only when every check
''' in btnAceptar_Click passes.
''' </summary>
Public Class AccesoCajero
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region
    ''' <summary>
    ''' Supplies the shift table that CargarTurnos binds to the combo box.
    ''' </summary>
    Dim objTurno As New Turno

    ''' <summary>
    ''' Attempt counter for btnAceptar_Click; it starts at 1 so that the third failed pass closes
    ''' the form.
    ''' </summary>
    Private veces As Integer = 1
    ''' <summary>
    ''' Copied into Tag when the form closes; only btnAceptar_Click sets it True.
    ''' </summary>
    Dim Acceso As Boolean
    Dim Password As String
    ''' <summary>
    ''' Colour names kept by ColorChanged and written to ElriVo.xml by _Closing; they remain Nothing
    ''' if ColorChanged never ran.
    ''' </summary>
    Dim color1 As String
    Dim color2 As String
    ''' <summary>
    ''' Repaints with the new gradient and records each colour's name, for example "Red", so
    ''' Configuraciones can rebuild it with Color.FromName the next time.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Refresh()
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the whole client area as a diagonal gradient from TopLeftColor to BottomRightColor
    ''' instead of a flat BackColor. Painting errors are swallowed, and the brush is disposed in
    ''' Finally whether or not the fill succeeded.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim brush As Brush
        Try
            brush = New Drawing2D.LinearGradientBrush(ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        Catch
        Finally
            If Not brush Is Nothing Then
                brush.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the folder of the running assembly and applies the add entries under
    ''' configuration/Usuario whose key is the form's Name plus Color1 or Color2. For a form named
    ''' AccesoCajero the keys are AccesoCajeroColor1 and AccesoCajeroColor2.
    ''' </summary>
    Private Sub Configuraciones()
        Dim DocXML As XmlDocument
        Dim Archivo_XML As FileInfo
        Dim Ruta_config As String = Reflection.Assembly.GetExecutingAssembly.Location
        Dim NodoXML As XmlNode

        Ruta_config = Path.GetDirectoryName(Ruta_config)
        Archivo_XML = New System.IO.FileInfo(Ruta_config + "\ElriVo.xml")
        DocXML = New XmlDocument
        ' With no resolver, loading fetches no external DTDs or entities that the file references.
        DocXML.XmlResolver = Nothing
        DocXML.Load(Archivo_XML.FullName)

        ' If the configuration or Usuario element is absent, the indexer returns Nothing and this
        ' line throws.
        For Each NodoXML In DocXML("configuration")("Usuario").ChildNodes
            If NodoXML.Name = "add" Then
                'Asigno un color al formulario
                If NodoXML.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    ' Assigning here changes TopLeftColor, so the stored value decides the
                    ' gradient's first colour.
                    TopLeftColor.Color = Color.FromName(NodoXML.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If NodoXML.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = Color.FromName(NodoXML.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reloads ElriVo.xml, overwrites the values of the same two keys with color1 and color2, and
    ''' saves the whole file. A key that is missing from the file is not added.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim DocXML As XmlDocument
        Dim Archivo_XML As FileInfo
        Dim Ruta_config As String = Reflection.Assembly.GetExecutingAssembly.Location
        Dim NodoXML As XmlNode

        Ruta_config = Path.GetDirectoryName(Ruta_config)
        Archivo_XML = New System.IO.FileInfo(Ruta_config + "\ElriVo.xml")
        DocXML = New XmlDocument
        DocXML.XmlResolver = Nothing
        DocXML.Load(Archivo_XML.FullName)

        For Each NodoXML In DocXML("configuration")("Usuario").ChildNodes
            If NodoXML.Name = "add" Then
                'Guardo los colores que se poseen en el XML
                If NodoXML.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    NodoXML.Attributes.GetNamedItem("value").Value = color1
                End If
                If NodoXML.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    NodoXML.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        DocXML.Save(Archivo_XML.FullName)
    End Sub


    ''' <summary>
    ''' Closes on Esc (character code 27) without setting Acceso, so Acceso keeps whatever value it
    ''' already held. It has no Handles clause and runs only where it is attached as a handler.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Copies Acceso into Tag after the form has closed, so the outcome stays readable on the form
    ''' object once the dialog ends.
    ''' </summary>
    Private Sub AccesoCajero_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Tag = Acceso
    End Sub

    ''' <summary>
    ''' Refresh makes OnPaintBackground redraw the gradient.
    ''' </summary>
    Private Sub AccesoCajero_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        Refresh()
    End Sub


    ''' <summary>
    ''' Redraws the gradient so it spans the new client size.
    ''' </summary>
    Private Sub AccesoCajero_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Refresh()
    End Sub
    ''' <summary>
    ''' Empties the three inputs and both cashier labels, then focuses the cashier number, which is
    ''' the start of the Enter chain.
    ''' </summary>
    Sub limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        Label1.Text = ""
        Label5.Text = ""
        TextBox3.Text = ""
        TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' limpiar runs first so the labels are blank before any lookup. The colours are applied before
    ''' the final Refresh so that the first full paint uses them.
    ''' </summary>
    Private Sub AccesoCajero_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        limpiar()
        Configuraciones()
        AsignarEventos(Me)
        CargarTurnos()
        Me.Refresh()


    End Sub
    ''' <summary>
    ''' Binds the shift list and preselects a shift by clock time: after 18:00 or before 06:00 it
    ''' picks value 2, otherwise value 1. It then copies the shift code, number and description into
    ''' shared fields. Example: at 02:30 it selects value 2 and sets the date back one day; at
    ''' exactly 18:00 neither comparison holds, so it selects value 1.
    ''' </summary>
    Private Sub CargarTurnos()
        FlatComboBox1.Items.Clear()
        FlatComboBox1.DataSource = objTurno.CargarTurno(EmpCodigo).Copy
        FlatComboBox1.DisplayMember = "TURNO"
        FlatComboBox1.ValueMember = "CODTURNO"

        Fecha1.Text = Now.ToShortDateString
        ' Both sides are parsed from time-only strings, so only the clock time of day is compared.
        If (CDate(Now.ToLongTimeString)) > CDate("18:00:00") Or CDate(Now.ToLongTimeString) < CDate("06:00:00") Then
            FlatComboBox1.SelectedValue = 2
            CodTurno = FlatComboBox1.SelectedValue
            NumTurno = funcion.Descripcion_Tabla("NUMTURNO", "TURNO", "CODTURNO", CStr(CodTurno), EmpCodigo)
            DesTurno = FlatComboBox1.Text
            If CDate(Now.ToLongTimeString) < CDate("06:00:00") Then
                Fecha1.Text = Fecha1.FechaDate.AddDays(-1)
            End If
        Else
            FlatComboBox1.SelectedValue = 1
            CodTurno = FlatComboBox1.SelectedValue
            NumTurno = funcion.Descripcion_Tabla("NUMTURNO", "TURNO", "CODTURNO", CStr(CodTurno), EmpCodigo)
            DesTurno = FlatComboBox1.Text
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Acceso = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs its checks in this order: a shift is chosen, the user confirms it, the shift matches
    ''' the one stored for the opening in TextBox3, the opening exists and has no closing, and the
    ''' password matches the one stored for the user code in TextBox1.Tag. A failure before the
    ''' password check returns without counting an attempt.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If FlatComboBox1.Text = "" Then
            MsgBox("Seleccione turno", MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox("¿Está seguro de acceder con el Turno -- " & FlatComboBox1.Text & "-- ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Acceso") = MsgBoxResult.No Then
            FlatComboBox1.Focus()
            Exit Sub
        End If
        ' Compares the combo's code with the CODTURNO recorded for the opening number typed in
        ' TextBox3.
        If FlatComboBox1.SelectedValue <> funcion.ExecuteScalar("SELECT CODTURNO FROM CAJAAPERTURA WHERE NUMAPERTURA = " & Val(TextBox3.Text) & "") Then
            MsgBox("ESTE TURNO NO CORRESPONDE A LA APERTURA CARGADA")
            FlatComboBox1.Focus()
            Exit Sub
        End If
        If TextBox3.Text = "" Then
            MsgBox("Seleccione apertura de caja", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' A result of 0 from Validar_Tabla is treated as "not found".
        If funcion.Validar_Tabla("NUMAPERTURA", "CAJAAPERTURA", "NUMAPERTURA", TextBox3.Text.Trim, EmpCodigo) = 0 Then
            MsgBox("Apertura no corresponde!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If funcion.Validar_Tabla("NUMAPERTURA", "CAJACIERRE", "NUMAPERTURA", TextBox3.Text.Trim, EmpCodigo) > 0 Then
                MsgBox("Apertura ya tiene un cierre de caja!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' On a match, the user's code, name, account level and password become the session values.
        If TextBox2.Text = funcion.Descripcion_Tabla("PASSUSUARIO", "USUARIO", "CODUSUARIO", CStr(TextBox1.Tag), EmpCodigo) Then
            UsuCodigo = TextBox1.Tag
            UsuDescripcion = funcion.Descripcion_Tabla("DESUSUARIO", "USUARIO", "CODUSUARIO", CStr(TextBox1.Tag), EmpCodigo)
            UsuNivel = funcion.Descripcion_Tabla("NIVELCUENTA", "USUARIO", "CODUSUARIO", CStr(TextBox1.Tag), EmpCodigo)
            UsuPassword = TextBox2.Text
            ' When no register came with the cashier (NumCaja is 0 after TextBox1_Validated), only
            ' a level 1 user is asked for a register number. Any other user gets the "does not
            ' exist" message, and the attempt counts as failed.
            If NumCaja = 0 Then
                If UsuNivel = 1 Then
                    Dim ss As String = InputBox("Ingrese el Numero de Caja con el que desea ingresar...", "Caja", "")
                    NumCaja = funcion.Validar_Tabla("NUMCAJA", "CAJA", "NUMEROCAJA", ss, EmpCodigo)
                    NumeroCaja = funcion.Descripcion_Tabla("NUMEROCAJA", "CAJA", "NUMEROCAJA", ss, EmpCodigo)
                End If
                If NumCaja = 0 Then
                    MsgBox("Numero de Caja no existe", MsgBoxStyle.Information, "Caja")
                Else
                    Acceso = True
                    Me.Close()
                    Exit Sub
                End If
            Else
                Acceso = True
                Me.Close()
                Exit Sub
            End If
        Else
            MsgBox("Password incorrecto!      ", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly + MsgBoxStyle.MsgBoxSetForeground)
        End If
        ' After a failure, focus returns to the password if a user was found and to the cashier
        ' number otherwise, with the text selected for retyping.
        If Me.TextBox1.Tag <> 0 Then
            TextBox2.SelectionStart = 0
            TextBox2.SelectionLength = Len(TextBox2.Text)
            TextBox2.Focus()
        Else
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = Len(TextBox1.Text)
            TextBox1.Focus()
        End If
        ' veces goes 1→2 on the first failure and 2→3 on the second. The third failure finds 3 and
        ' closes the form with Acceso False.
        If veces = 3 Then
            Acceso = False
            Me.Close()
        End If
        veces = veces + 1

    End Sub

    ''' <summary>
    ''' Characters absent from StringCadena are turned into code 0 and swallowed. Enter (13) moves
    ''' to the password box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same character filter as the cashier box; Enter moves to the shift list.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            FlatComboBox1.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Same character filter; Enter moves to the opening number.
    ''' </summary>
    Private Sub FlatComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FlatComboBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            TextBox3.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Up and Down cycle focus through cashier number, password, shift and opening number, wrapping
    ''' at both ends.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Up Then
            FlatComboBox1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Up Then
            TextBox1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            FlatComboBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every key is marked handled here, and Up and Down move focus to the neighbouring inputs.
    ''' </summary>
    Private Sub FlatComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FlatComboBox1.KeyDown
        e.Handled = True
        If e.KeyCode = Keys.Up Then
            TextBox2.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resolves the typed cashier number. On success, TextBox1.Tag holds the linked user code used
    ''' for the password lookup, and NumCaja is the register assigned to that cashier in the current
    ''' branch. A blank or unknown number sets Tag to 0.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Trim = "" Then
            TextBox1.Tag = 0
            Label1.Text = ""
            Label5.Text = ""

            Exit Sub
        End If
        If funcion.Validar_Tabla_cod_string("NUMCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox1.Text.Trim, EmpCodigo) = True Then
            TextBox1.Tag = funcion.Validar_Tabla("USUARIO", "COBRADOR", "NUMCOBRADOR", TextBox1.Text.Trim, EmpCodigo)
            Label1.Text = funcion.Descripcion_Tabla("DESCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox1.Text.Trim, EmpCodigo)
            CodCobrador = funcion.Validar_Tabla("CODCOBRADOR", "COBRADOR", "NUMCOBRADOR", TextBox1.Text.Trim, EmpCodigo)
            NumCobrador = TextBox1.Text.Trim
            DesCobrador = Label1.Text.Trim
            ' The extra condition is appended to the company code, so the register is also
            ' filtered by SucCodigo.
            NumCaja = funcion.Validar_Tabla("NUMCAJA", "CAJA", "CODCOBRADOR", CodCobrador, EmpCodigo & " AND CODSUCURSAL = " & SucCodigo & " ")
            NumeroCaja = funcion.Descripcion_Tabla("NUMEROCAJA", "CAJA", "NUMCAJA", NumCaja, EmpCodigo)
            If NumCaja = 0 Then
                Label5.Text = "- Numero de caja no Asignada -"
            Else
                Label5.Text = "Caja Nº " & NumeroCaja
            End If
        Else
            TextBox1.Tag = 0
            Label1.Text = Label2.Text & " no Existe"
            Label5.Text = ""
        End If


    End Sub


    ''' <summary>
    ''' Selects the existing text on entry so that typing replaces it.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        SeleccionaTexto(TextBox1)
    End Sub

    ''' <summary>
    ''' Keeps the shared shift fields in step with each selection change. Any exception is ignored,
    ''' and the previous values are left in place.
    ''' </summary>
    Private Sub FlatComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlatComboBox1.SelectedValueChanged
        Try
            CodTurno = FlatComboBox1.SelectedValue
            NumTurno = funcion.Descripcion_Tabla("NUMTURNO", "TURNO", "CODTURNO", CStr(CodTurno), EmpCodigo)
            DesTurno = FlatComboBox1.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        SeleccionaTexto(TextBox2)
    End Sub
    Private Sub SeleccionaTexto(ByRef textbox As TextBox)
        textbox.SelectionStart = 0
        textbox.SelectionLength = Len(textbox.Text)
        textbox.Focus()
    End Sub

    Private Sub AccesoCajero_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True And e.KeyCode = Keys.E Then
            Me.Tag = True
        End If
    End Sub

    Private Sub FlatComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatComboBox1.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Asks VerificarApertura for the opening of register NumCaja on the date in Fecha1 and shift
    ''' CodTurno, passing "=" as an operator argument, and stores the result in numapertura.
    ''' </summary>
    Private Sub CONTROLARAPERTURA()

        numapertura = funcion.VerificarApertura(NumCaja, _
         EmpCodigo, _
         Fecha1.Text, "=", CodTurno)

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub

    ''' <summary>
    ''' Accepts the opening number only if it exists and, except for level 1 users in the Compra
    ''' module, only if it has no closing. When the number is rejected, numapertura keeps its
    ''' previous value.
    ''' </summary>
    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        If funcion.Validar_Tabla("NUMAPERTURA", "CAJAAPERTURA", "NUMAPERTURA", TextBox3.Text.Trim, EmpCodigo) = 0 Then
            MsgBox("Apertura no corresponde!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If UsuNivel = 1 And ModuloCodigo = "Compra" Then

            Else
                ' Verificar si la apertura ya fue cerrada antes
                If funcion.Validar_Tabla("NUMAPERTURA", "CAJACIERRE", "NUMAPERTURA", TextBox3.Text.Trim, EmpCodigo) > 0 Then
                    MsgBox("Apertura ya tiene un cierre de caja!", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If

        numapertura = CLng(TextBox3.Text.Trim)
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Up Then
            FlatComboBox1.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            TextBox1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Applies the shared character filter. '*' (42), if StringCadena lets it through, opens a
    ''' search for openings of the current register and shift that have no closing. A chosen row
    ''' fills TextBox3, and the asterisk itself is swallowed.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            btnAceptar.Focus()
        End If
        If KeyAscii = 42 Then

            MdBuscador.Buscar_Tabla("CAJAAPERTURA CA INNER JOIN CAJA C ON CA.NUMCAJA = C.NUMCAJA INNER JOIN COBRADOR J ON C.CODCOBRADOR = J.CODCOBRADOR ", "RTRIM(J.NUMCOBRADOR)+ ' ' +RTRIM(J.DESCOBRADOR)", "CA.NUMAPERTURA", "CA.NUMAPERTURA", "Buscar Apertura", "CA.NUMCAJA = " & NumCaja & " AND CA.CODTURNO = " & CodTurno & " AND CA.NUMAPERTURA NOT IN (SELECT isnull(NUMAPERTURA,0) FROM CAJACIERRE) AND   C.CODEMPRESA =", "", "", "CA.FECAPERTURA", "FECHA APERTURA", "C.NUMEROCAJA", "NRO.CAJA", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox3.Tag = MdBuscador.Campo_clave_tablas
                TextBox3.Text = MdBuscador.Campo_numero_tablas
            End If
            KeyAscii = 0
        End If
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Leaving the shift list looks up the matching opening and proposes it in TextBox3, or warns
    ''' when none exists.
    ''' </summary>
    Private Sub FlatComboBox1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatComboBox1.Validated

        CONTROLARAPERTURA()
        If numapertura = 0 Then
            Mensaje("No existe apertura para esta caja, favor verificar")

        Else
            TextBox3.Text = numapertura
        End If

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking the opening box fills it from the same lookup; when no opening is found it shows 0.
    ''' </summary>
    Private Sub TextBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        CONTROLARAPERTURA()
        TextBox3.Text = numapertura

    End Sub

    Private Sub btnAceptar_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Validated

    End Sub
End Class
