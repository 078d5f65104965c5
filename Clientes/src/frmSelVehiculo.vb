' Dialog for choosing one of a client's vehicles. The constructor stores the connection,
' utilities, sale type and client code, sets the title and colours the form. On load, the client's
' vehicles are read into a DataTable that both the grid and a BindingSource use. Typing in the
' search box filters that table by matricula. The caller reads the result from DialogResult,
' FilaVehiculo and codVehiculo once the dialog closes.
Imports System.Math
Imports System.Data.SqlClient
Imports ConexionBD.ConexionBD
Imports Vehiculos
Imports Utilidades
Imports Redimensionar

Public Class frmSelVehiculo

    Private strConex As ConexionBD.ConexionBD
    Dim codEmpresa As Long
    Dim tarifa As String
    Dim descuento_pp As Single
    Dim tipoIVA As Long

    Dim _porDtoComercial As Double
    Private tipoventa As String
    Private ut As Utilidades.Utilidades1
    ''' <summary>
    ''' Fields are assigned before InitializeComponent so the title can be chosen from tipoventa. A
    ''' sale type that matches none of the constants keeps the designer's title.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _tipoVenta As String, _codCliente As Long)
        strConex = _bd
        ut = _ut
        tipoventa = _tipoVenta
        codEmpresa = _codCliente
        InitializeComponent()
        If tipoventa = SQL_valor Then
            lblTitulo.Text = "Introducción de Venta Diaria (Factura)"
        ElseIf tipoventa = Presupuesto_valor Then
            lblTitulo.Text = "Introducción de Presupuesto"
        ElseIf tipoventa = Albaran_valor Then
            lblTitulo.Text = "Introducción de Albarán"
        ElseIf tipoventa = TicketParking Then
            lblTitulo.Text = "Introducción de Ticket de Parking"
        ElseIf tipoventa = Proforma Then
            lblTitulo.Text = "Introducción de Factura Proforma"
        End If
        If strConex.conexion.ConnectionString.Contains("sb20565441_22") Then
        ElseIf UCase(strConex.conexion.ConnectionString).Contains("B35663776") Then
        End If
        Dim formulario As New Colorear(strConex.conexion, ut.disco_num, ut.proc)
        formulario.ColorearFormulario(Me)
    End Sub
    ''' <summary>
    ''' Only builds the designer controls; the connection, utilities and client code stay unset.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the clicked row index, or Sin_datos when the print button closes the dialog.
    ''' codVehiculo stays 0 unless a row was clicked.
    ''' </summary>
    Public Property FilaVehiculo As Long = 0
    Public Property codVehiculo As Long = 0

    Private Sub frmSelVehiculo_Load(sender As Object, e As EventArgs) Handles Me.Load
        CargarDatosVehiculo()
    End Sub
    ''' <summary>
    ''' TopMost is dropped so the vehicle form can sit above this one. Reloading afterwards shows
    ''' any vehicle added there.
    ''' </summary>
    Private Sub btnNuevoVehiculo_Click(sender As Object, e As EventArgs) Handles btnNuevoVehiculo.Click
        TopMost = False
        Dim _frmVehiculo = frmPrincipal.Instance(strConex, ut, codEmpresa)
        _frmVehiculo.ShowDialog()
        CargarDatosVehiculo()
        TopMost = True
    End Sub

    Public Sub CargarDatosVehiculo()
        Dim sql As String = EmpresaVehiculo & codEmpresa
        Dim tbVehiculos As DataTable = strConex.ConsultaBD_DataTable(sql)
        ' The grid and dvVehiculos share one table, so a filter on the BindingSource is visible in
        ' the grid.
        gridVehiculos.DataSource = tbVehiculos
        dvVehiculos.DataSource = tbVehiculos
    End Sub
    Dim dvVehiculos As BindingSource = New BindingSource()
    ''' <summary>
    ''' Returns the number of matching rows, or 0 when nothing is loaded or the filter throws. Empty
    ''' text clears the filter. Puntos_Vacios becomes the pattern '%%'.
    ''' </summary>
    Function Filtrar_DataGridViewVehiculos(ByVal texto As String, ByVal campo As String) As Integer

        If dvVehiculos.DataSource Is Nothing Then Return 0
        Try
            Dim filtro As String = String.Empty
            If texto.Length > 0 Then
                If LCase(texto) = Puntos_Vacios Then
                    texto = ""
                End If
                filtro = campo & " like '%" & EscaparLike(texto) & "%'"
            End If
            dvVehiculos.Filter = filtro
            gridVehiculos.DataSource = dvVehiculos.DataSource
            Return dvVehiculos.Count
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Wraps bracket, asterisk and percent in brackets so LIKE reads them literally, and doubles
    ''' quotes to keep the literal closed. For example, "50%" becomes "50[%]" and "O'Neil" becomes
    ''' "O''Neil".
    ''' </summary>
    Public Shared Function EscaparLike(ByVal valor As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In valor
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
    Private Sub gridVehiculos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridVehiculos.CellClick
        ' Clicks whose row index is not above Sin_datos are ignored. The index refers to the
        ' filtered rows shown.
        If e.RowIndex > Sin_datos Then
            FilaVehiculo = e.RowIndex
            codVehiculo = CLng(gridVehiculos.Rows(CInt(FilaVehiculo)).Cells("codigovehiculo").Value)
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub btnImprimirTicket_Click(sender As Object, e As EventArgs) Handles btnImprimirOrdenTrabajo.Click
        ' OK with FilaVehiculo set to Sin_datos tells the caller that no vehicle was picked.
        FilaVehiculo = Sin_datos
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Cancel leaves both result properties unchanged.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtBuscarXMatricula_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarXMatricula.TextChanged
        ' Every keystroke reapplies the filter, and the returned count is not used.
        Filtrar_DataGridViewVehiculos(txtBuscarXMatricula.Text, "matricula")
    End Sub
End Class
