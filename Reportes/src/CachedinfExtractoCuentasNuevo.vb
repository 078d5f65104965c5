' Exposes the infExtractoCuentasNuevo report to the Crystal Reports cache as a component. When the
' cache needs the report it calls CreateReport, and it reads constant answers for cacheability,
' logon sharing, timeout and cache key. The setters ignore their values, so these answers cannot
' be overridden at runtime or in the designer.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System
Imports System.ComponentModel
Imports System.Drawing

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfExtractoCuentasNuevo
    Inherits Component
    Implements ICachedReport
  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Constant True; assignments have no effect.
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
      ' Constant False; assignments have no effect.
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
      ' Reads the common CachedReportConstants.DEFAULT_TIMEOUT, so this wrapper's timeout follows
      ' that constant.
      Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
      ' Do nothing
    End Set
  End Property

  Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    ' Each call produces a fresh report object; nothing is kept between calls.
    Dim rpt As New infExtractoCuentasNuevo
    ' The new report takes this component's Site, placing it in the same container.
    rpt.Site = Site
    Return rpt
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String
    ' Leaving the key as Nothing defers the choice of key; the request is not examined.
    key = Nothing

    ' The default is to let the Report Application Server pick the cache key.

    Return key
  End Function

End Class
