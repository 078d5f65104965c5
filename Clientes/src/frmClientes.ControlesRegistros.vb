Imports System.Data.SqlClient
Imports ConexionBD.Conexion
Imports ConexionBD
Imports System.Net.Mail
Imports EnvioEmail
Imports EnvioMensajes.EnviarSMS
Imports EnvioMensajes
Imports GestionConocimiento
Imports System.Data.OleDb
Imports FacturacionElectronicaPV
Imports ImpresionVentas

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

End Class
