Imports Redimensionar
Imports System.Net.Mail
Imports ConexionBD
Imports System.Data.SqlClient
Imports Microsoft.ReportingServices.RdlExpressions
Imports System.Windows.Forms
Imports Comprobaciones
Imports Clientes_Ventas
Imports ImpresionVentas
Imports Ventas
Imports Incidencias
Imports Agenda
Imports PermisosEmpleado
Imports Utilidades
Imports GestionConocimiento
Imports GestionReparaciones

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

#End Region

End Class
