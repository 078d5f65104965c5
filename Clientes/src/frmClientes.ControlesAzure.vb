Imports System.Math
Imports System.Threading
Imports ConexionBD
Imports PanelTactil
Imports Utilidades
Imports System.ServiceModel
Imports EnvioEmail
Imports EnvioMensajes
Imports ServicioCorreos
Imports ImpresionDocs
Imports VentasTactil
Imports Ventas
Imports Permisos
Imports VentanasSatClientes
Imports VentanasAdmin
Imports Impresion_Ventas
Imports CorreosWebs.EmailsFormatos
Imports WebMensajes

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    ' ****************************************************************************************
    ' ******************************** CLIENTES **********************************************
    ' ****************************************************************************************

End Class
