' Lets the user browse room-rate rows from TR_Room_Rate_List and preview one row's per-day prices
' on a grid of RateItem cells in PanelRate. The list is filtered by the room type picked in
' ItemPanel1 or by the rate name picked in ItemPanel2, depending on which SuperTab1 tab is active.
' Selecting a ListView1 row runs RefreshRateDayPrice, which stores the row's ListNo in
' m_strRateListNo and passes the start date, base price and ListNo to RefreshRateItem; that loads
' TR_Room_Rate_Day rows into ratres, and GetSelDayPrice looks each cell's date up there. The add,
' edit, delete and auto-set dialogs lead back into RefreshRoomRateList when they report a change,
' and sqlstr, mds and ratres are scratch fields shared by these methods. While m_blnIsFristRef is
' True, the event-driven refreshes are skipped.
Partial Public Class frmRoomRateList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds the rate-code buttons in ItemPanel2 from TR_Basic_Item. It takes names for the
    ''' current chain plus those with an empty Chain_No, sorted by name, and then appends the
    ''' "&lt;所有代码&gt;" placeholder. Every button shares the "RType" option group, so checking one
    ''' unchecks the others.
    ''' </summary>
    Private Sub InitRoomRateName()
        Dim lngTmp As Integer
        On Error GoTo Err_Handle

        '增加按名称排列
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='房价代码' And (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') ORDER BY Item_Name ASC"

        ' Drops rows left in the shared mds by an earlier query before mds is replaced.
        If (mds IsNot Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If (mds.Tables.Count > 0) Then
                lngTmp = mds.Tables(0).Rows.Count
                If (lngTmp > 0) Then
                    Dim i As Integer
                    Dim itmb As DevComponents.DotNetBar.ButtonItem

                    ' Rows whose Item_Name is DBNull are skipped, so the button count can be lower
                    ' than lngTmp.
                    For i = 0 To lngTmp - 1
                        If (Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name"))) Then
                            itmb = New DevComponents.DotNetBar.ButtonItem
                            itmb.OptionGroup = "RType"
                            itmb.Text = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                            ' Only row 0 is pre-checked. If row 0's name is DBNull, no query
                            ' button is checked, and the placeholder isn't either, because lngTmp
                            ' is above zero.
                            If (i = 0) Then
                                itmb.Checked = True
                            End If
                            ItemPanel2.Items.Add(itmb)
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If

        Dim itm As DevComponents.DotNetBar.ButtonItem

        itm = New DevComponents.DotNetBar.ButtonItem
        itm.OptionGroup = "RType"
        itm.Text = "<所有代码>"
        ' lngTmp is still 0 only when no rows came back (Nothing, no table or an empty table), and
        ' then the placeholder becomes the checked default.
        If (lngTmp = 0) Then
            itm.Checked = True
        End If

        ItemPanel2.Items.Add(itm)
        itm = Nothing

        Exit Sub
' Any error ends the method silently. Buttons already added stay in ItemPanel2, and the
' placeholder may never be appended.
Err_Handle:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Reloads ListView1 for the current chain. On tab 0 it filters Room_Type by the ItemPanel1
    ''' selection; on any other tab it filters RateName by the ItemPanel2 selection. A placeholder
    ''' selection leaves that column unfiltered, and rows are sorted by RateName, then Room_Type.
    ''' </summary>
    Private Sub RefreshRoomRateList()
        Dim lngTmp As Integer
        Dim itmx As System.Windows.Forms.ListViewItem
        Dim lngN1 As Long
        Dim lngN2 As Int64

        Dim strRoomType As String
        Dim strRateName As String
        On Error GoTo Err_Handle
        strRoomType = ""
        strRateName = ""
        If (SuperTab1.SelectedTabIndex = 0) Then
            If (ItemPanel1.SelectedItems.Count > 0) Then
                strRoomType = Trim(ItemPanel1.SelectedItems(0).Text)
            Else
                ' With nothing selected in the active panel, ListView1 keeps its old rows and only
                ' the preview grid is hidden.
                Call ClearRateItem()
                Exit Sub
            End If

            ' Empty strRoomType means no Room_Type condition is added below. The same holds for
            ' strRateName on the other tab.
            If (strRoomType = "<所有房型>") Then strRoomType = ""
        Else
            If (ItemPanel2.SelectedItems.Count > 0) Then
                strRateName = Trim(ItemPanel2.SelectedItems(0).Text)
            Else
                Call ClearRateItem()
                Exit Sub
            End If

            If (strRateName = "<所有代码>") Then strRateName = ""
        End If

        '防止串单
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        lngTmp = 0
        ' Remembers the selected row's position, not its ListNo, so after the reload the same
        ' index is reselected even if a different rate now sits there. With no selection it falls
        ' back to index 0.
        If (ListView1.SelectedItems.Count > 0) Then lngTmp = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        sqlstr = "SELECT * FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If (strRateName.Length > 0) Then
            sqlstr = sqlstr & " AND RateName='" & Replace(Trim(strRateName), "'", "''") & "'"
        End If
        If (strRoomType.Length > 0) Then
            sqlstr = sqlstr & " AND Room_Type='" & Replace(Trim(strRoomType), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By RateName ASC,Room_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If (mds.Tables.Count > 0) Then
                lngN1 = mds.Tables(0).Rows.Count
                If (lngN1 > 0) Then
                    ' lngN1 becomes the last row index so the For covers every row; with zero rows
                    ' the loop is skipped entirely.
                    lngN1 = lngN1 - 1
                    For lngN2 = 0 To lngN1
                        ' Columns are RateName, Room_Type, RatePrice, CustomType, NoShow mark,
                        ' DelayRZ, DelayZD and Remarks. SubItems(1) and SubItems(2) are later read
                        ' back as room type and base price, and DBNull cells become a single
                        ' space.
                        itmx = New System.Windows.Forms.ListViewItem()

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("RateName"))) Then
                            itmx.Text = Trim(mds.Tables(0).Rows(lngN2).Item("RateName"))
                        Else
                            itmx.Text = " "
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("Room_Type"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("Room_Type"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("RatePrice"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("RatePrice").ToString)
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("CustomType"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("CustomType"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        ' strRoomType is reused as scratch once the filter is built. The check
                        ' mark shows unless NoShow is a positive number: NoShow = 0 or NULL shows
                        ' √, and NoShow = 1 shows a blank.
                        strRoomType = "√"
                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("NoShow")) AndAlso mds.Tables(0).Rows(lngN2).Item("NoShow") > 0) Then
                            strRoomType = " "
                        End If
                        itmx.SubItems.Add(strRoomType)

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("DelayRZ"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("DelayRZ").ToString)
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("DelayZD"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("DelayZD").ToString)
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("Remarks"))) Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(lngN2).Item("Remarks"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        ' Tag carries ListNo as text, or "0" when NULL. Edit, delete and the price
                        ' preview all read it from here.
                        If (Not IsDBNull(mds.Tables(0).Rows(lngN2).Item("ListNo"))) Then
                            itmx.Tag = Trim(mds.Tables(0).Rows(lngN2).Item("ListNo").ToString)
                        Else
                            itmx.Tag = "0"
                        End If

                        ListView1.Items.Add(itmx)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the remembered index only if it still exists; for example, if index 5 was
        ' selected and only 4 rows return, nothing is selected. Setting Selected raises
        ' SelectedIndexChanged, which redraws the price grid.
        If (ListView1.Items.Count > lngTmp) Then
            ListView1.Items(lngTmp).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        itmx = Nothing

        ' An empty result also hides the preview, so no stale prices remain visible.
        If (ListView1.Items.Count < 1) Then
            Call ClearRateItem()
        End If
        Exit Sub
' On error the wait indicator is still closed, and ListView1 may hold only part of the rows.
Err_Handle:
        itmx = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A room-type click reloads the list unless m_blnIsFristRef is set.
    ''' </summary>
    Private Sub ItemPanel1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel1.ItemClick
        On Error GoTo Err_Handle
        If (m_blnIsFristRef = False) Then
            Call RefreshRoomRateList()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A rate-code click reloads the list unless m_blnIsFristRef is set.
    ''' </summary>
    Private Sub ItemPanel2_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel2.ItemClick
        On Error GoTo Err_Handle
        If (m_blnIsFristRef = False) Then
            Call RefreshRoomRateList()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmRoomRateEdit in add mode with an empty ListNo. The room type is always pre-filled
    ''' from ItemPanel1, even when the rate-name tab is active. The list reloads only if the dialog
    ''' sets m_blnUpdateFlag.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim frmT As frmRoomRateEdit
        Dim strTypeName As String
        '添加

        If (ItemPanel1.SelectedItems.Count > 0) Then
            strTypeName = Trim(ItemPanel1.SelectedItems(0).Text)
        Else
            strTypeName = ""
        End If

        ' The placeholder means no default room type, so the dialog gets an empty string.
        If (strTypeName = "<所有房型>") Then strTypeName = ""

        frmT = New frmRoomRateEdit()
        frmT.m_strListNo = ""
        frmT.m_strDefRoomType = strTypeName
        frmT.m_blnIsNewFlag = True
        frmT.ShowDialog()

        If frmT.m_blnUpdateFlag Then
            Call RefreshRoomRateList()
        End If
        frmT.Dispose()
        frmT = Nothing
    End Sub

    ''' <summary>
    ''' Opens frmRoomRateEdit in edit mode for the selected row, passing its ListNo from Tag and its
    ''' room type from the second column.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmT As frmRoomRateEdit
        '修改
        If (ListView1.SelectedItems.Count < 1) Then
            MsgBox("请选择要修改的房型信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmT = New frmRoomRateEdit()
        frmT.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmT.m_strDefRoomType = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        frmT.m_blnIsNewFlag = False
        frmT.ShowDialog()

        If frmT.m_blnUpdateFlag Then
            Call RefreshRoomRateList()
        End If
        frmT.Dispose()
        frmT = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected rate row by ListNo after the user confirms.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim strTypeName As String
        Dim strListNo As String
        Dim strT As String
        On Error GoTo Err_Handle

        '删除
        If (ListView1.SelectedItems.Count > 0) Then
            strTypeName = Trim(ListView1.SelectedItems(0).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
            strT = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的折扣项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' A row whose RateName was NULL displays a single space, which Trim turns into "", so such
        ' rows can't be deleted here.
        If (Trim(strTypeName) = "") Then
            MsgBox("请选择要删除的折扣项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的折扣项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        Dim blnOK As Boolean

        ' Val then CLng turn the Tag text into a number, so the "0" Tag of a NULL ListNo produces
        ' ListNo=0.
        sqlstr = "Delete From TR_Room_Rate_List WHERE ListNo=" & CLng(Val(Trim(strListNo)))

        blnOK = RunCommSql(sqlstr, True, False, False)
        ' The list reload and the usage-log entry happen only when RunCommSql returns True. The
        ' log text joins rate name and room type with "|".
        If (blnOK) Then
            Call RefreshRoomRateList()
            WriteUsedInform("删除折扣项目:" & strTypeName & "|" & strT)
        End If

        Exit Sub
' Unlike the other handlers in this form, this one shows the error text to the user before
' clearing it.
Err_Handle:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking edits only while ButtonX2 is enabled, so whatever disables that button
        ' also blocks this path.
        If (ButtonX2.Enabled) Then Call ButtonX2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Hands ListView1 itself to the print dialog, so the printout matches the rows and filter
    ''' currently shown.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frmP As frmListViewPrintSet
        frmP = New frmListViewPrintSet()
        frmP.m_objListView = Me.ListView1
        frmP.m_strReportTitle = "折扣类型信息"
        ' The subtitle records the operator name and the moment of printing.
        frmP.m_strReportSubTitle = "操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now()
        frmP.ShowDialog()
        frmP.Dispose()
        frmP = Nothing
    End Sub

    ''' <summary>
    ''' Lays every control in PanelRate out in a grid seven cells wide, starting at (3,1) with
    ''' 2-pixel gaps. Each cell uses RateItem1's size and is hidden, cleared and numbered.
    ''' </summary>
    Private Sub LoadRateItem()
        Dim intTX As Integer                                       '默认高
        Dim intTW As Integer                                       '默认宽
        Dim intPX As Integer
        Dim intPY As Integer
        Dim intID As Integer
        Dim lngCount As Integer                                     '控件数
        Dim lngi As Integer
        Dim itm As RateItem

        On Error GoTo Err_Handle

        intTX = RateItem1.Height                                    '默认高度
        intTW = RateItem1.Width                                     '默认宽度
        intPX = 3                                                   '位于横向的起始位置
        intPY = 1                                                   '位于纵向的起始位置
        intID = 0

        lngCount = PanelRate.Controls.Count
        For lngi = 0 To lngCount - 1
            ' CType requires each control in PanelRate to be a RateItem. Any other control raises
            ' an error, which stops the layout at that point.
            itm = CType(PanelRate.Controls(lngi), RateItem)

            itm.Visible = False
            itm.Left = intPX
            itm.Top = intPY

            intID = intID + 1
            ' m_intItemID equals the control's index in PanelRate.Controls. The double-click
            ' handler uses it to find the cell again.
            itm.m_intItemID = lngi

            itm.ClearItem()
            ' intID counts the cells placed in the current row. With a width of 80, cells sit at x
            ' = 3, 85, 167 and so on; after the seventh (intID = 7), index 7 starts again at x =
            ' 3, one row lower at y = 1 + height + 2.
            If intID < 7 Then
                intPX = intPX + intTW + 2
            Else
                intID = 0
                intPX = 3
                intPY = intPY + intTX + 2
            End If
        Next

        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    '清除显示内容
    Private Sub ClearRateItem()
        ' Hides every grid cell without clearing its content; RefreshRateItem sets content again
        ' before showing cells.
        Dim lngct As Integer
        Dim lngi As Integer
        Dim itm As RateItem
        On Error GoTo Err_Handle
        lngct = PanelRate.Controls.Count
        For lngi = 0 To lngct - 1
            itm = CType(PanelRate.Controls(lngi), RateItem)
            itm.Visible = False
        Next
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    '刷新显示
    Private Sub RefreshRateItem(ByVal p_datStartDay As Date, ByVal p_fltPrice As Double, ByVal p_strRListNo As String)
        ' Fills the grid from a start date. Each cell shows a stored day price, or the base price
        ' when none is stored, and a flag comparing the two.
        Dim strTmp As String
        Dim datStart As Date
        Dim datEnd As Date
        Dim intDay As Integer
        Dim itm As RateItem
        Dim fltPrice As Double
        Dim intFlg As Integer
        Dim intLent As Integer                                       '控件数
        Dim lngi As Integer
        Dim lngDy As Integer
        On Error GoTo Err_Handle

        '先得到当前显示月的所有价格数据
        datEnd = p_datStartDay.AddDays(93)

        ' ratres is emptied first so a failed query can't leave the previous rate's days to be
        ' matched.
        If (ratres IsNot Nothing) Then
            ratres.Clear()
        End If

        ' Fetches stored days from the start date up to 93 days later, inclusive, as yyyy-MM-dd
        ' text. Cells past that window find no match and show the base price.
        strTmp = "SELECT ListNo,RateDay,RatePrice FROM TR_Room_Rate_Day WHERE RateListNo=" & CLng(Val(p_strRListNo)) & " And RateDay>='" & p_datStartDay.ToString("yyyy-MM-dd") & "' And RateDay<='" & datEnd.ToString("yyyy-MM-dd") & "'"
        ratres = GetDateSet(strTmp, True, False)
        datStart = p_datStartDay.Date
        intDay = datStart.DayOfWeek
        intLent = PanelRate.Controls.Count
        ' DayOfWeek counts from Sunday as 0. The first lngDy cells are blanked so the start date
        ' lands under its weekday column; for example, a Wednesday start (3) clears cells 0–2 and
        ' puts the start date in cell 3.
        lngDy = datStart.DayOfWeek                              '然后历遍每个控件,看是否有设置价格
        If lngDy > 0 Then
            For lngi = 0 To lngDy - 1                              '先禁用第一行的单元
                itm = CType(PanelRate.Controls(lngi), RateItem)
                itm.ClearItem()                                     '清空原有显示
                itm.Visible = True
            Next
        End If

        For lngi = lngDy To intLent - 1
            itm = CType(PanelRate.Controls(lngi), RateItem)

            ' intFlg is 1 when the stored price is above the base, 2 when below, and 0 when equal
            ' or when no day is stored.
            If (GetSelDayPrice(datStart, fltPrice) = True) Then
                If fltPrice > p_fltPrice Then
                    intFlg = 1
                ElseIf fltPrice < p_fltPrice Then
                    intFlg = 2
                Else
                    intFlg = 0
                End If
            Else
                fltPrice = p_fltPrice
                intFlg = 0
            End If

            itm.RefreshText(datStart, fltPrice, intDay, intFlg)
            itm.Visible = True
            intDay = intDay + 1                                 '星期顺序增加
            datStart = datStart.AddDays(1)                      '日期增加一天
            ' intDay wraps from 6 back to 0 (Sunday), keeping it in step with the seven-wide rows
            ' LoadRateItem built.
            If intDay > 6 Then intDay = 0                       '如果大于6则表示这是第一天
        Next
        Exit Sub
' An error stops filling; later cells keep whatever they showed before.
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Scans ratres linearly for a RateDay exactly equal to p_datDay and returns its RatePrice
    ''' through p_fltPrice. For duplicate days the first row wins, and a stored RateDay with a time
    ''' part never equals the midnight dates RefreshRateItem passes.
    ''' </summary>
    Private Function GetSelDayPrice(ByVal p_datDay As Date, ByRef p_fltPrice As Double) As Boolean
        Dim datT As Date
        Dim blnOK As Boolean                                        '是否成功
        Dim intLen As Integer
        Dim i As Integer
        On Error GoTo Err_Handle
        blnOK = False
        ' Zeroed first so a False result never returns a stale price. RefreshRateItem then
        ' substitutes the base price anyway.
        p_fltPrice = 0
        If (ratres IsNot Nothing) Then
            If (ratres.Tables.Count > 0) Then
                intLen = ratres.Tables(0).Rows.Count
                If (intLen > 0) Then
                    For i = 0 To intLen - 1                         '检查是否有正在修改的日期
                        If (Not IsDBNull(ratres.Tables(0).Rows(i).Item("RateDay"))) Then
                            datT = ratres.Tables(0).Rows(i).Item("RateDay")
                            If (DateTime.Compare(datT, p_datDay) = 0) Then
                                p_fltPrice = ratres.Tables(0).Rows(i).Item("RatePrice")
                                Return True
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' Reached only when no row matched, so blnOK is still False.
        Return blnOK
Err_Handle:
        Err.Clear()
        Return blnOK
    End Function

#Region "  房价项目  "
    '房间列表
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Deselecting a row also fires this. RefreshRateDayPrice then returns early and the
        ' previous preview stays on screen.
        On Error GoTo Err_Handle
        If (Me.m_blnIsFristRef) Then Exit Sub
        Call RefreshRateDayPrice()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
    '更新显示
    Private Sub RefreshRateDayPrice()
        ' Gathers the selected row's base price, ListNo, rate name and room type, and redraws the
        ' grid from DateTime1's date.
        Dim datS As Date                                                '日期
        Dim fltPrice As Double                                          '基础价格
        Dim strListNo As String                                         '房价组合顺序号
        Dim strRateName As String                                       '房价名称
        Dim strRType As String                                          '房间类型
        On Error GoTo Err_Handle
        If (ListView1.Items.Count < 1) Then Exit Sub
        If (ListView1.SelectedItems.Count < 1) Then Exit Sub
        datS = DateTime1.Value                                  '得到要设置的开始时间
        fltPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
        strListNo = ListView1.SelectedItems(0).Tag
        strRateName = Trim(ListView1.SelectedItems(0).Text)
        strRType = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        ' m_strRateListNo is set before drawing, so a cell double-click edits this row's days; a
        ' NULL ListNo gives "0", which blocks editing.
        m_strRateListNo = strListNo
        LabelT1.Text = strRateName & "——" & strRType & "【房价预览】"
        Call RefreshRateItem(datS, fltPrice, strListNo)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_Handle

        ' Keeps the start date no earlier than 30 days before m_datNowDate; for example, picking
        ' 45 days back snaps to 30 days back. Assigning Value re-enters this handler, which then
        ' passes the check. The grid isn't redrawn here; ButtonX6 does that.
        If DateTime1.Value < m_datNowDate.AddDays(-30) Then
            DateTime1.Value = m_datNowDate.AddDays(-30)
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Redraws the preview for the current row and date on demand.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        '立即显示
        Call RefreshRateDayPrice()
    End Sub

    Private Sub RateItem1_MyDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateItem1.MyDoubleClick, _
        RateItem2.MyDoubleClick, RateItem3.MyDoubleClick, RateItem4.MyDoubleClick, _
        RateItem5.MyDoubleClick, RateItem6.MyDoubleClick, RateItem7.MyDoubleClick, _
        RateItem8.MyDoubleClick, RateItem9.MyDoubleClick, RateItem10.MyDoubleClick, _
        RateItem11.MyDoubleClick, RateItem12.MyDoubleClick, RateItem13.MyDoubleClick, _
        RateItem14.MyDoubleClick, RateItem15.MyDoubleClick, RateItem16.MyDoubleClick, _
        RateItem17.MyDoubleClick, RateItem18.MyDoubleClick, RateItem19.MyDoubleClick, _
        RateItem20.MyDoubleClick, RateItem21.MyDoubleClick, RateItem22.MyDoubleClick, _
        RateItem23.MyDoubleClick, RateItem24.MyDoubleClick, RateItem25.MyDoubleClick, _
        RateItem26.MyDoubleClick, RateItem27.MyDoubleClick, RateItem28.MyDoubleClick, _
        RateItem29.MyDoubleClick, RateItem30.MyDoubleClick, RateItem31.MyDoubleClick, _
        RateItem32.MyDoubleClick, RateItem33.MyDoubleClick, RateItem34.MyDoubleClick, _
        RateItem35.MyDoubleClick, RateItem36.MyDoubleClick, RateItem37.MyDoubleClick, _
        RateItem38.MyDoubleClick, RateItem39.MyDoubleClick, RateItem40.MyDoubleClick, _
        RateItem41.MyDoubleClick, RateItem42.MyDoubleClick, RateItem43.MyDoubleClick, RateItem44.MyDoubleClick, _
        RateItem45.MyDoubleClick, RateItem46.MyDoubleClick, RateItem47.MyDoubleClick, RateItem48.MyDoubleClick, _
        RateItem49.MyDoubleClick, RateItem50.MyDoubleClick, RateItem51.MyDoubleClick, RateItem52.MyDoubleClick, _
        RateItem53.MyDoubleClick, RateItem54.MyDoubleClick, RateItem55.MyDoubleClick, RateItem56.MyDoubleClick, _
        RateItem57.MyDoubleClick, RateItem58.MyDoubleClick, RateItem59.MyDoubleClick, RateItem60.MyDoubleClick, _
        RateItem61.MyDoubleClick, RateItem62.MyDoubleClick, RateItem63.MyDoubleClick, RateItem64.MyDoubleClick, _
        RateItem65.MyDoubleClick, RateItem66.MyDoubleClick, RateItem67.MyDoubleClick, RateItem68.MyDoubleClick, _
        RateItem69.MyDoubleClick, RateItem70.MyDoubleClick, RateItem71.MyDoubleClick, RateItem72.MyDoubleClick, _
        RateItem73.MyDoubleClick, RateItem74.MyDoubleClick, RateItem75.MyDoubleClick, RateItem76.MyDoubleClick, _
        RateItem77.MyDoubleClick, RateItem78.MyDoubleClick, RateItem79.MyDoubleClick, RateItem80.MyDoubleClick, _
        RateItem81.MyDoubleClick, RateItem82.MyDoubleClick, RateItem83.MyDoubleClick, RateItem84.MyDoubleClick, _
        RateItem85.MyDoubleClick, RateItem86.MyDoubleClick, RateItem87.MyDoubleClick, RateItem88.MyDoubleClick, _
        RateItem89.MyDoubleClick, RateItem90.MyDoubleClick, RateItem91.MyDoubleClick
        ' All grid cells share this handler and open the per-day price dialog for the clicked
        ' cell's date.
        Dim frmT As frmRoomRatePriceSet
        On Error GoTo Err_Handle
        ' "0" is the ListNo text of a row with NULL ListNo.
        If (m_strRateListNo = "0") Then
            MsgBox("请先选择要设置价格的折扣类型名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim intZ As Integer
        Dim itm As RateItem
        ' sender is typed Object, so m_intItemID is read late-bound. The value indexes
        ' PanelRate.Controls, which only works while LoadRateItem's numbering still matches the
        ' control order.
        intZ = sender.m_intItemID
        itm = CType(PanelRate.Controls(intZ), RateItem)

        frmT = New frmRoomRatePriceSet
        frmT.m_strRateListNo = m_strRateListNo
        frmT.m_datStartDay = itm.m_datDate
        frmT.ShowDialog()
        ' The grid redraws only when the dialog reports a saved change.
        If (frmT.m_blnUpdateFlag) Then
            Call RefreshRateDayPrice()
        End If
        frmT.Dispose()
        frmT = Nothing
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Switching tabs changes which panel's selection filters the list, so the list is reloaded
    ''' unless m_blnIsFristRef is set.
    ''' </summary>
    Private Sub SuperTab1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTab1.SelectedTabChanged
        On Error GoTo Err_Handle
        If (m_blnIsFristRef = False) Then
            Call RefreshRoomRateList()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Opens the auto-set dialog and reloads the rate list only if it reports an update.
    ''' </summary>
    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        '自动设置房型优先价格
        Dim frmT As frmRateRoomTypeAuto
        On Error GoTo Err_Handle
        frmT = New frmRateRoomTypeAuto()
        frmT.ShowDialog()
        If frmT.m_blnUpdateFlag Then
            Call RefreshRoomRateList()
        End If
        frmT.Dispose()
        frmT = Nothing
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
End Class
