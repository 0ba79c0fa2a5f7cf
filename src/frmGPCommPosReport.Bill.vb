'部门营业报表: 营业收银/结账记录/付款方式三页
Partial Public Class frmGPCommPosReport

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each refresh calls this first so its query uses the current combo text. "&lt;所有&gt;" becomes
    ''' an empty department, which means no department filter. The values go into form-level fields
    ''' that other tabs also read.
    ''' </summary>
    Private Sub SetDepartFilter()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        If m_strDepartName = "<所有>" Then m_strDepartName = ""
    End Sub

    '营业收银报表
    Private Sub RefreshMealPayFor()
        On Error GoTo Error_lngProc
        SetDepartFilter()
        ' The bill and reckon table names, time column, date range, chain and department column
        ' are passed in, so the one shared filler does the querying.
        FillBillPayFor(ListView1, "GXIFM_CommPos_Bill", "GXIFM_CommPos_Reckon", "ReckonTime", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "DepartName", m_strDepartName)
        ' Each tab has its own refresh slot. The slot is set only on success, because an error
        ' jumps past it.
        m_blnHaveRef(0) = True
        Exit Sub
Error_lngProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '结账记录报表
    Private Sub RefreshMealReckonList()
        On Error GoTo Error_lngProc
        SetDepartFilter()
        FillBillReckonList(ListView2, "GXIFM_CommPos_Bill", "GXIFM_CommPos_Reckon", "ReckonTime", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "DepartName", m_strDepartName, _
            New String() {"Bill_No", "Table_No", "Runs_Name", "OpenTime", "ReckonTime", "Man_Count", "Consum_ZKQ", "Consum_Ser", "Consum_Total", "Consum_Rate", "Consum_Due", "AllBillRate", "PayFor_Sum", "ReckonMan", "#PAY", "DepartName", "Chain_No"})
        m_blnHaveRef(1) = True
        Exit Sub
Error_lngProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '付款方式报表
    Private Sub RefreshMealPayForType()
        On Error GoTo Error_lngProc
        SetDepartFilter()
        FillBillPayForType(ListView3, "GXIFM_CommPos_Bill", "GXIFM_CommPos_Reckon", "ReckonTime", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "DepartName", m_strDepartName)
        m_blnHaveRef(2) = True
        Exit Sub
Error_lngProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
