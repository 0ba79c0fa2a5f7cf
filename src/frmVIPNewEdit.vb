' Written for this build: the new-member-card dialog that frmRoomStateView (登记会员卡) opens; the
' first commit calls it but has no such form. It takes the guest of the booked room line
' m_strBListNo (TR_Order_Room_List), lets the clerk give a card number and pick one of the listed
' member types (VIP_Type), and writes the card to VIP_Main and VIP_Item, the member tables the
' other member forms read.
Public Class frmVIPNewEdit

    Public m_blnIsNewFlag As Boolean = True
    ''' <summary>
    ''' ListNo of the booked room line whose guest fills the form; 0 or text that is not a number
    ''' skips the prefill.
    ''' </summary>
    Public m_strBListNo As String = ""
    ''' <summary>
    ''' Set True only after both inserts succeed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean = False

    Private Sub frmVIPNewEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets a failed lookup be skipped, so the form opens with whatever lists did
        ' load.
        On Error Resume Next
        m_blnUpdateFlag = False
        ComboBoxEx2.Items.Clear()
        ComboBoxEx2.Items.Add("男") : ComboBoxEx2.Items.Add("女")
        Dim l_ds As DataSet, l_row As DataRow
        ' The first member type is preselected, so a type is set unless VIP_Type is empty.
        l_ds = GetDateSet("SELECT Type_Name FROM VIP_Type ORDER BY Type_Name", True, False)
        If l_ds IsNot Nothing AndAlso l_ds.Tables.Count > 0 Then
            For Each l_row In l_ds.Tables(0).Rows
                If Not IsDBNull(l_row.Item("Type_Name")) Then ComboBoxEx1.Items.Add(Trim(l_row.Item("Type_Name")))
            Next
            If ComboBoxEx1.Items.Count > 0 Then ComboBoxEx1.SelectedIndex = 0
        End If
        ' ID types come from the current chain plus rows with an empty chain number.
        l_ds = GetDateSet("SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='证件类型' AND (Chain_No='" & _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')", True, False)
        If l_ds IsNot Nothing AndAlso l_ds.Tables.Count > 0 Then
            For Each l_row In l_ds.Tables(0).Rows
                If Not IsDBNull(l_row.Item("Item_Name")) Then ComboBoxEx3.Items.Add(Trim(l_row.Item("Item_Name")))
            Next
        End If
        '房间的主客人
        If Val(Trim(m_strBListNo)) > 0 Then
            ' Val and CLng reduce the number to digits only, e.g. "12a" becomes 12.
            l_ds = GetDateSet("SELECT Man_Name,Man_Sex,Man_IDType,Man_IDNo,Man_TelNo FROM TR_Order_Room_List WHERE ListNo=" & CStr(CLng(Val(Trim(m_strBListNo)))), True, False)
            If l_ds IsNot Nothing AndAlso l_ds.Tables.Count > 0 AndAlso l_ds.Tables(0).Rows.Count > 0 Then
                l_row = l_ds.Tables(0).Rows(0)
                TextBoxX2.Text = FieldText(l_row, "Man_Name")
                ComboBoxEx2.Text = FieldText(l_row, "Man_Sex")
                ComboBoxEx3.Text = FieldText(l_row, "Man_IDType")
                TextBoxX3.Text = FieldText(l_row, "Man_IDNo")
                TextBoxX4.Text = FieldText(l_row, "Man_TelNo")
            End If
        End If
    End Sub

    Private Sub frmVIPNewEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' DBNull becomes an empty string; any other value is trimmed text.
    ''' </summary>
    Private Function FieldText(ByVal p_row As DataRow, ByVal p_strField As String) As String
        If IsDBNull(p_row.Item(p_strField)) Then Return ""
        Return Trim(p_row.Item(p_strField).ToString)
    End Function

    ''' <summary>
    ''' Trims and doubles quotes for use inside SQL string literals.
    ''' </summary>
    Private Function SqlText(ByVal p_strText As String) As String
        Return Replace(Trim(p_strText), "'", "''")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorTag
        Dim l_strCardNo As String = Trim(TextBoxX1.Text)
        ' The card number, member type and name are required, checked in that order, with focus
        ' sent to the first one missing.
        If l_strCardNo.Length = 0 Then
            MessageBox.Show("请输入会员卡号！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxX1.Focus() : Exit Sub
        End If
        If Trim(ComboBoxEx1.Text).Length = 0 Then
            MessageBox.Show("请选择会员类型！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ComboBoxEx1.Focus() : Exit Sub
        End If
        If Trim(TextBoxX2.Text).Length = 0 Then
            MessageBox.Show("请输入会员姓名！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxX2.Focus() : Exit Sub
        End If
        ' The number must be unused both as a sub number in VIP_Item and as a card number in
        ' VIP_Main; a hit in either blocks the save.
        Dim l_ds As DataSet = GetDateSet("SELECT VIP_No FROM VIP_Item WHERE Sub_No='" & SqlText(l_strCardNo) & "' UNION SELECT VIP_No FROM VIP_Main WHERE VIP_No='" & SqlText(l_strCardNo) & "'", True, False)
        If l_ds Is Nothing OrElse l_ds.Tables.Count = 0 Then Exit Sub
        If l_ds.Tables(0).Rows.Count > 0 Then
            MessageBox.Show("此会员卡号已存在！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBoxX1.Focus() : Exit Sub
        End If
        Dim l_strSql As String
        ' The new card starts with zero balance, used sum and points, in the current chain, with
        ' the SMS flag off.
        l_strSql = "INSERT INTO VIP_Main(VIP_No,VIP_Name,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No,VIP_State,SMS_Flag) VALUES('" & _
            SqlText(l_strCardNo) & "','" & SqlText(TextBoxX2.Text) & "','" & SqlText(ComboBoxEx1.Text) & "',0,0,0,'" & _
            SqlText(main_ParamList.m_strCurrentChainNo) & "','在册',0)"
        If Not RunCommSql(l_strSql, True, False, False) Then Exit Sub
        ' The card number fills both VIP_No and Sub_No, so the card is its own first member; both
        ' times come from the server's GetDate().
        l_strSql = "INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_Sex,Sub_IDType,Sub_IDNo,Sub_TelNo,Sub_State,RegisterTime,LastTime) VALUES('" & _
            SqlText(l_strCardNo) & "','" & SqlText(l_strCardNo) & "','" & SqlText(TextBoxX2.Text) & "','" & SqlText(ComboBoxEx2.Text) & "','" & _
            SqlText(ComboBoxEx3.Text) & "','" & SqlText(TextBoxX3.Text) & "','" & SqlText(TextBoxX4.Text) & "','在册',GetDate(),GetDate())"
        If RunCommSql(l_strSql, True, False, False) Then
            m_blnUpdateFlag = True
            MessageBox.Show("会员卡登记成功！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            '卡的成员没有写入时，去掉刚写入的卡
            RunCommSql("DELETE FROM VIP_Main WHERE VIP_No='" & SqlText(l_strCardNo) & "'", False, False, False)
        End If
        Exit Sub
ErrorTag:
        ' Runtime errors are shown with their text and the form stays open.
        MessageBox.Show(Err.Description, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without touching m_blnUpdateFlag, which Load already set False.
        Me.Close()
    End Sub

End Class
