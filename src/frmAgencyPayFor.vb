Imports DevComponents.DotNetBar
''' <summary>
''' Dialog that records a payment to an agency for a set of selected entry records; the caller fills
''' the public fields before showing it, then reads m_blnUpdateFlag and m_strCListNo after it
''' closes.
''' </summary>
Public Class frmAgencyPayFor
    ''' <summary>
    ''' Set True only after the save command succeeds; Load resets it to False, so a cancelled or
    ''' failed dialog reports no change.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '返回修改标志
    Public m_strCListNo As String  '传入和传出---确认解密单号
    Public m_strCustomNo As String   '传入---中介编号
    Public m_strCustomName As String   '传入---中介名称
    Public m_fltSumValue As Double   '传入---单号总金额
    Public m_lngSumRDCount As Long   '传入---勾选单号总个数
    ''' <summary>
    ''' Comma-separated record numbers that may carry a leading and trailing comma, such as
    ''' ",10,12,"; both the total query and the save command normalize it.
    ''' </summary>
    Public m_strBListNos As String  '传入--选择的入账单号组
    Private m_datServerTime As Date '服务器时间

    ''' <summary>
    ''' F1 is ignored while Button1 is disabled, so a save in progress cannot be started again from
    ''' the keyboard.
    ''' </summary>
    Private Sub frmAgencyPayFor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '退出
            Me.Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then '确定
            If Me.Button1.Enabled = True Then
                Me.Button1_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmAgencyPayFor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A blank number becomes "0", so the later StringToLong conversions in the query and the
        ' save command get a numeric string.
        If Trim(Me.m_strCListNo) = "" Then Me.m_strCListNo = "0"
        ' Fills the payment-method list first, so ComboBox1 already shows its default entry when
        ' the rest of the form is set up.
        Call InitBasicItem() '初始化数据字典
        If Mid(Me.m_strBListNos, 1, 1) = "," Then Me.m_strBListNos = Mid(Me.m_strBListNos, 2) ' ",10," 改为 "10,"
        Me.m_datServerTime = GetServerDate()
        Me.TextBox1.Text = Trim(Me.m_fltSumValue.ToString) '付款金额
        Me.TextBox2.Text = "" '收款人
        Me.TextBox3.Text = "" '备注
        Me.TextBox4.Text = Trim(Me.m_lngSumRDCount.ToString) '房晚数量
        Me.LabelT1.Text = Me.m_strCustomNo & "|" & Me.m_strCustomName '中介公司
        Me.LabelT2.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm") '操作时间
        Me.LabelT3.Text = Trim(main_ParamList.m_strUserName) '经办人员

        ' Runs after the text boxes are filled from the passed totals, so a successful query
        ' overwrites TextBox1 and TextBox4 with values recomputed from the database; if the query
        ' is skipped, fails or returns NULLs, the passed values remain.
        Call GetCustomSelItemValue() '提取选择所有单号的合计金额及总个数:中介公司返款
        m_blnUpdateFlag = False

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo PROC_ERR
        ' Button1 is disabled on entry and re-enabled on every exit path except a successful save,
        ' which closes the form instead.
        If Me.Button1.Enabled = False Then Exit Sub
        Me.Button1.Enabled = False
        Dim fltValue As Double = main_ParamList.StringToDouble(TextBox1.Text)  '金额
        Dim strPayType As String = Trim(ComboBox1.Text) '收款方式
        Dim strReName As String = Trim(TextBox2.Text) '收款人
        Dim lngRoomDayCount As Integer = CInt(main_ParamList.StringToLong(TextBox4.Text)) '总夜数
        If strPayType = "" Then
            ShowTostMessage(Me, "请选择回款付款方式！", 2000, True)
            If Me.ComboBox1.Enabled = True Then
                Me.ComboBox1.Focus()
            End If
            Me.Button1.Enabled = True
            Exit Sub
        End If
        ' Arguments go in positional order: chain, record number, amount, night count, payment
        ' method, operator, payee, remark and record list; text values have their single quotes
        ' doubled.
        sqlstr = "EXECUTE TR_AgencySavePayFor '" & Trim(main_ParamList.m_strCurrentChainNo) & "'," & Trim(main_ParamList.StringToLong(Me.m_strCListNo).ToString) '集团编号,解密单号
        sqlstr = sqlstr & "," & Trim(fltValue.ToString) & "," & Trim(lngRoomDayCount.ToString) & ",'" & Replace(strPayType, "'", "''") '金额,夜数量,收款方式
        sqlstr = sqlstr & "','" & Trim(main_ParamList.m_strUserName) & "','" & Replace(Trim(TextBox2.Text), "'", "''") '经办人,收款人
        sqlstr = sqlstr & "','" & Replace(Trim(TextBox3.Text), "'", "''") & "','" & NormalizeListNos(Trim(Me.m_strBListNos)) & "'"  '备注信息，选择入账记录单号组
        ' On success a usage log entry is written and the flag is set before closing; on failure
        ' the button is re-enabled so the user can retry.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("中介公司返佣:" & Me.m_strCustomNo & "|" & Me.m_strCustomName & _
            ",金额:" & Trim(fltValue.ToString) & ",房夜数:" & Trim(lngRoomDayCount.ToString) & "," & _
             Trim(TextBox3.Text))
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Me.Button1.Enabled = True
        End If
        Exit Sub
