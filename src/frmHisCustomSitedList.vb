''' <summary>
''' Lists the room bookings tied to the history list number in m_strHListNo, for the current chain,
''' within a date range that defaults to the last 90 days. RefreshOrderRoomList runs two queries
''' with the same filter: one returns the booking rows and one totals consumption item values per
''' booking. GetBillRoomScoreVal looks up that total for each row while the list is filled. Each
''' item keeps its booking ListNo in Tag so that Button2 or a double-click can open its consumption
''' view, and ButtonX2 passes the filled list to a print form.
''' </summary>
Public Class frmHisCustomSitedList
    ''' <summary>
    ''' Must be set before the form is shown, because Load runs the first query with it; it is read
    ''' through Val and CLng, so non-numeric text filters on 0.
    ''' </summary>
    Public m_strHListNo As String
    ''' <summary>
    ''' Read only for the print report title.
    ''' </summary>
    Public m_strCustomName As String
    ''' <summary>
    ''' Holds the per-ListNo consumption totals during one refresh; matched rows are removed as the
    ''' list fills, and the rest are cleared afterwards.
    ''' </summary>
    Private m_Rst As New DataSet

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any failure while opening the consumption view is dropped silently.
        On Error GoTo Button2_Click_Err
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Text holds Order_No and Tag holds the booking ListNo as text, or "0" when ListNo
                ' was null.
                ShowOrderConsume(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), False, False, Me, False)
            End If
        End If
        Exit Sub
Button2_Click_Err:
        Err.Clear()
    End Sub

    Private Sub frmHisCustomSitedList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmHisCustomSitedList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTime1.Value = Today
        ' DateTime2 is taken from today's midnight before DateTime1 moves back; 23.9999 hours
        ' lands at about 23:59:59.6 the same day.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        DateTime1.Value = DateTime1.Value.AddDays(-90)
        Call RefreshOrderRoomList()
    End Sub

    Private Sub frmHisCustomSitedList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Form_Unload_Err
        If Not (m_Rst Is Nothing) Then
            m_Rst.Clear()
        End If
        m_Rst.Dispose()
        m_Rst = Nothing
        Exit Sub
Form_Unload_Err:
        Err.Clear()
    End Sub

    Private Sub RefreshOrderRoomList()
        Dim dTempDate As Date
        Dim dTempValue As Double
        Dim strTempValue As String
        Dim IntTempListIndex As Integer
        Dim l_HisBRListNo As Long
        Dim lngRowSingle As Integer
        Dim ItemX As ListViewItem

        ' Any error ends the refresh with a message, and rows added so far stay in the list.
        On Error GoTo RefreshOrderRoomList_Err
        ' The selected index is kept across the reload; with no selection it stays 0, so the first
        ' row ends up selected.
        IntTempListIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            IntTempListIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.Order_No,a.Room_No,a.Room_Type,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,"
        sqlstr = sqlstr & "a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,a.Man_Name FROM TR_Order_Room_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Val(Trim(m_strHListNo)))
        ' Only the date part of DateTime2 is used, with 23:59:59 appended, so its time of day has
        ' no effect; single quotes in the chain number are doubled.
        sqlstr = sqlstr & " AND a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.SelectRoomTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.ListNo DESC"

        ' The same filter is wrapped as a derived table and joined to TR_Consume_List on BListNo,
        ' so bookings without consumption rows get no total row; results are ascending while the
        ' main list is descending.
        strTempValue = "SELECT t.ListNo,SUM(x.Item_Value)AS SumValue FROM (SELECT a.ListNo FROM TR_Order_Room_List a,TR_Order_Inform b"
        strTempValue = strTempValue & " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Val(Trim(m_strHListNo)))
        strTempValue = strTempValue & " AND a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND a.SelectRoomTime<='" & DateTime2.Value.ToString("yyyy-MM-dd")
        strTempValue = strTempValue & " 23:59:59' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') t,TR_Consume_List x WHERE t.ListNo=x.BListNo GROUP BY t.ListNo ORDER BY t.ListNo ASC"

        If Not (m_Rst Is Nothing) Then
            m_Rst.Clear()
        End If
        ' The totals must be loaded before the loop, because GetBillRoomScoreVal reads m_Rst for
        ' every row.
        m_Rst = GetDateSet(strTempValue, True, False)

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngRowSingle = mds.Tables(0).Rows.Count

                If lngRowSingle > 0 Then
                    ' Converts the row count into the last index; with zero rows the loop is
                    ' skipped.
                    lngRowSingle = lngRowSingle - 1

                    For k As Integer = 0 To lngRowSingle
                        ItemX = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Order_No")) Then
                            ItemX.Text = Trim(mds.Tables(0).Rows(k).Item("Order_No"))
                        Else
                            ItemX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Room_No")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Room_No")))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("ListNo")) Then
                            ' Also kept in l_HisBRListNo for the totals lookup further down.
                            l_HisBRListNo = mds.Tables(0).Rows(k).Item("ListNo")
                            ItemX.Tag = Trim(l_HisBRListNo.ToString)
                        Else
                            ItemX.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Room_Type")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Room_Type")))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("RoomPrice")) Then
                            dTempValue = mds.Tables(0).Rows(k).Item("RoomPrice")
                            ItemX.SubItems.Add(dTempValue.ToString)
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("SelectRoomTime")) Then
                            dTempDate = mds.Tables(0).Rows(k).Item("SelectRoomTime")
                            ItemX.SubItems.Add(dTempDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Cancel_Date")) Then
                            dTempDate = mds.Tables(0).Rows(k).Item("Cancel_Date")
                            ItemX.SubItems.Add(dTempDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_Days")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("Sited_Days").ToString))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If

                        ' The label starts at the first value, is replaced when Sited_TimeFlag is
                        ' positive, and the Sited_FreeFlag label wins when both flags are
                        ' positive.
                        strTempValue = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(k).Item("Sited_TimeFlag") > 0 Then
                                strTempValue = "钟点"
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(k).Item("Sited_FreeFlag") > 0 Then
                                strTempValue = "免费"
                            End If
                        End If
                        ItemX.SubItems.Add(strTempValue)

                        ' A total of 0 shows as a blank cell, so a booking with no consumption
                        ' rows and one whose items sum to 0 look the same.
                        dTempValue = GetBillRoomScoreVal(l_HisBRListNo)
                        If dTempValue = 0 Then
                            ItemX.SubItems.Add(" ")
                        Else
                            ItemX.SubItems.Add(dTempValue.ToString)
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("Man_Name")) Then
                            strTempValue = Trim(mds.Tables(0).Rows(k).Item("Man_Name"))
                            ' The name is passed through CreateGuestInformPSW with 0 before it is
                            ' displayed, not shown as stored.
                            strTempValue = main_ParamList.CreateGuestInformPSW(0, strTempValue)
                            ItemX.SubItems.Add(strTempValue)
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(ItemX)
                    Next k
                End If
            End If

            ' The booking rows are released once the list is built; m_Rst is cleared just after.
            mds.Clear()
        End If

        If Not (m_Rst Is Nothing) Then
            m_Rst.Clear()
        End If

        ' The old index is reselected only if it still exists; for example, index 5 with only 3
        ' rows left leaves nothing selected.
        If ListView1.Items.Count > IntTempListIndex Then
            ListView1.Items(IntTempListIndex).Selected = True
        End If
        Exit Sub
RefreshOrderRoomList_Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Scans m_Rst from its last row back to its first, takes SumValue from the first row whose
    ''' ListNo matches, and removes that row. It returns 0 when there is no match, when SumValue is
    ''' null or on any error. With ListNos 30, 20 and 10, m_Rst holds 10, 20 and 30, and the list
    ''' asks for 30 first. Because ListNo 30 sits at the end of m_Rst, the lookup matches it on the
    ''' first check and removes it. That leaves 20 last for the next call.
    ''' </summary>
    Private Function GetBillRoomScoreVal(ByVal p_lngBListNo As Long) As Double
        Dim l_BListNo As Long
        Dim lngCount As Integer

        Dim dTempValue As Double

        On Error GoTo GetBillRoomScoreVal_Err
        dTempValue = 0
        If Not (m_Rst Is Nothing) Then
            If m_Rst.Tables.Count > 0 Then
                If m_Rst.Tables(0).Rows.Count > 0 Then
                    lngCount = m_Rst.Tables(0).Rows.Count - 1

                    For k As Integer = lngCount To 0 Step -1
                        If Not IsDBNull(m_Rst.Tables(0).Rows(k).Item("ListNo")) Then
                            l_BListNo = m_Rst.Tables(0).Rows(k).Item("ListNo")
                        Else
                            l_BListNo = 0
                        End If

                        If l_BListNo = p_lngBListNo Then
                            If Not IsDBNull(m_Rst.Tables(0).Rows(k).Item("SumValue")) Then
                                dTempValue = m_Rst.Tables(0).Rows(k).Item("SumValue")
                            End If
                            ' Removing the matched row shortens later scans, so m_Rst must be
                            ' reloaded before it is read again.
                            m_Rst.Tables(0).Rows.RemoveAt(k)
                            Exit For
                        End If
                    Next k
                End If
            End If
        End If
        GetBillRoomScoreVal = dTempValue
        Exit Function
GetBillRoomScoreVal_Err:
        ' Returns whatever total was read before the error, usually 0.
        Err.Clear()
        GetBillRoomScoreVal = dTempValue
    End Function

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshOrderRoomList()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim fmP As New frmListViewPrintSet
        fmP.m_objListView = ListView1
        fmP.m_strReportTitle = Me.m_strCustomName & "的住房记录"
        ' The subtitle records the chosen date range, the operator and the print time.
        fmP.m_strReportSubTitle = "入住时间:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ",操作员:" & Trim(main_ParamList.m_strUserName) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm")
        fmP.ShowDialog()
        ' The print form is disposed only after its modal dialog has closed.
        fmP.Dispose()
        fmP = Nothing
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click goes through the same path as Button2, so it needs a selected row.
        Call Button2_Click(sender, e)
    End Sub
End Class
