' The form sets up a payment handover report for the current chain. On load it picks the end time
' from the server or hotel date and the start time from the last saved handover. It restores saved
' print and sort options, fills the filter lists, and runs four refresh steps in order. Those
' options are written back when the form closes. Button0 opens the edit form to save a new
' handover, then switches to the print path and closes. SQL text and results go through the shared
' sqlstr and mds, which each query method clears before reuse.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar

Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Starts a new handover record with the edit form. The totals computed by this form go in as
    ''' the current amounts, and the "In" and "Last" amounts start at zero. List number "0" and
    ''' empty names mark the record as not yet saved.
    ''' </summary>
    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        On Error GoTo ErrorHandle
        Dim blnUpdate As Boolean = False
        Dim objFrm As New frmReportPayUpEdit
        objFrm.m_blnIsNewFlag = True
        objFrm.m_datStartTime = Me.DateTime0.Value
        objFrm.m_datEndTime = Me.DateTime1.Value
        objFrm.m_fltCashValIn = 0.0#
        objFrm.m_fltCreditValIn = 0.0#
        objFrm.m_fltVIPValIn = 0.0#
        objFrm.m_fltHangValIn = 0.0#
        objFrm.m_fltTicketValIn = 0.0#
        objFrm.m_fltWXValIn = 0.0#
        objFrm.m_fltALIValIn = 0.0#
        objFrm.m_fltSMValIn = 0.0#
        objFrm.m_fltOtherValIn = 0.0#

        objFrm.m_fltCashVal = m_fltCashVal
        objFrm.m_fltCreditVal = m_fltCreditVal
        objFrm.m_fltVIPVal = m_fltVIPVal
        objFrm.m_fltHangVal = m_fltHangVal
        objFrm.m_fltTicketVal = m_fltTicketVal
        objFrm.m_fltWXVal = m_fltWXVal
        objFrm.m_fltALIVal = m_fltALIVal
        objFrm.m_fltSMVal = m_fltSMVal
        objFrm.m_fltOtherVal = m_fltOtherVal
        objFrm.m_fltCashValLast = 0.0#
        objFrm.m_fltCreditValLast = 0.0#
        objFrm.m_fltVIPValLast = 0.0#
        objFrm.m_fltHangValLast = 0.0#
        objFrm.m_fltTicketValLast = 0.0#
        objFrm.m_fltWXValLast = 0.0#
        objFrm.m_fltALIValLast = 0.0#
        objFrm.m_fltSMValLast = 0.0#
        objFrm.m_fltOtherValLast = 0.0#
        objFrm.m_strRunName = ""
        objFrm.m_strListNo = "0"
        objFrm.m_strUserName = ""
        objFrm.ShowDialog()
        ' The edit form's m_blnUpdateFlag is the only sign that a record was saved. A cancelled
        ' dialog leaves this form open and unchanged.
        If objFrm.m_blnUpdateFlag = True Then
            m_strRunsName = objFrm.m_strRunName
            blnUpdate = True
        End If
        objFrm.Dispose()
        objFrm = Nothing
        ' Only after a save: Button0 is disabled so the same period can't be saved twice, and
        ' Button2 is run with the same arguments. m_blnUpdateFlag is raised before Close, and this
        ' is the only place that sets it True.
        If blnUpdate = True Then
            Button0.Enabled = False
            Button2.Enabled = True
            Button2_Click(sender, e)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Re-runs the refresh steps from the end of Load, in the same order, using the dates currently
    ''' in the pickers.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandle
        Me.InitPayItemList()
        Me.RefreshReckBillList()
        Me.RefreshVIPAndHang()
        Me.RefreshPayForList()
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the options that Load and InitBasicItem read back. CheckBox2 maps to the POS flag and
    ''' CheckBox6 to slot 3 of m_blnReportCheckFlag, so any change must be made here and in Load
    ''' together.
    ''' </summary>
    Private Sub frmReportPayUpC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandle
        main_ParamList.m_blnReportPayUpPrintBill = Me.CheckBox1.Checked
        main_ParamList.m_blnReportPayUpPrintVIP = Me.CheckBox3.Checked
        main_ParamList.m_blnReportPayUpPrintHang = Me.CheckBox4.Checked
        main_ParamList.m_blnReportPayUprPrintPOS = Me.CheckBox2.Checked
        main_ParamList.m_blnReportPayUpReckCount = Me.CheckBox5.Checked
        main_ParamList.m_blnReportCheckFlag(3) = Me.CheckBox6.Checked
        main_ParamList.m_intReportPayUpDefOrderID = Me.ComboBox4.SelectedIndex
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Escape follows the same path as the close button.
    ''' </summary>
    Private Sub frmReportPayUpC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmReportPayUpC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failed date lookup or parse leaves that step and the load goes on. Any later error
        ' jumps to the handler and is cleared, so the remaining steps, including the flag resets,
        ' are silently skipped.
        On Error Resume Next
        ' Type 3 takes the server's current date and time as the end. Other types use the hotel
        ' system date with the night-check time of day.
        If main_ParamList.m_intReportPayUpTypeID = 3 Then
            m_datServerTime = GetServerDate()
            Me.DateTime1.Value = m_datServerTime
        Else
            m_datServerTime = GetHotelSystemDate()
            ' The date is formatted as yyyy-MM-dd, a space and the HH:mm:ss part of
            ' m_datNightCheckTime are appended, and the string converts back to a Date. So the end
            ' falls at the night-check time on the hotel's business date.
            m_datServerTime = m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
            Me.DateTime1.Value = m_datServerTime
        End If
        On Error GoTo ErrorHandle
        ' Sets the start picker before the new/existing branch, so both pickers hold their values
        ' before the lists are filled.
        Me.GetLastPayForTime()
        Me.CheckBox1.Checked = main_ParamList.m_blnReportPayUpPrintBill
        Me.CheckBox3.Checked = main_ParamList.m_blnReportPayUpPrintVIP
        Me.CheckBox4.Checked = main_ParamList.m_blnReportPayUpPrintHang
        Me.CheckBox2.Checked = main_ParamList.m_blnReportPayUprPrintPOS
        Me.CheckBox5.Checked = main_ParamList.m_blnReportPayUpReckCount
        Me.CheckBox6.Checked = main_ParamList.m_blnReportCheckFlag(3)
        ' A new handover can only be saved with Button0. An existing one can only use Button2,
        ' shows Label7, and takes its stored end time over the one computed above.
        If m_blnIsNewFlag = True Then
            Me.Button0.Enabled = True
            Me.Button2.Enabled = False
            Me.Label7.Visible = False
        Else
            Me.Button0.Enabled = False
            Me.Button2.Enabled = True
            Me.Label7.Visible = True
            Me.DateTime1.Value = m_datDefEndTime
        End If
        Me.InitBasicItem()
        Me.InitPayItemList()
        Me.RefreshReckBillList()
        Me.RefreshVIPAndHang()
        Me.RefreshPayForList()
        ' These resets are reached only if every step above succeeded. Otherwise the handler skips
        ' them.
        Me.m_blnUpdateFlag = False
        Me.m_blnIsFristRefresh = False
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the operator filter (ComboBox2), the payment-method filter (ComboBox3) and the sort
    ''' list (ComboBox4). Items are added without clearing, so this runs once, from Load.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox3.Items.Add("<所有>")

        ' The position of each sort option is what FormClosing stores, so reordering these changes
        ' what saved settings restore.
        Me.ComboBox4.Items.Add("操作时间")
        Me.ComboBox4.Items.Add("操作员")
        Me.ComboBox4.Items.Add("单号")
        Me.ComboBox4.Items.Add("房号")
        Me.ComboBox4.Items.Add("项目名称")
        Me.ComboBox4.Items.Add("付款方式")
        Me.ComboBox4.Items.Add("项目单号")

        ' One UNION query returns operators tagged 1 and payment methods tagged 2 for this chain,
        ' or for any chain. Sorting by the tag keeps each group together and alphabetical. Quotes
        ' in the chain number are doubled.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCountNum As Integer
                Dim intRMID As Integer
                intCountNum = mds.Tables(0).Rows.Count
                If intCountNum > 0 Then
                    For i As Integer = 0 To intCountNum - 1
                        ' A null tag becomes 0, which matches neither branch, so that row is
                        ' dropped.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RMID")) Then
                            intRMID = mds.Tables(0).Rows(i).Item("RMID")
                        Else
                            intRMID = 0
                        End If
                        If intRMID = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        ElseIf intRMID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                Me.ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有>"
        Me.ComboBox4.Text = "操作时间"
        ' Index 0 is already shown through Text. An index beyond the seven options throws, and the
        ' handler clears the error.
        If main_ParamList.m_intReportPayUpDefOrderID > 0 Then
            Me.ComboBox4.SelectedIndex = main_ParamList.m_intReportPayUpDefOrderID
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets the start picker. An existing handover keeps m_datDefStartTime. A new one starts where
    ''' the chain's latest handover, by highest ListNo, ended.
    ''' </summary>
    Private Sub GetLastPayForTime()
        On Error GoTo ErrorHandle
        Me.DateTime0.Value = Me.m_datDefStartTime
        If Me.m_blnIsNewFlag = False Then
            Exit Sub
        End If
        ' If there is no earlier handover or its EndTime is null, the start stays at 1900-01-01,
        ' which covers all earlier records.
        Me.DateTime0.Value = "1900-01-01"
        sqlstr = "SELECT EndTime FROM TR_PayUp_List WHERE ListNo=(SELECT MAX(ListNo) FROM TR_PayUp_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                        ' Only the first row is read.
                        Me.DateTime0.Value = mds.Tables(0).Rows(0).Item("EndTime")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

End Class
