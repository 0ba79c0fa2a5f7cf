' Loads and lays out the meeting bill form. On load it resets three refresh flags and sets a date
' range from the server's date to 30 days later. It then fills a status filter combo and lists the
' meeting rooms of the current chain in ListView0. It also restores any saved column ordering for
' the two other list views. A timer that switches itself off runs one deferred refresh of the
' selected room's meetings. Resize handlers stretch panels and lists to fill their containers, and
' most handlers discard runtime errors silently.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports DevComponents.Editors
Imports DevComponents.Editors.ComboItem

Partial Public Class frmMeetintBill
    Inherits DevComponents.DotNetBar.OfficeForm

    '是否已经进行会议室的状况更新标志

    Private Sub frmMeetintBill_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub frmMeetintBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHandler

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmMeetintBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' All three entries of m_blnHaveRef are reset to False before any refresh below runs.
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False

        UcWaiterFor1.Top = 300

        ' The range comes from the server's clock rather than the local one: for server day D at
        ' any hour, DateTime1 becomes D at midnight and DateTime2 becomes D plus 30 days at
        ' midnight.
        Dim tmpSerDate As Date = GetServerDate()

        DateTime1.Value = tmpSerDate.Date
        DateTime2.Value = tmpSerDate.Date.AddDays(30)

        InitMeetSuitInform()

        ' The tick handler disables the timer before doing its work, so each enabling yields one
        ' refresh.
        TimerRF.Enabled = True

        InitBasic()

        RefreshRoomInform()


        ReSetListViewOrder()

        GroupBox2.Visible = True
        ' This flag is cleared only after every initial loading step above has run.
        m_blnIsFristRef = False
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo ErrorHandler
        ' Turning the timer off first means an error in RefreshSelRoomMeeting skips ReSetAllToOK.
        ' The timer then stays off and the error is cleared without any message.
        TimerRF.Enabled = False

        RefreshSelRoomMeeting()

        ReSetAllToOK()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSetListViewOrder()

        '恢复listview的排序
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler

        ListViewSetOrder(Me.ListView1, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrorHandler

        ListViewSetOrder(Me.ListView2, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler

        ' The tab control fills the client height left below its Top: for a client height of 600
        ' and a Top of 80, it gets 520.
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        On Error GoTo ErrorHandler

        ' Each size keeps a 2-pixel margin from the panel's right and bottom edges.
        PanelM1.Width = SuperTabControlPanel1.Width - PanelM1.Left - 2
        PanelM1.Height = SuperTabControlPanel1.Height - PanelM1.Top - 2

        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top

        ListView0.Height = GroupBox2.Height - ListView0.Top - 3

        PanelTitle.Width = PanelM1.Width - PanelTitle.Left - 3
        MeetPanle.Width = PanelTitle.Width

        MeetPanle.Height = PanelM1.Height - MeetPanle.Top - 10

        ' The flag is set only when every resize step succeeds, because an error jumps straight to
        ' ErrorHandler.
        m_blnHaveSizeFlag = True

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        On Error GoTo ErrorHandler

        ' Tabs 2 and 3 size their group boxes from SuperTabControlPanel1's width and height, not
        ' from their own panel.
        GroupBox3.Width = SuperTabControlPanel1.Width - GroupBox3.Left
        GroupBox3.Height = SuperTabControlPanel1.Height - GroupBox3.Top

        ' The list keeps a 3-pixel inset inside its group box.
        ListView1.Width = GroupBox3.Width - ListView1.Left - 3
        ListView1.Height = GroupBox3.Height - ListView1.Top - 3

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        On Error GoTo ErrorHandler

        GroupBox4.Width = SuperTabControlPanel1.Width - GroupBox4.Left
        GroupBox4.Height = SuperTabControlPanel1.Height - GroupBox4.Top

        ListView2.Width = GroupBox4.Width - ListView2.Left - 3
        ListView2.Height = GroupBox4.Height - ListView2.Top - 3

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmMeetintBill_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()

    End Sub

    Private Sub InitBasic()
        On Error GoTo ErrorHandler

        ' The wait indicator is closed on both the normal path and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()

        ' The first entry stands for all statuses. Setting Text afterwards preselects the combined
        ' booking and reception entry.
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("预订和接待")
        ComboBox1.Items.Add("预订")
        ComboBox1.Items.Add("接待")
        ComboBox1.Items.Add("完成")
        ComboBox1.Items.Add("取消")
        ComboBox1.Text = "预订和接待"
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
ErrorHandler:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub


    Private Sub RefreshRoomInform()
        '刷新房间信息
        On Error GoTo ErrorHandler

        Dim tmpLi As System.Windows.Forms.ListViewItem, tmpNum As Long, i As Long
        Dim tmpCRoomNo As String, tmpName As String, tmpIndex As Integer = 0


        ' The selected position is saved before the list is cleared and defaults to 0. A reload
        ' therefore reselects the same row, or the first row when nothing was selected.
        If ListView0.SelectedItems.Count > 0 Then tmpIndex = ListView0.SelectedItems(0).Index

        ListView0.Items.Clear()

        ' Rooms are joined to their buildings and kept only when the building's Chain_No matches
        ' the current chain. Single quotes in the chain number are doubled.
        sqlstr = "SELECT a.ListNo,a.MT_RoomNo,a.MT_Name FROM MT_Room_Inform a,TR_Build b"

        sqlstr = sqlstr & " Where a.MT_BListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        sqlstr = sqlstr & " Order By a.MT_RoomNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                tmpNum = mds.Tables(0).Rows.Count

                If tmpNum > 0 Then
                    ' The count is reduced by one because For includes its upper bound.
                    tmpNum = tmpNum - 1
                    For i = 0 To tmpNum
                        tmpLi = New System.Windows.Forms.ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MT_RoomNo")) Then
                            tmpCRoomNo = Trim(mds.Tables(0).Rows(i).Item("MT_RoomNo"))
                        Else
                            tmpCRoomNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MT_Name")) Then
                            tmpName = Trim(mds.Tables(0).Rows(i).Item("MT_Name"))
                        Else
                            tmpName = ""
                        End If

                        ' Text shows "RoomNo|Name", or only the room number when the name is
                        ' empty, while Tag keeps the bare room number. For example, 101 and East
                        ' give "101|East" with Tag "101".
                        If tmpName.Length > 0 Then
                            tmpName = tmpCRoomNo & "|" & tmpName
                        Else
                            tmpName = tmpCRoomNo
                        End If

                        tmpLi.Text = tmpName
                        tmpLi.Tag = tmpCRoomNo

                        ListView0.Items.Add(tmpLi)
                    Next i
                End If
            End If
            ' The dataset is cleared once its rows have been copied into items.
            mds.Clear()
        End If

        ' If the reload returns fewer rows than the saved position, no item is selected: with
        ' position 5 and four rows, 4 > 5 fails.
        If ListView0.Items.Count > tmpIndex Then
            ListView0.Items(tmpIndex).Selected = True
        End If

        tmpLi = Nothing
        Exit Sub
ErrorHandler:
        tmpLi = Nothing
        ' Unlike the other handlers here, this one shows the error text to the user before
        ' clearing it.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
