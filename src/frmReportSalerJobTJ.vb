' Builds a sales-staff report form with three tabs. The first is a detail list (ListView1) with
' one header row per order and one row per room entry. The second is a statistics list (ListView2)
' of stay counts and consumption totals by item type and item name. The third is a per-saler table
' (ListView3) with a chart (Chart1) drawn from it. Every query is assembled from the same inputs:
' the DateTime1–DateTime2 range, the CheckBoxX1 mode, the ComboBox1/ComboBox2 filters and
' main_ParamList.m_strCurrentChainNo. The CheckBoxX1 mode chooses between orders with Order_State
' 3 matched by ReckonTime and orders whose Order_State is not 2 matched by CheckInTime. Each tab's
' Tag is "1" once that tab has been filled for the current inputs and "" when stale. Button1
' clears all three Tags and refills only the visible tab, and switching tabs refills a stale one.
' Most handlers trap errors and clear them without a message, so a failed query leaves a list
' empty or partial.
Option Strict Off
Option Explicit On
Imports TRoomView.ClsStringKeys
Public Class frmReportSalerJobTJ

    ''' <summary>
    ''' True until Load finishes. While it is set, SelectedTabChanged, the ComboBox1/ComboBox2
    ''' handler and both chart combo handlers return at once, so filling controls during Load does
    ''' not start queries or chart changes.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' Server time read once in Load; only its date part is used, to build the default report
    ''' range.
    ''' </summary>
    Private m_datServerTime As DateTime

    ''' <summary>
    ''' Trims the value and doubles every single quote so it can sit between quotes in the SQL text
    ''' built below; for example O'Neil becomes O''Neil. Every combo, chain and item type value
    ''' placed in this form's queries passes through it.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Trim(strValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Stores the CheckBoxX1 mode in main_ParamList so the next Load of this form starts in the
    ''' same mode; errors are cleared so closing goes on regardless.
    ''' </summary>
    Private Sub frmReportSalerJobTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ERROR1
        main_ParamList.m_blnSalerReportIsReckonTJ = CheckBoxX1.Checked
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Order matters here: the date range and mode are set before the Init routines fill the
    ''' combos, and RefreshItemList runs after all of them so its query sees every filter. Only the
    ''' first tab is queried now.
    ''' </summary>
    Private Sub frmReportSalerJobTJ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ERROR1
        Dim datDate As DateTime

        m_datServerTime = GetServerDate()

        ' The default start joins the server's date with the time of day of m_datNightCheckTime.
        ' With a night check time of 06:00:00 on server day D, the range begins at D 06:00:00.
        datDate = CType(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"), DateTime)
        DateTime1.Value = datDate
        ' 23.9999 hours is 86399.64 seconds, so the end falls just under a day later. D 06:00:00
        ' gives 05:59:59 the next day once formatted to seconds, and the inclusive <= comparisons
        ' in the queries stop before the next period's start.
        DateTime2.Value = datDate.AddHours(23.9999)

        ' If this changes the box, CheckedChanged relabels Label1 to match the restored mode.
        CheckBoxX1.Checked = main_ParamList.m_blnSalerReportIsReckonTJ

        InitChartType()
        InitChartItemType()
        InitBasicItem()
        RefreshItemList()
        ' Marks the detail tab as filled and the other two as stale, so SelectedTabChanged queries
        ' tabs 1 and 2 only when each is first shown.
        TabControl1.Tabs(0).Tag = "1"

        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        ReSetListViewOrder()

        ' Until here the flag stops the tab and combo handlers from querying while Load fills the
        ' controls. If a step above fails, the error is shown and loading resumes at the next
        ' step, so this line still runs.
        m_blnIsFristRefresh = False
        Exit Sub
ERROR1:
        MsgBox(Err.Description)
        Resume Next
    End Sub
    ''' <summary>
    ''' When ReadReportConfigSub returns True for a list, its column headers become clickable, and
    ''' ColumnClick then sorts it through ListViewSetOrder. Otherwise the headers do not respond to
    ''' clicks.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If mdlIniFile.ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If mdlIniFile.ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

    End Sub

    ''' <summary>
    ''' Sorts by the clicked column through ListViewSetOrder; any error during sorting is cleared
    ''' without a message. ListView2 is handled the same way below.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ERROR1
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ERROR1
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the tab control from its current top-left position to the form's lower right
    ''' corner and keeps GroupBox1 as wide as the tabs.
    ''' </summary>
    Private Sub frmReportSalerJobTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo ERROR1
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the first tab panel with GroupBoxA1, leaving a 2-pixel gap at the bottom. ListView1 is
    ''' sized 4 pixels narrower and 10 pixels shorter than its group box; the second tab panel below
    ''' uses the same margins.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ERROR1
        GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ERROR1
        GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' GroupBoxC1 and GroupBoxC3 take the remaining width, while GroupBoxC2 only follows
    ''' GroupBoxC3's height. ListView3's height comes from GroupBoxC2, and Chart1 keeps a 15-pixel
    ''' right and 20-pixel bottom margin inside GroupBoxC3.
    ''' </summary>
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo ERROR1
        GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC3.Width = Me.TabControlPanel3.ClientSize.Width - GroupBoxC3.Left
        GroupBoxC3.Height = Me.TabControlPanel3.ClientSize.Height - GroupBoxC3.Top - 2
        GroupBoxC2.Height = GroupBoxC3.Height

        Chart1.Width = GroupBoxC3.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxC3.Height - Chart1.Top - 20

        ListView3.Height = GroupBoxC2.Height - 10

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Refills a tab only when its Tag is empty. Switching back and forth between tabs therefore
    ''' reuses the lists already built until Button1 marks them stale.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo ERROR1
        If m_blnIsFristRefresh = True Then Exit Sub
        '=== 显示单据
        Button4.Enabled = False
        Select Case TabControl1.SelectedTabIndex
            Case 0
                Button4.Enabled = True
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then RefreshItemTJ()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then RefreshChartDisplay()
        End Select

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 and ComboBox2 from one UNION query. The constant RMID column tells which
    ''' combo a row belongs to: 1 for items of type '营销员' and 2 for '客源类型'. Ordering by RMID, then
    ''' Item_Name, lists each combo alphabetically.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ERROR1
        Dim intCount As Integer
        Dim intI As Integer
        Dim intRMID As Integer

        ' The '<所有>' entry goes first and becomes the default text. The report queries treat
        ' exactly this text as no filter on that field.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' Rows with an empty Chain_No are included along with the current chain's own rows.
        sqlstr = "SELECT 1 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='营销员' AND (Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"

        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        ' mds is cleared before it is reassigned and again after it has been read, here and in
        ' every other query method of this form.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For intI = 0 To intCount - 1
                        ' A null RMID becomes 0, which matches neither combo. Rows with a null
                        ' Item_Name are skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("RMID")) Then
                            intRMID = CType(mds.Tables(0).Rows(intI)("RMID"), Integer)
                        Else
                            intRMID = 0
                        End If
                        If intRMID = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Item_Name")) Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intI)("Item_Name")))
                            End If
                        ElseIf intRMID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Item_Name")) Then
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(intI)("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Both filters start at '<所有>', so the first queries apply no saler or customer-type
        ' filter.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the detail list: one header row per order carrying its consumption total, followed by
    ''' one row per room entry of that order, then a total row. The loop depends on the query's
    ''' ordering to put each order's header row first.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo ERROR1
        Dim objItem As ListViewItem
        Dim datDate As DateTime
        Dim dblSumValue As Double
        Dim intCount As Integer
        Dim intI As Integer
        Dim intState As Integer
        Dim strRoomNo As String
        Dim strOperateNo As String
        Dim strManName As String
        Dim dblPreSumValue As Double

        Dim lngSumDays As Long
        Dim strOldOrderNo As String
        Dim blnFristRecord As Boolean

        Dim strSiteType As String

        lngSumDays = 0
        intState = 0
        ' Remembers the selected row index so the same position can be reselected after the
        ' reload.
        If ListView1.SelectedItems.Count > 0 Then intState = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        ' The tab is marked as filled before the query runs, and an error below leaves the mark
        ' set.
        TabControl1.Tabs(0).Tag = "1"

        ' First part of the UNION gives one row per order, with SUM(b.Item_Value) over its
        ' consumption lines as SumScore. The constants BListNo 0 and Room_No '' make it sort ahead
        ' of the order's room rows. Because this part joins TR_Consume_List, an order with no
        ' consumption lines gets no row from it.
        sqlstr = "SELECT a.Order_No,0 AS BListNo,a.Custom_Name AS Man_Name,a.MadeTime,a.CheckInTime,a.CheckOutTime,a.SalerName,a.Custom_Type,'' AS Room_No,0 AS Sited_Days," & _
                                     "0 AS Sited_LongFlag,0 AS Sited_TimeFlag,0 AS Sited_FreeFlag,SUM(b.Item_Value)AS SumScore,0 AS Room_BillState FROM TR_Order_Inform a,TR_Consume_List b"
        ' Checked mode keeps orders with Order_State 3 whose ReckonTime lies in the range.
        ' Unchecked mode keeps orders whose Order_State is not 2 and whose CheckInTime lies in the
        ' range. Both bounds are inclusive.
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Order_State=3 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        ' Each filter is added only when its combo holds something other than '<所有>'. The same
        ' pair is repeated after every SELECT of the UNION because each part has its own WHERE.
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If

        ' Grouping by every selected order column yields exactly one row per order.
        sqlstr = sqlstr & " GROUP BY a.Order_No,a.Custom_Name,a.MadeTime,a.CheckInTime,a.CheckOutTime,a.SalerName,a.Custom_Type"

        ' Second part: one row per TR_Order_Room_List entry. SelectRoomTime and Cancel_Date fill
        ' the check-in and check-out columns, and SumScore is 0.
        sqlstr = sqlstr & " UNION SELECT a.Order_No,b.ListNo AS BListNo,b.Man_Name,a.MadeTime,b.SelectRoomTime AS CheckInTime,b.Cancel_Date AS CheckOutTime,a.SalerName,a.Custom_Type,b.Room_No,b.Sited_Days,"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & "b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,0 AS SumScore,b.Room_BillState FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Order_State=3"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            ' In unchecked mode only room entries with Room_BillState 2 or 3 are listed; checked
            ' mode lists every room entry of the matching orders.
            sqlstr = sqlstr & "b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,0 AS SumScore,b.Room_BillState FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3)"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If
        ' The chain filter for this part is appended just before the ORDER BY, which sorts the
        ' whole UNION. Within one Order_No, the header row's empty Room_No sorts ahead of real
        ' room numbers, and the loop below relies on that.
        sqlstr = sqlstr & " AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' " & _
                    " ORDER BY a.Order_No,Room_No,BListNo ASC"


        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' Each row is compared with the previous Order_No. The first row of a new
                    ' order becomes the header and shows the order number; the following rows get
                    ' a blank first column.
                    intCount = intCount - 1
                    strOldOrderNo = ""
                    For intI = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Order_No")) Then
                            strOperateNo = Trim(mds.Tables(0).Rows(intI)("Order_No"))
                        Else
                            strOperateNo = ""
                        End If
                        objItem = New ListViewItem
                        If strOperateNo = strOldOrderNo Then
                            objItem.Text = " "
                            blnFristRecord = False
                        Else
                            objItem.Text = strOperateNo
                            strOldOrderNo = strOperateNo
                            blnFristRecord = True
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Man_Name")) Then
                            strManName = Trim(mds.Tables(0).Rows(intI)("Man_Name"))
                            ' The guest name is passed through main_ParamList.CreateGuestInformPSW
                            ' with a first argument of 0 before it is shown.
                            strManName = main_ParamList.CreateGuestInformPSW(0, strManName)
                            objItem.SubItems.Add(strManName)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Room_No")) Then
                            strRoomNo = Trim(mds.Tables(0).Rows(intI)("Room_No"))
                            ' Empty values are shown as a single space throughout this list.
                            If strRoomNo = "" Then strRoomNo = " "
                            objItem.SubItems.Add(strRoomNo)
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        ' The fourth column holds MadeTime on header rows and the stay type on
                        ' room rows.
                        If blnFristRecord Then
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("MadeTime")) Then
                                datDate = CType(mds.Tables(0).Rows(intI)("MadeTime"), DateTime)
                                objItem.SubItems.Add(datDate.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                        Else
                            ' The stay type starts as '日租' and becomes '钟点' when Sited_TimeFlag >
                            ' 0, or '免费' when Sited_FreeFlag > 0. The free check runs last, so it
                            ' wins when both flags are set. The days are then appended:
                            ' Sited_TimeFlag 1, Sited_FreeFlag 0 and Sited_Days 2 give '钟点,2天'.
                            strSiteType = "日租"
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Sited_TimeFlag")) Then
                                If mds.Tables(0).Rows(intI)("Sited_TimeFlag") > 0 Then strSiteType = "钟点"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Sited_FreeFlag")) Then
                                If mds.Tables(0).Rows(intI)("Sited_FreeFlag") > 0 Then strSiteType = "免费"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Sited_Days")) Then
                                strSiteType = strSiteType & "," & Trim(mds.Tables(0).Rows(intI)("Sited_Days").ToString) & "天"
                                ' Only non-header rows add their Sited_Days to the total. If an
                                ' order's first row is a room row, that row's days are not
                                ' counted.
                                lngSumDays = lngSumDays + mds.Tables(0).Rows(intI)("Sited_Days")
                            Else
                                strSiteType = strSiteType & ", 天"
                            End If
                            objItem.SubItems.Add(strSiteType)
                            ' A room entry with Room_BillState 2 gets the indented '在住' marker in
                            ' the first column instead of the blank.
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Room_BillState")) Then
                                If mds.Tables(0).Rows(intI)("Room_BillState") = 2 Then
                                    objItem.Text = "        在住"
                                End If
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("CheckInTime")) Then
                            datDate = CType(mds.Tables(0).Rows(intI)("CheckInTime"), DateTime)
                            objItem.SubItems.Add(datDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("CheckOutTime")) Then
                            datDate = CType(mds.Tables(0).Rows(intI)("CheckOutTime"), DateTime)
                            objItem.SubItems.Add(datDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Score, saler and customer type are filled only on header rows, which are
                        ' tinted Linen. Room rows get three blank cells so every row has the same
                        ' nine columns.
                        If blnFristRecord Then
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("SumScore")) Then
                                dblSumValue = mds.Tables(0).Rows(intI)("SumScore")
                                ' Running total of the header rows' SumScore values, shown in the
                                ' total row.
                                dblPreSumValue = dblPreSumValue + dblSumValue

                                objItem.SubItems.Add(Trim(dblSumValue.ToString))
                            Else
                                objItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intI)("SalerName")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI)("SalerName")))
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intI)("Custom_Type")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI)("Custom_Type")))
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                            objItem.UseItemStyleForSubItems = True
                            objItem.BackColor = Color.Linen
                        Else
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                        End If
                        ' Button4 passes the order number in Tag and the BListNo in
                        ' SubItems(1).Tag to ShowOrderConsume. Header rows carry BListNo 0.
                        objItem.Tag = Trim(strOperateNo)
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("BListNo")) Then
                            objItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(intI)("BListNo").ToString)
                        Else
                            objItem.SubItems(1).Tag = "0"
                        End If


                        ListView1.Items.Add(objItem)
                    Next

                    ' Total row, added only when the query returned rows. The total Sited_Days
                    ' goes in the fourth column and the summed score in the seventh, matching the
                    ' columns above. Its empty Tag and '合计:' text make Button4 ignore it.
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(lngSumDays.ToString) & "天")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(dblPreSumValue.ToString))

                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")

                    objItem.Tag = ""
                    objItem.SubItems(1).Tag = "0"
                    objItem.UseItemStyleForSubItems = True
                    objItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If


        ' Reselects the remembered index; if the new list is shorter, nothing is selected.
        If ListView1.Items.Count > intState Then
            ListView1.Items.Item(intState).Selected = True
        End If

        Exit Sub
