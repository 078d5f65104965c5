Imports Funcion.Varios
Imports System.Security.Permissions
Imports System.Globalization.CultureInfo
Imports vbButtonBar
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Partial Public Class MdiClientes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


End Class
