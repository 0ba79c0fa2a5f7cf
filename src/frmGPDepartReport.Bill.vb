'部门营业报表T6: 窗体载入与前七个列表的列排序
Partial Public Class frmGPDepartReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmGPDepartReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim l_datServerTime As Date
        SetFormIcon(Me)
        ' Ten report flags are created here. RefreshReportA sets flag 0, so the array must exist
        ' before it runs.
        ReDim m_blnHaveRef(9)
        m_blnIsFristRef = True
        UcWaiterFor1.Top = 300
        l_datServerTime = GetServerDate()
        ' The default range starts at midnight two days before the server date.
        DateTime1.Value = l_datServerTime.Date.AddDays(-2)
        ' Adding 23.9999 hours ends the range at 23:59:59 of the previous day. The query formats
        ' the end bound with seconds, so this keeps the whole day.
        DateTime2.Value = l_datServerTime.Date.AddDays(-1).AddHours(23.9999)
        LoadDepartInform()
        InitBasic()
        RefreshReportA()
        m_blnIsFristRef = False
    End Sub

    Private Sub frmGPDepartReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    Private Sub ListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick, ListView2.ColumnClick, ListView3.ColumnClick, ListView4.ColumnClick, ListView5.ColumnClick, ListView6.ColumnClick, ListView7.ColumnClick
        ' A sort failure is cleared silently, and the list keeps its current order.
        On Error GoTo err_
        Call ListViewSetOrder(CType(sender, ListView), e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
