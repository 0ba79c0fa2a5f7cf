' Loads one consumption record by its list number into the edit controls, moves keyboard focus
' through the amount fields, keeps the total (price times count) and the charged amount in step,
' and opens child dialogs for picking an item, printing, adding a credit entry and VIP settlement.
' The dataset field mds and the query string sqlstr are shared by GetScoreInform,
' GetOrderRoomPrice and GetRoomDispotValue, and each clears mds after reading its first row. While
' m_blnIsFristRefresh is True the TextChanged handlers do nothing, so loaded values are not
' recalculated; Timer1_Tick clears it after setting the first focus and, if ButtonA is enabled,
' opening the item picker. Handlers with an On Error block drop their errors with Err.Clear, which
' leaves the controls as far as they had been filled.
Imports System.Data.SqlClient
Partial Public Class frmConsumeEdit
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "设置界面初始值"
    '设置界面初始值
    Private Sub GetScoreInform()
        On Error GoTo lnError
        ' The flag is reset before the early exits, so a new record or a blank list number leaves
        ' it False; only a CheckOk value above zero sets it True.
        m_blnItemIsReckonFlag = False
        ' A new record has nothing to load, so the controls keep whatever defaults they already
        ' hold.
        If m_blnIsNewFlag = True Then
            Exit Sub
        End If
        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub
        ' Val then CLng turns the list number into a whole number before it goes into the text, so
        ' "12a" becomes 12 and text with no leading digits becomes 0; a number that matches no row
        ' loads nothing.
        sqlstr = "SELECT * FROM TR_Consume_List WHERE ListNo=" & CLng(Val(m_strListNo)).ToString()
        mds = GetDateSet(sqlstr, True, False)
        ' Every column below is read behind an IsDBNull check, so a null column shows as empty
        ' text instead of raising an error.
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_No")) = False Then
                        Me.TextBox1.Text = Trim(mds.Tables(0).Rows(0)("Item_No"))
                    Else
                        Me.TextBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Name")) = False Then
                        Me.TextBox2.Text = Trim(mds.Tables(0).Rows(0)("Item_Name"))
                    Else
                        Me.TextBox2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Type")) = False Then
                        Me.TextBox3.Text = Trim(mds.Tables(0).Rows(0)("Item_Type"))
                    Else
                        Me.TextBox3.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Unite")) = False Then
                        Me.TextBox4.Text = Trim(mds.Tables(0).Rows(0)("Item_Unite"))
                    Else
                        Me.TextBox4.Text = ""
                    End If
                    Dim NewDate As Date
                    Dim myCount As Double
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Price")) = False Then
                        ' Numeric columns pass through a Double, so they display in
                        ' Double.ToString form, for example a stored 12.50 shows as "12.5".
                        myCount = mds.Tables(0).Rows(0)("Item_Price")
                        Me.TextBox5.Text = Trim(myCount.ToString)
                    Else
                        Me.TextBox5.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Count")) = False Then
                        myCount = mds.Tables(0).Rows(0)("Item_Count")
                        Me.TextBox6.Text = Trim(myCount.ToString)
                    Else
                        Me.TextBox6.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_Value")) = False Then
                        myCount = mds.Tables(0).Rows(0)("Item_Value")
                        Me.TextBox7.Text = Trim(myCount.ToString)
                    Else
                        Me.TextBox7.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("PayFor_Value")) = False Then
                        ' The payment value is also kept in m_fltPayForVal because Button4_Click
                        ' hands it to the prepayment print dialog.
                        m_fltPayForVal = mds.Tables(0).Rows(0)("PayFor_Value")
                        Me.TextBox8.Text = Trim(m_fltPayForVal.ToString)
                    Else
                        Me.TextBox8.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("PayFor_Type")) = False Then
                        ' The stored payment type is added to the combo items before it is set as
                        ' the text, so the loaded value is present in the list.
                        Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(0)("PayFor_Type")))
                        Me.ComboBox1.Text = Trim(mds.Tables(0).Rows(0)("PayFor_Type"))
                    Else
                        Me.ComboBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Item_State")) = False Then
                        Me.TextBox9.Text = Trim(mds.Tables(0).Rows(0)("Item_State"))
                    Else
                        Me.TextBox9.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Remarks")) = False Then
                        Me.TextBox10.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    Else
                        Me.TextBox10.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Room_No")) = False Then
                        Me.LabelT1.Text = Trim(mds.Tables(0).Rows(0)("Room_No"))
                    Else
                        Me.LabelT1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Order_No")) = False Then
                        Me.LabelT2.Text = Trim(mds.Tables(0).Rows(0)("Order_No"))
                    Else
                        Me.LabelT2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("BListNo")) = False Then
                        Me.LabelT3.Text = Trim(mds.Tables(0).Rows(0)("BListNo"))
                    Else
                        Me.LabelT3.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) = False Then
                        ' TradeTime is shown in a fixed 24-hour pattern, so an afternoon time such
                        ' as 2:05 PM appears with hour 14.
                        NewDate = mds.Tables(0).Rows(0)("TradeTime")
                        Me.LabelT4.Text = NewDate.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        Me.LabelT4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeUser")) = False Then
                        Me.LabelT5.Text = Trim(mds.Tables(0).Rows(0)("TradeUser"))
                    Else
                        Me.LabelT5.Text = ""
                    End If
                    ' Each checkbox is cleared first and then set only when its column is non-null
                    ' and greater than zero, so null and 0 both read as unchecked.
                    Me.CheckBox0.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("RoomBar")) = False Then
                        If mds.Tables(0).Rows(0)("RoomBar") > 0 Then Me.CheckBox0.Checked = True
                    End If
                    Me.CheckBox1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("Stock_Flag")) = False Then
                        If mds.Tables(0).Rows(0)("Stock_Flag") > 0 Then Me.CheckBox1.Checked = True
                    End If
                    Me.CheckBox2.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("VIP_Flag")) = False Then
                        If mds.Tables(0).Rows(0)("VIP_Flag") > 0 Then Me.CheckBox2.Checked = True
                    End If
                    Me.CheckBox3.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("Credit_Flag")) = False Then
                        If mds.Tables(0).Rows(0)("Credit_Flag") > 0 Then Me.CheckBox3.Checked = True
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("CheckOk")) = False Then
                        If mds.Tables(0).Rows(0)("CheckOk") > 0 Then m_blnItemIsReckonFlag = True
                    End If
                End If
            End If
            ' Clear empties the rows but keeps the dataset object, which the lookup functions
            ' reuse.
            mds.Clear()
        End If
        Exit Sub
