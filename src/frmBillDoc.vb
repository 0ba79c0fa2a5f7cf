' A form that shows booking documents in four list views, each on its own tab. Load resets the
' per-tab refresh flags, sets the date range from the server clock, fills the two filter combo
' boxes from fixed text and a database query, and makes each list's headers clickable or not from
' saved report settings. It then starts a one-shot timer whose tick runs RefreshOrderInformA after
' Load has finished. Column clicks sort through ListViewSetOrder, and resize handlers stretch each
' group box and list to fill its panel. Almost every handler traps errors with On Error and clears
' them, so failures are silently dropped.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBillDoc
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Tab control that holds the four panels; ReSizeForm sizes it to the form's client area.
    ''' </summary>
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents UcWaiterFor1 As HotelRoomT6.ucWaiterFor
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader56 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader57 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' One-shot timer: Load enables it, and its first tick disables it before refreshing. Ticks are
    ''' handled on the UI message loop, so the first refresh comes after Load has returned.
    ''' </summary>
    Friend WithEvents TimerRF As System.Windows.Forms.Timer
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' One list per tab. Header clicks sort through ListViewSetOrder only when ReSetListViewOrder
    ''' has made the headers clickable.
    ''' </summary>
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents ListView3 As ListViewDoubleBuffered
    Friend WithEvents ListView4 As ListViewDoubleBuffered

#Region "私有变量定义"
    ''' <summary>
    ''' Set to False at the end of Load; no code in this form reads it.
    ''' </summary>
    Private m_blnIsFristRef As Boolean
    ''' <summary>
    ''' 定义数据集
    ''' </summary>
    ''' <remarks></remarks> 
    Private m_mds As DataSet
    ''' <summary>
    ''' 刷新操作标志,标识指定Tab标签页的数据是否已经刷新
    ''' 0-未刷新;1-已刷新.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_blnHaveRef(3) As Boolean
    ''' <summary>
    ''' 服务器时间
    ''' </summary>
    ''' <remarks></remarks>
    Private m_datServerTime As DateTime
    ''' <summary>
    ''' 是否可以取消预定表单的标志
    ''' True-可以;False-不可以(默认为False).
    ''' </summary>
    ''' <remarks></remarks>
    Private m_blnCanCancelBillDo As Boolean
#End Region
    ''' <summary>
    ''' 释放窗体资源
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBillDoc_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error during cleanup is cleared and e.Cancel is never set, so the form always
        ' closes.
        On Error GoTo UpdateErr
        If Not (m_mds Is Nothing) Then
            ' Clear empties every table of the dataset before Dispose; the field is then set to
            ' Nothing so no later code reuses the disposed object.
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    Private Sub frmBillDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The handler only sets an error trap; no key is handled here.
        On Error GoTo UpdateErr
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 窗台加载事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBillDoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        '初始时所有标签页的数据都没有刷新
        m_blnHaveRef(0) = False
        ' The array is declared with upper bound 3, so it holds four flags (indexes 0 to 3), one
        ' per tab; all start as not refreshed.
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        ' Places the wait indicator 300 pixels below the top of its container.
        UcWaiterFor1.Top = 300
        '得到服务器当前日期
        m_datServerTime = GetServerDate()
        ' Start is midnight of the day before the server date. For example, a server time of 14:20
        ' on day D gives a start of D-1 00:00 and an end of D 23:59:24.
        DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        ' 23.99 hours is 23 h 59.4 min. The queries take only the date of this value and end the
        ' range at 23:59:59 of it.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)
        ' Enabled only after the dates are set; the tick also waits for InitBasic and
        ' ReSetListViewOrder below, so the first refresh sees filled combo boxes and the final
        ' header styles.
        TimerRF.Enabled = True
        '初始化基本信息
        Call InitBasic()
        '初始化排序设置
        Call ReSetListViewOrder()
        '是否拥有取消单据的权限
        If GetUserLimits("men_bar549") = True Then
            ' Stored for later use; the right is read once at load, so a change to the user's
            ' rights takes effect only when the form is reopened.
            m_blnCanCancelBillDo = True
        Else
            m_blnCanCancelBillDo = False
        End If
        '窗体已加载事件
        m_blnIsFristRef = False
    End Sub
    ''' <summary>
    ''' 刷新Timer控件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo UpdateErr
        ' Disabled first so later ticks cannot re-enter a slow refresh. The refresh runs once per
        ' enable, and an error inside it is cleared without a retry.
        TimerRF.Enabled = False
        '刷新预抵列表信息
        Call RefreshOrderInformA()
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
#Region "初始化排序设置"
    ''' <summary>
    ''' 初始化排序设置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReSetListViewOrder()
        '1.预抵列表.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '2.预抵取消列表.
        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '3.已抵列表.
        If ReadReportConfigSub(ListView3) = True Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '4.过期取消列表.
        If ReadReportConfigSub(ListView4) = True Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
