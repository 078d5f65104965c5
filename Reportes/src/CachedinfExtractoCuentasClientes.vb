' Exposes the infExtractoCuentasClientes report to the Crystal Reports cache as a component. The
' cache calls CreateReport to get a report instance and reads fixed answers for cacheability,
' logon sharing, timeout and cache key. All setters are empty, so assigned values are dropped and
' the getters keep returning their constants.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfExtractoCuentasClientes
    Inherits Component
    Implements ICachedReport
  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Always True; the empty setter below means caching cannot be switched off from outside.
      Return True
    End Get
    Set(ByVal Value As Boolean)
      ' Do nothing
    End Set
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      ' Always False, even after an assignment.
      Return False
    End Get
    Set(ByVal Value As Boolean)
      ' Do nothing
    End Set
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      ' Shares CachedReportConstants.DEFAULT_TIMEOUT with the other cached wrappers rather than
      ' holding its own value.
      Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
      ' Do nothing
    End Set
  End Property

  Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    ' A separate report object is created every time this is called.
    Dim rpt As New infExtractoCuentasClientes
    ' Hands the component's Site to the new report so both sit in the same container.
    rpt.Site = Site
    Return rpt
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    ' Nothing means no custom key is supplied; request is ignored.
    key = Nothing

    ' The default is to let the Report Application Server pick the cache key.

    Return key
  End Function

End Class
