Public Class frmLendOutNoReturnList
    '退房前未归还的借出物品：可逐项登记归还，双击打开物品(归还或损坏赔偿)
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String
    Public m_pds As DataSet

    Private Sub frmLendOutNoReturnList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        ListView1.Items.Clear()
        If m_pds Is Nothing OrElse m_pds.Tables.Count = 0 Then Exit Sub
        For Each row As DataRow In m_pds.Tables(0).Rows
            Dim lv As New ListViewItem(FieldText(row, "Room_No"))
            lv.SubItems.Add(FieldText(row, "ItemName"))
            lv.SubItems.Add(FieldText(row, "LendOutCount"))
            If IsDBNull(row("LendOutTime")) Then
                lv.SubItems.Add(" ")
            Else
                lv.SubItems.Add(CDate(row("LendOutTime")).ToString("yyyy-MM-dd HH:mm"))
            End If
            lv.SubItems.Add(FieldText(row, "Custom_Name"))
            lv.Tag = FieldText(row, "ListNo")
            ListView1.Items.Add(lv)
        Next
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Function FieldText(ByVal p_row As DataRow, ByVal p_strName As String) As String
        If p_row.Table.Columns.Contains(p_strName) AndAlso Not IsDBNull(p_row(p_strName)) Then Return Trim(p_row(p_strName).ToString)
        Return " "
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim lv As ListViewItem = ListView1.SelectedItems(0)
        Dim lngListNo As Long = CLng(Val(lv.Tag))
        If lngListNo <= 0 Then Exit Sub
        If MsgBox("确认物品 " & Trim(lv.SubItems(1).Text) & " 已归还吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        If frmLendOutReturn.LendOutClose(lngListNo.ToString, 1, 0, lv.SubItems(1).Text, CInt(Val(lv.SubItems(2).Text))) Then
            WriteUsedInform("借出物品归还:单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(lv.Text) & ",物品:" & Trim(lv.SubItems(1).Text))
            m_blnUpdateFlag = True
            ListView1.Items.Remove(lv)
            If ListView1.Items.Count = 0 Then Me.Close()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        '退房时打开物品(可归还或损坏赔偿)
        On Error GoTo err_
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim lv As ListViewItem = ListView1.SelectedItems(0)
        Dim frm As New frmLendOutEdit
        frm.m_blnIsNewFlag = False
        frm.m_strListNo = Trim(lv.Tag)
        frm.m_blnIsCancelRoom = True
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            ListView1.Items.Remove(lv)
            If ListView1.Items.Count = 0 Then Me.Close()
        End If
        frm.Dispose()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmLendOutNoReturnList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
