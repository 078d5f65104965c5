' Event handlers for the client form that open helper windows and external tools, and load a
' client into the form from several sources. Each load path first stores the chosen code in codigo
' and then calls ConsultaClientes: the bote selection, the distribution label and the registros
' viewer all do this. Button12 fills the regAz panel from the form's fields and hides frBotonera.
' When bote raises CierraBote, frBotonera is shown again. buscaDatosPresupuestoActivamente looks
' up the newest open budget for a store and returns it as one "Numero/Serie" string.
Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private permisosEmpleado As PermisosEmpleado.PermisosEmpleado
    Private utl As Utilidades.Utilidades1
    Private bRebox As Boolean
    ''' <summary>
    ''' Holds only the most recent registros viewer. cmdVisorAzure_Click declares its own local of
    ''' the same name, so it never touches this field.
    ''' </summary>
    Private frVisor As VisorRegistros.frmVisorRegistros
    Private CodTipoEntidad As String

    Private Sub config_bote() Handles bote.CierraBote
        frBotonera.Visible = True
    End Sub

    Private Sub bote_ClickCliente() Handles bote.ClickCliente
        ' A code of zero or below is ignored, so nothing is loaded or refreshed.
        If bote.CodClienteSeleccionado > 0 Then
            'Mod. 28/11/2020. Carga el cliente
            codigo = bote.CodClienteSeleccionado
            ConsultaClientes()
            'Termina mod.
            cmdActualizarRegistrosNuevo_Click(cmdActualizarRegistrosNuevo, Nothing)
        End If
    End Sub

    Private Sub cmdVisorAzure_Click(sender As Object, e As EventArgs) Handles cmdVisorAzure.Click
        Dim frVisor As New VisorAzure.frmVisor(cBD)
        frVisor.Show()
    End Sub

    Private Sub cmdVersionAnterior_Click(sender As Object, e As EventArgs) Handles cmdVersionAnterior.Click
        Dim oProcess As System.Diagnostics.Process
        ' Process.Start passes the target to the shell's default handler, so the file opens in
        ' whatever program is registered for it.
        oProcess = System.Diagnostics.Process.Start("\\srv-files.example\Software\Ultima_Version\Programa.application")
    End Sub


    Private Sub cmdAnalytics_Click(sender As Object, e As EventArgs) Handles cmdAnalytics.Click
        Dim oProcess As System.Diagnostics.Process
        oProcess = System.Diagnostics.Process.Start("https://analytics.google.com/")
    End Sub

    Private Sub cmdMySQL_Click(sender As Object, e As EventArgs) Handles cmdMySQL.Click
        Dim oProcess As System.Diagnostics.Process
        oProcess = System.Diagnostics.Process.Start("https://crm.example/phpmyadmin/")
    End Sub

    Private Sub lblInfoDistribucion_Click(sender As Object, e As EventArgs) Handles lblInfoDistribucion.Click
        ' Tag is an Object, and its value is converted implicitly when it is stored in codigo.
        codigo = lblInfoDistribucion.Tag
        ConsultaClientes()
    End Sub

    ''' <summary>
    ''' Returns "" when there is no matching row or when the concatenated value is DBNull.
    ''' </summary>
    Private Function buscaDatosPresupuestoActivamente(action As String, codTienda As Long) As String
        Dim mSQL As String
        Dim retorno As String
        Dim bd As String
        Dim card As String
        Dim drDatos As DataTableReader

        retorno = ""

        bd = "democrm"
        card = "45673645273645"
        If action <> ACTION_ADVANCED_CUSTOMER Then
        Else
            bd = "democrm"
            card = "45673645273645"
        End If

        ' Only budgets with FinVigor still NULL count as open. For example, Numero 125 with Serie
        ' B produces "125/B".
        mSQL = "SELECT CONCAT(Numero, '/', Serie) AS _Presupuesto FROM " & bd & "." & TB_Presupuesto _
               & " WHERE " & bd & "." & TB_Presupuesto & ".Cliente='" & card & "' " _
               & " AND " & bd & "." & TB_Presupuesto & ".tienda=" & codTienda _
               & " AND " & bd & "." & TB_Presupuesto & ".FinVigor IS NULL "

        ' The client filters apply only when cBD.idCliente is positive. The store filter on
        ' idTienda is added only if cBD.tienda is also positive.
        If cBD.idCliente > 0 Then
            mSQL = mSQL & " AND " & bd & "." & TB_Presupuesto & ".idCliente=" & cBD.idCliente & " "
            mSQL = mSQL & " AND " & bd & "." & TB_Presupuesto & ".idClienteNube=" & cBD.idCliente & " "
            If cBD.tienda > 0 Then mSQL = mSQL & " AND " & bd & "." & TB_Presupuesto & ".idTienda=" & cBD.tienda & " "
        End If

        ' Sorting by Numero descending with LIMIT 1 keeps just the highest-numbered open budget.
        mSQL = mSQL & " ORDER BY Numero DESC LIMIT 1;"
        drDatos = cBD.ConsultaBD_DataTableReader(mSQL)
        If drDatos.Read Then retorno = IIf(IsDBNull(drDatos("_Presupuesto")), "", drDatos("_Presupuesto"))
        ' The reader is closed before the result is returned.
        drDatos.Close()
        buscaDatosPresupuestoActivamente = retorno
    End Function

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        regAz.BackColor = Color.Yellow
        ' The yellow panel is placed at the position of cmdDirFact.
        regAz.Location = cmdDirFact.Location
        regAz.lblPrograma.Text = cbTipoCliente.Text
        regAz.lblPrograma.Tag = cbTipoCliente.SelectedValue

        ' The panel receives the client code currently loaded in the form.
        regAz.idTienda = codigo
        regAz.nombreEmpresa = txtNombre.Text
        regAz.emailEmpresa = txtEmail.Text
        regAz.poblacionEmpresa = txtPobFact.Text
        regAz.paisCliente = cbPais_Fact.Text
        regAz.telefonoCliente = txtTelefono.Text

        ' The panel shares this form's permissions, connection and utilities object.
        regAz.permisos = permisosEmpleado
        regAz.conexionBD = cBD
        regAz.util = utl
        regAz.Visible = True
        frBotonera.Visible = False

        cmdRegistroNew.Visible = True
    End Sub

    Private Sub cmdRegistrosNuevosVisor_Click(sender As Object, e As EventArgs) Handles cmdVisor.Click
        If isLocalVisible(sender.Name) Then
            ' The viewer opens only when both flags are true.
            If bRebox And bLoading Then
                'Posición: arriba izquierda del botón
                Dim p As Point
                Dim s As Size
                p.X = Me.Left + Button10.Left + 2
                p.Y = Me.Top + 38
                s.Width = Me.Width - p.X
                s.Height = Panel2.Height
                Dim frm001_SelPrograma As VisorRegistros.frmSelPrograma
                frm001_SelPrograma = New VisorRegistros.frmSelPrograma(cBD, permisosEmpleado)
                ' A viewer is created only when the program picker closes with OK.
                If frm001_SelPrograma.ShowDialog = Windows.Forms.DialogResult.OK Then
                    frVisor = New VisorRegistros.frmVisorRegistros(cBD, permisosEmpleado, frm001_SelPrograma.codPrograma, frm001_SelPrograma.nomPrograma, frm001_SelPrograma.versionPrograma)
                    ' The lambda captures this local, so a later click that replaces frVisor won't
                    ' redirect this viewer's selections.
                    Dim visorActual As VisorRegistros.frmVisorRegistros = frVisor
                    AddHandler frVisor.SeleccionaCliente, Sub()
                                                              codigo = visorActual.codCliente
                                                              ConsultaClientes()
                                                          End Sub
                    ' Show is non-modal, so several viewers can be open at once.
                    frVisor.Show()
                End If
            End If
        End If
    End Sub
End Class
