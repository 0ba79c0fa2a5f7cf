' Sets up the check-in edit form and routes its keyboard shortcuts. Load fills static choices
' through InitControl, sets the header labels for a new or existing order, then starts Timer1. The
' one-shot Timer1 tick, which runs after Load returns, loads the order, room, rights and VIP data
' and may run button handlers automatically. Only after that does it record the original price,
' flags, customer type, name and texts. The KeyDown shortcuts call the same click handlers as the
' buttons, and only when those buttons are enabled.
Imports Newtonsoft.Json

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmCheckInEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are cleared without any message, so closing always finishes.
        On Error GoTo err_1

        m_objMan = Nothing

        Exit Sub
err_1:
        Err.Clear()

    End Sub

    Private Sub frmCheckInEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_1

        ' Each shortcut checks its button's Enabled state, so a key can never run an action the
        ' mouse could not.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then  ' 保存 
            ' Price check before saving: with a lower bound of 200 and 180 typed into TextBox2, a
            ' 3000 ms toast shows the range, focus returns to the price and Button1_Click is never
            ' reached.
            If m_blnRoomPriceModify Then
                If main_ParamList.StringToDouble(TextBox2.Text) < m_fltRoomRatePrice1 Then
                    ShowTostMessage(Me, "您没有此价格的权限,价格权限:" & Trim(m_fltRoomRatePrice1.ToString()) & "至" & Trim(m_fltRoomRatePrice2.ToString()), 3000, True)
                    TextBox2.Focus()
                    Exit Sub
                End If
            End If
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F2 Then  ' 生成账单 
            If Button4.Enabled Then
                Button4_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F3 Then  ' 追加记录 
            If Button5.Enabled Then
                Button5_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If ButtonX1.Enabled Then
                ButtonX1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F5 Then  ' 记消费   
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If ButtonX5.Enabled Then
                ButtonX5_Click(sender, e)
            End If

        End If

        Exit Sub
err_1:
        Err.Clear()

    End Sub

    Private Sub frmCheckInEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stays True while data is loading; the timer tick clears it just before RefreshRoomCount.
        m_blnIsFristRef = True
        ' The timer tick treats an existing order whose bill number is "0" specially. A new order
        ' resets this to "" a few lines below.
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        '初始化控件
        InitControl()

        If m_blnNewFlag = True Then '登记新单据
            Me.Text = "入住登记"

            m_strOrderNo = ""
            m_strBListNo = ""
            m_strOldName = ""
            LabelT1.Text = "单号: " & Trim(m_strOrderNo)
            LabelT2.Text = "入住"
            LabelT3.Text = "登记: " & Trim(Now.ToString("yyyy-MM-dd HH:mm"))
            LabelT4.Text = "接待: " & Trim(main_ParamList.m_strUserName)
            TextBoxM1.Text = Trim(m_strDefCustomName)
            TextBoxMB1.Text = Trim(m_strDefCustomName)
            LabelR5.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)
        Else   '单据资料
            Me.Text = "单据资料"
            LabelBN.Text = "No." & Trim(m_strBListNo)
        End If

        ' The data load is deferred to the first tick, which disables the timer so it runs only
        ' once.
        Timer1.Enabled = True
        m_blnSaveMainBill = False
        m_blnIsTimeFlag = False
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitControl()
        On Error GoTo err_1

        ' Each sex list gets a blank entry first, then two choices, and defaults to the first
        ' choice.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")
        ComboBox1.Text = "男"
        ComboBoxA1.Items.Add("")
        ComboBoxA1.Items.Add("男")
        ComboBoxA1.Items.Add("女")
        ComboBoxA1.Text = "男"

        ComboBoxB1.Items.Add("")
        ComboBoxB1.Items.Add("男")
        ComboBoxB1.Items.Add("女")
        ComboBoxB1.Text = "男"
        LabelT5.Text = ""

        LabelBN.Text = ""

        Dim i As Integer
        ' For i = 0 to 9, ComboBox8 receives "无早餐" for 0 and "1早餐" to "9早餐" for the rest, and
        ' ComboBox6 receives "0" to "9".
        For i = 0 To 9
            If i = 0 Then
                ComboBox8.Items.Add("无早餐")
            Else
                ComboBox8.Items.Add(Trim(i.ToString) & "早餐")
            End If

            ComboBox6.Items.Add(Trim(i.ToString))
        Next
        ComboBox6.Text = "1"

        ComboBox8.Text = "无早餐"
        IntInputMB1.Value = 0
        IntInputMB2.Value = 0
        LabelRoomA1.Text = ""
        LabelT0.Text = ""
        LabelV1.Text = ""
        LabelV2.Text = ""
        LabelV3.Text = ""
        LabelV4.Text = ""
        LabelX1.Text = ""
        LabelX2.Text = ""
        LabelX3.Text = ""
        LabelX4.Text = ""
        LabelAG1.Text = ""
        LabelAG2.Text = ""
        CheckBox2.Tag = "0"
        CheckBox8.Checked = False

        ' Turning photo buttons on narrows the three text boxes, for example TextBoxM2 from 192 to
        ' 146, to leave room for ButtonP1 to ButtonP3.
        If main_ParamList.m_blnSaveManPhotoToDB = True Then
            TextBoxM2.Width = 146
            TextBoxA2.Width = 140
            TextBoxB2.Width = 140
            ButtonP1.Visible = True
            ButtonP2.Visible = True
            ButtonP3.Visible = True
        Else
            TextBoxM2.Width = 192
            TextBoxA2.Width = 187
            TextBoxB2.Width = 187
            ButtonP1.Visible = False
            ButtonP2.Visible = False
            ButtonP3.Visible = False
        End If

        ' Uses the local clock.
        m_datServerTime = Now

        If main_ParamList.m_blnUseWeiXinAndRoomFlag Then
            Me.LabelWX.Visible = True
        Else
            Me.LabelWX.Visible = False
        End If

        If main_ParamList.m_blnCheckInPayForShow = True Then
            Panel10.Enabled = True
        Else
            Panel10.Enabled = False
            ' The disabled box takes the combo's background colour. The timer tick also clears its
            ' text later.
            TextBoxP1.BackColor = ComboBoxP1.BackColor
        End If

        If GetUserLimits("men_bar398") = True Then
            Label28.Visible = True
            TextBoxM11.Visible = True
            GroupBox6.Visible = True
            ' The second right is checked only when the first is held; without the first, remarks
            ' can never be modified.
            If GetUserLimits("men_bar399") = True Then
                m_blnCanModifyRemarks = True
            Else
                m_blnCanModifyRemarks = False
            End If
        Else
            Label28.Visible = False
            TextBoxM11.Visible = False
            ' Enlarges TextBoxM10 into the space left by the hidden description box.
            TextBoxM10.Height = 130
            GroupBox6.Visible = False
            m_blnCanModifyRemarks = False
        End If

        Exit Sub
