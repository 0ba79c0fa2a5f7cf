'异常情况统计分析表: 构造时建立设计器控件
Partial Public Class frmReportAbnormalList

    ''' <summary>
    ''' InitializeComponent builds the designer controls that every handler here uses.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
