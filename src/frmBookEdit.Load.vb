' Sets up the booking edit form in three steps: the constructor, Load and the first Timer1 tick.
' The constructor stores the trimmed default customer, company, phone, agreement and member
' numbers. Load clears the fields, derives default stay times from the server time and starts
' Timer1. The first tick stops the timer, then either loads the existing order (m_blnNewFlag
' False) or prefills a new one from the stored defaults. KeyDown maps Escape, F1 and F2 to the
' clicks of Button2, Button1 and Button4.
Option Explicit On


Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private m_blnIsFristRef As Boolean = True                               '是否第一次刷新标志

    Private m_blnIsRefreshRoomList As Boolean = False                       '是否刷新列表
    Private m_blnIsRefreshConsume As Boolean = False                        '是否刷新用品

    ''' <summary>
    ''' All arguments default to empty and are trimmed before InitializeComponent; in this file they
    ''' are read only by the new-order branch of Timer1_Tick.
    ''' </summary>
    Public Sub New(Optional ByVal p_strCustomName As String = "", Optional ByVal p_strCompany As String = "", Optional ByVal p_strTelNo As String = "", Optional ByVal p_strCustomNo As String = "", Optional ByVal p_strVIPSubNo As String = "")

        m_strDefCustomName = Trim(p_strCustomName)
        m_strDefCompany = Trim(p_strCompany)
        m_strDefTelNo = Trim(p_strTelNo)
        m_strDefCustomNo = Trim(p_strCustomNo)
        m_strDefVIPSubNo = Trim(p_strVIPSubNo)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Each shortcut runs a click handler only while its button is enabled, so a key cannot trigger
    ''' an action the form has disabled; errors are cleared silently.
    ''' </summary>
    Private Sub frmBookEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo errHand
        If e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                ' The KeyEventArgs is passed on as the click's EventArgs, which works because
                ' KeyEventArgs derives from EventArgs.
                Call Me.Button2_Click(sender, e)
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Me.Button1_Click(sender, e)
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            If Me.Button4.Enabled = True Then
                Call Me.Button4_Click(sender, e)
                Exit Sub
            End If
        End If
        Exit Sub
errHand:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Any error, including one from GetServerDate, jumps straight to errHand. The later resets are
    ''' then skipped and Timer1 is never enabled, so no setup tick runs.
    ''' </summary>
    Private Sub frmBookEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo errHand
        m_datServerTime = GetServerDate()

        m_strDefRoomType = ""
        m_fltDefRoomPrice = 0.0#
        Me.LabelV1.Text = ""
        Me.LabelV2.Text = ""
        Me.LabelV3.Text = ""
        Me.LabelV4.Text = ""
        Me.TextBoxP1.Text = ""
        Me.LabelX1.Text = ""
        Me.LabelX2.Text = ""
        Me.LabelX3.Text = ""
        Me.LabelX4.Text = ""
        Me.LabelT1.Text = "单号: " & Trim(m_strOrderNo)
        Me.LabelT2.Text = "预订"
        Me.LabelT3.Text = "登记: " & Trim(Now.ToString("yyyy-MM-dd HH:mm"))
        Me.LabelT4.Text = "接待: " & Trim(main_ParamList.m_strUserName)

        Me.TextBoxMB1.Text = ""
        Me.TextBoxMB2.Text = ""
        Me.TextBoxMB3.Text = ""
        Me.TextBoxMB4.Text = ""
        Me.TextBoxMB5.Text = ""
        Me.TextBoxMB7.Text = ""
        Me.TextBoxMB6.Text = "1"
        Me.IntInputMB1.Value = 1
        Me.IntInputMB2.Value = 0

        ' AddHours(23.99) adds 23 hours 59.4 minutes, so the start time becomes 23:59:24 on the
        ' server's date.
        Me.DateTimeMB1.Value = m_datServerTime.Date.AddHours(23.99)
        ' The server date text and the default checkout time of day are joined, parsed by CDate,
        ' then moved one day on; a default of 12:00 gives 12:00 on the following day.
        Me.DateTimeMB2.Value = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss")).AddDays(1)

        Me.DateTimeMB3.Value = CDate("1900-01-01 23:59")
        m_datOrderMadeTime = m_datServerTime

        Me.CheckBox1.Checked = False
        m_intSMSSendState = 0                           '短信发送状态初始为0:未发送

        ' The list and price loading runs on the first tick, after Load has returned.
        Me.Timer1.Enabled = True
        Me.m_blnUpdateFlag = False
        Exit Sub
