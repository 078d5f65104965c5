' Searches by simulating a click on cmdBuscar once typed text exceeds the limit
' LongitudMaximaControl returns for its box, and focuses txtMatricula when the form appears.
Option Strict Off
Option Explicit On
Imports ConexionBD.ConsultasBD
Imports ContactBusiness


Imports Utilidades.ControlesBase.ControlUpper
Imports Utilidades.ControlesBase
Imports PermisosEmpleado.ComprobarAcceso
Imports Incidencias
Imports GestionConocimiento


Imports Estadisticas.EstadisticasUsuario

Partial Public Class frmBuscarClientesTalleres
    Inherits System.Windows.Forms.Form

    Private Sub txtDisco_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDisco.KeyPress
        ' Or evaluates both checks; Enter searches only while either box is over its limit,
        ' otherwise it is ignored.
        If txtDisco.Text.Length > LongitudMaximaControl(txtDisco) Or txtProcesador.Text.Length > LongitudMaximaControl(txtProcesador) Then
            ' Chr(13) is the carriage return the Enter key sends.
            If eventArgs.KeyChar = Chr(13) Then
                EventoClickBoton(cmdBuscar, TipoEventoBoton.Click)
            End If
        End If
    End Sub

    Private Sub frmBuscarClientesTalleres_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtMatricula.Focus()
    End Sub

    Private Sub txtMatricula_TextChanged(sender As Object, e As EventArgs) Handles txtMatricula.TextChanged
        ' Runs on every change, so each further keystroke past the limit searches again.
        If txtMatricula.Text.Length > LongitudMaximaControl(txtMatricula) Then EventoClickBoton(cmdBuscar, TipoEventoBoton.Click)

    End Sub
End Class
