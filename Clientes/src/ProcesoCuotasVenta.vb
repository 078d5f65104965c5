''' <summary>
''' A form that changes the installment plan of an existing sale. The user picks a voucher type and
''' then a sale, sets an installment count and a first due date, and confirms. Validating the sale
''' box loads the customer, the sale total, the currency's decimals and the sale's installment rows
''' into dtCobranza, but only when no payment has been applied. Leaving the count box splits the
''' total into a per-installment amount. Procesar checks the inputs again and hands the sale code,
''' branch, tables and amounts to SentDebitos.VentasModalidad. The background gradient colors are
''' read from ElriVo.xml on load and written back to it on closing.
''' </summary>
Public Class ProcesoCuotasVenta

    Private sentFuncion As New Funcion.Funcion
    Private codSucursal As Long
    Private SentDebitos As New SentDebitosCliente.DebitosCliente
    ''' <summary>
    ''' Created empty in Texto and passed to VentasModalidad as is; nothing in this form adds rows
    ''' to it.
    ''' </summary>
    Private dtDetalle As New DataTable
    ''' <summary>
    ''' Installment rows of the selected sale, replaced by CargaFacturaCobrar each time a sale is
    ''' accepted in TextBox4_Validated.
    ''' </summary>
    Private dtCobranza As New DataTable
    ''' <summary>
    ''' Color names set only by ColorChanged; _Closing writes them back to the XML settings file.
    ''' </summary>
    Private color1 As String
    Private color2 As String
    ''' <summary>
    ''' Branch of the sale, read again in Procesar just before VentasModalidad is called;
    ''' codSucursal is loaded separately when the sale box validates.
    ''' </summary>
    Private sucursal As Long
    ''' <summary>
    ''' Currency of the sale, loaded in TextBox4_Validated. It decides Decimales and is passed to
    ''' VentasModalidad.
    ''' </summary>
    Private moneda As Long
    Private Generado As Integer
    ''' <summary>
    ''' Either 0 or CANDECIMALESIMPORTE, depending on the DECIMALES column of the sale's currency.
    ''' </summary>
    Private Decimales As Integer

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        ' Repaints so OnPaintBackground redraws the gradient with the new colors.
        Me.Refresh()
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Diagonal gradient from the top-left color to the bottom-right color, stretched over the
        ' whole client area; Using disposes the brush after each paint.
        Using brush As System.Drawing.Brush = New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal)
            Try
                ' Any exception from the fill is swallowed, so a failed background paint does not
                ' abort painting.
                e.Graphics.FillRectangle(brush, Me.ClientRectangle)
            Catch
            End Try
        End Using
    End Sub

    Private Sub ProcesoCuotasVenta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Refresh so the gradient is stretched again to the new client size.
        Me.Refresh()
    End Sub

    Private Sub ProcesoCuotasVenta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: Texto creates the tables and fonts, Limpiar resets the fields, and
        ' Configuraciones then loads the stored colors.
        AsignarEventos(Me)
        Texto()
        Limpiar()
        Configuraciones()
        TextBox3.Focus()
    End Sub

    Private Sub Texto()
        dtDetalle = New DataTable("DETALLE")
        dtCobranza = New DataTable("COBRANZA")
        Label3.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TextBox4.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TextBox4.ForeColor = Color.IndianRed
        Label6.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        NumericUpDown1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        NumericUpDown1.ForeColor = Color.IndianRed
        Label4.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label5.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label2.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label8.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Label7.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TxtMoneda4.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        TxtMoneda1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        ' Form-level key handler; Salir closes the form on ESC.
        AddHandler KeyPress, AddressOf Salir
    End Sub

    Private Sub Limpiar()
        ' A Tag of 0 means no voucher type has been chosen; TextBox1.Tag follows the same rule for
        ' the customer.
        TextBox3.Tag = 0
        TextBox3.Text = ""
        Label20.Text = ""
        TextBox4.Text = ""
        TextBox1.Tag = 0
        TextBox1.Text = ""
        Label4.Text = ""
        Fecha1.ResetText()
        NumericUpDown1.Value = 0
        TxtMoneda4.Text = ""
        ' Decimals go back to the default until a sale's currency sets them in TextBox4_Validated.
        TxtMoneda4.TxtMonedaDecimales = CANDECIMALESIMPORTE
        TxtMoneda1.Text = ""
        TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        codSucursal = 0
    End Sub

    ''' <summary>
    ''' Reads ElriVo.xml from the folder of the running assembly. Under configuration/Usuario it
    ''' scans the add entries whose key is DebitosClientesColor1 or DebitosClientesColor2 and turns
    ''' their value into a color by name.
    ''' </summary>
    Public Sub Configuraciones()
        Dim d As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim archivo As String = d.Location
        Dim ruta As String = archivo
        ruta = System.IO.Path.GetDirectoryName(archivo)
        Dim file As System.IO.FileInfo = New System.IO.FileInfo(ruta & "\ElriVo.xml")
        Dim xmldoc As New System.Xml.XmlDocument
        xmldoc.Load(file.FullName)

        Dim node As System.Xml.XmlNode
        For Each node In xmldoc("configuration")("Usuario")
            If node.Name = "add" Then
                If (node.Attributes.GetNamedItem("key").Value = "DebitosClientesColor1") Then
                    TopLeftColor.Color = System.Drawing.Color.FromName(node.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If (node.Attributes.GetNamedItem("key").Value = "DebitosClientesColor2") Then
                    BottomRightColor.Color = System.Drawing.Color.FromName(node.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of Configuraciones: loads the same file, puts color1 and color2 into the value
    ''' attributes of the two matching add entries, and saves it. Only keys that already exist are
    ''' updated; none are added.
    ''' </summary>
    Private Sub _Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim d As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim archivo As String = d.Location
        Dim ruta As String = archivo
        ruta = System.IO.Path.GetDirectoryName(archivo)
        Dim file As System.IO.FileInfo = New System.IO.FileInfo(ruta & "\ElriVo.xml")
        Dim xmldoc As New System.Xml.XmlDocument
        xmldoc.Load(file.FullName)

        Dim NODO As System.Xml.XmlNode
        For Each NODO In xmldoc("configuration")("Usuario")
            If NODO.Name = "add" Then
                If (NODO.Attributes.GetNamedItem("key").Value = "DebitosClientesColor1") Then
                    NODO.Attributes.GetNamedItem("value").Value = color1
                End If
                If (NODO.Attributes.GetNamedItem("key").Value = "DebitosClientesColor2") Then
                    NODO.Attributes.GetNamedItem("value").Value = color2
                End If
            End If
        Next
        xmldoc.Save(file.FullName)
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Asc(e.KeyChar)
            Case 27 'ESC
                Me.Close()
        End Select
    End Sub

    Private Sub cmdProcesar_Click(sender As Object, e As EventArgs) Handles cmdProcesar.Click
        Procesar()
    End Sub

    ''' <summary>
    ''' Checks run in order: voucher type, sale number and first due date must be filled. The due
    ''' date must not precede the sale date. The sale must have no applied collections and no
    ''' accounting entry. Only then is the user asked to confirm.
    ''' </summary>
    Private Sub Procesar()

        If TextBox3.Text = "" Then
            Mensaje("Ingrese un Comprobante")
            TextBox3.Focus()
        ElseIf TextBox4.Text = "" Then
            Mensaje("Ingrese un Número")
            TextBox4.Focus()
        ElseIf Fecha1.Text = "" Then
            Mensaje("Ingrese la Fecha del 1er Vencimiento")
            Fecha1.Focus()
        Else
            ' Called directly so that an empty date defaults to today and the date message is
            ' shown before the comparison below.
            Fecha1_Validated(Nothing, Nothing)
            Dim fechaVenta As String = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FECHAVENTA,103)", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            ' Leaves without a message of its own, because Fecha1_Validated has just warned that
            ' the first due date is before the sale date.
            If IsDate(fechaVenta) AndAlso CDate(Fecha1.Text) < CDate(fechaVenta) Then Exit Sub

            ' Any FACTURAAFECTADA row for this sale, meaning a collection applied to it, blocks
            ' the change.
            If sentFuncion.Maximo("CODVENTA", "FACTURAAFECTADA WHERE CODVENTA = " & Val(TextBox4.Tag) & " ") > 0 Then
                Mensaje("Esta venta no se puede Cambiar las cuotas porque ya tiene cobros aplicados")
                TextBox3.Focus()
            ElseIf sentFuncion.Maximo("CODVENTA", "MOVIASIENTOMOVI WHERE CODVENTA = " & Val(TextBox4.Tag) & " ") > 0 Then
                Mensaje("Esta venta no se puede anular porque ya fue generado el asiento correspondiente")
                TextBox3.Focus()
            Else
                sucursal = Principal.funcion.Validar_Tabla("CODSUCURSAL", "VENTAS", "CODVENTA", TextBox4.Tag, EmpCodigo)
                Select Case MsgBox("¿Está seguro de Agregar cuotas a esta Venta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ventas - Cuotas")
                    Case MsgBoxResult.Yes
                        ' The first due date is passed twice, with two blank strings, the
                        ' per-installment amount text from TxtMoneda1 and the count from
                        ' NumericUpDown1. A True result clears the form for the next sale.
                        If SentDebitos.VentasModalidad(TextBox4.Tag, sucursal, dtDetalle, dtCobranza, TextBox3.Tag, EmpCodigo, TextBox4.Text, moneda, " ", " ", Fecha1.FechaCadena, TextBox1.Tag, TxtMoneda4.TxtMonedaBase, UsuCodigo, Generado, NumericUpDown1.Value, Fecha1.FechaCadena, TxtMoneda1.Text, Decimales) = True Then
                            Mensaje("Comprobante Actualizado correctamente")
                            Limpiar()
                        Else
                            Mensaje("Comprobante no ha sido Actualizado")
                        End If
                End Select
                ' Focus returns to the voucher type whether the user answered Yes or No.
                TextBox3.Focus()
            End If
        End If
    End Sub

    Public Sub CargaFacturaCobrar()
        ' Uses the sale code held in TextBox4.Tag; called only after the sale passes the
        ' no-payments check.
        dtCobranza = SentDebitos.DsRecorrerCuotas(Val(TextBox4.Tag))
    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13 'ENTER
                TextBox4.Focus()
            Case 42 'ASTERISCO
                ' '*' opens the voucher-type lookup. The choice comes back through the shared
                ' Campo_clave_tablas, Campo_numero_tablas and Campo_descripcion_tablas values, and
                ' "0" means nothing was chosen.
                Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE",
                             "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "",
                             "", "", "", "", "",
                             "", "", "", "",
                             "", "")
                If Campo_clave_tablas = "0" Then
                    TextBox3.Tag = 0
                    TextBox3.Text = ""
                    Label20.Text = ""
                Else
                    TextBox3.Tag = Campo_clave_tablas
                    TextBox3.Text = Campo_numero_tablas
                    Label20.Text = Campo_descripcion_tablas
                End If
                ' Marks '*' handled so it is not typed into the box.
                e.Handled = True
        End Select
        ' A null character is swallowed as well.
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13 'ENTER
                NumericUpDown1.Focus()
            Case 42 'ASTERISCO
                ' Sale lookup restricted to the chosen voucher type and the company. Rows are
                ' grouped by sale, with the condition SUM(IMPORTECUOTA) = SUM(SALDOCUOTA), so the
                ' list offers only sales whose installments still carry their full amount. Each
                ' row is shown as type, number and customer name.
                Buscar_Tabla("VENTAS V INNER JOIN TIPOCOMPROBANTE T ON V.CODCOMPROBANTE = T.CODCOMPROBANTE " _
                             & "INNER JOIN CLIENTES CL ON V.CODCLIENTE = CL.CODCLIENTE INNER JOIN FACTURACOBRAR FC ON V.CODVENTA = FC.CODVENTA ",
                             "RTRIM(MAX(T.NUMTIPOCOMPRO)) + ' ' + RTRIM(MAX(V.NUMVENTA)) + ' - ' + LTRIM(RTRIM(MAX(CL.APELLIDO)) + ' ' + RTRIM(MAX(CL.NOMBRE)))",
                             "MAX(V.CODVENTA)", "RTRIM(MAX(V.NUMVENTATIMBRADO))",
                             "Buscar Venta",
                             "V.CODCOMPROBANTE = " & TextBox3.Tag & " AND V.CODEMPRESA =", " V.CODVENTA", "SUM(FC.IMPORTECUOTA) = SUM(FC.SALDOCUOTA)",
                             "CONVERT(VARCHAR(10), MAX(V.FECHAVENTA), 103)",
                             "Fecha", "", "", "", "",
                             "", "", "")
                If Campo_clave_tablas = "0" Then
                    TextBox4.Text = ""
                Else
                    ' Only the sale number is written here; the sale's details load when the box
                    ' is validated.
                    TextBox4.Text = Principal.funcion.Descripcion_Tabla("NUMVENTA", "VENTAS",
                                             "CODVENTA", Campo_clave_tablas, EmpCodigo)
                End If
                e.Handled = True
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub NumericUpDown1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13 'ENTER
                Fecha1.Focus()
        End Select
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub Fecha1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Fecha1.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13 'ENTER
                cmdProcesar.Focus()
            Case 42 ' ASTERISCO
                Mensaje(Fecha1.Mensaje)
        End Select
    End Sub

    ''' <summary>
    ''' Up and Down move through a cycle of TextBox3, TextBox4, NumericUpDown1 and Fecha1, with Down
    ''' from Fecha1 wrapping back to TextBox3.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                NumericUpDown1.Focus()
        End Select
    End Sub

    Private Sub NumericUpDown1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDown1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                Fecha1.Focus()
        End Select
    End Sub

    Private Sub Fecha1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fecha1.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                NumericUpDown1.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub

    Private Sub TextBox3_Validated(sender As Object, e As EventArgs) Handles TextBox3.Validated
        ' Checks the typed number against TIPOCOMPROBANTE, fills Label20 with its description and
        ' shows any message returned.
        Mensaje(sentFuncion.validacion_codigo_tabla_dependiente(cmdProcesar, TextBox3, Label20, "CODCOMPROBANTE", "TIPOCOMPROBANTE", "DESCOMPROBANTE", "NUMTIPOCOMPRO", EmpCodigo))
    End Sub

    Private Sub TextBox4_Validated(sender As Object, e As EventArgs) Handles TextBox4.Validated

        Dim Totaltimbrado As Decimal = 0
        Dim Saldotimbrado As Decimal = 0
        ' Throwaway label that takes the description the validation writes out, since no visible
        ' label shows it.
        Dim lblAuxc As New Label

        ' The column argument adds MODALIDADPAGO = 1 to the match on the sale number.
        Mensaje(sentFuncion.validacion_codigo_tabla_dependiente(cmdProcesar, TextBox4, lblAuxc, "CODVENTA", "VENTAS", "NUMVENTA", "MODALIDADPAGO = 1 AND NUMVENTA", EmpCodigo))
        If TextBox4.Text <> "" Then
            codSucursal = sentFuncion.Validar_Tabla("CODSUCURSAL", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            TextBox1.Tag = sentFuncion.Validar_Tabla("CODCLIENTE", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            TextBox1.Text = sentFuncion.Descripcion_Tabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", Val(TextBox1.Tag), EmpCodigo)
            Label4.Text = sentFuncion.Descripcion_Tabla("LTRIM(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CLIENTES", "CODCLIENTE", Val(TextBox1.Tag), EmpCodigo)
            ' Sale total computed as exempt plus taxed plus VAT minus discount.
            TxtMoneda4.Text = sentFuncion.Descripcion_Tabla("''), (TOTALEXENTA + TOTALGRAVADA + TOTALIVA - TOTALDESCUENTO", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            Totaltimbrado = sentFuncion.Descripcion_Tabla("''), (SUM(IMPORTECUOTA)", "FACTURACOBRAR", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            Saldotimbrado = sentFuncion.Descripcion_Tabla("''), (SUM(SALDOCUOTA)", "FACTURACOBRAR", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
            ' Equal sums mean no payment has touched any installment. Example: three installments
            ' of 100 with 50 paid give 300 against 250, so the sale is refused.
            If Totaltimbrado <> Saldotimbrado Then
                Mensaje("Solo puede cambiar el Nro de Cuotas, si la venta no tiene Cobros Aplicados")
                TextBox4.Focus()
            Else
                ' The first due date starts out as the sale date, which is also the earliest date
                ' Fecha1_Validated accepts.
                Fecha1.Text = sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FECHAVENTA,103)", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)
                moneda = Principal.funcion.Validar_Tabla("CODMONEDA", "VENTAS", "CODVENTA", TextBox4.Tag, EmpCodigo)
                ' A currency with 0 decimals makes every amount whole; any other value uses
                ' CANDECIMALESIMPORTE.
                If CDbl(Principal.funcion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", (moneda), EmpCodigo)) = 0 Then
                    Decimales = 0
                    TxtMoneda4.TxtMonedaDecimales = 0
                    TxtMoneda1.TxtMonedaDecimales = 0
                Else
                    Decimales = CANDECIMALESIMPORTE
                    TxtMoneda4.TxtMonedaDecimales = CANDECIMALESIMPORTE
                    TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
                End If
                ' Reformats the total with the decimals just chosen.
                TxtMoneda4.TextoSQL(TxtMoneda4.Text)
                CargaFacturaCobrar()
            End If
        Else
            ' An empty sale number clears the whole form, including the voucher type.
            Limpiar()
        End If
    End Sub

    Private Sub NumericUpDown1_Validated(sender As Object, e As EventArgs) Handles NumericUpDown1.Validated
        ' Per-installment amount is the total divided by the count, for example 1000 over 3 gives
        ' 333.33… before TextoSQL formats it to the currency's decimals.
        If NumericUpDown1.Value > 0 AndAlso TxtMoneda4.Text <> "" Then
            TxtMoneda1.Text = CDbl(TxtMoneda4.Text) / NumericUpDown1.Value
            ' A blank or zero result falls back to the full total.
            If TxtMoneda1.Text = "" Or TxtMoneda1.Text = "0" Then
                TxtMoneda1.Text = TxtMoneda4.Text
            End If
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Else
            ' With no count, or no total, the single amount equals the total.
            TxtMoneda1.Text = TxtMoneda4.Text
        End If
    End Sub

    Private Sub Fecha1_Validated(sender As Object, e As EventArgs) Handles Fecha1.Validated
        Mensaje(Fecha1.Mensaje)
        ' An empty date becomes today before it is compared with the sale date.
        If Fecha1.FechaCadena = "" Then
            Fecha1.Text = Today.ToShortDateString
        End If
        ' Compared only when the sale date read back (format 103, day/month/year) parses as a
        ' date; otherwise the due date is accepted without this check.
        If IsDate(sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FECHAVENTA,103)", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)) = True Then
            If CDate(Fecha1.Text) < CDate(sentFuncion.Descripcion_Tabla("CONVERT(VARCHAR(10),FECHAVENTA,103)", "VENTAS", "CODVENTA", Val(TextBox4.Tag), EmpCodigo)) Then
                Mensaje("El primer Vcto, debe ser mayor o igual a la fecha de la venta. Verifique")
                Fecha1.Focus()
                Exit Sub
            End If
        End If
    End Sub

End Class
