Option Strict Off
Option Explicit On

' Report classes of the range screens outside the main window's menus whose layouts (.rpt) are not
' in the repository: each names its layout like the generated classes beside it, and the data its
' screen hands to SetDataSource is what the Crystal Reports stand-in shows.

''' <summary>
''' Resumen de Devoluciones de Ventas.
''' </summary>
Public Class infRangoDevolucionVenta
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoDevolucionVenta.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoDevolucionVenta.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Registros tintométricos por cliente y fecha.
''' </summary>
Public Class infRangoTintometrico
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoTintometrico.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoTintometrico.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Saldo de clientes por cuenta contable, resumen.
''' </summary>
Public Class infResumenSaldosClientesAgrupadoCtaCble
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infResumenSaldosClientesAgrupadoCtaCble.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infResumenSaldosClientesAgrupadoCtaCble.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Saldo de clientes por cuenta contable, detalle.
''' </summary>
Public Class infResumenSaldosClientesAgrupadoDet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infResumenSaldosClientesAgrupadoDet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infResumenSaldosClientesAgrupadoDet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Clientes.
''' </summary>
Public Class infRangoCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoCliente.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoCliente.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Clientes con deuda.
''' </summary>
Public Class infClientesDeuda
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infClientesDeuda.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infClientesDeuda.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Estado de Cheques por Librador.
''' </summary>
Public Class infEstadoChequeLibrador
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infEstadoChequeLibrador.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infEstadoChequeLibrador.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Cheques cambiados de una solicitud de cambio.
''' </summary>
Public Class infChequesCambiados
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Departamentos de un país.
''' </summary>
Public Class infRangoDepartamento
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoDepartamento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoDepartamento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Ciudades de un departamento.
''' </summary>
Public Class infRangoCiudad
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoCiudad.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoCiudad.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
