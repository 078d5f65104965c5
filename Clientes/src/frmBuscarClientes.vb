''' <summary>
''' A customer search dialog that is reached through one shared instance and returns either a chosen
''' customer code or a request for a new customer. The constructor reads the connection string to
''' decide the mode. In listing mode, Load counts the rows of t_clientes and shows them ten at a
''' time, and the next and previous buttons move limInf through the adapter's paged Fill. Clicking a
''' row puts its codigo_cli in codigoSeleccionado and closes the dialog with OK. Closing the form
''' clears the shared reference, so the next Instance call builds a fresh form.
''' </summary>
Public Class frmBuscarClientes
    Private Shared _instance As frmBuscarClientes

    ''' <summary>
    ''' The arguments are used only when no form exists yet; an existing form is activated and
    ''' returned with the connection and utilities it was first built with.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1) As frmBuscarClientes
        Get
            If _instance Is Nothing Then
                _instance = New frmBuscarClientes(_bd, _ut)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property
    ' PRIVADAS
    Private ver_ 			As Boolean = False
    Private bd      		As ConexionBD.ConexionBD
    Private ut    			As Utilidades.Utilidades1

    ' PUBLICAS
    Public codigoSeleccionado  As Long = -1
    Public NuevoCliente     As Boolean = False

    ' PRIVADAS
    Private adp 			As OleDb.OleDbDataAdapter
    Private ds 				As DataSet
    ''' <summary>
    ''' limInf is the zero-based offset of the first row shown and limSup is the page size, not an
    ''' upper row index.
    ''' </summary>
    Private limInf          As Integer = 0
    Private limSup          As Integer = 10
    ''' <summary>
    ''' Holds the full row count from rellenarDatos and stops the next button from moving past the
    ''' last page.
    ''' </summary>
    Private totResultados   As Integer = 0
    Private distribuidores As Boolean = False


    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1)
        bd = _bd
        ut = _ut

        ' Llamada requerida por el diseñador.
        InitializeComponent()

        Dim RC As New Redimensionar.Redimensionar
        RC.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        ' The match ignores case. ver_ becomes True only when the string contains zmcb or
        ' zmbccrtpv and also one of zmbccrtpv, garravio or zmbccrto, so a zmcb-only connection
        ' leaves the listing off.
        If LCase(bd.conexion.ConnectionString).Contains("zmcb") = True Or LCase(bd.conexion.ConnectionString).Contains("zmbccrtpv") Then
            If LCase(bd.conexion.ConnectionString).Contains("zmbccrtpv") Or
                LCase(bd.conexion.ConnectionString).Contains("garravio") Or
                LCase(bd.conexion.ConnectionString).Contains("zmbccrto") Then

                ver_ = True

            End If
        ElseIf UCase(bd.conexion.ConnectionString).Contains("T_NTJ") Then

        End If

        ' This runs after InitializeComponent because the colouring walks controls that must
        ' already exist.
        Dim CC As New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        CC.ColorearFormulario(Me)


    End Sub
    Private Sub frmBuscarClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ver_ = True Then
            rellenarDatos()
        Else

            Button1.Visible = False
            Button2.Visible = False

            ' With idCliente 0, the frGarraVio frame is placed just under txtPais across the width
            ' of Panel5, and chkDistribuidor is moved below Label15.
            If bd.idCliente = 0 Then
                distribuidores = True
                frGarraVio.Top = txtPais.Top + txtPais.Height
                frGarraVio.Left = 0
                frGarraVio.Width = Panel5.Width
                frGarraVio.BackColor = Panel5.BackColor
                frGarraVio.Visible = True
                chkDistribuidor.Left = Label15.Left
                chkDistribuidor.Top = Label15.Top + Label15.Height + 1
            End If

        End If
    End Sub
    Private Sub frmBuscarClientes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without this reset, Instance would keep returning a form that has already been closed.
        _instance = Nothing
    End Sub
    Private Sub rellenarDatos()
        Dim consulta    As String
        Dim dt As DataTable

        consulta = "select *, '' as codigo_cli from t_clientes"

        ' The full query runs once only to get the total for paging; the adapter then re-runs it
        ' for each page.
        dt = bd.ConsultaBD_DataTable(consulta)
        totResultados = dt.Rows.Count

        ' PREPARAR PARA EL RESTO DE CONSULTAS
        adp = New OleDb.OleDbDataAdapter(consulta, bd.conexion.ConnectionString)

        ds = New DataSet
        ' Loads at most limSup rows starting at row limInf into the CLIENTES table that the grid
        ' is bound to.
        adp.Fill(ds, limInf, limSup, "CLIENTES")

        gridClientes.DataSource = ds.Tables("CLIENTES")

        Me.lblNoHayDatos.Visible = False
        If (Me.gridClientes.RowCount = 0) Then
            Me.lblNoHayDatos.Visible = True
        End If

        If totResultados > 0 Then
            Me.Button1.Visible = True
            Me.Button2.Visible = True
        End If
    End Sub

    Private Sub cmdSiguiente_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With 25 rows, limInf 10 moves to 20 because 20 < 25, but limInf 20 stays at 20 because
        ' 30 is not less than 25, so the last page is simply reloaded.
        If (limInf + limSup < totResultados) Then
            limInf = limInf + limSup
        End If

        ' Clearing first makes the new page replace the rows in the bound table instead of adding
        ' to them.
        ds.Clear()
        adp.Fill(ds, limInf, limSup, "CLIENTES")
    End Sub

    Private Sub cmdAnterior_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Going back from 0 gives -10, which is clamped to the first page.
        limInf = limInf - limSup
        If (limInf < 0) Then
            limInf = 0
        End If

        ds.Clear()
        adp.Fill(ds, limInf, limSup, "CLIENTES")

    End Sub
    Private Sub abrir_garravio()
        Dim msgFormater As String
        msgFormater = "!Información auxiliar en desarrollo!"
        Dim resultado As MsgBoxResult = MsgBox(msgFormater, MsgBoxStyle.YesNo, "Atención requerida")
        If resultado = MsgBoxResult.Yes Then

            Dim f As New VisorAzure.frmVisor(bd, txtLicencia.Text, txtDisco.Text, txtProcesador.Text)
            f.Show()

        End If

    End Sub
#Region "General"
    Private Sub gridClientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridClientes.CellClick
        Dim sV As Long

        sV = e.RowIndex
        ' A header click gives RowIndex -1, and any index outside the row collection is also
        ' rejected.
        If (sV < 0) Or (sV < gridClientes.Rows.Count) = False Then
            sV = -1
        End If

        If sV > -1 Then
            gridClientes.ClearSelection()
            ' Moving the current cell to the clicked row makes CurrentRow point at it before
            ' codigo_cli is read.
            gridClientes.CurrentCell = gridClientes.Rows(sV).Cells("telefono")
            gridClientes.Refresh()
            Me.codigoSeleccionado = gridClientes.CurrentRow.Cells("codigo_cli").Value
            ' Setting DialogResult closes a dialog shown with ShowDialog.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        ' A search runs when at least one of the fourteen fields has text; otherwise a message is
        ' shown and focus returns to the name field.
        If txtNombre.Text.Length > 0 Or
            txtTelefono.Text.Length > 0 Or
            txtCIF.Text.Length > 0 Or
            txtEmail.Text.Length > 0 Or
            txtContacto.Text.Length > 0 Or
            txtDireccion.Text.Length > 0 Or
            txtPoblacion.Text.Length > 0 Or
            txtProvincia.Text.Length > 0 Or
            txtPais.Text.Length > 0 Or
            txtDisco.Text.Length > 0 Or
            txtProcesador.Text.Length > 0 Or
            txtLicencia.Text.Length > 0 Or
            txtSerie.Text.Length > 0 Or
            txtWhatsapp.Text.Length > 0 Then
            buscarClientes()
        Else
            Dim r = MsgBox("Introduzca al menos un dato para realizar la nueva búsqueda", MsgBoxStyle.OkOnly, "Falta de Datos para la nueva búsqueda")
            txtNombre.Focus()
        End If

    End Sub
    Private Sub cmdNuevaBusqueda_Click(sender As Object, e As EventArgs) Handles cmdNuevaBusqueda.Click
        ' Only the nine name and address fields are cleared; disco, procesador, licencia, serie
        ' and whatsapp keep their values.
        txtNombre.Text = ""
        txtTelefono.Text = ""
        txtCIF.Text = ""
        txtEmail.Text = ""
        txtContacto.Text = ""
        txtDireccion.Text = ""
        txtPoblacion.Text = ""
        txtProvincia.Text = ""
        txtPais.Text = ""

    End Sub
#End Region
#Region "TextBoxes"
    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus, txtTelefono.GotFocus, txtCIF.GotFocus, txtEmail.GotFocus,
        txtContacto.GotFocus, txtDireccion.GotFocus, txtPoblacion.GotFocus, txtProvincia.GotFocus, txtPais.GotFocus, txtProcesador.GotFocus, txtDisco.GotFocus, txtWhatsapp.GotFocus
        sender.BackColor = Color.Yellow
    End Sub
    Private Sub txt_KeyPress_Enter(sender As Object, e As KeyPressEventArgs) Handles _
        txtNombre.KeyPress, txtTelefono.KeyPress, txtCIF.KeyPress, txtEmail.KeyPress,
        txtContacto.KeyPress, txtDireccion.KeyPress, txtPoblacion.KeyPress, txtProvincia.KeyPress, txtPais.KeyPress, txtWhatsapp.KeyPress

        ' Pressing Enter in any of these fields runs the same empty-field check as the search
        ' button.
        If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
            cmdBuscar_Click(cmdBuscar, Nothing)
        End If

    End Sub
    Private Sub txt_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus, txtTelefono.LostFocus, txtCIF.LostFocus, txtEmail.LostFocus,
        txtContacto.LostFocus, txtDireccion.LostFocus, txtPoblacion.LostFocus, txtProvincia.LostFocus, txtPais.LostFocus, txtProcesador.LostFocus, txtDisco.LostFocus, txtWhatsapp.LostFocus
        sender.BackColor = Color.White
    End Sub
    Private Sub tmrResalto_Tick(sender As Object, e As EventArgs) Handles tmrResalto.Tick
        ' Each tick switches the label between black and dark red, so it blinks at the timer's
        ' interval.
        If lblSelProd.ForeColor = Color.Black Then
            lblSelProd.ForeColor = Color.DarkRed
        Else
            lblSelProd.ForeColor = Color.Black
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Both buttons close with OK and NuevoCliente set, so the caller must check NuevoCliente
    ''' before it uses codigoSeleccionado.
    ''' </summary>
    Private Sub cmdNuevoCliente_Click(sender As Object, e As EventArgs) Handles Button3.Click, Button4.Click
        Me.NuevoCliente = True
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub txtDisco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDisco.KeyPress
        ' txtDisco is not in the shared Enter handler; here Enter searches only when disco or
        ' procesador already has text.
        If txtDisco.Text.Length > 0 Or
              txtProcesador.Text.Length > 0 Then

            If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
                cmdBuscar_Click(cmdBuscar, Nothing)
            End If

        End If
    End Sub

    Private Sub frmBuscarClientes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown because a focus call made before the form is visible may not take
        ' effect.
        txtNombre.Focus()
    End Sub
End Class
