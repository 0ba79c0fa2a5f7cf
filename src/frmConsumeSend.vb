''' <summary>
''' A form that moves a chosen set of consumption entries, given as a comma-separated ListNo list,
''' from the current order to another order or room. On load it shows the entries with their totals
''' and, through a one-shot timer, opens the order/room picker. The picker fills the target labels.
''' Button2 checks that target, rewrites Order_No, Room_No and BListNo of every listed entry, logs
''' the move in TR_Consume_TransList and stars each entry's Remarks. It then sets m_blnUpdateFlag
''' for the caller and closes.
''' </summary>
Public Class frmConsumeSend

    ''' <summary>
    ''' Set True only after the first transfer UPDATE succeeds; it is reset to False on load, so the
    ''' caller can read it after the form closes to know whether to reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    Public m_strCustomName As String
    Public m_strBListNo As String
    ''' <summary>
    ''' Comma-separated ListNo values of the entries to move, possibly with one leading comma; it is
    ''' turned into an OR chain for the SQL and also stored raw in the transfer log.
    ''' </summary>
    Public m_strCBListNos As String

    ''' <summary>
    ''' Read once on load; every Remarks tag written by a transfer uses this time, not the time of
    ''' the click.
    ''' </summary>
    Private m_datServerTime As Date

    ''' <summary>
    ''' These three totals are filled only at the end of RefreshConsumeList and are later written
    ''' into the transfer log row.
    ''' </summary>
    Private m_fltItemSumCount As Double     '账目总数
    Private m_fltScoreSumVal As Double      '费用总额
    Private m_fltPayForSumVal As Double     '付款总额

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '******************************************************************************
        '
        '退出操作
        '
        '******************************************************************************
        Me.Close()
    End Sub

    Private Sub frmConsumeSend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '******************************************************************************
        '
        '窗体载入,初始操作
        '
        '******************************************************************************
        On Error GoTo ErrHandle

        LabelT1.Text = Trim(m_strOrderNo)       '显示本账单单号
        LabelT2.Text = Trim(m_strRoomNo)        '显示本账单房号
        LabelT3.Text = Trim(m_strCustomName)    '显示本账单宾客

        ' The target labels start empty, so Button2 refuses to run until the picker has filled
        ' LabelT4.
        LabelT4.Text = ""                       '账单单号
        LabelT5.Text = ""                       '房间号
        LabelT6.Text = ""                       '账单宾客

        ' Only one leading comma is removed; the query builders strip one again.
        If Mid(m_strCBListNos, 1, 1) = "," Then m_strCBListNos = Mid(m_strCBListNos, 2)

        m_datServerTime = GetServerDate()       '获取服务器时间

        '显示消费消息
        Call RefreshConsumeList()

        ' The timer fires once after load and opens the target picker automatically.
        Timer1.Enabled = True

        m_blnUpdateFlag = False

        Exit Sub

' Errors are discarded, and the form stays open with whatever was loaded before the failure.
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub RefreshConsumeList()
        '******************************************************************************
        '
        '显示消费内容
        '
        '******************************************************************************
        On Error GoTo ErrHandle
        Dim m_itmL As ListViewItem
        Dim m_intL As Integer
        Dim m_intNet As Integer
        Dim m_intTNo As Integer
        ' This local hides the field of the same name; it first holds the OR chain and later each
        ' row's StrikeListNo.
        Dim m_strCBListNos As String
        Dim m_datTemp As Date
        Dim m_fltT As Double
        Dim fltItemSumCount As Double = 0
        Dim fltScoreSumVal As Double = 0
        Dim fltPayForSumVal As Double = 0

        ' The fields are zeroed first and only get the local sums at the end, so an error partway
        ' through leaves them at zero.
        m_fltItemSumCount = 0   '*合计账目数
        m_fltScoreSumVal = 0    '*合计消费费用
        m_fltPayForSumVal = 0   '*总实收款

        ' The selected index is kept so the same position can be selected again after the rebuild.
        If ListViewT1.SelectedItems.Count > 0 Then
            m_intTNo = ListViewT1.SelectedItems(0).Index
        Else
            m_intTNo = 0
        End If

        ListViewT1.Items.Clear()

        ' Example: ",12,15" becomes "12,15", then "12 OR ListNo=15", giving the condition "ListNo
        ' =12 OR ListNo=15".
        m_strCBListNos = Trim(Me.m_strCBListNos)
        If Mid(m_strCBListNos, 1, 1) = "," Then m_strCBListNos = Mid(m_strCBListNos, 2)
        m_strCBListNos = Replace(m_strCBListNos, ",", " OR ListNo=")
        ' With no ListNo left, the list stays empty and the totals stay zero.
        If m_strCBListNos.Length < 1 Then Exit Sub

        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
        sqlstr = sqlstr + ",StrikeListNo" & " FROM TR_Consume_List"
        ' The order number is quoted with its single quotes doubled; the ListNo values go into the
        ' condition as bare numbers.
        sqlstr = sqlstr & " WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''")
        sqlstr = sqlstr & "' AND (" & "ListNo =" & m_strCBListNos
        sqlstr = sqlstr & ")"
        ' Rows are grouped by StrikeListNo and then by trade time within each group.
        sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' A missing result or a result with no table leaves the cleared list and zero totals.
        If mds Is Nothing Then Exit Sub
        If mds.Tables.Count <= 0 Then Exit Sub

        m_intNet = mds.Tables(0).Rows.Count
        If m_intNet > 0 Then
            m_intNet = m_intNet - 1
            For m_intL = 0 To m_intNet
                m_itmL = New ListViewItem

                ' Each column that is null shows a single space, so every row keeps its nine
                ' columns.
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("TradeTime")) = False Then
                    m_datTemp = CType(mds.Tables(0).Rows(m_intL).Item("TradeTime"), Date)
                    m_itmL.Text = m_datTemp.ToString("yyyy-MM-dd HH:mm:ss")
                Else
                    m_itmL.Text = " "
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Room_No")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("Room_No")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Item_Name")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("Item_Name")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Item_Value")) = False Then
                    ' Only non-null Item_Value and PayFor_Value amounts are added to the two sums.
                    m_fltT = mds.Tables(0).Rows(m_intL).Item("Item_Value")
                    fltScoreSumVal = fltScoreSumVal + m_fltT
                    m_itmL.SubItems.Add(Trim(m_fltT.ToString))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("PayFor_Value")) = False Then
                    m_fltT = mds.Tables(0).Rows(m_intL).Item("PayFor_Value")
                    fltPayForSumVal = fltPayForSumVal + m_fltT
                    m_itmL.SubItems.Add(Trim(m_fltT.ToString))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("PayFor_Type")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("PayFor_Type")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Item_State")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("Item_State")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("TradeUser")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("TradeUser")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Remarks")) = False Then
                    m_itmL.SubItems.Add(Trim(mds.Tables(0).Rows(m_intL).Item("Remarks")))
                Else
                    m_itmL.SubItems.Add(" ")
                End If
                ' The item Tag carries the entry's ListNo, or "0" if it is null.
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("ListNo")) = False Then
                    m_itmL.Tag = Trim(mds.Tables(0).Rows(m_intL).Item("ListNo").ToString)
                Else
                    m_itmL.Tag = "0"
                End If
                ' SubItems(1).Tag keeps Item_Type, and SubItems(2).Tag keeps StrikeListNo.
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("Item_Type")) = False Then
                    m_itmL.SubItems(1).Tag = Trim(mds.Tables(0).Rows(m_intL).Item("Item_Type"))
                Else
                    m_itmL.SubItems(1).Tag = ""
                End If
                If IsDBNull(mds.Tables(0).Rows(m_intL).Item("StrikeListNo")) = False Then
                    m_strCBListNos = Trim(mds.Tables(0).Rows(m_intL).Item("StrikeListNo").ToString)
                Else
                    m_strCBListNos = ""
                End If
                m_itmL.SubItems(2).Tag = m_strCBListNos
                ' A row is shaded as a reversal only if its StrikeListNo is longer than one
                ' character: "0" keeps the cyan amount cells, while "105" paints the whole row
                ' DarkKhaki.
                If CType(m_itmL.SubItems(2).Tag, String).Trim.Length > 1 Then
                    '*冲帐
                    m_itmL.BackColor = Color.DarkKhaki
                    m_itmL.UseItemStyleForSubItems = True
                Else
                    m_itmL.SubItems(3).BackColor = Color.Cyan
                    m_itmL.SubItems(4).BackColor = Color.Cyan
                    m_itmL.UseItemStyleForSubItems = False
                End If
                ' The count goes up once per returned row, whether or not its amounts were null.
                fltItemSumCount = fltItemSumCount + 1
                ListViewT1.Items.Add(m_itmL)
            Next
        End If

        '*****添加合计总数
        If ListViewT1.Items.Count > 0 Then
            m_itmL = New ListViewItem
            m_itmL.Text = "合计:"
            m_itmL.SubItems.Add(" ")
            m_itmL.SubItems.Add(" ")
            m_itmL.SubItems.Add(Trim(fltScoreSumVal.ToString))          '本次消费总值
            m_itmL.SubItems.Add(Trim(fltPayForSumVal.ToString))
            m_itmL.SubItems.Add(" ")
            m_itmL.SubItems.Add(" ")
            m_itmL.SubItems.Add(" ")
            m_itmL.SubItems.Add(" ")
            m_itmL.BackColor = Color.Cyan
            m_itmL.UseItemStyleForSubItems = True
            ListViewT1.Items.Add(m_itmL)
        End If
        '**************

        m_fltItemSumCount = fltItemSumCount
        m_fltScoreSumVal = fltScoreSumVal
        m_fltPayForSumVal = fltPayForSumVal

        ' The restored index counts the totals row, so it may select that row when the entry count
        ' changes.
        If ListViewT1.Items.Count > m_intTNo Then
            ListViewT1.Items(m_intTNo).Selected = True
        End If

        Exit Sub

' On error the list keeps whatever rows were already added.
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '******************************************************************************
        '
        '*转入账号操作
        '
        '******************************************************************************
        On Error GoTo ErrHandle
        Dim m_strT As String
        Dim m_strCBListNos As String
        Dim m_strBListNoO As String
        Dim m_strBListNoN As String
        Dim m_strRoomNoO As String
        Dim m_strDateStr As String

        ' This guard, together with disabling the button, stops a second click while a transfer is
        ' running.
        If Button2.Enabled = False Then Exit Sub

        Button2.Enabled = False

        ' LabelT5.Tag holds the picked BListNo and LabelT4 the picked order number, both set by
        ' Button3_Click.
        m_strBListNoO = Trim(CType(LabelT5.Tag, String))
        m_strBListNoN = Trim(LabelT4.Text)
        m_strRoomNoO = Trim(LabelT5.Text)

        If m_strBListNoN.Length = 0 Then
            MsgBox("请选择要转入的账单信息！", MsgBoxStyle.Exclamation, "提示")
            Button2.Enabled = True
            Exit Sub
        End If
        ' An empty room is treated as the main bill (主单), and an empty BListNo as "0".
        If m_strRoomNoO = "" Then m_strRoomNoO = "主单"
        If m_strBListNoO = "" Then m_strBListNoO = "0"
        ' BListNo "0" is accepted only for the main bill; a room target must carry a non-zero
        ' BListNo.
        If m_strBListNoO = "0" And (m_strRoomNoO = "主单") = False Then
            MsgBox("要转入的客房必须是在住的账单！", MsgBoxStyle.Exclamation, "提示")
            Button2.Enabled = True
            Exit Sub
        End If
        ' The move is rejected only when both the order number and the BListNo equal the current
        ' ones; the same order with another BListNo is allowed.
        If m_strBListNoN = Me.m_strOrderNo And m_strBListNoO = Me.m_strBListNo Then
            MsgBox("不能将账目转到自己的账单中,请选择别的账号！", MsgBoxStyle.Exclamation, "提示")
            Button2.Enabled = True
            Exit Sub
        End If

        '发出是否确认转账的询问
        m_strT = "确实要把客房 " + Me.m_strRoomNo + " 中所有选择的账目转到如下账号中吗？" + vbCrLf + vbCrLf + "单号:" + m_strBListNoN + vbCrLf + "房号:" + m_strRoomNoO
        If MsgBox(m_strT, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "转账——提示") = MsgBoxResult.Yes Then
            ' The OR chain is built exactly as in RefreshConsumeList, so the same entries that
            ' were shown are updated.
            m_strCBListNos = Trim(Me.m_strCBListNos)
            If Mid(m_strCBListNos, 1, 1) = "," Then m_strCBListNos = Mid(m_strCBListNos, 2)
            m_strCBListNos = Replace(m_strCBListNos, ",", " OR ListNo=")
            If m_strCBListNos.Length < 1 Then
                Button2.Enabled = True
                Exit Sub
            End If

            '时间域
            m_strDateStr = m_datServerTime.Month.ToString("00") + "/" + m_datServerTime.Day.ToString("00") + " " + m_datServerTime.ToString("HH:mm")

            '保存
            sqlstr = "UPDATE TR_Consume_List SET Order_No='" & Replace(Trim(m_strBListNoN), "'", "''")
            sqlstr = sqlstr & "',Room_No='" & Replace(Trim(m_strRoomNoO), "'", "''")
            sqlstr = sqlstr & "',BListNo=" & m_strBListNoO
            sqlstr = sqlstr & ",Remarks=Remarks + '[" & m_strDateStr & "]' WHERE ListNo=" & m_strCBListNos
            ' The log, the star marking and the usage record run only when this first UPDATE
            ' reports success.
            If RunCommSql(sqlstr, True, False, False) = True Then

                '保存转账信息
                sqlstr = "INSERT INTO TR_Consume_TransList(Chain_No,TradeTime,TradeMan,OrderNo_Old,RoomNo_Old,OrderNo_New,RoomNo_New,ItemCount,ScoreValue,PayForValue,ListNoTemp) VALUES('"
                sqlstr = sqlstr & Replace(main_ParamList.m_strCurrentChainNo, "'", "''")
                sqlstr = sqlstr & "',GETDATE(),'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
                sqlstr = sqlstr & "','" & Replace(Trim(Me.m_strOrderNo), "'", "''")
                sqlstr = sqlstr & "','" & Replace(Trim(Me.m_strRoomNo), "'", "''")
                sqlstr = sqlstr & "','" & Replace(Trim(m_strBListNoN), "'", "''")
                sqlstr = sqlstr & "','" & Replace(Trim(m_strRoomNoO), "'", "''")
                ' The counts and sums come from the last RefreshConsumeList, not from a new read.
                sqlstr = sqlstr & "'," & Trim(Me.m_fltItemSumCount.ToString)
                sqlstr = sqlstr & "," & Trim(m_fltScoreSumVal.ToString)
                sqlstr = sqlstr & "," & Trim(Me.m_fltPayForSumVal.ToString)
                ' The raw comma list is logged, not the OR chain.
                sqlstr = sqlstr & ",'" & Replace(Me.m_strCBListNos, "'", "''")
                sqlstr = sqlstr & "')"
                ' The results of the log insert and the star update are not checked.
                RunCommSql(sqlstr, True, False, False)

                '标志转帐
                sqlstr = "UPDATE TR_Consume_List SET Remarks='★' + Remarks WHERE ListNo=" & m_strCBListNos & " AND Remarks NOT LIKE '★%'"
                RunCommSql(sqlstr, True, False, False)

                WriteUsedInform("转账:单号" & m_strOrderNo & ",房号" & m_strRoomNo + "部分账目转账到:单号" & Trim(m_strBListNoN) & ",房号" & Trim(m_strRoomNoO) & "中")

                ' The form closes right after a successful transfer, so the button is not enabled
                ' again.
                m_blnUpdateFlag = True

                Me.Close()
                Exit Sub
            End If

        End If
        ' This is reached when the user answers No or the UPDATE fails, and the button is enabled
        ' again for another try.
        Button2.Enabled = True

        Exit Sub

' Any error enables the button again and is otherwise ignored.
ErrHandle:
        Button2.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '******************************************************************************
        '
        '*选择账目转帐到的帐号
        '
        '******************************************************************************
        Dim frm As New frmOrderRoomSelList

        ' m_blnOnlySitedFlag is set to False before the picker is shown as a modal dialog.
        frm.m_blnOnlySitedFlag = False
        frm.ShowDialog()

        ' The target labels change only when the picker sets its update flag, so cancelling keeps
        ' the earlier choice.
        If frm.m_blnUpdateFlag = True Then
            LabelT4.Text = Trim(frm.m_strSelOrderNo)          '显示帐号
            LabelT5.Text = Trim(frm.m_strSelRoomNo)           '显示房号
            ' The BListNo goes into the Tag rather than the visible text; Button2 reads it from
            ' there.
            LabelT5.Tag = Trim(frm.m_strSelBListNo)           '显示主帐号
            LabelT6.Text = Trim(frm.m_strSelCustomName)       '显示宾客
        End If

        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is turned off before the dialog opens, so the picker appears only once.
        Timer1.Enabled = False
        Button3_Click(sender, e)
    End Sub
End Class
