''' <summary>
''' Report 'Estadístico de Pagos por Cliente': wraps the layout InfEstadisticoPagosClientes.rpt, fed through SetDataSource.
''' </summary>
Public Class InfEstadisticoPagosClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "InfEstadisticoPagosClientes.rpt"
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
            Return "Reportes.InfEstadisticoPagosClientes.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
