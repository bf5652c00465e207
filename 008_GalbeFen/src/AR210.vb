' Wraps the embedded layout AR210.rpt as a typed Crystal Reports document and provides a
' cache-aware factory for it. AR210 pins its resource name and exposes eleven sections by position
' in ReportDefinition.Sections. Their property numbers differ from those positions. CachedAR210
' answers ICachedReport with fixed settings. It creates a new AR210 on each CreateReport call and
' passes along its own Site.
Imports System.ComponentModel

''' <summary>
''' The base ReportClass uses ResourceName to find the layout to load, so this class contributes
''' only that name and typed section getters.
''' </summary>
Public Class AR210
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' The value never changes and assignments are discarded, so every instance loads AR210.rpt.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "AR210.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Hidden from property grids and designer serialization, these getters read the current
	''' section collection on every call.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are taken by position. Section1 is position 0, Section9 is position 4 and
			' Section11 is position 7. Changing the section order in the layout changes what these
			' properties return.
			Return ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(4)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(5)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(6)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(7)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(8)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return ReportDefinition.Sections(9)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Position 10 is the highest used here, so Section8 resolves only if the layout holds
			' at least eleven sections.
			Return ReportDefinition.Sections(10)
		End Get
	End Property
End Class

''' <summary>
''' A host-facing component that serves AR210 through ICachedReport. The toolbox bitmap attribute
''' only sets the designer icon.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedAR210
	Inherits Component
	Implements CrystalDecisions.ReportSource.ICachedReport

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' Reads always give True, so hosts always treat this report as cacheable.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set(ByVal Value As Boolean)
			' Ignore attempts to set this property
		End Set
	End Property

	''' <summary>
	''' Reads always give False, whatever was assigned.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set(ByVal Value As Boolean)
			' Ignore attempts to set this property
		End Set
	End Property

	''' <summary>
	''' Uses the library's default timeout constant, and assigned values are dropped.
	''' </summary>
	Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set(ByVal Value As System.TimeSpan)
			' Ignore attempts to set this property
		End Set
	End Property

	''' <summary>
	''' Every call builds a separate AR210, so documents are never shared between callers. The new
	''' report takes this component's Site, which is Nothing when the component is not sited.
	''' </summary>
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim rpt As AR210 = New AR210()
		rpt.Site = Me.Site
		Return rpt
	End Function

	''' <summary>
	''' The request is not examined, and Nothing is returned for every request, so the cache key
	''' gains no per-request component.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		Return key
	End Function
End Class