ERROR1:
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the statistics list from one UNION query. MRID 0 rows hold stay counts, MRID 1 rows
    ''' hold consumption sums per Item_Type, and MRID 2 rows hold sums per Item_Name. Consumption
    ''' lines with a zero Item_Value are left out of MRID 1 and 2.
    ''' </summary>
    Private Sub RefreshItemTJ()
        On Error GoTo ERROR1
        Dim objItem As ListViewItem
        Dim dblSumCount As Double
        Dim dblSumValue As Double
        Dim intCount As Integer
        Dim intI As Integer
        Dim intState As Integer
        Dim strOperateNo As String

        Dim dblTmpSumValue As Double
        Dim dblTmpSumCount As Double

        Dim lngZDSumCount As Double

        Dim dblSumDays As Double
        Dim intMRID As Integer
        Dim intPreMRID As Integer

        dblSumDays = 0

        lngZDSumCount = 0
        intState = 0
        If ListView2.SelectedItems.Count > 0 Then intState = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()
        TabControl1.Tabs(1).Tag = "1"


        ' GROUP BY b.Item_Type gives one MRID 1 row per item type, with its summed counts and
        ' amounts.
        sqlstr = "SELECT 1 AS MRID,b.Item_Type AS Item_Name,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If

        sqlstr = sqlstr & " GROUP BY b.Item_Type UNION"

        ' Same filters again, grouped by b.Item_Name for the MRID 2 rows.
        sqlstr = sqlstr & " SELECT 2 AS MRID,b.Item_Name,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If
        sqlstr = sqlstr & " GROUP BY b.Item_Name UNION"

        ' The MRID 0 parts are aggregates without GROUP BY, so each returns exactly one row even
        ' when nothing matches: COUNT gives 0, and SUM gives null, read below as 0. Their constant
        ' SumValue of 3, 2, 1 or 0 is only a sort key. It puts '住房次数' first, then '免费房数', then
        ' '钟点房数', then the two rows with 0 in an order the query does not fix.
        sqlstr = sqlstr & " SELECT 0 AS MRID,'住房次数' AS Item_Name,COUNT(b.ListNo)AS SumCount,3 AS SumValue FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            ' Unchecked mode counts only room entries with Room_BillState 2 or 3, as in the detail
            ' list.
            sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If


        sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'免费房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,2 AS SumValue FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            ' Each count part adds its own flag condition: Sited_FreeFlag=1 here, Sited_TimeFlag=1
            ' for '钟点房数' and Sited_LongFlag=1 for '长包房数'.
            sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_FreeFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_FreeFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If

        sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'钟点房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,1 AS SumValue FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_TimeFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_TimeFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If

        sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'长包房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,0 AS SumValue FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_LongFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_LongFlag=1 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If
        ' '住房天数' sums Sited_Days instead of counting entries.
        sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'住房天数' AS Item_Name,SUM(b.Sited_Days)AS SumCount,0 AS SumValue FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & SqlText(ComboBox2.Text) & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & SqlText(ComboBox1.Text) & "'"
        End If
        ' The sort order drives the grouping loop below: all MRID 0 rows come first, then MRID 1
        ' and MRID 2, each by descending amount.
        sqlstr = sqlstr & " ORDER BY MRID ASC,SumValue DESC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    ' intPreMRID starts at 0, so the MRID 0 rows are added without a separator and
                    ' that block never gets a subtotal. A change of MRID closes the previous group
                    ' with a '小计:' row, but only for groups 1 and 2. It then adds a blank
                    ' separator row tagged 'NotAll' and starts the new group.
                    intPreMRID = 0
                    dblTmpSumCount = 0
                    dblTmpSumValue = 0
                    For intI = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("MRID")) Then
                            intMRID = CType(mds.Tables(0).Rows(intI)("MRID"), Integer)
                        Else
                            intMRID = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Item_Name")) Then
                            strOperateNo = Trim(mds.Tables(0).Rows(intI)("Item_Name"))
                        Else
                            strOperateNo = ""
                        End If
                        ' A blank or null name is shown as '其他*'.
                        If strOperateNo = "" Then strOperateNo = "其他*"

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumCount")) Then
                            dblSumCount = mds.Tables(0).Rows(intI)("SumCount")
                        Else
                            dblSumCount = 0
                        End If

                        ' Hourly room counts are converted to days with
                        ' main_ParamList.m_fltTimeRoomIsDays. The raw count goes to lngZDSumCount,
                        ' and the converted value goes to dblSumDays and to this row's display.
                        ' With 4 hourly rooms and a factor of 0.5, the row shows 2.
                        If strOperateNo = "钟点房数" Then
                            lngZDSumCount = lngZDSumCount + dblSumCount
                            dblSumCount = dblSumCount * main_ParamList.m_fltTimeRoomIsDays
                            dblSumDays = dblSumDays + dblSumCount
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumValue")) Then
                            dblSumValue = mds.Tables(0).Rows(intI)("SumValue")
                        Else
                            dblSumValue = 0
                        End If


                        If intMRID = intPreMRID Then
                            objItem = New ListViewItem
                            objItem.Text = Trim(strOperateNo)
                            ' For MRID 0 the amount column stays blank, because SumValue there is
                            ' only the sort key.
                            If intMRID = 0 Then
                                objItem.SubItems.Add(Trim(dblSumCount.ToString))
                                objItem.SubItems.Add(" ")
                            Else
                                objItem.SubItems.Add(Trim(dblSumCount.ToString))
                                objItem.SubItems.Add(Trim(dblSumValue.ToString))
                            End If
                            ListView2.Items.Add(objItem)

                            ' The group's subtotal accumulates the SumCount and SumValue of each
                            ' of its rows.
                            dblTmpSumCount = dblTmpSumCount + dblSumCount
                            dblTmpSumValue = dblTmpSumValue + dblSumValue

                        Else
                            If intPreMRID > 0 Then
                                objItem = New ListViewItem
                                objItem.Text = "小计:"
                                objItem.SubItems.Add(Trim(dblTmpSumCount.ToString))
                                objItem.SubItems.Add(Trim(dblTmpSumValue.ToString))
                                objItem.BackColor = Color.Linen
                                objItem.UseItemStyleForSubItems = True
                                ListView2.Items.Add(objItem)

                            End If

                            objItem = New ListViewItem
                            objItem.Text = " "
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.Tag = "NotAll"
                            ListView2.Items.Add(objItem)

                            objItem = New ListViewItem
                            objItem.Text = Trim(strOperateNo)
                            If intMRID = 0 Then
                                objItem.SubItems.Add(Trim(dblSumCount.ToString))
                                objItem.SubItems.Add(" ")
                            Else
                                objItem.SubItems.Add(Trim(dblSumCount.ToString))
                                objItem.SubItems.Add(Trim(dblSumValue.ToString))
                            End If
                            ListView2.Items.Add(objItem)

                            ' The new group's running totals start from its first row.
                            dblTmpSumCount = dblSumCount
                            dblTmpSumValue = dblSumValue

                            intPreMRID = intMRID
                        End If
                    Next
                    ' Closes the last group with its subtotal; when only MRID 0 rows came back, no
                    ' subtotal is added.
                    If intPreMRID > 0 Then
                        objItem = New ListViewItem
                        objItem.Text = "小计:"
                        objItem.SubItems.Add(Trim(dblTmpSumCount.ToString))
                        objItem.SubItems.Add(Trim(dblTmpSumValue.ToString))
                        objItem.BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = True
                        ListView2.Items.Add(objItem)
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Row 0 is '住房次数' because of the sort above. Its count is adjusted so hourly rooms count
        ' by their day equivalent: 10 stays including 4 hourly ones, with a factor of 0.5, give 10
        ' - 4 + 2 = 8.
        If ListView2.Items.Count > 0 Then
            dblSumValue = main_ParamList.StringToDouble(ListView2.Items(0).SubItems(1).Text)
            dblSumValue = dblSumValue - lngZDSumCount + dblSumDays
            ListView2.Items(0).SubItems(1).Text = Trim(dblSumValue.ToString)
        End If


        If ListView2.Items.Count > intState Then
            ListView2.Items.Item(intState).Selected = True
        End If

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Clears all three tab marks so every tab is requeried with the current filters. Only the
    ''' visible tab is queried now; the others refill when selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        On Error GoTo ERROR1

        '=== 先去除已经查询过的标记
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then RefreshItemList()
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then RefreshItemTJ()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then RefreshChartDisplay()
        End Select


        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the print setup dialog for the list on the selected tab. Its subtitle is built from
    ''' the date range, both filter combos, the current user and the print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        On Error GoTo ERROR1

        Dim frmL As New frmListViewPrintSet
        With frmL
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 营销员:" & Trim(Me.ComboBox1.Text) & ",客源类型:" & Trim(Me.ComboBox2.Text) & _
                                                ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            ' The report title joins the form caption and the selected tab's text.
            frmL.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text
            ' The tab index picks the list; any other index leaves before the dialog is shown.
            Select Case TabControl1.SelectedTabIndex
                Case 0
                    .m_objListView = ListView1
                Case 1
                    .m_objListView = ListView2
                Case 2
                    .m_objListView = ListView3
                Case Else
                    Exit Sub
            End Select

        End With
        frmL.ShowDialog()

        '=== 报表设置
        If frmL.m_blnSaveConfitFlag = True Then
            If mdlIniFile.ReadReportConfigSub(frmL.m_objListView) = True Then
                frmL.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmL.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmL.Dispose()
        frmL = Nothing
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the selected detail row's order using the Tag values set in RefreshItemList: the order
    ''' number and the row's BListNo, which is 0 for header rows. Empty selections, other tabs and
    ''' the total row are ignored.
    ''' </summary>
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        On Error GoTo ERROR1

        Dim strOrderNo As String
        Dim strGuestNo As String
        strOrderNo = ""
        strGuestNo = "0"

        If TabControl1.SelectedTabIndex = 0 Then

            If ListView1.Items.Count = 0 Then Exit Sub
            If ListView1.SelectedItems.Count = 0 Then Exit Sub

            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strOrderNo = Trim(ListView1.SelectedItems(0).Tag)
            strGuestNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
            If strOrderNo.Length > 0 Then ShowOrderConsume(strOrderNo, strGuestNo, False, False, Nothing, False)
        End If
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens it the same way as Button4.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Handles both filter combos. A change does not requery; it moves focus to Button1, where the
    ''' user runs the query.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo ERROR1
        If m_blnIsFristRefresh = True Then Exit Sub
        Button1.Focus()
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter runs the same query as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Unless main_ParamList.m_blnReportFindLongDay is set, the start cannot be earlier than
    ''' main_ParamList.m_datReportServerDay. An earlier pick keeps its time of day but takes the
    ''' limit day's date, so 08:30:00 on an earlier day becomes 08:30:00 on the limit day. With
    ''' Option Strict Off, the string is converted back to a date on assignment.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ERROR1
        If main_ParamList.m_blnReportFindLongDay = True Then Exit Sub
        If DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
        End If
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The label names the date the range applies to, matching the ReckonTime or CheckInTime filter
    ''' chosen by the same box.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        If CheckBoxX1.Checked Then
            Label1.Text = "结账日期:"
        Else
            Label1.Text = "接待日期:"
        End If
    End Sub

    ''' <summary>
    ''' Fills the chart category combo: '营业合计' first, then the item types of the current chain or
    ''' with a blank Chain_No, then '其他' last. Blank types and '其他' itself are skipped in the loop,
    ''' so '其他' appears once. Other repeated types from the query are added as they come.
    ''' </summary>
    Private Sub InitChartItemType()
        On Error GoTo ERROR1
        Dim intCount As Integer
        Dim intI As Integer
        Dim strItemName As String
        ComboBoxG1.Items.Clear()
        ComboBoxG1.Items.Add("营业合计")

        sqlstr = "SELECT Item_Type FROM TR_Item_Type WHERE (Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intI = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Item_Type")) Then
                            strItemName = Trim(mds.Tables(0).Rows(intI)("Item_Type"))
                            If strItemName = "" Then strItemName = "其他"
                            If strItemName <> "其他" Then
                                ComboBoxG1.Items.Add(strItemName)
                            End If
                        End If

                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBoxG1.Items.Add("其他")
        ComboBoxG1.Text = "营业合计"
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch. GetRandomDataPoints first refills ListView3 for the chosen
    ''' category; then the area and a single series are recreated, and one point is added per
    ''' ListView3 row.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo ERROR1
        TabControl1.Tabs(2).Tag = "1"

        Dim dblValue As Double
        dblValue = GetRandomDataPoints()
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        Chart1.Series.Clear()
        Chart1.Series.Add("金额")
        Chart1.Series(0).IsValueShownAsLabel = True
        ' An unmatched text leaves the series at its default type; ReSetChartType uses the same
        ' mapping.
        Select Case Trim(ComboBoxG2.Text)
            Case "柱状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pyramid
        End Select
        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        ' Axes and grid lines are drawn in a translucent dark grey with alpha 64.
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)

        Chart1.ChartAreas(0).AxisX.Interval = 1
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        Dim intCount As Integer
        Dim intI As Integer
        Dim dblValue1 As Double
        Dim strItemName As String
        intCount = ListView3.Items.Count
        ' The last ListView3 row is the total row and is left out, so the loop stops at Count - 2.
        ' X values are saler names and Y values are the amounts from the third column.
        If intCount > 1 Then
            For intI = 0 To intCount - 2
                strItemName = Trim(ListView3.Items(intI).Text)
                dblValue1 = main_ParamList.StringToDouble(ListView3.Items(intI).SubItems(2).Text)
                Chart1.Series(0).Points.AddXY(strItemName, dblValue1)
            Next
        End If

        Exit Sub
