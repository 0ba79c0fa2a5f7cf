''' <summary>
''' Records a money action against an agreement customer's on-account balance in one of three modes,
''' chosen through m_intDoTypeID before the form is shown: adding an amount, repaying, or clearing
''' selected outstanding bills. Load sets up the controls for the mode and fills the payment types.
''' In clearing mode it also totals the unsettled balance of the bills in m_strBListNos into
''' TextBox1. Button1 (or F1) validates the input and runs a stored procedure. Button4 first has a
''' member card confirmed through frmVIPReadInform, then posts with payment type 会员卡. After a
''' successful repay or clear, the newest matching list number goes to Button3 to print a voucher,
''' m_blnUpdateFlag is set and the form closes; the query helpers share the sqlstr and mds
''' variables.
''' </summary>
Public Class frmCustomDubtEdit
    ''' <summary>
    ''' Set True only after a posting succeeds; Load resets it to False, so it tells the caller
    ''' whether anything was written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_intDoTypeID As Integer '// 0 补账 1回款，2 清帐
    ''' <summary>
    ''' Every use passes through SqlListNo, so it must parse as a Long; Load turns a blank value
    ''' into "0".
    ''' </summary>
    Public m_strCListNo As String
    Public m_strCustomNo As String
    Public m_strCustomName As String
    ''' <summary>
    ''' Comma-separated bill list numbers used by clearing mode; one leading comma is tolerated,
    ''' e.g. ",12,15".
    ''' </summary>
    Public m_strBListNos As String
    ''' <summary>
    ''' OR chain of list numbers built by GetCustomSelItemValue, such as "12 OR ListNo=15"; empty
    ''' means no bill is selected, and clearing through Button1 is refused.
    ''' </summary>
    Private m_strSqlWHERE As String
    Private m_datServerTime As Date
    ''' <summary>
    ''' Stays True until Load finishes, so selection changes made while the combo box is being
    ''' filled do not move the focus.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' "0" means there is no voucher; Button3_Click returns early on it.
    ''' </summary>
    Private m_strNewCListNo As String = "0"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button1.Click
        On Error GoTo ErrorHandle
        ' Guards against re-entry from a double click or F1; every exit path except a successful
        ' close turns the button back on.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        '
        Dim blnRight As Boolean
        Dim fltPayFor As Double
        Dim fltFree As Double
        Dim strPayForType As String
        '
        fltPayFor = main_ParamList.StringToDouble(TextBox1.Text)
        fltFree = main_ParamList.StringToDouble(TextBox2.Text)
        If m_intDoTypeID = 0 Then
            If fltPayFor = 0 Then
                ShowTostMessage(Me, "请输入您要补账的金额！", 2000, True)
                If TextBox1.Enabled Then TextBox1.Focus()
                Button1.Enabled = True
                Exit Sub
            End If
            ' The remark is built inline by doubling its single quotes, and it is prefixed with
            ' the action word so the stored record shows which mode wrote it.
            sqlstr = "EXECUTE TR_CustomAddScoreVal '" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'," & _
                                SqlListNo(m_strCListNo) & ",'',"
            sqlstr = sqlstr & Trim(fltPayFor.ToString) & ",'','" & SqlText(Trim(main_ParamList.m_strUserName)) & _
                                "',0,'补账:" & Replace(Trim(TextBox3.Text), "'", "''") & "','客房'"
            blnRight = RunCommSql(sqlstr, True, False, False)
            If blnRight Then
                WriteUsedInform("协议客户:" & m_strCustomNo & "|" & m_strCustomName & ",补账金额" & Trim(fltPayFor.ToString) & "," & Trim(TextBox3.Text))
                '
                m_blnUpdateFlag = True
                ' Adding an amount creates no voucher, so m_strNewCListNo stays "0" and nothing is
                ' printed.
                Me.Close()
                Exit Sub
            End If
        ElseIf m_intDoTypeID = 1 Then
            ' /*回款*/
            If fltPayFor = 0 And fltFree = 0 Then
                ShowTostMessage(Me, "请输入回款金额或赠送金额！", 2000, True)
                If TextBox1.Enabled Then TextBox1.Focus()
                Button1.Enabled = True
                Exit Sub
            End If
            strPayForType = Trim(ComboBox1.Text)
            If strPayForType = "" Then
                ShowTostMessage(Me, "请选择回款付款方式！", 2000, True)
                If ComboBox1.Enabled Then ComboBox1.Focus()
                Button1.Enabled = True
                Exit Sub
            End If
            sqlstr = "EXECUTE TR_CustomSavePayFor '" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'," & _
                                SqlListNo(m_strCListNo) & "," & Trim(fltPayFor.ToString) & "," & Trim(fltFree.ToString)
            sqlstr = sqlstr & ",'" & SqlText(strPayForType) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & _
                                "',0,'回款:" & Replace(Trim(TextBox3.Text), "'", "''") & "','','客房'"
            blnRight = RunCommSql(sqlstr, True, False, False)
            If blnRight Then
                WriteUsedInform("协议客户:" & m_strCustomNo & "|" & m_strCustomName & "," & strPayForType & ",回款:" & Trim(fltPayFor.ToString) & ",赠送:" & Trim(fltFree.ToString) & "," & Trim(TextBox3.Text))
                m_blnUpdateFlag = True
                ' The procedure does not return the new list number, so it is looked up afterwards
                ' by matching user, amount and type.
                m_strNewCListNo = GetNewCDubtListNo(fltPayFor, strPayForType)
                Button3.Enabled = True
                ' Prints the voucher modally before the form closes; Button3 is enabled first so
                ' the print button also reflects the new list number.
                Button3_Click(sender, e)
                Me.Close()
                Exit Sub
            End If
        Else
            ' /*清帐*/
            strPayForType = Trim(ComboBox1.Text)
            ' An empty WHERE fragment means GetCustomSelItemValue found fewer than two characters
            ' in m_strBListNos.
            If m_strSqlWHERE = "" Then
                ShowTostMessage(Me, "请选择要清帐的挂账单！", 2000, True)
                Button1.Enabled = True
                Exit Sub
            End If
            If strPayForType = "" Then
                ShowTostMessage(Me, "请选择回款付款方式！", 2000, True)
                If ComboBox1.Enabled Then ComboBox1.Focus()
                Button1.Enabled = True
                Exit Sub
            End If
            ' Same procedure as repayment, differing only in the flag argument and the remark
            ' prefix; the amounts come from the read-only text boxes that Load filled.
            sqlstr = "EXECUTE TR_CustomSavePayFor '" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'," & _
                                SqlListNo(m_strCListNo) & "," & Trim(fltPayFor.ToString) & "," & Trim(fltFree.ToString)
            sqlstr = sqlstr & ",'" & SqlText(strPayForType) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & _
                                "',1,'清帐:" & Replace(Trim(TextBox3.Text), "'", "''") & "','','客房'"
            blnRight = RunCommSql(sqlstr, True, False, False)
            If blnRight Then
                ' After the procedure succeeds, the chosen bills that are still unsettled
                ' (HangState=0) are marked settled with the server time.
                sqlstr = "UPDATE TR_Custom_Dubt_List SET HangState=1,ClearTime=GETDATE() WHERE CustomListNo=" & SqlListNo(m_strCListNo) & " AND HangState=0 AND (ListNo=" & m_strSqlWHERE & ")"
                Call RunCommSql(sqlstr, True, False, False)
                WriteUsedInform("协议客户:" & m_strCustomNo & "|" & m_strCustomName & "," & strPayForType & ",清帐,回款金额:" & Trim(fltPayFor.ToString) & ",赠送:" & Trim(fltFree.ToString) & "," & Trim(TextBox3.Text))
                m_blnUpdateFlag = True
                m_strNewCListNo = GetNewCDubtListNo(fltPayFor, strPayForType)
                Button3.Enabled = True
                Button3_Click(sender, e)
                Me.Close()
                Exit Sub
            End If
        End If
        ' Reached when the stored procedure call reports failure, so the user can retry.
        Button1.Enabled = True
        Exit Sub
