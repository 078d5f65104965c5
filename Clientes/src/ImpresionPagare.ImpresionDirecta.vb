''' <summary>
''' Impresión de Pagaré: the note typed on the screen (client, amount, instalments, co-debtor and
''' spouses) printed straight to the promissory-note layout; nothing is written to the database.
''' </summary>
Partial Public Class ImpresionPagare
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "
    Private sentFuncion As New Funcion.Funcion
    Private MyDataSet As DataSet
    Private detCuotaPagare As DataTable
    Private detCodeudor As DataTable
    Private detConyuge As DataTable
    Dim color1, color2 As String
    ' Whose spouse is being typed: "DEUDOR" or "CODEUDOR".
    Private tipo As String
    Private canDecimales As Integer
    Private CandecimalPagare As Integer
    ' 0 while a co-debtor or spouse is being added.
    Private EstadoCodeudor As Integer
    Private estadoConyuge As Integer
#End Region

#Region " Tablas "
    Private Sub MakeTableCuotaPagare()
        detCuotaPagare = New DataTable("detCuota")
        detCuotaPagare.Columns.Add("Cuota", GetType(Integer))
        detCuotaPagare.Columns.Add("Vencimiento", GetType(String))
        detCuotaPagare.Columns.Add("Importe", GetType(Decimal))
    End Sub

    Private Sub MakeStyleCuotaPagare()
        DgCuotas.TableStyles.Clear()
        DgCuotas.TableStyles.Add(Estilo("detCuota", New String() {"Cuota", "Vencimiento", "Importe"}, New String() {"Cuota", "Vencimiento", "Importe"}, New Integer() {60, 100, 120}))
    End Sub

    Private Sub MakeTableCodeudor()
        detCodeudor = New DataTable("detCodeudor")
        For Each columna As String In New String() {"Cedula", "Nombre", "Domicilio", "Barrio", "Ciudad"}
            detCodeudor.Columns.Add(columna, GetType(String))
        Next
    End Sub

    Private Sub MakeStyleCodeudor()
        DgCodeudor.TableStyles.Clear()
        DgCodeudor.TableStyles.Add(Estilo("detCodeudor", New String() {"Cedula", "Nombre", "Domicilio", "Barrio", "Ciudad"}, New String() {"Cédula", "Nombre", "Domicilio", "Barrio", "Ciudad"}, New Integer() {90, 200, 160, 100, 100}))
    End Sub

    Private Sub MakeTableConyuge()
        detConyuge = New DataTable("detConyuge")
        For Each columna As String In New String() {"Cedula", "Nombre", "Domicilio", "Barrio", "Ciudad", "Tipo"}
            detConyuge.Columns.Add(columna, GetType(String))
        Next
    End Sub

    Private Sub MakeStyleConyuge()
        dgConyuges.TableStyles.Clear()
        dgConyuges.TableStyles.Add(Estilo("detConyuge", New String() {"Cedula", "Nombre", "Domicilio", "Barrio", "Ciudad", "Tipo"}, New String() {"Cédula", "Nombre", "Domicilio", "Barrio", "Ciudad", "Cónyuge de"}, New Integer() {90, 180, 150, 90, 90, 80}))
    End Sub

    Private Function Estilo(ByVal tabla As String, ByVal columnas() As String, ByVal titulos() As String, ByVal anchos() As Integer) As DataGridTableStyle
        Dim TableStyle As New DataGridTableStyle
        TableStyle.MappingName = tabla
        TableStyle.AlternatingBackColor = Color.LightGray
        TableStyle.SelectionBackColor = Color.PaleGreen
        For i As Integer = 0 To columnas.Length - 1
            Dim textCol As New DataGridTextBoxColumn
            textCol.MappingName = columnas(i)
            textCol.HeaderText = titulos(i)
            textCol.Width = anchos(i)
            TableStyle.GridColumnStyles.Add(textCol)
        Next
        Return TableStyle
    End Function
#End Region

#Region " Opciones "
    Private Sub CheckedListBox_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles CheckedListBox2.ItemCheck, CheckedListBox3.ItemCheck, CheckedListBox4.ItemCheck
        Dim lista As CheckedListBox = CType(sender, CheckedListBox)
        If e.NewValue = CheckState.Checked Then
            ' One option a list: checking an item unchecks the other.
            lista.SetItemChecked(1 - e.Index, False)
        End If
        Dim segunda As Boolean = (e.Index = 1 And e.NewValue = CheckState.Checked) Or (e.Index = 0 And e.NewValue = CheckState.Unchecked And lista.GetItemChecked(1))
        If lista Is CheckedListBox3 Then
            ' Several notes: the instalments are typed one by one.
            cmdCuotas.Visible = segunda : Label14.Visible = segunda : NumericUpDown1.Visible = segunda
            If Not segunda Then Panel2.Visible = False
        ElseIf lista Is CheckedListBox2 Then
            cmdCodeudores.Visible = segunda
            If Not segunda Then Panel3.Visible = False
        Else
            cmdConyuges.Visible = segunda
            If Not segunda Then Panel4.Visible = False
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        tipo = If(CheckBox1.Checked, "DEUDOR", "CODEUDOR")
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        TextBox2.Tag = Val(sentFuncion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox2.Text.Trim, Principal.EmpCodigo))
        Label6.Text = If(Val(TextBox2.Tag) = 0, "", sentFuncion.Descripcion_Tabla("RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", "CLIENTES", "CODCLIENTE", TextBox2.Tag, Principal.EmpCodigo))
    End Sub

    Private Sub TextBox13_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated
        TextBox13.Tag = Val(sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", TextBox13.Text.Trim, Principal.EmpCodigo))
        Label26.Text = If(Val(TextBox13.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox13.Tag, Principal.EmpCodigo))
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        TextBox4.Tag = Val(sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox4.Text.Trim, Principal.EmpCodigo))
        Label7.Text = If(Val(TextBox4.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", TextBox4.Tag, Principal.EmpCodigo))
        DecimalMoneda()
        MonedaCotizacion()
    End Sub
#End Region

#Region " Cuotas "
    ''' <summary>
    ''' An instalment typed again under a number already loaded replaces it.
    ''' </summary>
    Private Sub agregarCuotaPagare()
        For Each fila As DataRow In detCuotaPagare.Select("Cuota = " & Val(TextBox9.Text))
            detCuotaPagare.Rows.Remove(fila)
        Next
    End Sub

    Private Sub AgregarNuevaCuotaPagare()
        detCuotaPagare.Rows.Add(CInt(Val(TextBox9.Text)), CDate(TextBox10.Text.Trim).ToString("dd/MM/yyyy"), CDec(If(TxtMoneda5.Text = "", "0", TxtMoneda5.Text)))
        detCuotaPagare.DefaultView.Sort = "Cuota"
        DgCuotas.DataSource = detCuotaPagare
    End Sub

    Private Sub limpiarCuotaPagare()
        TextBox9.Text = (detCuotaPagare.Rows.Count + 1).ToString
        TextBox10.Text = ""
        TxtMoneda5.Text = ""
    End Sub

    Private Sub DgCuotas_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgCuotas.CurrentCellChanged
        Dim posicion As Integer = DgCuotas.CurrentRowIndex
        If posicion < 0 Or posicion >= detCuotaPagare.DefaultView.Count Then Exit Sub
        TextBox9.Text = detCuotaPagare.DefaultView(posicion).Item("Cuota").ToString
        TextBox10.Text = detCuotaPagare.DefaultView(posicion).Item("Vencimiento").ToString
        TxtMoneda5.TextoText(detCuotaPagare.DefaultView(posicion).Item("Importe").ToString)
    End Sub
#End Region

#Region " Codeudores y Cónyuges "
    ''' <summary>
    ''' Takes the co-debtor's name and, when not typed, address from the co-debtors' table.
    ''' </summary>
    Private Sub AgregarCodeudor()
        Label21.Text = sentFuncion.Descripcion_Tabla("RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", "CODEUDORES", "CEDULA", TextBox11.Text.Trim, Principal.EmpCodigo)
        If Label21.Text = "0" Then Label21.Text = ""
        If TextBox15.Text.Trim = "" Then
            TextBox15.Text = sentFuncion.Descripcion_Tabla("RTRIM(DIRECCION)", "CODEUDORES", "CEDULA", TextBox11.Text.Trim, Principal.EmpCodigo)
            If TextBox15.Text = "0" Then TextBox15.Text = ""
        End If
    End Sub

    Private Sub AgregarNuevoCodeudor()
        detCodeudor.Rows.Add(TextBox11.Text.Trim, Label21.Text, TextBox15.Text.Trim, TextBox14.Text.Trim, If(Label19.Text <> "", Label19.Text, TextBox12.Text.Trim))
        DgCodeudor.DataSource = detCodeudor
    End Sub

    Private Sub limpiarCodeudor()
        TextBox11.Text = "" : TextBox15.Text = "" : TextBox14.Text = "" : TextBox12.Text = ""
        Label21.Text = "" : Label19.Text = ""
        EstadoCodeudor = 0
    End Sub

    Private Sub EliminarCodeudor()
        Dim posicion As Integer = DgCodeudor.CurrentRowIndex
        If posicion < 0 Or posicion >= detCodeudor.Rows.Count Then posicion = detCodeudor.Rows.Count - 1
        detCodeudor.Rows.RemoveAt(posicion)
    End Sub

    Private Sub AgregarConyuge()
        If Label27.Text.Trim = "" Or Label27.Text = "0" Then
            Label27.Text = sentFuncion.Descripcion_Tabla("RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", If(CheckBox1.Checked, "CLIENTES", "CODEUDORES"), If(CheckBox1.Checked, "NUMCEDULA", "CEDULA"), TextBox1.Text.Trim, Principal.EmpCodigo)
            If Label27.Text = "0" Then Label27.Text = ""
        End If
    End Sub

    Private Sub AgregarNuevoConyuge()
        detConyuge.Rows.Add(TextBox1.Text.Trim, Label27.Text, TextBox6.Text.Trim, TextBox7.Text.Trim, If(Label13.Text <> "", Label13.Text, TextBox8.Text.Trim), tipo)
        dgConyuges.DataSource = detConyuge
    End Sub

    Private Sub limpiarConyuge()
        TextBox1.Text = "" : TextBox6.Text = "" : TextBox7.Text = "" : TextBox8.Text = ""
        Label27.Text = "" : Label13.Text = ""
        estadoConyuge = 0
    End Sub

    Private Sub EliminarConyuge()
        Dim posicion As Integer = dgConyuges.CurrentRowIndex
        If posicion < 0 Or posicion >= detConyuge.Rows.Count Then posicion = detConyuge.Rows.Count - 1
        detConyuge.Rows.RemoveAt(posicion)
    End Sub
#End Region

#Region " Impresión "
    Private Function Varios() As Boolean
        Return CheckedListBox3.GetItemChecked(1)
    End Function

    Public Function Validaciones() As Boolean
        If Val(TextBox2.Tag) = 0 Then
            Mensaje("Ingrese el Cliente")
            TextBox2.Focus() : Return False
        End If
        If Not IsDate(TextBox3.Text) Then
            Mensaje("Ingrese la Fecha del Pagaré")
            TextBox3.Focus() : Return False
        End If
        If TextBox4.Text.Trim = "" Then
            Mensaje("Ingrese la Moneda")
            TextBox4.Focus() : Return False
        End If
        If TxtMoneda3.TxtMonedaBase = "" OrElse CDec(TxtMoneda3.Text) <= 0 Then
            Mensaje("Ingrese el Importe del Pagaré")
            TxtMoneda3.Focus() : Return False
        End If
        If Varios() Then
            If detCuotaPagare.Rows.Count = 0 Then
                Mensaje("Ingrese las Cuotas del Pagaré")
                cmdCuotas.Focus() : Return False
            End If
            Dim total As Decimal = 0
            For Each fila As DataRow In detCuotaPagare.Rows
                total += CDec(fila("Importe"))
            Next
            If total <> CDec(TxtMoneda3.Text) Then
                Mensaje("La suma de las Cuotas no coincide con el Importe del Pagaré")
                cmdCuotas.Focus() : Return False
            End If
        ElseIf Not IsDate(TextBox16.Text) Then
            Mensaje("Ingrese el Vencimiento del Pagaré")
            TextBox16.Focus() : Return False
        End If
        If CheckedListBox2.GetItemChecked(1) And detCodeudor.Rows.Count = 0 Then
            Mensaje("Ingrese el Codeudor")
            cmdCodeudores.Focus() : Return False
        End If
        If CheckedListBox4.GetItemChecked(1) And detConyuge.Rows.Count = 0 Then
            Mensaje("Ingrese los Cónyuges")
            cmdConyuges.Focus() : Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' One note for the total, or one a instalment, with the debtor's, co-debtor's and spouses'
    ''' data, in the promissory-note layout shown in the report viewer.
    ''' </summary>
    Private Sub ImprimeComprobanteDirecto()
        Dim Direccion As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DsBalance.xsd"
        Dim xDs As New DataSet
        xDs.ReadXml(Direccion)
        Dim cuotas As New List(Of Object())
        If Varios() Then
            For Each fila As DataRowView In detCuotaPagare.DefaultView
                cuotas.Add(New Object() {fila("Cuota"), fila("Vencimiento"), fila("Importe")})
            Next
        Else
            cuotas.Add(New Object() {1, CDate(TextBox16.Text).ToString("dd/MM/yyyy"), CDec(TxtMoneda3.Text)})
        End If
        Dim cedula As String = sentFuncion.Descripcion_Tabla("RTRIM(NUMCEDULA)", "CLIENTES", "CODCLIENTE", TextBox2.Tag, Principal.EmpCodigo)
        Dim domicilio As String = sentFuncion.Descripcion_Tabla("RTRIM(DIRECCION)", "CLIENTES", "CODCLIENTE", TextBox2.Tag, Principal.EmpCodigo)
        For Each cuota As Object() In cuotas
            Dim dr As DataRow = xDs.Tables("Detalle").NewRow
            dr("Campo1") = cuota(0) & "/" & cuotas.Count
            dr("Campo2") = CDate(TextBox3.Text).ToString("dd/MM/yyyy")
            dr("Campo3") = cuota(1)
            dr("Campo4") = Label6.Text
            dr("Campo5") = If(cedula = "0", "", cedula)
            dr("Campo6") = If(domicilio = "0", "", domicilio)
            dr("Campo7") = Label7.Text
            dr("Campo8") = CDec(cuota(2)).ToString("N" & CandecimalPagare)
            If detCodeudor.Rows.Count > 0 Then
                dr("Campo9") = detCodeudor.Rows(0).Item("Nombre")
                dr("Campo10") = detCodeudor.Rows(0).Item("Cedula")
                dr("Campo11") = detCodeudor.Rows(0).Item("Domicilio")
            End If
            For Each conyuge As DataRow In detConyuge.Rows
                Dim columna As Integer = If(conyuge("Tipo").ToString = "DEUDOR", 12, 14)
                dr("Campo" & columna) = conyuge("Nombre")
                dr("Campo" & (columna + 1)) = conyuge("Cedula")
            Next
            xDs.Tables("Detalle").Rows.Add(dr)
        Next
        Dim cabecera As DataRow = xDs.Tables("Cabecera").NewRow
        cabecera("Campo1") = Principal.EmpDescripcion
        cabecera("Campo2") = Label26.Text
        cabecera("Numero1") = cuotas.Count
        cabecera("Numero2") = CDec(TxtMoneda3.Text)
        xDs.Tables("Cabecera").Rows.Add(cabecera)

        Principal.Ver = New VerInformes
        Principal.reporte = New ImpFormatoPagare
        Principal.reporte.SetDataSource(xDs)
        Principal.Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Principal.Ver.MyCrystalReportViewer1.ReportSource = Principal.reporte
        Principal.Ver.Show()
    End Sub
#End Region

End Class
