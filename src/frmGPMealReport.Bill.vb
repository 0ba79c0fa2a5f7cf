'餐饮营业报表: 窗体载入, 营业收银/结账记录/付款方式三页, 列排序与大小调整
Partial Public Class frmGPMealReport

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each step depends on the one before it. m_blnHaveRef gets ten flags (0 to 9). InitBasic must
    ''' fill ComboBoxD1 before RefreshMealPayFor reads it through SetDepartFilter. Only the first
    ''' page is filled on load, and m_blnIsFristRef stays True only while that happens.
    ''' </summary>
    Private Sub frmGPMealReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim l_datServerTime As Date
        SetFormIcon(Me)
        ReDim m_blnHaveRef(9)
        m_blnIsFristRef = True
        UcWaiterFor1.Top = 300
        ' The default range comes from the server date, not the local clock.
        l_datServerTime = GetServerDate()
        DateTime1.Value = l_datServerTime.Date.AddDays(-2)
        ' 23.9999 hours is 86399.64 seconds, so the range ends at 23:59:59.64 on the day before
        ' the server date. It starts at midnight two days before that date.
        DateTime2.Value = l_datServerTime.Date.AddDays(-1).AddHours(23.9999)
        InitBasic()
        RefreshMealPayFor()
        m_blnIsFristRef = False
    End Sub

    Private Sub frmGPMealReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' m_mds is disposed and then set to Nothing, so a second closing pass skips the Dispose.
        If Not m_mds Is Nothing Then m_mds.Dispose()
        m_mds = Nothing
    End Sub

    '部门列表: 餐饮单据中出现过的部门
    Private Sub InitBasic()
        ' Errors here are cleared without a message, which can leave the combo holding only "<所有>"
        ' or a partial list. Departments come only from meal bills of the current chain, and null
        ' names are skipped.
        Dim l_intI As Integer
        On Error GoTo Error_lngProc
        ComboBoxD1.Items.Clear()
        ComboBoxD1.Items.Add("<所有>")
        sqlstr = "SELECT DISTINCT Depart_Name FROM GXIFM_Meal_Bill WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY Depart_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For l_intI = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(l_intI).Item("Depart_Name")) Then
                        ComboBoxD1.Items.Add(Trim(mds.Tables(0).Rows(l_intI).Item("Depart_Name")))
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' Starting on "<所有>" means the first report applies no department choice.
        ComboBoxD1.Text = "<所有>"
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Every refresh calls this first, so the chain and department filters always reflect the combo
    ''' at that moment. "&lt;所有&gt;" becomes an empty string before it is passed on.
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
        ' The bill table, reckon table, date column and department column are passed by name. The
        ' same four names appear in all three refresh methods.
        FillBillPayFor(ListView1, "GXIFM_Meal_Bill", "GXIFM_Reckon_List", "Reckoning_Date", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "Depart_Name", m_strDepartName)
        ' This flag is set only on success. An error jumps past it, so the page stays marked as
        ' not refreshed.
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
        ' The string array gives the columns, in order, for ListView2. It is passed after the same
        ' filter arguments as the other two reports.
        FillBillReckonList(ListView2, "GXIFM_Meal_Bill", "GXIFM_Reckon_List", "Reckoning_Date", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "Depart_Name", m_strDepartName, _
            New String() {"Bill_No", "Table_No", "Meal_Type", "Open_Date", "Reckoning_Date", "Custom_Count", "Consum_Sum", "Consum_Server", "Consum_Total", "Consum_Rate", "Consum_Due", "AllBillRate", "Consum_Fact", "Reckoning_Man", "#PAY", "Depart_Name", "Chain_No"})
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
        FillBillPayForType(ListView3, "GXIFM_Meal_Bill", "GXIFM_Reckon_List", "Reckoning_Date", DateTime1.Value, DateTime2.Value, m_strSelChainNo, "Depart_Name", m_strDepartName)
        m_blnHaveRef(2) = True
        Exit Sub
Error_lngProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' One handler sorts nine lists; ListView6 is not among them. Sorting errors are cleared
    ''' silently.
    ''' </summary>
    Private Sub ListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick, ListView2.ColumnClick, ListView3.ColumnClick, ListView4.ColumnClick, ListView5.ColumnClick, ListView7.ColumnClick, ListView8.ColumnClick, ListView9.ColumnClick, ListView10.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(CType(sender, ListView), e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub frmGPMealReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Error_lngProc
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        ' The tab control takes all client height below its own Top.
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    '各页的分组框填满页面, 列表在分组框内留 3 像素边
    Private Sub FitPanel(ByVal p_objPanel As Control, ByVal p_objGroup As Control, ByVal p_objList As Control)
        On Error GoTo Error_lngProc
        p_objGroup.Width = p_objPanel.Width - p_objGroup.Left
        p_objGroup.Height = p_objPanel.Height - p_objGroup.Top
        p_objList.Width = p_objGroup.Width - p_objList.Left - 3
        p_objList.Height = p_objGroup.Height - p_objList.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each tab panel resizes its own group and list. From panel 6 on, the group and list numbers
    ''' run one ahead of the panel number, with GroupBox8 and ListView7 on panel 6.
    ''' </summary>
    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        FitPanel(SuperTabControlPanel1, GroupBox2, ListView1)
    End Sub
    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        FitPanel(SuperTabControlPanel2, GroupBox3, ListView2)
    End Sub
    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        FitPanel(SuperTabControlPanel3, GroupBox4, ListView3)
    End Sub
    Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize
        FitPanel(SuperTabControlPanel4, GroupBox5, ListView4)
    End Sub
    Private Sub SuperTabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel5.Resize
        FitPanel(SuperTabControlPanel5, GroupBox6, ListView5)
    End Sub
    Private Sub SuperTabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel6.Resize
        FitPanel(SuperTabControlPanel6, GroupBox8, ListView7)
    End Sub
    Private Sub SuperTabControlPanel7_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel7.Resize
        FitPanel(SuperTabControlPanel7, GroupBox9, ListView8)
    End Sub
    Private Sub SuperTabControlPanel8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel8.Resize
        FitPanel(SuperTabControlPanel8, GroupBox10, ListView9)
    End Sub
    Private Sub SuperTabControlPanel9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel9.Resize
        FitPanel(SuperTabControlPanel9, GroupBox11, ListView10)
    End Sub
End Class
