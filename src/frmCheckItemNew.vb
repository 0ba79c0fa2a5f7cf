''' <summary>
''' Files an approval request against one bill item or room record. On load it reads the record for
''' m_strListNo and fills the labels according to m_intCheckTypeID: 1 is a reversal, 2 is a
''' deletion, and any other value is a room-price change using m_fltNewPrice. On submit it inserts a
''' TR_CheckItem_List row with state 0 and then looks that row up again to learn its ListNo. The
''' caller sets the type, list number and price before showing the form. After it closes, the caller
''' reads m_blnUpdateFlag, m_strCheckListNo and m_strReturnText; the flag is True only when a new
''' ListNo was found.
''' </summary>
Public Class frmCheckItemNew

    Public m_blnUpdateFlag As Boolean, m_intCheckTypeID As Integer, m_strListNo As String, m_fltNewPrice As Double, m_strCheckListNo As String, m_strReturnText As String
    ''' <summary>
    ''' Check-in time of the loaded record, which defaults to the moment of loading when no
    ''' SelectRoomTime is read; the submit handler compares its date with today.
    ''' </summary>
    Private m_datCheckInTime As Date

    Private Sub InitInform()
        On Error GoTo myerror

        ' The labels are cleared and the captions set before any query, so an empty or failed
        ' lookup still leaves a blank, correctly labelled form.
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelX1.Text = ""
        LabelX2.Text = ""
        LabelX3.Text = ""
        m_datCheckInTime = Now()
        m_strReturnText = ""
        ' Types 1 and 2 show an item's name, quantity and amount. Every other type, 0 included,
        ' gets the price-change layout with the amount row hidden.
        If m_intCheckTypeID = 1 Then
            Label1.Text = "冲账申请"
            LabelC3.Visible = True
            LabelX3.Visible = True
            LabelC1.Text = "项目名称："
            LabelC2.Text = "项目数量："
            LabelC3.Text = "项目金额："
        ElseIf m_intCheckTypeID = 2 Then
            Label1.Text = "账目删除申请"
            LabelC3.Visible = True
            LabelX3.Visible = True
            LabelC1.Text = "项目名称："
            LabelC2.Text = "项目数量："
            LabelC3.Text = "项目金额："
        Else
            Label1.Text = "房价更改申请"
            LabelC3.Visible = False
            LabelX3.Visible = False
            LabelC1.Text = "门市价格："
            LabelC2.Text = "申请价格："
            ' The requested price comes from the caller, not the database; the price-change query
            ' below fills only LabelX1, with the list price.
            LabelX2.Text = Trim(m_fltNewPrice.ToString)
        End If

        If m_intCheckTypeID = 1 Or m_intCheckTypeID = 2 Then '冲账申请、账目删除申请
            ' Unions two sources for the same consumption ListNo. MRID 1 is an item linked to a
            ' room record through b.BListNo. MRID 2 is an item on the order's main bill, reported
            ' with room '主单账', the customer name and the order's check-in and check-out times.
            ' Sorting by MRID lets the room row win if both match, since only row 0 is read.
            sqlstr = "SELECT 1 AS MRID,a.Order_No,a.Room_No,a.Room_Type,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,b.Item_Name,b.Item_Count,b.Item_Value"
            ' m_strListNo is concatenated unquoted; Load makes sure it is a numeric string first.
            sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Consume_List b Where a.ListNo=b.BListNo And b.ListNo=" & Trim(m_strListNo)
            sqlstr = sqlstr & " UNION SELECT 2 AS MRID,a.Order_No,'主单账' AS Room_No,'' As Room_Type,a.Custom_Name AS Man_Name,a.CheckInTime AS SelectRoomTime,a.CheckOutTime AS Cancel_Date,"
            sqlstr = sqlstr & " b.Item_Name, b.Item_Count, b.Item_Value FROM TR_Order_Inform a,TR_Consume_List b Where a.Order_No=b.Order_No And b.ListNo=" & Trim(m_strListNo)
            sqlstr = sqlstr & " Order By MRID ASC"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Each column is checked for DBNull on its own, so a missing value leaves
                        ' only that label blank.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) = False Then LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) = False Then
                            ' Kept in the field as well as shown, because ButtonX2_Click picks the
                            ' price-change type from this date.
                            m_datCheckInTime = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                            LabelT4.Text = Trim(m_datCheckInTime.ToString("yyyy-MM-dd HH:mm"))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) = False Then
                            Dim m_DateToken As Date = CDate(mds.Tables(0).Rows(0).Item("Cancel_Date"))
                            LabelT5.Text = Trim(m_DateToken.ToString("yyyy-MM-dd HH:mm"))
                        End If

                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then LabelT6.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) = False Then LabelX1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Name"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Count")) = False Then
                            Dim m_fltToken As Double = CDbl(mds.Tables(0).Rows(0).Item("Item_Count"))
                            LabelX2.Text = Trim(m_fltToken.ToString)
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) = False Then
                            Dim m_fltToken As Double = CDbl(mds.Tables(0).Rows(0).Item("Item_Value"))
                            LabelX3.Text = Trim(m_fltToken.ToString)
                        End If
                    End If
                End If
                mds.Clear()
            End If
        Else
            ' The price-change path reads only the room record and puts Room_Price into LabelX1 as
            ' the list price.
            sqlstr = "SELECT Order_No,Room_No,Room_Type,Room_Price,Man_Name,SelectRoomTime,Cancel_Date FROM TR_Order_Room_List Where ListNo=" & Trim(m_strListNo)
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) = False Then LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) = False Then
                            m_datCheckInTime = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                            LabelT4.Text = Trim(m_datCheckInTime.ToString("yyyy-MM-dd HH:mm"))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) = False Then
                            Dim m_DateToken As Date = CDate(mds.Tables(0).Rows(0).Item("Cancel_Date"))
                            LabelT5.Text = Trim(m_DateToken.ToString("yyyy-MM-dd HH:mm"))
                        End If

                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then LabelT6.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) = False Then
                            Dim m_fltToken As Double = CDbl(mds.Tables(0).Rows(0).Item("Room_Price"))
                            LabelX1.Text = Trim(m_fltToken.ToString)
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        Exit Sub
' Any runtime error is cleared, and the form keeps whatever labels were filled so far.
myerror:
        Err.Clear()
    End Sub
    Private Sub frmCheckItemNew_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form through ButtonX1 only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX1.Enabled = True Then
                ButtonX1_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmCheckItemNew_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo subLoadError
        ' An empty or non-numeric list number becomes "0" so the SQL built in InitInform stays a
        ' numeric comparison.
        If Trim(m_strListNo) = "" OrElse Not IsNumeric(Trim(m_strListNo)) Then
            m_strListNo = "0"
        End If
        Call InitInform()
        ' These are reset after InitInform, so a caller that reads them after the form closes
        ' without a submit sees "0" and False.
        m_strCheckListNo = "0"
        m_blnUpdateFlag = False
        ' Timer1 only delays focusing TextBox1 until the form is up; its first tick turns it off.
        Timer1.Enabled = True
        Exit Sub
subLoadError:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo myerror
        ' The button is disabled first to block a double submit, and every path that does not
        ' close the form enables it again.
        If ButtonX2.Enabled = False Then Exit Sub
        ButtonX2.Enabled = False


        ' An explanation is required, and text of only spaces counts as empty.
        If Trim(TextBox1.Text).Length < 1 Then
            Call ShowTostMessage(Me, "请输入申请说明！", 1000, True)
            ButtonX2.Enabled = True : Exit Sub
        End If

        Dim m_intTempNo As Integer, m_strTempText As String = ""
        m_strCheckListNo = "0"
        If m_intCheckTypeID = 0 Then
            ' A price change uses item type 6 when check-in was today and 7 otherwise; a guest who
            ' checked in yesterday gives 7. For a type other than 0, 1 or 2, m_intTempNo stays 0
            ' and the summary text stays empty.
            If m_datCheckInTime.Date = Now.Date Then m_intTempNo = 6 Else m_intTempNo = 7
            m_strTempText = "房号:" & Trim(LabelT2.Text) & "," & Trim(LabelT3.Text) & ",申请房价:" & Trim(LabelX2.Text)
        ElseIf m_intCheckTypeID = 1 Then
            m_intTempNo = 3 '申请冲账
            m_strTempText = "房号:" & Trim(LabelT2.Text) & "," & Trim(LabelT3.Text) & ",申请冲账:" & Trim(LabelX1.Text) & ",金额:" & Trim(LabelX3.Text)
        ElseIf m_intCheckTypeID = 2 Then
            m_intTempNo = 11 '申请删除账目
            m_strTempText = "房号:" & Trim(LabelT2.Text) & "," & Trim(LabelT3.Text) & ",申请删除:" & Trim(LabelX1.Text) & ",金额:" & Trim(LabelX3.Text)
        End If
        ' Set before the insert, so the caller gets the note even if the insert fails.
        m_strReturnText = Trim(TextBox1.Text)

        ' Text values are escaped by doubling single quotes. ItemText is the summary, then ",描述:"
        ' and the user's note. ItemState is 0 and CheckTime is fixed at 1900-01-01 with empty
        ' CheckMan and CheckText.
        sqlstr = "Insert Into TR_CheckItem_List(Chain_No,Chain_Name,TradeTime,TradeMan,ItemID,ItemText,ItemState,CheckTime,CheckMan,CheckText)"
        sqlstr = sqlstr & " VALUES('" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strSelChainName), "'", "''") & "',GETDATE(),"
        sqlstr = sqlstr & "'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(m_intTempNo.ToString) & ",'" & Replace(m_strTempText, "'", "''") & ",描述:" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & ",0,'1900-01-01','','')"
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log entry is written only after the insert succeeds.
            WriteUsedInform("审核申请提交:" & Trim(LabelT1.Text) & ",房号:" & Trim(LabelT2.Text) & "," & m_strTempText)

            ' The insert returns no key, so the new number is found by chain, user, type, state 0
            ' and a TradeTime in the last 50 seconds. The newest (highest ListNo) comes first, so a
            ' second such request in that window gets its own number.
            sqlstr = "SELECT ListNo FROM TR_CheckItem_List Where Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' And TradeTime>DateAdd(second,-50,GetDate()) And TradeMan='"
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' And ItemID=" & Trim(m_intTempNo.ToString) & " And ItemState=0 Order By ListNo Desc"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                            ' Only row 0 is used, which is the highest matching ListNo.
                            m_strCheckListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' Success is reported only when the lookup found a ListNo; if the insert worked but
            ' nothing matched, the form stays open and the button is enabled again.
            If m_strCheckListNo <> "0" Then
                m_blnUpdateFlag = True
                m_strCheckListNo = m_strCheckListNo
                Me.Close()
                Exit Sub
            End If
        End If
        ButtonX2.Enabled = True
        Exit Sub
myerror:
        ' After an error the button is enabled again so the user can retry.
        ButtonX2.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabled on its first tick, so the focus move happens only once.
        Timer1.Enabled = False
        TextBox1.Focus()
    End Sub
End Class