errHand:
        Err.Clear()
        Exit Sub
    End Sub


    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        ' Any error jumps to errHand and is reported, then cleared. All later steps are skipped, and
        ' m_blnIsFristRef stays True.
        On Error GoTo errHand
        ' Disabling first makes the setup run once, even if it outlasts the timer interval.
        Me.Timer1.Enabled = False
        Call InitBasicItem()                            '将基本的不变的要显示在表格中的列表加入
        Call RefreshRoomTypeList()                      '将有效的房间列表加入表格显示
        m_strDefRoomNo = Trim(m_strDefRoomNo)

        If Me.m_blnNewFlag = False Then
            Call InitOrderBillRoomInform()              '设定当前的预订房记录和表头
            Call RefreshRoomTypeFree()                  '刷新各类房状态（可预定的房间数）
            Call GetOrderVIPAndOther()                  '读入可能会员，协议,公司，房间号，房类
            If main_ParamList.m_blnCustomUsedPriceCode = True Then
                Call RefreshRoomTypeVIPPricePriceCode()             '刷新各类房在所给会员调用价码下的价格
            Else
                Call RefreshRoomTypeVIPPrice(Trim(Me.LabelV1.Text), Trim(Me.LabelX1.Text))             '刷新各类房在所给会员调用价码下的价格
            End If
            Call RefreshBookRoomCount()                 '刷新已选预定房间数目统计
            Call RefreshCheckInRoomList()               '刷新入住的房间列表
            ' If ListViewA1 is empty but ListViewA2 has rows, the second tab is shown instead.
            If Me.ListViewA1.Items.Count = 0 And Me.ListViewA2.Items.Count > 0 Then
                Me.SuperTabControl1.SelectedTabIndex = 1
            End If
        Else                                            '当为由新建进入房间编辑时
            ' The default rate name stays unless a lookup below returns a non-empty name.
            Me.TextBoxP1.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)          '读入默认房价码设置
            Me.TextBoxMB1.Text = Trim(Me.m_strDefCustomName)                            '读入默认客户名称
            Me.TextBoxMB2.Text = Trim(Me.m_strDefCustomName)                            '读入默认联系人名称
            Me.TextBoxMB3.Text = Trim(Me.m_strDefTelNo)                                 '读入默认联系人电话
            Me.TextBoxMB4.Text = Trim(Me.m_strDefCompany)                               '读入默认单位
            ' With agreement C1 and member V1, TextBoxMB5 reads "协议:C1,会员:V1" and the member's
            ' rate name wins over the agreement's; without a member the agreement rate is used.
            If m_strDefCustomNo.Length > 0 Then
                Me.TextBoxMB5.Text = "协议:" & m_strDefCustomNo
                If m_strDefVIPSubNo.Length > 0 Then
                    Me.TextBoxMB5.Text = Me.TextBoxMB5.Text & ",会员:" & m_strDefVIPSubNo
                    Me.TextBoxP1.Tag = GetVIPRateName(Trim(Me.m_strDefVIPSubNo))                '读入会员调用价码
                    If Trim(Me.TextBoxP1.Tag).Length > 0 Then Me.TextBoxP1.Text = Me.TextBoxP1.Tag
                Else
                    Me.TextBoxP1.Tag = GetCustomRateName(Trim(m_strDefCustomNo))
                    If Trim(Me.TextBoxP1.Tag).Length > 0 Then Me.TextBoxP1.Text = Me.TextBoxP1.Tag
                End If
            Else
                If m_strDefVIPSubNo.Length > 0 Then
                    Me.TextBoxMB5.Text = "会员:" & m_strDefVIPSubNo
                    Me.TextBoxP1.Tag = GetVIPRateName(Trim(Me.m_strDefVIPSubNo))                '读入会员调用价码
                    If Trim(Me.TextBoxP1.Tag).Length > 0 Then Me.TextBoxP1.Text = Me.TextBoxP1.Tag
                End If
            End If
            ' This runs for new orders too, after the rate name has been chosen.
            Call RefreshRoomTypeFree()
            If m_strDefRoomNo.Length > 0 Then           '当在此时默认房号有效时,则刷新下方各Tab
                Call LoadDefRoomBookSet()               '刷新默认房
            End If
        End If
        ' Records the name, contact and phone as they stand once loading finishes, whichever
        ' branch ran.
        m_strOldName = Trim(Me.TextBoxMB1.Text)
        m_strOldLinkMan = Trim(Me.TextBoxMB2.Text)
        m_strOldTelNo = Trim(Me.TextBoxMB3.Text)
        Call RefreshButtonEnabled()

        ' ListViewA2, ListViewA3 and the other group boxes are sized to match ListViewA1 and
        ' GroupBoxA1.
        Me.ListViewA2.Width = Me.ListViewA1.Width
        Me.ListViewA2.Height = Me.ListViewA1.Height
        Me.ListViewA3.Height = Me.ListViewA1.Height
        Me.GroupBoxA2.Width = Me.GroupBoxA1.Width
        Me.GroupBoxA2.Height = Me.GroupBoxA1.Height

        Me.GroupBoxA3.Height = Me.GroupBoxA1.Height

        ' Captured after either branch, these reflect the loaded order's times or Load's defaults.
        m_datOldStartTime = Me.DateTimeMB1.Value                '记录为修改前的开始入住时间
        m_datOldEndTime = Me.DateTimeMB2.Value                  '记录为修改前的最晚走时间

        If Me.TextBoxMB1.Enabled = True Then Me.TextBoxMB1.Focus()

        Call RefreshSMSButton()
        m_blnIsFristRef = False                                 '首次载入结束

        Exit Sub
errHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Exit Sub
    End Sub


End Class
