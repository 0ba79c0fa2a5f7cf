' Loads per-order room counts for the current chain and lets callers look them up one order at a
' time. Counts cover room-list rows in bill state 0 or 1 and in bill state 2, filtered by the
' form's combo boxes, check-in date range and search box. GetBookSelRoomCount fills m_mds with one
' row per order. GetOrderSelRoomCount and GetRoomScoreVal scan table 0 of that shared DataSet and
' remove each row they match, so a row is handed out once. All three methods swallow errors, so a
' failure shows only as missing rows or a False result.
Option Strict Off
Option Explicit On 

Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.Editors
Imports DevComponents.Editors.ComboItem

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Start of the check-in range; only its date part goes into the query, so the range begins at
    ''' 00:00:00 of that day.
    ''' </summary>
    Friend WithEvents DateTimeB1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' End of the check-in range, compared with its full date and time.
    ''' </summary>
    Friend WithEvents DateTimeB2 As DevComponents.Editors.DateTimeAdv.DateTimeInput

    ''' <summary>
    ''' Filled by GetBookSelRoomCount and read by the lookup functions, which delete the rows they
    ''' return, so it must be reloaded before an order can be answered again.
    ''' </summary>
    Dim m_mds As DataSet '--预订信息

    ''' <summary>
    ''' Builds a two-branch query: one branch counts each order's room-list rows in Room_BillState 0
    ''' or 1, the other counts rows in state 2, each putting 0 in the other column. Only orders in
    ''' the current chain with Order_State 0 are counted, and the result replaces m_mds.
    ''' </summary>
    Private Sub GetBookSelRoomCount()
        On Error GoTo ErrorHand

        sqlstr = "SELECT t.Order_No,SUM(BookCount)AS SumBCount,SUM(SitedCount)AS SumSCount FROM ("

        sqlstr = sqlstr & " SELECT a.Order_No,COUNT(b.ListNo)AS BookCount,0 AS SitedCount FROM TR_Order_Room_List b,TR_Order_Inform a WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (b.Room_BillState=0 OR b.Room_BillState=1) AND a.Order_State=0"

        ' "<所有>" in any combo means no filter on that column; any other value has its single
        ' quotes doubled before it is put into the SQL text.
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If
        ' The dates are written as text literals; the lower bound carries no time, so it stands
        ' for midnight of the chosen day.
        sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTimeB1.Value.ToString("yyyy-MM-dd") & "' AND a.CheckInTime<='" & DateTimeB2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        Dim strSearchText As String
        ' Quotes are doubled here; a box that is empty after trimming adds no search condition.
        strSearchText = Trim(TextBox1.Text).Replace("'", "''")
        If strSearchText.Length > 0 Then
            Select Case Trim(ComboBox2.Text)
                Case "<所有>"
                    ' With "<所有>" the text is tried against every searchable column at once: the
                    ' order number as a suffix match, member and agreement numbers as exact
                    ' matches, and the rest as contains matches.
                    sqlstr = sqlstr & " AND (a.Order_No LIKE '%" + strSearchText + "' OR a.Custom_Name LIKE '%" + strSearchText + "%' OR a.Book_LinkMan LIKE '%" + strSearchText + "%'"
                    sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" + strSearchText + "%' OR a.Vip_SubNo='" + strSearchText + "' OR a.Custom_No='" + strSearchText + "'"
                    sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" + strSearchText + "%' OR a.Remarks LIKE '%" + strSearchText + "%')"
                Case "单号"
                    ' The order number is matched only at its end, so "123" finds "A0123" but not
                    ' "1234".
                    sqlstr = sqlstr & " AND (a.Order_No LIKE '%" + strSearchText + "')"
                Case "名称"
                    sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" + strSearchText + "%' OR a.Book_LinkMan LIKE '%" + strSearchText + "%')"
                Case "会员号"
                    sqlstr = sqlstr & " AND (a.Vip_SubNo='" + strSearchText + "')"
                Case "协议号"
                    sqlstr = sqlstr & " AND (a.Custom_No='" + strSearchText + "')"
                Case "联系人"
                    sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" + strSearchText + "%')"
                Case "联系电话"
                    sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" + strSearchText + "%')"
                Case "公司名称"
                    sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" + strSearchText + "%')"
                Case "备注说明"
                    sqlstr = sqlstr & " AND (a.Remarks LIKE '%" + strSearchText + "%')"
            End Select
        End If
        ' Grouping gives at most one row per order from this branch.
        sqlstr = sqlstr & " GROUP BY a.Order_No"

        ' The second branch repeats every filter of the first, so both counts of an order come
        ' from the same orders; only the bill state differs.
        sqlstr = sqlstr & " UNION SELECT a.Order_No,0 AS BookCount,COUNT(b.ListNo)AS SitedCount FROM TR_Order_Room_List b,TR_Order_Inform a WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Room_BillState=2 AND a.Order_State=0"

        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " AND a.CheckInTime>='" & DateTimeB1.Value.ToString("yyyy-MM-dd") & "' AND a.CheckInTime<='" & DateTimeB2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' Recomputed from the same box, so it equals the first branch's value.
        strSearchText = Trim(TextBox1.Text).Replace("'", "''")
        If strSearchText.Length > 0 Then
            Select Case Trim(ComboBox2.Text)
                Case "<所有>"
                    sqlstr = sqlstr & " AND (a.Order_No LIKE '%" + strSearchText + "' OR a.Custom_Name LIKE '%" + strSearchText + "%' OR a.Book_LinkMan LIKE '%" + strSearchText + "%'"
                    sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" + strSearchText + "%' OR a.Vip_SubNo='" + strSearchText + "' OR a.Custom_No='" + strSearchText + "'"
                    sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" + strSearchText + "%' OR a.Remarks LIKE '%" + strSearchText + "%')"
                Case "单号"
                    sqlstr = sqlstr & " AND (a.Order_No LIKE '%" + strSearchText + "')"
                Case "名称"
                    sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" + strSearchText + "%' OR a.Book_LinkMan LIKE '%" + strSearchText + "%')"
                Case "会员号"
                    sqlstr = sqlstr & " AND (a.Vip_SubNo='" + strSearchText + "')"
                Case "协议号"
                    sqlstr = sqlstr & " AND (a.Custom_No='" + strSearchText + "')"
                Case "联系人"
                    sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" + strSearchText + "%')"
                Case "联系电话"
                    sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" + strSearchText + "%')"
                Case "公司名称"
                    sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" + strSearchText + "%')"
                Case "备注说明"
                    sqlstr = sqlstr & " AND (a.Remarks LIKE '%" + strSearchText + "%')"
            End Select
        End If
        ' The outer grouping adds an order's two branch rows into one row with SumBCount and
        ' SumSCount. For example, 3 rows in state 0 or 1 and 2 rows in state 2 give 3 and 2, and
        ' an order with rows in only one state gets 0 in the other column.
        sqlstr = sqlstr & " GROUP BY a.Order_No) t GROUP BY t.Order_No"

        ' The old DataSet is emptied before it is replaced; if GetDateSet fails, m_mds keeps this
        ' emptied set.
        If Not (m_mds Is Nothing) Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)
        Exit Sub