lnError:
        ' A failure at any column is discarded, and the fields filled before it keep their values.
        Err.Clear()
    End Sub
#End Region
    '窗口控制
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo lnErr
        ' Disabling the timer first makes this body run once per enabling.
        Me.Timer1.Enabled = False

        ' With panel A showing, focus goes to the first enabled box of price, count and total, and
        ' the item picker opens at once when ButtonA is enabled; with panel B showing, focus goes
        ' to the charge amount.
        If Me.ItemPanelA.Visible = True Then
            If Me.TextBox5.Enabled = True Then
                Me.TextBox5.Focus()
            ElseIf Me.TextBox6.Enabled = True Then
                Me.TextBox6.Focus()
            ElseIf Me.TextBox7.Enabled = True Then
                Me.TextBox7.Focus()
            End If
            If Me.ButtonA.Enabled = True Then
                Me.ButtonA_Click(sender, e)
            End If
        ElseIf Me.ItemPanelB.Visible = True Then
            If Me.TextBox8.Enabled = True Then
                Me.TextBox8.Focus()
            End If
        End If
        ' Only after this may the TextChanged handlers recalculate, so the initial load and the
        ' picker call above do not fire the automatic total and charge updates.
        m_blnIsFristRefresh = False
        Exit Sub
lnErr:
        Err.Clear()
    End Sub
    '打印预收
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo lnError
        Dim myView As New frmPrepayPrint
        myView.m_strOrderNo = Trim(m_strOrderNo)
        myView.m_fltPayForValue = m_fltPayForVal
        myView.m_strItemListNo = m_strListNo
        myView.m_strBListNo = Trim(m_strBListNo)
        ' A Tag of "1" asks the print form to print automatically; the Tag is emptied afterwards,
        ' so a later manual click prints normally unless something sets it again.
        If Trim(Me.Button4.Tag) = "1" Then
            myView.m_blnAutoPrintFlag = True
        Else
            myView.m_blnAutoPrintFlag = False
        End If
        myView.ShowDialog(Me)
        myView.Dispose()
        myView = Nothing
        Me.Button4.Tag = ""
        Exit Sub
