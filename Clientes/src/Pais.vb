''' <summary>
''' Maintenance of the countries (PAIS) of the company, written like EstadoCheque: navigation over
''' the company's codes, new, modify, delete and search (Buscar_Tabla), through SentPais.Pais.
''' TextBox1 holds the internal code (CODPAIS), TextBox2 the number the user types (NUMPAIS).
''' </summary>
Partial Public Class Pais
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentPais As New SentPais.Pais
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
            ds = sentPais.DsRecorrerCodigo(Principal.EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        CheckBox1.Checked = False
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

    Private Sub Pais_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        Dim prioridad As String = IIf(CheckBox1.Checked, "1", "0")
        If cmdGrabar.Text = "&Grabar" Then
            If sentfuncion.Validar_Tabla("CODPAIS", "PAIS", "NUMPAIS", TextBox2.Text.Trim, Principal.EmpCodigo) <> 0 Then
                Mensaje("Código Existe..!!!")
                TextBox2.Focus()
                Exit Sub
            End If
            TextBox1.Text = sentPais.Insertar(0, Principal.UsuCodigo, Principal.EmpCodigo, TextBox2.Text.Trim, TextBox3.Text.Trim, prioridad)
            Mensaje("Registro guardado correctamente")
        Else
            If sentPais.Modificar(Val(TextBox1.Text), Principal.UsuCodigo, TextBox2.Text.Trim, TextBox3.Text.Trim, prioridad) Then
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
                If sentPais.Eliminar(TextBox1.Text) Then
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
        MdBuscador.Buscar_Tabla("PAIS", "DESPAIS", "CODPAIS", "NUMPAIS", "Buscar País", "", "", "", "", "", "", "", "", "", "", "", "")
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
        AsignarDatos(ds.Tables(0).Rows(fila).Item("CODPAIS"))
    End Sub

    ''' <summary>
    ''' Shows one country by its internal code and keeps the list position on it.
    ''' </summary>
    Public Sub Mostrar(ByVal codigo As Long)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Val(ds.Tables(0).Rows(i).Item("CODPAIS")) = codigo Then Posicion = i
        Next
        AsignarDatos(codigo)
    End Sub

    Private Sub AsignarDatos(ByVal codigo As Long)
        Dim DsMover As DataSet = sentPais.DsRecorrerDescripcion(codigo, Principal.EmpCodigo)
        Limpiar()
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = codigo
        TextBox2.Text = fila.Item("NUMPAIS").ToString
        TextBox3.Text = fila.Item("DESPAIS").ToString
        CheckBox1.Checked = (fila.Item("PRIORIDAD").ToString.Trim = "1")
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox3.Focus()
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then CheckBox1.Focus()
    End Sub
    Private Sub CheckBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CheckBox1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then cmdGrabar.Focus()
    End Sub

End Class
