Imports System.Data.SqlClient

''' <summary>
''' Documentos Devueltos: the return sheet of a delivery sheet (Planilla de Cobranza): the lines of
''' the delivery sheet that the collector or courier brings back are checked and kept in
''' DOCUMENTOSDEVUELTOS under the return sheet's voucher type and number.
''' </summary>
Public Class DocumentosDevueltos
    Inherits System.Windows.Forms.Form

    Private sentFuncion As New Funcion.Funcion
    Private ser As New BD.ABD
    Private detDevueltos As DataTable
    Private dtCodigo As DataTable
    Private CargarDatos As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
            WinPopup1.BringToFront()
        End If
    End Sub

    Private Sub DocumentosDevueltos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(Me.cmdModificar, "Modifica el registro actual")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(Me.cmdBuscar, "Busca registros")
        Tool.SetToolTip(Me.TextBox4, "Enter carga los documentos de la Planilla entregada")
        Limpiar()
        VerificarDatos()
        HabilitarBotones()
    End Sub

    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True : cmdModificar.Enabled = True : cmdGrabar.Enabled = False : cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True : cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True : cmdAnterior.Enabled = True : cmdSiguiente.Enabled = True : cmdUltimo.Enabled = True
        dgDetalle.ReadOnly = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False : cmdModificar.Enabled = False : cmdGrabar.Enabled = True : cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False : cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False : cmdAnterior.Enabled = False : cmdSiguiente.Enabled = False : cmdUltimo.Enabled = False
        dgDetalle.ReadOnly = False
    End Sub

    Public Sub Limpiar()
        For Each caja As Control In New Control() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, Label21, Label22, Label23}
            caja.Text = "" : caja.Tag = 0
        Next
        Fecha1.Text = Now.ToShortDateString
        TextBox1.ReadOnly = False : TextBox2.ReadOnly = False : TextBox3.ReadOnly = False : TextBox4.ReadOnly = False
        MakeTableDevueltos()
    End Sub

    ''' <summary>
    ''' The lines of the delivery sheet; Devuelto marks the ones the return sheet brings back.
    ''' </summary>
    Private Sub MakeTableDevueltos()
        detDevueltos = New DataTable("detDevueltos")
        detDevueltos.Columns.Add("Devuelto", GetType(Boolean))
        detDevueltos.Columns.Add("TipoDebito", GetType(String))
        detDevueltos.Columns.Add("NumeroDebito", GetType(String))
        detDevueltos.Columns.Add("NUMEROCUOTA", GetType(Long))
        detDevueltos.Columns.Add("Cliente", GetType(String))
        detDevueltos.Columns.Add("Importe", GetType(Decimal))
        detDevueltos.Columns.Add("CodVenta", GetType(Long))
        Dim TableStyle As New DataGridTableStyle
        TableStyle.MappingName = "detDevueltos"
        TableStyle.AlternatingBackColor = Color.LightGray
        Dim devuelto As New DataGridBoolColumn
        devuelto.MappingName = "Devuelto" : devuelto.HeaderText = "Devuelto" : devuelto.Width = 60 : devuelto.AllowNull = False
        TableStyle.GridColumnStyles.Add(devuelto)
        For Each columna As String() In New String()() {New String() {"TipoDebito", "Tipo", "60"}, New String() {"NumeroDebito", "Nro. Debito", "100"},
                New String() {"NUMEROCUOTA", "Cuota", "45"}, New String() {"Cliente", "Cliente", "230"}, New String() {"Importe", "Importe", "100"}}
            Dim textCol As New DataGridTextBoxColumn
            textCol.MappingName = columna(0) : textCol.HeaderText = columna(1) : textCol.Width = CInt(columna(2)) : textCol.ReadOnly = True
            TableStyle.GridColumnStyles.Add(textCol)
        Next
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(TableStyle)
        dgDetalle.DataSource = detDevueltos
    End Sub

    Private Sub Codigo(ByVal caja As TextBox, ByVal descripcion As Label)
        caja.Tag = Val(sentFuncion.Validar_Tabla("CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", caja.Text.Trim, EmpCodigo))
        descripcion.Text = If(Val(caja.Tag) = 0, "", sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", caja.Tag, EmpCodigo))
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Codigo(TextBox1, Label21)
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Codigo(TextBox3, Label22)
    End Sub

    Private Sub Comprobantes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox3.KeyPress
        Dim caja As TextBox = CType(sender, TextBox)
        If Asc(e.KeyChar) = 13 Then
            Me.SelectNextControl(caja, True, True, True, True)
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                caja.Text = MdBuscador.Campo_numero_tablas
                Codigo(caja, If(caja Is TextBox1, Label21, Label22))
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) = 13 Then
            CargarPlanilla()
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("DOCUMENTOSENTREGADOS D LEFT OUTER JOIN COBRADOR C ON D.CODCOBRADOR = C.CODCOBRADOR LEFT OUTER JOIN CHOFERES CH ON D.CODCHOFER = CH.CODCHOFER ", "MAX(CONVERT(VARCHAR(10),D.FECHAPLANILLA,103))", "D.CODCOMPROBANTE", "D.NUMEROPLANILLA", "Buscar Documentos Entregados", "D.CODEMPRESA = ", "D.CODCOMPROBANTE,D.NUMEROPLANILLA", "", "ISNULL(MAX(RTRIM(C.DESCOBRADOR)),'')", "Cobrador", "ISNULL(MAX(RTRIM(CH.DESCHOFER)),'')", "Repartidor", "", "", "", "", "")
            If Val(MdBuscador.Campo_clave_tablas) <> 0 Then
                TextBox3.Tag = Val(MdBuscador.Campo_clave_tablas)
                TextBox3.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox3.Tag, EmpCodigo)
                Label22.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox3.Tag, EmpCodigo)
                TextBox4.Text = MdBuscador.Campo_numero_tablas
                CargarPlanilla()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the lines of the delivery sheet typed in TextBox3/TextBox4, marking those this
    ''' return sheet (TextBox1/TextBox2) already brought back; lines another return sheet brought
    ''' back are left out.
    ''' </summary>
    Private Sub CargarPlanilla()
        detDevueltos.Rows.Clear()
        Label23.Text = ""
        If Val(TextBox3.Tag) = 0 Or TextBox4.Text.Trim = "" Then Exit Sub
        Dim cnn As SqlConnection = ser.Abrir
        Try
            ' Mono's DataGrid, read-only over an empty list, fails on the first row added to it and
            ' then keeps its current cell on line 1 for good: the lines are added with the grid unbound.
            dgDetalle.DataSource = Nothing
            Dim cmd As New SqlCommand("SELECT RTRIM(TC.NUMTIPOCOMPRO) AS NUMTIPOCOMPRO, RTRIM(V.NUMVENTA) AS NUMVENTA, ISNULL(DE.CODNUMEROCUOTA, 0) AS NUMEROCUOTA," &
                " RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE, DE.IMPORTE, DE.CODVENTA, ISNULL(RTRIM(CO.DESCOBRADOR), ISNULL(RTRIM(CH.DESCHOFER), '')) AS ENTREGADO," &
                " (SELECT COUNT(*) FROM DOCUMENTOSDEVUELTOS DD WHERE DD.CODEMPRESA = DE.CODEMPRESA AND DD.CODCOMPROBANTE_ENTREGA = DE.CODCOMPROBANTE AND DD.NUMEROPLANILLA_ENTREGA = DE.NUMEROPLANILLA" &
                " AND DD.CODVENTA = DE.CODVENTA AND ISNULL(DD.CODNUMEROCUOTA, 0) = ISNULL(DE.CODNUMEROCUOTA, 0) AND DD.CODCOMPROBANTE = @CodDevolucion AND DD.NUMEROPLANILLA = @Devolucion) AS ESTA," &
                " (SELECT COUNT(*) FROM DOCUMENTOSDEVUELTOS DD WHERE DD.CODEMPRESA = DE.CODEMPRESA AND DD.CODCOMPROBANTE_ENTREGA = DE.CODCOMPROBANTE AND DD.NUMEROPLANILLA_ENTREGA = DE.NUMEROPLANILLA" &
                " AND DD.CODVENTA = DE.CODVENTA AND ISNULL(DD.CODNUMEROCUOTA, 0) = ISNULL(DE.CODNUMEROCUOTA, 0)) AS DEVUELTAS" &
                " FROM DOCUMENTOSENTREGADOS DE INNER JOIN VENTAS V ON V.CODVENTA = DE.CODVENTA INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = V.CODCOMPROBANTE" &
                " INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE LEFT JOIN COBRADOR CO ON CO.CODCOBRADOR = DE.CODCOBRADOR LEFT JOIN CHOFERES CH ON CH.CODCHOFER = DE.CODCHOFER" &
                " WHERE DE.CODEMPRESA = @EmpCodigo AND DE.CODCOMPROBANTE = @CodComprobante AND DE.NUMEROPLANILLA = @NumeroPlanilla ORDER BY C.NUMCLIENTE, V.NUMVENTA, DE.CODNUMEROCUOTA", cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@CodComprobante", Val(TextBox3.Tag))
            cmd.Parameters.AddWithValue("@NumeroPlanilla", TextBox4.Text.Trim)
            cmd.Parameters.AddWithValue("@CodDevolucion", Val(TextBox1.Tag))
            cmd.Parameters.AddWithValue("@Devolucion", TextBox2.Text.Trim)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            While dr.Read
                Label23.Text = dr("ENTREGADO").ToString
                Dim esta As Boolean = CInt(dr("ESTA")) > 0
                If esta Or CInt(dr("DEVUELTAS")) = 0 Then
                    detDevueltos.Rows.Add(esta, dr("NUMTIPOCOMPRO"), dr("NUMVENTA"), dr("NUMEROCUOTA"), dr("CLIENTE"), dr("IMPORTE"), dr("CODVENTA"))
                End If
            End While
            dr.Close()
        Finally
            cnn.Close()
            dgDetalle.DataSource = detDevueltos
        End Try
        ' A new DataGridBoolColumn of Mono's takes line 1 for the one it edits, and shows it unticked
        ' whatever it holds, until an edit of it ends: one is ended there, unsaved.
        If detDevueltos.Rows.Count > 0 Then dgDetalle.EndEdit(dgDetalle.TableStyles(0).GridColumnStyles(0), 0, True)
        If detDevueltos.Rows.Count = 0 Then Mensaje("La Planilla no tiene Documentos pendientes de Devolución...")
    End Sub

#Region " Menu Superior "
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Limpiar()
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar"
        TextBox1.Focus()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If TextBox2.Text.Trim = "" Then
            Mensaje("No ha seleccionado registro para modificar...")
            Exit Sub
        End If
        TextBox1.ReadOnly = True : TextBox2.ReadOnly = True : TextBox3.ReadOnly = True : TextBox4.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If MsgBox("¿Desea cancelar la operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Documentos Devueltos") = MsgBoxResult.Yes Then
            Limpiar()
            HabilitarBotones()
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If Val(TextBox1.Tag) = 0 Or TextBox2.Text.Trim = "" Then
            Mensaje("No ha seleccionado registro para eliminar...")
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar esta Devolución?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Devolución") = MsgBoxResult.Yes Then
            If Guardar(False) Then
                Mensaje("Registro Eliminado exitosamente...")
                Limpiar()
                CargarDatos = True
                VerificarDatos()
            End If
        End If
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = 0
        AsignarDataBinds()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position -= 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position += 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        VerificarDatos()
        Me.BindingContext(dtCodigo).Position = Me.BindingContext(dtCodigo).Count - 1
        AsignarDataBinds()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        MdBuscador.Buscar_Tabla("DOCUMENTOSDEVUELTOS D LEFT OUTER JOIN COBRADOR C ON D.CODCOBRADOR = C.CODCOBRADOR", "MAX(CONVERT(VARCHAR(10),D.FECHAPLANILLA,103))", "D.CODCOMPROBANTE", "D.NUMEROPLANILLA", "Buscar Documentos Devueltos", "D.CODEMPRESA = ", "D.CODCOMPROBANTE,D.NUMEROPLANILLA", "", "ISNULL(MAX(RTRIM(C.DESCOBRADOR)),'')", "Cobrador", "", "", "", "", "", "", "")
        If Val(MdBuscador.Campo_clave_tablas) <> 0 Then
            Mostrar(Val(MdBuscador.Campo_clave_tablas), MdBuscador.Campo_numero_tablas)
        End If
    End Sub
#End Region

#Region " Mantención "
    Public Function Validaciones() As Boolean
        If Val(TextBox1.Tag) = 0 Then
            Mensaje("Ingrese Tipo de Comprobante")
            TextBox1.Focus() : Return False
        End If
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese Número de Comprobante")
            TextBox2.Focus() : Return False
        End If
        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese Fecha de Devolución")
            Fecha1.Focus() : Return False
        End If
        If detDevueltos.Select("Devuelto = True").Length = 0 Then
            Mensaje("Marque al menos un Documento devuelto...")
            TextBox4.Focus() : Return False
        End If
        If cmdGrabar.Text = "&Grabar" And sentFuncion.DsRecorrerTabla("CODCOMPROBANTE", "DOCUMENTOSDEVUELTOS", "NUMEROPLANILLA", TextBox2.Text.Trim, EmpCodigo).Tables(0).Select("NUMCODIGO = '" & Val(TextBox1.Tag) & "'").Length > 0 Then
            Mensaje("La Devolución ya existe...")
            TextBox2.Focus() : Return False
        End If
        Return True
    End Function

    Public Sub Grabar()
        ' A mark just clicked in the grid is taken before it is read.
        Me.BindingContext(detDevueltos).EndCurrentEdit()
        If Not Validaciones() Then Exit Sub
        If Guardar(True) Then
            Mensaje("Registro guardado correctamente...")
            HabilitarBotones()
            CargarDatos = True
            Mostrar(Val(TextBox1.Tag), TextBox2.Text.Trim)
        Else
            Mensaje("El registro no se ha guardado...")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the rows of the return sheet by the checked lines (none when grabar is False) in
    ''' one transaction.
    ''' </summary>
    Private Function Guardar(ByVal grabar As Boolean) As Boolean
        Dim cnn As SqlConnection = ser.Abrir
        Dim myTrans As SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "DocumentosDevueltos")
        Dim cmd As SqlCommand = cnn.CreateCommand
        cmd.Transaction = myTrans
        Try
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@CodComprobante", Val(TextBox1.Tag))
            cmd.Parameters.AddWithValue("@NumeroPlanilla", TextBox2.Text.Trim)
            cmd.CommandText = "DELETE FROM DOCUMENTOSDEVUELTOS WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND NUMEROPLANILLA = @NumeroPlanilla"
            cmd.ExecuteNonQuery()
            If grabar Then
                cmd.Parameters.AddWithValue("@CodEntrega", Val(TextBox3.Tag))
                cmd.Parameters.AddWithValue("@Entrega", TextBox4.Text.Trim)
                cmd.CommandText = "SELECT ISNULL(MAX(ISNULL(CODCOBRADOR,0)), 0) FROM DOCUMENTOSENTREGADOS WHERE CODCOMPROBANTE = @CodEntrega AND NUMEROPLANILLA = @Entrega AND CODEMPRESA = @EmpCodigo"
                Dim codCobrador As Long = Val(cmd.ExecuteScalar)
                cmd.Parameters.AddWithValue("@FechaPlanilla", Fecha1.FechaDate)
                cmd.Parameters.AddWithValue("@CodCobrador", codCobrador)
                cmd.Parameters.AddWithValue("@Observacion", TextBox5.Text.Trim)
                cmd.Parameters.AddWithValue("@CodUsuario", UsuCodigo)
                cmd.Parameters.Add("@CodVenta", SqlDbType.Decimal)
                cmd.Parameters.Add("@Cuota", SqlDbType.Decimal)
                cmd.Parameters.Add("@Importe", SqlDbType.Decimal)
                cmd.CommandText = "INSERT INTO DOCUMENTOSDEVUELTOS (CODCOMPROBANTE, NUMEROPLANILLA, FECHAPLANILLA, FECHAORDEN, CODCOBRADOR, CODVENTA, CODEMPRESA, CODCOMPROBANTE_ENTREGA," &
                    " NUMEROPLANILLA_ENTREGA, CODNUMEROCUOTA, IMPORTE, OBSERVACION, CODUSUARIO, FECGRA) VALUES (@CodComprobante, @NumeroPlanilla, @FechaPlanilla, @FechaPlanilla," &
                    " @CodCobrador, @CodVenta, @EmpCodigo, @CodEntrega, @Entrega, @Cuota, @Importe, @Observacion, @CodUsuario, GETDATE())"
                For Each fila As DataRow In detDevueltos.Select("Devuelto = True")
                    cmd.Parameters("@CodVenta").Value = fila("CodVenta")
                    cmd.Parameters("@Cuota").Value = fila("NUMEROCUOTA")
                    cmd.Parameters("@Importe").Value = fila("Importe")
                    cmd.ExecuteNonQuery()
                Next
            End If
            myTrans.Commit()
            Return True
        Catch ex As Exception
            myTrans.Rollback("DocumentosDevueltos")
            MsgBox("Error" & vbCrLf & ex.Message)
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    Public Sub VerificarDatos()
        If CargarDatos Then
            dtCodigo = MdBuscador.LeerTabla("SELECT CODCOMPROBANTE, RTRIM(NUMEROPLANILLA) AS NUMERO FROM DOCUMENTOSDEVUELTOS WHERE CODEMPRESA = @EmpCodigo AND NUMEROPLANILLA_ENTREGA IS NOT NULL GROUP BY CODCOMPROBANTE, NUMEROPLANILLA ORDER BY CODCOMPROBANTE, NUMERO")
            CargarDatos = False
        End If
    End Sub

    Private Sub AsignarDataBinds()
        If Me.BindingContext(dtCodigo).Count = 0 Then Exit Sub
        Dim fila As DataRowView = CType(Me.BindingContext(dtCodigo).Current, DataRowView)
        Mostrar(Val(fila("CODCOMPROBANTE")), fila("NUMERO").ToString)
    End Sub

    ''' <summary>
    ''' Shows the return sheet: its header and the lines of its delivery sheet.
    ''' </summary>
    Private Sub Mostrar(ByVal codcomprobante As Long, ByVal numero As String)
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim cmd As New SqlCommand("SELECT MAX(CODCOMPROBANTE_ENTREGA) AS CODENTREGA, MAX(RTRIM(NUMEROPLANILLA_ENTREGA)) AS ENTREGA, MAX(FECHAPLANILLA) AS FECHA, MAX(ISNULL(RTRIM(OBSERVACION), '')) AS OBSERVACION" &
                " FROM DOCUMENTOSDEVUELTOS WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND NUMEROPLANILLA = @NumeroPlanilla", cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@CodComprobante", codcomprobante)
            cmd.Parameters.AddWithValue("@NumeroPlanilla", numero)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read AndAlso Not IsDBNull(dr("ENTREGA")) Then
                TextBox1.Tag = codcomprobante
                TextBox1.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobante, EmpCodigo)
                Label21.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobante, EmpCodigo)
                TextBox2.Text = numero
                Fecha1.Text = CDate(dr("FECHA")).ToShortDateString
                TextBox5.Text = dr("OBSERVACION").ToString
                TextBox3.Tag = Val(dr("CODENTREGA").ToString)
                TextBox3.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox3.Tag, EmpCodigo)
                Label22.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", TextBox3.Tag, EmpCodigo)
                TextBox4.Text = dr("ENTREGA").ToString
            End If
            dr.Close()
        Finally
            cnn.Close()
        End Try
        CargarPlanilla()
    End Sub
#End Region

End Class
