' Creates a new item lend-out record for a booked room, or shows and edits an existing one, with
' return and damage handling started from the same window. The caller sets the public fields
' before showing the form, and reads m_blnUpdateFlag after it closes. Load resets every control
' and then takes one of two paths. For a new record it fills defaults and may start Timer1, which
' finds the room and opens the item or room picker. For an existing record it fills the controls
' through InitItemInfor. Saving goes Button1_Click → SaveItem, which inserts or updates
' TR_LendOut_List; the return and damage dialogs mark the record returned and close the form. All
' database steps share the module-level sqlstr and mds variables, so each query overwrites the
' previous one.
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase

Public Class frmLendOutEdit

    '公共控制状态
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Result flag for the caller: Load resets it to False, and it becomes True after a save
    ''' outside cancel-room mode or after a completed return or damage dialog.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    '参数定义
    Public m_strListNo As String
    ''' <summary>
    ''' Room, order and customer defaults are read only when m_blnIsNewFlag is True; a blank room or
    ''' order makes Load start the Timer1 lookup.
    ''' </summary>
    Public m_strDefRoomNo As String
    Public m_strDefOrderNo As String
    Public m_strDefCustomName As String

    '取消房间标志
    Public m_blnIsCancelRoom As Boolean = False

    '系统服务器日期
    Private m_datServerTime As Date

    '窗体按键处理
    Private Sub frmLendOutEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut first checks the matching button's Enabled state, so keys follow the same
        ' locking that Load, the pickers and the return handlers apply to the buttons.
        If e.KeyCode = Keys.Escape Then    '退情
            If Button2.Enabled Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then    '保存
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F3 Then    '选择物品
            If ButtonX1.Enabled Then ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 Then    '选择房号
            If ButtonX2.Enabled Then ButtonX2_Click(sender, e)
        End If
    End Sub

    '窗体初始装载
    Private Sub frmLendOutEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure during loading is cleared silently, which leaves the controls in whatever
        ' state they had reached.
        On Error GoTo Err_

        '单号处理
        If m_strListNo = "" Then
            m_strListNo = "0"
        End If

        '初始化
        LabelT1.Text = ""
        ' LabelT1.Tag carries the booked-room list number (BListNo), and TextBox1.Tag carries the
        ' chosen item's ListNo; both start at "0".
        LabelT1.Tag = "0"
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""

        TextBox1.Text = ""
        TextBox1.Tag = "0"
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' Quantity defaults to 1, so a newly picked item can be saved without typing a count.
        TextBox4.Text = "1"
        TextBox5.Text = ""
        CheckBox1.Checked = False

        m_datServerTime = GetServerDate()

        ButtonX1.Enabled = True
        ButtonX2.Enabled = True
        TextBox4.Enabled = True

        '设置控件
        If m_blnIsNewFlag Then
            Button3.Enabled = False
            LabelT1.Text = Trim(m_strDefRoomNo)
            LabelT2.Text = Trim(m_strDefOrderNo)
            LabelT3.Text = Trim(m_strDefCustomName)
            ' The lend-out time comes from the server date, not the local clock.
            LabelT4.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
            LabelT5.Text = Trim(main_ParamList.m_strUserName)
            LabelT6.Text = "未归还"

            '自动设置物品及房号信息
            If LabelT1.Text.Length = 0 Or LabelT2.Text.Length = 0 Then
                ' The room lookup and picker dialogs run on Timer1's first tick instead of inside
                ' Load. If both room and order were supplied, no lookup happens and the user picks
                ' the item with F3.
                Timer1.Enabled = True
            End If
        Else
            '初始化物品信息
            InitItemInfor()
            ' Only the returned state locks everything. A damaged record ("已损坏") or an unknown
            ' state takes the else branch and stays editable.
            If Trim(LabelT6.Text) = "已归还" Then
                '归还后所有操作按钮禁止
                Button1.Enabled = False
                Button3.Enabled = False
                ButtonX1.Enabled = False    '选择物品 F3
                ButtonX2.Enabled = False    '选择房号 F4
            Else
                Button1.Enabled = True
                Button3.Enabled = True

                ' The item and the quantity cannot change once lent, which matches the edit UPDATE
                ' in SaveItem: it writes only the order, room, customer, BListNo and remarks.
                ButtonX1.Enabled = False    '选择物品 F3
                TextBox4.Enabled = False    '物品数量

            End If
        End If

        If m_blnIsCancelRoom Then
            Button4.Visible = True
        Else
            Button4.Visible = False
        End If

        '初始化窗体变量
        m_blnUpdateFlag = False
        Exit Sub

Err_:
        Err.Clear()
    End Sub

    '初始化物品信息
    Private Sub InitItemInfor()
        ' Double, so that price, value and count all go through CDbl before display; for example,
        ' a stored price of 12.50 shows as "12.5".
        Dim in_i As Double
        Dim in_datTemp As Date

        On Error GoTo Err_

        '选择当前出租项目数据
        sqlstr = "SELECT * FROM TR_LendOut_List WHERE ListNo=" & Trim(m_strListNo)

        ' Only row 0 is used. If no row matches, every control keeps the empty defaults that Load
        ' set.
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    '信息赋值
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    Else
                        TextBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPrice")) Then
                        in_i = CDbl(mds.Tables(0).Rows(0).Item("ItemPrice"))
                        TextBox2.Text = Trim(in_i.ToString)
                    Else
                        TextBox2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemValue")) Then
                        in_i = CDbl(mds.Tables(0).Rows(0).Item("ItemValue"))
                        TextBox3.Text = Trim(in_i.ToString)
                    Else
                        TextBox3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LendOutCount")) Then
                        in_i = CDbl(mds.Tables(0).Rows(0).Item("LendOutCount"))
                        TextBox4.Text = Trim(in_i.ToString)
                    Else
                        TextBox4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox5.Text = ""
                    End If

                    CheckBox1.Checked = False
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("FreeFlag")) Then
                        ' Any FreeFlag greater than 0 counts as free; SaveItem writes only 0 or 1.
                        If mds.Tables(0).Rows(0).Item("FreeFlag") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    Else
                        LabelT1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    Else
                        LabelT2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name")) Then
                        LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Name"))
                    Else
                        LabelT3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BListNo")) Then
                        LabelT1.Tag = Trim(mds.Tables(0).Rows(0).Item("BListNo").ToString)
                    Else
                        LabelT1.Tag = "0"
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LendOutTime")) Then
                        in_datTemp = CDate(mds.Tables(0).Rows(0).Item("LendOutTime"))
                        LabelT4.Text = in_datTemp.ToString("yyyy-MM-dd HH:mm")
                    Else
                        LabelT4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LendOutMan")) Then
                        LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("LendOutMan"))
                    Else
                        LabelT5.Text = ""
                    End If

                    ' A state outside 0–2 leaves a single space, which Load's returned-state test
                    ' treats as not returned.
                    LabelT6.Text = " "
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LendOutState")) Then
                        Select Case mds.Tables(0).Rows(0).Item("LendOutState")
                            Case 0
                                LabelT6.Text = "未归还"
                            Case 1
                                LabelT6.Text = "已归还"
                            Case 2
                                LabelT6.Text = "已损坏"
                        End Select
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReturnTime")) Then
                        in_datTemp = CDate(mds.Tables(0).Rows(0).Item("ReturnTime"))
                        ' A year of 2001 means no return yet: SaveItem inserts 2001-01-01 as
                        ' ReturnTime, so such a record shows an empty return time.
                        If in_datTemp.Year = 2001 Then
                            LabelT7.Text = ""
                        Else
                            LabelT7.Text = in_datTemp.ToString("yyyy-MM-dd HH:mm")
                        End If
                    Else
                        LabelT7.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReturnMan")) Then
                        LabelT8.Text = Trim(mds.Tables(0).Rows(0).Item("ReturnMan"))
                    Else
                        LabelT8.Text = ""
                    End If

                End If
            End If
            ' The shared DataSet is emptied so the next query starts from no rows.
            mds.Clear()
        End If
        Exit Sub

Err_:
        ' Unlike the other handlers in this form, load errors here are shown to the user before
        ' being cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '保存信息
    Private Function SaveItem() As Boolean
        Dim bln_Return As Boolean = False
        Dim in_str_ItemName As String
        Dim in_str_RoomNo As String
        Dim in_str_OrderNo As String
        Dim in_lng_BListNo As Long
        Dim in_dou_ItemPrice As Double
        Dim in_dou_ItemValue As Double
        Dim in_int_LendOutCount As Integer

        On Error GoTo Err_

        in_str_ItemName = Trim(TextBox1.Text)
        in_str_RoomNo = Trim(LabelT1.Text)
        in_str_OrderNo = Trim(LabelT2.Text)
        ' A non-numeric or missing tag becomes whatever StringToLong returns; the value is written
        ' as BListNo in both the insert and the update.
        in_lng_BListNo = main_ParamList.StringToLong(CStr(LabelT1.Tag))

        ' Item first, then room and order, then quantity: the first failing check is the only one
        ' reported.
        If in_str_ItemName.Length = 0 Then
            MsgBox("请选择出租物品名称！", vbExclamation, "提示")
            Return bln_Return
        ElseIf in_str_RoomNo.Length = 0 Or in_str_OrderNo.Length = 0 Then
            MsgBox("请出租房间信息！", vbExclamation, "提示")
            Return bln_Return
        End If

        in_dou_ItemPrice = main_ParamList.StringToDouble(TextBox2.Text)
        in_dou_ItemValue = main_ParamList.StringToDouble(TextBox3.Text)
        ' StringToLong is narrowed with CInt. A count beyond the Integer range raises an overflow,
        ' which lands in Err_ and returns False.
        in_int_LendOutCount = CInt(main_ParamList.StringToLong(TextBox4.Text))

        ' A quantity of zero or less is rejected before any stock check or write.
        If in_int_LendOutCount <= 0 Then
            MsgBox("请输入物品出租数！", vbExclamation, "提示")
            Return bln_Return
        End If

        If m_blnIsNewFlag Then
            '保存新物品出租记录

            '检测库存-----------------------------------------------
            Dim tmp_ItemCount As Integer = 0
            Dim tmp_LendCount As Integer = 0

            ' The stock row is found by item name, while the LendCount increment below uses
            ' TextBox1.Tag (the item's ListNo).
            sqlstr = "SELECT ItemCount,LendCount FROM TR_LendOut_Item WHERE ItemName='" & Replace(in_str_ItemName, "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) Then
                            tmp_ItemCount = CInt(mds.Tables(0).Rows(0).Item("ItemCount"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("LendCount")) Then
                            tmp_LendCount = CInt(mds.Tables(0).Rows(0).Item("LendCount"))
                        End If
                    End If
                End If
                mds.Clear()
            End If

            ' Available stock is ItemCount minus LendCount. With ItemCount 10 and LendCount 8, a
            ' request of 3 fails (2 < 3) and a request of 2 passes. If no stock row is found, both
            ' counts stay 0, so any positive request fails.
            If (tmp_ItemCount - tmp_LendCount) < in_int_LendOutCount Then
                MsgBox("库存数为:" & Trim(tmp_ItemCount.ToString) & ",已借出:" & Trim(tmp_LendCount.ToString) & ",当前库存:" & Trim((tmp_ItemCount - tmp_LendCount).ToString) & vbCrLf & "库存数不足，不能继续！", MsgBoxStyle.Information, "提示")
                Return bln_Return
            End If

            '-------------------------------------------------------

            sqlstr = "INSERT INTO TR_LendOut_List(Chain_No,Order_No,Room_No,Custom_Name,BListNo,LendOutTime,LendOutMan,LendOutCount,LendOutState,ItemName,ItemPrice,ItemValue,FreeFlag,ReturnTime,ReturnMan,CBListNo,Remarks)"
            sqlstr = sqlstr & " VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
            sqlstr = sqlstr & "','" & Replace(in_str_OrderNo, "'", "''")
            sqlstr = sqlstr & "','" & Replace(in_str_RoomNo, "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(LabelT3.Text), "'", "''")
            sqlstr = sqlstr & "'," & Trim(in_lng_BListNo.ToString)
            sqlstr = sqlstr & ",'" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & Replace(main_ParamList.m_strUserName, "'", "''")
            sqlstr = sqlstr & "'," & Trim(in_int_LendOutCount.ToString)
            ' The new record always starts with LendOutState 0 (not returned).
            sqlstr = sqlstr & ",0,'" & Replace(in_str_ItemName, "'", "''")
            sqlstr = sqlstr & "'," & Trim(in_dou_ItemPrice.ToString)
            sqlstr = sqlstr & "," & Trim(in_dou_ItemValue.ToString)
            If CheckBox1.Checked Then
                '免费出租
                sqlstr = sqlstr & ",1,'2001-01-01','',0,'" & Replace(Trim(TextBox5.Text), "'", "''") & "')"
            Else
                ' FreeFlag is 1 or 0 from the checkbox. ReturnTime is set to 2001-01-01, ReturnMan
                ' is empty, and CBListNo is 0; InitItemInfor reads that 2001 year as not returned.
                sqlstr = sqlstr & ",0,'2001-01-01','',0,'" & Replace(Trim(TextBox5.Text), "'", "''") & "')"
            End If

            ' The stock counter is incremented only after the insert succeeds. The increment's own
            ' result is not checked, so the method's True rests on the insert alone.
            If RunCommSql(sqlstr, True, False, False) Then
                sqlstr = "UPDATE TR_LendOut_Item SET LendCount=LendCount+" & Trim(in_int_LendOutCount.ToString) & " WHERE ListNo=" & Trim(CStr(TextBox1.Tag))
                RunCommSql(sqlstr, True, False, False)
                bln_Return = True
                ' The usage log is written only on success, with item, room, order and customer.
                WriteUsedInform("物品出租:" & in_str_ItemName & ",房号:" & in_str_RoomNo & "," & in_str_OrderNo & "," & Trim(LabelT3.Text))
            End If
        Else
            '保存修改物品出租记录
            sqlstr = "Update TR_LendOut_List Set Order_No='" & Replace(in_str_OrderNo, "'", "''") & "',Room_No='" & Replace(in_str_RoomNo, "'", "''") & "',Custom_Name='" & Replace(Trim(LabelT3.Text), "'", "''") & "',BListNo=" & Trim(in_lng_BListNo.ToString) & ",Remarks='" & Replace(Trim(TextBox5.Text), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo)

            ' The method returns the UPDATE's own result, and the log entry depends on it.
            bln_Return = RunCommSql(sqlstr, True, False, False)

            If bln_Return Then WriteUsedInform("修改物品出租:" & in_str_ItemName & ",房号:" & in_str_RoomNo & "," & in_str_OrderNo & "," & Trim(LabelT3.Text))
        End If

        Return bln_Return

Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        ' Any runtime error shows its description and returns False.
        Return bln_Return
    End Function

    '取消放弃
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '保存信息
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Guard for the F1 path: the key handler also checks Enabled, and disabling the button
        ' here blocks a second save while one is running.
        If Not Button1.Enabled Then Exit Sub

        Button1.Enabled = False
        If SaveItem() Then
            '入住办理时需要删除所选择物品数据
            If Not m_blnIsCancelRoom Then
                m_blnUpdateFlag = True
            End If
            Me.Close()
        Else
            ' Saving is re-enabled only after a failed save, so the user can correct the input and
            ' retry.
            Button1.Enabled = True
        End If
    End Sub

    '物品归还
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_

        Dim frmshow As frmLendOutReturn
        Dim bln_Flag As Boolean = False

        ' A record already returned cannot be returned again; the button locks itself and nothing
        ' opens.
        If Trim(LabelT6.Text) = "已归还" Then
            Button3.Enabled = False
            Exit Sub
        End If

        frmshow = New frmLendOutReturn
        ' The return dialog gets the item value, not the price, together with the count, the free
        ' flag and the identifiers it needs for its own write.
        frmshow.m_blnIsFreeFlag = CheckBox1.Checked
        frmshow.m_fltItemValue = main_ParamList.StringToDouble(TextBox3.Text)
        frmshow.m_intItemCount = CInt(main_ParamList.StringToLong(TextBox4.Text))
        frmshow.m_strBListNo = Trim(CStr(LabelT1.Tag))
        frmshow.m_strRoomNo = Trim(LabelT1.Text)
        frmshow.m_strOrderNo = Trim(LabelT2.Text)
        frmshow.m_strCustomName = Trim(LabelT3.Text)
        frmshow.m_strItemName = Trim(TextBox1.Text)
        frmshow.m_strListNo = Trim(m_strListNo)
        frmshow.ShowDialog()
        ' Only a completed return in frmLendOutReturn marks this record returned, locks the
        ' buttons, raises m_blnUpdateFlag and closes the form.
        If frmshow.m_blnUpdateFlag Then

            '归还后所有操作按钮禁止
            LabelT6.Text = "已归还"

            Button1.Enabled = False
            Button3.Enabled = False
            ButtonX1.Enabled = False    '选择物品 F3
            ButtonX2.Enabled = False    '选择房号 F4

            bln_Flag = True
        End If
        ' The dialog is disposed before this form closes, so its result is read first.
        frmshow.Dispose()
        frmshow = Nothing

        If bln_Flag Then
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub

Err_:
        Err.Clear()
    End Sub

    '出租数量
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        '回车
        If e.KeyCode = Keys.Enter Then
            ' Enter in the quantity box moves focus to the remarks box.
            TextBox5.Focus()
        End If
    End Sub

    '选择物品回车
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo Err_

        Dim frmshow As frmLendOutItemSel

        ' Item picker: the selection is applied only when the picker reports it, and cancelling
        ' leaves the current values.
        frmshow = New frmLendOutItemSel
        frmshow.ShowDialog()
        If frmshow.m_blnUpdateFlag Then
            TextBox1.Text = Trim(frmshow.m_strItemName)
            ' The picked ListNo is kept in the Tag for SaveItem's LendCount increment.
            TextBox1.Tag = Trim(frmshow.m_strListNo)

            TextBox2.Text = Trim(frmshow.m_fltItemPrice.ToString)
            TextBox3.Text = Trim(frmshow.m_fltItemValue.ToString)
            ' The free flag follows the picked item, and the user can change it again before
            ' saving.
            CheckBox1.Checked = frmshow.m_blnIsFreeFlag

            ' Focus goes to the quantity box only when it is editable; in edit mode Load disables
            ' it.
            If TextBox4.Enabled Then
                TextBox4.Focus()
            End If
        End If
        frmshow.Dispose()
        frmshow = Nothing
        Exit Sub

Err_:
        Err.Clear()
    End Sub

    '选择房号回车
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_

        Dim frmshow As frmOrderRoomSelList
        frmshow = New frmOrderRoomSelList
        ' The room picker is opened with m_blnOnlySitedFlag set to True.
        frmshow.m_blnOnlySitedFlag = True
        frmshow.ShowDialog()
        If frmshow.m_blnUpdateFlag Then
            LabelT2.Text = Trim(frmshow.m_strSelOrderNo)
            LabelT1.Text = Trim(frmshow.m_strSelRoomNo)
            ' The booked-room ListNo goes into LabelT1.Tag, which SaveItem saves as BListNo.
            LabelT1.Tag = Trim(frmshow.m_strSelBListNo)
            LabelT3.Text = Trim(frmshow.m_strSelCustomName)

            ' After the room changes, return is blocked until the form is saved and reopened,
            ' because the return dialog would otherwise receive the unsaved room.
            Button3.Enabled = False
        End If
        frmshow.Dispose()
        frmshow = Nothing
        Exit Sub

Err_:
        Err.Clear()
    End Sub

    '自动设置物品及房号信息
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Err_

        ' Disabling first makes the timer fire only once, even if the lookup fails.
        Timer1.Enabled = False

        If m_blnIsNewFlag Then
            Dim tmp_bln As Boolean = False

            If Trim(m_strDefRoomNo).Length > 0 Then
                ' Looks up the room's row for the current chain, limited to orders with TempFlag 0
                ' and Order_State 0 or 1, and to room rows with Room_BillState 2. Only the first
                ' matching row is used.
                sqlstr = "SELECT a.Order_No,a.Room_No,a.ListNo,a.Man_Name FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.TempFlag=0 AND (b.Order_State=0 OR b.Order_State=1)"
                sqlstr = sqlstr & " AND a.Room_BillState=2 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_No='" & Replace(Trim(m_strDefRoomNo), "'", "''") & "'"

                mds = GetDateSet(sqlstr, True, False)

                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then

                            '信息赋值
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                                LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                            Else
                                ' A null value becomes a single space. SaveItem trims it, so a
                                ' blank order or room still fails validation.
                                LabelT2.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                                LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                            Else
                                LabelT1.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                                LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                            Else
                                LabelT3.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                LabelT1.Tag = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            Else
                                LabelT1.Tag = "0"
                            End If

                            tmp_bln = True
                        End If
                    End If
                    mds.Clear()
                End If
            End If

            ' With the room resolved, the item picker opens next; with no room default, or no
            ' match, the room picker opens instead.
            If tmp_bln Then
                '选择物品
                Button3.Enabled = False
                If ButtonX1.Enabled Then
                    ButtonX1_Click(sender, e)
                End If
            Else
                '选择房号
                ButtonX2_Click(sender, e)
            End If
        End If
        Exit Sub

Err_:
        Err.Clear()
    End Sub

    '物品损坏处理
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Damage settlement, shown only in cancel-room mode. It follows the same steps as
        ' Button3_Click, but it opens frmLendOutReturnPay and passes the item price instead of the
        ' value.
        On Error GoTo Err_

        Dim frmshow As frmLendOutReturnPay
        Dim bln_Flag As Boolean = False

        If Not Button4.Enabled Then Exit Sub
        ' Disabled while the dialog runs, to block re-entry. Each path that does not close the
        ' form turns the button back on, including the error handler.
        Button4.Enabled = False

        ' A returned record cannot be settled as damaged; the return button is locked and this
        ' button restored.
        If Trim(LabelT6.Text) = "已归还" Then
            Button3.Enabled = False
            Button4.Enabled = True
            Exit Sub
        End If

        frmshow = New frmLendOutReturnPay
        frmshow.m_fltItemPrice = main_ParamList.StringToDouble(TextBox2.Text)
        frmshow.m_intItemCount = CInt(main_ParamList.StringToLong(TextBox4.Text))
        frmshow.m_strBListNo = Trim(CStr(LabelT1.Tag))
        frmshow.m_strRoomNo = Trim(LabelT1.Text)
        frmshow.m_strOrderNo = Trim(LabelT2.Text)
        frmshow.m_strCustomName = Trim(LabelT3.Text)
        frmshow.m_strItemName = Trim(TextBox1.Text)
        frmshow.m_strListNo = Trim(m_strListNo)
        frmshow.ShowDialog()
        ' Only a completed settlement marks the record returned and closes the form with
        ' m_blnUpdateFlag set.
        If frmshow.m_blnUpdateFlag Then

            '归还后所有操作按钮禁止
            LabelT6.Text = "已归还"

            Button1.Enabled = False
            Button3.Enabled = False
            ButtonX1.Enabled = False    '选择物品 F3
            ButtonX2.Enabled = False    '选择房号 F4

            bln_Flag = True
        End If
        frmshow.Dispose()
        frmshow = Nothing

        If bln_Flag Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button4.Enabled = True
        End If

        Exit Sub

Err_:
        ' Errors are cleared silently, but the button is re-enabled so the user can try again.
        Button4.Enabled = True
        Err.Clear()
    End Sub

End Class
