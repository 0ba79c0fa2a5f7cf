'编辑经营计划: 一个项目的本月计划(本月记录)与本年计划(当年1月记录), 由 frmReportPlanSet 打开
Public Class frmReportPlanSetEdit
    Public m_strMontyDay As String      '月份 yyyy-MM
    Public m_strItemName As String      '项目名称
    Public m_fltMonthVal As Double      '本月计划
    Public m_fltYearVal As Double       '本年计划
    ''' <summary>
    ''' Reset to False on each Load and set True only after both updates succeed, so the caller can
    ''' read it after the form closes to know whether to reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean   '是否已保存

    Private Sub frmReportPlanSetEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during Load is cleared silently, so the year box may be left blank.
        On Error GoTo L0
        m_blnUpdateFlag = False
        LabelX2.Text = Trim(m_strMontyDay)
        LabelX4.Text = Trim(m_strItemName)
        TextBoxX1.Text = m_fltMonthVal.ToString
        ' 1月的列表不显示本年计划, 所以本年计划从当年1月的记录读出
        sqlstr = "SELECT YearVal FROM TR_RepHotelPlan WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
        & "' And HotelMonth='" & GetYearDate() & "' And ItemName='" & Replace(Trim(m_strItemName), "'", "''") & "'"
        ' If no January row exists, or its YearVal is null, the year box shows the year value the
        ' caller passed in.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("YearVal")) Then
                        m_fltYearVal = CDbl(mds.Tables(0).Rows(0).Item("YearVal"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        TextBoxX2.Text = m_fltYearVal.ToString
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function GetYearDate() As String
        ' Takes the first four characters of the month as the year, so a "yyyy-MM" month always
        ' maps to that year's January row.
        GetYearDate = Mid(Trim(m_strMontyDay), 1, 4) & "-01-01"
    End Function

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim l_strChainNo As String
        Dim l_strItemName As String
        On Error GoTo L0
        If Not IsNumeric(Trim(TextBoxX1.Text)) Or Not IsNumeric(Trim(TextBoxX2.Text)) Then
            MsgBox("计划值必须是数字！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        m_fltMonthVal = CDbl(Trim(TextBoxX1.Text))
        m_fltYearVal = CDbl(Trim(TextBoxX2.Text))
        l_strChainNo = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        l_strItemName = Replace(Trim(m_strItemName), "'", "''")

        ' Invariant culture keeps a dot as the decimal separator in the SQL whatever the locale;
        ' the month row is keyed by the month plus "-01".
        sqlstr = "UPDATE TR_RepHotelPlan SET MonthVal=" & m_fltMonthVal.ToString(Globalization.CultureInfo.InvariantCulture) _
        & " WHERE Chain_No='" & l_strChainNo & "' And HotelMonth='" & Replace(Trim(m_strMontyDay), "'", "''") & "-01' And ItemName='" & l_strItemName & "'"
        ' A failed month update returns before the year update, leaving the flag False and the
        ' form open.
        If Not RunCommSql(sqlstr, True, True, False) Then Exit Sub
        ' For a January month both updates target the same row.
        sqlstr = "UPDATE TR_RepHotelPlan SET YearVal=" & m_fltYearVal.ToString(Globalization.CultureInfo.InvariantCulture) _
        & " WHERE Chain_No='" & l_strChainNo & "' And HotelMonth='" & GetYearDate() & "' And ItemName='" & l_strItemName & "'"
        If Not RunCommSql(sqlstr, True, True, False) Then Exit Sub
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        ' A trapped error is shown and the form stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub
End Class
