Imports ConexionBD
Imports Utilidades
Imports ConexionODBC
Imports EnvioEmail
Imports ServicioCorreos
Imports SMS
Imports VisorAzure
Imports VisorRegistros
Imports System.Threading
Imports PanelTactil
Imports ImpresionVentas
Imports Avisos
Imports Agenda
Imports Comprobaciones
Imports System.Windows.Forms.DataVisualization.Charting
Imports EnvioMensajes
Imports Incidencias
Imports Redimensionar
Imports PermisosEmpleado
Imports VisorRegistros.clsLog

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

End Class
