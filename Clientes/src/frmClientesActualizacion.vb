''' <summary>
''' Lists the clients not yet sent a message (ENVIADOS below 1), narrowed to one program when one is
''' given, and lets the user fix a client's email, delete a client, or send messages to every
''' pending client of the program. The field codClientes holds the current selection and is shared
''' by the grid click, the search dialog and the email update. Every change that succeeds reloads
''' the grid through CargarRegistros. Sending stamps ENVIADOS on each client it reaches, so those
''' clients drop out of the list on the next load.
''' </summary>
Public Class frmClientesActualizacion
    Private conBase As ConexionBD.ConexionBD
    Private ut As Utilidades.Utilidades1
    Private Colorear As Redimensionar.Colorear
    ''' <summary>
    ''' A value of -1 means no client is selected, and the email update runs only when this is above
    ''' 0. It is reset to -1 after a delete.
    ''' </summary>
    Dim codClientes As Long = -1
    ''' <summary>
    ''' Defaults to -1. The grid filters by program only when this is above 0, but sending always
    ''' filters PROGRAMA on this value.
    ''' </summary>
    Dim codProg As Integer

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, Optional _codProg As Integer = -1)
        conBase = _bd
        ut = _ut
        codProg = _codProg

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim rs As New Redimensionar.Redimensionar
        rs.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)

        ' Built after conBase and ut are assigned, because it reads from both.
        Colorear = New Redimensionar.Colorear(conBase.conexion, ut.disco_num, ut.proc)

        Colorear.ColorearFormulario(Me)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub frmClientesActualizacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarRegistros()
    End Sub

#Region "Carga de registros"
    Private Sub CargarRegistros()
        ' The aliases COD_CLIENTE, CLIENTE and EMAIL are read by name in the grid click handler.
        Dim sql As String = "Select FECHA_ALTA,FECHA_NACIMIENTO,COD_CLIENTE,NOMBRE+' '+APELLIDO1+' '+APELLIDO2 CLIENTE, ENVIADOS, EMAIL" & " From CLIENTES WHERE ENVIADOS<1"
        If codProg > 0 Then sql = sql & " AND PROGRAMA=" & codProg
        Dim dtRegistros As DataTable = conBase.ConsultaBD_DataTable(sql)
        gridRegistros.DataSource = dtRegistros
        lblTotal.Text = "Total registros: " & gridRegistros.Rows.Count
    End Sub

    Private Sub gridRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick
        Dim numRegistro As Integer = e.RowIndex
        ' A RowIndex of -1 is a header click, which is ignored.
        If numRegistro > -1 Then
            codClientes = gridRegistros.Rows(numRegistro).Cells("COD_CLIENTE").Value
            lblNomCliente.Text = Convert.ToString(gridRegistros.Rows(numRegistro).Cells("CLIENTE").Value)
            txtEmail.Text = Convert.ToString(gridRegistros.Rows(numRegistro).Cells("EMAIL").Value)

            ' A click on any cell selects the client. Only the column named "Borrar" deletes, at
            ' once and without asking, and the grid reloads only if the delete reports a nonzero
            ' result.
            If gridRegistros.Columns("Borrar").Index = e.ColumnIndex Then
                Dim Valor As Integer = conBase.Delete_BD_Local("CLIENTES", "COD_CLIENTE=" & codClientes)
                If Valor <> 0 Then
                    codClientes = -1
                    CargarRegistros()
                End If
            End If
        End If
    End Sub

