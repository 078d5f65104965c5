' A year-based window that fills a year combo box and reloads its grid (through CargarGrid) for
' the chosen year, starting with the current calendar year. Only one copy is open at a time: the
' shared Instance property creates or reuses it, and the FormClosed handler clears it.
' ObtenerListaDeProgramas reads program codes for a year and looks up each name with a separate
' query through ObtenerNombreDeProgramas. Two buttons open modal report dialogs that reuse the
' same database connection.
Imports System.ComponentModel
Imports ConexionBD
Imports Utilidades

Public Class frmComprobarRenoVaciones
    Private login_naranja As Boolean = True
    Private Shared _instance As frmComprobarRenoVaciones
    Dim miUt As Utilidades1

    Private consDojo As String = CStr("usuario1@correo.example")
    Private consDojo20 As String = CStr("usuario2@correo.example")

    Dim BD As ConexionBD.ConexionBD
    ''' <summary>
    ''' Only the first call uses the arguments; later calls return the existing form and bring it to
    ''' the front.
    ''' </summary>
    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades1) As frmComprobarRenoVaciones
        Get
            If _instance Is Nothing Then
                _instance = New frmComprobarRenoVaciones(_bd, _ut)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property


    ''' <summary>
    ''' BD and miUt are assigned before anything else, because the coloring step at the end reads
    ''' both.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades1)
        BD = _bd
        miUt = _ut
        InitializeComponent()

        ' Resizing runs after InitializeComponent so the designer's controls exist and can be
        ' scaled to the primary screen's working area.
        Dim f As New Redimensionar.Redimensionar
        f.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        If LCase(BD.conexion.ConnectionString).Contains(CStr("BU6_5625_OAMCopia")) = True _
            Or LCase(BD.conexion.ConnectionString).Contains(CStr("befce27a-0176-4ec3-be1f-53a39458a741")) Then

            If LCase(BD.conexion.ConnectionString).Contains(CStr("befce27a-0176-4ec3-be1f-53a39458a741")) _
                Or LCase(BD.conexion.ConnectionString).Contains(CStr("39bf7b95-d402-47a7-b12a-e2322dadcb7d")) Or LCase(BD.conexion.ConnectionString).Contains(CStr("2bbc01c3-b2b5-4763-8c1a-88bdae21fbf3")) Then login_naranja = True
        ElseIf UCase(BD.conexion.ConnectionString).Contains(CStr("BU7904")) Then

        End If
        Dim COLOR As New Redimensionar.Colorear(BD.conexion, miUt.disco_num, miUt.proc) : COLOR.ColorearFormulario(Me)
    End Sub


    ''' <summary>
    ''' The combo is filled first, but the grid is always loaded for the current calendar year, not
    ''' read from the combo.
    ''' </summary>
    Private Sub frmComprobarRenoVaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarAnyo()
        CargarGrid(Date.Now.Year)
    End Sub

    Sub cargarAnyo()
        Dim sql = CStr("DE_BE01")
        Dim _dt = BD.ConsultaBD_DataTable(sql)
        ' With no rows the combo stays unbound and empty, so the refresh button then does nothing.
        If _dt.Rows.Count > 0 Then
            cbAnyo.DataSource = _dt
            cbAnyo.DisplayMember = CStr("DE_BE06")
            cbAnyo.ValueMember = CStr("DE_BE06")
            cbAnyo.SelectedValue = Date.Now.Year
        End If
    End Sub

    Function ObtenerListaDeProgramas(anyo As Integer) As List(Of programa)
        Dim codigoAnterior As Integer = -1
        Dim programas As New List(Of programa)
        Dim sql As String = CStr("DE_BE02") & anyo
        Dim dr = BD.ConsultaBD_DataTableReader(sql)

        While dr.Read

            ' Duplicates are skipped only when they are adjacent: codes read as 5, 5, 7, 5 give
            ' three entries (5, 7, 5).
            If codigoAnterior <> dr(CStr("DE_BE03")) Then
                Dim _p As New programa
                _p.codigo = dr(CStr("DE_BE03"))
                ' Each new code runs its own name query while the outer reader is still open.
                _p.nombre = ObtenerNombreDeProgramas(_p.codigo)
                programas.Add(_p)
            End If

            codigoAnterior = dr(CStr("DE_BE03"))

        End While
        dr.Close()
        ' Sorting by name happens after collection, so the order the rows came in only affects
        ' duplicate removal.
        programas = programas.OrderBy(Function(p) p.nombre).ToList
        Return programas
    End Function
    Function ObtenerNombreDeProgramas(codProd As Integer) As String
        Dim sNombre As String = CStr("")
        Dim sql As String = CStr("DE_BE04") & codProd
        Dim dr = BD.ConsultaBD_DataTableReader(sql)
        ' If no row matches, the name stays an empty string.
        If dr.Read Then sNombre = dr(CStr("DE_VP04"))
        dr.Close()
        Return sNombre
    End Function
    Private Sub frmComprobarRenoVaciones_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A closed form is disposed: the next Instance makes a new one.
        _instance = Nothing
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        MyBase.Close()
    End Sub
    Private Sub cmdActualizarA_o_Click(sender As Object, e As EventArgs) Handles cmdActualizarAño.Click
        If cbAnyo.Text.Length > 0 Then CargarGrid(CInt(cbAnyo.Text))
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each report dialog is modal and is disposed as soon as it closes.
        Dim frm As New VisorRegistros.frmFacturasXPaisesXMeses(BD, True)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New VisorRegistros.frmFacturasProgramasXPaises(BD, True)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Class programa
        Public Property codigo As Integer
        Public Property nombre As String
    End Class

End Class