#End Region
    Private Sub frmBillDoc_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every form resize recomputes the tab control size; each panel's own Resize handler then
        ' stretches its contents.
        Call ReSizeForm()
    End Sub
#Region "Listview排序过程"
    ''' <summary>
    ''' 预抵列表排序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo UpdateErr
        ' e.Column is the zero-based index of the clicked column; ListViewSetOrder does the
        ' sorting.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 预抵取消列表排序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo UpdateErr
        Call ListViewSetOrder(ListView2, e.Column)
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 已抵列表排序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo UpdateErr
        Call ListViewSetOrder(ListView3, e.Column)
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 过期取消列表拍序
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo UpdateErr
        Call ListViewSetOrder(ListView4, e.Column)
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
#End Region
    ''' <summary>
    ''' 重置窗体大小
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReSizeForm()
        On Error GoTo UpdateErr
        ' Width follows the client area. Height fills from the tab control's top down to the
        ' bottom; for example, a client height of 700 with Top 120 gives 580.
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 重置第1个TabPanel控件.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        On Error GoTo UpdateErr
        ' The group box fills the panel from its left and top offsets. For example, a panel width
        ' of 800 with Left 6 gives a width of 794.
        GroupBox2.Width = SuperTabControlPanel1.Width - GroupBox2.Left
        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top
        '列表控件.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 重置第2个TabPanel控件.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        On Error GoTo UpdateErr
        ' Sized against its Parent container, with the same offset arithmetic as the first panel.
        GroupBox3.Width = GroupBox3.Parent.Width - GroupBox3.Left
        GroupBox3.Height = GroupBox3.Parent.Height - GroupBox3.Top
        '列表控件.
        ListView2.Width = GroupBox3.Width - ListView2.Left - 3
        ListView2.Height = GroupBox3.Height - ListView2.Top - 3
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 重置第3个TabPanel控件.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        On Error GoTo UpdateErr
        ' Same fill rule against the Parent container for the third tab's group box.
        GroupBox4.Width = GroupBox4.Parent.Width - GroupBox4.Left
        GroupBox4.Height = GroupBox4.Parent.Height - GroupBox4.Top
        '列表控件.
        ListView3.Width = GroupBox4.Width - ListView3.Left - 3
        ListView3.Height = GroupBox4.Height - ListView3.Top - 3
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 重置第4个TabPanel控件.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize
        On Error GoTo UpdateErr
        ' Same fill rule against the Parent container for the fourth tab's group box.
        GroupBox5.Width = GroupBox5.Parent.Width - GroupBox5.Left
        GroupBox5.Height = GroupBox5.Parent.Height - GroupBox5.Top
        '列表控件.
        ListView4.Width = GroupBox5.Width - ListView4.Left - 3
        ListView4.Height = GroupBox5.Height - ListView4.Top - 3
        Exit Sub
UpdateErr:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' 初始化基本信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitBasic()
        On Error GoTo UpdateErr
        ' The wait indicator stays up during the query and is closed on both the normal path and
        ' the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        '客源分类.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        '客源名称;
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("单号")
        ComboBox2.Items.Add("房号")
        ComboBox2.Items.Add("名称")
        ComboBox2.Items.Add("会员号")
        ComboBox2.Items.Add("协议号")
        ComboBox2.Items.Add("证件号")
        ComboBox2.Items.Add("联系电话")
        ComboBox2.Items.Add("公司名称")
        ComboBox2.Items.Add("详细地址")
        ComboBox2.Items.Add("省市地区")
        ComboBox2.Items.Add("备注说明")
        '52 获得客源分类
        sqlstr = "Select Item_Name From TR_Basic_Item WHERE (Chain_No='" & VB.Replace(VB.Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') AND Item_Type='客源类型'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' The query result goes into mds, not the form's m_mds, so FormClosing does not dispose
        ' it.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim lngMax As Long, lngCount As Long
                Dim strName As String
                lngMax = mds.Tables(0).Rows.Count
                ' The row count becomes the last index; with zero rows the loop is skipped and
                ' only "<所有>" remains.
                If lngMax > 0 Then
                    lngMax = lngMax - 1
                    '将所有客源信息加入ComboBox控件.
                    For lngCount = 0 To lngMax
                        ' A NULL name adds an empty entry, so the box still gets one item per
                        ' returned row.
                        If IsDBNull(mds.Tables(0).Rows(lngCount).Item("Item_Name")) = False Then
                            strName = VB.Trim(mds.Tables(0).Rows(lngCount).Item("Item_Name"))
                        Else
                            strName = ""
                        End If
                        ComboBox1.Items.Add(strName)
                    Next
                End If
            End If
            ' The rows are emptied once they have been copied into the combo box.
            mds.Clear()
        End If
        ' Both filters start on the all option.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
UpdateErr:
        ' If any step above fails, the error jumps here; closing the indicator keeps it from
        ' staying on screen, and the combo boxes may be left partly filled.
        UcWaiterFor1.CloseWaitFor()
        VB.Err.Clear()
    End Sub

End Class
