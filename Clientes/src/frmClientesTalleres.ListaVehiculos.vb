' Manages a client's vehicle list: it loads the client's vehicles into a grid, filters them by one
' column, tracks the clicked row and opens appointment, history and new-vehicle forms for that
' row. It also writes a sales-contract row for the report and starts a backup script.
' CargarDatosVehiculo binds one DataTable to both the grid and bsVehiculos, so a filter set on the
' binding source acts on the table's default view, which the grid also shows. A cell click sets
' indVehiculoActual, and every reload resets it to -1, so the appointment and history buttons warn
' until a row is clicked again.
Imports ConexionBD
Imports EnvioMensajes
Imports Utilidades
Imports Redimensionar
Imports System.Data.OleDb

Partial Public Class frmClientesTalleres
    Inherits System.Windows.Forms.Form

    Dim cUtilidades As Utilidades1
    Dim RDM As Redimensionar.Colorear
    Dim cbd As ConexionBD.ConexionBD
    ''' <summary>
    ''' Grid row index set by a cell click and read by the appointment and history buttons.
    ''' </summary>
    Dim indVehiculoActual As Integer = -1
    Dim bsVehiculos As BindingSource

    ''' <summary>
    ''' Inserts a contract row into vcontratos only when both the client row and a ctrlfirma row
    ''' exist. The insert uses a ConexionBD built on the report connection, not on cbd.
    ''' </summary>
    Public Sub ImprimirContratoConfi(conexionInformes As OleDbConnection, codigo As Long)

        Dim plantilla = "Contrato.rpt"
        Dim txt As String = "Select * from clientes where codigo =" & codigo

        Dim dt As DataTableReader = cbd.ConsultaBD_DataTableReader(txt)

        If dt.Read Then

            Dim txt2 = cbd.ConsultaBD_DataTableReader("SELECT * FROM ctrlfirma")
            If txt2.Read Then

                ' Opens the report connection only if it is not already open, and leaves it open
                ' afterwards.
                If conexionInformes.State <> ConnectionState.Open Then
                    conexionInformes.Open()

                End If

                Dim cbdable As New ConexionBD.ConexionBD(conexionInformes, Usuario, Pwd)

                Dim numfac As Integer = cbdable.GrabacionBD("Select * from vcontratos")

                Dim f As String = ""
                Dim f2 As String = ""
                ' The signature image column and the Contrato_FirmaImagen.rpt template are chosen
                ' only when Firma is neither null nor empty; otherwise the template stays
                ' Contrato.rpt.
                If Not IsDBNull(txt2!Firma) Then


                    If txt2!Firma.ToString.Length > 0 Then

                        f = "obtenerfirmaImagenPeq"
                        f2 = "\Imagenes\" & TextoSQL(txt2!Firma) & ControlChars.Quote
                        plantilla = "Contrato_FirmaImagen.rpt"

                    End If
                End If

                txt = "SET DATEFORMAT  'MDY' INSERT INTO VCONTRATOS (numcon, titulo, nombre, apellido1, apellido2, dnicli, direccion, poblacion, telefono," & f & "  ) Values(""CONTRATO DE COMPRAVENTA DE VEHÍCULO"",""" &
                    TextoSQL(dt!Nombre) & """," & ControlChars.Quote &
                    TextoSQL(txt2!Nombre) & """," & ControlChars.Quote &
                    TextoSQL(txt2!Direccion) & ", " & TextoSQL(txt2!Poblacion) & ", " & TextoSQL(txt2!Nif) & ", " & TextoSQL(txt2!Telefonos1) & """,""" & f2 & ")"

                cbdable.GrabacionBD(txt)

            End If
            ' This reader is closed only when the client row was found, because it is only opened
            ' inside that branch.
            txt2.Close()

        End If
        dt.Close()


    End Sub

    Private Shared Function TextoSQL(valor As Object) As String
        ' Doubles every double quote so the value can sit inside a double-quoted SQL literal, so
        ' 12" becomes 12"". Convert.ToString turns DBNull into an empty string.
        Return Convert.ToString(valor).Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
    End Function

    Private Sub btnLimpiarBD_Click(sender As Object, e As EventArgs) Handles btnLimpiarBD.Click
        ' Process.Start returns at once without waiting for the batch file to finish.
        Process.Start(Application.StartupPath & "\LimpiarBBDD\00__COPIA_DE_SEGURIDAD_BD.bat")
    End Sub
    Private Sub btnFichaCliente_Click(sender As Object, e As EventArgs) Handles Button14.Click, PictureBox1.Click
        Dim enviar = New EnvioMensajes.frmMensaje(cbd, cUtilidades, codigo, "")
        enviar.ShowDialog()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        txtWhatsapp.Text = txtMovil.Text

    End Sub

    Private Sub btnNuevoVehiculo_Click(sender As Object, e As EventArgs) Handles btnNuevoVehiculo.Click


        ' 1 = 1 evaluates to True. The list is reloaded after the dialog closes, whatever result
        ' it returns, so an added vehicle shows up.
        Dim frm_GestionVehiculo = Vehiculos.frmPrincipal.Instance(cbd, cUtilidades, codigo, 1 = 1)
        Dim result As DialogResult = frm_GestionVehiculo.ShowDialog()

        CargarDatosVehiculo()
    End Sub
    Public Sub CargarDatosVehiculo()
        ' Reloading replaces the table, so the old row index and plate label no longer apply.
        ' Index -1 means nothing is selected.
        indVehiculoActual = -1
        ' 1 = 0 evaluates to False, which hides the plate label.
        lblMatricula.Visible = 1 = 0
        lblMatricula.Text = ""


        ' Newest vehicles come first because the rows are ordered by FechaGrabacion descending.
        Dim txt = "Select * from vehiculos where idcliente= " & codigo & " order by FechaGrabacion desc"

        Dim dt As DataTable = cbd.ConsultaBD_DataTable(txt)

        gridVehiculos.DataSource = dt
        bsVehiculos.DataSource = dt


    End Sub


    ''' <summary>
    ''' Shows or hides all the vehicle-list controls together.
    ''' </summary>
    Public Sub OcultarMostrarVehiculos(mostrar As Boolean)
        Button16.Visible = mostrar
        gridVehiculos.Visible = mostrar
        Label93.Visible = mostrar
        txtBuscarXMatricula.Visible = mostrar
        cmdHistorico.Visible = mostrar
        btnNuevoVehiculo.Visible = mostrar
        btnCitaVehiculo.Visible = mostrar
        frDirFact.Visible = mostrar

    End Sub

    Public Function Filtrar_DataGridViewVehiculos(texto As String, campo As String) As Integer

        ' Returns 0 before the first load, because no table is bound yet.
        If bsVehiculos.DataSource Is Nothing Then Return 0
        Try

            Dim selectFilter As String = String.Empty
            If texto.Length > 0 Then
                ' LCase makes this match in any casing, and the match clears the filter so every
                ' row shows.
                If LCase(texto) = "havajera, " Then


                    texto = ""
                End If
                ' Brackets, * and % match themselves and quotes are doubled, as in frmSelVehiculo.
                selectFilter = campo & " LIKE '%" & frmSelVehiculo.EscaparLike(texto) & "%'"

            End If
            ' An empty filter removes any earlier filtering.
            bsVehiculos.Filter = selectFilter
            gridVehiculos.DataSource = bsVehiculos.DataSource
            ' Returns the number of rows that pass the filter: with texto "12" on matricula, every
            ' plate containing 12 is counted. Any exception returns 0 instead.
            Return bsVehiculos.Count


        Catch ex As Exception
        End Try
        Return 0
    End Function
    Private Sub btnCitaVehiculo_Click(sender As Object, e As EventArgs) Handles btnCitaVehiculo.Click
        ' Only rows with an index of 0 or above count as a selection.
        If indVehiculoActual >= 0 Then
            Dim matricula As String = gridVehiculos.Rows(indVehiculoActual).Cells("matricula").Value


            ' The agenda receives the client name, the plate and VEHICULOS joined with commas.
            Dim frm_citas As Agenda.frm_General = Agenda.frm_General.Instance(cbd, cUtilidades, txtNombre.Text & ", " & matricula & ", VEHICULOS")
            frm_citas.Show()
        Else
            MsgBox(" ", MsgBoxStyle.Exclamation, "")
        End If
    End Sub
    Private Sub gridVehiculos_Click(sender As Object, e As DataGridViewCellEventArgs) Handles gridVehiculos.CellClick

        ' resaltar fila
        If e.RowIndex >= 0 Then
            indVehiculoActual = e.RowIndex

            lblMatricula.Visible = 1 = 1

            Dim matricula As String = gridVehiculos.Rows(indVehiculoActual).Cells("matricula").Value
            lblMatricula.Text = matricula

            tmrResaltoVehiculos.Enabled = True
            frDirFact.BackColor = RDM.ObtenerColor_Barras

            Button16.BackColor = Color.White


        End If


    End Sub
    ''' <summary>
    ''' Handles both history buttons.
    ''' </summary>
    Private Sub cmdHistorico_Click(sender As Object, e As EventArgs) Handles cmdHistorico.Click, cmdHistoricoTrabajos.Click
        If indVehiculoActual >= 0 Then
            Dim matricula As String = gridVehiculos.Rows(indVehiculoActual).Cells("matricula").Value

            Label92.Text = "Clientes con vehículo Matrícula: " & matricula
            ' The history panel takes Panel3's size plus Panel6's height: with Panel3 at 800×400
            ' and Panel6 50 high, it becomes 800×450.
            frHistoricoVehiculos.Size = Panel3.Size

            frHistoricoVehiculos.Height = frHistoricoVehiculos.Height + Panel6.Height

            frTab.Visible = 1 = 1
            frMasDatos.Visible = 1 = 1
            cmdMasDatos.Visible = 1 = 1
            GroupBox6.Visible = 1 = 1
            frListaClientes.Visible = 1 = 1
            frHistoricoVehiculos.Visible = 1 = 1

            Dim idVehiculo As Long = gridVehiculos.Rows(indVehiculoActual).Cells("idVehiculo").Value

            CargarHistorico(idVehiculo)


        Else
            Dim st = MsgBox(" ", MsgBoxStyle.Exclamation, "")
        End If
    End Sub

End Class
