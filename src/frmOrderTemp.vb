' Provides a small form for creating or editing a temporary guest account (order) and then handing
' it off to the consumption window. Load fills the salesperson list first. For a new account it
' pre-fills the name from the server clock; otherwise it reads the existing TR_Order_Inform row.
' Save creates the order through CreateNewOrder or rewrites the row with UPDATE. Cancel checks
' elapsed minutes, permissions and consumption totals before running TR_CancelOrderNo. The caller
' is expected to set m_blnNewFlag and m_strOrderNo before showing the form, and can read
' m_blnUpdateFlag afterwards to see whether anything changed.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Public Class frmOrderTemp
   ''' <summary>
   ''' Set by the caller to choose create mode. SaveOrderInform clears it after a successful create,
   ''' so later saves take the UPDATE path.
   ''' </summary>
   Public m_blnNewFlag As Boolean
   ''' <summary>
   ''' Reset to False at the end of Load. It becomes True after a successful save or cancel, or
   ''' after ShowOrderConsume returns True, so the caller sees only changes made while the form was
   ''' open.
   ''' </summary>
   Public m_blnUpdateFlag As Boolean
   ''' <summary>
   ''' Set by the caller in edit mode. In create mode it starts empty and receives the number
   ''' returned by CreateNewOrder.
   ''' </summary>
   Public m_strOrderNo As String
   Dim m_datServerTime As Date
   Dim m_blnIsFristRef As Boolean = True
   ''' <summary>
   ''' Guest name as last saved. It is used as the "old" side of the rename text written to the
   ''' usage log, and is refreshed after each save.
   ''' </summary>
   Dim m_strOldName As String
   ''' <summary>
   ''' Creation time of the order: the server time for a new order, or MadeTime from the database.
   ''' Button3 measures elapsed minutes from it.
   ''' </summary>
   Dim m_datOrderMadeTime As Date
   ''' <summary>
   ''' 1 only between a successful save in Button1 and the reset in Button4. While it is 1, closing
   ''' the form offers to open the consumption window.
   ''' </summary>
   Dim m_intHaveSaveFlag As Integer = 0
   Private Sub frmOrderTemp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      On Error GoTo err_
      ' Button4 clears the flag before calling Me.Close, so closing through Button4 does not ask
      ' again and does not recurse.
      If m_intHaveSaveFlag = 1 Then
         If MsgBox("已经保存账号，是否进入账务处理？", vbQuestion + vbYesNo, "提示") = vbYes Then
            Call Button4_Click(sender, e)
         End If
      End If
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub frmOrderTemp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
      On Error GoTo err_
      ' Esc, F1 and F2 act like Button2, Button1 and Button4, but only while that button is
      ' enabled, so the shortcuts obey the same state and permission rules.
      If e.KeyCode = Keys.Escape Then
         If Button2.Enabled Then
            Call Button2_Click(sender, e)
         End If
      ElseIf e.KeyCode = Keys.F1 Then
         If Button1.Enabled Then
            Call Button1_Click(sender, e)
         End If
      ElseIf e.KeyCode = Keys.F2 Then
         If Button4.Enabled Then
            Call Button4_Click(sender, e)
         End If
      End If
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub frmOrderTemp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      ' This must run before InitOrderBillRoomInform, because InitBasicItem ends by blanking
      ' ComboBoxS1.Text. Reversing the order would wipe the loaded salesperson.
      Call InitBasicItem()
      If m_blnNewFlag Then
         m_datServerTime = GetServerDate()
         m_strOrderNo = ""
         LabelT1.Text = "单号: " & Trim(m_strOrderNo)
         LabelT2.Text = "入住"
         LabelT3.Text = "登记: " & Trim(Now.ToString("yyyy-MM-dd HH:mm"))
         LabelT4.Text = "接待: " & Trim(main_ParamList.m_strUserName)

         ' Turns the server time into a default guest name by stripping separators. For example,
         ' "yyyy-MM-dd HH:mm" with a time of 08:05 yields a 12-digit yyyyMMddHHmm string ending in
         ' 0805.
         Dim strTempStr As String = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
         strTempStr = Replace(strTempStr, "-", "")
         strTempStr = Replace(strTempStr, ":", "")
         strTempStr = Replace(strTempStr, " ", "")
         TextBoxMB1.Text = strTempStr
         TextBoxMB2.Text = ""
         TextBoxMB3.Text = ""
         TextBoxMB4.Text = ""
         TextBoxMB5.Text = ""
         m_datOrderMadeTime = m_datServerTime
      Else
         Call InitOrderBillRoomInform()
      End If
      ' Whether the TempFix checkbox can be changed depends on a global parameter. Its value is
      ' still written on every save.
      If main_ParamList.m_blnTempOrderFixFlag Then
         CheckBox1.Enabled = True
      Else
         CheckBox1.Enabled = False
      End If
      m_strOldName = Trim(TextBoxMB1.Text)
      Call RefreshButtonEnabled()
      ' Timer1 fires once after Load, so focus moves to TextBoxMB2 only after the form is actually
      ' shown.
      Timer1.Enabled = True
      m_blnUpdateFlag = False
   End Sub
   Private Sub RefreshButtonEnabled()
      On Error GoTo err_
      ' Buttons start enabled and are then switched off by mode, order state and permissions. A
      ' permission check can never re-enable a button.
      Button1.Enabled = True
      Button3.Enabled = True
      Button4.Enabled = True
      ' An unsaved order can only be saved; cancelling or opening consumption needs an order
      ' number.
      If m_blnNewFlag Then
         Button3.Enabled = False
         Button4.Enabled = False
      Else
         Select Case Trim(LabelT2.Text)
            ' Booked and checked-in orders keep all three buttons. Cancelled and completed orders
            ' lose save, cancel and consumption alike.
            Case "预订", "入住"
            Case "取消"
               Button1.Enabled = False
               Button3.Enabled = False
               Button4.Enabled = False
            Case "完成"
               Button1.Enabled = False
               Button3.Enabled = False
               Button4.Enabled = False
         End Select
      End If
      ' The men_bar336 permission gates Button3 (cancel), and men_bar384 gates Button4
      ' (consumption).
      If GetUserLimits("men_bar336") = False Then
         Button3.Enabled = False
      End If
      If GetUserLimits("men_bar384") = False Then
         Button4.Enabled = False
      End If
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub InitBasicItem()
      '初始化主单基础信息
      On Error GoTo err_
      ComboBoxS1.Items.Clear()
      ' The leading blank item lets the user leave the salesperson unset.
      ComboBoxS1.Items.Add("")
      ' Loads entries for the current chain plus shared entries whose Chain_No is empty.
      ' Apostrophes are doubled to keep the string literal intact.
      sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
      sqlstr = sqlstr & "' OR Chain_No='') AND Item_Type='营销员' ORDER BY Item_Type,Item_Name ASC"
      ' mds is a shared dataset, so it is cleared before reuse here and again after the rows are
      ' copied out.
      If mds IsNot Nothing Then mds.Clear()
      mds = GetDateSet(sqlstr, True, False)
      If mds IsNot Nothing Then
         If mds.Tables.Count > 0 Then
            Dim i_intRecordCount As Integer = mds.Tables(0).Rows.Count
            If i_intRecordCount > 0 Then
               For i As Integer = 0 To i_intRecordCount - 1
                  Dim i_strName As String, i_strType As String
                  If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                     i_strType = Trim(mds.Tables(0).Rows(i)("Item_Type"))
                  Else
                     i_strType = ""
                  End If
                  If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                     i_strName = Trim(mds.Tables(0).Rows(i)("Item_Name"))
                  Else
                     i_strName = ""
                  End If
                  If i_strType = "营销员" Then
                     ComboBoxS1.Items.Add(i_strName)
                  End If
               Next
            End If
         End If
         mds.Clear()
      End If
      ComboBoxS1.Text = ""
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub InitOrderBillRoomInform()
      On Error GoTo err_
      sqlstr = "SELECT MadeTime,MadeMan,Order_State,Custom_Type,Custom_Name,Custom_Company,Book_LinkMan,Book_LinkTel,Remarks,SalerName"
      sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
      If mds IsNot Nothing Then mds.Clear()
      mds = GetDateSet(sqlstr, True, False)
      If mds IsNot Nothing Then
         If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
               LabelT1.Text = "单号: " & Trim(m_strOrderNo)
               LabelT2.Text = "入住"
               If IsDBNull(mds.Tables(0).Rows(0)("Order_State")) = False Then
                  ' Order_State codes 0 to 3 map to booked, checked in, cancelled and completed.
                  ' Any other code, or NULL, leaves the "入住" default set just above.
                  Select Case mds.Tables(0).Rows(0)("Order_State")
                     Case 0
                        LabelT2.Text = "预订"
                     Case 1
                        LabelT2.Text = "入住"
                     Case 2
                        LabelT2.Text = "取消"
                     Case 3
                        LabelT2.Text = "完成"
                  End Select
               End If
               ' If MadeTime is NULL, both LabelT3 and m_datOrderMadeTime keep whatever they held
               ' before.
               If IsDBNull(mds.Tables(0).Rows(0)("MadeTime")) = False Then
                  m_datOrderMadeTime = mds.Tables(0).Rows(0)("MadeTime")
                  LabelT3.Text = "登记: " & m_datOrderMadeTime.ToString("yyyy-MM-dd HH:mm")
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("MadeMan")) = False Then
                  LabelT4.Text = "接待: " & Trim(mds.Tables(0).Rows(0)("MadeMan"))
               Else
                  LabelT4.Text = "接待:"
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("Custom_Name")) = False Then
                  TextBoxMB1.Text = Trim(mds.Tables(0).Rows(0)("Custom_Name"))
               Else
                  TextBoxMB1.Text = ""
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("Book_LinkMan")) = False Then
                  TextBoxMB2.Text = Trim(mds.Tables(0).Rows(0)("Book_LinkMan"))
               Else
                  TextBoxMB2.Text = ""
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("Book_LinkTel")) = False Then
                  TextBoxMB3.Text = Trim(mds.Tables(0).Rows(0)("Book_LinkTel"))
               Else
                  TextBoxMB3.Text = ""
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("Custom_Company")) = False Then
                  TextBoxMB4.Text = Trim(mds.Tables(0).Rows(0)("Custom_Company"))
               Else
                  TextBoxMB4.Text = ""
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("Remarks")) = False Then
                  TextBoxMB5.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
               Else
                  TextBoxMB5.Text = ""
               End If
               If IsDBNull(mds.Tables(0).Rows(0)("SalerName")) = False Then
                  ComboBoxS1.Text = Trim(mds.Tables(0).Rows(0)("SalerName"))
               Else
                  ComboBoxS1.Text = ""
               End If
            End If
         End If
         mds.Clear()
      End If
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
      Me.Close()
   End Sub
   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      ' The enabled check also guards the F1 path. Disabling the button during the save blocks a
      ' second save from a repeated click or key press.
      If Button1.Enabled = False Then Exit Sub
      Button1.Enabled = False
      If SaveOrderInform() Then
         Call ShowTostMessage(Me, "已经成功保存数据！", 500, True)
         Button1.Enabled = True
         Call RefreshButtonEnabled()
         m_intHaveSaveFlag = 1
         ' After a successful save the form goes straight to the consumption window. Button4 then
         ' resets m_intHaveSaveFlag and closes the form.
         Call Button4_Click(sender, e)
      Else
         Button1.Enabled = True
      End If
   End Sub
   Private Function SaveOrderInform() As Boolean
      On Error GoTo err_
      ' Every path that does not reach a Return True, including the error handler, leaves the
      ' result False.
      SaveOrderInform = False
      Dim i_strName As String = Trim(TextBoxMB1.Text)
      ' An empty name is rejected unless the global parameter m_blnCheckInCanNoNameSave allows
      ' nameless saves.
      If main_ParamList.m_blnCheckInCanNoNameSave = False Then
         If i_strName.Length < 1 Then
            MsgBox("请输入宾客名称！", vbExclamation, "提示")
            TextBoxMB1.Focus()
            Exit Function
         End If
      End If
      If m_blnNewFlag Then
         Dim strOrderNo As String
         strOrderNo = CreateNewOrder(m_datOrderMadeTime, m_datOrderMadeTime,
            CDate("1900-01-01 18:00"), "散客", "", Trim(TextBoxMB1.Text), Trim(TextBoxMB4.Text), 0, 0,
            Trim(TextBoxMB2.Text), Trim(TextBoxMB3.Text), Trim(TextBoxMB5.Text), False, True, 0, "", "", 0, Trim(ComboBoxS1.Text), 0, "", "", 0, CheckBox1.Checked, "")

         ' Switching to edit mode here means the next save updates the new order instead of
         ' creating a second one.
         m_blnUpdateFlag = True
         m_blnNewFlag = False
         m_strOrderNo = strOrderNo
         LabelT1.Text = "单号: " & Trim(m_strOrderNo)
         LabelT2.Text = "入住"
         m_strOldName = Trim(TextBoxMB1.Text)
         ' The usage log records the new order number together with the guest name.
         WriteUsedInform("账号登记:" & m_strOrderNo & "," & m_strOldName)
         Return True
      Else '保存数据
         Dim i_strTempStr As String
         sqlstr = "UPDATE TR_Order_Inform SET Custom_Name='" & Replace(Trim(TextBoxMB1.Text), "'", "''")
         sqlstr = sqlstr & "',Custom_Company='" & Replace(Trim(TextBoxMB4.Text), "'", "''")
         sqlstr = sqlstr & "',Book_LinkMan='" & Replace(Trim(TextBoxMB2.Text), "'", "''")
         sqlstr = sqlstr & "',Book_LinkTel='" & Replace(Trim(TextBoxMB3.Text), "'", "''")
         sqlstr = sqlstr & "',Remarks='" & Replace(Trim(TextBoxMB5.Text), "'", "''")
         sqlstr = sqlstr & "',SalerName='" & Replace(Trim(ComboBoxS1.Text), "'", "''") & "'"
         ' TempFix is written as 1 or 0 from CheckBox1. The WHERE clause targets only this order
         ' number.
         If CheckBox1.Checked = True Then
            sqlstr = sqlstr & ",TempFix=1" & " WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
         Else
            sqlstr = sqlstr & ",TempFix=0" & " WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
         End If

         ' If the update fails, the function falls through to Exit Function and returns False,
         ' leaving m_strOldName unchanged.
         If RunCommSql(sqlstr, True, False, False) Then
            i_strTempStr = "修改账号信息:" & m_strOrderNo & "," & m_strOldName & "->" & i_strName & ",临时账号"
            WriteUsedInform(i_strTempStr)
            ' Updating the old name here makes the next rename log read from this name rather than
            ' the original one.
            m_strOldName = i_strName
            m_blnUpdateFlag = True
            Return True
         End If
      End If
      Exit Function
err_:       Err.Clear()
   End Function
   Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
      '取消单据
      On Error GoTo err_
      If m_blnNewFlag Then Exit Sub
      m_datServerTime = GetServerDate()
      Dim i_dblSumScore, i_dblSumPayFor As Double
      ' The elapsed minutes choose which permission is needed. For example, an order made at 10:00
      ' with a server time of 10:45 gives 45. If m_intTempTimeOrderMinute is 30, then 45 > 30 and
      ' men_bar340 is required; at 30 minutes or less, men_bar339 is required.
      Dim i_intMinute As Integer = DateDiff(DateInterval.Minute, m_datOrderMadeTime, m_datServerTime)
      If i_intMinute > main_ParamList.m_intTempTimeOrderMinute Then
         If GetUserLimits("men_bar340") = False Then
            MsgBox("对不起,该单据已经入住超过" & CType(i_intMinute, String) & "分钟,不能取消单据！", vbExclamation + vbOKOnly, "提示")
            Exit Sub
         End If
      Else
         If GetUserLimits("men_bar339") = False Then
            MsgBox("对不起,该单据已经入住超过" & CType(i_intMinute, String) & "分钟,您没有权限取消,不能取消单据！", vbExclamation + vbOKOnly, "提示")
            Exit Sub
         End If
      End If
      i_dblSumPayFor = 0
      i_dblSumScore = 0
      ' SUM returns NULL when the order has no consumption rows. The NULL checks below then leave
      ' both totals at zero, which allows the cancel.
      sqlstr = "SELECT SUM(Item_Value)AS SumScore,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
      If mds IsNot Nothing Then mds.Clear()
      mds = GetDateSet(sqlstr, True, False)
      If mds IsNot Nothing Then
         If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
               If IsDBNull(mds.Tables(0).Rows(0)("SumScore")) = False Then i_dblSumScore = mds.Tables(0).Rows(0)("SumScore")
               If IsDBNull(mds.Tables(0).Rows(0)("SumPayFor")) = False Then i_dblSumPayFor = mds.Tables(0).Rows(0)("SumPayFor")
            End If
         End If
         mds.Clear()
      End If
      ' Any non-zero item or payment total blocks the cancel, even when the totals cancel each
      ' other out.
      If i_dblSumScore <> 0 Or i_dblSumPayFor <> 0 Then
         MsgBox("该单据已有账目产生,不能取消单据！", vbExclamation + vbOKOnly, "提示")
         Exit Sub
      End If
      If MsgBox("确实要取消该单据吗,一旦取消不能恢复！", vbQuestion + vbYesNo, "提示") <> vbYes Then Exit Sub
      ' The stored procedure receives the order number, the current user and a fixed reason text.
      sqlstr = "EXECUTE TR_CancelOrderNo '" & Replace(m_strOrderNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','账号取消单据'"
      If RunCommSql(sqlstr, True, False, False) Then
         LabelT2.Text = "取消"
         m_blnUpdateFlag = True
         WriteUsedInform("取消临时账号:" & m_strOrderNo & "," & m_strOldName)
         ' With the label now "取消", RefreshButtonEnabled disables save, cancel and consumption.
         Call RefreshButtonEnabled()
      End If
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
      On Error GoTo err_
      ' ShowOrderConsume receives the trimmed order number. A True result marks the form as having
      ' caused an update, and the form closes whatever the result.
      If ShowOrderConsume(Trim(m_strOrderNo), "0", False, False, Nothing, False) Then
         m_blnUpdateFlag = True
      End If
      m_intHaveSaveFlag = 0
      Me.Close()
      Exit Sub
err_:  Err.Clear()
   End Sub
   Private Sub TextBoxMB1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxMB1.KeyDown
      ' Enter walks focus through TextBoxMB1 to TextBoxMB5 in order, skipping the move when the
      ' next box is disabled.
      If e.KeyCode = Keys.Enter Then
         If TextBoxMB2.Enabled Then
            TextBoxMB2.Focus()
         End If
      End If
   End Sub
   Private Sub TextBoxMB2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxMB2.KeyDown
      If e.KeyCode = Keys.Enter Then
         If TextBoxMB3.Enabled Then
            TextBoxMB3.Focus()
         End If
      End If
   End Sub
   Private Sub TextBoxMB3_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxMB3.KeyDown
      If e.KeyCode = Keys.Enter Then
         If TextBoxMB4.Enabled Then
            TextBoxMB4.Focus()
         End If
      End If
   End Sub
   Private Sub TextBoxMB4_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxMB4.KeyDown
      If e.KeyCode = Keys.Enter Then
         If TextBoxMB5.Enabled Then
            TextBoxMB5.Focus()
         End If
      End If
   End Sub
   Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
      ' The timer is stopped first so the focus move happens only once.
      Timer1.Enabled = False
      If TextBoxMB2.Enabled Then TextBoxMB2.Focus()
   End Sub
End Class
