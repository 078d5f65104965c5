''' <summary>
''' Lists a customer's unsettled sales headers for a date range in a grid, and lets the user open a
''' ticket or email it as a PDF. Instance hands out one shared form, and FormClosing clears it so
''' the next request builds a new one. On load, the customer's email is read once into
''' destinatarioHistVentas and the sales query runs. A grid click on the Ver column opens the
''' report; a click on Enviar goes to enviarVenta, which needs that stored address.
''' </summary>
Public Class frmHistoricoConsumo

    Private codCli As Long
    Private utilidades As Utilidades.Utilidades1
    Private bd As ConexionBD.ConexionBD
    ''' <summary>
    ''' Shared form returned by Instance; set back to Nothing when the form closes.
    ''' </summary>
    Private Shared vnf As frmHistoricoConsumo
    ''' <summary>
    ''' Set by getEmailCli during Load; enviarVenta sends only when it is longer than three
    ''' characters.
    ''' </summary>
    Private destinatarioHistVentas As String


    ''' <summary>
    ''' Builds the form on the first call; later calls ignore the arguments and just activate and
    ''' return the existing form.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _codCliente As Long) As frmHistoricoConsumo
        Get
            If vnf Is Nothing Then
                vnf = New frmHistoricoConsumo(_bd, _ut, _codCliente)
            Else
                vnf.Activate()
            End If
            Return vnf
        End Get
    End Property

    ''' <summary>
    ''' Fields are assigned before colouring because Colorear reads bd.conexion and the utilidades
    ''' members.
    ''' </summary>
    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1, ByVal _codCliente As Long)
        Me.bd = _bd
        Me.utilidades = _ut
        codCli = _codCliente


        Me.InitializeComponent()

        ' Scales the form from its designed size to the primary screen's working area.
        Dim _newTamaño As New Redimensionar.Redimensionar
        _newTamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width,
                            Screen.PrimaryScreen.WorkingArea.Height)

        Dim color As New Redimensionar.Colorear(bd.conexion, Me.utilidades.disco_num, Me.utilidades.proc)
        color.ColorearFormulario(Me)
    End Sub

    ''' <summary>
    ''' Opens its own connection, fixes the customer code and skips colouring; utilidades stays
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        Me.bd = ConexionBD.ConexionBD.AbrirConexion
        Me.codCli = 82792

        Me.InitializeComponent()

        Dim _newTamaño As New Redimensionar.Redimensionar
        _newTamaño.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width,
                            Screen.PrimaryScreen.WorkingArea.Height)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmHistoricoConsumo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without this, Instance would keep returning the closed form.
        vnf = Nothing
    End Sub

    Private Sub cmdFiltroVentas_Click(sender As Object, e As EventArgs) Handles cmdFiltroVentas.Click
        ' Dates are sent as yyyyMMdd text, and the upper bound gets 23:59:59 so sales made late on
        ' the Hasta day are included; the constant Ver and Enviar columns give CellClick the
        ' columns it looks up by name.
        Dim consulta As String =
            "SELECT top 500 ventas_Cabecera.*, ClientesTarifa.ValorIRPF, ClientesTarifa.IRPF as 'irpf_porcentaje', 
                ClientesTarifa.ValorRecEquiv as 'valrEquiv', ClientesTarifa.RecargoEquivalencia as 'rEquiv_porcentaje', 
                1 as 'Ver',1 as 'Enviar'" & vbCrLf &
            "FROM ventas_Cabecera Left Join ClientesTarifa ON ventas_Cabecera.codCliente = ClientesTarifa.IDCliente " &
                    "AND ventas_Cabecera.tienda = ClientesTarifa.Tienda" & vbCrLf &
            "WHERE ventas_Cabecera.codCliente = " & codCli & " AND ventas_Cabecera.fechaVenta>='" & dtpDesde.Value.ToString("yyyyMMdd") &
                "' and ventas_Cabecera.fechaVenta<='" & dtpHasta.Value.ToString("yyyyMMdd") & " 23:59:59' and ventas_Cabecera.liquidado = 0"

        ' Doubling single quotes keeps an apostrophe in the number inside the SQL literal.
        If txtNumero.Text.Length > 0 Then
            consulta = consulta & " and ventas_Cabecera.numero = '" & txtNumero.Text.Replace("'", "''") & "'"
        End If
        ' A positive connection client id is added as a further filter beside codCli, so rows
        ' return only when both match; the store filter applies only when it too is positive.
        If bd.idCliente > 0 Then
            consulta = consulta & " and ventas_Cabecera.codCliente = " & bd.idCliente
            If bd.tienda > 0 Then
                consulta = consulta & " and ventas_Cabecera.tienda = " & bd.tienda
            End If
        End If

        consulta = consulta & " order by ventas_Cabecera.fechaVenta desc"
        Dim datosVentas As DataTable = bd.ConsultaBD_DataTable(consulta)
        gridVentas.DataSource = datosVentas
    End Sub

    Private Sub frmHistoricoConsumo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Default range runs from two months ago to now.
        dtpDesde.Value = Date.Now.AddMonths(-2)
        dtpHasta.Value = Date.Now
        ' Read before the first query so Enviar clicks already have a recipient.
        destinatarioHistVentas = getEmailCli()


        cmdFiltroVentas_Click(cmdFiltroVentas, Nothing)
    End Sub

    Private Sub gridVentas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridVentas.CellClick
        ' Header clicks have RowIndex -1 and are skipped.
        If gridVentas.RowCount > 0 AndAlso e.RowIndex >= 0 Then
            ' The numero cell is converted to Long here.
            Dim idVenta As Long = gridVentas.Rows(e.RowIndex).Cells.Item("numero").Value

            If e.ColumnIndex = gridVentas.Columns.Item("Ver").Index Then
                Dim _Location As New Point()
                _Location.Y = Me.Top + Me.ClientRectangle.Top + Panel6.Top
                _Location.X = Me.Left + Me.ClientRectangle.Left + Panel6.Left

                ' Opens the report with no output file and True as the last argument, where
                ' enviarVenta passes a path and False.
                Dim mostrarReporte As New ImpresionVentas.MostrarReport(bd, "Tickets de compra",
                                                                        idVenta, "", "", True)
            ElseIf e.ColumnIndex = gridVentas.Columns.Item("Enviar").Index Then
                enviarVenta(idVenta)
            End If
        End If
    End Sub

    Private Sub enviarVenta(ByVal _idVenta As Long)
        If destinatarioHistVentas.Length > 3 Then
            ' IIf(True, ...) always yields "", so sale 1234 gives StartupPath\temp\1234.pdf.
            Dim nombArch As String = Application.StartupPath & "\temp\" & IIf(True, "", "_fac") & _idVenta & ".pdf"
            Dim mostrarReporte As New ImpresionVentas.MostrarReport(bd, "Tickets de compra",
                                                                        _idVenta, nombArch, "", False)

            Dim i As Long = 0
            ' Polls up to 100000 times for the report file to appear, with no pause between
            ' checks.
            Do While i < 100000 And Not System.IO.File.Exists(nombArch)
                i += 1
            Loop

            ' If the file never appears, nothing is sent and no message is shown.
            If System.IO.File.Exists(nombArch) Then
                Dim email As New EnvioEmail.EnviarCorreo(bd, Me.utilidades)
                email.nomArchivo = nombArch
                email.destinatario = destinatarioHistVentas
                email.EnviarVenta(False)
                email.GuardarHistoricoEnvios(codCli, "Ventas", destinatarioHistVentas,
                                             "Envio Presupuesto nº " & _idVenta, 0)
            End If
        Else
            MsgBox("No se puede enviar desde este formulario porque el correo del destinatario no es correcto", MsgBoxStyle.OkOnly, "Atención")
        End If
    End Sub

    Private Function getParametresImpresion() As Size
        Dim valor As Size
        valor.Width = Me.ClientSize.Width
        valor.Height = Panel6.Height
        Return valor
    End Function

    Private Function getLocationPDFBotones() As System.Drawing.Point
        Dim _Location = New Point(0, 0)

        ' Half the extra outer width is taken as the side border, and the rest of the vertical
        ' difference as the title bar: with an outer size of 816x639 and a client size of 800x600,
        ' the side border is 8 and the title bar 31.
        Dim diferencia As Single = (Me.Width - Me.ClientSize.Width) / 2
        Dim heightBorder As Single = (Me.Height - Me.ClientSize.Height) - diferencia
        _Location.Y = heightBorder + Me.Top + Panel6.Top
        _Location.X = diferencia + Me.Left


        Return _Location
    End Function


    Private Function getEmailCli() As String
        ' Stays empty when there is no row or email1 is null, which makes enviarVenta refuse to
        ' send.
        Dim valor = ""
        Dim consultaEmailCliente As String = "select ClientesTarifa.email1 from ClientesTarifa " &
                "where ClientesTarifa.IDCliente=" & codCli
        If bd.idCliente > 0 Then
            consultaEmailCliente = consultaEmailCliente & " and ClientesTarifa.IDCliente=" & bd.idCliente
            If bd.tienda > 0 Then
                consultaEmailCliente = consultaEmailCliente & " and ClientesTarifa.tienda=" & bd.tienda
            End If
        End If
        Dim dt As DataTableReader = bd.ConsultaBD_DataTableReader(consultaEmailCliente)
        ' Only the first row's email1 is used.
        If dt.Read Then
            valor = IIf(IsDBNull(dt("email1")), "", dt("email1"))
        End If
        dt.Close()
        Return valor
    End Function
End Class
