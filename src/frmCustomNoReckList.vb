''' <summary>
''' Lists a guest's open orders for the current chain, matched by ID number or by name. The Load
''' handler shows the guest in the caption label and calls RefreshOrderLWJList. That method runs two
''' queries: one for order rows and one for per-order consumption sums, which go into m_mds. It
''' fills ListView1 from the order rows and looks up each order's sums through GetRoomScoreVal,
''' which uses up the m_mds rows it matches. Button1 opens the consumption view for the selected
''' order, and Escape or Button2 closes the form.
''' </summary>
Public Class frmCustomNoReckList
    ''' <summary>
    ''' The caller sets these three public fields before the form loads; Load and both queries read
    ''' them.
    ''' </summary>
    Public m_strManName As String
    Public m_strManIDNo As String
    ''' <summary>
    ''' When True, both queries match a.Man_IDNo against m_strManIDNo; otherwise they match
    ''' a.Man_Name against m_strManName.
    ''' </summary>
    Public m_blnByManIDNo As Boolean
    ''' <summary>
    ''' Holds the per-order sums between the query and the end of the refresh. GetRoomScoreVal
    ''' removes rows from it as it matches them.
    ''' </summary>
    Dim m_mds As DataSet = New DataSet

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmCustomNoReckList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "宾客名称:" & Trim(m_strManName) & "    证件号:" & Trim(m_strManIDNo)
        Call RefreshOrderLWJList()
    End Sub

    Private Sub frmCustomNoReckList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from scratch and keeps the previously selected row index where possible.
    ''' Any runtime error jumps to L0 and is discarded, which can leave the list partly filled.
    ''' </summary>
    Private Sub RefreshOrderLWJList()
        On Error GoTo L0

        Dim strSQL As String
        Dim strSQL2 As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim strOrderNo As String
        Dim dtFormDate As Date
        Dim dtEndDate As Date
        Dim objItem As ListViewItem
        Dim fltScore As Double
        Dim fltPayFor As Double
        Dim strParamSQL(5) As String

        ' The selection index is saved before Clear, because clearing the list discards the
        ' selection.
        k = 0
        If ListView1.SelectedItems.Count > 0 Then
            k = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Both branches escape single quotes in the name or ID by doubling them before splicing
        ' them into the SQL text.
        If m_blnByManIDNo = True Then
            strSQL = "SELECT a.Order_No,a.Man_Name,a.Man_IDNo,b.CheckInTime,b.CheckOutTime,b.Remarks FRom TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
            strSQL = strSQL & " AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0 AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Chain_No='"
            strParamSQL(0) = strSQL
            strParamSQL(1) = Trim(main_ParamList.m_strCurrentChainNo)
            strParamSQL(2) = "' AND a.Man_IDNo='"
            strParamSQL(3) = Replace(Trim(m_strManIDNo), "'", "''")
            strParamSQL(4) = "'"
            strSQL = String.Concat(strParamSQL)
        Else
            strSQL = "SELECT a.Order_No,a.Man_Name,a.Man_IDNo,b.CheckInTime,b.CheckOutTime,b.Remarks FRom TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
            strSQL = strSQL & " AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0 AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Chain_No='"
            strParamSQL(0) = strSQL
            strParamSQL(1) = Trim(main_ParamList.m_strCurrentChainNo)
            strParamSQL(2) = "' AND a.Man_Name='"
            strParamSQL(3) = Replace(Trim(m_strManName), "'", "''")
            strParamSQL(4) = "'"
            strSQL = String.Concat(strParamSQL)
        End If

        ' The second query fills all six elements of strParamSQL, but the first query uses only
        ' elements 0 to 4. The first query must therefore be built first, or element 5's closing
        ' quote would be concatenated onto it.
        If m_blnByManIDNo = True Then
            strSQL2 = "SELECT a.Order_No,SUM(c.Item_Value)AS SumScore,SUM(c.PayFor_Value)AS SumPayFor FRom TR_Order_Room_List a,TR_Order_Inform b,"
            strSQL2 = strSQL2 & " TR_Consume_List c WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0 AND (a.Room_BillState=2 OR a.Room_BillState=3)"
            strParamSQL(0) = strSQL2
            strParamSQL(1) = " AND a.ListNo=c.BListNo AND c.Order_No=b.Order_No AND b.Chain_No='"
            strParamSQL(2) = Trim(main_ParamList.m_strCurrentChainNo)
            strParamSQL(3) = "' AND a.Man_IDNo='"
            strParamSQL(4) = Replace(Trim(m_strManIDNo), "'", "''")
            strParamSQL(5) = "'"
            strSQL2 = String.Concat(strParamSQL)
        Else
            strSQL2 = "SELECT a.Order_No,SUM(c.Item_Value)AS SumScore,SUM(c.PayFor_Value)AS SumPayFor FRom TR_Order_Room_List a,TR_Order_Inform b,"
            strSQL2 = strSQL2 & " TR_Consume_List c WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND b.SelRoomState=2 AND b.TempFlag=0 AND (a.Room_BillState=2 OR a.Room_BillState=3)"
            strParamSQL(0) = strSQL2
            strParamSQL(1) = " AND a.ListNo=c.BListNo AND c.Order_No=b.Order_No AND b.Chain_No='"
            strParamSQL(2) = Trim(main_ParamList.m_strCurrentChainNo)
            strParamSQL(3) = "' AND a.Man_Name='"
            strParamSQL(4) = Replace(Trim(m_strManName), "'", "''")
            strParamSQL(5) = "'"
            strSQL2 = String.Concat(strParamSQL)
        End If

        ' Grouping by every selected column makes each distinct order and guest combination appear
        ' once, even when the guest has several room rows in that order.
        strSQL = strSQL & " GROUP BY a.Order_No,a.Man_Name,a.Man_IDNo,b.CheckInTime,b.CheckOutTime,b.Remarks ORDER BY a.Order_No ASC"
        ' Both result sets come back sorted by Order_No.
        strSQL2 = strSQL2 & " GROUP BY a.Order_No ORDER BY a.Order_No ASC"

        ' The order rows go into mds, and the sums go into m_mds so that GetRoomScoreVal can read
        ' them.
        mds = GetDateSet(strSQL, True, False)
        m_mds = GetDateSet(strSQL2, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    j = j - 1
                    For i = 0 To j
                        objItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            strOrderNo = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                            objItem.Text = strOrderNo
                        Else
                            strOrderNo = ""
                            objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNo")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_IDNo")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) = False Then
                            dtFormDate = CDate(mds.Tables(0).Rows(i).Item("CheckInTime"))
                            ' Mid from position 3 drops the first two year digits, so "yyyy-MM-dd
                            ' HH:mm" is displayed as "yy-MM-dd HH:mm".
                            objItem.SubItems.Add(Mid((dtFormDate.ToString("yyyy-MM-dd HH:mm")), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) = False Then
                            dtEndDate = CDate(mds.Tables(0).Rows(i).Item("CheckOutTime"))
                            objItem.SubItems.Add(Mid((dtEndDate.ToString("yyyy-MM-dd HH:mm")), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' On a match, three columns are filled from that order's sums; otherwise
                        ' all three are left blank.
                        If GetRoomScoreVal(strOrderNo, fltScore, fltPayFor) = True Then
                            objItem.SubItems.Add(Trim(fltScore.ToString))
                            objItem.SubItems.Add(Trim(fltPayFor.ToString))
                            ' The third column is PayFor minus Score. For example, SumScore 300
                            ' and SumPayFor 500 display as 300, 500 and 200.
                            objItem.SubItems.Add(Trim((fltPayFor - fltScore).ToString))
                        Else
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(objItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' The saved index is reselected only if the new list still reaches it. If row 3 was
        ' selected and only 2 rows return, nothing is selected.
        If ListView1.Items.Count > k Then
            ListView1.Items(k).Selected = True
        End If

        ' Clearing m_mds discards any sum rows that no listed order claimed.
        If m_mds Is Nothing = False Then
            m_mds.Clear()
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Scans m_mds linearly for the row whose trimmed Order_No equals p_strOrderNo. It writes
    ''' SumScore and SumPayFor to the ByRef arguments, using 0 for a DBNull sum, and returns True.
    ''' It returns False with the arguments untouched when there is no match or an error occurs.
    ''' </summary>
    Private Function GetRoomScoreVal(ByVal p_strOrderNo As String, ByRef p_fltScore As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo L0

        Dim i As Integer
        Dim j As Integer
        Dim strOrderNo As String

        GetRoomScoreVal = False
        If m_mds Is Nothing = False Then
            If m_mds.Tables.Count > 0 Then
                i = m_mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        If IsDBNull(m_mds.Tables(0).Rows(j).Item("Order_No")) = False Then
                            strOrderNo = Trim(m_mds.Tables(0).Rows(j).Item("Order_No"))
                        Else
                            strOrderNo = ""
                        End If
                        ' A DBNull Order_No is compared as an empty string, so it can match a
                        ' caller that passes "" for an order with a null number.
                        If strOrderNo = p_strOrderNo Then
                            If IsDBNull(m_mds.Tables(0).Rows(j).Item("SumScore")) = False Then
                                p_fltScore = m_mds.Tables(0).Rows(j).Item("SumScore")
                            Else
                                p_fltScore = 0
                            End If
                            If IsDBNull(m_mds.Tables(0).Rows(j).Item("SumPayFor")) = False Then
                                p_fltPayFor = m_mds.Tables(0).Rows(j).Item("SumPayFor")
                            Else
                                p_fltPayFor = 0
                            End If
                            ' The matched row is removed, so a later call for the same order
                            ' number finds nothing and returns False. If one order appears twice
                            ' in the list, only its first row shows sums.
                            m_mds.Tables(0).Rows.RemoveAt(j)
                            Return True
                        End If
                    Next j
                End If
            End If
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        ' Button1 acts only when a row is selected and passes that row's order number to
        ' ShowOrderConsume. Errors from the call are discarded.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            ShowOrderConsume(Trim(ListView1.SelectedItems(0).Text), "0", False, False, Nothing, False)
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