' Any runtime error, for example SqlListNo failing on a non-numeric list number, lands here and
' only re-enables the button.
ErrorHandle:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmCustomDubtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form and F1 acts as the save button, but only while Button1 is
        ' enabled, so an in-progress save is not started twice.
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            '
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmCustomDubtEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(m_strCListNo) = "" Then m_strCListNo = "0"
        m_strSqlWHERE = ""
        ' Modes 1 and 2 share the payment-type list and the member-card button; any other value is
        ' treated as adding an amount.
        If m_intDoTypeID = 1 Or m_intDoTypeID = 2 Then
            Call InitBasicItem()
            ComboBox1.Enabled = True
            TextBox2.Enabled = True
            Label3.Text = "回款金额:"
            If m_intDoTypeID = 2 Then
                Me.Text = "协议客户清帐..."
                TextBox1.Enabled = False
                TextBox2.Enabled = False
                ' Must run after InitBasicItem and after TextBox1 is disabled; it fills the amount
                ' the user cannot edit in this mode.
                Call GetCustomSelItemValue()
            Else
                Me.Text = "协议客户回款..."
                TextBox1.Enabled = True
                TextBox2.Enabled = True
            End If
            Button4.Visible = True
        Else
            ComboBox1.Enabled = False
            TextBox2.Enabled = False
            Button4.Visible = False
            Label3.Text = "补账金额:"
            Me.Text = "协议客户补帐..."
        End If
        ' The server time is only displayed; the stored procedure and the settle update use the
        ' database clock.
        m_datServerTime = GetServerDate()
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = Trim(main_ParamList.m_strUserName)
        ' Cleared last, so selection events raised while loading are ignored.
        m_blnIsFristRef = False
        m_blnUpdateFlag = False
    End Sub

    Private Sub GetCustomSelItemValue()
        ' /*获取选中客户未还挂帐累加值*/
        On Error GoTo ErrorHandle
        '
        Dim strListNo As String
        Dim fltUpdate As Double
        '
        strListNo = Trim(m_strBListNos)
        ' A single character cannot hold a usable list, so such input leaves m_strSqlWHERE empty
        ' and blanks both amounts.
        If strListNo.Length > 1 Then
            If Mid(strListNo, 1, 1) = "," Then strListNo = Mid(strListNo, 2)
            ' Each piece is normalised through SqlListNo, e.g. "12,015" becomes "12 OR ListNo=15";
            ' an empty piece such as one from a trailing comma makes Long.Parse throw and the
            ' handler exits.
            m_strSqlWHERE = String.Join(" OR ListNo=", Array.ConvertAll(Of String, String)(Split(strListNo, ","), AddressOf SqlListNo))
            ' Sums ScoreValue minus PayForValue over the selected bills that are still unsettled,
            ' e.g. bills 300/100 and 200/0 give 400.
            sqlstr = "SELECT SUM(ScoreValue-PayForValue)AS SumValue FROM TR_Custom_Dubt_List WHERE CustomListNo=" & SqlListNo(m_strCListNo) & " AND HangState=0 AND (ListNo=" & m_strSqlWHERE & ")"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                '
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' SUM returns NULL when no selected bill is unsettled, and TextBox1 then
                        ' keeps its earlier text.
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                            fltUpdate = CDbl(mds.Tables(0).Rows(0)("SumValue"))
                            TextBox1.Text = Trim(fltUpdate.ToString)
                        End If
                    End If
                End If
                mds.Clear()
            End If
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        ' /*初始化基本信息资料*/
        On Error GoTo ErrorHandle
        Dim strItemType As String
        Dim strItemName As String
        Dim intRecordCount As Integer
        Dim lngI As Integer
        '
        ComboBox1.Items.Add("现金")
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
        ' Rows with an empty Chain_No are shared by all chains. Member card and on-account are
        ' left out; member-card payments go through Button4 instead.
        sqlstr = sqlstr & "' Or Chain_No='') AND Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' AND Item_Name<>'现金'"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intRecordCount = mds.Tables(0).Rows.Count
                If intRecordCount > 0 Then
                    For lngI = 0 To intRecordCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(lngI)("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(lngI)("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI)("Item_Name")) Then
                            strItemName = Trim(mds.Tables(0).Rows(lngI)("Item_Name"))
                        Else
                            strItemName = ""
                        End If
                        ComboBox1.Items.Add(strItemName)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Sets the default payment type; the selection event this raises is ignored because
        ' m_blnIsFristRef is still True.
        ComboBox1.Text = "现金"
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandle
        If m_blnIsFristRef Then Exit Sub
        '
        If TextBox1.Enabled Then TextBox1.Focus()
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Function GetNewCDubtListNo(ByVal p_fltPayFor As Double, ByVal p_strPayForType As String) As String
        On Error GoTo ErrorHandle
        Dim strCListNo As String = "0"
        '
        sqlstr = "SELECT MAX(ListNo)AS CListNo FROM TR_Custom_Dubt_List WHERE CustomListNo=" & SqlListNo(m_strCListNo) & " AND TradeMan='" & SqlText(Trim(main_ParamList.m_strUserName)) & "' AND PayForValue=" & Trim(p_fltPayFor.ToString) & " AND FreeFlag=0 AND PayForType='" & SqlText(p_strPayForType) & "' AND TradeTime>DATEADD(second,-80,getdate())"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CListNo")) Then
                        strCListNo = Trim(mds.Tables(0).Rows(0)("CListNo").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' Reaching the end without an error returns here, so the handler below runs only after a
        ' failure and also yields "0".
        Return strCListNo
ErrorHandle:
        Err.Clear()
        Return strCListNo
    End Function

    Private Function SqlText(ByVal p_strValue As String) As String
        ' Doubles single quotes so the value can sit inside a quoted SQL literal.
        Return Replace(p_strValue, "'", "''")
    End Function

    Private Function SqlListNo(ByVal p_strValue As String) As String
        ' Throws on blank or non-numeric input; callers rely on their On Error handler to stop the
        ' action.
        Return Long.Parse(Trim(p_strValue)).ToString
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button3.Click
        '// 打印凭证
        On Error GoTo ErrorHandle
        If Trim(m_strNewCListNo) = "" Then m_strNewCListNo = "0"
        ' Skips printing when no list number was found.
        If m_strNewCListNo = "0" Then Exit Sub
        '
        Dim tmpFrm As frmRPTCustomPay
        tmpFrm = New frmRPTCustomPay
        tmpFrm.m_strListNo = Trim(m_strNewCListNo)
        tmpFrm.ShowDialog()
        ' ShowDialog does not dispose the form, so it is disposed explicitly after the print
        ' preview closes.
        tmpFrm.Dispose()
        tmpFrm = Nothing
        '
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '// 会员扣款
        On Error GoTo ErrorHandle
        If Button4.Enabled = False Then Exit Sub
        Button4.Enabled = False
        '
        Dim fltPayFor As Double
        Dim fltFree As Double
        Dim strPayForType As String
        Dim blnRight As Boolean
        Dim tmpFrm As frmVIPReadInform
        Dim strVIPSubNo As String
        Dim blnIsHaveRightVIP As Boolean
        '
        fltPayFor = main_ParamList.StringToDouble(TextBox1.Text)
        fltFree = main_ParamList.StringToDouble(TextBox2.Text)
        ' The card is charged the repayment amount, so a zero amount is refused before any card is
        ' read.
        If fltPayFor = 0 Then
            ShowTostMessage(Me, "请输入会员支付的回款金额！", 2000, True)
            If TextBox1.Enabled Then TextBox1.Focus()
            Button4.Enabled = True
            Exit Sub
        End If
        '
        blnIsHaveRightVIP = False
        strVIPSubNo = ""
        tmpFrm = New frmVIPReadInform
        ' The VIP form is set to only take a payment and check the password, with fltPayFor as the
        ' default charge; m_blnUpdateFlag on it signals a confirmed card.
        tmpFrm.m_blnOnlyPayFor = True
        tmpFrm.m_blnOnlyReckPswd = True
        tmpFrm.m_blnShowHisList = False
        tmpFrm.m_fltDefScoreVal = fltPayFor
        tmpFrm.m_strVIPSubNo = strVIPSubNo
        tmpFrm.m_strRoomNo = ""
        tmpFrm.m_strOrderNo = ""
        tmpFrm.m_strBListNo = "0"
        tmpFrm.ShowDialog()
        If tmpFrm.m_blnUpdateFlag Then
            strVIPSubNo = tmpFrm.m_strVIPSubNo
            blnIsHaveRightVIP = True
        End If
        tmpFrm.Dispose()
        tmpFrm = Nothing
        ' A cancelled or failed card check leaves the balance untouched.
        If blnIsHaveRightVIP = False Then
            Button4.Enabled = True
            Exit Sub
        End If
        '
        If m_intDoTypeID = 1 Then
            ' /*回款*/
            If fltPayFor = 0 And fltFree = 0 Then
                ShowTostMessage(Me, "请输入回款金额或赠送金额！", 2000, True)
                If TextBox1.Enabled Then TextBox1.Focus()
                Button4.Enabled = True
                Exit Sub
            End If
            ' Fixed payment type, matching the type that InitBasicItem leaves out of the combo
            ' box, and the card sub-number is passed as the extra procedure argument.
            strPayForType = "会员卡"
            sqlstr = "EXECUTE TR_CustomSavePayFor '" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'," & _
                                SqlListNo(m_strCListNo) & "," & Trim(fltPayFor.ToString) & "," & Trim(fltFree.ToString)
            sqlstr = sqlstr & ",'" & SqlText(strPayForType) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & _
                                "',0,'回款:" & Replace(Trim(TextBox3.Text), "'", "''") & "','" & SqlText(Trim(strVIPSubNo)) & "','客房'"
            blnRight = RunCommSql(sqlstr, True, False, False)
            If blnRight Then
                WriteUsedInform("协议客户:" & m_strCustomNo & "|" & m_strCustomName & ",会员号:" & strVIPSubNo & ",回款:" & Trim(fltPayFor.ToString) & ",赠送:" & Trim(fltFree.ToString) & "," & Trim(TextBox3.Text))
                m_blnUpdateFlag = True
                m_strNewCListNo = GetNewCDubtListNo(fltPayFor, strPayForType)
                Button3.Enabled = True
                Button3_Click(sender, e)
                Me.Close()
                Exit Sub
            End If
        ElseIf m_intDoTypeID = 2 Then
            ' /*清帐*/
            strPayForType = "会员卡"
            ' Unlike Button1, this path does not check m_strSqlWHERE before posting.
            sqlstr = "EXECUTE TR_CustomSavePayFor '" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'," & _
                               SqlListNo(m_strCListNo) & "," & Trim(fltPayFor.ToString) & "," & Trim(fltFree.ToString)
            sqlstr = sqlstr & ",'" & SqlText(strPayForType) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & _
                                "',1,'清帐:" & Replace(Trim(TextBox3.Text), "'", "''") & "','" & SqlText(Trim(strVIPSubNo)) & "','客房'"
            blnRight = RunCommSql(sqlstr, True, False, False)
            If blnRight Then
                sqlstr = "UPDATE TR_Custom_Dubt_List SET HangState=1,ClearTime=GETDATE() WHERE CustomListNo=" & SqlListNo(m_strCListNo) & " AND HangState=0 AND (ListNo=" & m_strSqlWHERE & ")"
                Call RunCommSql(sqlstr, True, False, False)
                WriteUsedInform("协议客户:" & m_strCustomNo & "|" & m_strCustomName & ",会员号:" & strVIPSubNo & ",清帐,回款金额:" & Trim(fltPayFor.ToString) & ",赠送:" & Trim(fltFree.ToString) & "," & Trim(TextBox3.Text))
                m_blnUpdateFlag = True
                m_strNewCListNo = GetNewCDubtListNo(fltPayFor, strPayForType)
                Button3.Enabled = True
                Button3_Click(sender, e)
                Me.Close()
                Exit Sub
            End If
        End If
        ' Also reached when m_intDoTypeID is neither 1 nor 2, since Button4 is hidden in that
        ' mode.
        Button4.Enabled = True
        Exit Sub
ErrorHandle:
        Button4.Enabled = True
        Err.Clear()
    End Sub
End Class
