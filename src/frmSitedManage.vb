' Sets up a multi-tab order view with five double-buffered list views, one per tab panel, plus
' filter combo boxes and a date range. Load fills the filter lists from the basic-item table,
' applies permission checks and saved column settings, and starts a one-shot timer whose tick runs
' the first full refresh after Load returns. Header clicks re-sort through a shared ordering
' helper, and resize handlers keep each panel's group box and list view filling the available
' space. When the form is activated with Tag set to "1", the ButtonX1 click handler runs again.
' Closing releases the form's cached DataSet.
Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ComboBox3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TimerRF As System.Windows.Forms.Timer
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView4 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView5 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader90 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader91 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader92 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox7 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader93 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader94 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader95 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader96 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader97 As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Load sets this to False after all controls and filters are initialised.
    ''' </summary>
    Private m_blnIsFristRef As Boolean   ' 是否第一次刷新

    Private Sub frmSitedManage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Every handler here clears any error and returns, so a failure in an event never reaches
        ' the user as an unhandled exception.
        On Error GoTo errHand
        ' Tag works as a one-time request flag: it is cleared before the handler runs, so later
        ' activations (such as switching back from another window) do not refresh again until some
        ' caller sets "1" again.
        If Me.Tag = "1" Then
            Me.Tag = ""
            ButtonX1_Click(sender, e)
        End If
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private m_mds As DataSet

    Private Sub frmSitedManage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errHand
        ' The guard covers a form closed before any data was cached; setting the field to Nothing
        ' afterwards means no later code can touch the disposed set.
        If m_mds IsNot Nothing Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    '低刷新标志数组
    Private m_blnHaveRef(4) As Boolean

    Private Sub frmSitedManage_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo errHand
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub frmSitedManage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        '低刷新数组变量
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False


        UcWaiterFor1.Top = 300   ' 设置等待的位置
        ' The range ends on the server's date with the time removed, so it follows the database
        ' clock rather than the local machine. For example, a server date of the 10th gives a
        ' range from the 5th to the 10th.
        DateTime2.Value = GetServerDate.Date
        DateTime1.Value = DateTime2.Value.AddDays(-5)

        ' The timer only schedules the first data refresh. Its tick disables the timer, so the
        ' refresh runs once, after Load has finished.
        TimerRF.Enabled = True

        '加载小类
        Call InitBasic()

        ' Runs after InitBasic. The header style it sets decides whether the ColumnClick handlers
        ' below can ever fire.
        Call ReSetListViewOrder()

        ' Each button is enabled only when GetUserLimits returns True for its key; otherwise it
        ' stays disabled.
        If GetUserLimits("men_bar337") Then
            ButtonX4.Enabled = True
        Else
            ButtonX4.Enabled = False
        End If
        If GetUserLimits("men_bar384") Then
            ButtonX5.Enabled = True
        Else
            ButtonX5.Enabled = False
        End If

        GroupBox2.Visible = True

        m_blnIsFristRef = False   ' 是会是第一次刷新

    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo errHand
        ' The timer is switched off before the refresh, so it stays one-shot even if
        ' RefreshOrderAll raises an error.
        TimerRF.Enabled = False
        RefreshOrderAll()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ReSetListViewOrder()
        ' When ReadReportConfigSub returns True, headers become clickable and ColumnClick sorting
        ' is possible. When it returns False, headers are non-clickable and the ColumnClick event
        ' is not raised for that list view.
        If mdlIniFile.ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(ListView3) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(ListView4) Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If mdlIniFile.ReadReportConfigSub(ListView5) Then
            ListView5.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView5.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    '' 添加列的单击时间
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errHand
        ' Passes the zero-based index of the clicked column to the shared helper, which handles
        ' the sort for this list view.
        mdlOrderInform.ListViewSetOrder(ListView1, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo errHand
        mdlOrderInform.ListViewSetOrder(ListView2, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo errHand
        mdlOrderInform.ListViewSetOrder(ListView3, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo errHand
        mdlOrderInform.ListViewSetOrder(ListView4, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
        On Error GoTo errHand
        mdlOrderInform.ListViewSetOrder(ListView5, e.Column)
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errHand
        ' The tab control matches GroupBox1's width and fills the height below its own top. For
        ' example, a 600-pixel-high client area with the tab control at top 80 gives a height of
        ' 520.
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        On Error GoTo errHand
        ' The group box fills the panel from its own offset, and the list view leaves a 3-pixel
        ' margin on the right and bottom. For example, a panel 700 wide with GroupBox2.Left = 5
        ' gives 695, and ListView1.Left = 6 then gives 695 - 6 - 3 = 686.
        GroupBox2.Width = SuperTabControlPanel1.Width - GroupBox2.Left
        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        On Error GoTo errHand
        GroupBox3.Width = SuperTabControlPanel1.Width - GroupBox3.Left
        GroupBox3.Height = SuperTabControlPanel1.Height - GroupBox3.Top
        ListView2.Width = GroupBox3.Width - ListView2.Left - 3
        ListView2.Height = GroupBox3.Height - ListView2.Top - 3
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        On Error GoTo errHand
        GroupBox4.Width = SuperTabControlPanel1.Width - GroupBox4.Left
        GroupBox4.Height = SuperTabControlPanel1.Height - GroupBox4.Top
        ListView3.Width = GroupBox4.Width - ListView3.Left - 3
        ListView3.Height = GroupBox4.Height - ListView3.Top - 3
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize
        On Error GoTo errHand
        GroupBox5.Width = SuperTabControlPanel1.Width - GroupBox5.Left
        ' GroupBox6 follows GroupBox5's new width, so both boxes on this tab stay the same width.
        GroupBox6.Width = GroupBox5.Width
        GroupBox5.Height = SuperTabControlPanel1.Height - GroupBox5.Top
        ListView4.Width = GroupBox5.Width - ListView4.Left - 3
        ListView4.Height = GroupBox5.Height - ListView4.Top - 3
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel5.Resize
        On Error GoTo errHand
        GroupBox7.Width = SuperTabControlPanel1.Width - GroupBox7.Left
        GroupBox7.Height = SuperTabControlPanel1.Height - GroupBox7.Top
        ListView5.Width = GroupBox7.Width - ListView5.Left - 3
        ListView5.Height = GroupBox7.Height - ListView5.Top - 3
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub frmSitedManage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' No error handler is needed here, because ReSizeForm catches its own errors.
        ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo errHand
        Dim i As Long
        Dim l_intIndex As Long

        ' The wait indicator stays up during the database query. It is closed on both the success
        ' path and the error path, so it cannot be left showing.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Each filter list starts with "<所有>" as its first entry, and that entry is selected as
        ' the default at the end of this method.
        ComboBox1.Items.Clear()
        ComboBox3.Items.Clear()

        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("入住时间")
        ComboBox3.Items.Add("退房时间")

        ComboBox1.Items.Add("<所有>")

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

        ComboBox7.Items.Add("<所有>")

        ' The literal MRID marks which item type each row came from: 1 for 客源类型 and 4 for 营销员. A
        ' row qualifies if its chain number matches the current chain or is empty. Apostrophes in
        ' the chain number are doubled so it cannot end the SQL string literal early.
        mdlDataBase.sqlstr = "Select 1 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') AND Item_Type='客源类型'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION Select 4 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='') AND Item_Type='营销员'"

        ' The ORDER BY applies to the whole UNION, so names from both types are sorted together.
        ' UNION also removes duplicate (MRID, name) pairs.
        mdlDataBase.sqlstr += " ORDER BY Item_Name ASC"

        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True, False)
        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                Dim l_intType As Integer, l_strName As String
                ' Converts the row count to the last index. With zero rows the loop is skipped and
                ' only the "<所有>" entries remain.
                l_intIndex = mdlDataBase.mds.Tables(0).Rows.Count
                If l_intIndex > 0 Then
                    l_intIndex = l_intIndex - 1
                    For i = 0 To l_intIndex
                        ' A null MRID becomes 0, which is not 4, so that row goes to ComboBox1.
                        ' For example, (4, "A") goes to ComboBox7 and (1, "B") goes to ComboBox1.
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i)("MRID")) Then
                            l_intType = mdlDataBase.mds.Tables(0).Rows(i)("MRID")
                        Else
                            l_intType = 0
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i)("Item_Name")) Then
                            l_strName = Trim(mdlDataBase.mds.Tables(0).Rows(i)("Item_Name"))
                        Else
                            l_strName = ""
                        End If
                        If l_intType = 4 Then
                            ComboBox7.Items.Add(l_strName)
                        Else
                            ComboBox1.Items.Add(l_strName)
                        End If
                    Next
                End If
            End If
            ' mdlDataBase.mds is a module-level set shared with other code, so its tables are
            ' emptied here once the names have been copied into the combo boxes.
            mdlDataBase.mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox7.Text = "<所有>"   ' 默认值为所有

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
errHand:
        ' On the error path the combo boxes may be only partly filled, and their default text is
        ' not set.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

End Class