#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If codClientes > 0 Then
            If ValidarEmail(txtEmail.Text) Then
                If conBase.Update_BD_Local("CLIENTES", "EMAIL='" & txtEmail.Text.Replace("'", "''") & "'", "COD_CLIENTE=" & codClientes) <> 0 Then
                    MsgBox("Email actualizado correctamente", MsgBoxStyle.Information)
                    CargarRegistros()
                End If
            End If
        End If
    End Sub

    Private Function ValidarEmail(email As String) As Boolean
        Dim valido As Boolean = False
        If email.Length > 0 Then
            If email.Contains("@") Then
                Dim usuario As String = Split(email, "@")(0)
                Dim dominio As String = Split(email, "@")(1)
                If usuario.Length > 0 And dominio.Length > 0 Then
                    If dominio.Contains(".") Then
                        If Split(dominio, ".")(0).Length > 0 And Split(dominio, ".")(1).Length > 0 Then
                            valido = True
                        End If
                    End If
                End If
            End If
        End If
        If valido = False Then MsgBox("El email introducido no es válido", MsgBoxStyle.Exclamation, "Aviso")
        Return valido
    End Function

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        Dim buscaCliente As New frmBuscarClientes(conBase, ut)
        If buscaCliente.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The grid reload does not filter on this code, so the chosen client appears only if
            ' it also meets the ENVIADOS and program filters.
            codClientes = buscaCliente.codigoSeleccionado
            CargarRegistros()
        End If
    End Sub

    Private Sub btnEnviarRenovaciones_Click(sender As Object, e As EventArgs) Handles btnEnviarRenovaciones.Click
        If MsgBox("Desea enviar comunicaciones?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            btnEnviarRenovaciones.BackColor = Color.Yellow
            Dim bloquear As Boolean = True

            Dim sql As String = "Select COD_CLIENTE,FECHA_NACIMIENTO,EMAIL,TIPO_CLIENTE,CONTACTO_TERCERO" & " From Clientes WHERE ENVIADOS<1" & " AND PROGRAMA=" & codProg
            Dim dr As DataTableReader = conBase.ConsultaBD_DataTableReader(sql)

            While dr.Read
                Dim codCliente As Long = dr.Item("COD_CLIENTE")
                Dim FechaNac As String = IIf(IsDBNull(dr.Item("FECHA_NACIMIENTO")), "", dr.Item("FECHA_NACIMIENTO"))
                Dim Email As String = IIf(IsDBNull(dr.Item("EMAIL")), "", dr.Item("EMAIL"))
                ' A null type counts as type 1. Only types above 0 are sent and stamped.
                Dim TipoCliente As Long = IIf(IsDBNull(dr.Item("TIPO_CLIENTE")), 1, dr.Item("TIPO_CLIENTE"))
                Dim NombreTipo As String = ObtenerTipoCliente(TipoCliente)
                Dim Contacto As String = ""
                Dim NombreContacto As String = ""
                BuscarSaludoCliente(NombreTipo, Contacto, NombreContacto)

                If TipoCliente > 0 Then
                    Dim Enviar As New EnvioEmail.EnviarCorreo(conBase, ut, True)
                    Enviar.EnviarMensajeActualizacion(Email, NombreTipo, FechaNac, NombreContacto, TipoCliente)
                    ' Stamping ENVIADOS with the current time keeps this client out of later lists
                    ' and later sends.
                    conBase.Update_BD_Local("CLIENTES", "ENVIADOS=" & Now & " ", "COD_CLIENTE=" & codCliente)
                    bloquear = False
                End If
            End While
            dr.Close()

            ' Disabled only when no client was sent a message in this run.
            If bloquear Then btnEnviarRenovaciones.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' The choice depends on the type name: names containing "Pareja" (matched case-sensitively)
    ''' take the first branch, names containing "colegio" in any case take the second, and all
    ''' others take the third. An empty name leaves both outputs unchanged.
    ''' </summary>
    Private Sub BuscarSaludoCliente(nomTipo As String, ByRef saludo As String, ByRef nombre As String)
        If nomTipo.Length > 0 Then
            If nomTipo.Contains("Pareja") Then
                saludo = "Estimado Sr."
                nombre = "Marta Ortega"
            ElseIf UCase(nomTipo).Contains("COLEGIO") Then
                saludo = "Estimada Sra."
                nombre = "Elena Prieto"
            Else
                saludo = "Estimado Sr."
                nombre = "Carlos Romero"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Receives the type code, as called from the send loop. Returns NOMBRE, or an empty string
    ''' when no row matches or the value is null.
    ''' </summary>
    Function ObtenerTipoCliente(CodCliente As Long) As String
        Dim TipoCliente As String = ""
        Dim sql As String = "Select NOMBRE from VENTAS_TIPO_CLIENTE WHERE COD=" & CodCliente
        Dim dr As DataTableReader = conBase.ConsultaBD_DataTableReader(sql)
        If dr.Read Then
            TipoCliente = IIf(IsDBNull(dr.Item("NOMBRE")), "", dr.Item("NOMBRE"))
        End If
        Return TipoCliente
    End Function

End Class
