' Stand-in for CrystalDecisions.ReportSource and CrystalDecisions.Shared (Crystal Reports is a
' Windows renderer that no registry serves): the cached-report contract the generated Cached*
' classes implement, and the types they name.
Namespace ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As [Shared].RequestContext) As String
    End Interface

    Public NotInheritable Class CachedReportConstants
        Private Sub New()
        End Sub

        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

End Namespace

Namespace [Shared]

    ' What a report request carries; the program's cached reports ignore it.
    Public Class RequestContext
    End Class

    ' Named by the generated classes only for their toolbox icon.
    Public Class ExportOptions
    End Class

End Namespace
