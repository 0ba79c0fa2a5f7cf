' Builds a tabbed report window in which each SuperTab panel hosts a GroupBox wrapping a
' double-buffered list view. On load, the form reads the current chain number and the server date,
' sets a default date range, fills the department filter combo from a remote query, runs
' RefreshMealPayFor and sets which list view headers accept sort clicks. The chain number must be
' stored before InitBasic runs, because InitBasic's query filters on it. Resize handlers keep
' every group box and its list view filling the visible panel, and closing releases the form-level
' DataSet. Nearly every handler traps errors with On Error and discards them, so failures leave
' the UI as it was instead of raising.
Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents SuperTabControlPanel7 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel10 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel9 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabControlPanel8 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView4 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView5 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView3 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents ListView6 As ListViewDoubleBuffered
    Friend WithEvents ListView7 As ListViewDoubleBuffered
    Friend WithEvents ListView8 As ListViewDoubleBuffered
    Friend WithEvents ListView9 As ListViewDoubleBuffered
    Friend WithEvents ListView10 As ListViewDoubleBuffered

    ''' <summary>
    ''' Set to False as the last step of Load, after the initial fill and header setup have
    ''' finished.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Form-level DataSet, cleared and disposed when the form closes; it is distinct from the
    ''' shared mds used by InitBasic.
    ''' </summary>
    Private m_mds As DataSet

    ''' <summary>
    ''' Ten per-slot flags, indices 0 to 9, all reset to False on every load.
    ''' </summary>
    Private m_blnHaveRef() As Boolean

    ''' <summary>
    ''' Trimmed current chain number, captured on load and used by InitBasic to filter departments.
    ''' </summary>
    Private m_strSelChainNo As String

    ''' <summary>
    ''' Server date captured once on load, so the default range follows the server clock rather than
    ''' the local clock.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmGPCommPosReport_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error while clearing or disposing jumps past the Nothing assignment, so m_mds keeps
        ' its reference in that case.
        On Error GoTo Error_lngProc
        If Not (m_mds Is Nothing) Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub frmGPCommPosReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' ReDim with upper bound 9 creates ten elements, which matches the ten explicit resets
        ' below.
        ReDim m_blnHaveRef(9)
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False
        m_blnHaveRef(5) = False
        m_blnHaveRef(6) = False
        m_blnHaveRef(7) = False
        m_blnHaveRef(8) = False
        m_blnHaveRef(9) = False
        ' The wait indicator is positioned before InitBasic shows it.
        UcWaiterFor1.Top = 300
        m_datServerTime = GetServerDate()
        ' The default start is midnight two days before the server date. For example, a server
        ' date of the 10th gives a start of the 8th at 00:00.
        DateTime1.Value = m_datServerTime.Date.AddDays(-2)
        ' Adding 23.9999 hours to midnight gives 23:59:59.64, so with a server date of the 10th
        ' the range ends just before midnight on the 9th, covering two whole days.
        DateTime2.Value = m_datServerTime.Date.AddDays(-1).AddHours(23.9999)
        ' The department combo is filled first, then RefreshMealPayFor runs, and only then are
        ' header click modes applied.
        InitBasic()
        RefreshMealPayFor()
        ReSetListViewOrder()
        m_blnIsFristRef = False
    End Sub

    Private Sub frmGPCommPosReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Covers ListView1, 2, 3 and 6 through 10, the same eight lists that have ColumnClick
    ''' handlers; ListView4 and ListView5 are left untouched.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        ' The Boolean returned for each list decides whether its headers respond to clicks. A
        ' Nonclickable header raises no ColumnClick, so the matching sort handler is never reached
        ' for that list.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If


        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView3) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView6) Then
            ListView6.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView6.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView7) Then
            ListView7.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView7.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView8) Then
            ListView8.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView8.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView9) Then
            ListView9.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView9.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView10) Then
            ListView10.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView10.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Passes the clicked column index to ListViewSetOrder; any error from the ordering call is
        ' swallowed.
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub ListView6_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView6.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView6, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub ListView7_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView7.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView7, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub ListView8_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView8.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView8, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub
    Private Sub ListView9_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView9.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView9, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub ListView10_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView10.ColumnClick
        On Error GoTo Error_lngProc
        ListViewSetOrder(ListView10, e.Column)
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

#Region "处理大小更改"

    ''' <summary>
    ''' Stretches the top group box to the full client width and lets the tab control fill the width
    ''' and the height remaining below its own Top.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Error_lngProc
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        ' For a client height of 600 with the tab control at Top 80, the tab control becomes 520
        ' high. A negative result from a very small window raises an error that is trapped,
        ' leaving the previous size in place.
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        On Error GoTo Error_lngProc
        ' The group box grows to the panel's right and bottom edges from its current Left and Top.
        GroupBox2.Width = SuperTabControlPanel1.Width - GroupBox2.Left
        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top
        ' The list view keeps a 3-pixel margin inside the group box on the right and bottom. For
        ' example, a group box 800 wide with the list at Left 6 gives a list 791 wide.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        On Error GoTo Error_lngProc
        GroupBox3.Width = SuperTabControlPanel2.Width - GroupBox3.Left
        GroupBox3.Height = SuperTabControlPanel2.Height - GroupBox3.Top
        ListView2.Width = GroupBox3.Width - ListView2.Left - 3
        ListView2.Height = GroupBox3.Height - ListView2.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        On Error GoTo Error_lngProc
        GroupBox4.Width = SuperTabControlPanel3.Width - GroupBox4.Left
        GroupBox4.Height = SuperTabControlPanel3.Height - GroupBox4.Top
        ListView3.Width = GroupBox4.Width - ListView3.Left - 3
        ListView3.Height = GroupBox4.Height - ListView3.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize
        On Error GoTo Error_lngProc
        GroupBox5.Width = SuperTabControlPanel4.Width - GroupBox5.Left
        GroupBox5.Height = SuperTabControlPanel4.Height - GroupBox5.Top
        ListView4.Width = GroupBox5.Width - ListView4.Left - 3
        ListView4.Height = GroupBox5.Height - ListView4.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel5.Resize
        On Error GoTo Error_lngProc
        GroupBox6.Width = SuperTabControlPanel5.Width - GroupBox6.Left
        GroupBox6.Height = SuperTabControlPanel5.Height - GroupBox6.Top
        ListView5.Width = GroupBox6.Width - ListView5.Left - 3
        ListView5.Height = GroupBox6.Height - ListView5.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel6.Resize
        On Error GoTo Error_lngProc
        GroupBox7.Width = SuperTabControlPanel6.Width - GroupBox7.Left
        GroupBox7.Height = SuperTabControlPanel6.Height - GroupBox7.Top
        ListView6.Width = GroupBox7.Width - ListView6.Left - 3
        ListView6.Height = GroupBox7.Height - ListView6.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel7_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel7.Resize
        On Error GoTo Error_lngProc
        GroupBox8.Width = SuperTabControlPanel7.Width - GroupBox8.Left
        GroupBox8.Height = SuperTabControlPanel7.Height - GroupBox8.Top
        ListView7.Width = GroupBox8.Width - ListView7.Left - 3
        ListView7.Height = GroupBox8.Height - ListView7.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel8.Resize
        On Error GoTo Error_lngProc
        GroupBox9.Width = SuperTabControlPanel8.Width - GroupBox9.Left
        GroupBox9.Height = SuperTabControlPanel8.Height - GroupBox9.Top
        ListView8.Width = GroupBox9.Width - ListView8.Left - 3
        ListView8.Height = GroupBox9.Height - ListView8.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel9.Resize
        On Error GoTo Error_lngProc
        GroupBox10.Width = SuperTabControlPanel9.Width - GroupBox10.Left
        GroupBox10.Height = SuperTabControlPanel9.Height - GroupBox10.Top
        ListView9.Width = GroupBox10.Width - ListView9.Left - 3
        ListView9.Height = GroupBox10.Height - ListView9.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel10.Resize
        On Error GoTo Error_lngProc
        GroupBox11.Width = SuperTabControlPanel10.Width - GroupBox11.Left
        GroupBox11.Height = SuperTabControlPanel10.Height - GroupBox11.Top
        ListView10.Width = GroupBox11.Width - ListView10.Left - 3
        ListView10.Height = GroupBox11.Height - ListView10.Top - 3
        Exit Sub