lnError:
        Err.Clear()
    End Sub
    '打印消费单
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo lnError
        Dim myView As New frmRPTConsumePrint
        ' TextBox9, which GetScoreInform fills from Item_State, is sent as the bill number.
        myView.m_strBillNo = Trim(Me.TextBox9.Text)
        myView.m_strItemListNo = Trim(m_strListNo)
        myView.m_strOrderNo = Trim(m_strOrderNo)
        myView.m_strRoomNo = Trim(m_strRoomNo)
        myView.ShowDialog(Me)
        myView.Dispose()
        myView = Nothing
        Exit Sub
lnError:
        Err.Clear()
    End Sub
#Region "控制数据键盘消息"
    '控制数据键盘消息
    Private Sub TextBox5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        On Error GoTo lnError
        ' Enter moves along price, count, total, TextBox9, skipping disabled boxes; if none is
        ' enabled, focus stays put.
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox6.Enabled = True Then
                Me.TextBox6.Focus()
            ElseIf Me.TextBox7.Enabled = True Then
                Me.TextBox7.Focus()
            ElseIf Me.TextBox9.Enabled = True Then
                Me.TextBox9.Focus()
            End If
        End If
        Exit Sub
lnError:
        Err.Clear()
    End Sub
    '控制数据键盘消息
    Private Sub TextBox6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        ' Same chain as from the price box, starting after the count.
        On Error GoTo lnError
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox7.Enabled = True Then
                Me.TextBox7.Focus()
            ElseIf Me.TextBox9.Enabled = True Then
                Me.TextBox9.Focus()
            End If
        End If
        Exit Sub
lnError:
        Err.Clear()
    End Sub
    '控制数据键盘消息
    Private Sub TextBox7_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        On Error GoTo lnError
        ' From the total, Enter goes only to TextBox9 and only when it is enabled.
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox9.Enabled = True Then
                Me.TextBox9.Focus()
            End If
        End If
        Exit Sub
lnError:
        Err.Clear()
    End Sub
    '控制数据键盘消息
    Private Sub TextBox8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        On Error GoTo lnError
        ' From the charge amount, Enter jumps straight to TextBox9 when it is enabled.
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox9.Enabled = True Then
                Me.TextBox9.Focus()
            End If
        End If
        Exit Sub
lnError:
        Err.Clear()
    End Sub

    '控制数据键盘消息
    Private Sub TextBox9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox9.KeyDown
        On Error GoTo lnError
        If e.KeyCode = Keys.Enter Then
            ' TextBox9 always passes focus to the remarks box, with no enabled check.
            Me.TextBox10.Focus()
        End If
        Exit Sub
lnError:
        Err.Clear()
    End Sub
