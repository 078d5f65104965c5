Option Strict Off
Option Explicit On

' Report classes of the main window's Clientes and Extracto de Cuenta menus whose layouts (.rpt) are
' not in the repository: each names its layout like the generated classes beside it, and the data
' its screen hands to SetDataSource is what the Crystal Reports stand-in shows.

''' <summary>
''' Listado Débitos y Créditos.
''' </summary>
Public Class infDebitosCreditos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infDebitosCreditos.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infDebitosCreditos.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Control de Créditos.
''' </summary>
Public Class infControlCreditoClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infControlCreditoClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infControlCreditoClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Planilla de Cobranza y Caja.
''' </summary>
Public Class infControlPlanilla
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infControlPlanilla.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infControlPlanilla.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Notificación de Deuda.
''' </summary>
Public Class infNotificaciones
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infNotificaciones.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infNotificaciones.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Informe Recibo Migrados.
''' </summary>
Public Class InfRendicionMigracion
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "InfRendicionMigracion.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.InfRendicionMigracion.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Uso de Notas de Crédito.
''' </summary>
Public Class infRangoUsoNCE
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoUsoNCE.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoUsoNCE.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
