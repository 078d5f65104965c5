Imports System.Data.SqlClient

''' <summary>
''' Rango de Comprobantes: the numbers each voucher type takes in a branch and PC (DETPC): the range
''' DESDE..HASTA and the last number used (ULTIMO), which the movement screens advance.
''' </summary>
Public Class RangodeComprobantes
    Inherits System.Windows.Forms.Form

    Private sentFuncion As New Funcion.Funcion
    Private ser As New BD.ABD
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

    Private Sub RangodeComprobantes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Tool.SetToolTip(Me.cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(Me.cmdModificar, "Modifica el registro actual")
        Tool.SetToolTip(Me.cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(Me.cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(Me.cmdbuscar, "Busca registros")
        Limpiar()
        VerificarDatos()
        HabilitarBotones()
    End Sub

    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True : cmdModificar.Enabled = True : cmdGrabar.Enabled = False : cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True : cmdbuscar.Enabled = True
        cmdPrimero.Enabled = True : cmdAnterior.Enabled = True : cmdSiguiente.Enabled = True : cmdUltimo.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False : cmdModificar.Enabled = False : cmdGrabar.Enabled = True : cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False : cmdbuscar.Enabled = False
        cmdPrimero.Enabled = False : cmdAnterior.Enabled = False : cmdSiguiente.Enabled = False : cmdUltimo.Enabled = False
    End Sub

    ''' <summary>
    ''' Empty range for the voucher types of this branch and PC.
    ''' </summary>
    Public Sub Limpiar()
        For Each caja As Control In New Control() {TextBox1, TextBox4, TextBox5, TextBox6, Label21}
            caja.Text = "" : caja.Tag = 0
        Next
        TextBox2.Tag = SucCodigo
        TextBox2.Text = sentFuncion.Descripcion_Tabla("NUMSUCURSAL", "SUCURSAL", "CODSUCURSAL", SucCodigo, EmpCodigo)
        If TextBox2.Text = "0" Then TextBox2.Text = ""
        Label22.Text = SucDescripcion
        TextBox3.Text = IpMaquina
        TextBox1.ReadOnly = False : TextBox2.ReadOnly = False : TextBox3.ReadOnly = False
    End Sub

    Private Sub Codigo(ByVal caja As TextBox, ByVal descripcion As Label, ByVal campoCod As String, ByVal tabla As String, ByVal campoNum As String, ByVal campoDes As String)
        caja.Tag = Val(sentFuncion.Validar_Tabla(campoCod, tabla, campoNum, caja.Text.Trim, EmpCodigo))
        descripcion.Text = If(Val(caja.Tag) = 0, "", sentFuncion.Descripcion_Tabla(campoDes, tabla, campoCod, caja.Tag, EmpCodigo))
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Codigo(TextBox1, Label21, "CODCOMPROBANTE", "TIPOCOMPROBANTE", "NUMTIPOCOMPRO", "DESCOMPROBANTE")
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Codigo(TextBox2, Label22, "CODSUCURSAL", "SUCURSAL", "NUMSUCURSAL", "DESSUCURSAL")
    End Sub

    Private Sub Codigos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress
        Dim caja As TextBox = CType(sender, TextBox)
        If Asc(e.KeyChar) = 13 Then
            Me.SelectNextControl(caja, True, True, True, True)
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 42 Then
            If caja Is TextBox1 Then
                MdBuscador.Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODCOMPROBANTE", "NUMTIPOCOMPRO", "Buscar Tipo de Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            Else
                MdBuscador.Buscar_Tabla("SUCURSAL", "DESSUCURSAL", "CODSUCURSAL", "NUMSUCURSAL", "Buscar Sucursal", "", "", "", "", "", "", "", "", "", "", "", "")
            End If
            If MdBuscador.Campo_clave_tablas <> "0" Then
                caja.Tag = Val(MdBuscador.Campo_clave_tablas)
                caja.Text = MdBuscador.Campo_numero_tablas
                If caja Is TextBox1 Then Label21.Text = MdBuscador.Campo_descripcion_tablas Else Label22.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub Numeros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) And Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

#Region " Menu Superior "
    Private Sub cmdNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Limpiar()
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar"
        TextBox1.Focus()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        If Val(TextBox1.Tag) = 0 Then
            Mensaje("No ha seleccionado registro para modificar...")
            Exit Sub
        End If
        ' Voucher type, branch and PC identify the range and stay as they are.
        TextBox1.ReadOnly = True : TextBox2.ReadOnly = True : TextBox3.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox4.Focus()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        If MsgBox("¿Desea cancelar la operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Rango de Comprobantes") = MsgBoxResult.Yes Then
            Limpiar()
            HabilitarBotones()
        End If
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If Val(TextBox1.Tag) = 0 Then
            Mensaje("No ha seleccionado registro para eliminar...")
            Exit Sub
        End If
        If MsgBox("¿Está seguro de eliminar este Rango?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Rango") = MsgBoxResult.Yes Then
            Ejecutar("DELETE FROM DETPC WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND CODSUCURSAL = @CodSucursal AND IP = @Ip")
            Mensaje("Registro Eliminado exitosamente...")
            Limpiar()
            CargarDatos = True
            VerificarDatos()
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

    Private Sub cmdbuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbuscar.Click
        VerificarDatos()
        MdBuscador.Buscar_Tabla("DETPC D INNER JOIN TIPOCOMPROBANTE TC ON TC.CODCOMPROBANTE = D.CODCOMPROBANTE INNER JOIN SUCURSAL S ON S.CODSUCURSAL = D.CODSUCURSAL", "RTRIM(TC.DESCOMPROBANTE)", "D.CODCOMPROBANTE", "RTRIM(TC.NUMTIPOCOMPRO)", "Buscar Rango de Comprobantes", "D.CODEMPRESA =", "", "", "RTRIM(S.NUMSUCURSAL)", "Sucursal", "RTRIM(D.IP)", "PC", "", "", "", "", "")
        If Val(MdBuscador.Campo_clave_tablas) <> 0 Then
            Mostrar(Val(MdBuscador.Campo_clave_tablas), Val(sentFuncion.Validar_Tabla("CODSUCURSAL", "SUCURSAL", "NUMSUCURSAL", MdBuscador.Campo1_clave, EmpCodigo)), MdBuscador.Campo2_clave)
        End If
    End Sub
#End Region

#Region " Mantención "
    Public Function Validaciones() As Boolean
        If Val(TextBox1.Tag) = 0 Then
            Mensaje("Ingrese el Tipo de Comprobante")
            TextBox1.Focus() : Return False
        End If
        If Val(TextBox2.Tag) = 0 Then
            Mensaje("Ingrese la Sucursal")
            TextBox2.Focus() : Return False
        End If
        If TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese la PC")
            TextBox3.Focus() : Return False
        End If
        If Val(TextBox4.Text) = 0 Or Val(TextBox5.Text) = 0 Then
            Mensaje("Ingrese el Rango de Números")
            TextBox4.Focus() : Return False
        End If
        If Val(TextBox5.Text) < Val(TextBox4.Text) Then
            Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
            TextBox5.Focus() : Return False
        End If
        ' The last number used lies in the range, or just before it while none was used.
        If TextBox6.Text.Trim = "" Then TextBox6.Text = (Val(TextBox4.Text) - 1).ToString
        If Val(TextBox6.Text) < Val(TextBox4.Text) - 1 Or Val(TextBox6.Text) > Val(TextBox5.Text) Then
            Mensaje("El Último Número Usado debe estar dentro del Rango. Favor Verifique....")
            TextBox6.Focus() : Return False
        End If
        If cmdGrabar.Text = "&Grabar" AndAlso CLng(Leer("SELECT COUNT(*) AS CANTIDAD FROM DETPC WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND CODSUCURSAL = @CodSucursal AND IP = @Ip").Rows(0)(0)) > 0 Then
            Mensaje("El Tipo de Comprobante ya tiene Rango para esta Sucursal y PC...")
            TextBox1.Focus() : Return False
        End If
        Return True
    End Function

    Public Sub Grabar()
        If Not Validaciones() Then Exit Sub
        If cmdGrabar.Text = "&Grabar Mod." Then
            Ejecutar("UPDATE DETPC SET DESDE = @Desde, HASTA = @Hasta, ULTIMO = @Ultimo, CODUSUARIO = @CodUsuario, FECGRA = GETDATE() WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND CODSUCURSAL = @CodSucursal AND IP = @Ip")
        Else
            Ejecutar("INSERT INTO DETPC (CODCOMPROBANTE, CODEMPRESA, CODSUCURSAL, IP, DESDE, HASTA, ULTIMO, CODUSUARIO, FECGRA) VALUES (@CodComprobante, @EmpCodigo, @CodSucursal, @Ip, @Desde, @Hasta, @Ultimo, @CodUsuario, GETDATE())")
        End If
        Mensaje("Registro guardado correctamente...")
        HabilitarBotones()
        CargarDatos = True
        Mostrar(Val(TextBox1.Tag), Val(TextBox2.Tag), TextBox3.Text.Trim)
    End Sub

    ''' <summary>
    ''' The statement with the range on screen as its parameters.
    ''' </summary>
    Private Function Comando(ByVal sentencia As String, ByVal cnn As SqlConnection) As SqlCommand
        Dim cmd As New SqlCommand(sentencia, cnn)
        cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
        cmd.Parameters.AddWithValue("@CodComprobante", Val(TextBox1.Tag))
        cmd.Parameters.AddWithValue("@CodSucursal", Val(TextBox2.Tag))
        cmd.Parameters.AddWithValue("@Ip", TextBox3.Text.Trim)
        cmd.Parameters.AddWithValue("@Desde", Val(TextBox4.Text))
        cmd.Parameters.AddWithValue("@Hasta", Val(TextBox5.Text))
        cmd.Parameters.AddWithValue("@Ultimo", Val(TextBox6.Text))
        cmd.Parameters.AddWithValue("@CodUsuario", UsuCodigo)
        Return cmd
    End Function

    Private Sub Ejecutar(ByVal sentencia As String)
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Comando(sentencia, cnn).ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Function Leer(ByVal sentencia As String) As DataTable
        Dim datos As New DataTable
        Dim cnn As SqlConnection = ser.Abrir
        Try
            Dim da As New SqlDataAdapter(Comando(sentencia, cnn))
            da.Fill(datos)
        Finally
            cnn.Close()
        End Try
        Return datos
    End Function

    Public Sub VerificarDatos()
        If CargarDatos Then
            dtCodigo = MdBuscador.LeerTabla("SELECT CODCOMPROBANTE, CODSUCURSAL, RTRIM(IP) AS IP FROM DETPC WHERE CODEMPRESA = @EmpCodigo ORDER BY CODSUCURSAL, CODCOMPROBANTE, IP")
            CargarDatos = False
        End If
    End Sub

    Private Sub AsignarDataBinds()
        If Me.BindingContext(dtCodigo).Count = 0 Then Exit Sub
        Dim fila As DataRowView = CType(Me.BindingContext(dtCodigo).Current, DataRowView)
        Mostrar(Val(fila("CODCOMPROBANTE")), Val(fila("CODSUCURSAL")), fila("IP").ToString)
    End Sub

    Private Sub Mostrar(ByVal codcomprobante As Long, ByVal codsucursal As Long, ByVal ip As String)
        TextBox1.Tag = codcomprobante : TextBox2.Tag = codsucursal : TextBox3.Text = ip
        Dim datos As DataTable = Leer("SELECT ISNULL(DESDE, 0) AS DESDE, ISNULL(HASTA, 0) AS HASTA, ISNULL(ULTIMO, 0) AS ULTIMO FROM DETPC WHERE CODEMPRESA = @EmpCodigo AND CODCOMPROBANTE = @CodComprobante AND CODSUCURSAL = @CodSucursal AND IP = @Ip")
        If datos.Rows.Count = 0 Then Exit Sub
        TextBox1.Text = sentFuncion.Descripcion_Tabla("NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobante, EmpCodigo)
        Label21.Text = sentFuncion.Descripcion_Tabla("DESCOMPROBANTE", "TIPOCOMPROBANTE", "CODCOMPROBANTE", codcomprobante, EmpCodigo)
        TextBox2.Text = sentFuncion.Descripcion_Tabla("NUMSUCURSAL", "SUCURSAL", "CODSUCURSAL", codsucursal, EmpCodigo)
        Label22.Text = sentFuncion.Descripcion_Tabla("DESSUCURSAL", "SUCURSAL", "CODSUCURSAL", codsucursal, EmpCodigo)
        TextBox4.Text = CLng(datos.Rows(0)("DESDE")).ToString
        TextBox5.Text = CLng(datos.Rows(0)("HASTA")).ToString
        TextBox6.Text = CLng(datos.Rows(0)("ULTIMO")).ToString
        TextBox1.ReadOnly = False : TextBox2.ReadOnly = False : TextBox3.ReadOnly = False
    End Sub
#End Region

End Class
