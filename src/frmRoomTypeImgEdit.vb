''' <summary>
''' Edits one room-type image record in TR_Room_Type_Image: an image file name and its remarks. The
''' public fields must be set before the form loads: m_blnNewFlag chooses insert or update,
''' m_strListNo names the row to read and update, and m_strTypeListNo is the parent key stored on
''' insert. On load, an existing row fills the two text boxes. Button1 or F1 saves through SaveItem
''' and closes only when the save succeeds, while Button0 or Escape closes without saving.
''' m_blnUpdateFlag reports whether a write succeeded.
''' </summary>
Public Class frmRoomTypeImgEdit
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String
    Public m_strTypeListNo As String

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub frmRoomTypeImgEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button0_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomTypeImgEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""

        ' A blank parent key becomes "0" so the unquoted value in the INSERT's Values list still
        ' forms valid SQL.
        If Trim(m_strTypeListNo) = "" Then
            m_strTypeListNo = "0"
        End If

        If m_blnNewFlag = False Then
            InitItemInfor()
        End If

        m_blnUpdateFlag = False
    End Sub

    Private Sub InitItemInfor()

        On Error GoTo Handle

        ' ListNo is concatenated unquoted, so m_strListNo must hold numeric text.
        sqlstr = "SELECT * FROM TR_Room_Type_Image WHERE ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ImageName")) Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("ImageName"))
                    Else
                        ' A NULL column shows as a single space. SaveItem trims this, so an
                        ' untouched NULL name is rejected as empty.
                        TextBoxX1.Text = " "
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBoxX2.Text = " "
                    End If
                End If 'If mds.Tables(0).Rows.Count>0 
            End If 'If mds.Tables.Count>0 
            mds.Clear()
        End If 'If Not mds is Nothing 

        Exit Sub
Handle:
        ' Errors are shown and swallowed, and the boxes keep whatever was filled before the
        ' failure.
        MsgBox(Err.Description, vbExclamation + vbDefaultButton1 + vbApplicationModal, "错误")
        Err.Clear()

    End Sub

    '******************************************************************
    '  Description:  保存Item信息          函数名：SaveItem
    '  Parameters:   无
    '  Returns:      保存成功返回True，否则返回False
    '******************************************************************
    Private Function SaveItem() As Boolean

        Dim Result As Boolean

        On Error GoTo Handle

        Result = False

        ' A name made only of spaces counts as missing.
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("请输入房型照片文件名！", vbExclamation + vbDefaultButton1 + vbApplicationModal, "提示")
            SaveItem = Result
            Exit Function
        End If

        If m_blnNewFlag = True Then     '新增
            sqlstr = " Insert Into TR_Room_Type_Image(TypeListNo,ImageName,Remarks)" _
            & " Values(" & Trim(m_strTypeListNo) & ",'" & Replace(Trim(TextBoxX1.Text), "'", "''") & "','" & Replace(Trim(TextBoxX2.Text), "'", "''") & "')"
            Result = RunCommSql(sqlstr, True, False, False)
            If Result Then WriteUsedInform("添加房型照片信息:" & Trim(TextBoxX1.Text))
        Else
            sqlstr = "Update TR_Room_Type_Image Set ImageName='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "',Remarks='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strListNo)
            Result = RunCommSql(sqlstr, True, False, False)
            If Result Then WriteUsedInform("修改房型照片信息:" & Trim(TextBoxX1.Text))
        End If

        SaveItem = Result

        Exit Function
Handle:
        MsgBox(Err.Description, vbExclamation + vbDefaultButton1 + vbApplicationModal, "错误")
        Err.Clear()
        ' If the error came after RunCommSql succeeded, for example inside WriteUsedInform, this
        ' still returns True.
        SaveItem = Result

    End Function
End Class
