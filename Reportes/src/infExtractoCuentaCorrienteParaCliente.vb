' Typed wrapper for the embedded Crystal Reports file infExtractoCuentaCorrienteParaCliente.rpt.
' The overridden resource properties tell the ReportClass base which embedded report to load, and
' fifteen read-only properties return sections of the loaded definition by position. The resource
' setters are empty, so the names are fixed. Each SectionN property reads
' ReportDefinition.Sections on every access, so its result depends on the report having loaded and
' on the order of sections in the .rpt file.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class infExtractoCuentaCorrienteParaCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  ''' <summary>
  ''' Only forwards to the base constructor; loading is left to ReportClass, which uses the resource
  ''' names below.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Property ResourceName() As String
    Get
      ' Short file name of the report; the empty setter keeps it fixed even if the designer
      ' assigns a value.
      Return "infExtractoCuentaCorrienteParaCliente.rpt"
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  Public Overrides Property NewGenerator() As Boolean
    Get
      ' Fixed at True; the value is consumed by the ReportClass base, not by any code here.
      Return True
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  Public Overrides Property FullResourceName() As String
    Get
      ' Manifest name of the embedded resource, made of the root namespace Reportes and the file
      ' name; if the .rpt is renamed or moved, this string must change to match or the report
      ' cannot be found.
      Return "Reportes.infExtractoCuentaCorrienteParaCliente.rpt"
    End Get
    Set
      ' Do nothing
    End Set
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Position, not name, picks the section: Sections(0) is the first section in the .rpt, and
      ' the numeric suffixes of these properties do not follow index order.
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section16() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Example of the mismatch: Section16 is the third section, index 2.
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Indexes run without gaps from 0 to 14 across the fifteen properties; adding, deleting or
      ' reordering sections in the designer shifts which section each property returns.
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section12() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section3 maps to index 7, not 2.
      Return Me.ReportDefinition.Sections(7)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section14() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(8)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section13() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(9)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section10 matches its index, 10, only by coincidence; the other properties show there is
      ' no pattern.
      Return Me.ReportDefinition.Sections(10)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(11)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(12)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(13)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Last index, 14, so the definition needs at least fifteen sections for every property to
      ' resolve.
      Return Me.ReportDefinition.Sections(14)
    End Get
  End Property
End Class