ERROR1:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Fills ListView3 with one row per SalerName, holding the summed item count and amount for the
    ''' category in ComboBoxG1, then a Cyan total row. Unlike the other tabs, it ignores ComboBox1
    ''' and ComboBox2 and uses only the date range, the CheckBoxX1 mode and the chain.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double

        On Error GoTo ERROR1
        Dim dblValue As Double
        Dim dblDataBL As Double
        Dim dblSumCount As Double
        Dim dblSumValue As Double
        Dim intCount As Integer
        Dim intI As Integer
        Dim strName As String
        Dim strTmpItemType As String
        Dim objItem As ListViewItem


        dblDataBL = 0.0
        dblSumCount = 0
        dblSumValue = 0
        dblValue = 0
        ' The table is cleared first, so after a failed query both it and the chart drawn from it
        ' are empty.
        ListView3.Items.Clear()
        strTmpItemType = Trim(ComboBoxG1.Text)
        sqlstr = "SELECT a.SalerName,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM TR_Order_Inform a,TR_Consume_List b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0"
        If CheckBoxX1.Checked Then
            sqlstr = sqlstr & " AND a.Order_State=3"
            sqlstr = sqlstr & " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & " AND a.Order_State<>2"
            sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        ' '其他' matches blank or '其他' item types, '营业合计' applies no type filter, and any other
        ' choice matches that exact type.
        If strTmpItemType = "其他" Then
            sqlstr = sqlstr & " AND (b.Item_Type='' OR b.Item_Type='其他') GROUP BY a.SalerName ORDER BY a.SalerName ASC"
        ElseIf strTmpItemType = "营业合计" Then
            sqlstr = sqlstr & " GROUP BY a.SalerName ORDER BY a.SalerName ASC"
        Else
            sqlstr = sqlstr & " AND b.Item_Type='" & SqlText(strTmpItemType) & "'" & _
                                 " GROUP BY a.SalerName ORDER BY a.SalerName ASC"
        End If

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For intI = 0 To intCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SalerName")) Then
                            strName = Trim(mds.Tables(0).Rows(intI)("SalerName"))
                        Else
                            strName = ""
                        End If
                        ' A blank or null saler name is shown as '其他'.
                        If strName = "" Then strName = "其他"
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumCount")) Then
                            ' dblDataBL is reused: it first holds the row's count for the second
                            ' column, then its amount for the third. Null values show as 0 and add
                            ' nothing to the totals.
                            dblDataBL = mds.Tables(0).Rows(intI)("SumCount")
                            dblSumCount = dblSumCount + dblDataBL
                        Else
                            dblDataBL = 0
                        End If


                        objItem = New ListViewItem
                        objItem.Text = strName
                        objItem.SubItems.Add(Trim(dblDataBL.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("SumValue")) Then
                            dblDataBL = mds.Tables(0).Rows(intI)("SumValue")
                            dblSumValue = dblSumValue + dblDataBL
                        Else
                            dblDataBL = 0
                        End If
                        objItem.SubItems.Add(Trim(dblDataBL.ToString))
                        ListView3.Items.Add(objItem)
                    Next

                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(Trim(dblSumCount.ToString))
                    objItem.SubItems.Add(Trim(dblSumValue.ToString))
                    objItem.BackColor = Color.Cyan
                    objItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        Return -1.0

ERROR1:
        Err.Clear()
        Return dblValue
    End Function

    ''' <summary>
    ''' Lists the chart types that RefreshChartDisplay and ReSetChartType map; these texts must
    ''' match their Case labels exactly.
    ''' </summary>
    Private Sub InitChartType()
        On Error GoTo ERROR1
        ComboBoxG2.Items.Clear()
        ComboBoxG2.Items.Add("柱状图")
        ComboBoxG2.Items.Add("条状图")
        ComboBoxG2.Items.Add("折线图")
        ComboBoxG2.Items.Add("曲线图")
        ComboBoxG2.Items.Add("区域图")
        ComboBoxG2.Items.Add("饼状图")
        ComboBoxG2.Items.Add("圆环图")
        ComboBoxG2.Items.Add("漏斗图")
        ComboBoxG2.Items.Add("金字塔")
        ComboBoxG2.Text = "柱状图"

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Changing the category requeries ListView3 and redraws the chart.
    ''' </summary>
    Private Sub ComboBoxG1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxG1.SelectedIndexChanged
        On Error GoTo ERROR1

        If m_blnIsFristRefresh = True Then Exit Sub

        RefreshChartDisplay()

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Changing the chart type only restyles the existing series, without a new query.
    ''' </summary>
    Private Sub ComboBoxG2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxG2.SelectedIndexChanged
        On Error GoTo ERROR1
        If m_blnIsFristRefresh = True Then Exit Sub
        ReSetChartType()

        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

    Private Sub ReSetChartType()
        On Error GoTo ERROR1
        ' Does nothing until RefreshChartDisplay has created the series.
        If Chart1.Series.Count = 0 Then Exit Sub
        Select Case Trim(ComboBoxG2.Text)
            Case "柱状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pyramid
        End Select
        Exit Sub
ERROR1:
        Err.Clear()
    End Sub

End Class
