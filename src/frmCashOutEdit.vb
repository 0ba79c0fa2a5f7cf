''' <summary>
''' Adds, edits, reviews or revokes the review of one cash-out expense row in TR_CashOut_List. On
''' load the form fills the expense-type list, then either pre-fills a new entry from the server
''' clock and the current user or reads the existing row by m_strListNo. It then enables buttons
''' from the status text in LabelT3 and the user's permissions. Save, review and revoke each finish
''' by running one INSERT or UPDATE, writing a usage log line, setting m_blnUpdateFlag and closing
''' the form. The caller must set m_blnIsNewFlag, and m_strListNo for existing rows, before the form
''' loads. Every query here reuses the shared sqlstr and mds.
''' </summary>
Public Class frmCashOutEdit
    Public m_blnIsNewFlag As Boolean '是添加,还是修改
    ''' <summary>
    ''' Key of the row being edited; it is placed unquoted into the SQL text of the refresh, update,
    ''' review and revoke statements.
    ''' </summary>
    Public m_strListNo As String
    Public m_blnUpdateFlag As Boolean  '该界面的操作是否更新了数据
    ''' <summary>
    ''' Read once on load so the default times come from the database server rather than the local
    ''' clock.
    ''' </summary>
    Dim m_datServerTime As DateTime
    ''' <summary>
    ''' Set only from the stored ItemValue, so it stays 0 for new entries and null amounts, and
    ''' typing in TextBoxX1 never changes it; the review limit check uses this value.
    ''' </summary>
    Dim m_fltItemValue As Double  '已保存的项目金额

    ''' <summary>
    ''' F1 saves only while the save button is enabled, and Escape closes without saving, so
    ''' m_blnUpdateFlag stays False.
    ''' </summary>
    Private Sub frmCashOutEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_handle
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub frmCashOutEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_handle
        Dim strRoomNo As String = ""

        LabelT1.Text = "" : LabelT2.Text = "" : LabelT3.Text = "" : LabelT4.Text = "" : LabelT5.Text = ""
        TextBoxX1.Text = "" : TextBoxX2.Text = "" : TextBoxX3.Text = ""

        m_datServerTime = mdlPublic.GetServerDate()
        ' The bill date defaults to the server's date with the time part dropped; RefreshCheckItem
        ' may replace it with the stored BillDate.
        DateTime1.Value = m_datServerTime.Date   '得到数据库服务器当前日期

        ' Runs before RefreshCheckItem so the stored item type can be matched against, or added
        ' to, the filled list.
        Call InitBasicItem()

        If m_blnIsNewFlag = True Then  '新添加的项目
            LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")   '申请时间
            LabelT2.Text = Trim(main_ParamList.m_strUserName)   '申请人为本人
            LabelT3.Text = ""    '操作类型为空
        Else
            ' A blank key would leave "WHERE ListNo=" with nothing after it, so "0" keeps the
            ' SELECT valid.
            If Trim(m_strListNo) = "" Then m_strListNo = "0"
            Call RefreshCheckItem()
        End If

        ' New entries have an empty status, so they take this branch; Trim also turns the " " that
        ' RefreshCheckItem shows for an unknown ItemState into "", so such rows are treated as
        ' unreviewed too.
        If Trim(LabelT3.Text) = "" Or Trim(LabelT3.Text) = "未审核" Then '未审核
            Button1.Enabled = True  '确定
            If mdlPublic.GetUserLimits("men_bar516") = True Then  '可审核请款信息
                Button3.Enabled = True  '审核
            Else
                Button3.Enabled = False  '审核
            End If
            ' Reviewing needs a saved row, so new entries never get the review button whatever the
            ' permission.
            If m_blnIsNewFlag = True Then Button3.Enabled = False
        Else   '已审核
            Button1.Enabled = False  '确定
            Button3.Enabled = False  '审核
        End If

        ' Revoking needs the reviewed status plus the men_bar519 permission; every other status
        ' leaves it disabled.
        If Trim(LabelT3.Text) = "已审核" Then '已审核
            If mdlPublic.GetUserLimits("men_bar519") = True Then  '可撤销审核
                Button4.Enabled = True  '撤销审核
            Else
                Button4.Enabled = False
            End If
        Else
            Button4.Enabled = False
        End If

        ' Cleared last so only a later successful save, review or revoke reports a change.
        m_blnUpdateFlag = False  '该界面的操作是否更新了数据
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo err_handle
        ' The leading empty entry lets the type be left unchosen, which SaveCheckInform then
        ' refuses.
        ComboBox1.Items.Add("")
        ' Takes expense types for the current chain plus the shared ones stored with an empty
        ' Chain_No; the constant RID of 1 makes the ORDER BY sort by name only.
        sqlstr = "SELECT 1 AS RID,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') AND Item_Type='支出类型'"
        sqlstr = sqlstr & " ORDER BY RID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intRecordCount As Integer = mds.Tables(0).Rows.Count
                If intRecordCount > 0 Then
                    Dim intNowrowIndex As Integer
                    Dim intKindType As Integer
                    For intNowrowIndex = 0 To intRecordCount - 1 Step 1
                        If Not IsDBNull(mds.Tables(0).Rows(intNowrowIndex).Item("RID")) Then
                            ' The query returns RID as 1 for every row, so the check below admits
                            ' every row with a non-null name.
                            intKindType = mds.Tables(0).Rows(intNowrowIndex).Item("RID")
                        Else
                            intKindType = 0
                        End If
                        If intKindType = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intNowrowIndex).Item("Item_Name")) Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intNowrowIndex).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            ' Empties the shared dataset so later users of mds do not see these rows.
            mds.Clear()
        End If
        ComboBox1.Text = ""
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_handle
        ' Needed because the F1 handler calls this method directly.
        If Button1.Enabled = False Then Exit Sub
        ' Disabled during the save so a second click or F1 cannot submit twice; every failure path
        ' re-enables it.
        Button1.Enabled = False
        ' Only the person who registered the entry may save it; for a new entry LabelT2 is already
        ' the current user, so this check passes.
        If Trim(LabelT2.Text) <> Trim(main_ParamList.m_strUserName) Then
            ShowTostMessage(Me, "只有本人的登记信息才可以修改！", 3000, True)
            Button1.Enabled = True
            Exit Sub
        End If
        If SaveCheckInform() Then
            m_blnUpdateFlag = True  '该界面的操作是否更新了数据
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
err_handle:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub RefreshCheckItem()
        On Error GoTo err_handle
        Dim datHandleTime As DateTime
        ' Loads a single row; if none matches, every control keeps the value Load gave it.
        sqlstr = "SELECT * FROM TR_CashOut_List WHERE ListNo=" & m_strListNo
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        datHandleTime = mds.Tables(0).Rows(0).Item("TradeTime")  '登记时间
                        LabelT1.Text = datHandleTime.ToString("yyyy-MM-dd HH:mm:ss")  '登记时间
                    Else
                        LabelT1.Text = " "  '登记时间
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))  '登记人
                    Else
                        LabelT2.Text = ""  '登记人
                    End If
                    Dim fltItemValue As Double
                    Dim intItemState As Integer
                    Dim strStateName As String = " "
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemState")) Then
                        intItemState = mds.Tables(0).Rows(0).Item("ItemState")
                    Else
                        intItemState = 0
                    End If
                    ' A null state counts as 0; states other than 0 and 1 keep the " " placeholder
                    ' as the label.
                    If intItemState = 0 Then
                        strStateName = "未审核"
                    ElseIf intItemState = 1 Then
                        strStateName = "已审核"
                    End If
                    LabelT3.Text = strStateName   '操作类型   
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemValue")) Then
                        fltItemValue = mds.Tables(0).Rows(0).Item("ItemValue")  '项目金额
                        TextBoxX1.Text = Trim(fltItemValue.ToString)
                        ' Kept apart from the text box so the review limit is judged on the saved
                        ' amount.
                        m_fltItemValue = fltItemValue
                    Else
                        TextBoxX1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemText")) Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("ItemText"))  '项目说明
                    Else
                        TextBoxX2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomNo")) Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("RoomNo"))  '所属房号
                    Else
                        TextBoxX3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemType")) Then
                        ' strStateName is reused here for the item type; a type missing from the
                        ' basic list is added so an old or removed type still shows.
                        strStateName = Trim(mds.Tables(0).Rows(0).Item("ItemType"))  '项目类型
                        If Not ComboBox1.Items.Contains(strStateName) Then ComboBox1.Items.Add(strStateName)
                        ComboBox1.Text = strStateName
                    Else
                        ComboBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckTime")) Then
                        datHandleTime = mds.Tables(0).Rows(0).Item("CheckTime")
                        ' The add path stores 1900-01-01 as the review time, so year 1900 means
                        ' not reviewed yet and shows blank.
                        If datHandleTime.Year = 1900 Then
                            LabelT4.Text = " "
                        Else
                            LabelT4.Text = datHandleTime.ToString("yyyy-MM-dd HH:mm:ss")  '审核时间
                        End If
                    Else
                        LabelT4.Text = " "  '审核时间
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckMan")) Then
                        LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("CheckMan"))  '审核人
                    Else
                        LabelT5.Text = ""  '审核人
                    End If
                    ' A null BillDate leaves the server date set on load.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillDate")) Then
                        datHandleTime = mds.Tables(0).Rows(0).Item("BillDate")  '所属日期
                        DateTime1.Value = datHandleTime.Date   '所属日期
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only after the INSERT or UPDATE succeeds; each validation failure shows a
    ''' message and returns False.
    ''' </summary>
    Private Function SaveCheckInform() As Boolean
        On Error GoTo err_handle
        SaveCheckInform = False
        Dim fltFee As Double
        Dim strItemType As String = Trim(ComboBox1.Text)
        If strItemType.Length = 0 Then
            ShowTostMessage(Me, "请选择项目类型！", 3000, True)
            Exit Function
        End If
        fltFee = main_ParamList.StringToDouble(TextBoxX1.Text)
        ' Only an exact 0 is refused, so a negative amount passes this check.
        If fltFee = 0 Then
            ShowTostMessage(Me, "请输入项目金额！", 3000, True)
            Exit Function
        End If
        Dim strLoadRoomNo As String = Trim(TextBoxX3.Text)
        Dim strRoomNo As String = ""
        ' The room number is optional, but a given one must be a room whose type belongs to the
        ' current chain; for example "0805" with no such room stops the save with a message.
        If strLoadRoomNo.Length > 0 Then
            sqlstr = "SELECT a.ListNo,a.Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No='" & Replace(strLoadRoomNo, "'", "''") & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            strRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If strRoomNo.Length = 0 Then
                MsgBox("没有您输入的房号！请输入正确的房号！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
        End If

        If m_blnIsNewFlag = True Then '新添加的项目
            ' A new row starts unreviewed: ItemState 0, CheckTime 1900-01-01 and an empty
            ' CheckMan, with TradeTime taken from the server's GETDATE().
            sqlstr = "Insert Into TR_CashOut_List(Chain_No,Chain_Name,TradeTime,TradeMan,ItemType,ItemValue,ItemText,ItemState,CheckTime,CheckMan,BillDate,RoomNo)"
            sqlstr = sqlstr & " VALUES('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Trim(main_ParamList.m_strCurrentChainSimpName) & "',GETDATE(),"
            sqlstr = sqlstr & "'" & Trim(main_ParamList.m_strUserName) & "','" & Replace(Trim(strItemType), "'", "''") & "'," & Trim(fltFee.ToString) & ",'" & Replace(Trim(TextBoxX2.Text), "'", "''") & "'"
            sqlstr = sqlstr & ",0,'1900-01-01','','" & DateTime1.Value.ToString("yyyy-MM-dd") & "','" & Replace(Trim(TextBoxX3.Text), "'", "''") & "')"

            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("现金支出添加:" & Trim(strItemType) & "," & Trim(TextBoxX1.Text))
                Return True
            End If
        Else  '修改
            ' An edit changes only the type, amount, text, bill date and room; status, registrant
            ' and registration time stay as stored. Single quotes in the free text are doubled to
            ' keep the SQL literals closed.
            sqlstr = "UPDATE TR_CashOut_List SET ItemType='" & Replace(Trim(strItemType), "'", "''") & "',ItemValue=" & Trim(fltFee.ToString) & ",ItemText='" & Replace(Trim(TextBoxX2.Text), "'", "''")
            sqlstr = sqlstr & "',BillDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "',RoomNo='" & Replace(Trim(TextBoxX3.Text), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("现金支出修改:" & Trim(strItemType) & "," & Trim(fltFee.ToString))
                Return True
            End If
        End If
        ' Reaching this line means RunCommSql failed, so the function keeps the False set at its
        ' start.
        Exit Function
err_handle:
        Err.Clear()
    End Function

    '审核
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_handle
        If Trim(LabelT3.Text) = "已审核" Then
            MsgBox("该信息已审核,不能重复审核！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' For example, with a saved amount of 500 and a limit of 300, review is refused even if
        ' the box now shows 200, because the unsaved edit is not what gets approved.
        Dim fltCheckCashMax As Double = m_fltItemValue '审核的金额
        If fltCheckCashMax > main_ParamList.m_fltCashCheckMax Then
            MsgBox("对不起,您没有审核该金额的权限！" & vbCrLf & vbCrLf & "您的权限范围为:" & Trim(main_ParamList.m_fltCashCheckMax.ToString), MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If MsgBox("确实要审核本次现金支出项目 吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' The ItemState=0 condition stops a row reviewed meanwhile in another session from
            ' being stamped again.
            sqlstr = "UPDATE TR_CashOut_List SET ItemState=1,CheckTime=GETDATE(),CheckMan='" & Trim(main_ParamList.m_strUserName) & "' WHERE ItemState=0 AND ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                ' Only the first 100 characters of the description go into the log.
                Call WriteUsedInform("现金支出审核," & Mid(TextBoxX2.Text, 1, 100))
                m_blnUpdateFlag = True  '该界面的操作是否更新了数据
                Me.Close()
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub
    '撤销审核
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_handle
        If Trim(LabelT3.Text) <> "已审核" Then
            MsgBox("该信息未审核,无法撤销审核！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If MsgBox("确实要撤销本次现金支出项目的审核 吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' Only the state is reset; CheckTime and CheckMan keep the old reviewer's values, and
            ' the ItemState=1 condition makes a second revoke change nothing.
            sqlstr = "UPDATE TR_CashOut_List SET ItemState=0 WHERE ItemState=1 AND ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("现金支出撤销审核," & Mid(TextBoxX2.Text, 1, 100))
                m_blnUpdateFlag = True  '该界面的操作是否更新了数据
                Me.Close()
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

End Class