PROC_ERR:
        Me.Button1.Enabled = True
        ShowTostMessage(Me, "保存失败：" & Err.Description, 2000, True)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each non-empty element is trimmed and rewritten through StringToLong, while empty elements
    ''' are kept, so commas stay in place: " 10, 12 ," becomes "10,12,".
    ''' </summary>
    Private Function NormalizeListNos(ByVal strListNos As String) As String
        Dim strParts() As String = Split(strListNos, ",")
        Dim i As Integer
        For i = 0 To UBound(strParts)
            If Trim(strParts(i)) <> "" Then strParts(i) = Trim(main_ParamList.StringToLong(Trim(strParts(i))).ToString)
        Next
        Return Join(strParts, ",")
    End Function
    Private Sub GetCustomSelItemValue()
        '中介公司返款
        On Error GoTo PROC_ERR
        Dim strListNos As String = Trim(Me.m_strBListNos)
        Dim strBListNos As String
        Dim fltValue As Double
        ' Strings of length 0 or 1 skip the query, including a lone digit such as "5", so the
        ' passed totals stay on screen.
        If strListNos.Length > 1 Then
            If Mid(strListNos, 1, 1) = "," Then strListNos = Mid(strListNos, 2) ' ",10," 改为 "10,"
            If Microsoft.VisualBasic.Right(strListNos, 1) = "," Then strListNos = Microsoft.VisualBasic.Left(strListNos, Len(strListNos) - 1) ' "10," 改为 "10"
            ' Turns the list into an OR chain: "10,12" becomes "10 OR ListNo=12", which the query
            ' wraps as "(ListNo=10 OR ListNo=12)".
            strBListNos = Replace(NormalizeListNos(strListNos), ",", " OR ListNo=")
            ' Only rows of this AListNo with AgState=0 are counted, so records in any other state
            ' drop out of both the sum and the count.
            sqlstr = "SELECT SUM(AgencyVal)AS SumValue,COUNT(ListNo)AS RDCount FROM TR_Agency_RoomList WHERE AListNo=" & _
            Trim(main_ParamList.StringToLong(Me.m_strCListNo).ToString) & " AND AgState=0 AND (ListNo=" & strBListNos & ")"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("SumValue")) = False Then
                            fltValue = CType(mds.Tables(0).Rows(0)("SumValue"), Double)
                            TextBox1.Text = Trim(fltValue.ToString) '确认金额
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("RDCount")) = False Then
                            fltValue = CType(mds.Tables(0).Rows(0)("RDCount"), Double)
                            TextBox4.Text = Trim(fltValue.ToString) '房晚数
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If
        Exit Sub
' Any error is cleared silently, leaving whatever the text boxes already held.
PROC_ERR:
        Err.Clear()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo PROC_ERR
        ' Cash is added first and excluded from the query, so it appears once at the top; the
        ' member-card and on-account methods are left out entirely.
        ComboBox1.Items.Add("现金")
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' Or Chain_No='')" & _
        " AND Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' AND Item_Name<>'现金' ORDER BY Item_Type,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        Dim rows As Integer
        Dim i As Integer
        Dim strA, strB As String
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                rows = mds.Tables(0).Rows.Count
                If rows > 0 Then
                    For i = 0 To rows - 1
                        '变量初始化-----------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                            strB = Trim(CStr(mds.Tables(0).Rows(i)("Item_Type")))
                        Else
                            strB = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            strA = Trim(CStr(mds.Tables(0).Rows(i)("Item_Name")))
                        Else
                            strA = ""
                        End If
                        ' A NULL name adds an empty entry to the list.
                        ComboBox1.Items.Add(strA)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reached only when no error occurs; after an error the combo text keeps its prior value,
        ' and Button1 then asks for a method if that text is blank.
        ComboBox1.Text = "现金"
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
End Class
