' Wraps the embedded Crystal Reports layout RPT协议回款单.rpt in a typed ReportClass and pairs it with
' an ICachedReport component that creates instances for a report host. The report class exposes
' five sections and four parameter fields by fixed zero-based index, so the .rpt's section and
' parameter order must match these getters. The cached component returns constant cache settings
' and builds a new report, carrying over its own Site, each time CreateReport is called.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports System
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Every member is a constant or a positional lookup into the definition the base class loads.
''' </summary>
Public Class RPT协议回款单
    Inherits ReportClass
    
    ' Constructor
    Public Sub New()
        MyBase.New
    End Sub
    
    ' Read-only properties
    Public Overrides Property ResourceName() As String
        Get
            ' Must equal the .rpt file name; the setter ignores writes, so only this literal
            ' controls it.
            Return "RPT协议回款单.rpt"
        End Get
        Set
            '本设计器仅支持具有相同名称的 rpt 文件
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing. 
        End Set
    End Property
    
    Public Overrides Property FullResourceName() As String
        Get
            ' HotelRoomT6 is the root namespace prefix of the embedded resource; a change to that
            ' namespace or to the file name must be mirrored here.
            Return "HotelRoomT6.RPT协议回款单.rpt"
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
            ' Section1 through Section5 read Sections(0) through Sections(4) by position, so any
            ' reordering of sections in the layout changes which section each property returns.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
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
    Public ReadOnly Property Parameter_strHotelName() As CrystalDecisions.Shared.IParameterField
        Get
            ' Four positional parameters, indices 0 to 3; the property names are not matched
            ' against the field names, so the order defined in the .rpt is what keeps them
            ' aligned.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strHotelAddress() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strHotelTelNo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
     System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property Parameter_strUserName() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 3 is the last parameter accessor; a layout with fewer than four parameter
            ' fields makes this getter fail.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
    
End Class


'''<summary>
''' <para>Implements the ICachedReportSource interface from CrystalDecisions.ReportSource</para>
'''</summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedRPT协议回款单
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            ' Caching is always on; assigning False has no effect unless the property is
            ' overridden.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut

        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Each call yields a separate report object, so no ReportDocument is shared between
        ' requests through this method.
        Dim rpt As New RPT协议回款单
        ' The report inherits this component's Site, or none when the component has no site.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request context is ignored, so it contributes nothing to the key returned here.
        Dim key As String = Nothing

        '
        ' 如果 GetCustomizedCacheKey 返回 null/Nothing，则内部基于请求生成缓存键。
        ' 仅当要将自己的自定义行为添加到缓存键时，才覆盖 GetCustomizedCacheKey
        '

        Return key
    End Function
End Class
