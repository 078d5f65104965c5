' Form for reassigning cheques to a new holder. Load clears the inputs, creates dtCheques and
' fills it from SentCambioPoseedorCheques for the current EmpCodigo; the grid is bound to a
' DataView over that table. The user marks rows through the "Convertir" column, one at a time or
' all at once, and TxtMoneda4 shows the total Monto of the marked cheques. Modificar sends the
' holder text and the view's rows to the same object, then reloads the grid and clears the form.
Imports SentCambioPoseedorCheques
Imports System.Runtime.InteropServices.Marshal
Public Class CambioPoseedorCheque

    ''' <summary>
    ''' Shared by CargarDatos for loading and by Modificar for saving, so both go through one
    ''' instance.
    ''' </summary>
    Dim SentCambioPoseedorCheques As New CambioPoseedorCheques
    Private condicion_guardar As Boolean
    Private dtCodigo As DataTable
    Private dtDescripcion As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub HabilitarBotones()
        Me.cmdModificar.Enabled = True
        Me.cmdLimpiar.Enabled = True
    End Sub
    Public Sub DesabilitarBotones()
        Me.cmdModificar.Enabled = False
        Me.cmdLimpiar.Enabled = False
    End Sub
    ''' <summary>
    ''' Resets the form. Unmarking goes through grid cells, so it reaches every bound row, whatever
    ''' its current sort order.
    ''' </summary>
    Public Sub Limpiar()
        TxtMoneda4.Text = "0"
        txtNombrePoseedor.Text = ""
        Label1.Text = ""
        Me.RadioButton1.Checked = False
        Me.RadioButton2.Checked = False

        For Each row As DataGridViewRow In Me.dgCheques.Rows
            row.Cells("Convertir").Value = False
        Next

        Me.txtNombrePoseedor.Focus()
    End Sub
    Public Sub Texto()
        Me.lbl_totalcheque.Text = "Total Cheque"
        Me.lbl_NombrePoseedor.Text = "Poseedor"
    End Sub
    Private Sub CambioPoseedorCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Limpiar()
        Texto()
        Call AsignarEventos(Me)
        ' MakeTable must run before CargarDatos, which calls Rows.Clear on the existing dtCheques.
        MakeTable()
        CargarDatos()
    End Sub
    Private Sub cmdModificar_Click(sender As Object, e As EventArgs) Handles cmdModificar.Click
        Modificar()

    End Sub
    Private Sub cmdLimpiar_Click(sender As Object, e As EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub
    Public Sub Nuevo()
        Limpiar()
        Me.txtNombrePoseedor.Focus()
    End Sub
    Public Sub Modificar()

        ' Only blankness is checked here; the holder's existence is checked in
        ' txtNombrePoseedor_Validated.
        If txtNombrePoseedor.Text = "" Then
            Mensaje("Debe ingresar poseedor")
            Me.txtNombrePoseedor.Focus()

        Else
            ' The whole view goes to the save call, unmarked rows and their Convertir flags
            ' included. With no rows the save is skipped, but the reload and clear below still
            ' run.
            If dtCheques.DefaultView.Count > 0 Then
                If (SentCambioPoseedorCheques.Modificar(Me.txtNombrePoseedor.Text, dtCheques.DefaultView.ToTable)) Then
                    Mensaje("Cambio de Cheques realizado correctamente")
                Else
                    Mensaje("El cambio de Cheques no se ha podido realizar. Vuelva a intentarlo!!!")
                    Limpiar()
                End If

            End If
            ' Runs after success or failure, so the grid always shows the freshly loaded cheques.
            CargarDatos()
            Me.Limpiar()

        End If
    End Sub
    Private Sub CargarDatos()

        Me.dtCheques.Rows.Clear()
        ' The old table is emptied and then replaced by a newly loaded one. A new DataView is
        ' bound each time so the grid follows the new table.
        Me.dtCheques = Me.SentCambioPoseedorCheques.CargarChequesMibeRen(CStr(EmpCodigo))
        Me.dgCheques.DataSource = New DataView(dtCheques)

    End Sub
    Private Sub MakeTable()
        dtCheques = New DataTable("detChequeCargados")
        dtCheques.Clear()

    End Sub

    Private Sub txtNombrePoseedor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombrePoseedor.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Enter moves focus to the save button.
        If KeyAscii = 13 Then
            Me.cmdModificar.Focus()
        End If

        ' An asterisk opens the holder lookup. A nonzero key means a holder was chosen, and it
        ' fills the tag, text and label. KeyAscii is then set to 0 so the asterisk is never typed.
        If KeyAscii = 42 Then
            Buscar_Tabla("POSEEDORCHEQUES", "NOMBRE", "CODPOSEEDOR_CHEQUES", "CODPOSEEDOR_CHEQUES", "Buscar Poseedor Cheques", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> 0 Then
                Me.txtNombrePoseedor.Tag = Campo_clave_tablas
                Me.txtNombrePoseedor.Text = Campo_numero_tablas
                Me.Label1.Text = Campo_descripcion_tablas
            End If
            KeyAscii = 0
        End If

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Dim monto As Decimal = 0

        ' Checking marks every row and sums Monto. For example, 1000 and 2500 give "3,500", since
        ' N0 rounds to whole units with group separators. Unchecking unmarks every row and leaves
        ' monto at 0, so the total shows "0".
        If RadioButton1.Checked = True Then

            For Each row As DataGridViewRow In dgCheques.Rows
                row.Cells("Convertir").Value = True
                If row.Cells("Convertir").Value Then
                    monto = monto + Convert.ToDecimal(row.Cells("Monto").Value)
                End If
            Next
        Else

            For Each row As DataGridViewRow In dgCheques.Rows
                row.Cells("Convertir").Value = False
            Next
        End If

        TxtMoneda4.Text = monto.ToString("N0")


    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged

        If RadioButton2.Checked = True Then

            For Each row As DataGridViewRow In dgCheques.Rows
                row.Cells("Convertir").Value = False
            Next
        End If

    End Sub
    Dim dtchequesfiltrados As DataTable
    Private Sub dgCheques_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgCheques.CellContentClick

        If e.ColumnIndex = dgCheques.Columns("Convertir").Index Then
            If Not e.RowIndex < 0 Then

                ' The table row is taken from the grid row's bound item, so any sort order of the
                ' grid is followed.
                Dim fila As DataRow = CType(dgCheques.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                ' Any value other than 1 becomes 1, so the click always toggles between 0 and 1.
                If fila("Convertir") = 1 Then
                    fila("Convertir") = 0

                Else
                    fila("Convertir") = 1

                End If

                Dim tot As Decimal = 0
                ' The total is recomputed over every table row rather than adjusted by this one
                ' row, so it cannot drift from the marks.
                For Each rw As DataRow In dtCheques.Rows
                    If rw("Convertir") = 1 Then
                        tot += Convert.ToDecimal(rw("Monto"))
                    End If
                Next
                TxtMoneda4.Text = String.Format("{0:N0}", tot)


            End If

        End If


    End Sub


    Private Sub txtNombrePoseedor_Validated(sender As Object, e As EventArgs) Handles txtNombrePoseedor.Validated
        ' Runs only while saving is enabled and the text is not blank. An unknown code clears the
        ' field and returns focus to it.
        If cmdModificar.Enabled = True Then
            If Me.txtNombrePoseedor.Text.Trim <> "" Then
                If (funcion.Validar_Tabla_cod_string("CODPOSEEDOR_CHEQUES", "POSEEDORCHEQUES", "CODPOSEEDOR_CHEQUES", Me.txtNombrePoseedor.Text.Trim, CStr(EmpCodigo))) = False Then
                    Mensaje("Poseedor no existe!!")
                    txtNombrePoseedor.Focus()
                    txtNombrePoseedor.Text = ""

                End If

            End If
        End If

    End Sub


End Class