Error_lngProc:
        Err.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' The optional p_blnIsRef argument is not read by the shown body, so current callers pass
    ''' nothing and get the same behaviour.
    ''' </summary>
    Private Sub InitBasic(Optional ByVal p_blnIsRef As Boolean = False)
        On Error GoTo Error_lngProc
        Dim l_lngI As Long
        Dim l_lnglngCount As Long
        Dim l_strscreen As String
        ' The wait indicator stays up during the remote query and is closed on both the normal
        ' path and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBoxD1.Items.Clear()
        ' "<所有>" is always the first entry, ahead of every department name.
        ComboBoxD1.Items.Add("<所有>")

        ' Single quotes in the chain number are doubled before being embedded. Rows match either
        ' the selected chain or an empty Chain_No, and only DepartType 1 is included. The ORDER BY
        ' keeps the combo entries alphabetical.
        sqlstr = "Select DepartName From GXIFM_DepartName Where (Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "' OR Chain_No='') AND DepartType=1"
        sqlstr = sqlstr & " ORDER BY DepartName ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' A Nothing result or a DataSet with no tables leaves the combo holding only "<所有>".
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lnglngCount = mds.Tables(0).Rows.Count
                If l_lnglngCount > 0 Then
                    ' The count is reduced by one so the loop runs over indices 0 to Rows.Count -
                    ' 1. For 3 rows, the loop visits 0, 1 and 2.
                    l_lnglngCount = l_lnglngCount - 1
                    For l_lngI = 0 To l_lnglngCount
                        ' A NULL DepartName still adds an empty-string entry, so the combo keeps
                        ' one entry per returned row.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngI)("DepartName")) Then
                            l_strscreen = Trim(mds.Tables(0).Rows(l_lngI)("DepartName"))
                        Else
                            l_strscreen = ""
                        End If
                        ComboBoxD1.Items.Add(l_strscreen)
                    Next
                End If
            End If
            ' Empties the shared mds after use without disposing it, so later code can reuse the
            ' object.
            mds.Clear()
        End If
        ' Runs only on success, selecting the "all" entry. If an error occurs mid-loop, the combo
        ' may hold a partial list and its text is not reset.
        ComboBoxD1.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
Error_lngProc:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

End Class