#End Region
    '消费项目消息控制
    Private Sub ButtonA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA.Click
        ' There is no error handler here, so an exception goes to the caller; when Timer1_Tick
        ' calls this method, its handler clears it.
        Dim myShowView As New frmConsumeList
        myShowView.m_blnIsMoreFlag = False
        myShowView.ShowDialog(Me)
        ' The fields change only when the picker reports that an item was chosen; a cancel leaves
        ' the form untouched.
        If myShowView.m_blnUpdateFlag = True Then
            Me.TextBox1.Text = Trim(myShowView.m_strItemNo)
            Me.TextBox2.Text = Trim(myShowView.m_strItemName)
            Me.TextBox4.Text = Trim(myShowView.m_strItemUnite)
            Me.TextBox3.Text = Trim(myShowView.m_strItemType)
            Me.TextBox2.Tag = Trim(myShowView.m_strItemSpell)
            ' A room-bar item checks CheckBox0 and stores "1" in CheckBox1.Tag; any other item
            ' stores "0".
            If myShowView.m_blnIsRoomBar = True Then
                Me.CheckBox1.Tag = "1"
                Me.CheckBox0.Checked = True
            Else
                Me.CheckBox1.Tag = "0"
                Me.CheckBox0.Checked = False
            End If
            Me.CheckBox1.Checked = myShowView.m_blnStockFlag
            Me.CheckBox2.Checked = myShowView.m_blnVIPFlag
            Me.TextBox5.Text = Trim(myShowView.m_fltItemPrice.ToString)
            ' An item with the price flag keeps the price editable; for the full-day room charge
            ' "房费" and the half-day charge "半日房费" the price comes from the order's room price, and
            ' the half-day value is rounded to a whole number, for example 185 times 0.5 gives
            ' 92.5, which Math.Round turns into 92.
            If myShowView.m_blnPriceFlag = True Then
                If Trim(Me.TextBox2.Text) = "房费" Then
                    ' A cached price of 0 counts as not yet fetched, so a room whose price really
                    ' is 0 is queried again on each pick.
                    If m_fltRoomPrice = 0 Then m_fltRoomPrice = GetOrderRoomPrice()
                    Me.TextBox5.Text = m_fltRoomPrice.ToString
                ElseIf Trim(Me.TextBox2.Text) = "半日房费" Then
                    If m_fltRoomPrice = 0 Then m_fltRoomPrice = GetOrderRoomPrice()
                    Me.TextBox5.Text = Math.Round(m_fltRoomPrice * 0.5, 0).ToString
                End If
                Me.TextBox5.Enabled = True
                Me.TextBox5.SelectAll()
                Me.TextBox5.Focus()
            Else
                ' A fixed-price item locks the price box and sends the user to the count instead.
                Me.TextBox5.Enabled = False
                If Me.TextBox6.Enabled = True Then
                    Me.TextBox6.SelectAll()
                    Me.TextBox6.Focus()
                End If
            End If
            ' The total is computed here as well because, when the timer calls this method,
            ' m_blnIsFristRefresh is still True and the TextChanged handlers skip it; for example
            ' 12.5 times 3 gives 37.5.
            Me.TextBox7.Text = Math.Round(main_ParamList.StringToDouble(Me.TextBox5.Text) * main_ParamList.StringToDouble(Me.TextBox6.Text), 2)
            ' When both the score and pay-for parts are shown, the charged amount mirrors the
            ' total.
            If m_blnShowPayFor = True And m_blnShowSocre = True Then
                Me.TextBox8.Text = Me.TextBox7.Text
            End If
        End If
        myShowView.Dispose()
        myShowView = Nothing
    End Sub
    ''' <summary>
    ''' Returns the room price of the booking line m_strBListNo, or 0 when no row is found, the
    ''' value is null or the query fails.
    ''' </summary>
    Private Function GetOrderRoomPrice() As Double
        '返回数
        On Error GoTo lnError
        GetOrderRoomPrice = 0
        sqlstr = "SELECT RoomPrice FROM TR_Order_Room_List WHERE ListNo=" & CLng(Val(Trim(m_strBListNo))).ToString()
        ' mds is shared, so earlier rows are cleared before the dataset is replaced by this query.
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) = False Then
                        GetOrderRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
lnError:
        Err.Clear()
        ' After an error the function returns 0, or whatever value had been assigned before the
        ' failure.
        Return GetOrderRoomPrice
    End Function
    ''' <summary>
    ''' Returns DispotVal of the room type for m_strRoomNo in the current chain, joining room
    ''' information to room type; it returns 0 when nothing matches or an error occurs.
    ''' </summary>
    Private Function GetRoomDispotValue() As Double
        '返回数
        On Error GoTo lnError
        GetRoomDispotValue = 0
        ' Single quotes are doubled so that a chain or room number containing an apostrophe stays
        ' inside its SQL string literal.
        sqlstr = "SELECT b.DispotVal FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "'"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("DispotVal")) = False Then
                        GetRoomDispotValue = mds.Tables(0).Rows(0)("DispotVal")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
