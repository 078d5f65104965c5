Partial Public Class TipoListaPrecio
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentTipoLista As New sentTipoListaPrecio.TipoListaPrecio
    Dim CargarDatos As Boolean = True
    Dim ds As New DataTable
    Dim DsMover As New DataTable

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
            ds = sentTipoLista.DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox4.Tag = 0
        Label7.Text = ""
        TextBox5.Text = ""
        TextBox5.Tag = 0
        Label8.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
    End Sub
    Public Sub texto()
        Label1.Text = "Código"
        Label2.Text = "Descripción"
        Label3.Text = "Moneda"
        Label4.Text = "Lista Base"
        Label5.Text = "Porcentaje"
        Label6.Text = "Redondeo"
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
    Private Sub TipoListaPrecio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        ' Los códigos se leen de nuevo de lo escrito, como al salir de cada campo.
        TextBox4_Validated(Nothing, Nothing)
        TextBox5_Validated(Nothing, Nothing)
        If TextBox4.Text.Trim <> "" And Val(TextBox4.Tag & "") = 0 Then Exit Sub
        If TextBox5.Text.Trim <> "" And Val(TextBox5.Tag & "") = 0 Then Exit Sub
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
            If sentTipoLista.Insertar(TextBox2.Text.Trim, TextBox3.Text.Trim, Me.Text, Val(TextBox4.Tag & ""), Val(TextBox5.Tag & ""), Numero(TextBox7.Text), Numero(TextBox6.Text), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If sentTipoLista.Modificar(Val(TextBox1.Text), TextBox2.Text.Trim, TextBox3.Text.Trim, Me.Text, Val(TextBox4.Tag & ""), Val(TextBox5.Tag & ""), Numero(TextBox7.Text), Numero(TextBox6.Text), Principal.UsuCodigo, Principal.EmpCodigo) Then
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
            Me.BindingContext(ds).Position = Me.BindingContext(ds).Count - 1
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
                If sentTipoLista.Eliminar(Val(TextBox1.Text), TextBox2.Text.Trim, TextBox3.Text.Trim, Me.Text, Principal.UsuCodigo, Principal.EmpCodigo) Then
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
        Me.BindingContext(ds).Position = 0
        AsignarDataBinds(ds)
    End Sub

    Public Sub Anterior()
        VerificarDatos()
        Me.BindingContext(ds).Position -= 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(ds).Position += 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(ds).Position = Me.BindingContext(ds).Count - 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla("TIPOLISTA", "DESLISTA", "CODLISTA", "NUMLISTA", "Buscar Tipo Lista de Precio", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> 0 Then
            TextBox1.Text = MdBuscador.Campo_clave_tablas
            AsignarDataBindsBuscarCodigo(MdBuscador.Campo_clave_tablas)
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataTable)
        TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "CODLISTA"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Limpiar()
        TextBox1.Text = IIf(parametro_busqueda = 0, "", parametro_busqueda)
        DsMover = sentTipoLista.DsRecorrerDescripcion(parametro_busqueda)
        TextBox2.DataBindings.Add(New Binding("Text", DsMover, "NUMLISTA"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "DESLISTA"))
        TextBox4.DataBindings.Add(New Binding("Tag", DsMover, "CODMONEDA"))
        TextBox4.DataBindings.Add(New Binding("Text", DsMover, "NUMMONEDA"))
        Label7.DataBindings.Add(New Binding("Text", DsMover, "DESMONEDA"))
        TextBox5.DataBindings.Add(New Binding("Tag", DsMover, "CODLISTABASE"))
        TextBox5.DataBindings.Add(New Binding("Text", DsMover, "NUMLISTA1"))
        Label8.DataBindings.Add(New Binding("Text", DsMover, "DESLISTA1"))
        TextBox6.DataBindings.Add(New Binding("Text", DsMover, "PORCENTAJE"))
        TextBox7.DataBindings.Add(New Binding("Text", DsMover, "REDONDEO"))
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        Label7.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        Label8.DataBindings.Clear()
        TextBox6.DataBindings.Clear()
        TextBox7.DataBindings.Clear()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If cmdGrabar.Enabled = True And cmdGrabar.Text = "&Grabar" And TextBox2.Text.Trim <> "" Then
            If sentfuncion.Validar_Tabla("CODLISTA", "TIPOLISTA", "NUMLISTA", TextBox2.Text.Trim, Principal.EmpCodigo) = 0 Then
                Mensaje("Código Nuevo!!!")
                TextBox3.Focus()
            Else
                Mensaje("Código Existe..!!!")
                Limpiar()
                TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If TextBox4.Text.Trim = "" Then
            TextBox4.Tag = 0
            Label7.Text = ""
            Exit Sub
        End If
        TextBox4.Tag = sentfuncion.Validar_Tabla("CODMONEDA", "MONEDA", "NUMMONEDA", TextBox4.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox4.Tag) = 0 Then
            Mensaje("La moneda no existe, ingrese otra")
            Label7.Text = ""
            TextBox4.Focus()
        Else
            Label7.Text = sentfuncion.Descripcion_Tabla("DESMONEDA", "MONEDA", "CODMONEDA", TextBox4.Tag.ToString, Principal.EmpCodigo)
        End If
    End Sub

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If TextBox5.Text.Trim = "" Then
            TextBox5.Tag = 0
            Label8.Text = ""
            Exit Sub
        End If
        TextBox5.Tag = sentfuncion.Validar_Tabla("CODLISTA", "TIPOLISTA", "NUMLISTA", TextBox5.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox5.Tag) = 0 Then
            Mensaje("La lista base no existe, ingrese otra")
            Label8.Text = ""
            TextBox5.Focus()
        Else
            Label8.Text = sentfuncion.Descripcion_Tabla("DESLISTA", "TIPOLISTA", "CODLISTA", TextBox5.Tag.ToString, Principal.EmpCodigo)
        End If
    End Sub

    ' Porcentaje y redondeo van como texto con punto decimal ("12,5" en pantalla es "12.5").
    Private Function Numero(ByVal texto As String) As String
        If texto.Trim = "" Then Return "0"
        Return texto.Trim.Replace(".", "").Replace(",", ".")
    End Function
End Class
