''' <summary>
''' Report 'Listado de Cotización de Monedas': wraps the layout infRangoMonedaCotizacion.rpt, fed through SetDataSource.
''' </summary>
Public Class infRangoMonedaCotizacion
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoMonedaCotizacion.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Clientes.infRangoMonedaCotizacion.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
