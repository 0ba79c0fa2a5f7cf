''' <summary>
''' A dialog for picking an agreement customer for the current chain and passing the choice back
''' through its public fields. Before showing it, the caller sets m_strDefText for the search box
''' and m_blnDisplayClear to offer the clear button. Load fills the type filter and then loads the
''' customer list. Choosing a row shows its contact details and room prices below. Confirming copies
''' the row into the m_strSel and related fields and sets m_blnUpdateFlag before closing. The clear
''' button instead closes with both m_blnDisplayClear and m_blnUpdateFlag True, so the caller must
''' check both flags after the form closes.
''' </summary>
Public Class frmCustomSelList
    ''' <summary>
    ''' The caller's signal after close: False until Button1 or Button4 sets it, so a False value
    ''' means the dialog was cancelled and the m_strSel fields should be ignored.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Initial search text, trimmed into TextBoxX1 on load, so the first RefreshReport is already
    ''' filtered by it.
    ''' </summary>
    Public m_strDefText As String
    ''' <summary>
    ''' Holds the chosen row's ListNo, taken from the row's Tag. Rows with a null ListNo carry "0"
    ''' here.
    ''' </summary>
    Public m_strSelListNo As String
    Public m_strSelCustomNo As String
    Public m_strSelCustomName As String
    Public m_strSelCustomType As String
    Public m_strSelCustomPswd As String
    Public m_strSelSalerName As String
    Public m_strSelRateName As String
    Public m_blnSelCanHangFlag As Boolean
    Public m_fltSelSumScoreVal As Double
    Public m_fltSelSumHangVal As Double
    Public m_fltSelLimitValue As Double
    Public m_strSelRemarks As String
    ''' <summary>
    ''' Read on load to show or hide Button4, and rewritten on exit: True from Button4 means clear
    ''' the link, False from Button1 means a customer was picked.
    ''' </summary>
    Public m_blnDisplayClear As Boolean = False
    ''' <summary>
    ''' Read once on load and used as the price date for every rate-name lookup while the dialog is
    ''' open.
    ''' </summary>
    Private m_datServerDate As DateTime

    ''' <summary>
    ''' Escape acts as Close and F1 as Confirm, but only while the matching button is enabled. Any
    ''' error is cleared and the key is otherwise ignored.
    ''' </summary>
    Private Sub frmCustomSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_Handle
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The m_strSel fields are reset here, so output from an earlier use of the same instance
    ''' cannot leak into this one. InitBasicItem must run before RefreshReport, because
    ''' RefreshReport reads ComboBox1.Text, which InitBasicItem sets to "&lt;所有&gt;".
    ''' </summary>
    Private Sub frmCustomSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        LabelT1.Text = "联 系 人:"
        LabelT2.Text = "联系电话:"
        LabelT3.Text = ""

        TextBoxX1.Text = Trim(m_strDefText)
        m_strSelListNo = ""
        m_strSelCustomNo = ""
        m_strSelCustomName = ""
        m_strSelCustomType = ""
        m_strSelCustomPswd = ""
        m_blnSelCanHangFlag = False
        m_fltSelSumScoreVal = 0.0#
        m_fltSelSumHangVal = 0.0#
        m_fltSelLimitValue = 0.0#
        m_strSelRemarks = ""
        m_strSelRateName = ""
        m_strSelSalerName = ""
        LabelR1.Text = ""
        ' Button4 is hidden as well as disabled when clearing is not offered.
        If m_blnDisplayClear = True Then
            Button4.Visible = True
            Button4.Enabled = True
        Else
            Button4.Visible = False
            Button4.Enabled = False
        End If
        ' The date is captured before the lists load. The first selection can trigger
        ' RefreshCustomRoomTypePriceCode, which needs this date.
        m_datServerDate = GetServerDate()
        Call InitBasicItem()
        Call RefreshReport()
        ' The flag is reset after loading, so no action during setup can count as a confirmed
        ' choice.
        m_blnUpdateFlag = False
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the agreement types of the current chain, plus rows whose Chain_No is
    ''' empty, which apply to every chain. "&lt;所有&gt;" goes first so the filter starts as
    ''' unfiltered.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo Err_Handle
        Dim p_strItem_Type As String
        Dim p_strItem_Name As String
        Dim iCount As Integer
        Dim I As Integer

        ComboBox1.Items.Add("<所有>")

        ' The query already restricts Item_Type to '协议类型', and the Select Case below adds only
        ' rows of that type. A null Item_Name is added as an empty entry.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr += " Or Chain_No='') AND (Item_Type='协议类型')"
        sqlstr += " ORDER BY Item_Type,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    For I = 0 To iCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Type")) Then
                            p_strItem_Type = Trim(mds.Tables(0).Rows(I).Item("Item_Type"))
                        Else
                            p_strItem_Type = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            p_strItem_Name = Trim(mds.Tables(0).Rows(I).Item("Item_Name"))
                        Else
                            p_strItem_Name = ""
                        End If
                        Select Case p_strItem_Type
                            Case "协议类型"
                                Call ComboBox1.Items.Add(p_strItem_Name)
                        End Select
                    Next I
                End If
            End If
            ' The shared dataset is cleared after reading, so the next query starts from an empty
            ' set.
            mds.Clear()
        End If
        ComboBox1.Text = "<所有>"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from TR_Custom_Inform and tries to keep the earlier selection by index
    ''' rather than by customer. For example, if row 4 (index 3) was selected and the new query
    ''' returns only 3 rows, nothing is reselected.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo Err_Handle
        Dim p_strState As String
        Dim p_strCustomType As String
        Dim p_strSearchKey As String
        Dim p_strCustomHangFlag As String
        Dim p_strHangValue As Double
        Dim p_strAgreeStart As DateTime
        Dim p_strAgreeEnd As DateTime
        Dim p_Item As ListViewItem
        Dim iCount As Integer
        Dim I As Integer
        Dim SelIndex As Integer

        SelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then SelIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        p_strCustomType = Trim(ComboBox1.Text)
        ' "<所有>" means no type filter, so it adds no CustomType condition.
        If p_strCustomType = "<所有>" Then p_strCustomType = ""
        ' IntegerInput1 limits how many rows come back. Results are ordered by CustomNo, so the
        ' limit keeps the lowest customer numbers.
        sqlstr = "SELECT TOP " & Trim(IntegerInput1.Value.ToString) & " ListNo,CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,"
        sqlstr += "AgreeStart,AgreeEnd,LinkMan,LinkTelNo,Remarks,HangPswd,AgreeSaler,RateName FROM TR_Custom_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If p_strCustomType.Length > 0 Then
            sqlstr += " AND CustomType='" & Replace(p_strCustomType, "'", "''") & "'"
        End If
        ' A non-empty search text is matched exactly against number, phone, fax and ID fields, and
        ' as a substring against name, spelling, contact, address and remarks. Single quotes are
        ' doubled first so they stay inside the SQL literals.
        If Trim(TextBoxX1.Text) <> "" Then
            p_strSearchKey = Replace(Trim(TextBoxX1.Text), "'", "''")
            sqlstr += " AND (CustomNo='" & p_strSearchKey & "'"
            sqlstr += " OR CustomName LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR CustomSpell LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR LinkMan LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR LinkTelNo='" & p_strSearchKey & "'"
            sqlstr += " OR LinkFax='" & p_strSearchKey & "'"
            sqlstr += " OR LinkManIDNo='" & p_strSearchKey & "'"
            sqlstr += " OR LinkManAddress LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR LinkManLike LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR LinkManJH LIKE '%" & p_strSearchKey & "%'"
            sqlstr += " OR Remarks LIKE '%" & p_strSearchKey & "%')"
        End If
        sqlstr += " ORDER BY CustomNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    ' iCount becomes the last row index here, so the loop runs from 0 to
                    ' Rows.Count - 1.
                    iCount -= 1
                    For I = 0 To iCount
                        p_Item = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CustomNo")) Then
                            p_Item.Text = Trim(mds.Tables(0).Rows(I).Item("CustomNo"))
                        Else
                            ' Null text columns become a single space. Button1 trims that to an
                            ' empty state, which never equals "正常", so such rows cannot be
                            ' confirmed.
                            p_Item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CustomName")) Then
                            p_Item.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("CustomName")))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CustomType")) Then
                            p_Item.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("CustomType")))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CustomState")) Then
                            p_strState = Trim(mds.Tables(0).Rows(I).Item("CustomState"))
                            p_Item.SubItems.Add(p_strState)
                        Else
                            p_strState = ""
                            p_Item.SubItems.Add(" ")
                        End If
                        ' The flag column shows "√" when HangFlag is above zero and "X" otherwise,
                        ' null included. Button1 reads this mark back to decide
                        ' m_blnSelCanHangFlag.
                        p_strCustomHangFlag = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HangFlag")) Then
                            If mds.Tables(0).Rows(I).Item("HangFlag") > 0 Then p_strCustomHangFlag = "√"
                        End If
                        p_Item.SubItems.Add(p_strCustomHangFlag)
                        ' Visible column order, which Button1 relies on: 5 HangLimit, 6
                        ' HangSumAll, 7 ScoreSumAll, 8 AgreeStart, 9 AgreeEnd, 10 AgreeSaler.
                        ' Nulls show as a space, which StringToDouble later has to parse.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HangLimit")) Then
                            p_strHangValue = mds.Tables(0).Rows(I).Item("HangLimit")
                            p_Item.SubItems.Add(p_strHangValue.ToString)
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HangSumAll")) Then
                            p_strHangValue = mds.Tables(0).Rows(I).Item("HangSumAll")
                            p_Item.SubItems.Add(p_strHangValue.ToString)
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ScoreSumAll")) Then
                            p_strHangValue = mds.Tables(0).Rows(I).Item("ScoreSumAll")
                            p_Item.SubItems.Add(p_strHangValue.ToString)
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("AgreeStart")) Then
                            p_strAgreeStart = mds.Tables(0).Rows(I).Item("AgreeStart")
                            p_Item.SubItems.Add(p_strAgreeStart.ToString("yyyy-MM-dd"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("AgreeEnd")) Then
                            p_strAgreeEnd = mds.Tables(0).Rows(I).Item("AgreeEnd")
                            p_Item.SubItems.Add(p_strAgreeEnd.ToString("yyyy-MM-dd"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("AgreeSaler")) Then
                            p_Item.SubItems.Add(mds.Tables(0).Rows(I).Item("AgreeSaler"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If

                        ' Hidden values ride in sub-item Tags: 1 LinkMan, 2 LinkTelNo, 3 Remarks,
                        ' 4 HangPswd, 5 RateName. SelectedIndexChanged and Button1 read them by
                        ' these indexes, so changing column order means changing those readers
                        ' too.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("LinkMan")) Then
                            p_Item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(I).Item("LinkMan"))
                        Else
                            p_Item.SubItems(1).Tag = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("LinkTelNo")) Then
                            p_Item.SubItems(2).Tag = Trim(mds.Tables(0).Rows(I).Item("LinkTelNo"))
                        Else
                            p_Item.SubItems(2).Tag = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Remarks")) Then
                            p_Item.SubItems(3).Tag = Trim(mds.Tables(0).Rows(I).Item("Remarks"))
                        Else
                            p_Item.SubItems(3).Tag = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HangPswd")) Then
                            p_Item.SubItems(4).Tag = Trim(mds.Tables(0).Rows(I).Item("HangPswd"))
                        Else
                            p_Item.SubItems(4).Tag = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RateName")) Then
                            p_Item.SubItems(5).Tag = Trim(mds.Tables(0).Rows(I).Item("RateName"))
                        Else
                            p_Item.SubItems(5).Tag = ""
                        End If

                        ' The item's own Tag carries ListNo, which is the key
                        ' RefreshCustomRoomType filters on.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            p_Item.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString)
                        Else
                            p_Item.Tag = "0"
                        End If

                        ' Rows whose state is "注销" are shaded across the whole row. They stay
                        ' listed but are rejected by Button1.
                        If p_strState = "注销" Then
                            p_Item.BackColor = Color.PeachPuff
                            p_Item.UseItemStyleForSubItems = True
                        End If
                        Call ListView1.Items.Add(p_Item)
                    Next I
                End If
            End If
            mds.Clear()
        End If
        ' Selecting the item here raises SelectedIndexChanged, which reloads ListView2 and the
        ' contact labels for that row.
        If ListView1.Items.Count > SelIndex Then ListView1.Items(SelIndex).Selected = True
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists the fixed room prices attached to one customer record. It is used when
    ''' main_ParamList.m_blnCustomUsedPriceCode is False.
    ''' </summary>
    Private Sub RefreshCustomRoomType(ByVal p_strSelListNo As String)
        On Error GoTo Err_Handle
        Dim p_Item As ListViewItem
        Dim p_strPrice As Double
        Dim iCount As Integer
        Dim I As Integer
        Dim SelIndex As Integer

        ' A blank list number becomes "0", so the unquoted numeric comparison in the WHERE clause
        ' stays valid SQL and simply matches nothing.
        If Trim(p_strSelListNo) = "" Then p_strSelListNo = "0"
        SelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then SelIndex = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()

        ' The value is concatenated without quotes, so it must be numeric text such as "125",
        ' which the ListNo Tag supplies.
        sqlstr = "SELECT ListNo,RoomType,RoomPrice FROM TR_Custom_RoomType_List WHERE CustomListNo=" & Trim(p_strSelListNo)
        sqlstr += " ORDER BY RoomType ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount -= 1
                    For I = 0 To iCount
                        p_Item = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RoomType")) Then
                            p_Item.Text = Trim(mds.Tables(0).Rows(I).Item("RoomType"))
                        Else
                            p_Item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RoomPrice")) Then
                            p_strPrice = mds.Tables(0).Rows(I).Item("RoomPrice")
                            p_Item.SubItems.Add(Trim(p_strPrice.ToString))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            p_Item.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString)
                        Else
                            p_Item.Tag = "0"
                        End If
                        Call ListView2.Items.Add(p_Item)
                    Next I
                End If
            End If
            mds.Clear()
        End If
        ' ListView2 keeps its selected position across customers by index, as ListView1 does in
        ' RefreshReport.
        If ListView2.Items.Count > SelIndex Then ListView2.Items(SelIndex).Selected = True
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists per-room-type prices for a rate name on m_datServerDate, using the server-side table
    ''' function. LabelR1 shows the rate name so the user can see which rate produced the prices.
    ''' </summary>
    Private Sub RefreshCustomRoomTypePriceCode(ByVal p_strSelRateName As String)
        On Error GoTo Err_Handle
        Dim p_Item As ListViewItem
        Dim p_strPrice As Double
        Dim iCount As Integer
        Dim I As Integer
        Dim SelIndex As Integer

        SelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then SelIndex = ListView2.SelectedItems(0).Index
        LabelR1.Text = Trim(p_strSelRateName)
        ListView2.Items.Clear()

        ' Dates are sent as yyyy-MM-dd text. Quotes in the rate name are doubled to stay inside
        ' the literal.
        sqlstr = "SELECT Room_Type,RatePrice FROM dbo.TR_GetRateDayRoomTypePrice('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Replace(p_strSelRateName, "'", "''") & "','" & m_datServerDate.ToString("yyyy-MM-dd") & "')"
        sqlstr += " ORDER BY Room_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount -= 1
                    For I = 0 To iCount
                        p_Item = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Room_Type")) Then
                            p_Item.Text = Trim(mds.Tables(0).Rows(I).Item("Room_Type"))
                        Else
                            p_Item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RatePrice")) Then
                            p_strPrice = mds.Tables(0).Rows(I).Item("RatePrice")
                            p_Item.SubItems.Add(Trim(p_strPrice.ToString))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        ' Unlike RefreshCustomRoomType, these items carry no Tag.
                        Call ListView2.Items.Add(p_Item)
                    Next I
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > SelIndex Then ListView2.Items(SelIndex).Selected = True
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter runs the search, and Down moves focus into the results so arrow keys and Enter can
    ''' pick a row.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        ElseIf e.KeyCode = Keys.Down Then
            If ListView1.Items.Count > 0 Then ListView1.Focus()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' A double-click confirms the same way Button1 does, and only while Button1 is enabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button1.Enabled = True Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Confirms the selected customer. It does nothing when no row is selected and refuses any
    ''' state other than "正常", so the form stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        Dim p_strState As String

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                p_strState = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                If p_strState <> "正常" Then
                    MsgBox("该协议客户账户已 " & p_strState & " 暂时不能使用！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
                ' Values come from the text and Tags written by RefreshReport, using the index map
                ' given there.
                m_strSelListNo = Trim(ListView1.SelectedItems(0).Tag)
                m_strSelCustomNo = Trim(ListView1.SelectedItems(0).Text)
                m_strSelCustomName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                m_strSelCustomType = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                m_strSelCustomPswd = Trim(ListView1.SelectedItems(0).SubItems(4).Tag)
                m_strSelRateName = Trim(ListView1.SelectedItems(0).SubItems(5).Tag)
                ' Only an exact "X" mark blocks hanging. The "√" mark, or any other text, allows
                ' it.
                If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "X" Then
                    m_blnSelCanHangFlag = False
                Else
                    m_blnSelCanHangFlag = True
                End If
                ' Numbers are parsed back from the displayed text, so a null column shown as " "
                ' goes through StringToDouble.
                m_fltSelSumScoreVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(7).Text)
                m_fltSelSumHangVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(6).Text)
                m_fltSelLimitValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(5).Text)
                m_strSelRemarks = Trim(ListView1.SelectedItems(0).SubItems(3).Tag)
                m_strSelSalerName = Trim(ListView1.SelectedItems(0).SubItems(10).Text)
                ' The update flag is set and the clear flag dropped before closing, so the caller
                ' treats this as a selection rather than a clear request.
                m_blnUpdateFlag = True
                m_blnDisplayClear = False
                Me.Close()
            End If
        End If
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the contact labels and the price list for the newly selected row. The global
    ''' m_blnCustomUsedPriceCode picks a rate-name price lookup, keyed by SubItems(5).Tag, or the
    ''' customer's own room list, keyed by the item Tag.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        On Error GoTo Err_Handle
        If ListView1.SelectedItems.Count > 0 Then
            LabelT1.Text = "联 系 人:" & Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
            LabelT2.Text = "联系电话:" & Trim(ListView1.SelectedItems(0).SubItems(2).Tag)
            LabelT3.Text = Trim(ListView1.SelectedItems(0).SubItems(3).Tag)
            If main_ParamList.m_blnCustomUsedPriceCode = True Then
                Call RefreshCustomRoomTypePriceCode(Trim(ListView1.SelectedItems(0).SubItems(5).Tag))
            Else
                Call RefreshCustomRoomType(Trim(ListView1.SelectedItems(0).Tag))
            End If
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and only closes when the answer is Yes. Setting both flags tells the
    ''' caller to remove the current customer link instead of applying a selection.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_Handle
        Dim p_intSure As Integer
        p_intSure = MsgBox("确实要清楚单据已关联的协议信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示")
        If p_intSure = MsgBoxResult.Yes Then
            m_blnDisplayClear = True
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

End Class