ErrorHand:
        ' The error is dropped and the sub ends, so callers see no error, only whatever m_mds
        ' holds.
        Err.Clear() '跳过错误
    End Sub

    ''' <summary>
    ''' Finds an order's counts by a linear scan that compares each row's trimmed Order_No with
    ''' p_strOrderNo as passed, so the caller should pass it already trimmed. On a match the ByRef
    ''' arguments get the counts, with DBNull read as 0, and True is returned; otherwise they are
    ''' left unchanged.
    ''' </summary>
    Private Function GetOrderSelRoomCount(ByVal p_strOrderNo As String, ByRef p_intBSelCount As Integer, ByRef p_intSSelCount As Integer) As Boolean
        On Error GoTo ErrorHand
        ' False is the result for a missing DataSet, no matching row, or any error.
        GetOrderSelRoomCount = False
        If Not m_mds Is Nothing AndAlso m_mds.Tables.Count > 0 Then
            With m_mds.Tables(0)
                Dim i, intRowCnt As Integer
                intRowCnt = .Rows.Count
                If intRowCnt > 0 Then
                    Dim strOrderNo As String
                    For i = 0 To intRowCnt - 1
                        If Not IsDBNull(.Rows(i).Item("Order_No")) Then
                            ' A null order number becomes an empty string, so it matches only an
                            ' empty p_strOrderNo.
                            strOrderNo = Trim(.Rows(i).Item("Order_No"))
                        Else
                            strOrderNo = ""
                        End If
                        If strOrderNo = p_strOrderNo Then
                            '取得相关的数量信息
                            If Not IsDBNull(.Rows(i).Item("SumBCount")) Then
                                p_intBSelCount = CInt(.Rows(i).Item("SumBCount"))
                            Else
                                p_intBSelCount = 0
                            End If
                            If Not IsDBNull(.Rows(i).Item("SumSCount")) Then
                                p_intSSelCount = CInt(.Rows(i).Item("SumSCount"))
                            Else
                                p_intSSelCount = 0
                            End If
                            ' Removing the matched row means a second call for the same order
                            ' returns False; the function returns at once, so the shifted indexes
                            ' are never used.
                            .Rows.RemoveAt(i)
                            Return True
                        End If
                    Next
                End If
            End With
        End If
        Exit Function
