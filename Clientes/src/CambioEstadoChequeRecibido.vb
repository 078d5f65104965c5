''' <summary>
''' Cambio de estado y de fecha de vencimiento de los cheques recibidos (CHEQUERECIBIDO), a
''' través de SentCambioEstadoChequeRecibido. Los cheques entran por el ingreso de cheques, por
''' eso esta pantalla no tiene alta ni baja.
''' </summary>
Partial Public Class CambioEstadoChequeRecibido
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentCambioEstado As New SentCambioEstadoChequeRecibido.CambioEstadoChequeRecibido
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet

#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
    Public Sub HabilitarBotones()
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdBuscarCodigo.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
        Fecha1.ReadOnly = True
        TextBox8.ReadOnly = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdBuscarCodigo.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
        Fecha1.ReadOnly = False
        TextBox8.ReadOnly = False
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
            ds = sentCambioEstado.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox1.Tag = 0
        TextBox2.Text = ""
        TextBox3.Text = ""
        TxtMoneda1.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox8.Text = ""
        TextBox8.Tag = 0
        TextBox9.Text = ""
        Fecha1.Text = ""
        Label10.Text = ""
        Label11.Text = ""
        Label12.Text = ""
        Label13.Text = ""
    End Sub
    Public Sub texto()
        Label1.Text = "Banco"
        Label2.Text = "Número de Cheque"
        Label3.Text = "Cliente"
        Label4.Text = "Importe"
        Label5.Text = "Moneda"
        Label6.Text = "Fecha de Ingreso"
        Label7.Text = "Fecha de Vencimiento"
        Label8.Text = "Estado del Cheque"
        Label9.Text = "Librador"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar Mod."
        cmdCancelar.Text = "&Cancelar"
        cmdBuscarCodigo.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

        Tool.SetToolTip(cmdModificar, "Modifica el estado y el vencimiento del cheque")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdBuscarCodigo, "Busca cheques")
    End Sub
    Private Sub CambioEstadoChequeRecibido_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        cmdModificar.Focus()
    End Sub
#End Region

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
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

    Private Sub cmdBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        Buscar()
    End Sub

    Public Sub Modificar()
        ' Sin un cheque en pantalla no hay nada que modificar.
        If TextBox2.Text.Trim = "" Then Exit Sub
        DeshabilitarBotones()
        TextBox8.Focus()
    End Sub

    Public Sub Grabar()
        TextBox8_Validated(Nothing, Nothing)
        If Val(TextBox8.Tag & "") = 0 Then
            Mensaje("Debe ingresar un Estado")
            TextBox8.Focus()
            Exit Sub
        End If
        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese la fecha de vencimiento")
            Fecha1.Focus()
            Exit Sub
        End If
        If sentCambioEstado.Modificar(TextBox2.Text.Trim, Val(TextBox1.Tag & ""), Val(TextBox8.Tag & ""), Fecha1.FechaCadena, Principal.UsuCodigo, Principal.EmpCodigo) = True Then
            Mensaje("Registro Modificado")
        Else
            Mensaje("Registro No se Modifico")
            Exit Sub
        End If
        HabilitarBotones()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Tag & ""), TextBox2.Text.Trim)
        cmdModificar.Focus()
    End Sub

    Public Sub Cancelar()
        HabilitarBotones()
        If TextBox2.Text.Trim <> "" Then
            AsignarDataBindsBuscarCodigo(Val(TextBox1.Tag & ""), TextBox2.Text.Trim)
        Else
            Limpiar()
        End If
        cmdModificar.Focus()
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
        MdBuscador.Buscar_Tabla("CHEQUERECIBIDO CH " &
                                "INNER JOIN BANCO B ON B.CODBANCO = CH.CODBANCO " &
                                "INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CH.CODESTADO",
                                "RTRIM(CH.LIBRADOR) + ' - ' + RTRIM(B.DESBANCO)",
                                "B.CODBANCO", "RTRIM(CH.NUMCHEQUE)",
                                "Buscar Cheque", "CH.CODEMPRESA = ",
                                "", "", "CONVERT(VARCHAR(10), CH.FECHAVCTO, 103)", "Vencimiento", "RTRIM(E.DESESTADO)", "Estado", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            AsignarDataBindsBuscarCodigo(Val(MdBuscador.Campo_clave_tablas), MdBuscador.Campo_numero_tablas)
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        ' El banco y el número del cheque actual salen de ds; el resto, de DsRecorrerDescripcion.
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Tag", ds, "Table.CODBANCO"))
        TextBox2.DataBindings.Add(New Binding("Text", ds, "Table.NUMCHEQUE"))
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Tag & ""), TextBox2.Text.Trim)
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal codbanco As Long, ByVal numcheque As String)
        Limpiar()
        If numcheque = "" Then Exit Sub
        TextBox1.Tag = codbanco
        TextBox2.Text = numcheque
        DsMover = sentCambioEstado.DsRecorrerDescripcion(numcheque, codbanco, Principal.EmpCodigo)
        TextBox1.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMBANCO"))
        Label10.DataBindings.Add(New Binding("Text", DsMover, "Table.DESBANCO"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMCLIENTE"))
        Label11.DataBindings.Add(New Binding("Text", DsMover, "Table.CLIENTE"))
        TxtMoneda1.DataBindings.Add(New Binding("Text", DsMover, "Table.IMPORTE"))
        TextBox5.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMMONEDA"))
        Label12.DataBindings.Add(New Binding("Text", DsMover, "Table.DESMONEDA"))
        TextBox6.DataBindings.Add(New Binding("Text", DsMover, "Table.FECHAINGRESO"))
        Fecha1.DataBindings.Add(New Binding("Text", DsMover, "Table.FECHAVENCIMIENTO"))
        TextBox8.DataBindings.Add(New Binding("Tag", DsMover, "Table.CODESTADO"))
        TextBox8.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMESTADO"))
        Label13.DataBindings.Add(New Binding("Text", DsMover, "Table.DESESTADO"))
        TextBox9.DataBindings.Add(New Binding("Text", DsMover, "Table.LIBRADOR"))
        TextBox1.DataBindings.Clear()
        Label10.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        Label11.DataBindings.Clear()
        TxtMoneda1.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        Label12.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        Fecha1.DataBindings.Clear()
        TextBox8.DataBindings.Clear()
        Label13.DataBindings.Clear()
        TextBox9.DataBindings.Clear()
        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
    End Sub

    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                Fecha1.Focus()
                e.Handled = True
            Case 42
                MdBuscador.Buscar_Tabla("ESTADOCHEQUE", "DESESTADO", "CODESTADO", "NUMESTADO", "Buscar Estado Cheque", "", "", "", "", "", "", "", "", "", "", "", "")
                If MdBuscador.Campo_clave_tablas <> "0" Then
                    TextBox8.Tag = MdBuscador.Campo_clave_tablas
                    TextBox8.Text = MdBuscador.Campo_numero_tablas
                    Label13.Text = MdBuscador.Campo_descripcion_tablas
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cmdGrabar.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox8_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.Validated
        If TextBox8.ReadOnly Then Exit Sub
        If TextBox8.Text.Trim = "" Then
            TextBox8.Tag = 0
            Label13.Text = ""
            Exit Sub
        End If
        TextBox8.Tag = sentfuncion.Validar_Tabla("CODESTADO", "ESTADOCHEQUE", "NUMESTADO", TextBox8.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox8.Tag & "") = 0 Then
            Mensaje("El Estado de Cheque ingresado no existe")
            Label13.Text = ""
            TextBox8.Focus()
        Else
            Label13.Text = sentfuncion.Descripcion_Tabla("DESESTADO", "ESTADOCHEQUE", "CODESTADO", TextBox8.Tag.ToString, Principal.EmpCodigo)
        End If
    End Sub

End Class
