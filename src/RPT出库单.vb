' Wraps the embedded Crystal Reports layout RPT出库单.rpt as a strongly typed ReportClass and adds a
' cache-aware component that builds new instances of it. RPT出库单 returns fixed resource names. It
' reaches five report sections and seventeen parameter fields by fixed zero-based position, so
' callers fill parameters through its Parameter_ properties instead of looking fields up by name.
' CachedRPT出库单 implements ICachedReport. A report host asks it whether to cache and for how long,
' and calls CreateReport for each new document, which receives the component's Site. Every
' settable property in both classes discards writes, so changing behaviour means editing or
' overriding the getters.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports System
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Holds no fields or logic of its own: every member either returns a constant or indexes into the
''' definition that ReportClass loads from the resource named below.
''' </summary>
Public Class RPT出库单
    Inherits ReportClass
    
    ' Constructor
    Public Sub New()
        ' Adds nothing to the base constructor, so locating and loading the layout is left
        ' entirely to ReportClass.
        MyBase.New
    End Sub
    
    ' Read-only properties
    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name of the layout, which must match the .rpt file name; the setter drops
            ' any assigned value, so this literal is the only place it can be changed.
            Return "RPT出库单.rpt"
        End Get
        Set
            '本设计器仅支持具有相同名称的 rpt 文件
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True; the empty setter means callers cannot switch this flag off at run
            ' time.
            Return true
        End Get
        Set
            'Do nothing. 
        End Set
    End Property
    
    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified resource name, the root namespace HotelRoomT6 followed by the
            ' file name; renaming either the project namespace or the .rpt requires editing this
            ' literal, since assignments are ignored.
            Return "HotelRoomT6.RPT出库单.rpt"
        End Get
        Set
            '本设计器仅支持具有相同名称的 rpt 文件
        End Set
    End Property
    
    ' Properties containing section information.
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections map by zero-based position, Section1 to Sections(0) up to Section5 at
            ' Sections(4); reordering, adding or removing sections in the .rpt shifts what each
            ' property returns, and a layout with fewer sections makes the higher accessors fail
            ' on the index.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    ''' <summary>
    ''' Hidden serialization plus Browsable(false) keep these accessors out of designer-written code
    ''' and the property grid, so they are only reached from code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    ' A property for each parameter in the report
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strBillNo() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter accessors are positional as well: the name Parameter_strBillNo is never
            ' checked against the field it returns, so index 0 must remain the first parameter
            ' defined in the .rpt, and adding or reordering parameters in the layout means
            ' renumbering these getters.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strBillDate() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strTradeTime() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strDepartName() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strStockName() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strReciveMan() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strOrderNo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strRemarks() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_fltSumCount() As CrystalDecisions.Shared.IParameterField
        Get
            ' Indices run from 0 to 16 without gaps; for example Parameter_fltSumCount reads the
            ' ninth field (index 8) and Parameter_fltSumValue the tenth (index 9).
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_fltSumValue() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strPrintTime() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strPrintMan() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strChainNo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strChainName() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strChainTelNo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strChainAddress() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strTradeMan() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 16 is the last of the seventeen parameter accessors; a layout with fewer
            ' parameter fields makes this getter fail.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property
    
End Class


'''<summary>
''' <para>Implements the ICachedReportSource interface from CrystalDecisions.ReportSource</para>
'''</summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedRPT出库单
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Holds no state; it exists so a report host can ask it for cache policy and for fresh report
    ''' objects.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            ' Always reports the report as cacheable; the empty setter silently ignores False, so
            ' turning caching off requires overriding this property in a subclass.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo

        Get
            ' Constant False; assignments are discarded like the other policy properties here.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut

        Get
            ' Defers to the library's default timeout constant rather than choosing a span of its
            ' own, and ignores any span assigned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A new RPT出库单 is created on every call, so two cached entries produced here never share
        ' one ReportDocument object.
        Dim rpt As New RPT出库单
        ' Copying the component's Site places the report in the same container; when this
        ' component is unsited, Site is Nothing and the report is left unsited too.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request argument is never read, so nothing from it enters the key here.
        Dim key As String = Nothing

        '
        ' 如果 GetCustomizedCacheKey 返回 null/Nothing，则内部基于请求生成缓存键。
        ' 仅当要将自己的自定义行为添加到缓存键时，才覆盖 GetCustomizedCacheKey
        '

        Return key
    End Function
End Class
