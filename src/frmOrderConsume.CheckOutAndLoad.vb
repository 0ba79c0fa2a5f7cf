' Handles the order consumption form's checkout and loading. Load starts Timer1, and its tick
' reads permissions, loads the order, then refreshes the VIP data, room list, buttons and
' consumption views in that order. RefreshButtonEnabled decides which buttons work from the status
' text in LabelA2, read-only mode, the temporary-bill flag and permission codes. Button2 checks
' rooms and pending credit, opens frmOrderReckon modally, and closes this form when checkout or a
' related outcome is reported. FormClosing can cancel the close and start Timer2 while the order
' is in state 1. The handlers share m_intOrderState, m_blnCanDoWithFlag and the two time fields.
Imports System.ServiceModel
Imports System.Management
Imports Newtonsoft
Imports DevComponents.DotNetBar

Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    '本窗体打开传递变量：
    Public m_strOrderNo As String        '订单号
    ''' <summary>
    ''' Load replaces an empty value with "0", the same value Button2 passes as the bill number when
    ''' no room is chosen.
    ''' </summary>
    Public m_strBListNo As String        '附属房单号
    ''' <summary>
    ''' Set to True before every Close in Button2 and on the consumption-refresh path, so the
    ''' calling form can read it after this form is gone.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean    '窗体关闭时的标志

    '设定调用此窗体的其他窗体是否可以进行结账操作，用于控制本窗体上的按钮是否可用
    '  例如：是否可以挂帐，是否可以结帐等
    Public m_blnCanDoWithFlag As Boolean
    ''' <summary>
    ''' When True, RefreshButtonEnabled turns off every B and R button and Button2 and unchecks
    ''' CheckBox1, then returns before any status rule can enable a button.
    ''' </summary>
    Public m_blnReadOnlyFlag As Boolean  '只读模式标志
    ''' <summary>
    ''' Timer1_Tick calls ButtonB3_Click when this is set and ButtonB3 is still enabled after
    ''' RefreshButtonEnabled has run.
    ''' </summary>
    Public m_blnIsFixTemp As Boolean     '临时单据的补录标志

    ''' <summary>
    ''' When False, RefreshButtonEnabled disables ButtonR1 to ButtonR5 and returns at once, leaving
    ''' every other control as it was.
    ''' </summary>
    Private m_blnHaveLinkServer As Boolean    '数据是否可读写

    ''' <summary>
    ''' A non-empty value shows ButtonV1 for booked and checked-in orders and triggers
    ''' RefreshVIPLeave after auto-show checkout; when empty, a successful checkout fills it from
    ''' frmOrderReckon.
    ''' </summary>
    Private m_strVIPSubNo As String      'VIP附属卡卡号
    Private m_strVIPSubName As String    'VIP姓名
    Private m_strCustomNo As String      'VIP卡所属客户编号

    ''' <summary>
    ''' Disables ButtonR1 to ButtonR5 and lets FormClosing skip the unreturned-room dialog.
    ''' </summary>
    Private m_blnIsTemparyFlag As Boolean  '是否临时单据
    ''' <summary>
    ''' While the bill is temporary and this is False, FormClosing asks whether to check out before
    ''' closing.
    ''' </summary>
    Private m_blnIsTempFixFlag As Boolean  '是否已经临时单据补录

    ''' <summary>
    ''' Timer1_Tick first sets it equal to m_datServerTime; comparing the two dates picks the
    ''' first-day permission codes or the later-day codes.
    ''' </summary>
    Private m_datReckonTime As Date      '设定结账时间，如果是零晨则是前一天
    ''' <summary>
    ''' Taken from the local clock (Now) in Timer1_Tick, not read from a server in this code.
    ''' </summary>
    Private m_datServerTime As Date      '服务器时间

    ''' <summary>
    ''' FormClosing runs its checks only when this is 1; Button2 sets it to 3 on the checkout,
    ''' other-checkout and long-term results.
    ''' </summary>
    Private m_intOrderState As Integer   '单据状态

    ''' <summary>
    ''' Cleared at the end of Timer1_Tick, once the first full refresh has run.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Holds TextBoxA3's trimmed text as it stood after the first refresh.
    ''' </summary>
    Private m_strOldRemarks As String

    '离店未结标记，用来标记本单是否为长期单据
    Private m_blnIsNoReckonFlag As Boolean
    ''' <summary>
    ''' Button2 counts days from this to m_datServerTime: flagged on day 1 with the server on day 10
    ''' gives 9; against a limit of 7, 9 &gt; 7, so men_bar585 is required.
    ''' </summary>
    Private m_datIsNoReckonTime As Date

    ''' <summary>
    ''' Without view permission, Timer1_Tick disables ButtonX2 and TextBoxA3 and also clears the
    ''' modify flag.
    ''' </summary>
    Private m_blnCanViewRemarks As Boolean      '查看价格代码等权限
    ''' <summary>
    ''' Only in the completed state with m_blnCanDoWithFlag does this make ButtonF3 visible.
    ''' </summary>
    Private m_blnCanModifyRemarks As Boolean    '修改房价代码权限

    Friend WithEvents ButtonB4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonB7 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Started by Load and stopped on its first tick, so initialization runs once after the form
    ''' starts instead of inside Load.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Its trimmed text ("预订", "入住", "完成", "取消") selects the button rules in RefreshButtonEnabled
    ''' and the completed-order check in Timer1_Tick.
    ''' </summary>
    Friend WithEvents LabelA2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Performs the final checkout. The checks run in order: permission, then unreturned rooms,
    ''' then pending credit, then long-term expiry. After that it picks a room, shows frmOrderReckon
    ''' and acts on the first result flag that is set.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        On Error GoTo errProc
        Dim blnNoOneInRoom As Boolean

        '用于结账后打开结账界面后全部界面自动刷新
        Dim blnLiWeiJieFlag As Boolean
        Dim blnOtherReckonFlag As Boolean
        Dim blnReckonUpdateFlag As Boolean
        Dim blnUpdateConsumeFlag As Boolean

        '先转载需要在窗体隐藏时执行的操作
        If Button2.Enabled = False Then Exit Sub
        ' Disabled for the run so repeat clicks do nothing; every path that keeps the form open,
        ' and the error handler, turns it back on.
        Me.Button2.Enabled = False

        '应该增加判断还有未退房的房间不能结账
        blnNoOneInRoom = True

        If GetUserLimits("men_bar384") = False Then
            MsgBox("对不起，你们没有使用账务收银的权限！", MsgBoxStyle.Exclamation, "提示")
            Me.Button2.Enabled = True
            Exit Sub
        End If

        '查看是否有未完成退房的房间
        sqlstr = "SELECT COUNT(ListNo)AS RoomCount FROM TR_Order_Room_List WHERE " _
                 & "Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (Room_BillState=1 OR Room_BillState=2)"

        '执行查询操作
        If mds IsNot Nothing Then mds.Clear()
        ' Counts this order's rooms whose Room_BillState is 1 or 2; a count above zero blocks
        ' checkout. Single quotes in the order number are doubled so they stay inside the SQL
        ' literal.
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) Then
                        If mds.Tables(0).Rows(0).Item("RoomCount") > 0 Then
                            blnNoOneInRoom = False
                        End If
                    End If
                End If
            End If

            mds.Clear()
        End If

        If blnNoOneInRoom = False Then
            MsgBox("对不起，还有客房未退房，请先将所有房间退房后再总结账！", MsgBoxStyle.Exclamation, "离店结账——提示")
            Me.Button2.Enabled = True
            Exit Sub
        End If

        '查询扣率信息

        Dim sglOrderDisCountNum As Double

        sglOrderDisCountNum = 0

        ' Sums CreditVal for StateFlag 0 and TypeID 1; a null sum, from no matching rows, leaves
        ' the value at 0.
        sqlstr = "SELECT SUM(CreditVal)AS SumValue FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") _
                 & "' And StateFlag=0 And TypeID=1"

        '执行查询操作
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                        sglOrderDisCountNum = mds.Tables(0).Rows(0).Item("SumValue")
                    End If
                End If
            End If

            mds.Clear()
        End If

        ' Rounded to cents: a sum of 0.004 becomes 0 and checkout goes on, while 12.5 stays
        ' non-zero and control passes to ButtonT3_Click instead of checkout.
        If Math.Round(sglOrderDisCountNum, 2) <> 0 Then
            Me.Button2.Enabled = True
            ButtonT3_Click(sender, e)
            Exit Sub
        End If

        '如果是长期未结的情况，而且到期了，只有开通权限的才可以操作
        If m_blnIsNoReckonFlag = True AndAlso DateDiff(DateInterval.Day, m_datIsNoReckonTime, m_datServerTime) > main_ParamList.m_lngNoReckonCanReckonDays AndAlso GetUserLimits("men_bar585") = False Then
            MsgBox("该单据为""离未结""长期单据，您没有结账权限！", MsgBoxStyle.Exclamation, "提示")
            Me.Button2.Enabled = True
            Exit Sub
        End If

        '要先选择要结账的房号 ====================================================
        Dim strRoomNo As String
        Dim strBListNo As String

        Dim intListLoop As Integer
        Dim intListCount As Integer


        ' The last list row whose column-3 Tag is "1" wins; if none is marked, the first row is
        ' used; an empty list falls back to "主单" with bill "0".
        strRoomNo = ""
        strBListNo = "0"
        intListCount = ListView1.Items.Count

        If intListCount > 0 Then
            For intListLoop = 0 To intListCount - 1
                If Trim(ListView1.Items(intListLoop).SubItems(3).Tag) = "1" Then
                    strBListNo = Trim(ListView1.Items(intListLoop).Tag)
                    strRoomNo = Trim(ListView1.Items(intListLoop).Text)
                End If
            Next

            If strRoomNo = "" Then
                strRoomNo = Trim(ListView1.Items(0).Text)
                strBListNo = Trim(ListView1.Items(0).Tag)
            End If
        Else
            strRoomNo = "主单"
            strBListNo = "0"
        End If

        '========================================================================

        blnLiWeiJieFlag = False
        blnOtherReckonFlag = False
        blnUpdateConsumeFlag = False
        blnReckonUpdateFlag = False

        ' Shown modally, so the flags below are read only after the user closes it.
        Dim frmTemp As New frmOrderReckon '离店结帐
        frmTemp.m_strOrderNo = m_strOrderNo           '订单号
        frmTemp.m_strRoomNo = strRoomNo                  '房号
        frmTemp.m_strBListNo = strBListNo                '附属房单号
        frmTemp.m_strDefCustomNo = Trim(m_strCustomNo)            '默认结帐客户
        frmTemp.m_strDefVipSubNo = Trim(m_strVIPSubNo)        '当团结帐模式则是默认主VIP卡卡号，如果是散客则是默认当前VIP卡
        frmTemp.ShowDialog()

        ' Only the first True flag in this chain is acted on: checkout success, then checkout by
        ' someone else, then a consumption update, then long-term.
        If frmTemp.m_blnUpdateFlag = True Then
            ' A VIP card that is already set is kept; the reckon form's card is used only when
            ' none was known.
            If Trim(m_strVIPSubNo).Length = 0 Then
                m_strVIPSubNo = frmTemp.m_strNewVIPSubNo
                m_strVIPSubName = frmTemp.m_strNewVIPSubName
            End If

            ' Reloads the order and VIP data when the reckon form reports it has got them.
            If frmTemp.m_blnUpdateGetFlag = True Then
                '如果已经获得了，则重新显示整个界面内容
                InitOrderInform()
                GetOrderVIPAndOther(0)
            End If

            '其他的界面都可以点击进行查看
            '这样可以支持混合结账的方式

            blnReckonUpdateFlag = True
        ElseIf frmTemp.m_blnOtherHaveReckon = True Then
            '有可能还有其他人结账
            blnOtherReckonFlag = True
        ElseIf frmTemp.m_blnUpdateConsumeFlag = True Then
            blnUpdateConsumeFlag = True
        ElseIf frmTemp.m_blnUpdateLiWeiJie = True Then
            '离未结
            blnLiWeiJieFlag = True
        End If


        ' Disposed only after all its result flags have been copied into the local flags.
        frmTemp.Dispose()
        frmTemp = Nothing

        ' A successful checkout marks the order complete. With auto-show enabled it refreshes the
        ' VIP, tags Button3 and runs Button3_Click before closing.
        If blnReckonUpdateFlag Then
            m_intOrderState = 3
            If main_ParamList.m_blnConsumeAutoShowFlag Then
                If m_strVIPSubNo.Length > 0 Then RefreshVIPLeave()
                Me.Button3.Tag = "1"
                If Me.Button3.Enabled Then Button3_Click(sender, e)
            End If
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        ElseIf blnOtherReckonFlag Then
            '转载入状态比较狠，直接当成已经完成处理
            m_intOrderState = 3
            ' Another checkout is treated as complete and closes the form without the auto-show
            ' steps.
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        ElseIf blnUpdateConsumeFlag Then
            ' A consumption-only update keeps the form open and refreshes the consumption views.
            m_blnUpdateFlag = True
            RefershConsumeMain()
        ElseIf blnLiWeiJieFlag Then
            m_intOrderState = 3
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If

        Me.Button2.Enabled = True

        Exit Sub
' Errors are cleared without a message; Button2 is re-enabled so the user can retry.
errProc:
        Me.Button2.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' In state 1, may cancel the close and start Timer2 instead. It does so when the close dialog
    ''' reports an update with unreturned rooms, or when a temporary bill not yet re-entered gets a
    ''' Yes answer.
    ''' </summary>
    Private Sub frmOrderConsume_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errProc
        '窗体关闭时退房确认
        Dim frmTemp As frmOrderConsumeClose
        Dim blnIsLeaveRoom As Boolean

        If m_intOrderState = 1 Then
            '对所有的房间都进行退房确认
            '看所有客房是否已经退房====================================================
            blnIsLeaveRoom = JudgeHaveLeaveRoom()
            '=======================================================================
            If blnIsLeaveRoom = False Then
                '如果是临时单，则可以不用执行后续的操作
                If m_blnIsTemparyFlag = False Then
                    '有未退房的房间
                    frmTemp = New frmOrderConsumeClose
                    frmTemp.ShowDialog()
                    If frmTemp.m_blnUpdateFlag = True Then
                        ' Timer2 starts only while Button2 is enabled; with Button2 disabled the
                        ' close is still cancelled but nothing is started.
                        e.Cancel = True
                        If Me.Button2.Enabled = True Then Timer2.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            If m_blnIsTemparyFlag = True AndAlso m_blnIsTempFixFlag = False Then
                '是临时单据并且还没有补录
                If MsgBox("该单据是临时单据，是否结账？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ' Answering Yes keeps the form open; No lets it close with the temporary bill
                    ' unchanged.
                    e.Cancel = True
                    If Me.Button2.Enabled = True Then Timer2.Enabled = True
                    Exit Sub
                End If
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmOrderConsume_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc runs Button1_Click and F2 runs ButtonB2_Click; other keys are ignored.
        If e.KeyCode = Keys.Escape Then
            '表示按的是ESC按键，
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 Then
            ButtonB2_Click(sender, e)
        End If
    End Sub

    Private Sub frmOrderConsume_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label1.Text = "单号: " & m_strOrderNo

        If m_strBListNo = "" Then m_strBListNo = "0"

        '进入本窗体则优先是现在挂帐
        Me.ButtonR5.Top = Me.ButtonR1.Top
        ' ButtonR5 is moved onto ButtonR1's position, so the two share one spot on the form.
        Me.ButtonR5.Left = Me.ButtonR1.Left
        ' The heavy loading is left to Timer1_Tick.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errProc

        ' Stopped first so the timer cannot tick again while loading is still running.
        Me.Timer1.Enabled = False
        Me.m_datServerTime = Now

        '第一次设定为当前的时间
        Me.m_datReckonTime = Me.m_datServerTime

        '一开始调用这个功能都要看
        If GetUserLimits("men_bar398") Then
            ' Modify permission is checked only after view permission is granted.
            Me.m_blnCanViewRemarks = True
            If GetUserLimits("men_bar399") Then
                Me.m_blnCanModifyRemarks = True
            Else
                Me.m_blnCanModifyRemarks = False
            End If

        Else
            Me.m_blnCanViewRemarks = False

            Me.ButtonX2.Enabled = False
            Me.TextBoxA3.Enabled = False

            Me.m_blnCanModifyRemarks = False

        End If


        '初始化界面内容
        InitOrderInform()


        '但是对于问题单据要特殊考虑，在客户就完成的时候，要看操作是否在同一天，如果在同一天则是查看原则来进行操作
        If Trim(LabelA2.Text) = "完成" Then
            ' For completed orders, same-day handling needs men_bar376 or men_bar377, later days
            ' need men_bar377. Unless InitOrderInform has moved m_datReckonTime, the two dates are
            ' equal and the same-day rule applies.
            If Me.m_blnCanDoWithFlag = True Then
                If Me.m_datServerTime.Date = Me.m_datReckonTime.Date Then
                    '第一天
                    If GetUserLimits("men_bar376") = False And GetUserLimits("men_bar377") = False Then
                        m_blnCanDoWithFlag = False
                    End If
                Else
                    '其他天
                    If GetUserLimits("men_bar377") = False Then
                        m_blnCanDoWithFlag = False
                    End If
                End If
            End If
        End If

        '获取所有人的联系帐帐号等信息
        GetOrderVIPAndOther(0)
        '刷新入住房间列表
        RefreshCheckInRoomList()
        '刷新按钮是否可用
        RefreshButtonEnabled()
        '刷新各个界面的内容
        RefershConsumeMain()

        ' RefreshButtonEnabled runs after the VIP lookup and the check above because it reads
        ' m_strVIPSubNo and m_blnCanDoWithFlag.
        m_blnIsFristRefresh = False

        Me.m_strOldRemarks = Trim(Me.TextBoxA3.Text)

        '如果是要强制补录临时单据
        If m_blnIsFixTemp = True AndAlso Me.ButtonB3.Enabled = True Then
            ' Only reached when ButtonB3 survived RefreshButtonEnabled, so a forced re-entry still
            ' needs men_bar593 and an order that is not completed, cancelled or read-only.
            ButtonB3_Click(sender, e)
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies rules in layers. First come the link-off exit and the defaults that enable most
    ''' buttons, then the read-only exit. The status branches come next, and after them the
    ''' temporary-bill, date and permission checks, which only disable. The F buttons start disabled
    ''' and hidden; only the completed and cancelled branches show any of them.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        On Error GoTo errProc
        If m_blnHaveLinkServer = False Then
            Me.ButtonR1.Enabled = False
            Me.ButtonR2.Enabled = False
            Me.ButtonR3.Enabled = False
            Me.ButtonR4.Enabled = False
            Me.ButtonR5.Enabled = False

            Exit Sub
        End If


        '先转载自动的
        Me.ButtonV1.Visible = False

        '设定默认
        Dim strState As String

        Me.CheckBoxD.Enabled = True

        Me.ButtonB0.Enabled = True
        Me.ButtonB1.Enabled = True
        Me.ButtonB2.Enabled = True
        Me.ButtonB3.Enabled = True
        Me.ButtonB4.Enabled = True
        Me.ButtonB5.Enabled = True
        Me.ButtonB6.Enabled = True
        Me.ButtonB7.Enabled = True
        Me.ButtonB10.Enabled = True

        Me.Button2.Enabled = True
        Me.ButtonR1.Enabled = True
        Me.ButtonR2.Enabled = True
        Me.ButtonR3.Enabled = True
        Me.ButtonR4.Enabled = True
        Me.ButtonR5.Enabled = True

        Me.ButtonF1.Enabled = False
        Me.ButtonF2.Enabled = False

        Me.ButtonF1.Visible = False
        Me.ButtonF2.Visible = False

        Me.ButtonF4.Visible = False
        Me.ButtonF5.Visible = False

        '如果是只读模式则按钮全部不可用
        If m_blnReadOnlyFlag = True Then
            Me.ButtonB0.Enabled = False
            Me.ButtonB1.Enabled = False
            Me.ButtonB2.Enabled = False
            Me.ButtonB3.Enabled = False
            Me.ButtonB4.Enabled = False
            Me.ButtonB5.Enabled = False
            Me.ButtonB6.Enabled = False
            Me.ButtonB7.Enabled = False
            Me.ButtonB10.Enabled = False

            Me.Button2.Enabled = False
            Me.ButtonR1.Enabled = False
            Me.ButtonR2.Enabled = False
            Me.ButtonR3.Enabled = False
            Me.ButtonR4.Enabled = False
            Me.ButtonR5.Enabled = False

            Me.CheckBox1.Checked = False

            Exit Sub
        End If

        strState = Trim(Me.LabelA2.Text)

        ' Booked and checked-in orders follow the same rules.
        If strState = "预订" Then
            '权限管理，右击菜单和另一个按钮
            Dim res1 As Boolean
            Dim res2 As Boolean
            Dim res3 As Boolean
            Dim res4 As Boolean
            Dim res5 As Boolean
            Dim res6 As Boolean
            Dim res7 As Boolean
            Dim res8 As Boolean
            Dim res9 As Boolean


            res1 = GetUserLimits("men_bar360")
            res2 = GetUserLimits("men_bar361")
            res3 = GetUserLimits("men_bar362")
            res4 = GetUserLimits("men_bar363")
            res5 = GetUserLimits("men_bar364")
            res6 = GetUserLimits("men_bar365")

            res7 = GetUserLimits("men_bar371")
            res8 = GetUserLimits("men_bar372")

            res9 = GetUserLimits("men_bar373")


            ' ButtonB6 stays enabled if any one of men_bar360 to men_bar365 is granted.
            If res1 = False And res2 = False And res3 = False And res4 = False And res5 = False And res6 = False Then
                '删除订单
                Me.ButtonB6.Enabled = False
            End If

            ' ButtonB4 needs men_bar371 or men_bar372; ButtonB10 below needs men_bar373.
            If res7 = False And res8 = False Then
                '删除消费单等
                '确认消费单据为无效
                Me.ButtonB4.Enabled = False
            End If

            If res9 = False Then
                '删  除
                '确认订单不需要消费
                Me.ButtonB10.Enabled = False
            End If

            ' CheckBox1 starts unchecked when the m_blnOrderConsumeDefAll setting is True, checked
            ' otherwise.
            If main_ParamList.m_blnOrderConsumeDefAll = True Then

                Me.CheckBox1.Checked = False

            Else

                Me.CheckBox1.Checked = True

            End If



            If m_strVIPSubNo.Length > 0 Then
                Me.ButtonV1.Visible = True
            End If

        ElseIf strState = "入住" Then
            '权限管理，右击菜单和另一个按钮
            Dim res1 As Boolean
            Dim res2 As Boolean
            Dim res3 As Boolean
            Dim res4 As Boolean
            Dim res5 As Boolean
            Dim res6 As Boolean
            Dim res7 As Boolean
            Dim res8 As Boolean
            Dim res9 As Boolean

            res1 = GetUserLimits("men_bar360")
            res2 = GetUserLimits("men_bar361")
            res3 = GetUserLimits("men_bar362")
            res4 = GetUserLimits("men_bar363")
            res5 = GetUserLimits("men_bar364")
            res6 = GetUserLimits("men_bar365")

            res7 = GetUserLimits("men_bar371")
            res8 = GetUserLimits("men_bar372")

            res9 = GetUserLimits("men_bar373")

            If res1 = False And res2 = False And res3 = False And res4 = False And res5 = False And res6 = False Then
                '删除订单
                Me.ButtonB6.Enabled = False
            End If

            If res7 = False And res8 = False Then
                '删除消费单等
                '确认消费单据为无效
                Me.ButtonB4.Enabled = False
            End If

            If res9 = False Then
                '删  除
                '确认订单不需要消费
                Me.ButtonB10.Enabled = False
            End If

            If main_ParamList.m_blnOrderConsumeDefAll = True Then
                Me.CheckBox1.Checked = False
            Else
                Me.CheckBox1.Checked = True
            End If

            If m_strVIPSubNo.Length > 0 Then
                Me.ButtonV1.Visible = True
            End If

        ElseIf strState = "完成" Then
            ' Completed orders keep most actions off. When other forms allow handling, ButtonF1,
            ' ButtonF2 and ButtonF4 are shown and the remarks become editable.
            If Me.m_blnCanDoWithFlag = False Then
                '不可操作的情况下
                Me.ButtonB0.Enabled = False
                Me.ButtonB1.Enabled = False
                Me.ButtonB2.Enabled = False
            Else
                Me.ButtonF1.Enabled = True
                Me.ButtonF2.Enabled = True

                Me.ButtonF1.Visible = True
                Me.ButtonF2.Visible = True

                If Me.m_blnCanModifyRemarks = True Then
                    Me.ButtonF3.Visible = True
                End If


                Me.TextBoxA3.ReadOnly = False
                Me.ButtonF4.Visible = True
                Me.ButtonF4.Enabled = True

            End If

            Me.ButtonB3.Enabled = False
            Me.ButtonB4.Enabled = False
            Me.ButtonB5.Enabled = False
            Me.ButtonB6.Enabled = False
            Me.ButtonB7.Enabled = False
            Me.ButtonB10.Enabled = False

            Me.Button2.Enabled = False
            Me.ButtonR1.Enabled = False
            Me.ButtonR2.Enabled = False
            Me.ButtonR3.Enabled = False
            Me.ButtonR4.Enabled = False
            Me.ButtonR5.Enabled = False

            Me.CheckBox1.Checked = False

        ElseIf strState = "取消" Then
            '取消
            Me.ButtonB0.Enabled = False
            ' Cancelled orders lose every B and R action; only ButtonF5 can appear, with
            ' men_bar549.
            Me.ButtonB1.Enabled = False
            Me.ButtonB2.Enabled = False
            Me.ButtonB3.Enabled = False
            Me.ButtonB4.Enabled = False
            Me.ButtonB5.Enabled = False
            Me.ButtonB6.Enabled = False
            Me.ButtonB7.Enabled = False
            Me.ButtonB10.Enabled = False

            Me.Button2.Enabled = False
            Me.ButtonR1.Enabled = False
            Me.ButtonR2.Enabled = False
            Me.ButtonR3.Enabled = False
            Me.ButtonR4.Enabled = False
            Me.ButtonR5.Enabled = False

            Me.CheckBox1.Checked = False

            If GetUserLimits("men_bar549") = True Then
                Me.ButtonF5.Visible = True
                Me.ButtonF5.Enabled = True
            End If

        End If

        '临时单据的一些控制
        If m_blnIsTemparyFlag = True Then
            ' Runs after the status branches, so a temporary bill loses the R buttons whatever its
            ' status.
            Me.ButtonR1.Enabled = False
            Me.ButtonR2.Enabled = False
            Me.ButtonR3.Enabled = False
            Me.ButtonR4.Enabled = False
            Me.ButtonR5.Enabled = False
        End If

        '设定其他的完成状态下按钮的可用性====================================================
        If Me.m_datReckonTime.Date = Me.m_datServerTime.Date Then
            '第一天时
            If GetUserLimits("men_bar374") = False And GetUserLimits("men_bar375") = False Then
                ' ButtonF1 on the checkout day needs men_bar374 or men_bar375; on later days only
                ' men_bar375 keeps it.
                Me.ButtonF1.Enabled = False
            End If
        Else

            '其他天
            If GetUserLimits("men_bar375") = False Then
                Me.ButtonF1.Enabled = False
            End If
        End If


        ' ButtonF2 on the same day needs men_bar376 or men_bar377; on later days it needs
        ' men_bar374.
        If Me.m_datReckonTime.Date = Me.m_datServerTime.Date Then
            '日期相等，则是第一天
            If GetUserLimits("men_bar376") = False And GetUserLimits("men_bar377") = False Then
                Me.ButtonF2.Enabled = False
            End If
        Else
            '是第二天了
            If GetUserLimits("men_bar374") = False Then
                Me.ButtonF2.Enabled = False
            End If
        End If

        '其他

        If GetUserLimits("men_bar378") = False Then
            ' These last checks only disable buttons, so a missing permission always wins over the
            ' enabling done above.
            Me.ButtonR4.Enabled = False
        End If

        If GetUserLimits("men_bar531") = False Then
            Me.ButtonF4.Enabled = False
        End If

        If GetUserLimits("men_bar593") = False Then
            Me.ButtonB3.Enabled = False
        End If

        If GetUserLimits("men_bar396") = False Then
            Me.ButtonB7.Enabled = False
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
