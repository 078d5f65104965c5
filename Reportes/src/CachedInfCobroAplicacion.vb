' Adapts the InfCobroAplicacion report to the Crystal Reports ICachedReport contract so a report
' cache can hold it. The cache settings are fixed values whose setters discard input, and each
' CreateReport call builds a new report instance.
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedInfCobroAplicacion
Inherits Component
Implements ICachedReport

#Region "Constructor"

Public Sub New()
    MyBase.New()
End Sub

#End Region

#Region "Implements ICachedReport"

''' <summary>
''' Always True; like the next two properties, the setter accepts a value and drops it.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
    Get
        Return True
    End Get
    Set(ByVal Value As Boolean)
    End Set
End Property

Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
    Get
        Return False
    End Get
    Set(ByVal Value As Boolean)
    End Set
End Property

Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
    Get
        Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
    End Set
End Property

Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
    Dim cachedReport As New Reportes.InfCobroAplicacion()
    ' Passes on this component's Site, which stays Nothing until the component is sited in a
    ' container.
    cachedReport.Site = Site
    Return cachedReport
End Function

Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
    ' Returning Nothing supplies no custom cache key for any request.
    Dim key As [String] = Nothing
    Return key
End Function

#End Region

End Class
