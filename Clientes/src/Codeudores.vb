''' <summary>
''' Maintenance of the co-signers (CODEUDORES) of the company, written like EstadoCheque, through
''' SentCodeudores.SentCodeudores. The key is the Cédula (TextBox1); TextBox5 takes the civil status
''' number ("*" searches), its Tag the CODCIVIL.
''' </summary>
Partial Public Class Codeudores
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentCodeudores As New SentCodeudores.SentCodeudores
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
            ds = sentCodeudores.DsRecorrerCodigo(Principal.EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox5.Tag = 0
        Fecha1.Text = ""
        Label7.Text = ""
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
        Tool.SetToolTip(cmdBuscarCodigo, "Busca registros")
    End Sub

    Private Sub Codeudores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
    Private Sub cmdBuscarCodigo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarCodigo.Click
        Buscar()
    End Sub

    Public Sub Nuevo()
        DeshabilitarBotones()
        Limpiar()
        cmdGrabar.Text = "&Grabar"
        TextBox1.Focus()
    End Sub

    Public Sub Modificar()
        If (TextBox1.Text.Trim = "") Then Exit Sub
        TextBox1.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox2.Focus()
    End Sub

    Public Sub Grabar()
        If TextBox1.Text.Trim = "" Then
            Mensaje("Ingrese la Cédula")
            TextBox1.Focus()
            Exit Sub
        End If
        If TextBox2.Text.Trim = "" Or TextBox3.Text.Trim = "" Then
            Mensaje("Ingrese el nombre y el apellido")
            TextBox2.Focus()
            Exit Sub
        End If
        If Fecha1.Mensaje <> "0" Or Fecha1.Text.Trim = "" Then
            Mensaje("Ingrese una fecha de nacimiento válida")
            Fecha1.Focus()
            Exit Sub
        End If
        ValidarEstadoCivil()
        If Val(TextBox5.Tag) = 0 Then
            Mensaje("Ingrese el Estado Civil")
            TextBox5.Focus()
            Exit Sub
        End If
        If cmdGrabar.Text = "&Grabar" Then
            If sentfuncion.Validar_Tabla_cod_string("CEDULA", "CODEUDORES", "CEDULA", TextBox1.Text.Trim, Principal.EmpCodigo) Then
                Mensaje("Código Existe..!!!")
                TextBox1.Focus()
                Exit Sub
            End If
            If sentCodeudores.Insertar(TextBox1.Text.Trim, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, Fecha1.FechaDate, Val(TextBox5.Tag), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Mensaje("Registro guardado correctamente")
            Else
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
        Else
            If sentCodeudores.Modificar(TextBox1.Text.Trim, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, Fecha1.FechaDate, Val(TextBox5.Tag), Principal.UsuCodigo, Principal.EmpCodigo) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        TextBox1.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        Mostrar(TextBox1.Text.Trim)
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        TextBox1.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        Limpiar()
        CargarDatos = True
        VerificarDatos()
        Mover(Posicion)
        cmdNuevo.Focus()
    End Sub

    Public Sub Eliminar()
        If TextBox1.Text.Trim <> "" Then
            Dim dlg As New frmMensaje
            dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
                If sentCodeudores.Eliminar(TextBox1.Text, Principal.EmpCodigo) Then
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
        MdBuscador.Buscar_Tabla_Complejo("CODEUDORES", "(RTRIM(APELLIDO)+' '+RTRIM(NOMBRE))", "CEDULA", "CEDULA", "Buscar Codeudor", "", "", "", "DIRECCION", "Dirección", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            VerificarDatos()
            Mostrar(MdBuscador.Campo_clave_tablas)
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
        AsignarDatos(ds.Tables(0).Rows(fila).Item("CEDULA").ToString.Trim)
    End Sub

    ''' <summary>
    ''' Shows one co-signer by its Cédula and keeps the list position on it.
    ''' </summary>
    Public Sub Mostrar(ByVal codigo As String)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If ds.Tables(0).Rows(i).Item("CEDULA").ToString.Trim = codigo Then Posicion = i
        Next
        AsignarDatos(codigo)
    End Sub

    Private Sub AsignarDatos(ByVal codigo As String)
        Dim DsMover As DataSet = sentCodeudores.DsRecorrerDescripcion(codigo, Principal.EmpCodigo)
        Limpiar()
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = codigo
        TextBox2.Text = fila.Item("NOMBRE").ToString
        TextBox3.Text = fila.Item("APELLIDO").ToString
        TextBox4.Text = fila.Item("DIRECCION").ToString
        If Not IsDBNull(fila.Item("FECHANACIMIENTO")) Then Fecha1.Text = CDate(fila.Item("FECHANACIMIENTO")).ToString("dd/MM/yyyy")
        TextBox5.Text = fila.Item("NUMCIVIL").ToString
        TextBox5.Tag = Val(fila.Item("CODCIVIL").ToString)
        Label7.Text = fila.Item("DESCIVIL").ToString
    End Sub

    ' Looks up the typed civil status number: its code goes to the Tag, its name to Label7.
    Private Sub ValidarEstadoCivil()
        TextBox5.Tag = 0
        Label7.Text = ""
        If TextBox5.Text.Trim = "" Then Exit Sub
        Dim codigo As Long = Val(sentfuncion.Validar_Tabla("CODCIVIL", "ESTADOCIVIL", "NUMCIVIL", TextBox5.Text.Trim, Principal.EmpCodigo))
        If codigo = 0 Then
            Mensaje("El Estado Civil no existe")
        Else
            TextBox5.Tag = codigo
            Label7.Text = sentfuncion.Descripcion_Tabla("DESCIVIL", "ESTADOCIVIL", "CODCIVIL", codigo, Principal.EmpCodigo)
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox2.Focus()
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox3.Focus()
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox4.Focus()
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then Fecha1.Focus()
    End Sub
    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then TextBox5.Focus()
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then cmdGrabar.Focus()
        ' 42 is "*", which opens the search of civil statuses.
        If Asc(e.KeyChar) = 42 Then
            MdBuscador.Buscar_Tabla("ESTADOCIVIL", "DESCIVIL", "CODCIVIL", "NUMCIVIL", "Buscar Estado Civil", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                TextBox5.Tag = Val(MdBuscador.Campo_clave_tablas)
                TextBox5.Text = MdBuscador.Campo_numero_tablas
                Label7.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If cmdGrabar.Enabled Then ValidarEstadoCivil()
    End Sub

End Class
