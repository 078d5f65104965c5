Partial Public Class TipoFormaCobro
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentFormaCobro As New SentFormaCobro.formaCobro
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim CodPlanCuenta As String = "0"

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
        cmdBuscarCodigo.Enabled = True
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
        cmdBuscarCodigo.Enabled = False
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
            ds = sentFormaCobro.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        No.Checked = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False
    End Sub
    Public Sub texto()
        Label1.Text = "Código"
        Label2.Text = "Descripción"
        Label3.Text = "Prioridad"
        Label4.Text = "Cobranzas"
        Label5.Text = "Caja"
        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscarCodigo.Text = "&Buscar"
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
        Tool.SetToolTip(cmdBuscarCodigo, "Busca registros")

        TextBox1.Visible = False
    End Sub
    Private Sub TipoFormaCobro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

    Private Sub cmdBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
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
            If sentFormaCobro.Insertar(TextBox2.Text.Trim, TextBox3.Text.Trim, CodPlanCuenta, IIf(Si.Checked, "1", "0"), IIf(CheckBox1.Checked, 1, 0), IIf(CheckBox2.Checked, 1, 0), Principal.UsuCodigo, Principal.EmpCodigo) <> 0 Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If sentFormaCobro.Modificar(Val(TextBox1.Text), Principal.UsuCodigo, Principal.EmpCodigo, TextBox2.Text.Trim, TextBox3.Text.Trim, CodPlanCuenta, IIf(Si.Checked, "1", "0"), IIf(CheckBox1.Checked, "1", "0"), IIf(CheckBox2.Checked, "1", "0")) Then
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
                If sentFormaCobro.Eliminar(TextBox1.Text) Then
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
        MdBuscador.Buscar_Tabla("TIPOFORMACOBRO", "DESFORCOBRO", "CODFORCOBRO", "NUMFORCOBRO", "Buscar Tipo de Forma de Cobro", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> 0 Then
            TextBox1.Text = MdBuscador.Campo_clave_tablas
            AsignarDataBindsBuscarCodigo(MdBuscador.Campo_clave_tablas)
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODFORCOBRO"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        TextBox1.Text = IIf(parametro_busqueda = 0, "", parametro_busqueda)
        DsMover = sentFormaCobro.DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMFORCOBRO"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.DESFORCOBRO"))
        CheckBox1.DataBindings.Add(New Binding("Tag", DsMover, "Table.COBRANZAS"))
        CheckBox2.DataBindings.Add(New Binding("Tag", DsMover, "Table.CAJA"))
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        CheckBox1.DataBindings.Clear()
        CheckBox2.DataBindings.Clear()
        If DsMover.Tables(0).Rows.Count > 0 AndAlso Val(DsMover.Tables(0).Rows(0).Item("PRIORIDAD") & "") = 1 Then
            Si.Checked = True
        Else
            No.Checked = True
        End If
        CheckBox1.Checked = (Val(CheckBox1.Tag & "") = 1)
        CheckBox2.Checked = (Val(CheckBox2.Tag & "") = 1)
        ' La cuenta contable no se edita aquí; se conserva la que tiene el registro.
        CodPlanCuenta = "0"
        If DsMover.Tables(0).Rows.Count > 0 Then CodPlanCuenta = DsMover.Tables(0).Rows(0).Item("CODPLANCUENTA").ToString
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If cmdGrabar.Enabled = True And cmdGrabar.Text = "&Grabar" And TextBox2.Text.Trim <> "" Then
            If sentfuncion.Validar_Tabla("CODFORCOBRO", "TIPOFORMACOBRO", "NUMFORCOBRO", TextBox2.Text.Trim, Principal.EmpCodigo) = 0 Then
                Mensaje("Código Nuevo!!!")
                TextBox3.Focus()
            Else
                Mensaje("Código Existe..!!!")
                Limpiar()
                TextBox2.Focus()
            End If
        End If
    End Sub
End Class