ErrorHand:
        ' Any error ends with the False set at entry, though a ByRef count may already have been
        ' written.
        Err.Clear() '跳过错误
        Exit Function
    End Function

    ''' <summary>
    ''' Uses the same scan-and-remove pattern as GetOrderSelRoomCount, but a row must match both the
    ''' order number and the list number, and SumScore and SumPayFor are read into the Double
    ''' arguments. It relies on table 0 of m_mds having ListNo, SumScore and SumPayFor columns.
    ''' </summary>
    Private Function GetRoomScoreVal(ByVal p_strOrderNo As String, ByVal p_strListNo As String, ByRef p_fltScore As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo ErrorHand
        GetRoomScoreVal = False
        If Not m_mds Is Nothing AndAlso m_mds.Tables.Count > 0 Then
            With m_mds.Tables(0)
                Dim i, intRowCnt As Integer
                intRowCnt = .Rows.Count
                If intRowCnt > 0 Then
                    Dim strOrderNo, strListNo As String
                    For i = 0 To intRowCnt - 1
                        If Not IsDBNull(.Rows(i).Item("Order_No")) Then
                            strOrderNo = Trim(.Rows(i).Item("Order_No"))
                        Else
                            strOrderNo = ""
                        End If
                        If Not IsDBNull(.Rows(i).Item("ListNo")) Then
                            ' ListNo goes through ToString before Trim, so a numeric column
                            ' compares as text; for example, 5 matches "5".
                            strListNo = Trim(.Rows(i).Item("ListNo").ToString)
                        Else
                            strListNo = ""
                        End If
                        ' VB And evaluates both sides; a row matches only when both trimmed values
                        ' equal the arguments as passed.
                        If strOrderNo = p_strOrderNo And strListNo = p_strListNo Then
                            '取得相关的数量信息
                            If Not IsDBNull(.Rows(i).Item("SumScore")) Then
                                p_fltScore = CDbl(.Rows(i).Item("SumScore"))
                            Else
                                p_fltScore = 0.0#
                            End If
                            If Not IsDBNull(.Rows(i).Item("SumPayFor")) Then
                                p_fltPayFor = CDbl(.Rows(i).Item("SumPayFor"))
                            Else
                                p_fltPayFor = 0.0#
                            End If
                            ' The match is consumed as in GetOrderSelRoomCount, so each order and
                            ' list pair is returned once per load.
                            .Rows.RemoveAt(i)
                            Return True
                        End If
                    Next
                End If
            End With
        End If
        Exit Function
ErrorHand:
        ' Any error, including a column that table 0 lacks, ends with False.
        Err.Clear() '跳过错误
        Exit Function
    End Function


End Class
