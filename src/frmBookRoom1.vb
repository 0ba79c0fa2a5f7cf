' Written for this build: stands in for frmBookRoom1.ListSomeRoomStyleGuestInform, which
' frmBookRoomEdit calls on the class name but the first commit lacks. It lists the guests of one
' booked room line (TR_Order_Room_List: the main guest and roommates A and B) in a ListView.
Public Module frmBookRoom1

    ''' <summary>
    ''' Fills p_ListView with one row per named guest of the booked room line p_strBListNo
    ''' (TR_Order_Room_List.ListNo): name, sex, ID type, ID number, telephone. The columns are
    ''' added when the list has none.
    ''' </summary>
    Public Sub ListSomeRoomStyleGuestInform(ByVal p_ListView As System.Windows.Forms.ListView, ByVal p_strBListNo As String)
        If p_ListView Is Nothing Then Exit Sub
        p_ListView.Items.Clear()
        If p_ListView.Columns.Count = 0 Then
            p_ListView.View = View.Details
            p_ListView.FullRowSelect = True
            p_ListView.Columns.Add("姓名", 80)
            p_ListView.Columns.Add("性别", 45)
            p_ListView.Columns.Add("证件类型", 80)
            p_ListView.Columns.Add("证件号码", 150)
            p_ListView.Columns.Add("电话", 100)
        End If
        Dim l_strSql As String = "SELECT Man_Name,Man_Sex,Man_IDType,Man_IDNo,Man_TelNo,Man_NameA,Man_SexA,Man_IDTypeA,Man_IDNoA,Man_TelNoA," & _
            "Man_NameB,Man_SexB,Man_IDTypeB,Man_IDNoB,Man_TelNoB FROM TR_Order_Room_List WHERE ListNo=" & CStr(CLng(Val(Trim(p_strBListNo))))
        Dim l_ds As DataSet = GetDateSet(l_strSql, True, False)
        If l_ds Is Nothing OrElse l_ds.Tables.Count = 0 OrElse l_ds.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim l_row As DataRow = l_ds.Tables(0).Rows(0)
        Dim l_strSuffix As String
        For Each l_strSuffix In New String() {"", "A", "B"}
            Dim l_strName As String = FieldText(l_row, "Man_Name" & l_strSuffix)
            If l_strName.Length > 0 Then
                Dim l_item As ListViewItem = p_ListView.Items.Add(l_strName)
                l_item.SubItems.Add(FieldText(l_row, "Man_Sex" & l_strSuffix))
                l_item.SubItems.Add(FieldText(l_row, "Man_IDType" & l_strSuffix))
                l_item.SubItems.Add(FieldText(l_row, "Man_IDNo" & l_strSuffix))
                l_item.SubItems.Add(FieldText(l_row, "Man_TelNo" & l_strSuffix))
            End If
        Next
    End Sub

    Private Function FieldText(ByVal p_row As DataRow, ByVal p_strField As String) As String
        If IsDBNull(p_row.Item(p_strField)) Then Return ""
        Return Trim(p_row.Item(p_strField).ToString)
    End Function

End Module
