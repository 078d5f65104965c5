' A Windows form that takes a client-number range and a return-date range, turns them into a SQL
' filter fragment and then calls infRangoMonedaCotizacion. It also paints a diagonal gradient
' background and keeps its window state and gradient colors in ElriVo.xml. Load runs Limpiar,
' Texto and then Configuraciones, which applies the saved settings; _Closing writes them back.
' Mostrar runs Validaciones, then ArmarCondicion, which fills the shared condicion field, before
' the report call. The Color1 and Color2 fields are set when a color changes and are read when the
' form closes.
Imports System
Imports BD.Datos
Imports Funcion
Imports sentMonedas
Imports System.Xml
Imports System.IO
Imports System.ComponentModel
Imports System.Reflection
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading.Thread
Imports CrystalDecisions.CrystalReports.Engine
Public Class RangoUsoNCE
    '--------------------------------------------------------------
    Dim Moneda As New Monedas
    Dim ds1, ds2 As DataSet
    Dim newRow1 As DataRow
    ''' <summary>
    ''' Holds the row count plus one in CargarMoneda, so that i - 1 is the index of the row just
    ''' added.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' A SQL fragment in which every clause starts with "AND ", so it can be added after an
    ''' existing WHERE clause; ArmarCondicion rebuilds it from scratch on each run.
    ''' </summary>
    Dim condicion As String
    Dim Color1, Color2 As String
    ''' <summary>
    ''' Refresh repaints the gradient with the new colors. The color names are stored so that
    ''' _Closing can save them and Configuraciones can read them back with Color.FromName.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BottomRightColor.ColorChanged, TopLeftColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' The base method is not called, so the gradient is the only background. LinearGradientBrush
    ''' throws on a zero-width or zero-height rectangle, such as a minimized client area; the empty
    ''' Catch ignores that and skips painting.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim br As Brush
        Try
            br = New Drawing2D.LinearGradientBrush(ClientRectangle, TopLeftColor.Color, _
               BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(br, ClientRectangle)
        Catch
        Finally
            ' br is still Nothing if the brush constructor threw, so it is only disposed when it
            ' was created.
            If br IsNot Nothing Then
                br.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The gradient is stretched over ClientRectangle, so each size change needs a full repaint.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub
    Private Sub Configuraciones()
        Dim ensamblado = Reflection.Assembly.GetExecutingAssembly()
        Dim direc = ensamblado.Location
        Dim direc3 As String
        direc3 = Path.GetDirectoryName(direc)
        ' Settings live in ElriVo.xml beside the running assembly; Load throws if the file is
        ' missing.
        Dim fic As New FileInfo(direc3 & "\" & "ElriVo.xml")
        Dim doc As New XmlDocument
        ' With no resolver set, external DTDs or entities named in the settings file are not
        ' fetched.
        doc.XmlResolver = Nothing
        doc.Load(fic.FullName)
        ' Only "add" nodes under configuration/Usuario are read. For a form named RangoUsoNCE, the
        ' keys matched are "RangoUsoNCE" (value "1" means maximized, anything else means normal),
        ' "RangoUsoNCEColor1" and "RangoUsoNCEColor2".
        For Each nodo As XmlNode In doc.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If nodo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    TopLeftColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    BottomRightColor.Color = Color.FromName(nodo.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors Configuraciones. It only overwrites the value attributes of keys that already exist
    ''' and never adds missing ones, then saves the whole document to the same path.
    ''' </summary>
    Private Sub _Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim ensamblado = Reflection.Assembly.GetExecutingAssembly()
        Dim direc = ensamblado.Location
        Dim direc3 As String
        direc3 = Path.GetDirectoryName(direc)
        Dim fic As New FileInfo(direc3 & "\" & "ElriVo.xml")
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        doc.Load(fic.FullName)
        For Each nodo As XmlNode In doc.Item("configuration").Item("Usuario")
            If nodo.Name = "add" Then
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        nodo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        nodo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color1" Then
                    ' Color1 and Color2 are only assigned in ColorChanged.
                    nodo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If nodo.Attributes.GetNamedItem("key").Value = Me.Name.ToString & "Color2" Then
                    nodo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        doc.Save(fic.FullName)
    End Sub
    ''' <summary>
    ''' Escape (27) closes the form. Texto attaches this handler with AddHandler rather than a
    ''' Handles clause.
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then Me.Close()
    End Sub
    ''' <summary>
    ''' Adds a blank row with CODMONEDA "0" to the currency table. For example, 3 rows gives i = 4,
    ''' so Rows(3) is the new row.
    ''' </summary>
    Sub CargarMoneda()

        ds1 = Moneda.ComBoMonedas(EmpCodigo)
        i = ds1.Tables("Table").Rows.Count + 1
        newRow1 = ds1.Tables("Table").NewRow
        ds1.Tables("Table").Rows.Add(newRow1)
        ds1.Tables("Table").Rows(i - 1)("NUMMONEDA") = ""
        ds1.Tables("Table").Rows(i - 1)("DESMONEDA") = ""
        ds1.Tables("Table").Rows(i - 1)("CODMONEDA") = "0"


    End Sub
    ''' <summary>
    ''' Both dates are reset to today's short date, so by default a one-day date filter is active.
    ''' </summary>
    Private Sub Limpiar()
        condicion = ""
        Label2.Text = "" : Label4.Text = ""
        TextBox1.Text = "" : TextBox2.Text = ""
        Fecha1.ResetText()
        Fecha2.ResetText()
        Fecha1.Text = Now.ToShortDateString
        Fecha2.Text = Now.ToShortDateString
    End Sub
    Private Sub Texto()
        ds1 = New DataSet("MONEDA")
        ds2 = New DataSet("MONEDA")
        Label1.Text = "Desde Cliente"
        Label3.Text = "Hasta Cliente"
        Label5.Text = "Desde Fecha"
        Label6.Text = "Hasta Fecha"
        cmdMostrar.Text = "&Mostrar"
        cmdLimpiar.Text = "&Limpiar"

        Tool1.SetToolTip(cmdMostrar, "Muestra el informe")
        Tool1.SetToolTip(cmdLimpiar, "Limpia los criterios del informe")

        AddHandler KeyPress, AddressOf Salir
    End Sub
    ''' <summary>
    ''' Configuraciones runs last, so the saved window state and colors are applied after the
    ''' controls are reset and labeled.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MetroRadioButton2.Checked = True
        Call AsignarEventos(Me)
        Limpiar()
        Texto()
        Configuraciones()
    End Sub



    ''' <summary>
    ''' condicion is rebuilt only after the dates pass Validaciones, so a reversed range never
    ''' reaches the report call.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() Then

            ArmarCondicion()
            infRangoMonedaCotizacion()
        End If
    End Sub
    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub
    ''' <summary>
    ''' Enter (13) moves to the second date, and '*' (42) shows the date control's message.
    ''' </summary>
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then Fecha2.Focus()
        If KeyAscii = 42 Then Principal.Mensaje(Fecha1.Mensaje)

    End Sub
    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then cmdMostrar.Focus()
        If KeyAscii = 42 Then Principal.Mensaje(Fecha2.Mensaje)
    End Sub
    ''' <summary>
    ''' Up and Down both jump to the other date field. Handled stops the control's own arrow-key
    ''' handling.
    ''' </summary>
    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha2.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha2.Focus()
                e.Handled = True
        End Select

    End Sub
    Private Sub Fecha2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Fecha1.Focus()
                e.Handled = True
            Case Keys.Down
                Fecha1.Focus()
                e.Handled = True
        End Select
    End Sub
    Private Sub Fecha1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha1.Validated
        Principal.Mensaje(Fecha1.Mensaje)
    End Sub
    Private Sub Fecha2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fecha2.Validated
        Principal.Mensaje(Fecha2.Mensaje)
    End Sub
    ''' <summary>
    ''' The order is checked only when both dates are filled. Equal dates pass, and an empty bound
    ''' skips the check.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            If Fecha2.FechaDate < Fecha1.FechaDate Then
                Principal.Mensaje("La fecha desde debe ser Menor")
                Fecha2.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub MaskedTextBox2_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)

    End Sub

    ''' <summary>
    ''' Each side of a range is added only when filled. For example, TextBox1 = "100" with TextBox2
    ''' empty gives "AND CL.NUMCLIENTE &gt;= '100' ". Client numbers are compared as quoted strings,
    ''' and single quotes in the input are doubled.
    ''' </summary>
    Private Sub ArmarCondicion()
        condicion = ""
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            condicion = condicion & "AND CL.NUMCLIENTE >= '" & TextBox1.Text.Trim.Replace("'", "''") & "' " & _
                  "AND CL.NUMCLIENTE <= '" & TextBox2.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length = 0 Then
            condicion = condicion & "AND CL.NUMCLIENTE >= '" & TextBox1.Text.Trim.Replace("'", "''") & "' "
        End If
        If TextBox1.Text.Trim.Length = 0 And TextBox2.Text.Trim.Length <> 0 Then
            condicion = condicion & "AND CL.NUMCLIENTE <= '" & TextBox2.Text.Trim.Replace("'", "''") & "' "
        End If
        ' For each pair, at most one of the three branches matches: both bounds, only the lower
        ' bound, or only the upper bound. Both empty adds nothing.
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            condicion = condicion & "AND D.FECHADEVOLUCION >= CAST('" & Fecha1.FechaCadena & "' AS DATETIME) " & _
                "AND D.FECHADEVOLUCION <= CAST('" & Fecha2.FechaCadena & "' AS DATETIME) "
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena = "" Then
            condicion = condicion & "AND D.FECHADEVOLUCION >= CAST('" & Fecha1.FechaCadena & "' AS DATETIME) "
        End If
        If Fecha1.FechaCadena = "" And Fecha2.FechaCadena <> "" Then
            condicion = condicion & "AND D.FECHADEVOLUCION <= CAST('" & Fecha2.FechaCadena & "' AS DATETIME) "
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub MaskedTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Any character not found in StringCadena is zeroed and swallowed. Because the '*' test
        ' comes after this step, the lookup opens only if StringCadena contains '*'.
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then TextBox2.Focus()
        End If
        If KeyAscii = 42 Then

            ' Opens a client search over CLIENTES that shows surname plus name, RUC and cédula;
            ' the choice comes back in the Campo_*_tablas values.
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            ' A key of "0" is treated as no selection, so the box and label are left as they were.
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label2.Text = Campo_descripcion_tablas

            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same filtering and lookup as TextBox1, except that Enter moves on to the first date field.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If InStr(StringCadena, Chr(KeyAscii)) = 0 Then
            KeyAscii = 0
        Else
            If KeyAscii = 13 Then Fecha1.Focus()
        End If
        If KeyAscii = 42 Then

            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label4.Text = Campo_descripcion_tablas

            End If
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' First fills Label2 with the client's name for the typed number, then reports whether the two
    ''' client bounds form a valid range.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox1, Label2, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
        Principal.Mensaje(Principal.funcion.validacion_rango_informe(TextBox1, TextBox2))
    End Sub

    Private Sub MetroRadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MetroRadioButton1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Same as TextBox1_Validated, but fills Label4. The range check still compares both boxes.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Principal.Mensaje(Principal.funcion.descripcion_rango(TextBox2, Label4, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
        Principal.Mensaje(Principal.funcion.validacion_rango_informe(TextBox1, TextBox2))
    End Sub
End Class
