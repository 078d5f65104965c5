''' <summary>
''' Maintenance of the companies (EMPRESA), written like EstadoCheque: navigation over every company,
''' new, modify, delete and search. TextBox1 holds CODEMPRESA, TextBox2 the company number.
''' </summary>
Partial Public Class Empresa
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim Posicion As Integer

#Region "Procedimientos para manipular el formulario"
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
            ds = DsRecorrerCodigo()
            CargarDatos = False
        End If
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
    End Sub

    Public Sub texto()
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
    End Sub

    Private Sub Empresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        Ultimo()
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
        DeshabilitarBotones()
        Limpiar()
        cmdGrabar.Text = "&Grabar"
        TextBox2.Focus()
    End Sub

    Public Sub Modificar()
        If (TextBox1.Text.Trim = "") Then Exit Sub
        TextBox2.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox3.Focus()
    End Sub

    Public Sub Grabar()
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese un Código")
            TextBox2.Focus()
            Exit Sub
        End If
        If TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese una descripción")
            TextBox3.Focus()
            Exit Sub
        End If
        If cmdGrabar.Text = "&Grabar" Then
            If Ejecutar("SELECT CODEMPRESA FROM EMPRESA WHERE NUMEMPRESA = @NUMEMPRESA", "@NUMEMPRESA", TextBox2.Text.Trim).Rows.Count > 0 Then
                Mensaje("Código Existe..!!!")
                TextBox2.Focus()
                Exit Sub
            End If
            TextBox1.Text = Val(Ejecutar("SELECT ISNULL(MAX(CODEMPRESA), 0) + 1 AS CODIGO FROM EMPRESA").Rows(0)(0))
            Ejecutar("INSERT INTO EMPRESA (CODEMPRESA, NUMEMPRESA, DESEMPRESA, RUC, DIRECCION, TELEFONO, CODUSUARIO, FECGRA) VALUES (@CODEMPRESA, @NUMEMPRESA, @DESEMPRESA, @RUC, @DIRECCION, @TELEFONO, @CODUSUARIO, GETDATE())",
                     "@CODEMPRESA", Val(TextBox1.Text), "@NUMEMPRESA", TextBox2.Text.Trim, "@DESEMPRESA", TextBox3.Text.Trim, "@RUC", TextBox4.Text.Trim, "@DIRECCION", TextBox5.Text.Trim, "@TELEFONO", TextBox6.Text.Trim, "@CODUSUARIO", Principal.UsuCodigo)
            Mensaje("Registro guardado correctamente")
        Else
            Ejecutar("UPDATE EMPRESA SET DESEMPRESA = @DESEMPRESA, RUC = @RUC, DIRECCION = @DIRECCION, TELEFONO = @TELEFONO, CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() WHERE CODEMPRESA = @CODEMPRESA",
                     "@DESEMPRESA", TextBox3.Text.Trim, "@RUC", TextBox4.Text.Trim, "@DIRECCION", TextBox5.Text.Trim, "@TELEFONO", TextBox6.Text.Trim, "@CODUSUARIO", Principal.UsuCodigo, "@CODEMPRESA", Val(TextBox1.Text))
            Mensaje("Registro Modificado")
        End If
        TextBox2.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        Mostrar(Val(TextBox1.Text))
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        TextBox2.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        Limpiar()
        CargarDatos = True
        VerificarDatos()
        Mover(Posicion)
        cmdNuevo.Focus()
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) <> 0 Then
            Dim dlg As New frmMensaje
            dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
                If EliminarEmpresa(TextBox1.Text) Then
                    Limpiar()
                    CargarDatos = True
                    VerificarDatos()
                    Mover(Posicion - 1)
                    Mensaje("Registro Eliminado")
                Else
                    Mensaje("Registro no fue Eliminado")
                End If
            End If
            dlg.Dispose()
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Mover(0)
    End Sub
    Public Sub Anterior()
        VerificarDatos()
        Mover(Posicion - 1)
    End Sub
    Public Sub Siguiente()
        VerificarDatos()
        Mover(Posicion + 1)
    End Sub
    Public Sub Ultimo()
        VerificarDatos()
        Mover(ds.Tables(0).Rows.Count - 1)
    End Sub

    Public Sub Buscar()
        Dim frm As New Buscar
        frm.Text = "Buscar Empresa"
        frm.Cargar_Datos(Ejecutar("SELECT CODEMPRESA AS CLAVE, RTRIM(NUMEMPRESA) AS [Número], RTRIM(DESEMPRESA) AS [Descripción] FROM EMPRESA ORDER BY NUMEMPRESA"))
        If frm.ShowDialog() = DialogResult.OK AndAlso frm.FilaSeleccionada IsNot Nothing Then
            VerificarDatos()
            Mostrar(Val(frm.FilaSeleccionada(0)))
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Moves to a row of the company's codes (kept within the list) and shows it.
    ''' </summary>
    Private Sub Mover(ByVal fila As Integer)
        Dim filas As Integer = ds.Tables(0).Rows.Count
        If filas = 0 Then
            Limpiar()
            Exit Sub
        End If
        If fila < 0 Then fila = 0
        If fila > filas - 1 Then fila = filas - 1
        Posicion = fila
        AsignarDatos(ds.Tables(0).Rows(fila).Item("CODEMPRESA"))
    End Sub

    ''' <summary>
    ''' Shows one company by its internal code and keeps the list position on it.
    ''' </summary>
    Public Sub Mostrar(ByVal codigo As Long)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Val(ds.Tables(0).Rows(i).Item("CODEMPRESA")) = codigo Then Posicion = i
        Next
        AsignarDatos(codigo)
    End Sub

    Private Sub AsignarDatos(ByVal codigo As Long)
        Dim DsMover As DataTable = Ejecutar("SELECT RTRIM(NUMEMPRESA) AS NUMEMPRESA, RTRIM(DESEMPRESA) AS DESEMPRESA, RTRIM(RUC) AS RUC, RTRIM(DIRECCION) AS DIRECCION, RTRIM(TELEFONO) AS TELEFONO FROM EMPRESA WHERE CODEMPRESA = @CODEMPRESA", "@CODEMPRESA", codigo)
        Limpiar()
        If DsMover.Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Rows(0)
        TextBox1.Text = codigo
        TextBox2.Text = fila.Item("NUMEMPRESA").ToString
        TextBox3.Text = fila.Item("DESEMPRESA").ToString
        TextBox4.Text = fila.Item("RUC").ToString
        TextBox5.Text = fila.Item("DIRECCION").ToString
        TextBox6.Text = fila.Item("TELEFONO").ToString
    End Sub

    ' The company's data: EMPRESA has no data part of its own, so the screen reads and writes it
    ' with its own parameterised SQL over BD.ABD.
    Private Function Ejecutar(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim cnn As SqlClient.SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlClient.SqlCommand(sql, cnn)
            For i As Integer = 0 To valores.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valores(i)), valores(i + 1))
            Next
            Dim tabla As New DataTable
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(tabla)
            Return tabla
        Finally
            cnn.Close()
        End Try
    End Function

    Private Function DsRecorrerCodigo() As DataSet
        Dim datos As New DataSet
        datos.Tables.Add(Ejecutar("SELECT CODEMPRESA FROM EMPRESA ORDER BY CODEMPRESA"))
        Return datos
    End Function

    Private Function EliminarEmpresa(ByVal codigo As String) As Boolean
        Try
            Ejecutar("DELETE FROM EMPRESA WHERE CODEMPRESA = @CODEMPRESA", "@CODEMPRESA", Val(codigo))
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then Me.SelectNextControl(CType(sender, Control), True, True, False, True)
    End Sub

End Class
