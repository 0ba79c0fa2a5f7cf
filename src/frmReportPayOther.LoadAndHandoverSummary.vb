' Builds a shift hand-over summary for the current chain, with one ListView0 row per payment
' method in a fixed order: cash, credit, VIP, hang, ticket, WX, ALI, SM, other. Load, and Button1
' on refresh, fill the columns in sequence: column 1 from the previous hand-over record, column 5
' from this period's takings, column 3 from cashier hand-ins, then column 7 as their balance, so
' the sum must run after the three sources. The period runs from DateTime1 to DateTime2. For a new
' hand-over these start at the last record's end time and end at the server time; for an existing
' one they come from the m_datDef fields. Button0 passes columns 1 and 7 to frmReportPayOtherEdit,
' and once that form reports a save, this form runs Button2's handler, sets its update flag and
' closes. Print check-box choices are restored from main_ParamList on Load and written back on
' FormClosing.
Partial Public Class frmReportPayOther
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Starts a new hand-over record from the rows by fixed index, so ListView0 must hold at least
    ''' nine rows in the order cash, credit, VIP, hang, ticket, WX, ALI, SM, other. A shorter list
    ''' raises an error that lands in errProc.
    ''' </summary>
    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        On Error GoTo errProc

        Dim blnUpdate As Boolean = False

        Dim frmData As New frmReportPayOtherEdit
        frmData.m_blnIsNewFlag = True
        frmData.m_datStartTime = DateTime1.Value
        frmData.m_datEndTime = DateTime2.Value

        ' Each method's balance from column 7 goes into the m_flt*Val fields, and its carried-in
        ' amount from column 1 goes into the m_fltLt* fields below.
        frmData.m_fltCashVal = main_ParamList.StringToDouble(ListView0.Items(0).SubItems(7).Text)
        frmData.m_fltCreditVal = main_ParamList.StringToDouble(ListView0.Items(1).SubItems(7).Text)
        frmData.m_fltVIPVal = main_ParamList.StringToDouble(ListView0.Items(2).SubItems(7).Text)
        frmData.m_fltHangVal = main_ParamList.StringToDouble(ListView0.Items(3).SubItems(7).Text)
        frmData.m_fltTicketVal = main_ParamList.StringToDouble(ListView0.Items(4).SubItems(7).Text)
        frmData.m_fltWXVal = main_ParamList.StringToDouble(ListView0.Items(5).SubItems(7).Text)
        frmData.m_fltALIVal = main_ParamList.StringToDouble(ListView0.Items(6).SubItems(7).Text)
        frmData.m_fltSMVal = main_ParamList.StringToDouble(ListView0.Items(7).SubItems(7).Text)
        frmData.m_fltOtherVal = main_ParamList.StringToDouble(ListView0.Items(8).SubItems(7).Text)

        frmData.m_fltLtCashVal = main_ParamList.StringToDouble(ListView0.Items(0).SubItems(1).Text)
        frmData.m_fltLtCreditVal = main_ParamList.StringToDouble(ListView0.Items(1).SubItems(1).Text)
        frmData.m_fltLtVIPVal = main_ParamList.StringToDouble(ListView0.Items(2).SubItems(1).Text)
        frmData.m_fltLtHangVal = main_ParamList.StringToDouble(ListView0.Items(3).SubItems(1).Text)
        frmData.m_fltLtTicketVal = main_ParamList.StringToDouble(ListView0.Items(4).SubItems(1).Text)
        frmData.m_fltLtWXVal = main_ParamList.StringToDouble(ListView0.Items(5).SubItems(1).Text)
        frmData.m_fltLtALIVal = main_ParamList.StringToDouble(ListView0.Items(6).SubItems(1).Text)
        frmData.m_fltLtSMVal = main_ParamList.StringToDouble(ListView0.Items(7).SubItems(1).Text)
        frmData.m_fltLtOtherVal = main_ParamList.StringToDouble(ListView0.Items(8).SubItems(1).Text)

        ' These are new-record markers: an empty run name and list number "0". The operator is
        ' whatever ComboBox1 shows, which stays "<所有>" unless single-user mode or a selection
        ' changed it.
        frmData.m_strRunName = ""
        frmData.m_strListNo = "0"
        frmData.m_strUserName = Trim(ComboBox1.Text)

        ' When m_blnChangeLtVal is set, a fixed remark goes to the editor, and after a save a
        ' usage note is also written.
        If m_blnChangeLtVal Then
            frmData.m_strRemarks = "调整接班金额"
        Else
            frmData.m_strRemarks = ""
        End If

        ' The dialog is modal, and the editor reports a save through m_blnUpdateFlag, which is
        ' read after it returns.
        frmData.ShowDialog()

        If frmData.m_blnUpdateFlag Then
            blnUpdate = True
            If m_blnChangeLtVal Then
                WriteUsedInform("本次交班时有调整接班金额信息.")
            End If
        End If

        frmData.Dispose()
        frmData = Nothing

        ' Button0 is disabled so it cannot start a second record. Button2's handler then runs with
        ' the new state, and m_blnUpdateFlag, which Load reset to False, is set before closing.
        If blnUpdate Then
            Button0.Enabled = False
            Button2.Enabled = True

            Button2_Click(sender, e)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
' Any error here is shown to the user and the editor is disposed, leaving the form open.
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        If Not frmData Is Nothing Then
            frmData.Dispose()
            frmData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Moves the end of the period to the current server time and recomputes every column in the
    ''' same order as Load. Errors are cleared without a message, so whatever columns were already
    ''' updated stay as they are.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc

        m_datServerTime = GetServerDate()

        DateTime2.Value = m_datServerTime

        RefreshPayForHZ()

        GetHavePayUpValue()

        RefreshPayOtherSum()

        RefreshVIPAndHang()

        RefreshPayForList()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the four print check-box choices in main_ParamList, where Load reads them back the
    ''' next time the form opens.
    ''' </summary>
    Private Sub frmReportPayOther_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errProc

        main_ParamList.m_blnReportPayOtherPrintVIP = CheckBox1.Checked
        main_ParamList.m_blnReportPayOtherPrintHang = CheckBox4.Checked
        main_ParamList.m_blnReportPayOtherPrintList = CheckBox3.Checked
        main_ParamList.m_blnReportPayOtherPrintPOS = CheckBox2.Checked

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape does the same as the close button.
    ''' </summary>
    Private Sub frmReportPayOther_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Load order matters. Value cells are blanked before GetLastPayUpTime writes column 1.
    ''' InitBasicItem clears the combo boxes, so the single-user entries must be added after it.
    ''' </summary>
    Private Sub frmReportPayOther_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc

        InitColtrolColor()

        TextX1.Text = ""
        TextX1.Tag = ""
        TextX1.Visible = False

        m_datServerTime = GetServerDate()

        ' With no earlier hand-over record, this 1900-01-01 start stays in place, so everything up
        ' to the server time is included.
        DateTime1.Value = "1900-01-01"
        DateTime2.Value = m_datServerTime

        CheckBox1.Checked = main_ParamList.m_blnReportPayOtherPrintVIP
        CheckBox4.Checked = main_ParamList.m_blnReportPayOtherPrintHang
        CheckBox3.Checked = main_ParamList.m_blnReportPayOtherPrintList
        CheckBox2.Checked = main_ParamList.m_blnReportPayOtherPrintPOS

        ' For a new hand-over, only Button0 is enabled and the start time moves to the last
        ' recorded EndTime. For an existing record, Label7 shows, and the period and carried-in
        ' amounts come from the stored record m_strDefListNo.
        If m_blnIsNewFlag Then
            Button0.Enabled = True
            Button2.Enabled = False

            Label7.Visible = False

            GetLastPayUpTime()

            DateTime2.Value = m_datServerTime
        Else
            Button0.Enabled = False
            Button2.Enabled = True

            Label7.Visible = True

            GetLastPayUpTime()

            DateTime1.Value = m_datDefStartTime
            DateTime2.Value = m_datDefEndTime
        End If

        InitBasicItem()
        ' In single-user mode, one name is added to both ComboBox1 and ComboBox2 and selected: the
        ' signed-in user for a new hand-over, or m_strDefUserName for an existing one.
        ' RefreshPayForHZ then filters by ComboBox1.Text.
        If m_blnIsNewFlag Then
            If main_ParamList.m_blnReportPayUpOneUser Then
                ComboBox1.Items.Add(Trim(main_ParamList.m_strUserName))
                ComboBox2.Items.Add(Trim(main_ParamList.m_strUserName))
                ComboBox1.Text = Trim(main_ParamList.m_strUserName)
                ComboBox2.Text = Trim(main_ParamList.m_strUserName)
            End If
        Else
            If main_ParamList.m_blnReportPayUpOneUser Then
                ComboBox1.Items.Add(Trim(m_strDefUserName))
                ComboBox2.Items.Add(Trim(m_strDefUserName))
                ComboBox1.Text = Trim(m_strDefUserName)
                ComboBox2.Text = Trim(m_strDefUserName)
            End If
        End If

        ' The order is column 5, then column 3, then column 7 from columns 1, 3 and 5. Running the
        ' sum earlier would total stale cells.
        RefreshPayForHZ()

        GetHavePayUpValue()

        RefreshPayOtherSum()

        RefreshVIPAndHang()

        RefreshPayForList()

        ' TextX1, which was hidden at the top of Load, is enabled only when GetUserLimits grants
        ' "men_bar521".
        If GetUserLimits("men_bar521") = True Then
            TextX1.Enabled = True
        Else
            TextX1.Enabled = False
        End If

        Button2.Enabled = True

        ' Both flags are reset once loading finishes, so a later update flag only comes from a
        ' save through Button0.
        m_blnUpdateFlag = False
        m_blnIsFristRefresh = False

        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prepares ListView0 before any data arrives. Value columns 1, 3, 5 and 7 are set to a single
    ''' space, and shading is set per cell; UseItemStyleForSubItems must be False or the sub-item
    ''' colours are ignored. Each row's Tag is copied to SubItems(1).Tag before being overwritten
    ''' with "Not", so a second run would copy "Not" instead.
    ''' </summary>
    Private Sub InitColtrolColor()
        On Error GoTo errProc

        Dim i As Integer

        For i = 0 To ListView0.Items.Count - 1
            ListView0.Items(i).BackColor = Color.WhiteSmoke
            ListView0.Items(i).SubItems(2).BackColor = Color.WhiteSmoke
            ListView0.Items(i).SubItems(4).BackColor = Color.WhiteSmoke
            ListView0.Items(i).SubItems(6).BackColor = Color.WhiteSmoke
            ListView0.Items(i).SubItems(7).BackColor = Color.OldLace
            ListView0.Items(i).UseItemStyleForSubItems = False

            ListView0.Items(i).SubItems(1).Text = " "
            ListView0.Items(i).SubItems(3).Text = " "
            ListView0.Items(i).SubItems(5).Text = " "
            ListView0.Items(i).SubItems(7).Text = " "

            ListView0.Items(i).SubItems(1).Tag = Trim(ListView0.Items(i).Tag)

            ListView0.Items(i).Tag = "Not"
        Next

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Column 7 is column 1 minus column 3 plus column 5, rounded to two places. For example, 100
    ''' carried in, 80 handed in and 50 taken gives 70. A zero result shows a single space, matching
    ''' the blank cells elsewhere.
    ''' </summary>
    Private Sub RefreshPayOtherSum()
        On Error GoTo errProc

        Dim i As Integer
        Dim fltValue As Double

        For i = 0 To ListView0.Items.Count - 1
            fltValue = (main_ParamList.StringToDouble(ListView0.Items(i).SubItems(1).Text) - main_ParamList.StringToDouble(ListView0.Items(i).SubItems(3).Text))
            fltValue = fltValue + main_ParamList.StringToDouble(ListView0.Items(i).SubItems(5).Text)

            If fltValue = 0 Then
                ListView0.Items(i).SubItems(7).Text = " "
            Else
                ListView0.Items(i).SubItems(7).Text = Trim(Math.Round(fltValue, 2).ToString())
            End If
        Next

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills column 1 from one TR_PayOther_List row, and for a new hand-over also sets the start
    ''' time from it.
    ''' </summary>
    Private Sub GetLastPayUpTime()
        On Error GoTo errProc

        ' A new hand-over reads the highest ListNo for the current chain, whose PayUp_* values
        ' carry into this shift. An existing one reads row m_strDefListNo, with its PayLast_*
        ' columns aliased to the PayUp_* names so one reading block serves both queries.
        If m_blnIsNewFlag Then
            sqlstr = "SELECT EndTime,PayUp_Cash,PayUp_Credit,PayUp_VIP,PayUp_Hang,PayUp_Ticket,PayUp_WX,PayUp_ALI,PayUp_SM,PayUp_Other,PayUp_Sum"
            sqlstr = sqlstr & " FROM TR_PayOther_List WHERE ListNo=(SELECT Max(ListNo) FROM TR_PayOther_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        Else
            sqlstr = "SELECT EndTime,PayLast_Cash AS PayUp_Cash,PayLast_Credit AS PayUp_Credit,PayLast_VIP AS PayUp_VIP,PayLast_Hang AS PayUp_Hang,PayLast_Ticket AS PayUp_Ticket,PayLast_WX AS PayUp_WX,PayLast_ALI AS PayUp_ALI,PayLast_SM AS PayUp_SM,PayLast_Other AS PayUp_Other,PayLast_Sum AS PayUp_Sum"
            sqlstr = sqlstr & " FROM TR_PayOther_List WHERE ListNo=" & Trim(m_strDefListNo)
        End If

        ' mds is a form-level dataset, cleared before the query and again after reading.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        Dim fltValue As Double

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If m_blnIsNewFlag Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("EndTime")
                    End If
                End If

                ' A NULL or zero value leaves the cell at the space set by InitColtrolColor, so
                ' these reads rely on that method having run first.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_Cash")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_Cash")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(0).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_Credit")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_Credit")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(1).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_VIP")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_VIP")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(2).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_Hang")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_Hang")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(3).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_Ticket")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_Ticket")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(4).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_WX")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_WX")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(5).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_ALI")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_ALI")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(6).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_SM")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_SM")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(7).SubItems(1).Text = Trim(fltValue.ToString())

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayUp_Other")) Then
                    fltValue = mds.Tables(0).Rows(0).Item("PayUp_Other")
                Else
                    fltValue = 0
                End If
                If fltValue <> 0 Then ListView0.Items(8).SubItems(1).Text = Trim(fltValue.ToString())
            End If

            mds.Clear()
        End If

        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView1 with the period's payments by payment method and the item statistics
    ''' (frmReportPayUpA.FillPayForHZ), keeps the per-method totals and shows them as this
    ''' shift's takings.
    ''' </summary>
    Private Sub RefreshPayForHZ()
        On Error GoTo ErrorHandle
        Dim intRow As Integer
        ' FillPayForHZ returns per-method totals indexed 0 to 8 in ListView0's row order. An array
        ' shorter than nine raises an error that ends in the message box.
        Dim fltVals() As Double = frmReportPayUpA.FillPayForHZ(ListView1, "PayOtherListNo", ComboBox1.Text, DateTime2.Value, m_blnIsNewFlag, m_strDefListNo)
        m_fltCashVal = fltVals(0) : m_fltCreditVal = fltVals(1) : m_fltVIPVal = fltVals(2) : m_fltHangVal = fltVals(3) : m_fltTicketVal = fltVals(4)
        m_fltWXVal = fltVals(5) : m_fltALIVal = fltVals(6) : m_fltSMVal = fltVals(7) : m_fltOtherVal = fltVals(8)

        ' Column 5 of the hand-over rows is this shift's takings per method, in ListView0's fixed
        ' order.
        For intRow = 0 To 8
            If intRow < ListView0.Items.Count Then
                ListView0.Items(intRow).SubItems(5).Text = IIf(Math.Round(fltVals(intRow), 2) = 0, " ", Trim(Math.Round(fltVals(intRow), 2).ToString))
            End If
        Next
        Exit Sub
ErrorHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Column 3 of the hand-over rows: what the cashiers handed in (TR_PayUp_List) during the
    ''' hand-over period, per method in ListView0's fixed order.
    ''' </summary>
    Private Sub GetHavePayUpValue()
        On Error GoTo ErrorHandle
        Dim lds As DataSet
        ' strCols must follow ListView0's row order, because intRow indexes both the columns and
        ' the rows.
        Dim strCols() As String = {"PayUp_Cash", "PayUp_Credit", "PayUp_VIP", "PayUp_Hang", "PayUp_Ticket", "PayUp_WX", "PayUp_ALI", "PayUp_SM", "PayUp_Other"}
        Dim intRow As Integer
        Dim fltVal As Double
        sqlstr = "SELECT SUM(PayUp_Cash) AS PayUp_Cash,SUM(PayUp_Credit) AS PayUp_Credit,SUM(PayUp_VIP) AS PayUp_VIP,SUM(PayUp_Hang) AS PayUp_Hang,SUM(PayUp_Ticket) AS PayUp_Ticket"
        sqlstr = sqlstr & ",SUM(PayUp_WX) AS PayUp_WX,SUM(PayUp_ALI) AS PayUp_ALI,SUM(PayUp_SM) AS PayUp_SM,SUM(PayUp_Other) AS PayUp_Other FROM TR_PayUp_List"
        ' The start bound is exclusive and the end bound inclusive. A hand-in stamped exactly at
        ' DateTime1 therefore belongs to the period that ended there and is not counted twice.
        sqlstr = sqlstr & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND TradeTime>'" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        lds = GetDateSet(sqlstr, True, False)
        ' A SUM over no matching rows still returns one row of NULLs, which becomes 0 and shows as
        ' a space. Every row also shows a space when lds is Nothing.
        For intRow = 0 To 8
            fltVal = 0
            If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(lds.Tables(0).Rows(0).Item(strCols(intRow))) Then fltVal = Math.Round(CDbl(lds.Tables(0).Rows(0).Item(strCols(intRow))), 2)
            End If
            If intRow < ListView0.Items.Count Then ListView0.Items(intRow).SubItems(3).Text = IIf(fltVal = 0, " ", Trim(fltVal.ToString))
        Next
        Exit Sub
ErrorHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The filter lists: operators and payment methods from the data, item state left open, and
    ''' the sort orders that RefreshPayForList knows.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        Dim lds As DataSet
        Dim intRMID As Integer
        ' ComboBox4 holds the sort orders; ComboBox3 gets only "<所有>".
        ComboBox1.Items.Clear() : ComboBox2.Items.Clear() : ComboBox3.Items.Clear() : ComboBox4.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("操作时间")
        ComboBox4.Items.Add("操作员")
        ComboBox4.Items.Add("单号")
        ComboBox4.Items.Add("房号")
        ComboBox4.Items.Add("项目名称")
        ComboBox4.Items.Add("付款方式")
        ComboBox4.Items.Add("项目单号")
        ' Kind 1 rows are operator names from user groups of this chain or of "<所有>". Kind 2 rows
        ' are payment-method items of this chain or with an empty chain. UNION drops duplicate
        ' names within a kind, and ORDER BY RMID keeps the kinds grouped.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 Then
            For Each row As DataRow In lds.Tables(0).Rows
                ' Rows with a NULL kind or name are skipped. Errors are cleared silently, leaving
                ' whatever entries were already added.
                If IsDBNull(row("RMID")) Or IsDBNull(row("Item_Name")) Then Continue For
                intRMID = CInt(row("RMID"))
                If intRMID = 1 Then
                    ComboBox1.Items.Add(Trim(row("Item_Name").ToString))
                ElseIf intRMID = 2 Then
                    ComboBox2.Items.Add(Trim(row("Item_Name").ToString))
                End If
            Next
        End If
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "操作时间"
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

End Class
