''' <summary>
''' One branch's room type as the mobile app shows it (frmAppConfig, list of TR_Room_Type): the
''' caller sets m_strChainNo, m_strChainName and m_strListNo (the room type's ListNo), shows it,
''' and reloads its list when m_blnUpdateFlag is True. Only the picture and the description are
''' written; branch and room type are shown. Below them, the type's photo entries
''' (TR_Room_Type_Image), added, edited and deleted through frmRoomTypeImgEdit, which nothing opened.
''' </summary>
Public Class frmChainAppSetC
    ''' <summary>
    ''' The caller sets these three values before showing the form. m_strListNo is the room type's
    ''' ListNo as text.
    ''' </summary>
    Public m_strChainNo As String = ""
    Public m_strChainName As String = ""
    Public m_strListNo As String = ""
    ''' <summary>
    ''' This becomes True only after a successful save.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmChainAppSetC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then  '取消并退出
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 saves only when OK is enabled, which means the room type row was found.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmChainAppSetC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is reset after loading, so opening the form alone never reports a change.
        InitRoomTypeInform()
        RefreshImgList()
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitRoomTypeInform()
        On Error GoTo ErrHand
        ' The branch appears as number and name joined by "|".
        TextBoxX1.Text = Trim(m_strChainNo) & "|" & Trim(m_strChainName)
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        ' OK stays disabled until a room type row is read, so a missing or zero ListNo can never
        ' be saved.
        Button1.Enabled = False
        ' Val gives 0 for empty or non-numeric text, which leaves the fields blank.
        If Val(m_strListNo) <= 0 Then Exit Sub
        ' CLng(Val(...)) reads the leading number only, so "12abc" becomes 12.
        sqlstr = "SELECT Room_Type,Room_Img,Remarks FROM TR_Room_Type WHERE ListNo=" & CLng(Val(m_strListNo))
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                    TextBoxX2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_Type")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Img")) Then
                    TextBoxX3.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_Img")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    TextBoxX4.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Remarks")))
                End If
                Button1.Enabled = True
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Function SaveRoomTypeInform() As Boolean
        On Error GoTo ErrorHandler
        SaveRoomTypeInform = False
        ' Both fields are trimmed and their quotes are doubled. Branch and room type are not
        ' written.
        sqlstr = "UPDATE TR_Room_Type SET " & _
                 "Room_Img='" & Replace(Trim(TextBoxX3.Text), "'", "''") & "'," & _
                 "Remarks='" & Replace(Trim(TextBoxX4.Text), "'", "''") & "' WHERE " & _
                 "ListNo=" & CLng(Val(m_strListNo))
        ' The log names the room type shown in TextBoxX2.
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("手机参数:修改客房类型图片:" & Trim(TextBoxX2.Text) & ".")
            Return True
        End If
        ' If the update fails the function returns False and the form stays open.
        Exit Function
ErrorHandler:
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveRoomTypeInform() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    '房型照片列表
    Private Sub RefreshImgList()
        On Error GoTo ErrHand
        ListView1.Items.Clear()
        ' Rows are listed in ListNo order. Each item's Tag keeps its ListNo for editing and
        ' deleting.
        sqlstr = "SELECT ListNo,ImageName,Remarks FROM TR_Room_Type_Image WHERE TypeListNo=" & CLng(Val(m_strListNo)) & " ORDER BY ListNo"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For Each objRow As DataRow In mds.Tables(0).Rows
                    ' A null ImageName or Remarks turns into empty text through ToString.
                    With ListView1.Items.Add(Trim(objRow.Item("ImageName").ToString))
                        .SubItems.Add(Trim(objRow.Item("Remarks").ToString))
                        .Tag = Trim(objRow.Item("ListNo").ToString)
                    End With
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '添加(ButtonX1)或编辑选择的房型照片
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click, ButtonX2.Click, ListView1.DoubleClick
        ' One handler serves all three controls: ButtonX1 adds a photo, while ButtonX2 and a
        ' double-click edit the selected one.
        Dim frmObj As frmRoomTypeImgEdit
        ' Editing needs a selected row; adding does not.
        If sender IsNot ButtonX1 AndAlso ListView1.SelectedItems.Count <= 0 Then Exit Sub
        frmObj = New frmRoomTypeImgEdit
        frmObj.m_blnNewFlag = sender Is ButtonX1
        frmObj.m_strTypeListNo = CLng(Val(m_strListNo)).ToString
        ' The Tag gives the selected entry's ListNo, which the edit form needs in edit mode.
        If Not frmObj.m_blnNewFlag Then frmObj.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmObj.ShowDialog()
        ' The list is reloaded only when the edit form reports a change, and the dialog is
        ' disposed either way.
        If frmObj.m_blnUpdateFlag Then RefreshImgList()
        frmObj.Dispose()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHand
        ' Only the first selected row is deleted.
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "DELETE FROM TR_Room_Type_Image WHERE ListNo=" & CLng(Val(ListView1.SelectedItems(0).Tag))
            If RunCommSql(sqlstr, True, False, False) Then
                ' The name is read before RefreshImgList clears the list.
                WriteUsedInform("删除房型照片信息:" & Trim(ListView1.SelectedItems(0).Text))
                RefreshImgList()
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
