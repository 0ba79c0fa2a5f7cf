' Shows one electronic voucher's record, looked up by list number, in read-only labels and lets
' the operator accept it for use. Load clears the fields, calls RefreshReport to fill them from
' the first TR_Vouchers_Item row, then enables the use button only when the state label reads the
' activated state. The use button rechecks branch, expiry date and the daily time window. An
' expired voucher has its state written back to the table, while a pass sets m_blnUpdateFlag to
' True and closes the form. The time window and the expiry label text are filled by RefreshReport
' and then read by the use check, so RefreshReport must run first.
Option Strict Off
Option Explicit On
Public Class frmVoucherView
    ''' <summary>
    ''' Starts False on load and becomes True only when MButton1_Click accepts the voucher just
    ''' before closing the form.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' RefreshReport trims this and forces it to "0" when it is blank or not a whole number, so the
    ''' query always receives a numeric ListNo.
    ''' </summary>
    Public m_strListNo As String
    Dim m_intSelDays As Integer
    ''' <summary>
    ''' Daily start of the usable window (m_datTime2 is the end). RefreshReport loads these from
    ''' Time1/Time2, or 1900-01-01 00:00 when null, and only their time of day is shown and checked.
    ''' </summary>
    Dim m_datTime1 As Date
    Dim m_datTime2 As Date
    Private Sub frmVoucherView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape and F1 are shortcuts for Close and Use, each only while its button is enabled;
        ' any error is discarded.
        On Error GoTo LineErr

        If e.KeyCode = Keys.Escape Then
            If Button0.Enabled Then Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If MButton1.Enabled Then MButton1_Click(sender, e)
        End If

        Exit Sub
LineErr:
        Err.Clear()
    End Sub

    Private Sub frmVoucherView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strState As String

        Call SetFormIcon(Me)
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
        LabelT9.Text = ""
        LabelT10.Text = ""
        LabelT11.Text = ""
        LabelT12.Text = ""
        LabelT14.Text = ""
        LabelT15.Text = ""
        TextBox1.Text = ""
        m_intSelDays = 0
        ' Placeholder window until RefreshReport reads Time1/Time2; if no voucher row is found,
        ' both stay at the moment of loading.
        m_datTime1 = Now()
        m_datTime2 = m_datTime1

        Call RefreshReport()

        ' The button follows the label text RefreshReport produced, so only the activated state
        ' (Item_State 1) enables use. An empty label, when no row was found, leaves the button as
        ' designed.
        strState = Trim(LabelT5.Text)
        Select Case strState
            Case "登记"
                MButton1.Enabled = False
            Case "激活"
                MButton1.Enabled = True
            Case "使用"
                MButton1.Enabled = False
            Case "取消"
                MButton1.Enabled = False
            Case "过期"
                MButton1.Enabled = False
        End Select
        m_blnUpdateFlag = False
    End Sub

    Private Sub RefreshReport()
        Dim dtmTime As DateTime
        Dim intState As Integer
        Dim dblValue As Double
        Dim strChain As String
        Dim lngListNo As Long
        '-------------------------------------------------------------
        On Error GoTo LineErr
        ' LabelT10 is preset to the 1900-01-01 sentinel so MButton1_Click always has a parsable
        ' end date; a missing or null EndTime therefore reads as long expired.
        LabelT10.Text = "1900-01-01" : m_strListNo = Trim(m_strListNo)
        If m_strListNo = "" Then m_strListNo = "0"
        If Not Long.TryParse(m_strListNo, lngListNo) Then m_strListNo = "0"
        sqlstr = "Select * From TR_Vouchers_Item Where ListNo=" & Trim(m_strListNo)
        If Not mds Is Nothing Then mds.Clear()
        ' Only the first row of the result is used; a null dataset or an empty table leaves the
        ' labels as Load cleared them.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_No"))      '电子券号
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then   '项目类型
                    LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
                Else
                    LabelT2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then  '电子券面额
                    dblValue = mds.Tables(0).Rows(0).Item("Item_Value")
                    LabelT3.Text = Trim(dblValue.ToString)
                Else
                    LabelT3.Text = ""
                End If
                '-----------------------------------------
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Days")) Then   '有效天数
                    m_intSelDays = mds.Tables(0).Rows(0).Item("Item_Days")
                    LabelT4.Text = Trim(m_intSelDays.ToString)
                Else
                    LabelT4.Text = ""
                End If
                '-----------------------------------------
                LabelT5.Text = "登记"
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_State")) Then  '当前状态
                    intState = mds.Tables(0).Rows(0).Item("Item_State")
                    Select Case intState
                        Case 0  '登记
                            LabelT5.Text = "登记"
                        Case 1  '激活
                            LabelT5.Text = "激活"
                        Case 2  '使用
                            LabelT5.Text = "使用"
                        Case 3  '取消
                            LabelT5.Text = "取消"
                        Case 4  '过期
                            LabelT5.Text = "过期"
                    End Select
                End If
                '-----------------------------------------
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then   '登记时间
                    dtmTime = mds.Tables(0).Rows(0).Item("TradeTime")
                    LabelT6.Text = dtmTime.ToString("yyyy-MM-dd")
                Else
                    LabelT6.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then    '登记经办
                    LabelT7.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                Else
                    LabelT7.Text = ""
                End If
                '-----------------------------------------
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartTime")) Then   '激活时间
                    dtmTime = mds.Tables(0).Rows(0).Item("StartTime")
                    ' A year of 1900 marks a time that was never set, so it is shown blank.
                    If dtmTime.Year = 1900 Then
                        LabelT8.Text = ""
                    Else
                        LabelT8.Text = dtmTime.ToString("yyyy-MM-dd HH:mm")
                    End If
                Else
                    LabelT8.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SendMan")) Then    '激活经办
                    LabelT9.Text = Trim(mds.Tables(0).Rows(0).Item("SendMan"))
                Else
                    LabelT9.Text = ""
                End If
                '-----------------------------------------
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then     '有效截止
                    dtmTime = mds.Tables(0).Rows(0).Item("EndTime")
                    ' Unlike the other times, the 1900 sentinel is kept here rather than blanked,
                    ' because MButton1_Click parses this label as the expiry date.
                    If dtmTime.Year = 1900 Then
                        LabelT10.Text = "1900-01-01"
                    Else
                        LabelT10.Text = dtmTime.ToString("yyyy-MM-dd")
                    End If
                Else
                    LabelT10.Text = "1900-01-01"
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedTime")) Then    '使用时间
                    dtmTime = mds.Tables(0).Rows(0).Item("UsedTime")
                    If dtmTime.Year = 1900 Then
                        LabelT11.Text = ""
                    Else
                        LabelT11.Text = dtmTime.ToString("yyyy-MM-dd HH:mm")
                    End If
                Else
                    LabelT11.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedMan")) Then     '使用经办
                    LabelT12.Text = mds.Tables(0).Rows(0).Item("UsedMan")
                Else
                    LabelT12.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then      '会员编号
                    LabelT13.Text = mds.Tables(0).Rows(0).Item("Sub_No")
                Else
                    LabelT13.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then    '所属分店
                    strChain = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                Else
                    strChain = ""
                End If
                ' A blank branch means the voucher is valid at every branch. The label shows the
                ' word for all, which MButton1_Click maps back to blank.
                If Trim(strChain) = "" Then strChain = "所有"
                LabelT14.Text = strChain
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then     '备注说明
                    TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    TextBox1.Text = ""
                End If
                '------------------------------------------------
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time1")) Then
                    m_datTime1 = mds.Tables(0).Rows(0).Item("Time1")
                Else
                    m_datTime1 = CDate("1900-01-01")
                End If
                strChain = m_datTime1.ToString("HH:mm")
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time2")) Then
                    m_datTime2 = mds.Tables(0).Rows(0).Item("Time2")
                Else
                    m_datTime2 = CDate("1900-01-01")
                End If
                strChain = strChain & "至" & m_datTime2.ToString("HH:mm")
                LabelT15.Text = strChain
            End If
            ' Clears the shared dataset so the next query starts empty.
            mds.Clear()
        End If
        Exit Sub
LineErr:
        ' An error stops the filling part-way and is discarded, so earlier labels may hold values
        ' while later ones stay blank.
        Err.Clear()
    End Sub

    Private Sub MButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MButton1.Click
        Dim strChainNo As String
        Dim dtmNow As DateTime, dtmEndTime As DateTime
        Dim dtmTime As DateTime, strTime As String
        '----------------------------------------------------------------
        On Error GoTo LineErr

        strChainNo = Trim(LabelT14.Text)
        If strChainNo = "所有" Then strChainNo = ""

        ' Use is allowed at any branch when the voucher has no branch, otherwise only at the
        ' current branch.
        If strChainNo = "" Or strChainNo = main_ParamList.m_strCurrentChainNo Then
            dtmNow = GetServerDate()        '获取系统时间
            strTime = dtmNow.ToString("HH:mm")  '当前时间
            ' Rebuilds the server's current time of day on the 1900-01-01 date so it compares with
            ' m_datTime1 and m_datTime2 by time alone when those carry that date; for example,
            ' 14:30 becomes 1900-01-01 14:30.
            dtmTime = CDate("1900-01-01 " & strTime)

            '判断有效期是否过期
            dtmEndTime = main_ParamList.StringToDate(LabelT10.Text) '具体日期
            ' Expiry compares whole dates: a voucher ending today is still usable, while one that
            ' ended yesterday is not.
            If dtmEndTime < dtmNow.Date Then    '过期了
                ' Only an activated row (state 1) is moved to expired (4), so rows in other states
                ' are left untouched.
                sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=4 WHERE ListNo=" & Trim(m_strListNo) & " AND Item_State=1"
                RunCommSql(sqlstr, True, False, False)
                MsgBox("该电子券已过期，不能继续使用！", vbOKOnly + vbExclamation, "提示")
                Exit Sub
            End If

            '判断当前时间是否在有效时间范围内
            If dtmTime >= m_datTime1 And dtmTime <= m_datTime2 Then   '有效时间范围内
                m_blnUpdateFlag = True
                Me.Close()
            Else
                MsgBox("该电子券非当前有效营业时段！不能继续使用！", vbOKOnly + vbExclamation, "提示")
            End If
        Else
            MsgBox("该电子券不能在本分店使用！", vbOKOnly + vbExclamation, "提示")
        End If

        Exit Sub
LineErr:
        ' Unlike the other handlers, this one reports errors to the operator, and m_blnUpdateFlag
        ' stays False.
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button0.Click
        ' Closes without setting m_blnUpdateFlag, so the voucher is not accepted.
        Me.Close()
    End Sub
End Class