err_1:
        Err.Clear()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any error jumps to err_1, which reports it and closes the form, so a half-loaded order
        ' whose original values were never recorded cannot be saved.
        On Error GoTo err_1

        Timer1.Enabled = False
        '初始化数据
        InitBasicItem()
        ' Reset before GetOrderVIPAndOther runs, so nothing carries over from a previous load.
        m_intVipDelayHourRZ = 0
        m_intVipDelayHourZD = 0

        If m_blnNewFlag = True Then   '登记新单据
            GetRoomInform(True)
        Else
            '初始化原单据资料
            InitOrderBillRoomInform()
            ' Read only after InitOrderBillRoomInform has filled CheckBox2, and before
            ' GetRoomInform(False) runs.
            m_blnIsTimeFlag = CheckBox2.Checked
            GetRoomInform(False)
        End If

        If GetUserLimits("men_bar539") = True Then
            m_blnCanBreakFastFlag = True
        Else
            m_blnCanBreakFastFlag = False
        End If

        '停车费用权限
        If GetUserLimits("men_bar551") = True Then
            m_blnCanCarParkingFlag = True
        Else
            m_blnCanCarParkingFlag = False
        End If

        '刷新菜单按钮的有效/无效
        RefreshButtonEnabled()

        '初始化入住/离店的时、分
        InitBillDateTime()

        ' A new order has an empty bill number, so it always takes the else branch and focuses
        ' TextBoxM1.
        If m_blnNewFlag = False And m_strBListNo = "0" Then '原单据资料
            SuperTabControl1.SelectedTabIndex = 2
            If TextBoxMB1.Enabled Then
                TextBoxMB1.Focus()
            End If
        Else
            If TextBoxM1.Enabled Then
                TextBoxM1.Focus()
            End If
        End If

        '得到VIP相关信息==================================================================
        GetOrderVIPAndOther()
        ' Copied after GetOrderVIPAndOther, which runs first.
        m_fltVipPrice = m_fltRoomPriceS
        m_fltVipPriceT = m_fltRoomPriceT
        If m_blnNewFlag = True Then  '登记新单据
            ' VIP check-in takes precedence over the automatic ButtonX1 action, the same handler
            ' F4 calls; only one of them runs.
            If m_blnIsVIPCheckIn = True Then
                Button6_Click(sender, e)
            Else
                If main_ParamList.m_blnCheckInAutoManID = True Then
                    ButtonX1_Click(sender, e)
                End If
            End If
        Else    '原单据资料
            If m_blnIsBookModifySited = True AndAlso main_ParamList.m_blnCheckInAutoManID = True Then
                ButtonX1_Click(sender, e)
            End If
        End If

        ' The snapshot comes after the automatic handlers above, so any changes they make count as
        ' original values.
        m_fltOldRoomPrice = main_ParamList.StringToDouble(TextBox2.Text)
        m_blnOldTimeFlag = CheckBox2.Checked
        m_blnOldFreeFlag = CheckBox1.Checked
        m_strOldCustomType = Trim(ComboBox2.Text)
        m_strOldName = Trim(TextBoxM1.Text)

        ' Cleared before the two refresh calls, so they run with the flag off.
        m_blnIsFristRef = False
        RefreshRoomCount()

        RefreshSumPayForSum()

        If main_ParamList.m_blnCheckInPayForShow = False Then
            TextBoxP1.Text = ""
        End If

        ' Disabled when the status label reads "预订".
        If Trim(LabelT2.Text) = "预订" Then
            ItemRoom3.Enabled = False
        End If

        '记原来提示信息
        m_strOldTextTX = Trim(TextBoxM10.Text)
        '记原来描述信息
        m_strOldTextMS = Trim(TextBoxM11.Text)
        Exit Sub
err_1:
        MessageBox.Show(Me, "加载单据资料失败: " & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()
        Me.Close()

    End Sub

End Class
