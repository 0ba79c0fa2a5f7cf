' Keeps the day report's item-selection panel in step with a stored flag string and supplies
' department-based helpers for building report queries. ReadReportConfig parses
' main_ParamList.m_strHotelDayReportItem into the checked state of CheckBoxX1 to CheckBoxX25, and
' SaveReportConfig writes those states back in the same comma-separated order, so the two must
' stay matched box for box. ButtonX2 opens ItemPanel1 and ButtonX3 closes it. ButtonX1 closes it,
' clears m_blnHadRefColumnsFlag and reruns RefreshHotelReport. GetDepartPDNames and
' GetItemDepartIsHad both scan the DepartName column of the first table in m_mds: one builds SQL
' exclusions and the other tests membership. The four non-handler routines trap errors with On
' Error and silently fall back to doing nothing or returning an empty or False result.
Imports DevComponents.DotNetBar

Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "自定义函数"
    ''' <summary>
    ''' Treats the stored string as one-character flags, each followed by one separator, and applies
    ''' them to CheckBoxX1 onward in order. For example, "1,0,1" checks X1, unchecks X2, checks X3
    ''' and leaves X4 to X25 as they were.
    ''' </summary>
    Private Sub ReadReportConfig()
        On Error GoTo L0
        Dim m_strFlag As String
        ' An empty or all-blank setting returns at once, so every box keeps its designer or
        ' previous state.
        Dim m_strticket As String = Trim(main_ParamList.m_strHotelDayReportItem)
        If m_strticket.Length = 0 Then Return

        ' The first flag is applied without a length test, because the empty case has already
        ' returned.
        m_strFlag = Mid(m_strticket, 1, 1)
        If m_strFlag = "0" Then
            CheckBoxX1.Checked = False
        Else
            CheckBoxX1.Checked = True
        End If

        ' Mid from position 3 drops the flag just read and its separator. When only one character
        ' was left, Mid returns an empty string, and that stops every later block.
        m_strticket = Mid(m_strticket, 3)
        ' Each following block runs only while text remains, so a string shorter than 25 flags
        ' updates only the leading boxes.
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX2.Checked = False
            Else
                CheckBoxX2.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX3.Checked = False
            Else
                CheckBoxX3.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX4.Checked = False
            Else
                CheckBoxX4.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX5.Checked = False
            Else
                CheckBoxX5.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX6.Checked = False
            Else
                CheckBoxX6.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX7.Checked = False
            Else
                CheckBoxX7.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX8.Checked = False
            Else
                CheckBoxX8.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX9.Checked = False
            Else
                CheckBoxX9.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX10.Checked = False
            Else
                CheckBoxX10.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX11.Checked = False
            Else
                CheckBoxX11.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX12.Checked = False
            Else
                CheckBoxX12.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX13.Checked = False
            Else
                CheckBoxX13.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX14.Checked = False
            Else
                CheckBoxX14.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX15.Checked = False
            Else
                CheckBoxX15.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX16.Checked = False
            Else
                CheckBoxX16.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX17.Checked = False
            Else
                CheckBoxX17.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX18.Checked = False
            Else
                CheckBoxX18.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX19.Checked = False
            Else
                CheckBoxX19.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX20.Checked = False
            Else
                CheckBoxX20.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX21.Checked = False
            Else
                CheckBoxX21.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "0" Then
                CheckBoxX22.Checked = False
            Else
                CheckBoxX22.Checked = True
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        ' From here the test is reversed. Only "1" checks CheckBoxX23 to CheckBoxX25, whereas
        ' CheckBoxX1 to CheckBoxX22 are checked by any flag other than "0". An unexpected flag
        ' such as "x" therefore checks a box in the first group but unchecks one in this group.
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "1" Then
                CheckBoxX23.Checked = True
            Else
                CheckBoxX23.Checked = False
            End If

            m_strticket = Mid(m_strticket, 3)
        End If
        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "1" Then
                CheckBoxX24.Checked = True
            Else
                CheckBoxX24.Checked = False
            End If

            m_strticket = Mid(m_strticket, 3)
        End If

        If m_strticket.Length > 0 Then

            m_strFlag = Mid(m_strticket, 1, 1)
            If m_strFlag = "1" Then
                CheckBoxX25.Checked = True
                ' Checking CheckBoxX25 from the stored setting also clears m_blnHadRefColumnsFlag,
                ' the same flag ButtonX1 clears before refreshing the report.
                m_blnHadRefColumnsFlag = False
            Else
                CheckBoxX25.Checked = False
            End If


            m_strticket = Mid(m_strticket, 3)
        End If

        Exit Sub
' Errors are discarded, and the boxes already set before the failure keep their new states.
L0:
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Builds one "1" or "0" per box, in CheckBoxX1 to CheckBoxX25 order, joined by commas. The
    ''' result is always 25 flags in 49 characters, for example "1,0,1,..." when only X2 of the
    ''' first three is clear. This is the exact layout ReadReportConfig expects.
    ''' </summary>
    Private Sub SaveReportConfig()
        On Error GoTo L0
        Dim m_strResult As String
        ' The first flag gets no leading comma, so the string starts with a digit that
        ' ReadReportConfig reads at position 1.
        If CheckBoxX1.Checked = True Then
            m_strResult = "1"
        Else
            m_strResult = "0"
        End If
        If CheckBoxX2.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX3.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX4.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX5.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX6.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX7.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX8.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX9.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX10.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX11.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX12.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX13.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX14.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX15.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX16.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX17.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX18.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX19.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX20.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX21.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX22.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX23.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX24.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        If CheckBoxX25.Checked = True Then
            m_strResult = m_strResult & ",1"
        Else
            m_strResult = m_strResult & ",0"
        End If
        ' The setting is assigned only after all 25 flags are built, so an error earlier leaves
        ' the previously stored value unchanged.
        main_ParamList.m_strHotelDayReportItem = m_strResult
        Exit Sub
