' Lists clients whose ENVIADOS flag is 0 in a grid with summary counts, and lets the user pick one
' to correct its email or delete it. A selected client code in codigoSeleccionado links the steps:
' grid clicks or the search dialog set it, cargarGrid uses it to narrow the listing, and the
' update and delete handlers act on it before reloading. The value 1516 is the "nothing selected"
' state, and only codes above it filter the grid or allow an email update.
Imports ConexionBD
Imports ConexionODBC
Imports Utilidades
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Data.OleDb

Public Class frmClientesRenovacion

    Dim bd As ConexionBD.ConexionBD
    Dim ut As Utilidades.Utilidades1

    Dim color As Redimensionar.Colorear

    ''' <summary>
    ''' Starting at 1516 makes the first load show every pending client unfiltered.
    ''' </summary>
    Dim codigoSeleccionado As Long = 1516

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades1)

        bd = _bd
        ut = _ut

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Dim red As New Redimensionar.Redimensionar()
        ' Scales the form from its designed size to the primary screen's working area; it must
        ' follow InitializeComponent so the controls already exist.
        red.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        color = New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        color.ColorearFormulario(Me)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Close()
    End Sub

    Private Sub frmClientesRenovacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarGrid()
    End Sub

    ''' <summary>
    ''' lblTotal counts the grid rows, which are filtered by the selection, while the four count
    ''' queries below ignore codigoSeleccionado and always report totals over all pending clients.
    ''' </summary>
    Private Sub cargarGrid()
        Dim sql As String = "Select IDCLIENTE as Cliente, EMAIL as Email, ENVIADOS as Enviados from FAC_CLIENTES where ENVIADOS = 0"
        If codigoSeleccionado > 1516 Then
            sql += " and IDCLIENTE = " & codigoSeleccionado
        End If
        Dim result As Data.DataTable = bd.ConsultaBD_DataTable(sql)

        gridRegistros.DataSource = result

        lblTotal.Text = "Total: " & gridRegistros.Rows.Count

        sql = "SELECT count(*) as nClientes  from FAC_CLIENTES where ENVIADOS = 0"
        Dim dataR As DataTableReader = bd.ConsultaBD_DataTableReader(sql)
        ' Each count query yields a single row; the reader is closed before the variable is reused
        ' for the next query.
        If dataR.Read Then
            lblTotal1.Text = "Clientes: " & dataR.Item("nClientes")
        End If
        dataR.Close()

        sql = "SELECT count(*) as nClientes  from FAC_CLIENTES where ENVIADOS = 0 AND EMAILOK = 0"
        dataR = bd.ConsultaBD_DataTableReader(sql)
        If dataR.Read Then
            lblTotal2.Text = "EmailOK: " & dataR.Item("nClientes")
        End If
        dataR.Close()

        sql = "SELECT count(*) as nClientes  from FAC_CLIENTES where ENVIADOS = 0 AND Facturacion_Email = 0"
        dataR = bd.ConsultaBD_DataTableReader(sql)
        If dataR.Read Then
            lblTotal3.Text = "Fact_Email: " & dataR.Item("nClientes")
        End If
        dataR.Close()

        sql = "SELECT count(*) as nClientes  from FAC_CLIENTES where ENVIADOS = 0 AND EMAILNOENVIA = 0 AND Facturacion_Email = 0 AND EMAILOK = 0 "
        dataR = bd.ConsultaBD_DataTableReader(sql)
        If dataR.Read Then
            lblTotal4.Text = "Todos: " & dataR.Item("nClientes")
        End If
        dataR.Close()
    End Sub

    Private Sub gridRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick
        Dim r As Integer = e.RowIndex
        If r > -1 Then
            ' The selection is recorded on any cell click, including the Borrar column, so a
            ' delete acts on the clicked row's code.
            codigoSeleccionado = CLng(gridRegistros.Rows(r).Cells("Cliente").Value)
            lblNomCliente.Text = CStr(gridRegistros.Rows(r).Cells("Cliente").Value)
            txtEmail.Text = Convert.ToString(gridRegistros.Rows(r).Cells("Email").Value)
            If gridRegistros.Columns("Borrar").Index = e.ColumnIndex Then
                ' A nonzero result resets the selection to 1516, so the reload shows the full list
                ' instead of filtering to the deleted client.
                If bd.Delete_BD_Local("FAC_CLIENTES", " Where idCLIENTE = " & codigoSeleccionado) <> 0 Then
                    codigoSeleccionado = 1516
                    cargarGrid()
                End If
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If codigoSeleccionado > 1516 Then
            If validarEmail(txtEmail.Text) Then
                ' Single quotes are doubled so an address containing an apostrophe stays a valid
                ' SQL literal.
                Dim resutl As Integer = bd.Update_BD_Local("FAC_CLIENTES", " EMAIL = '" & Replace(txtEmail.Text, "'", "''") & "'", " Where idCLIENTE = " & codigoSeleccionado)
                If resutl <> 0 Then
                    MsgBox("Se ha modificado el Email.", vbInformation, Titulo)
                    cargarGrid()
                End If
            End If
        End If
    End Sub

    Private Function validarEmail(_txt As String) As Boolean
        validarEmail = False
        If _txt.Length > 5 Then
            If _txt.Contains("@") Then
                Dim dato As String = Split(_txt, "@")(0)
                Dim dominio As String = Split(_txt, "@")(1)
                If dato.Length > 1 And dominio.Length > 3 Then
                    If dominio.Contains(".") Then
                        ' Only the first two dot-separated parts are checked, so "x.com.es" passes
                        ' on "x" and "com".
                        If Split(dominio, ".")(0).Length > 0 And Split(dominio, ".")(1).Length > 1 Then
                            validarEmail = True
                        End If
                    End If
                End If
            End If
        End If
        If validarEmail = False Then
            MsgBox("No es un email válido", vbExclamation, "Email no válido")
        End If
    End Function

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim BusClie As New frmBuscarClientes(bd, ut)
        ' On OK, the dialog's code replaces the selection, and the reload filters to it when it is
        ' above 1516.
        If BusClie.ShowDialog = vbOK Then
            codigoSeleccionado = BusClie.codigoSeleccionado
            cargarGrid()
        End If
    End Sub
End Class
