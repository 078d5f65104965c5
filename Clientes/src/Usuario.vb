Imports System.Data.SqlClient

''' <summary>
''' Users of the system (Clientes > Seguridad > Usuarios): number, name, password and account level (1:
''' administrator), with the screen's own parameterised SQL over USUARIO.
''' </summary>
Public Class Usuario
    Inherits System.Windows.Forms.Form
    Private sentFuncion As New Funcion.Funcion
    ' Codes of the company's rows in number order, the row shown, and whether a new row is being written.
    Private Codigos As New DataTable
    Private Posicion As Integer = -1
    Private Nuevo As Boolean
    Private Editando As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar = "0" Then Exit Sub
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    Private Sub Usuario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Tool.SetToolTip(cmdNuevo, "Agrega un registro")
        Tool.SetToolTip(cmdModificar, "Modifica el registro")
        Tool.SetToolTip(cmdEliminar, "Elimina el registro")
        Tool.SetToolTip(cmdBuscarCodigo, "Busca un registro")
        Cargar()
        If Codigos.Rows.Count > 0 Then Mostrar(0) Else Limpiar()
        Editar(False)
    End Sub

    ' Runs sql with its @name / value pairs and gives back its rows.
    Private Function Consulta(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataTable
        Dim tabla As New DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir
        Try
            Dim cmd As New SqlCommand(sql, cnn)
            For i As Integer = 0 To parametros.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
            Next
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(tabla)
        Finally
            cnn.Close()
        End Try
        Return tabla
    End Function

    Public Sub Cargar()
        Codigos = Consulta("SELECT CODUSUARIO FROM USUARIO WHERE CODEMPRESA = @EmpCodigo ORDER BY NUMUSUARIO", "@EmpCodigo", EmpCodigo)
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the row at posicion of Codigos.
    ''' </summary>
    Public Sub Mostrar(ByVal posicion As Integer)
        If posicion < 0 Or posicion >= Codigos.Rows.Count Then Exit Sub
        Me.Posicion = posicion
        Dim fila As DataTable = Consulta("SELECT RTRIM(NUMUSUARIO) AS NUMUSUARIO, RTRIM(DESUSUARIO) AS DESUSUARIO, RTRIM(PASSUSUARIO) AS PASSUSUARIO, NIVELCUENTA FROM USUARIO WHERE CODUSUARIO = @Codigo", "@Codigo", Codigos.Rows(posicion)(0))
        If fila.Rows.Count = 0 Then Exit Sub
        Limpiar()
        TextBox1.Text = If(IsDBNull(fila.Rows(0)("NUMUSUARIO")), "", CStr(fila.Rows(0)("NUMUSUARIO")))
        TextBox2.Text = If(IsDBNull(fila.Rows(0)("DESUSUARIO")), "", CStr(fila.Rows(0)("DESUSUARIO")))
        TextBox3.Text = If(IsDBNull(fila.Rows(0)("PASSUSUARIO")), "", CStr(fila.Rows(0)("PASSUSUARIO")))
        TextBox4.Text = If(IsDBNull(fila.Rows(0)("NIVELCUENTA")), "", CStr(fila.Rows(0)("NIVELCUENTA")))
    End Sub

    ''' <summary>
    ''' Opens the fields for writing (the number only for a new row) or closes them.
    ''' </summary>
    Public Sub Editar(ByVal habilitar As Boolean)
        Editando = habilitar
        TextBox1.ReadOnly = Not habilitar
        TextBox2.ReadOnly = Not habilitar
        TextBox3.ReadOnly = Not habilitar
        TextBox4.ReadOnly = Not habilitar
        If habilitar And Not Nuevo Then TextBox1.ReadOnly = True
        cmdGrabar.Enabled = habilitar
        cmdDeshacer.Enabled = habilitar
    End Sub

    Private Sub cmdPrimero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        If Not Editando Then Mostrar(0)
    End Sub

    Private Sub cmdAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        If Not Editando Then Mostrar(Posicion - 1)
    End Sub

    Private Sub cmdSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        If Not Editando Then Mostrar(Posicion + 1)
    End Sub

    Private Sub cmdUltimo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        If Not Editando Then Mostrar(Codigos.Rows.Count - 1)
    End Sub

    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo = True
        Limpiar()
        Editar(True)
        TextBox1.Focus()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Posicion < 0 Then Exit Sub
        Nuevo = False
        Editar(True)
        TextBox2.Focus()
    End Sub

    Private Sub cmdDeshacer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeshacer.Click
        Editar(False)
        Limpiar()
        Mostrar(Posicion)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Grabar() Then Editar(False)
    End Sub

    ''' <summary>
    ''' Writes the fields: a new row (code MAX + 1) or the shown one; the number is unique in the company.
    ''' </summary>
    Public Function Grabar() As Boolean
        If TextBox1.Text.Trim = "" Or TextBox2.Text.Trim = "" Then
            Mensaje("Complete el número y la descripción. Favor Verifique....")
            Return False
        End If
        Dim codigo As Long
        If Nuevo Then
            If Consulta("SELECT CODUSUARIO FROM USUARIO WHERE CODEMPRESA = @EmpCodigo AND NUMUSUARIO = @Numero", "@EmpCodigo", EmpCodigo, "@Numero", TextBox1.Text.Trim).Rows.Count > 0 Then
                Mensaje("Número existente. Favor Verifique....")
                TextBox1.Focus()
                Return False
            End If
            Dim cnn As SqlConnection = New BD.ABD().Abrir
            Try
                codigo = sentFuncion.MaximoMas1("CODUSUARIO", "USUARIO", cnn)
            Finally
                cnn.Close()
            End Try
            Consulta("INSERT INTO USUARIO (CODUSUARIO, CODEMPRESA, CODSUCURSAL, FECGRA, NUMUSUARIO, DESUSUARIO, PASSUSUARIO, NIVELCUENTA) VALUES (@Codigo, @EmpCodigo, @SucCodigo, GETDATE(), @NUMUSUARIO, @DESUSUARIO, @PASSUSUARIO, @NIVELCUENTA)", "@Codigo", codigo, "@EmpCodigo", EmpCodigo, "@SucCodigo", SucCodigo, "@NUMUSUARIO", TextBox1.Text.Trim, "@DESUSUARIO", TextBox2.Text.Trim, "@PASSUSUARIO", TextBox3.Text, "@NIVELCUENTA", Val(TextBox4.Text))
        Else
            codigo = CLng(Codigos.Rows(Posicion)(0))
            Consulta("UPDATE USUARIO SET DESUSUARIO = @DESUSUARIO, PASSUSUARIO = @PASSUSUARIO, NIVELCUENTA = @NIVELCUENTA, FECGRA = GETDATE() WHERE CODUSUARIO = @Codigo", "@Codigo", codigo, "@UsuCodigo", UsuCodigo, "@NUMUSUARIO", TextBox1.Text.Trim, "@DESUSUARIO", TextBox2.Text.Trim, "@PASSUSUARIO", TextBox3.Text, "@NIVELCUENTA", Val(TextBox4.Text))
        End If
        Nuevo = False
        Cargar()
        For i As Integer = 0 To Codigos.Rows.Count - 1
            If CLng(Codigos.Rows(i)(0)) = codigo Then Mostrar(i)
        Next
        Return True
    End Function

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If Posicion < 0 Or Editando Then Exit Sub
        If MsgBox("¿Elimina el registro?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "ElriVo") = MsgBoxResult.Yes Then Eliminar()
    End Sub

    ''' <summary>
    ''' Deletes the shown row and shows the one before it.
    ''' </summary>
    Public Sub Eliminar()
        Consulta("DELETE FROM USUARIO WHERE CODUSUARIO = @Codigo", "@Codigo", Codigos.Rows(Posicion)(0))
        Cargar()
        Limpiar()
        Mostrar(Math.Min(Posicion, Codigos.Rows.Count - 1))
    End Sub

    Private Sub cmdBuscarCodigo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        If Editando Then Exit Sub
        Buscar_Tabla("USUARIO", "DESUSUARIO", "CODUSUARIO", "NUMUSUARIO", "Buscar Usuarios", "", "", "", "", "", "", "", "", "", "", "", "")
        If Campo_clave_tablas <> "0" Then
            For i As Integer = 0 To Codigos.Rows.Count - 1
                If CLng(Codigos.Rows(i)(0)) = Val(Campo_clave_tablas) Then Mostrar(i)
            Next
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = 13 Then TextBox2.Focus()
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = 13 Then TextBox3.Focus()
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = 13 Then TextBox4.Focus()
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) = 13 Then cmdGrabar.Focus()
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

End Class
