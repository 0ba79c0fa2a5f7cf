' Fills the room-account list on a tab of the site management form. RefreshOrderRoomList reads the
' filter controls and builds one shared set of conditions. It then runs two queries for the
' current chain: one returns the room lines, the other sums consumption per order and line. Each
' detail row becomes a ListView2 item, and for each one GetRoomScoreVal finds and removes the
' matching summed row in m_mds, so m_mds must be loaded before the loop starts. A totals row
' closes the list, and the previously selected position is selected again; GetOrderScoreVal does
' the same consume-and-remove lookup keyed on the order number alone.
Option Strict Off
Option Explicit On

Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' When checked, the list keeps only lines whose Room_BillState is 2; unchecked, it shows
    ''' states 2 and 3.
    ''' </summary>
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Rebuilds ListView2 from the database and sets m_blnHaveRef(1) only when it runs to the end
    ''' without an error.
    ''' </summary>
    Private Sub RefreshOrderRoomList()
        On Error GoTo ErrorHandler
        Dim p_Datetime As DateTime
        Dim p_strOrderNo As String
        Dim p_strListNo As String
        Dim p_strTemp As String
        Dim p_strValue As String
        Dim p_strSqlCom As String
        Dim p_strSqlStat As String
        ' Running totals for the score and pay-for columns, written into the closing totals row.
        Dim p_dblResult(1) As Double
        Dim p_dblPrice As Double
        ' Filled ByRef by GetRoomScoreVal; after a failed lookup they still hold the previous
        ' row's values, which is why they are read only on a True result.
        Dim p_dblScore, p_dblPayFor As Double
        Dim p_SelectIndex As Integer

        p_dblResult(0) = 0
        p_dblResult(1) = 0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selection is remembered by position, not by order number, so after a refresh the
        ' same row index is selected even if the rows have shifted; with no selection it falls
        ' back to the first row.
        p_SelectIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            p_SelectIndex = ListView2.SelectedItems.Item(0).Index
        End If
        ListView2.Items.Clear()

        Dim p_ItemX As ListViewItem
        Dim r As Integer, j As Integer
        ' The '<所有>' entry means no customer-type filter; any other text is matched exactly after
        ' doubling single quotes so it stays inside the SQL string literal.
        p_strValue = Trim(ComboBox1.Text)
        If p_strValue = "<所有>" Then p_strValue = ""
        p_strValue = p_strValue.Replace("'", "''")
        ' Detail query: one row per room line of orders in state 0 or 1, room-selection state 0 or
        ' 1 and TempFlag 0, restricted to the current chain.
        p_strSqlCom = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_Type,b.Custom_Type,a.Room_BillState,a.Sited_LongFlag,a.Sited_TimeFlag,"
        p_strSqlCom = p_strSqlCom & "a.Sited_FreeFlag,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Man_Name,a.Man_Sex,a.Man_IDType,"
        p_strSqlCom = p_strSqlCom & "a.Man_IDNo,a.Man_TelNo,b.Vip_SubNo,b.Custom_No,a.Remarks,a.RoomBorrowTemp,b.Custom_Name,b.SalerName FRom TR_Order_Room_List a,TR_Order_Inform b"
        p_strSqlCom = p_strSqlCom & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND(b.SelRoomState=0 OR b.SelRoomState=1) AND b.TempFlag=0 AND b.Chain_No='" & _
               Trim(mdlPublic.main_ParamList.m_strCurrentChainNo) & "'"

        ' Statistics query: the same joins and base conditions plus TR_Consume_List, summed per
        ' order and line; a room line with no consumption rows produces no row here.
        p_strSqlStat = "SELECT a.Order_No,a.ListNo,SUM(c.Item_Value)AS SumScore,SUM(c.PayFor_Value)AS SumPayFor FRom TR_Order_Room_List a,TR_Order_Inform b,"
        p_strSqlStat = p_strSqlStat & " TR_Consume_List c WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND(b.SelRoomState=0 OR b.SelRoomState=1) AND b.TempFlag=0"
        p_strSqlStat = p_strSqlStat & " AND a.ListNo=c.BListNo AND c.Order_No=b.Order_No AND b.Chain_No='" & Trim(mdlPublic.main_ParamList.m_strCurrentChainNo) & "'"
        ' sqlstr collects every optional condition once and is appended to both queries, so both
        ' see the same set of room lines and the lookup by order and line can match.
        sqlstr = ""
        If p_strValue.Length > 0 Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & p_strValue & "'"
        End If
        If CheckBox1.Checked = True Then
            sqlstr = sqlstr & " AND (a.Room_BillState=2)"
        Else
            sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3)"
        End If
        ' Salesperson filter, skipped for the '<所有>' entry and quote-doubled like the other
        ' free-text values.
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        p_strValue = Trim(TextBox1.Text)
        p_strValue = p_strValue.Replace("'", "''")
        ' An empty search box adds no condition. With '<所有>' in ComboBox2 the text is tried
        ' against many fields at once: exact for order, VIP, agreement and room numbers, and as a
        ' substring elsewhere. Each other choice narrows the search to one field, and a choice not
        ' listed adds nothing.
        If p_strValue.Length > 0 Then
            p_strTemp = Trim(ComboBox2.Text)
            If p_strTemp = "<所有>" Then
                sqlstr = sqlstr & " AND(a.Order_No='" & p_strValue & "' OR a.Man_Name LIKE '%" & p_strValue & "%' OR a.Man_Name LIKE '%" & p_strValue & "%'"
                sqlstr = sqlstr & " OR a.Man_TelNo LIKE '%" & p_strValue & "%' OR b.Vip_SubNo='" & p_strValue & "' OR b.Custom_No='" & p_strValue & "' Or b.Custom_Name LIKE '%" & _
                            p_strValue & "%'"
                sqlstr = sqlstr & " OR b.Custom_Company LIKE '%" & p_strValue & "%' OR a.Man_Company LIKE '%" & p_strValue & "%' OR a.Remarks LIKE '%" & p_strValue & "%'"
                sqlstr = sqlstr & " OR a.Room_No='" & p_strValue & "' OR a.Man_IDNo Like '%" + p_strValue & "%' OR a.Man_Address LIKE '%" & p_strValue & "%' OR a.Man_Area LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "单号" Then
                sqlstr = sqlstr & " AND(b.Order_No='" & p_strValue & "')"
            ElseIf p_strTemp = "房号" Then
                sqlstr = sqlstr & " AND(a.Room_No='" & p_strValue & "')"
            ElseIf p_strTemp = "名称" Then
                sqlstr = sqlstr & " AND(a.Man_Name LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "会员号" Then
                sqlstr = sqlstr & " AND(b.Vip_SubNo='" & p_strValue & "')"
            ElseIf p_strTemp = "协议号" Then
                sqlstr = sqlstr & " AND(b.Custom_No='" & p_strValue & "')"
            ElseIf p_strTemp = "证件号" Then
                ' In this single-field mode the ID number is matched as a prefix, while the
                ' all-fields search above matches it anywhere.
                sqlstr = sqlstr & " AND(a.Man_IDNo Like '" + p_strValue + "%')"
            ElseIf p_strTemp = "联系电话" Then
                sqlstr = sqlstr & " AND(a.Man_TelNo LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "公司名称" Then
                sqlstr = sqlstr & " AND(b.Custom_Company LIKE '%" & p_strValue & "%' OR a.Man_Company LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "详细地址" Then
                sqlstr = sqlstr & " AND(a.Man_Address LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "省市地区" Then
                sqlstr = sqlstr & " AND(a.Man_Area LIKE '%" & p_strValue & "%')"
            ElseIf p_strTemp = "备注说明" Then
                sqlstr = sqlstr & " AND(a.Remarks LIKE '%" & p_strValue & "%')"
            End If
        End If

        ' Both queries sort by Order_No and then ListNo, so the summed rows arrive in the same
        ' order as the detail rows.
        p_strSqlCom = p_strSqlCom & sqlstr & " Order By a.Order_No,a.ListNo ASC"
        p_strSqlStat = p_strSqlStat & sqlstr & " GROUP BY a.Order_No,a.ListNo ORDER BY a.Order_No,a.ListNo"

        ' Both result sets are loaded before any item is built, because GetRoomScoreVal reads
        ' m_mds inside the loop below.
        mds = mdlDataBase.GetDateSet(p_strSqlCom, True, False)
        m_mds = mdlDataBase.GetDateSet(p_strSqlStat, True, False)
        If mds Is Nothing = False AndAlso mds.Tables.Count > 0 Then
            j = mds.Tables(0).Rows.Count
            If j > 0 Then
                j = j - 1
                For r = 0 To j
                    p_ItemX = New ListViewItem
                    ' A null order number becomes an empty string for the lookup but is shown as a
                    ' single space; blank cells throughout use a space.
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Order_No")) = False Then
                        p_strOrderNo = Trim(mds.Tables(0).Rows(r).Item("Order_No"))
                        p_ItemX.Text = p_strOrderNo
                    Else
                        p_strOrderNo = ""
                        p_ItemX.Text = " "
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("ListNo")) = False Then
                        ' ListNo is converted with ToString before trimming, and GetRoomScoreVal
                        ' converts its key the same way, so the two compare as equal strings.
                        p_strListNo = Trim(mds.Tables(0).Rows(r).Item("ListNo").ToString)
                    Else
                        p_strListNo = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Room_No")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Room_No")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Room_Type")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Room_Type")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Custom_Type")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Custom_Type")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If

                    p_strValue = " "
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Room_BillState")) = False Then
                        ' With Option Strict Off, the Object value is compared to the integer
                        ' cases by late binding. State 3 rows are painted cyan across all their
                        ' cells; an unlisted state shows a single space.
                        Select Case mds.Tables(0).Rows(r).Item("Room_BillState")
                            Case 0
                                p_strValue = "预排"
                            Case 1
                                p_strValue = "预订"
                            Case 2
                                p_strValue = "入住"
                            Case 3
                                p_strValue = "退房"
                                p_ItemX.BackColor = Color.Cyan
                                p_ItemX.UseItemStyleForSubItems = True
                            Case 4
                                p_strValue = "取消"
                        End Select
                    End If
                    p_ItemX.SubItems.Add(p_strValue)
                    ' The rent type starts at the default label, and each later positive flag
                    ' overwrites it, so the free flag beats the hourly flag and the hourly flag
                    ' beats the long-stay flag. For example, Sited_LongFlag=1 with
                    ' Sited_FreeFlag=1 shows the free label.
                    p_strValue = "日租"
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Sited_LongFlag")) = False Then
                        If mds.Tables(0).Rows(r).Item("Sited_LongFlag") > 0 Then p_strValue = "长包"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Sited_TimeFlag")) = False Then
                        If mds.Tables(0).Rows(r).Item("Sited_TimeFlag") > 0 Then p_strValue = "钟点"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Sited_FreeFlag")) = False Then
                        If mds.Tables(0).Rows(r).Item("Sited_FreeFlag") > 0 Then p_strValue = "免费"
                    End If
                    p_ItemX.SubItems.Add(p_strValue)
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Room_Price")) = False Then
                        p_dblPrice = mds.Tables(0).Rows(r).Item("Room_Price")
                        p_ItemX.SubItems.Add(Trim(p_dblPrice.ToString))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("RoomPrice")) = False Then
                        p_dblPrice = mds.Tables(0).Rows(r).Item("RoomPrice")
                        p_ItemX.SubItems.Add(Trim(p_dblPrice.ToString))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    ' Only a matched line adds to the totals; an unmatched line, or a lookup that
                    ' hit an error, leaves both cells blank and adds nothing.
                    If GetRoomScoreVal(p_strOrderNo, p_strListNo, p_dblScore, p_dblPayFor) = True Then
                        p_ItemX.SubItems.Add(Trim(p_dblScore.ToString))
                        p_ItemX.SubItems.Add(Trim(p_dblPayFor.ToString))
                        p_dblResult(0) = p_dblResult(0) + p_dblScore
                        p_dblResult(1) = p_dblResult(1) + p_dblPayFor
                    Else
                        p_ItemX.SubItems.Add(" ")
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("SelectRoomTime")) = False Then
                        p_Datetime = mds.Tables(0).Rows(r).Item("SelectRoomTime")
                        ' Mid from position 3 drops the first two digits of the four-digit year,
                        ' so the cell reads yy-MM-dd HH:mm.
                        p_ItemX.SubItems.Add(Mid(p_Datetime.ToString("yyyy-MM-dd HH:mm"), 3))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Cancel_Date")) = False Then
                        p_Datetime = mds.Tables(0).Rows(r).Item("Cancel_Date")
                        p_ItemX.SubItems.Add(Mid(p_Datetime.ToString("yyyy-MM-dd HH:mm"), 3))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Custom_Name")) = False Then
                        p_strTemp = Trim(mds.Tables(0).Rows(r).Item("Custom_Name"))
                        ' Customer and guest names (mode 0), ID numbers (mode 1) and phone numbers
                        ' (mode 2) go through main_ParamList.CreateGuestInformPSW, and its
                        ' returned text is shown instead of the stored value.
                        p_strTemp = main_ParamList.CreateGuestInformPSW(0, p_strTemp)
                        p_ItemX.SubItems.Add(p_strTemp)
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Man_Name")) = False Then
                        p_strTemp = Trim(mds.Tables(0).Rows(r).Item("Man_Name"))
                        p_strTemp = main_ParamList.CreateGuestInformPSW(0, p_strTemp)
                        p_ItemX.SubItems.Add(p_strTemp)
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Man_Sex")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Man_Sex")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Man_IDType")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Man_IDType")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Man_IDNo")) = False Then
                        p_strTemp = Trim(mds.Tables(0).Rows(r).Item("Man_IDNo"))
                        p_strTemp = main_ParamList.CreateGuestInformPSW(1, p_strTemp)
                        p_ItemX.SubItems.Add(p_strTemp)
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Man_TelNo")) = False Then
                        p_strTemp = Trim(mds.Tables(0).Rows(r).Item("Man_TelNo"))
                        p_strTemp = main_ParamList.CreateGuestInformPSW(2, p_strTemp)
                        p_ItemX.SubItems.Add(p_strTemp)
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Vip_SubNo")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Vip_SubNo")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Custom_No")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Custom_No")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("SalerName")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("SalerName")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("Remarks")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Remarks")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(r).Item("RoomBorrowTemp")) = False Then
                        p_ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("RoomBorrowTemp")))
                    Else
                        p_ItemX.SubItems.Add(" ")
                    End If
                    ListView2.Items.Add(p_ItemX)
                Next
                ' The totals row is built only when at least one detail row exists. Its 22 added
                ' cells line up with the detail columns: seven blanks, then the score and pay-for
                ' sums in the eighth and ninth cells, then thirteen blanks.
                p_ItemX = New ListViewItem
                p_ItemX.Text = "合计:"
                p_ItemX.SubItems.Add(" ") '房号
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(Trim(p_dblResult(0).ToString))
                p_ItemX.SubItems.Add(Trim(p_dblResult(1).ToString))
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.SubItems.Add(" ")
                p_ItemX.UseItemStyleForSubItems = True
                p_ItemX.BackColor = Color.WhiteSmoke
                ListView2.Items.Add(p_ItemX)
            End If
        End If
        ' The fetched rows are cleared once the items are built; the ListView keeps its own
        ' strings.
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        ' The totals row is counted here, so the restored index can land on it; if the list is now
        ' shorter than that index, nothing is selected.
        If ListView2.Items.Count > p_SelectIndex Then
            ListView2.Items(p_SelectIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        If m_mds Is Nothing = False Then
            m_mds.Clear()
        End If
        ' Reached only on success; the error path leaves this flag as it was.
        m_blnHaveRef(1) = True
        Exit Sub
' Errors are shown to the user. The list may be left partly filled, with no totals row, and the refresh
' flag stays unset.
ErrorHandler:
        ' The wait indicator opened before the queries is closed on both paths.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Finds the summed row for one order and line in m_mds by a linear scan and returns its
    ''' SumScore and SumPayFor through the ByRef parameters, with nulls read as 0. It then removes
    ''' that row, so each summed row is used only once. It returns False when m_mds is empty, when
    ''' no row matches or when an error occurs, since the result is set to False first and the
    ''' handler only clears the error.
    ''' </summary>
    Private Function GetRoomScoreVal(ByVal p_strOrderNo As String, ByVal p_strListNo As String, ByRef p_fltScore As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo ErrorHandler
        Dim r As Integer, j As Integer, p_strOrderX As String, p_strListX As String
        GetRoomScoreVal = False
        If m_mds Is Nothing = False AndAlso m_mds.Tables.Count > 0 Then
            j = m_mds.Tables(0).Rows.Count
            If j > 0 Then
                j = j - 1
                For r = 0 To j
                    If IsDBNull(m_mds.Tables(0).Rows(r).Item("Order_No")) = False Then
                        p_strOrderX = Trim(m_mds.Tables(0).Rows(r).Item("Order_No"))
                    Else
                        p_strOrderX = ""
                    End If
                    If IsDBNull(m_mds.Tables(0).Rows(r).Item("ListNo")) = False Then
                        p_strListX = Trim(m_mds.Tables(0).Rows(r).Item("ListNo").ToString)
                    Else
                        p_strListX = ""
                    End If
                    ' Both keys are trimmed strings. Because both result sets share one sort order
                    ' and matched rows are removed, the match, when present, is normally the first
                    ' remaining row.
                    If p_strOrderX = p_strOrderNo And p_strListX = p_strListNo Then
                        If IsDBNull(m_mds.Tables(0).Rows(r).Item("SumScore")) = False Then
                            p_fltScore = m_mds.Tables(0).Rows(r).Item("SumScore")
                        Else
                            p_fltScore = 0
                        End If
                        If IsDBNull(m_mds.Tables(0).Rows(r).Item("SumPayFor")) = False Then
                            p_fltPayFor = m_mds.Tables(0).Rows(r).Item("SumPayFor")
                        Else
                            p_fltPayFor = 0
                        End If
                        ' The function returns right after RemoveAt, so the loop never goes on
                        ' over the shifted row indexes.
                        m_mds.Tables(0).Rows.RemoveAt(r)
                        Return True
                    End If
                Next
            End If
        End If
        Exit Function
ErrorHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' The same scan-and-remove lookup, keyed on Order_No alone. It reads the SumValue and
    ''' SumPayFor columns of m_mds, treats nulls as 0, and returns False on no match or on an error.
    ''' </summary>
    Private Function GetOrderScoreVal(ByVal p_strOrderNo As String, ByRef p_fltScore As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo ErrorHandler
        Dim r As Integer, j As Integer, p_strOrderX As String
        GetOrderScoreVal = False
        If m_mds Is Nothing = False AndAlso m_mds.Tables.Count > 0 Then
            j = m_mds.Tables(0).Rows.Count
            If j > 0 Then
                j = j - 1
                For r = 0 To j
                    If IsDBNull(m_mds.Tables(0).Rows(r).Item("Order_No")) = False Then
                        p_strOrderX = Trim(m_mds.Tables(0).Rows(r).Item("Order_No"))
                    Else
                        p_strOrderX = ""
                    End If
                    If p_strOrderX = p_strOrderNo Then
                        If IsDBNull(m_mds.Tables(0).Rows(r).Item("SumValue")) = False Then
                            p_fltScore = m_mds.Tables(0).Rows(r).Item("SumValue")
                        Else
                            p_fltScore = 0
                        End If
                        If IsDBNull(m_mds.Tables(0).Rows(r).Item("SumPayFor")) = False Then
                            p_fltPayFor = m_mds.Tables(0).Rows(r).Item("SumPayFor")
                        Else
                            p_fltPayFor = 0
                        End If
                        m_mds.Tables(0).Rows.RemoveAt(r)
                        Return True
                    End If
                Next
            End If
        End If
        Exit Function
ErrorHandler:
        Err.Clear()
    End Function

End Class
