' Exposes the infExtractoCuentaCorrienteParaCliente report to the Crystal Reports cache as a
' component. The cache calls CreateReport to obtain a report instance, and reads fixed values for
' cacheability, logon sharing, timeout and cache key. Every property setter discards its value, so
' none of these settings can be changed by the designer or by callers.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfExtractoCuentaCorrienteParaCliente
    Inherits Component
    Implements ICachedReport
  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Fixed at True, so this report is always offered as cacheable whatever is assigned.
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
      ' Fixed at False regardless of assignment.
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
      ' Taken from the shared CachedReportConstants.DEFAULT_TIMEOUT, so changing that constant
      ' changes every wrapper that reads it.
      Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
      ' Do nothing
    End Set
  End Property

  Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    ' Builds a new report object on each call, so no instance is reused through this method.
    Dim rpt As New infExtractoCuentaCorrienteParaCliente
    ' Copying this component's Site gives the report the same container and services.
    rpt.Site = Site
    Return rpt
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    ' Returning Nothing is what selects the default key; the request argument is never read.
    key = Nothing

    ' The default is to let the Report Application Server pick the cache key.

    Return key
  End Function

End Class
