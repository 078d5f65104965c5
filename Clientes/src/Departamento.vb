''' <summary>
''' Maintenance of the departments (DEPARTAMENTO) of the company, written like EstadoCheque, through
''' SentDepartamento.Departamento. TextBox4 takes the country's number ("*" searches), its Tag the CODPAIS.
''' </summary>
Partial Public Class Departamento
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentDepartamento As New SentDepartamento.Departamento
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
            ds = sentDepartamento.DsRecorrerCodigo(Principal.EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox4.Tag = 0
        Label5.Text = ""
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

    Private Sub Departamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        ValidarPais()
        If Val(TextBox4.Tag) = 0 Then
            Mensaje("Ingrese un País")
            TextBox4.Focus()
            Exit Sub
        End If
        If cmdGrabar.Text = "&Grabar" Then
            If sentfuncion.Validar_Tabla("CODDEPARTAMENTO", "DEPARTAMENTO", "NUMDEPARTAMENTO", TextBox2.Text.Trim, Principal.EmpCodigo) <> 0 Then
                Mensaje("Código Existe..!!!")
                TextBox2.Focus()
                Exit Sub
            End If
            TextBox1.Text = sentDepartamento.Insertar(0, Principal.UsuCodigo, Principal.EmpCodigo, TextBox2.Text.Trim, TextBox3.Text.Trim, CStr(TextBox4.Tag))
            Mensaje("Registro guardado correctamente")
        Else
            If sentDepartamento.Modificar(Val(TextBox1.Text), Principal.UsuCodigo, TextBox2.Text.Trim, TextBox3.Text.Trim, CStr(TextBox4.Tag)) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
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
                If sentDepartamento.Eliminar(TextBox1.Text) Then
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
        MdBuscador.Buscar_Tabla("DEPARTAMENTO", "DESDEPARTAMENTO", "CODDEPARTAMENTO", "NUMDEPARTAMENTO", "Buscar Departamento", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            VerificarDatos()
            Mostrar(Val(MdBuscador.Campo_clave_tablas))
        End If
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
        AsignarDatos(ds.Tables(0).Rows(fila).Item("CODDEPARTAMENTO"))
    End Sub

    ''' <summary>
    ''' Shows one department by its internal code and keeps the list position on it.
    ''' </summary>
    Public Sub Mostrar(ByVal codigo As Long)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Val(ds.Tables(0).Rows(i).Item("CODDEPARTAMENTO")) = codigo Then Posicion = i
        Next
        AsignarDatos(codigo)
    End Sub

    Private Sub AsignarDatos(ByVal codigo As Long)
        Dim DsMover As DataSet = sentDepartamento.DsRecorrerDescripcion(codigo, Principal.EmpCodigo)
        Limpiar()
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = codigo
        TextBox2.Text = fila.Item("NUMDEPARTAMENTO").ToString
        TextBox3.Text = fila.Item("DESDEPARTAMENTO").ToString
        TextBox4.Text = fila.Item("NUMPAIS").ToString
        ValidarPais()
    End Sub

    ' Looks up the typed country number: its code goes to the Tag, its name to Label5.
    Private Sub ValidarPais()
        TextBox4.Tag = 0
        Label5.Text = ""
        If TextBox4.Text.Trim = "" Then Exit Sub
        Dim codigo As Long = Val(sentfuncion.Validar_Tabla("CODPAIS", "PAIS", "NUMPAIS", TextBox4.Text.Trim, Principal.EmpCodigo))
        If codigo = 0 Then
            Mensaje("El País no existe")
        Else
            TextBox4.Tag = codigo
            Label5.Text = sentfuncion.Descripcion_Tabla("DESPAIS", "PAIS", "CODPAIS", codigo, Principal.EmpCodigo)
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox3.Focus()
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox4.Focus()
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then cmdGrabar.Focus()
        ' 42 is "*", which opens the search of countries.
        If Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("PAIS", "DESPAIS", "CODPAIS", "NUMPAIS", "Buscar País", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(MdBuscador.Campo_clave_tablas)
                TextBox4.Text = MdBuscador.Campo_numero_tablas
                Label5.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If cmdGrabar.Enabled Then ValidarPais()
    End Sub

End Class