L0:
        Err.Clear()
    End Sub
#End Region

#Region "窗体"
    ''' <summary>
    ''' Applies the panel choices by hiding the panel, clearing m_blnHadRefColumnsFlag and then
    ''' calling RefreshHotelReport. The flag is therefore already False when the refresh runs.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.ItemPanel1.Visible = False
        m_blnHadRefColumnsFlag = False
        RefreshHotelReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.ItemPanel1.Visible = True

    End Sub

    ''' <summary>
    ''' Hides the panel without refreshing, so the report on screen stays as it was.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.ItemPanel1.Visible = False
    End Sub

#End Region

#Region "自定义函数"
    ''' <summary>
    ''' Returns a chain of SQL conditions, one per non-blank DepartName in the first table of m_mds,
    ''' each excluding an a.Item_Type equal to that name followed by 消费. Each piece begins with "
    ''' And", so the string must be appended after an existing condition. It returns an empty string
    ''' when there is nothing to exclude.
    ''' </summary>
    Private Function GetDepartPDNames() As String
        On Error GoTo L0
        GetDepartPDNames = ""
        ' A missing data set, no tables or no rows all yield an empty string, which adds no
        ' condition at all.
        If Me.m_mds Is Nothing Then Return GetDepartPDNames
        If Me.m_mds.Tables.Count <= 0 Then Return GetDepartPDNames
        If Me.m_mds.Tables(0).Rows.Count <= 0 Then Return GetDepartPDNames
        Dim intCount As Integer
        intCount = Me.m_mds.Tables(0).Rows.Count
        Dim jj As Integer
        Dim m_strResult As String = ""
        Dim strDepartName As String
        For jj = 0 To intCount - 1
            If IsDBNull(Me.m_mds.Tables(0).Rows(jj)("DepartName")) = False Then
                ' Names are trimmed before use, and null or blank values are skipped, so they add
                ' nothing. Repeated names each add their own identical condition.
                strDepartName = Trim(CStr(Me.m_mds.Tables(0).Rows(jj)("DepartName")))
            Else
                strDepartName = ""
            End If
            If strDepartName.Length > 0 Then
                ' Single quotes are doubled to keep the literal intact. For example, a department
                ' named O'Bar adds " And a.Item_Type<>'O''Bar消费'".
                m_strResult = m_strResult & " And a.Item_Type<>'" & Replace(strDepartName, "'", "''") & "消费'"
            End If
        Next
        Return m_strResult
L0:
        ' The function name still holds the empty string here, because the built text is returned
        ' only on success. Any error therefore discards the partial result and returns "".
        Err.Clear()
        Return GetDepartPDNames
    End Function
    ''' <summary>
    ''' Returns True as soon as a row's trimmed DepartName equals p_strItemName. It returns False
    ''' when m_mds is missing or empty, when no row matches, or on any error during the scan.
    ''' </summary>
    Private Function GetItemDepartIsHad(ByVal p_strItemName As String) As Boolean
        On Error GoTo L0
        GetItemDepartIsHad = False
        If Me.m_mds Is Nothing Then Return False
        If Me.m_mds.Tables.Count <= 0 Then Return False
        If Me.m_mds.Tables(0).Rows.Count <= 0 Then Return False
        Dim intCount As Integer
        intCount = Me.m_mds.Tables(0).Rows.Count
        Dim jj As Integer
        Dim strDepartName As String
        For jj = 0 To intCount - 1
            If IsDBNull(Me.m_mds.Tables(0).Rows(jj)("DepartName")) = False Then
                strDepartName = Trim(CStr(Me.m_mds.Tables(0).Rows(jj)("DepartName")))
            Else
                strDepartName = ""
            End If
            ' The argument itself is not trimmed, so a padded name never matches. A null
            ' DepartName is compared as an empty string, so passing "" matches a row with a null
            ' or blank name.
            If strDepartName = p_strItemName Then
                Return True
            End If
        Next

        Return False
L0:
        ' Errors are cleared and reported as no match, so callers cannot tell a failure from an
        ' absent department.
        Err.Clear()
        Return False
    End Function
#End Region

End Class
