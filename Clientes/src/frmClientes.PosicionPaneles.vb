' Lays out the client form's panels and sets which extra buttons appear, then handles closing the
' form, opening a help document and searching for a client. PoxicionarVentanas stacks the tab
' panels in one shared rectangle under the tab buttons. It also places the side and email panels,
' and shows or hides the extra toolbar buttons according to the verDemos and verLicencias flags.
' The search handler fills codigo from a modal dialog and reloads the view through VerCliente, or
' starts a new client.
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Dim Utilidades As Utilidades.Utilidades1


    Dim nombredelprograma As String

    ''' <summary>
    ''' Both flags must be True to show the extra buttons; verDemos alone also refreshes the call
    ''' count after a search.
    ''' </summary>
    Dim verDemos As Boolean
    Dim verLicencias As Boolean
    Dim iniciando As Boolean

    'Diseño de ventanas


    '==================================================================================    
    'DISEÑO DE VENTANAS   -------------------->OK<--------------
    '==================================================================================    
    Private Sub PoxicionarVentanas()

        'Tabs fila 
        '------------------------------------------------------------------------------                   
        frPresupuestos.Location = New System.Drawing.Point(0, 0)
        ' Setting Location first forces Left to 0, and Top then places the panel just below the
        ' cmdPresupuestos button.
        frPresupuestos.Top = cmdPresupuestos.Top + cmdPresupuestos.Height

        frPresupuestos.Size = frTab.Size
        Panel8.Location = frPresupuestos.Location
        Panel8.Size = frPresupuestos.Size

        ' Every tab panel copies this location and size, so all of them occupy the same rectangle
        ' as frTab.
        frLlamadas.Location = frPresupuestos.Location
        frLlamadas.Size = frPresupuestos.Size
        frObservaciones.Location = frPresupuestos.Location
        frObservaciones.Size = frPresupuestos.Size
        frEstadisticas.Location = frPresupuestos.Location
        frEstadisticas.Size = frPresupuestos.Size

        frHistEnvios.Location = frPresupuestos.Location
        frHistEnvios.Size = frPresupuestos.Size

        'Más debajo del panel de datos
        '-------------------------------------------
        frMasDatos.Top = cmdMasDatos.Top
        frMasDatos.Left = 0
        frMasDatos.Height = 350
        ' Ends at Panel1's left edge so the two panels do not overlap horizontally.
        frMasDatos.Width = Panel1.Left
        frMasDatos.Visible = False
        frMasDatos.BackColor = Panel3.BackColor

        frEnviarEmail.Visible = False
        frEnviarEmail.Location = frListaClientes.Location

        frDirEnt.Location = frDirFact.Location
        frMensaje.Left = 0

        frRegistros.Left = 0
        frRegistros.Width = frPresupuestos.Width
        frRegistros.BackColor = frPresupuestos.BackColor
        ' Hidden by default; only the verDemos-and-verLicencias branch below shows them again.
        cmdVisor.Visible = False
        cmdRegistroNew.Visible = False
        btnRespuestas.Visible = False
        btnLimpiarBD.Visible = False
        cmdCargarIA.Visible = False

        If verDemos And verLicencias Then

            frPromo.Visible = False
            cmdVisor.Visible = True
            cmdRegistroNew.Visible = True
            cmdBuscarDemosLicencias.BackColor = Color.LightSalmon

            btnRespuestas.Visible = True
            btnLimpiarBD.Visible = True
            cmdCargarIA.Visible = True
            frBotonera.Visible = True
            Botonera2.Visible = True


            ' Brought forward so it draws over the overlapping tab panels.
            frBotonera.BringToFront()


        End If

        ' While starting, a TPVBB program keeps frBotonera's existing color; every other case gets
        ' light grey when starting or Silver afterwards.
        If iniciando Then
            If Not nombredelprograma = "TPVBB" Then
                frBotonera.BackColor = Color.FromArgb(224, 224, 224)
            End If
        Else
            frBotonera.BackColor = Color.Silver

        End If

        ' Copied after the branch so both inner button bars match whichever color frBotonera ended
        ' with.
        Botonera1.BackColor = frBotonera.BackColor
        Botonera2.BackColor = frBotonera.BackColor

    End Sub



    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        ' Set before Close so a caller using ShowDialog receives Cancel.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmdManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The path uses the startup folder and the lowercased title text; Process.Start opens the
        ' existing file with its associated program.
        If IO.File.Exists(Application.StartupPath & "<String>" & LCase(Replace(lblTitulo.Text, "<String>", "")) & "<String>") Then
            Process.Start(Application.StartupPath & "<String>" & LCase(Replace(lblTitulo.Text, "<String>", "")) & "<String>")
        Else
            Dim arrayConfig() As String
            ' ReDim(4) gives five elements, indices 0 to 4, which Join concatenates with no
            ' separator.
            ReDim arrayConfig(4)
            arrayConfig(0) = "<String>"
            arrayConfig(1) = LCase(Replace(lblTitulo.Text, "<String>", ""))
            arrayConfig(2) = "<String>"
            arrayConfig(3) = Application.StartupPath
            arrayConfig(4) = "<String>"

            MsgBox(Join(arrayConfig, ""), vbInformation, "<String>")
        End If

    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click

        Dim f As New frmBuscarClientes(conexion, Utilidades)
        Dim resultado As DialogResult

        resultado = f.ShowDialog()

        If resultado = DialogResult.OK Then
            codigo = f.codigoSeleccionado
            VerCliente()


            If verDemos = True Then ActualizarNumLLamadas()

        Else
            ' On any result other than OK, the dialog's NuevoCliente flag routes to the new-client
            ' handler instead.
            If f.NuevoCliente = True Then cmdNuevo_Click(cmdNuevo, EventArgs.Empty)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its values have been read.
        f.Dispose()

    End Sub


End Class