lnError:
        Err.Clear()
        Return GetRoomDispotValue
    End Function
    '业务处理
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo lnError
        ' CheckBox3 is enabled and checked only for the "信用卡" payment type, when the form is not
        ' in combined score and pay-for mode, nothing has been reckoned and m_intPayForCreditType
        ' is 2; types 0 and 1 clear and disable it, other values leave it as it was, and every
        ' other payment type clears and disables it.
        If Trim(Me.ComboBox1.Text) = "信用卡" Then
            If m_blnShowSocre = True And m_blnShowPayFor = True Then
                Me.CheckBox3.Enabled = False
                Me.CheckBox3.Checked = False
            ElseIf m_blnHaveReckonFlag = True Then
                Me.CheckBox3.Checked = False
                Me.CheckBox3.Enabled = False
            Else
                Select Case main_ParamList.m_intPayForCreditType
                    Case 0
                        Me.CheckBox3.Checked = False
                        Me.CheckBox3.Enabled = False
                    Case 1
                        Me.CheckBox3.Checked = False
                        Me.CheckBox3.Enabled = False
                    Case 2
                        Me.CheckBox3.Checked = True
                        Me.CheckBox3.Enabled = True
                    Case Else
                End Select
            End If
        Else
            Me.CheckBox3.Enabled = False
            Me.CheckBox3.Checked = False
        End If
        ' After a payment type is chosen, focus moves to the amount box when it can take input.
        If Me.TextBox8.Enabled = True Then Me.TextBox8.Focus()

        Exit Sub
lnError:
        Err.Clear()
    End Sub
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        On Error GoTo lnError
        ' An edit to price or count recalculates the total, except during the first refresh, so a
        ' loaded total is not replaced.
        If m_blnIsFristRefresh = True Then Exit Sub
        Me.TextBox7.Text = Math.Round(main_ParamList.StringToDouble(Me.TextBox5.Text) * main_ParamList.StringToDouble(Me.TextBox6.Text), 2)
        Exit Sub
lnError:
        Err.Clear()
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        On Error GoTo lnError
        If m_blnIsFristRefresh = True Then Exit Sub
        Me.TextBox7.Text = Math.Round(main_ParamList.StringToDouble(Me.TextBox5.Text) * main_ParamList.StringToDouble(Me.TextBox6.Text), 2)
        Exit Sub
lnError:
        Err.Clear()
    End Sub

    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        ' There is no error handler here; a change to the total is copied into the charged amount,
        ' so a price edit flows through to the charge.
        If m_blnIsFristRefresh = True Then Exit Sub
        '转到签单费用
        If m_blnShowSocre = True And m_blnShowPayFor = True Then
            Me.TextBox8.Text = Me.TextBox7.Text
        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo lnError
        ' The button is disabled while the credit dialog is open, so repeated clicks cannot open
        ' it twice; it is enabled again on cancel or on error.
        If Me.Button5.Enabled = False Then Exit Sub
        Me.Button5.Enabled = False
        Dim blnAddOk As Boolean = False
        Dim myView As New frmRoomCreditEdit
        myView.m_blnIsNewFlag = True
        ' The new credit entry starts from the current charged amount, and list number "0"
        ' together with the new flag marks it as a new entry.
        myView.m_fltDefValue = main_ParamList.StringToDouble(Me.TextBox8.Text)
        myView.m_strBListNo = Trim(m_strBListNo)
        myView.m_strListNo = "0"
        myView.m_strOrderNo = Trim(m_strOrderNo)
        myView.m_strRoomNo = Trim(m_strRoomNo)
        myView.ShowDialog(Me)
        If myView.m_blnUpdateFlag = True Then
            blnAddOk = True
        End If
        myView.Dispose()
        myView = Nothing
        ' Success sets both update flags before closing, so the calling form can see that a credit
        ' entry was added.
        If blnAddOk = True Then
            m_blnUpdateFlag = True
            m_blnIsCreditUpdate = True
            Me.Close()
        Else
            Me.Button5.Enabled = True
        End If
        Exit Sub
lnError:
        Me.Button5.Enabled = True
        Err.Clear()
    End Sub
    Private Sub ButtonB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        On Error GoTo lnError
        ' Nothing happens without a VIP sub number; the result of SaveScoreVIPReckon decides
        ' between closing the form and enabling the button again for another try.
        If Trim(m_strVIPSubNo).Length = 0 Then Exit Sub
        If Me.ButtonB1.Enabled = False Then Exit Sub
        Me.ButtonB1.Enabled = False
        If SaveScoreVIPReckon() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Me.ButtonB1.Enabled = True
            Me.ButtonB1.Focus()
        End If
        Exit Sub
lnError:
        Me.ButtonB1.Enabled = True
        Me.ButtonB1.Focus()
        Err.Clear()
    End Sub

End Class
