' Shows a payment summary for one shop (the current chain) and can hand its figures to an edit
' dialog that creates a new record. On load it fills the lookup combo boxes and builds a fixed
' twelve-row ListView. It then loads the previous amount for each payment method from
' TR_PayUp_List and calls RefreshHotelBusiness, RefreshVIPAndHang and RefreshPayForList. Every
' method that reads or writes the grid addresses rows 0 to 8 by index, so the row order built by
' InitPayItemList must not change. m_blnIsNewFlag chooses between preparing a new record and
' showing an existing one identified by m_strDefListNo. Print options are restored from
' main_ParamList on load and saved back on close, and the query methods share the mds dataset and
' the sqlstr string.
Partial Public Class frmReportPayUpB
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Starts a new record from the figures on screen by passing them, row by row, to
    ''' frmReportPayUpEdit and waiting for it to close. Any runtime error jumps to ErrorHandle,
    ''' which clears it and leaves the form as it was.
    ''' </summary>
    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        On Error GoTo ErrorHandle
        Dim tblnUpdateFlag As Boolean = False

        ' The dialog gets list number "0" and empty run and user names, so it starts from a blank
        ' record and only the amounts and times come from this form.
        Dim tfrmReportPayUpEdit As New frmReportPayUpEdit
        tfrmReportPayUpEdit.m_blnIsNewFlag = True

        ' Start and end time are both the single DateTime1 value, which Load sets to the server
        ' date at the night-check time.
        tfrmReportPayUpEdit.m_datStartTime = DateTime1.Value
        tfrmReportPayUpEdit.m_datEndTime = DateTime1.Value
        ' Column 1 of rows 0 to 8 (the values GetLastHotelVal wrote) feeds the ...ValIn fields;
        ' the row index fixes the payment method, in the order InitPayItemList creates the rows.
        tfrmReportPayUpEdit.m_fltCashValIn = main_ParamList.StringToDouble(ListView1.Items(0).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltCreditValIn = main_ParamList.StringToDouble(ListView1.Items(1).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltVIPValIn = main_ParamList.StringToDouble(ListView1.Items(2).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltHangValIn = main_ParamList.StringToDouble(ListView1.Items(3).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltTicketValIn = main_ParamList.StringToDouble(ListView1.Items(4).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltWXValIn = main_ParamList.StringToDouble(ListView1.Items(5).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltALIValIn = main_ParamList.StringToDouble(ListView1.Items(6).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltSMValIn = main_ParamList.StringToDouble(ListView1.Items(7).SubItems(1).Text)
        tfrmReportPayUpEdit.m_fltOtherValIn = main_ParamList.StringToDouble(ListView1.Items(8).SubItems(1).Text)

        ' Column 3 of the same nine rows feeds the ...Val fields.
        tfrmReportPayUpEdit.m_fltCashVal = main_ParamList.StringToDouble(ListView1.Items(0).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltCreditVal = main_ParamList.StringToDouble(ListView1.Items(1).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltVIPVal = main_ParamList.StringToDouble(ListView1.Items(2).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltHangVal = main_ParamList.StringToDouble(ListView1.Items(3).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltTicketVal = main_ParamList.StringToDouble(ListView1.Items(4).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltWXVal = main_ParamList.StringToDouble(ListView1.Items(5).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltALIVal = main_ParamList.StringToDouble(ListView1.Items(6).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltSMVal = main_ParamList.StringToDouble(ListView1.Items(7).SubItems(3).Text)
        tfrmReportPayUpEdit.m_fltOtherVal = main_ParamList.StringToDouble(ListView1.Items(8).SubItems(3).Text)

        ' Column 4 of the same nine rows feeds the ...ValLast fields.
        tfrmReportPayUpEdit.m_fltCashValLast = main_ParamList.StringToDouble(ListView1.Items(0).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltCreditValLast = main_ParamList.StringToDouble(ListView1.Items(1).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltVIPValLast = main_ParamList.StringToDouble(ListView1.Items(2).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltHangValLast = main_ParamList.StringToDouble(ListView1.Items(3).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltTicketValLast = main_ParamList.StringToDouble(ListView1.Items(4).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltWXValLast = main_ParamList.StringToDouble(ListView1.Items(5).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltALIValLast = main_ParamList.StringToDouble(ListView1.Items(6).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltSMValLast = main_ParamList.StringToDouble(ListView1.Items(7).SubItems(4).Text)
        tfrmReportPayUpEdit.m_fltOtherValLast = main_ParamList.StringToDouble(ListView1.Items(8).SubItems(4).Text)

        tfrmReportPayUpEdit.m_strRunName = ""
        tfrmReportPayUpEdit.m_strListNo = "0"

        tfrmReportPayUpEdit.m_strUserName = ""

        ' ShowDialog blocks until the edit form closes.
        tfrmReportPayUpEdit.ShowDialog()
        ' The update flag and the run name are copied out before Dispose, because the dialog's
        ' fields are not read after it is released.
        tblnUpdateFlag = tfrmReportPayUpEdit.m_blnUpdateFlag
        If tblnUpdateFlag = True Then
            m_strRunsName = tfrmReportPayUpEdit.m_strRunName
        End If
        tfrmReportPayUpEdit.Dispose()
        tfrmReportPayUpEdit = Nothing

        ' When the dialog saved, Button0 is switched off and Button2 on, matching the state Load
        ' uses for an existing record. Button2_Click then runs before the form sets its own
        ' m_blnUpdateFlag and closes.
        If tblnUpdateFlag = True Then
            Button0.Enabled = False
            Button2.Enabled = True

            Call Button2_Click(sender, e)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid and reloads it. InitPayItemList must run first because the later
    ''' calls write into rows by index and would fail on an empty ListView.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandle


        InitPayItemList()
        GetLastHotelVal()

        Call RefreshHotelBusiness()

        Call RefreshVIPAndHang()

        Call RefreshPayForList()
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves the five print and count options into main_ParamList so that the next Load restores
    ''' them. CheckBox2 maps to m_blnReportPayUprPrintPOS and CheckBox3 to
    ''' m_blnReportPayUpPrintList, which is not the numeric order.
    ''' </summary>
    Private Sub frmReportPayUpB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandle
        main_ParamList.m_blnReportPayUpPrintVIP = CheckBox1.Checked
        main_ParamList.m_blnReportPayUpPrintList = CheckBox3.Checked
        main_ParamList.m_blnReportPayUprPrintPOS = CheckBox2.Checked
        main_ParamList.m_blnReportPayUpPrintHang = CheckBox4.Checked
        main_ParamList.m_blnReportPayUpReckCount = CheckBox5.Checked
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub frmReportPayUpB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape takes the same path as Button3, which only closes the form.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)       '退出
    End Sub

    ''' <summary>
    ''' Sets the form up for either a new record or an existing one, then fills the grid using the
    ''' same call order as Button1. If an error stops it part way, m_blnIsFristRefresh stays True
    ''' and m_blnUpdateFlag is not reset.
    ''' </summary>
    Private Sub frmReportPayUpB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandle

        ' m_blnIsFristRefresh stays True only while the first fill below runs and is set to False
        ' at the end of Load.
        m_blnIsFristRefresh = True


        m_datServerTime = GetHotelSystemDate()
        ' Keeps the date part of the server time and replaces its time of day with
        ' m_datNightCheckTime. For example, a server time of 15:20 with a night-check time of
        ' 04:00 becomes 04:00 on the same day.
        m_datServerTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        DateTime1.Value = m_datServerTime

        CheckBox1.Checked = main_ParamList.m_blnReportPayUpPrintVIP
        CheckBox3.Checked = main_ParamList.m_blnReportPayUpPrintList
        CheckBox2.Checked = main_ParamList.m_blnReportPayUprPrintPOS
        CheckBox4.Checked = main_ParamList.m_blnReportPayUpPrintHang
        CheckBox5.Checked = main_ParamList.m_blnReportPayUpReckCount

        ' A new record can only be created (Button0), and an existing one only uses Button2;
        ' Label7 is shown just for an existing record.
        If m_blnIsNewFlag = True Then
            Button0.Enabled = True
            Button2.Enabled = False
            Label7.Visible = False
        Else
            Button0.Enabled = False
            Button2.Enabled = True
            Label7.Visible = True
        End If

        '读取基础信息
        Call InitBasicItem()

        If m_blnIsNewFlag = True Then
            ' For a new record the operator defaults to the logged-in user; otherwise it defaults
            ' to the stored m_strDefUserName. In both cases the name is added to the list again,
            ' so it may appear twice.
            ComboBox2.Items.Add(Trim(main_ParamList.m_strUserName))
            ComboBox2.Text = Trim(main_ParamList.m_strUserName)
        Else
            ComboBox2.Items.Add(Trim(m_strDefUserName))
            ComboBox2.Text = Trim(m_strDefUserName)
        End If

        Call InitPayItemList()
        Call GetLastHotelVal()

        Call RefreshHotelBusiness()

        Call RefreshVIPAndHang()

        Call RefreshPayForList()

        m_blnUpdateFlag = False
        m_blnIsFristRefresh = False

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the three filter combo boxes. "&lt;所有&gt;" is added first so it is the first entry,
    ''' and ComboBox4 gets a fixed list of field names. User names and payment methods come from one
    ''' query.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        Dim tintIsNumeric As Integer = 0
        Dim tintIsNumeric2 As Integer = 0
        '读取基础信息
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("操作时间")
        ComboBox4.Items.Add("操作员")
        ComboBox4.Items.Add("单号")
        ComboBox4.Items.Add("房号")
        ComboBox4.Items.Add("项目名称")
        ComboBox4.Items.Add("付款方式")
        ComboBox4.Items.Add("项目单号")

        ' The UNION tags each row with RMID: 1 for user names from the user and group tables, 2
        ' for payment-method items. A group chain of '<所有>' or an item chain of '' also matches
        ' any shop. Apostrophes in the chain number are doubled so the text stays inside the SQL
        ' literal.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        ' Sorting on RMID first puts all user names before the payment methods, and each group is
        ' sorted by name. UNION also drops duplicate rows.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"

        ' mds is shared with the other query methods, so it is emptied before reuse and cleared
        ' again after reading.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            With mds
                If .Tables.Count > 0 Then
                    Dim tintRowCount As Integer = .Tables(0).Rows.Count
                    Dim tintMaxCol As Integer = .Tables(0).Columns.Count - 1
                    Dim tintRow As Integer
                    Dim tintDataType As Integer
                    If tintRowCount > 0 Then
                        For tintRow = 0 To tintRowCount - 1
                            If IsDBNull(.Tables(0).Rows(tintRow).Item("RMID")) = False Then
                                tintDataType = .Tables(0).Rows(tintRow).Item("RMID")
                            Else
                                ' A null RMID becomes 0, which matches neither branch, so the row
                                ' is skipped. Null names are skipped too.
                                tintDataType = 0
                            End If
                            If tintDataType = 1 Then
                                If IsDBNull(.Tables(0).Rows(tintRow).Item("Item_Name")) = False Then
                                    ComboBox2.Items.Add(Trim(.Tables(0).Rows(tintRow).Item("Item_Name")))
                                End If
                            ElseIf tintDataType = 2 Then
                                If IsDBNull(.Tables(0).Rows(tintRow).Item("Item_Name")) = False Then
                                    ComboBox3.Items.Add(Trim(.Tables(0).Rows(tintRow).Item("Item_Name")))
                                End If
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End With
        End If
        ' The defaults are set after the items are added, so each box shows "<所有>" or the first
        ' field name whether or not the query returned rows.
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "操作时间"

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Resets the running totals and rebuilds the grid. Rows 0 to 8 are the nine payment methods,
    ''' row 9 is the total, row 10 is a blank row tagged "NotAll" and row 11 is a header row. Each
    ''' row has the text column plus four sub-items, giving columns 0 to 4 that the other methods
    ''' index directly.
    ''' </summary>
    Private Sub InitPayItemList()
        On Error GoTo ErrorHandle
        Dim tlvLsv As System.Windows.Forms.ListViewItem
        Dim i As Integer


        ' Only the current-period totals are reset here; the ...Last fields are reset in
        ' GetLastHotelVal.
        m_fltCashVal = 0
        m_fltCreditVal = 0
        m_fltVIPVal = 0
        m_fltHangVal = 0
        m_fltTicketVal = 0
        m_fltWXVal = 0
        m_fltALIVal = 0
        m_fltSMVal = 0
        m_fltOtherVal = 0
        m_fltSumVal = 0
        m_fltHotelSum = 0
        ListView1.Items.Clear()

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "现金"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        ' With UseItemStyleForSubItems False, only the first cell uses the row's cyan colour, and
        ' each sub-item can be coloured on its own.
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "信用卡"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "会员卡"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "挂账"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "抵用券"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "微信"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "支付宝"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "扫码支付"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "其他"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "合计"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        ListView1.Items.Add(tlvLsv)
        ' The total row sets its colour after being added, and UseItemStyleForSubItems is True, so
        ' the whole row is drawn cyan.
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = True

        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = " "
        ' Only this blank spacer row gets the "NotAll" tag; the header row below gets an empty
        ' tag.
        tlvLsv.Tag = "NotAll"
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add(" ")
        ListView1.Items.Add(tlvLsv)

        ' The header row labels column 1 as item amounts and columns 3 and 4 as collection items
        ' and amounts; column 2 is left blank as a gap.
        tlvLsv = New System.Windows.Forms.ListViewItem
        tlvLsv.Text = "1.营业项目统计"
        tlvLsv.Tag = ""
        tlvLsv.SubItems.Add("项目金额")
        tlvLsv.SubItems.Add(" ")
        tlvLsv.SubItems.Add("2.收款项目统计")
        tlvLsv.SubItems.Add("收款金额")
        tlvLsv.BackColor = System.Drawing.Color.Cyan
        tlvLsv.SubItems(1).BackColor = System.Drawing.Color.Cyan
        tlvLsv.SubItems(3).BackColor = System.Drawing.Color.Cyan
        tlvLsv.SubItems(4).BackColor = System.Drawing.Color.Cyan
        tlvLsv.UseItemStyleForSubItems = False
        ListView1.Items.Add(tlvLsv)

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads the nine previous-period amounts into the ...Last fields and writes them, with their
    ''' sum, into column 1 of rows 0 to 9. When no row is found, or the query fails, the zeros set
    ''' first are what appear.
    ''' </summary>
    Private Sub GetLastHotelVal()
        On Error GoTo ErrorHandle
        Dim tintRowCount As Integer
        Dim tintRow As Integer

        m_fltCashValLast = 0
        m_fltCreditValLast = 0
        m_fltVIPValLast = 0
        m_fltHangValLast = 0
        m_fltTicketValLast = 0
        m_fltWXValLast = 0
        m_fltALIValLast = 0
        m_fltSMValLast = 0
        m_fltOtherValLast = 0
        m_fltSumValLast = 0

        If m_blnIsNewFlag = True Then
            ' For a new record, reads the Last_ columns from the shop's row with the highest
            ' ListNo, which is taken as the latest record.
            sqlstr = "SELECT Last_Cash,Last_Credit,Last_VIP,Last_Hang,Last_Ticket,Last_WX,Last_ALI,Last_SM,Last_Other FROM TR_PayUp_List WHERE Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
            sqlstr = sqlstr & "' AND ListNo=(Select Max(ListNo) From TR_PayUp_List WHERE Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        Else
            ' For an existing record, reads the In_ columns of that record and renames them to
            ' Last_ so the reading code below works for both queries. Val turns a non-numeric list
            ' number into 0.
            sqlstr = "SELECT In_Cash AS Last_Cash,In_Credit AS Last_Credit,In_VIP AS Last_VIP,In_Hang AS Last_Hang,In_Ticket AS Last_Ticket,In_WX AS Last_WX,In_ALI AS Last_ALI,In_SM AS Last_SM,In_Other AS Last_Other"
            sqlstr = sqlstr & " FROM TR_PayUp_List WHERE ListNo=" & Val(Trim(m_strDefListNo))
        End If


        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            With mds
                If .Tables.Count > 0 Then
                    tintRowCount = .Tables(0).Rows.Count
                    If tintRowCount > 0 Then
                        ' Each null column becomes 0 so that the sum below never includes a null.
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_Cash")) = False Then
                            m_fltCashValLast = .Tables(0).Rows(0).Item("Last_Cash")
                        Else
                            m_fltCashValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_Credit")) = False Then
                            m_fltCreditValLast = .Tables(0).Rows(0).Item("Last_Credit")
                        Else
                            m_fltCreditValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_VIP")) = False Then
                            m_fltVIPValLast = .Tables(0).Rows(0).Item("Last_VIP")
                        Else
                            m_fltVIPValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_Hang")) = False Then
                            m_fltHangValLast = .Tables(0).Rows(0).Item("Last_Hang")
                        Else
                            m_fltHangValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_Ticket")) = False Then
                            m_fltTicketValLast = .Tables(0).Rows(0).Item("Last_Ticket")
                        Else
                            m_fltTicketValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_WX")) = False Then
                            m_fltWXValLast = .Tables(0).Rows(0).Item("Last_WX")
                        Else
                            m_fltWXValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_ALI")) = False Then
                            m_fltALIValLast = .Tables(0).Rows(0).Item("Last_ALI")
                        Else
                            m_fltALIValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_SM")) = False Then
                            m_fltSMValLast = .Tables(0).Rows(0).Item("Last_SM")
                        Else
                            m_fltSMValLast = 0
                        End If
                        If IsDBNull(.Tables(0).Rows(0).Item("Last_Other")) = False Then
                            m_fltOtherValLast = .Tables(0).Rows(0).Item("Last_Other")
                        Else
                            m_fltOtherValLast = 0
                        End If
                        ' Example: cash 100, WeChat 50 and all other methods 0 give a sum of 150,
                        ' which is shown in the total row (row 9).
                        m_fltSumValLast = m_fltCashValLast + m_fltCreditValLast + m_fltVIPValLast + m_fltHangValLast + m_fltTicketValLast + m_fltWXValLast + m_fltALIValLast + m_fltSMValLast + m_fltOtherValLast
                    End If
                End If
                mds.Clear()
            End With
        End If

        ' These writes run even when the query returned nothing, so the grid then shows 0 for
        ' every method.
        ListView1.Items(0).SubItems(1).Text = Trim(m_fltCashValLast.ToString)
        ListView1.Items(1).SubItems(1).Text = Trim(m_fltCreditValLast.ToString)
        ListView1.Items(2).SubItems(1).Text = Trim(m_fltVIPValLast.ToString)
        ListView1.Items(3).SubItems(1).Text = Trim(m_fltHangValLast.ToString)
        ListView1.Items(4).SubItems(1).Text = Trim(m_fltTicketValLast.ToString)

        ListView1.Items(5).SubItems(1).Text = Trim(m_fltWXValLast.ToString)
        ListView1.Items(6).SubItems(1).Text = Trim(m_fltALIValLast.ToString)
        ListView1.Items(7).SubItems(1).Text = Trim(m_fltSMValLast.ToString)
        ListView1.Items(8).SubItems(1).Text = Trim(m_fltOtherValLast.ToString)
        ListView1.Items(9).SubItems(1).Text = Trim(m_fltSumValLast.ToString)
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

End Class
