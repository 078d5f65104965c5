''' <summary>
''' Report 'Débitos por Tipo de Comprobante': wraps the layout infRangoDebitoTipoComprobante.rpt, fed through SetDataSource.
''' </summary>
Public Class infRangoDebitoTipoComprobante
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoDebitoTipoComprobante.rpt"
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
            Return "Clientes.infRangoDebitoTipoComprobante.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
