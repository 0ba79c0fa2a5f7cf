''' <summary>
''' Binds the Crystal Reports engine to one embedded report layout and gives that layout's five
''' sections and twenty-four parameter fields typed properties, so calling code can reach them by
''' name instead of by index. Every accessor reads live from the base class's ReportDefinition or
''' DataDefinition, and the class keeps no state of its own beyond what ReportClass holds. The
''' CachedRPT结账单 component further down builds fresh instances of this class for Crystal's report
''' cache and hands each one its own Site.
''' </summary>
Public Class RPT结账单
	Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
	
	''' <summary>
	''' Short file name of the embedded layout. The setter discards whatever is assigned, so the
	''' report always loads this same layout no matter what a caller or designer tries to set.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "RPT结账单.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Fixed at True. As with the other overridden properties here, the setter ignores assignments,
	''' so the base class always reads True.
	''' </summary>
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return true
	End Get
	Set (value As Boolean)
	' Do nothing
	End Set
	End Property
	
	''' <summary>
	''' Manifest resource name that the layout is looked up by: the HotelRoomT6 prefix followed by
	''' the .rpt file name. If the project's root namespace or the file name changes, this string
	''' has to change with it, because the lookup uses this exact text. The setter ignores
	''' assignments.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "HotelRoomT6.RPT结账单.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Browsable(False) keeps these accessors out of the Properties window. Hidden stops the
	''' designer from writing section objects into serialized code. Section1 through Section5 map to
	''' positions 0 through 4.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' The lookup is by position, not by section name. If bands are added, removed or
			' reordered in the layout, each SectionN property returns a different band with no
			' error.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	''' <summary>
	''' Second band, at position 1.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	''' <summary>
	''' Third band, at position 2.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	''' <summary>
	''' Fourth band, at position 3.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	''' <summary>
	''' Fifth and last band exposed here, at position 4. Any further sections in the layout are
	''' reachable only through ReportDefinition.Sections directly.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	''' <summary>
	''' Each parameter accessor fetches ParameterFields by position, from 0 here to 23 for
	''' Parameter_mbVIPIntegral. The property name only records which field sat at that position. If
	''' the report's parameter list is reordered, every later property quietly returns another
	''' field.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mpHotelName() As CrystalDecisions.Shared.IParameterField
		Get
			' The returned IParameterField is the report's own field object. Callers set parameter
			' values on it rather than on this class.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mpHotelTel() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mpHotelFax() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mpHotelAddress() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property
	
	''' <summary>
	''' The mp-prefixed fields occupy positions 0 to 3. From here on, twenty mb-prefixed fields fill
	''' positions 4 to 23, for twenty-four in total.
	''' </summary>
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbOrderNo() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbOrderListNo() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbPrintTimes() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 6. Indexes start at zero, so this is the seventh parameter in the report's
			' list.
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbInvoiceText() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbGuestName() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbRoomNos() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(9)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbRoomPrices() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 10, the eleventh parameter.
			Return Me.DataDefinition.ParameterFields(10)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbCheckInTime() As CrystalDecisions.Shared.IParameterField
		Get
			' Positions 11 and 12 are adjacent. Swapping their order in the layout would make each
			' of these two properties return the other's field.
			Return Me.DataDefinition.ParameterFields(11)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbCheckOutTime() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(12)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbPrintDate() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 13.
			Return Me.DataDefinition.ParameterFields(13)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbUserName() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(14)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbSettleText() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(15)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbSumValue() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 16. With zero-based indexing, Parameter_mbSumValue is the seventeenth entry
			' in the layout's parameter list.
			Return Me.DataDefinition.ParameterFields(16)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbSumPayFor() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 17, directly after Parameter_mbSumValue.
			Return Me.DataDefinition.ParameterFields(17)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbCustomNo() As CrystalDecisions.Shared.IParameterField
		Get
			' Positions 18 and 19 form the pair that follows.
			Return Me.DataDefinition.ParameterFields(18)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbCustomName() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(19)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbVIPNo() As CrystalDecisions.Shared.IParameterField
		Get
			' Positions 20 to 23 are the last four fields.
			Return Me.DataDefinition.ParameterFields(20)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbVIPName() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(21)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbVIPValue() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(22)
		End Get
	End Property
	
	<System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mbVIPIntegral() As CrystalDecisions.Shared.IParameterField
		Get
			' Position 23 is the highest index used, so this is the twenty-fourth and final
			' parameter these accessors cover.
			Return Me.DataDefinition.ParameterFields(23)
		End Get
	End Property
	
End Class


''' <summary>
''' Component wrapper that lets Crystal's report cache create and reuse RPT结账单. The toolbox icon is
''' the report.bmp resource taken from the assembly that defines ExportOptions. Every property below
''' returns a fixed value and ignores assignments.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedRPT结账单
	Inherits System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	
	''' <summary>
	''' Fixed at True, so the cache is allowed to hold and reuse instances. The setter ignores
	''' attempts to turn this off.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return true
	End Get
	Set (value As Boolean)
	' Do nothing
	End Set
	End Property
	
	''' <summary>
	''' Fixed at False. Like the other properties here, it cannot be changed through its setter.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
	End Get
	Set (value As Boolean)
	' Do nothing
	End Set
	End Property
	
	''' <summary>
	''' Uses the library's default timeout constant instead of a value of its own. Assigning a
	''' different TimeSpan has no effect.
	''' </summary>
	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
	End Get
	Set (value As TimeSpan)
	' Do nothing
	End Set
	End Property
	
	''' <summary>
	''' Builds a new RPT结账单 on every call and never hands back a shared instance. Reuse is left
	''' entirely to the cache that calls this method.
	''' </summary>
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim rpt As RPT结账单
		rpt = New RPT结账单()
		' Passes this component's Site to the report so both sit in the same container context.
		' When the component is unsited, Site is Nothing and the report is created unsited too.
		rpt.Site = Me.Site
		Return rpt
	End Function
	
	''' <summary>
	''' The request argument is never read, and the method returns Nothing for every request. So the
	''' key does not change with the parameter values a request carries.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Dim key As String
		' The following is the default implementation
		' If the rpt has parameter fields or record selection formulas, you may want to generate your own cache key
		key = Nothing
		Return key
	End Function
	
End Class
