' Lists the clients stored in clientes_baja and lets the user pick one to recover. The form is
' reached through the shared Instance property, which keeps one open window and reactivates it on
' repeated requests. Loading fills the grid. Aceptar passes the chosen row's code to the database
' helper, stores it in codigoRecuperado and closes with OK. Cancelar or a failed update closes
' with Cancel.
Imports System.ComponentModel
Public Class frmRecuperarCliente
#Region "Declaraciones Inicio"

    Dim bLocal As Boolean

    Dim ut As Utilidades.Utilidades1

    ''' <summary>
    ''' Single shared window, cleared in FormClosed so that a later Instance call builds a fresh
    ''' form.
    ''' </summary>
    Private Shared _instancia As frmRecuperarCliente

    ''' <summary>
    ''' Code of the recovered client; it stays 0 unless Aceptar succeeded.
    ''' </summary>
    Public codigoRecuperado As Long
    Dim bd As ConexionBD.ConexionBD
#End Region

    Public Shared ReadOnly Property Instance(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1) As frmRecuperarCliente
        Get
            ' The arguments are used only when a new form is built; while a form is already open
            ' they are ignored.
            If _instancia Is Nothing Then
                _instancia = New frmRecuperarCliente(_bd, _ut)
            Else
                _instancia.Activate()
            End If

            Return _instancia
        End Get
    End Property
#Region "Inicio"

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)


        bLocal = 0
        codigoRecuperado = 0

        bd = _bd
        ut = _ut


        InitializeComponent()

        Dim r As New Redimensionar.Redimensionar
        ' Rescales the form from its designed size to the primary screen's working area.
        r.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width,
                        Screen.PrimaryScreen.WorkingArea.Height)

        '////////////////////////////////////////////////////
        'PINTAMOS LOS COLORES DEL FORMULARIO EN FUNCION DE LA CONFIGURACION DE LA BBDD
        If LCase(bd.conexion.ConnectionString).Contains("empresa_a") = True Or
           LCase(bd.conexion.ConnectionString).Contains("empresa_b") Then

            If LCase(bd.conexion.ConnectionString).Contains("empresa_b") Or
                LCase(bd.conexion.ConnectionString).Contains("empresa_c") Or
               LCase(bd.conexion.ConnectionString).Contains("empresa_d") Then

                bLocal = 1

            End If
        ElseIf UCase(bd.conexion.ConnectionString).Contains("0_4") Then

        End If
        ' Colours come from the connection and the utility's disk and process values, and are
        ' applied after InitializeComponent so the controls exist.
        Dim c As New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        c.ColorearFormulario(Me)
        '////////////////////////////////////////////////////
    End Sub

#End Region


    Private Sub frmRecuperarCliente_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        mostrarResultado()
    End Sub
    Private Sub mostrarResultado()
        Dim sql As String


        'GRID RESULTADO /////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////


        sql = "SELECT codigo, descripcion FROM clientes_baja"

        Dim dt As DataTable = bd.ConsultaBD_DataTable(sql)
        dt.TableName = "clientes_baja"
        grid_resultado.DataSource = dt

        For i = 0 To grid_resultado.Columns.Count - 1
            grid_resultado.Columns(i).Visible = False
            ' Hides every column, then shows those not named codigo in any letter case. With the
            ' codigo, descripcion query only descripcion stays visible, while Aceptar still reads
            ' the code from the hidden cell.
            If LCase(grid_resultado.Columns(i).Name) = "codigo" = False Then
                grid_resultado.Columns(i).Visible = True
            End If
        Next


    End Sub
    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click

        Dim row As Integer = 0

        If grid_resultado.Rows.Count > 0 Then

            ' With no current row, the first row (index 0) is used.
            If grid_resultado.CurrentRow Is Nothing = False Then
                row = grid_resultado.CurrentRow.Index
            End If
            Dim codigoFichaABorrar As String = grid_resultado.Rows(row).Cells("Codigo").Value.ToString
            '1º-Insertamos en la BBDD
            If bd.Update_BD_Local("clientes_baja", "codigo = " & codigoFichaABorrar, "codigo = " & codigoFichaABorrar) > 0 Then
                MsgBox("Cliente Recuperado Correctamente.", MsgBoxStyle.OkOnly, "Aviso")
                ' The code string is converted implicitly to Long here.
                codigoRecuperado = codigoFichaABorrar
                Me.DialogResult = DialogResult.OK
                Me.Close()

            Else
                MsgBox("Error al recuperar el cliente seleccionado. No existe en la Base de Datos.", MsgBoxStyle.OkOnly, "Aviso")
                Me.DialogResult = DialogResult.Cancel
                Me.Close()

            End If

        End If
    End Sub
    Private Sub frmRecuperarCliente_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A closed form is disposed: the next Instance makes a new one.
        _instancia = Nothing
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        ' Closing raises FormClosed, which releases the shared instance.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
