''' <summary>
''' Lets an operator spend a member's loyalty points on an exchange item and reports the result back
''' to the caller through public fields. The caller fills the member fields, the original points
''' and, optionally, m_strIntegralRoomNo before showing the form. Load then builds the item dropdown
''' and copies those values into the text boxes. Choosing an item copies its name, point cost and
''' day count into TextBox9, TextBox5 and TextBox10. Confirming runs SavePayForItem, which
''' validates, calls the VIP_IntegralAdjust procedure, logs, sends an SMS and prints a voucher; only
''' after it succeeds does the form set the chosen item, days, points and m_blnUpdateFlag for the
''' caller.
''' </summary>
Public Class frmVIPIntegralDH
    '进入时的状态
    Public m_blnUpdateFlag As Boolean '状态

    Public m_strVIPNo As String '会员号
    Public m_strVIPName As String '会员名称
    Public m_strVIPSubNo As String '会员主帐号
    Public m_strVIPSubName As String '会员子帐号名称


    ''' <summary>
    ''' Shown in TextBox4 at load; the new balance is computed from this field, while the
    ''' sufficiency check reads TextBox4.
    ''' </summary>
    Public m_fltOldIntegral As Double '调整会员原始积分

    ''' <summary>
    ''' Reset to 0 at the start of each save attempt, then set to the old balance plus the negated
    ''' cost just before the procedure runs, e.g. 500 + (-200) = 300.
    ''' </summary>
    Public m_fltNewIntegral As Double '调整会员现在积分

    Public m_strVIPType As String '会员卡类型

    ''' <summary>
    ''' When non-empty, limits the item list to items whose RoomType matches this room's type in the
    ''' current chain, and is appended to the room/remark text sent with the exchange.
    ''' </summary>
    Public m_strIntegralRoomNo As String = "" '积分兑换房间号

    ''' <summary>
    ''' These three output fields are filled only on a confirmed exchange; the caller reads them
    ''' after the form closes.
    ''' </summary>
    Public m_intSelCheckDays As Integer = 0 '选择兑换天数
    Public m_fltDHIntegralVal As Double = 0 '选择兑换积分值
    Public m_strDHItemName As String = "" '兑换项目名称

    ''' <summary>
    ''' Filled by GetNowMaxListNo after a successful save and printed on the voucher; empty until
    ''' then.
    ''' </summary>
    Private m_strListNo As String '流水单号

    ''' <summary>
    ''' True while Load runs so the SelectedIndex = 0 set in InitIntegralList does not copy the
    ''' blank row into the text boxes.
    ''' </summary>
    Private m_blnFristRefresh As Boolean = True

    ''' <summary>
    ''' Holds the item query result; emptied and released when the form closes.
    ''' </summary>
    Private intmds As New DataSet

    '取消
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '确认积分兑换
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Answering No leaves the form open with nothing saved.
        If MsgBox("确实要提交积分兑换码？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No Then Exit Sub
        ' A failed save keeps the form open so the operator can correct the input; the output
        ' fields below stay unset.
        If SavePayForItem() = False Then Exit Sub
        '*-----
        Dim strTmp As String = TextBox10.Text
        ' TextBox10 holds the day count with a trailing "天" added in ComboT1_SelectedIndexChanged,
        ' e.g. "3天" becomes "3" here.
        strTmp = Replace(strTmp, "天", "")
        m_intSelCheckDays = main_ParamList.StringToLong(strTmp)
        m_strDHItemName = Trim(TextBox9.Text)
        m_fltDHIntegralVal = main_ParamList.StringToLong(TextBox5.Text)
        '*------
        m_blnUpdateFlag = True
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        PrintInteDuiHun()
    End Sub

    Private Sub frmVIPIntegralDH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo err_Handle
        ' Any error while releasing the data set is cleared and ignored.
        intmds.Clear()
        intmds.Dispose()
        intmds = Nothing
        Exit Sub
err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmVIPIntegralDH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 confirms only while Button1 is enabled; Escape behaves like Cancel.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPIntegralDH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Call InitIntegralList()
        Call InitControl()
        ' Cleared only after the list and controls are filled, so from here on item selections
        ' update the text boxes.
        m_blnFristRefresh = False
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitControl()
        TextBox1.Text = m_strVIPNo
        TextBox2.Text = m_strVIPSubNo
        TextBox3.Text = Trim(main_ParamList.m_strUserName)
        TextBox4.Text = Trim(m_fltOldIntegral.ToString)
        TextBox7.Text = Trim(main_ParamList.m_strCurrentChainNo)
        TextBox8.Text = Trim(main_ParamList.m_strSelChainName)
        ''-----
        DateTimePicker1.Value = GetServerDate()
        m_strListNo = ""
        Button3.Enabled = False
    End Sub

    Private Sub InitIntegralList()
        On Error GoTo err_Handle
        Dim intRows As Integer
        Dim fltIntegralVal As Double
        Dim intCheckDays As Integer
        Dim strIntegralName As String
        Dim objNode As DevComponents.AdvTree.Node
        Dim strRoomType As String
        '*------
        ComboT1.Nodes.Clear()
        ' A blank first row with three blank cells is added before any items, so index 0 means no
        ' item chosen.
        objNode = New DevComponents.AdvTree.Node("")
        objNode.Cells.Add(New DevComponents.AdvTree.Cell(" "))
        objNode.Cells.Add(New DevComponents.AdvTree.Cell(" "))
        objNode.Cells.Add(New DevComponents.AdvTree.Cell(" "))
        '*-----
        ComboT1.Nodes.Add(objNode)
        ' With a room number, items are joined through that room's type record for the current
        ' chain; without one, every item is listed, ordered by name.
        If Trim(m_strIntegralRoomNo).Length > 0 Then
            sqlstr = "SELECT c.InteItemName,c.InteItemValue,c.RoomType,c.CheckDays FROM TR_Room_Inform a,TR_Room_Type b,VIP_Ingegral_Item c"
            sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & QuoteSqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
            sqlstr = sqlstr & " And a.Room_No='" & QuoteSqlText(Trim(m_strIntegralRoomNo)) & "' And c.Chain_No='" & QuoteSqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND c.RoomType=b.Room_Type"
        Else
            sqlstr = "Select InteItemName,InteItemValue,RoomType,CheckDays From VIP_Ingegral_Item  Order By InteItemName ASC"
        End If
        If intmds IsNot Nothing Then
            intmds.Clear()
        End If
        intmds = GetDateSet(sqlstr, True, False)
        If intmds IsNot Nothing Then
            If intmds.Tables.Count > 0 Then
                intRows = intmds.Tables(0).Rows.Count
                If intRows > 0 Then
                    ' Each row becomes a node whose text is the item name and whose added cells
                    ' hold the point value, room type and day count, read back as Cells(1) and
                    ' Cells(3) on selection; NULL columns become empty strings or zero.
                    For Loop1 As Integer = 0 To intRows - 1
                        If IsDBNull(intmds.Tables(0).Rows(Loop1)("InteItemName")) = False Then
                            strIntegralName = Trim(intmds.Tables(0).Rows(Loop1)("InteItemName")) '兑换项目名称
                        Else
                            strIntegralName = ""
                        End If
                        If IsDBNull(intmds.Tables(0).Rows(Loop1)("InteItemValue")) = False Then
                            fltIntegralVal = intmds.Tables(0).Rows(Loop1)("InteItemValue") '积分兑换值
                        Else
                            fltIntegralVal = 0.0
                        End If
                        If IsDBNull(intmds.Tables(0).Rows(Loop1)("RoomType")) = False Then
                            strRoomType = Trim(intmds.Tables(0).Rows(Loop1)("RoomType")) '房间类型
                        Else
                            strRoomType = ""
                        End If
                        If IsDBNull(intmds.Tables(0).Rows(Loop1)("CheckDays")) = False Then
                            intCheckDays = intmds.Tables(0).Rows(Loop1)("CheckDays") '兑换天数
                        Else
                            intCheckDays = 0
                        End If
                        '*******
                        objNode = New DevComponents.AdvTree.Node(strIntegralName)
                        objNode.Cells.Add(New DevComponents.AdvTree.Cell(Trim(fltIntegralVal.ToString)))
                        objNode.Cells.Add(New DevComponents.AdvTree.Cell(Trim(strRoomType)))
                        objNode.Cells.Add(New DevComponents.AdvTree.Cell(Trim(intCheckDays.ToString)))
                        ComboT1.Nodes.Add(objNode)
                    Next
                End If
            End If
            mds.Clear()
        End If
        '*-----
        ComboT1.SelectedIndex = 0
        Exit Sub
' Any database or list error is cleared silently, leaving whatever nodes were already added.
err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Validates the chosen exchange, deducts the points through VIP_IntegralAdjust, then fetches
    ''' the new list number, writes the usage log, sends the SMS and prints; returns False on a
    ''' validation or procedure failure.
    ''' </summary>
    Private Function SavePayForItem() As Boolean
        On Error GoTo err_Handle
        Dim fltNowIntegral As Double
        Dim fltUpdateValue As Double
        Dim blnIsStringBack As Boolean
        Dim strSearchName As String
        Dim strForItem As String
        Dim strBeiZhuText As String
        '*-----
        SavePayForItem = False
        m_fltNewIntegral = 0.0
        blnIsStringBack = False
        '*------
        If Trim(m_strVIPNo) = "" Then
            MsgBox("请选择要操作的会员账户！", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        '*-----
        Dim strSelChainNo As String = Trim(TextBox7.Text)
        If Trim(strSelChainNo) = "" Then
            MsgBox("请选择要操作积分调整的分店！", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        ' Val reads only a leading number, so non-numeric text gives 0 and fails the check below.
        ' With balance "500", cost "200" passes, while cost "600" is refused as insufficient.
        fltNowIntegral = Val(TextBox4.Text) '原始积分
        fltUpdateValue = Val(TextBox5.Text) '调整值
        If fltUpdateValue <= 0.0 Then
            MsgBox("请选择要调整的积分调整值！(调整积分值不能小于零！)", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        '*------
        If fltUpdateValue > fltNowIntegral Then
            MsgBox("您要兑换的项目没有足够的积分不能兑换！", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        '*-----
        If blnIsStringBack Then
            strSearchName = "增加积分:" & Trim(fltUpdateValue.ToString) & ",工号:" & Trim(main_ParamList.m_strUserNo) & ","
        Else
            strSearchName = "减少积分:" & Trim(fltUpdateValue.ToString) & ",工号:" & Trim(main_ParamList.m_strUserNo) & ","
            fltUpdateValue = -fltUpdateValue
        End If
        strBeiZhuText = strSearchName & Trim(TextBox6.Text)
        '*-----
        If strBeiZhuText.Length < 1 Then
            MsgBox("请输入兑换备注说明信息！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        '*-----
        strForItem = Trim(TextBox9.Text)
        ' Single quotes in the remark become spaces, since this text goes into the SQL string
        ' without doubling.
        strBeiZhuText = strBeiZhuText.Replace("'", " ")
        '*-----
        Dim strRoomNo As String = Trim(TextBox6.Text)
        If m_strIntegralRoomNo.Length > 0 Then
            If strRoomNo.Length > 0 Then
                strRoomNo = strRoomNo & ",兑换房间：" & Trim(m_strIntegralRoomNo)
            Else
                strRoomNo = "兑换房间：" & Trim(m_strIntegralRoomNo)
            End If
        End If
        ' Arguments go in this order: chain, member number, sub-account, user name, signed point
        ' change, 0, remark, item name, room/remark, 1; text values have their quotes doubled.
        sqlstr = "EXECUTE VIP_IntegralAdjust '" & QuoteSqlText(Trim(strSelChainNo)) & "','" & QuoteSqlText(Trim(m_strVIPNo)) & "','" & QuoteSqlText(Trim(TextBox2.Text)) & "','"
        sqlstr = sqlstr & QuoteSqlText(Trim(main_ParamList.m_strUserName)) & "'," & Trim(fltUpdateValue.ToString) & ",0,'" & Trim(strBeiZhuText) & "','"
        sqlstr = sqlstr & Trim(strForItem).Replace("'", "''") & "','" & strRoomNo.Replace("'", "''") & "',1"
        '*-----
        m_fltNewIntegral = m_fltOldIntegral + fltUpdateValue
        SavePayForItem = RunCommSql(sqlstr, True, False, False)
        ' From here the function value is already True, so an error in logging, SMS or printing
        ' shows a message through err_Handle but still reports success to Button1_Click.
        If SavePayForItem = False Then Exit Function
        m_strListNo = GetNowMaxListNo(strSelChainNo, m_strVIPNo, Trim(main_ParamList.m_strUserName))
        WriteUsedInform("积分兑换:分店号" & Trim(strSelChainNo) & ",账号:" & Trim(m_strVIPNo) & "," & strBeiZhuText)
        SMS_SendTextC(m_strVIPNo, m_strVIPSubNo, fltUpdateValue, Trim(TextBox6.Text))
        PrintInteDuiHun()
        Exit Function
err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Looks up, as text, the highest List_No written within the past hour of server time for this
    ''' chain, member and user; returns an empty string when none is found or the query fails.
    ''' </summary>
    Private Function GetNowMaxListNo(ByVal p_strSelChainNo As String, ByVal p_strVIP_No As String, ByVal p_strUserName As String) As String
        On Error GoTo err_Handle
        GetNowMaxListNo = ""
        '*----
        sqlstr = "Select Max(List_No)As MaxListNo From VIP_Integral_List WHERE Chain_No='" & QuoteSqlText(p_strSelChainNo) & "' And VIP_No='" & QuoteSqlText(p_strVIP_No)
        sqlstr = sqlstr & "' And User_Name='" & QuoteSqlText(p_strUserName) & "' And Trade_Date>DateAdd(hour,-1,GetDate())"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("MaxListNo")) = False Then
                        GetNowMaxListNo = mds.Tables(0).Rows(0)("MaxListNo").ToString
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
err_Handle:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; Nothing becomes an
    ''' empty string.
    ''' </summary>
    Private Function QuoteSqlText(ByVal p_strValue As String) As String
        If p_strValue Is Nothing Then Return ""
        Return p_strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the voucher dialog from the current text boxes and m_strListNo, so before a save the
    ''' list number prints empty; dialog errors are ignored.
    ''' </summary>
    Private Sub PrintInteDuiHun()
        On Error GoTo er_Err
        '*-----
        Dim objPrint As New frmVPTVIPIntegDH

        objPrint.m_datPayForDate = DateTimePicker1.Value
        objPrint.m_fltDowithValue = Val(TextBox5.Text)
        objPrint.m_fltLastLeaveVal = Val(TextBox4.Text)
        objPrint.m_strDowithName = Trim(TextBox9.Text)
        objPrint.m_strDowithRemarks = Trim(TextBox6.Text)
        objPrint.m_strVIPNo = m_strVIPNo
        objPrint.m_strVIPName = m_strVIPName
        objPrint.m_strVIPSubNo = m_strVIPSubNo
        objPrint.m_strVIPSubName = m_strVIPSubName
        objPrint.m_strListNo = m_strListNo
        objPrint.m_strVIPType = m_strVIPType
        '*-----
        objPrint.ShowDialog()
        objPrint.Dispose()
        objPrint = Nothing
        Exit Sub
er_Err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter moves focus from the balance box to the cost box, and likewise from the cost box to
    ''' the remark box, each only if the target is enabled.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox5.Enabled = True Then
                TextBox5.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox6.Enabled = True Then
                TextBox6.Focus()
            End If
        End If
    End Sub

    Private Sub ComboT1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboT1.SelectedIndexChanged
        On Error GoTo err_Handle

        Dim intDays As Integer = 0
        ' Skipped while Load is still running; see m_blnFristRefresh.
        If m_blnFristRefresh = True Then Exit Sub
        '*-----
        TextBox9.Text = Trim(ComboT1.SelectedNode.Text)
        TextBox5.Text = Trim(ComboT1.SelectedNode.Cells(1).Text)
        ' A day count above zero is shown with "天" and kept bare in the Tag, e.g. "3" gives "3天";
        ' zero clears both.
        intDays = main_ParamList.StringToLong(ComboT1.SelectedNode.Cells(3).Text)
        If intDays > 0 Then
            TextBox10.Text = Trim(intDays.ToString) & "天"
            TextBox10.Tag = Trim(intDays.ToString)
        Else
            TextBox10.Text = ""
            TextBox10.Tag = ""
        End If
        Exit Sub
err_Handle:
        Err.Clear()
    End Sub

End Class
