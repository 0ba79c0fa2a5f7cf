' Shows the pre-authorization records of one bill (m_strOrderNo) in ListView1 and lets the user
' edit, delete, print, complete or revoke them. RefreshRoomCreditList queries
' TR_RoomCreditPre_List, builds one row per record plus a highlighted total row, and recomputes
' m_fltNewSumVal. The delete handler calls it again after a successful delete, the complete
' handler after its dialog reports a change, and the revoke handler after any cancel attempt. Each
' real row keeps its ListNo in the item Tag and its BListNo in the Tag of subitem 1. The action
' handlers read these Tags together with fixed column positions, so the column order built in the
' refresh must not change. Results are reported through the public flag fields, which Load resets
' and the handlers set.
Imports System.Data.DataSet
Imports System.Drawing.Color
Imports System.Math
Imports DevComponents.DotNetBar

Public Class frmRoomCreditDisplay
    Public m_strOrderNo As String    '账单号
    Public m_blnUpdateFlag As Boolean  '是否更新了
    ''' <summary>
    ''' Sum of CreditVal over records whose StateFlag is 0 or 1; revoked records (2) and records
    ''' with a null CreditVal add nothing. It is recomputed from zero on every refresh.
    ''' </summary>
    Public m_fltNewSumVal As Double  '记录新的总额
    Public m_blnUpdateConsume As Boolean   '是否对消费账目产生了变化
    Public m_strCustomType As String = ""  '客源类型
    ''' <summary>
    ''' Set to True only by Button6, which then closes the form; Load clears it, so it is True after
    ''' closing only if that button was used.
    ''' </summary>
    Public m_blnAutoReckonFlag As Boolean = False   '是否模拟结帐
    '
    Private m_blnIsFristRef As Boolean = True

    ''' <summary>
    ''' Escape is routed to Button3_Click, so it closes the form exactly as the close button does.
    ''' </summary>
    Private Sub frmRoomCreditDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '按下KeyPreview 为true的时候，才能捕获键盘 
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomCreditDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelT1.Text = Trim(Me.m_strCustomType)
        '显示该账单的预授权记录
        Call RefreshRoomCreditList()
        '
        Me.m_blnAutoReckonFlag = False
        Me.m_blnUpdateFlag = False
        Me.m_blnUpdateConsume = False
    End Sub

    Private Sub RefreshRoomCreditList()
        '显示该账单的预授权记录
        On Error GoTo err_Event
        ' While True, ListView1_SelectedIndexChanged returns at once, so clearing, refilling and
        ' reselecting do not toggle the scan buttons midway. It is set back to False both at the
        ' end and in the error handler; otherwise later selection changes would be ignored.
        m_blnIsFristRef = True
        '读取，显示
        Dim dt0 As Date
        Dim intx As Integer
        Dim inti As Integer
        Dim intTypeID As Integer
        '
        Dim ix As Integer = 0
        ' Remembers the selected position so it can be reselected after the rebuild. For example,
        ' index 2 stays selected if the new list has at least 3 items; otherwise nothing is
        ' selected.
        If Me.ListView1.SelectedItems.Count > 0 Then
            ix = Me.ListView1.SelectedItems(0).Index
        End If
        '
        Dim itmex As ListViewItem
        Dim fltTempSum1 As Double = 0
        m_fltNewSumVal = 0
        Dim fltTempSum2 As Double = 0
        Dim fltTempVal As Double
        '
        Dim strtemp As String
        '
        Me.ListView1.Items.Clear()
        ' Quotes in the order number are doubled before it goes into the SQL text. Ascending
        ' TradeTime puts the oldest record first.
        sqlstr = "SELECT * FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Me.m_strOrderNo, "'", "''") & "' ORDER BY TradeTime ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intx = mds.Tables(0).Rows.Count
                If intx > 0 Then
                    ' The upper bound is Count - 1 because a For loop includes its limit.
                    intx = intx - 1
                    For inti = 0 To intx
                        itmex = New ListViewItem
                        '加入时间
                        If IsDBNull(mds.Tables(0).Rows(inti)("TradeTime")) = False Then
                            dt0 = CType(mds.Tables(0).Rows(inti)("TradeTime"), Date)
                            itmex.Text = dt0.ToString("yyyy-MM-dd HH:mm")
                        Else
                            itmex.Text = " "
                        End If
                        '加入操作员
                        If IsDBNull(mds.Tables(0).Rows(inti)("TradeMan")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("TradeMan")))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        '加入账单号
                        If IsDBNull(mds.Tables(0).Rows(inti)("OrderNo")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("OrderNo")))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        '加入房号
                        If IsDBNull(mds.Tables(0).Rows(inti)("RoomNo")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("RoomNo")))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        '加入授权码
                        If IsDBNull(mds.Tables(0).Rows(inti)("CreditNo")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("CreditNo")))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        '加入授权额度
                        If IsDBNull(mds.Tables(0).Rows(inti)("CreditVal")) = False Then
                            ' fltTempSum1 totals every non-null CreditVal whatever its state and
                            ' is shown in the total row. fltTempVal is set to 0 for a null value,
                            ' so the state step below adds nothing for that record.
                            fltTempVal = CDbl(mds.Tables(0).Rows(inti)("CreditVal"))
                            fltTempSum1 = fltTempSum1 + fltTempVal
                            itmex.SubItems.Add(Trim(fltTempVal.ToString))
                        Else
                            fltTempVal = 0
                            itmex.SubItems.Add(" ")
                        End If
                        '加入状态
                        strtemp = " "   '0预授;1结算完;2撤销
                        ' This must run before FinishVal is read, because fltTempVal is reused for
                        ' it. Example: CreditVal 500 with state 0, 300 with state 2 and 200 with
                        ' state 1 gives a total-row credit of 1000 but an m_fltNewSumVal of 700.
                        ' Any other StateFlag value leaves the state column blank and adds
                        ' nothing.
                        If IsDBNull(mds.Tables(0).Rows(inti)("StateFlag")) = False Then
                            If mds.Tables(0).Rows(inti)("StateFlag") = 0 Then
                                strtemp = "预授"
                                m_fltNewSumVal = m_fltNewSumVal + fltTempVal  '预授及已完成记录计入授权额度总和
                            ElseIf mds.Tables(0).Rows(inti)("StateFlag") = 1 Then
                                strtemp = "已完成"
                                m_fltNewSumVal = m_fltNewSumVal + fltTempVal
                            ElseIf mds.Tables(0).Rows(inti)("StateFlag") = 2 Then
                                strtemp = "已撤销"
                            End If
                        End If
                        itmex.SubItems.Add(strtemp)
                        '加入实际完成金额
                        If IsDBNull(mds.Tables(0).Rows(inti)("FinishVal")) = False Then
                            fltTempVal = CDbl(mds.Tables(0).Rows(inti)("FinishVal"))
                            fltTempSum2 = fltTempSum2 + fltTempVal
                            itmex.SubItems.Add(Trim(fltTempVal.ToString))
                        Else
                            fltTempVal = 0
                            itmex.SubItems.Add(" ")
                        End If
                        '加入说明
                        If IsDBNull(mds.Tables(0).Rows(inti)("Remarks")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("Remarks")))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        '加入类型
                        strtemp = "信用卡"
                        If IsDBNull(mds.Tables(0).Rows(inti)("TypeID")) = False Then
                            intTypeID = CInt(mds.Tables(0).Rows(inti)("TypeID"))
                            If intTypeID = 1 Then
                                strtemp = "扫码"
                            ElseIf intTypeID = 2 Then
                                strtemp = "微信"
                            ElseIf intTypeID = 3 Then
                                strtemp = "支付宝"
                            End If
                        End If
                        itmex.SubItems.Add(strtemp)
                        '流水号
                        '加入流水号信息
                        If IsDBNull(mds.Tables(0).Rows(inti)("ListNo")) = False Then
                            itmex.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("ListNo").ToString))
                        Else
                            itmex.SubItems.Add(" ")
                        End If
                        ' ListNo goes into the item Tag; "0" marks a row that the edit, delete,
                        ' complete and revoke handlers all refuse to act on.
                        If IsDBNull(mds.Tables(0).Rows(inti)("ListNo")) = False Then
                            itmex.Tag = Trim(mds.Tables(0).Rows(inti)("ListNo").ToString)
                        Else
                            itmex.Tag = "0"
                        End If
                        ' BListNo is kept on subitem 1 and is passed to the edit form as
                        ' m_strBListNo.
                        If IsDBNull(mds.Tables(0).Rows(inti)("BListNo")) = False Then
                            itmex.SubItems(1).Tag = Trim(mds.Tables(0).Rows(inti)("BListNo").ToString)
                        Else
                            itmex.SubItems(1).Tag = "0"
                        End If
                        '
                        Me.ListView1.Items.Add(itmex)
                    Next
                    '加入合计
                    itmex = New ListViewItem
                    ' The total row has the same 11 columns as a data row, with the credit sum in
                    ' column 5 and the finished sum in column 7. Its Tags are "0", so actions skip
                    ' it. It is added only when the query returned at least one record.
                    itmex.Text = "合计:"
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(Trim(fltTempSum1.ToString))
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(Trim(fltTempSum2.ToString))
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(" ")
                    itmex.SubItems.Add(" ")
                    itmex.Tag = "0"
                    itmex.SubItems(1).Tag = "0"

                    '合计栏颜色更改为比较显眼的颜色
                    itmex.UseItemStyleForSubItems = True
                    itmex.BackColor = Color.MistyRose

                    Me.ListView1.Items.Add(itmex)
                End If
            End If
            ' The dataset is cleared once its rows have been copied into the list.
            mds.Clear()
        End If
        '
        If Me.ListView1.Items.Count > ix Then
            ' This can land on the total row, for example when the total row was selected before a
            ' refresh that keeps the same number of records.
            Me.ListView1.Items(ix).Selected = True
        End If
        '
        m_blnIsFristRef = False
        ' The selection was restored while the flag was still True, so button visibility is set
        ' here directly. The total row's column 9 is blank, so selecting it hides both buttons.
        If Me.ListView1.SelectedItems.Count > 0 Then '按钮状态
            If Trim(Me.ListView1.SelectedItems(0).SubItems(9).Text) = "扫码" Then
                Me.ButtonS1.Visible = True
                Me.ButtonS2.Visible = True
            Else
                Me.ButtonS1.Visible = False
                Me.ButtonS2.Visible = False
            End If
        Else
            Me.ButtonS1.Visible = False
            Me.ButtonS2.Visible = False
        End If
Exit Sub
' Any runtime error ends the refresh with no message, leaving whatever rows were added so far.
err_Event:
        m_blnIsFristRef = False
        Err.Clear()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '关闭
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click edits only while Button4 is enabled, so disabling that button also blocks
        ' this shortcut.
        If Me.Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '打开编辑窗口
        On Error GoTo err_Event
        '
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then

            Dim frm1 As frmRoomCreditEdit
            '读取该记录的ListNo号
            Dim str0 As String
            str0 = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
            ' An empty Tag is treated as "0", so the total row and rows without a ListNo open
            ' nothing.
            If Trim(str0) = "" Then str0 = "0"
            If str0 <> "0" Then
                frm1 = New frmRoomCreditEdit
                frm1.m_blnIsNewFlag = False
                ' The edit form receives the credit amount parsed from column 5, plus the order
                ' and room numbers from columns 2 and 3.
                frm1.m_fltDefValue = main_ParamList.StringToDouble(Me.ListView1.SelectedItems(0).SubItems(5).Text)
                frm1.m_strBListNo = Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))
                frm1.m_strListNo = str0
                frm1.m_strOrderNo = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
                frm1.m_strRoomNo = Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text)
                '
                frm1.ShowDialog()
                '
                frm1.Dispose()
                frm1 = Nothing
            End If
        End If
Exit Sub
err_Event:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '删除记录
        On Error GoTo err_Event
        '
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            '
            If MsgBox("确实要删除选择的预授权记录吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
                '读取该记录的ListNo号
                Dim str0 As String
                str0 = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
                If Trim(str0) = "" Then str0 = "0"
                If str0 <> "0" Then
                    ' The record is deleted by ListNo. CLng throws on a non-numeric Tag, which the
                    ' error handler swallows, so nothing is deleted in that case.
                    sqlstr = "DELETE FROM TR_RoomCreditPre_List WHERE ListNo=" & CLng(str0)
                    ' The log text is read from the selected row before the refresh; the refresh
                    ' clears the list and would lose these values.
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        '记录
                        WriteUsedInform("删除预授权记录:" & Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text) _
                                        & ",房号:" & Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text) _
                                        & ",金额:" & Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text))
                        '刷新
                        Call RefreshRoomCreditList()
                        ' Set only when the delete command reports success.
                        Me.m_blnUpdateFlag = True
                    End If
                End If
            End If
        End If
Exit Sub
err_Event:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印预授权列表
        On Error GoTo err_Event
        '
        Dim frmx As New frmListViewPrintSet
        frmx.m_objListView = Me.ListView1   '将Listview传送到打印管理模块中
        frmx.m_strReportTitle = Me.Text
        ' The subtitle carries the bill number, the print time and the current user name.
        frmx.m_strReportSubTitle = "预授权记录表,账单号:" & Trim(m_strOrderNo) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmx.ShowDialog()
        '表头是否可以改变
        If frmx.m_blnSaveConfitFlag = True Then
            ' The report configuration is reapplied only when the print dialog saved it; the
            ' header becomes clickable if reading it back succeeds, and non-clickable otherwise.
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        '
        frmx.Dispose()
        frmx = Nothing
Exit Sub
err_Event:
        Err.Clear()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        '按钮状态
        On Error GoTo err_Event
        ' Returns while RefreshRoomCreditList is rebuilding; that method sets the buttons itself
        ' once it finishes.
        If m_blnIsFristRef = True Then Exit Sub
        '
        If Me.ListView1.SelectedItems.Count > 0 Then '按钮状态
            If Trim(Me.ListView1.SelectedItems(0).SubItems(9).Text) = "扫码" Then
                Me.ButtonS1.Visible = True
                Me.ButtonS2.Visible = True
            Else
                Me.ButtonS1.Visible = False
                Me.ButtonS2.Visible = False
            End If
        Else
            Me.ButtonS1.Visible = False
            Me.ButtonS2.Visible = False
        End If
Exit Sub
err_Event:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '
        Call RefreshRoomCreditList()
    End Sub

    Private Sub ButtonS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS2.Click
        '扫码预授撤销
        On Error GoTo err_Event
        If Me.ListView1.SelectedItems.Count > 0 Then
            '读取该记录的ListNo号
            Dim str0 As String
            str0 = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
            If Trim(str0) = "" Then str0 = "0"
            If str0 <> "0" Then

                Dim strstate As String
                '
                strstate = Trim(Me.ListView1.SelectedItems(0).SubItems(6).Text)
                ' The state is checked by its displayed label, so only rows shown as pending
                ' pre-authorization can be revoked.
                If strstate = "预授" Then
                    Dim strtemp As String
                    Dim strMchOrderNo As String
                    '
                    strtemp = Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text)
                    strMchOrderNo = Trim(Me.ListView1.SelectedItems(0).SubItems(4).Text)
                    ' Codes of 10 characters or fewer end the handler with no action and no
                    ' message.
                    If strMchOrderNo.Length > 10 Then
                        '
                        If Me.DoWithPayBookCancel(strMchOrderNo) = True Then
                            '
                            Me.m_blnUpdateFlag = True
                            '
                            sqlstr = "UPDATE TR_RoomCreditPre_List SET StateFlag=2 WHERE ListNo=" & CLng(str0)
                            ' The payment side has already been cancelled at this point. A failed
                            ' status update is therefore retried once after a 3 second pause, and
                            ' the user is then told to correct the record by hand.
                            If RunCommSql(sqlstr, True, False, False) = False Then
                                System.Threading.Thread.Sleep(3000)
                                If RunCommSql(sqlstr, True, False, False) = False Then
                                    MsgBox("请注意，扫码预授撤销成功，但是由于网络原因，酒店软件里的预授权状态未能改变，请核实后手动调整酒店软件里的预授权记录状态！", vbExclamation + vbOKOnly, "提示")
                                End If
                            End If
                            '写系统日志
                            WriteUsedInform("扫码预授撤销," & Me.m_strOrderNo & ",金额:" & Trim(strtemp) & ",商户号:" & strMchOrderNo)
                        End If

                        '更新
                        Call RefreshRoomCreditList()
                    End If
                Else
                    MsgBox("该记录已 " & strstate & " 不能继续！", vbExclamation + vbOKOnly, "提示")
                End If
            End If
        End If
        Exit Sub
err_Event:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sends a cancel request for one authorization code through main_payItem and RunPayForDoWith,
    ''' returning True only when the reply ID is 1.
    ''' </summary>
    Private Function DoWithPayBookCancel(ByVal p_strMchOrderNo As String) As Boolean
        '撤销酒店预授权
        On Error GoTo err_Event
        ' Set first so that an error jumping to err_Event still returns False.
        DoWithPayBookCancel = False
        '
        Dim strState As String = ""
        '
        main_payItem.ClearAll()
        main_payItem.m_strItemName = "PMS取消预付"
        main_payItem.m_strOrderNo = Me.m_strOrderNo
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName
        main_payItem.m_lngPayForVal = 0     '汇总支付金额,单位:分
        main_payItem.m_strMchBillNo = p_strMchOrderNo '商户批次号
        '执行收费处理
        RunPayForDoWith()
        '返回值
        If main_payItem.m_intReturnID = 1 Then
            DoWithPayBookCancel = True
            strState = main_payItem.m_strReturnText
            Exit Function
        ElseIf main_payItem.m_intReturnID = 2 Then
            '没有找到支付平台
            MsgBox("未找到支付服务系统！", vbExclamation + vbOKOnly, "提示——退款失败")
        End If
        Exit Function
err_Event:
        Err.Clear()

    End Function

    Private Sub ButtonS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.Click
        '扫码预授完成
        On Error GoTo err_Event
        '
        Dim strstate As String
        Dim frm As frmPayForBookOK
        If Me.ListView1.SelectedItems.Count > 0 Then
            '读取该记录的ListNo号
            Dim str0 As String
            str0 = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
            If Trim(str0) = "" Then str0 = "0"
            If str0 <> "0" Then
                ' As in revoke, only a row labelled as pending can be completed; any other state
                ' is reported to the user.
                strstate = Trim(Me.ListView1.SelectedItems(0).SubItems(6).Text)
                If strstate = "预授" Then
                    '
                    Dim strMchOrderNo As String
                    '
                    strMchOrderNo = Trim(Me.ListView1.SelectedItems(0).SubItems(4).Text)
                    If strMchOrderNo.Length > 10 Then
                        ' The completion dialog gets the authorization code and this record's
                        ' ListNo; the dialog itself does the completion work.
                        frm = New frmPayForBookOK
                        frm.m_strMchBillNo = strMchOrderNo
                        frm.m_strPBListNo = str0
                        frm.ShowDialog()
                        '
                        If frm.m_blnUpdateFlag = True Then
                            Me.m_blnUpdateFlag = True
                            Me.m_blnUpdateConsume = True
                            '更新
                            Call RefreshRoomCreditList()
                        End If
                        frm.Dispose()
                        frm = Nothing
                    End If
                Else
                    MsgBox("该记录已 " & strstate & " 不能继续！", vbExclamation + vbOKOnly, "提示")
                End If
            End If
        End If
        Exit Sub
err_Event:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '按结帐处理
        On Error GoTo err_Event
        '
        Me.m_blnAutoReckonFlag = True
        Me.Close()
        Exit Sub
err_Event:
        Err.Clear()
    End Sub
End Class
