''' <summary>
''' Cotizaciones de una moneda por fecha (tabla COTIZACION). Funcion.Moneda_Cotizacion toma la
''' última cotización cargada hasta la fecha de cada movimiento.
''' </summary>
Partial Public Class Cotizacion
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim formato As New System.Globalization.CultureInfo("es-PY", True)

#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
    End Sub
    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If (mensaje_desplegar <> "0") Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub
    Public Sub VerificarDatos()
        If CargarDatos Then
            ds.Clear()
            ds = DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox2.Tag = 0
        Label8.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
    End Sub
    Public Sub texto()
        Label1.Text = "Moneda"
        Label2.Text = "Fecha"
        Label3.Text = "Venta"
        Label4.Text = "Compra"
        Label5.Text = "Venta (2)"
        Label6.Text = "Compra (2)"
        Label7.Text = "Factor Cobro"
        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(cmdModificar, "Modifica un registro")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdBuscar, "Busca registros")

        TextBox1.Visible = False
    End Sub
    Private Sub Cotizacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevo.Focus()
    End Sub
#End Region

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Public Sub Nuevo()
        Try
            DeshabilitarBotones()
            Limpiar()
            TextBox2.Focus()
        Catch Ex As Exception
            Mensaje("Ha ocurrido un error grave!!")
        End Try
    End Sub
    Public Sub Modificar()
        If (TextBox1.Text.Trim = "") Then Exit Sub
        TextBox2.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox3.Focus()
    End Sub
    Public Sub Grabar()
        Dim fecha As Date
        ' Los códigos se leen de nuevo de lo escrito, como al salir de cada campo.
        TextBox2_Validated(Nothing, Nothing)
        If TextBox2.Text.Trim <> "" And Val(TextBox2.Tag & "") = 0 Then Exit Sub
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese una Moneda")
            TextBox2.Focus()
            Exit Sub
        End If
        If TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese una Fecha")
            TextBox3.Focus()
            Exit Sub
        End If
        If TextBox4.Text.Trim = "" Then
            Mensaje("Ingrese la cotización de venta")
            TextBox4.Focus()
            Exit Sub
        End If
        If Not Date.TryParseExact(TextBox3.Text.Trim, "dd/MM/yyyy", formato, Globalization.DateTimeStyles.None, fecha) Then
            Mensaje("Fecha inválida, use dd/mm/aaaa")
            TextBox3.Focus()
            Exit Sub
        End If
        If Val(TextBox2.Tag & "") = 0 Then
            Mensaje("La moneda no existe, ingrese otra")
            TextBox2.Focus()
            Exit Sub
        End If
        If cmdGrabar.Text = "&Grabar" AndAlso ExisteCotizacion(Val(TextBox2.Tag), fecha, Principal.EmpCodigo) Then
            Mensaje("Ya existe una cotización de esa moneda para la fecha")
            TextBox3.Focus()
            Exit Sub
        End If
        If cmdGrabar.Text = "&Grabar" Then
            If Insertar(Val(TextBox2.Tag), fecha, Numero(TextBox4.Text), Numero(TextBox5.Text), Numero(TextBox6.Text), Numero(TextBox7.Text), Numero(TextBox8.Text), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If Modificar(Val(TextBox1.Text), fecha, Numero(TextBox4.Text), Numero(TextBox5.Text), Numero(TextBox6.Text), Numero(TextBox7.Text), Numero(TextBox8.Text), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        TextBox2.ReadOnly = False
        HabilitarBotones()
        cmdNuevo.Focus()
        CargarDatos = True
        If (cmdGrabar.Text = "&Grabar Mod.") Then
            cmdGrabar.Text = "&Grabar"
        Else
            Limpiar()
            VerificarDatos()
            Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
            AsignarDataBinds(ds)
        End If
    End Sub

    Public Sub Cancelar()
        TextBox2.ReadOnly = False
        HabilitarBotones()
        cmdNuevo.Focus()
        CargarDatos = True
        If (cmdGrabar.Text = "&Grabar Mod.") Then
            cmdGrabar.Text = "&Grabar"
        End If
        Limpiar()
        VerificarDatos()
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) <> 0 Then
            Dim dlg As New frmMensaje
            dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
                If EliminarRegistro(Val(TextBox1.Text), Principal.EmpCodigo) Then
                    Limpiar()
                    CargarDatos = True
                    VerificarDatos()
                    Mensaje("Registro Eliminado")
                Else
                    Mensaje("Registro no fue Eliminado")
                End If
            End If
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)
    End Sub

    Public Sub Anterior()
        VerificarDatos()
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

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla_Ultimo("COTIZACION C INNER JOIN MONEDA M ON C.CODMONEDA = M.CODMONEDA", "M.DESMONEDA", "C.CODCOTIZACION", "M.NUMMONEDA", "Buscar Cotización", "C.CODEMPRESA =", "", "",
                                       "CONVERT(VARCHAR(10), C.FECHAMOVIMIENTO, 103)", "Fecha", "C.COTIZACION1VENTA", "Venta", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> 0 Then
            TextBox1.Text = MdBuscador.Campo_clave_tablas
            AsignarDataBindsBuscarCodigo(MdBuscador.Campo_clave_tablas)
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODCOTIZACION"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        TextBox1.Text = IIf(parametro_busqueda = 0, "", parametro_busqueda)
        DsMover = DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Tag", DsMover, "Table.CODMONEDA"))
        TextBox2.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMMONEDA"))
        Label8.DataBindings.Add(New Binding("Text", DsMover, "Table.DESMONEDA"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.FECHA"))
        TextBox4.DataBindings.Add(New Binding("Text", DsMover, "Table.COTIZACION1VENTA"))
        TextBox5.DataBindings.Add(New Binding("Text", DsMover, "Table.COTIZACION1COMPRA"))
        TextBox6.DataBindings.Add(New Binding("Text", DsMover, "Table.COTIZACION2VENTA"))
        TextBox7.DataBindings.Add(New Binding("Text", DsMover, "Table.COTIZACION2COMPRA"))
        TextBox8.DataBindings.Add(New Binding("Text", DsMover, "Table.FACTORCOBRO"))
        TextBox2.DataBindings.Clear()
        Label8.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
        TextBox8.DataBindings.Clear()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress, TextBox8.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub


    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim = "" Then
            TextBox2.Tag = 0
            Label8.Text = ""
            Exit Sub
        End If
        TextBox2.Tag = sentfuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox2.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox2.Tag) = 0 Then
            Mensaje("La moneda no existe, ingrese otra")
            Label8.Text = ""
            TextBox2.Focus()
        Else
            Label8.Text = sentfuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", TextBox2.Tag.ToString, Principal.EmpCodigo)
        End If
    End Sub

    ' Importe escrito como en pantalla ("7.300,50") a número; vacío es 0.
    Private Function Numero(ByVal texto As String) As Decimal
        If texto.Trim = "" Then Return 0
        Return Decimal.Parse(texto.Trim, Globalization.NumberStyles.Number, formato)
    End Function

#Region "Acceso a datos de COTIZACION"
    Private Function ExisteCotizacion(ByVal codmoneda As Long, ByVal fecha As Date, ByVal codEmpresa As Long) As Boolean
        Dim ser As New BD.ABD
        Dim cnn As SqlClient.SqlConnection = ser.Abrir
        Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM COTIZACION WHERE CODMONEDA = @CODMONEDA AND FECHAMOVIMIENTO = @FECHA AND CODEMPRESA = @CODEMPRESA", cnn)
        cmd.Parameters.AddWithValue("@CODMONEDA", codmoneda)
        cmd.Parameters.AddWithValue("@FECHA", fecha)
        cmd.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
        Try
            Return CLng(cmd.ExecuteScalar) > 0
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    Private Function Insertar(ByVal codmoneda As Long, ByVal fecha As Date, ByVal venta1 As Decimal, ByVal compra1 As Decimal, ByVal venta2 As Decimal, ByVal compra2 As Decimal, ByVal factor As Decimal, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        Dim codigo As Long = sentfuncion.Maximo("CODCOTIZACION", "COTIZACION") + 1
        ' MONEDA1 y MONEDA2: las monedas a las que llevan las cotizaciones 1 y 2 (las de OndaNet.xml).
        Return Ejecutar(New String() {"INSERT INTO COTIZACION(CODCOTIZACION, CODMONEDA, FECHAMOVIMIENTO, COTIZACION1VENTA, COTIZACION1COMPRA, COTIZACION2VENTA, COTIZACION2COMPRA, FACTORCOBRO, MONEDA1, MONEDA2, CODUSUARIO, CODEMPRESA, FECGRA) " &
                                      "VALUES (@CODCOTIZACION, @CODMONEDA, @FECHA, @VENTA1, @COMPRA1, @VENTA2, @COMPRA2, @FACTOR, @MONEDA1, @MONEDA2, @CODUSUARIO, @CODEMPRESA, GETDATE())"},
                        "@CODCOTIZACION", codigo, "@CODMONEDA", codmoneda, "@FECHA", fecha, "@VENTA1", venta1, "@COMPRA1", compra1,
                        "@VENTA2", venta2, "@COMPRA2", compra2, "@FACTOR", factor, "@MONEDA1", CodigoMoneda(Principal.MONEDA1, codEmpresa),
                        "@MONEDA2", CodigoMoneda(Principal.MONEDA2, codEmpresa), "@CODUSUARIO", codUsuario, "@CODEMPRESA", codEmpresa)
    End Function

    Private Function CodigoMoneda(ByVal nummoneda As String, ByVal codEmpresa As Long) As Object
        Dim codigo As Long = Val(sentfuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", nummoneda, codEmpresa) & "")
        If codigo = 0 Then Return DBNull.Value
        Return codigo
    End Function

    Private Function Modificar(ByVal codcotizacion As Long, ByVal fecha As Date, ByVal venta1 As Decimal, ByVal compra1 As Decimal, ByVal venta2 As Decimal, ByVal compra2 As Decimal, ByVal factor As Decimal, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        Return Ejecutar(New String() {"UPDATE COTIZACION SET FECHAMOVIMIENTO = @FECHA, COTIZACION1VENTA = @VENTA1, COTIZACION1COMPRA = @COMPRA1, " &
                                      "COTIZACION2VENTA = @VENTA2, COTIZACION2COMPRA = @COMPRA2, FACTORCOBRO = @FACTOR, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() " &
                                      "WHERE CODCOTIZACION = @CODCOTIZACION AND CODEMPRESA = @CODEMPRESA"},
                        "@CODCOTIZACION", codcotizacion, "@FECHA", fecha, "@VENTA1", venta1, "@COMPRA1", compra1,
                        "@VENTA2", venta2, "@COMPRA2", compra2, "@FACTOR", factor, "@CODUSUARIO", codUsuario, "@CODEMPRESA", codEmpresa)
    End Function

    Private Function EliminarRegistro(ByVal codcotizacion As Long, ByVal codEmpresa As Long) As Boolean
        Return Ejecutar(New String() {"DELETE FROM COTIZACION WHERE CODCOTIZACION = @CODCOTIZACION AND CODEMPRESA = @CODEMPRESA"},
                        "@CODCOTIZACION", codcotizacion, "@CODEMPRESA", codEmpresa)
    End Function

    Private Function DsRecorrerCodigo(ByVal codEmpresa As Long) As DataSet
        Return Consultar("SELECT CODCOTIZACION FROM COTIZACION WHERE CODEMPRESA = @CODEMPRESA ORDER BY FECHAMOVIMIENTO, CODCOTIZACION", 0, codEmpresa)
    End Function

    Private Function DsRecorrerDescripcion(ByVal codcotizacion As Long, ByVal codEmpresa As Long) As DataSet
        Return Consultar("SELECT C.CODMONEDA, RTRIM(M.NUMMONEDA) AS NUMMONEDA, RTRIM(M.DESMONEDA) AS DESMONEDA, " &
                         "CONVERT(VARCHAR(10), C.FECHAMOVIMIENTO, 103) AS FECHA, C.COTIZACION1VENTA, C.COTIZACION1COMPRA, " &
                         "C.COTIZACION2VENTA, C.COTIZACION2COMPRA, C.FACTORCOBRO " &
                         "FROM COTIZACION C INNER JOIN MONEDA M ON C.CODMONEDA = M.CODMONEDA " &
                         "WHERE C.CODCOTIZACION = @CODIGO AND C.CODEMPRESA = @CODEMPRESA", codcotizacion, codEmpresa)
    End Function

    ' Ejecuta las sentencias en una sola transacción. Cada sentencia recibe solo los
    ' parámetros (pares nombre, valor) cuyo nombre aparece en su texto.
    Private Function Ejecutar(ByVal sentencias() As String, ByVal ParamArray parametros() As Object) As Boolean
        Dim ser As New BD.ABD
        Dim cnn As SqlClient.SqlConnection = ser.Abrir
        Dim myTrans As SqlClient.SqlTransaction = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "COTIZACION")
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand
        cmd.Transaction = myTrans
        Try
            For Each sentencia As String In sentencias
                cmd.CommandText = sentencia
                cmd.Parameters.Clear()
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    If InStr(sentencia, parametros(i), CompareMethod.Text) > 0 Then
                        cmd.Parameters.AddWithValue(parametros(i), parametros(i + 1))
                    End If
                Next
                cmd.ExecuteNonQuery()
            Next
            myTrans.Commit()
            Return True
        Catch ex As Exception
            Try
                myTrans.Rollback("COTIZACION")
            Catch
            End Try
            Return False
        Finally
            ser.Cerrar(cnn)
        End Try
    End Function

    Private Function Consultar(ByVal sql As String, ByVal codigo As Long, ByVal codEmpresa As Long) As DataSet
        Dim ser As New BD.ABD
        Dim cnn As SqlClient.SqlConnection = ser.Abrir
        Dim da As New SqlClient.SqlDataAdapter(sql, cnn)
        Dim dsConsulta As New DataSet
        If InStr(sql, "@CODIGO") > 0 Then da.SelectCommand.Parameters.AddWithValue("@CODIGO", codigo)
        da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
        Try
            da.Fill(dsConsulta)
        Finally
            ser.Cerrar(cnn)
        End Try
        Return dsConsulta
    End Function
#End Region
End Class
