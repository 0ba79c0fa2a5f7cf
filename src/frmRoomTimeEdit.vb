' Edits one row of TR_Room_Type_Time, an hourly billing scheme under a room type, in either add or
' edit mode. The caller sets m_blnIsNewFlag and the key fields before showing the form. Load
' clears the boxes, then InitInform fills them from those fields or from the database. Button1 or
' F1 runs SaveRoomTime, which builds an INSERT or UPDATE, and the form closes only when it
' succeeds. Afterwards the caller can read m_blnUpdateFlag to learn whether anything was written.
Imports DevComponents.Editors
Public Class frmRoomTimeEdit
    '----------------------------------------------------------------------
    '   操作类型 true=新增 false=修改
    '----------------------------------------------------------------------
    Public m_blnIsNewFlag As Boolean

    '----------------------------------------------------------------------
    '   是否已经进行信息更新 True=已更新 false=未更新
    '----------------------------------------------------------------------
    Public m_blnUpdateFlag As Boolean

    '----------------------------------------------------------------------
    '   数据库中的主关键字
    '----------------------------------------------------------------------
    Public m_strListNo As String
    ''' <summary>
    ''' Key of the parent room type. SaveRoomTime requires it in both modes: empty is turned into
    ''' "0", and "0" makes the save exit silently, so in edit mode the caller must also set it.
    ''' </summary>
    Public m_strTypeListNo As String
    ''' <summary>
    ''' Shown in TextBoxX1 only in add mode; in edit mode the room type name comes from the query
    ''' instead.
    ''' </summary>
    Public m_strTypeName As String
    Private Sub frmRoomTimeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 saves only while Button1 is enabled, so disabling the button also blocks the
            ' shortcut.
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes without saving and leaves m_blnUpdateFlag as it is.
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomTimeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during loading is cleared and ignored, leaving the form open with whatever was
        ' filled so far.
        On Error GoTo Err_Handle
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = ""
        Me.TextBoxX3.Text = ""
        Me.TextBoxX4.Text = ""
        Me.TextBoxX5.Text = ""
        Call InitInform()

        ' Reset after filling so that the caller sees False unless a later save succeeds.
        m_blnUpdateFlag = False
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    '------------------------------------------------------------------------------------
    '   向窗体输入信息
    '------------------------------------------------------------------------------------
    Private Sub InitInform()
        On Error GoTo Err_Handle
        If m_blnIsNewFlag = True Then
            Me.TextBoxX1.Text = Trim(m_strTypeName)
            Me.TextBoxX1.Tag = Trim(m_strTypeListNo)
        Else
            ' An empty key becomes "0" so the appended "a.ListNo=" clause stays valid SQL; the
            ' boxes are filled only if a row with that ListNo is found.
            If Me.m_strListNo = "" Then Me.m_strListNo = "0"
            sqlstr = "SELECT a.ListNo,a.TypeListNo,a.Time_Name,a.Time_HourNum,a.Time_HourAdd,a.Time_HourPrice,b.Room_Type "
            ' Joining to TR_Room_Type limits the lookup to room types of the current chain, and
            ' single quotes in the chain number are doubled.
            sqlstr = sqlstr + " FROM TR_Room_Type_Time a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "'"
            sqlstr = sqlstr + " And a.ListNo=" + Me.m_strListNo
            ' mds is a shared dataset declared outside this form, so it is emptied before being
            ' reassigned.
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    ' Only the first returned row is used; each column is copied only when it is
                    ' not DBNull, otherwise the box stays blank from Load.
                    If mds.Tables(0).Rows.Count > 0 Then
                        '----------------------------------------------------------------------------
                        '   房间类型
                        '----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then
                            Me.TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))

                        End If

                        If IsDBNull(mds.Tables(0).Rows(0).Item("TypeListNo")) = False Then
                            ' The Tag holds the room type key of the loaded row beside its
                            ' displayed name.
                            Me.TextBoxX1.Tag = Trim(mds.Tables(0).Rows(0).Item("TypeListNo").ToString)

                        End If
                        '----------------------------------------------------------------------------
                        '   钟点名称
                        '----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Time_Name")) = False Then
                            Me.TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("Time_Name"))
                        End If
                        '----------------------------------------------------------------------------
                        '   价格
                        '----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Time_HourPrice")) = False Then
                            Me.TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Time_HourPrice").ToString)
                        End If
                        '----------------------------------------------------------------------------
                        '   起租时间
                        '----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Time_HourNum")) = False Then
                            Me.TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("Time_HourNum").ToString)
                        End If
                        '----------------------------------------------------------------------------
                        '   加收费用
                        '----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Time_HourAdd")) = False Then
                            Me.TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("Time_HourAdd").ToString)
                        End If
                    End If
                End If
                ' Emptied after copying so the shared dataset does not keep this row.
                mds.Clear()
            End If
        End If
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    '------------------------------------------------------------------------------------
    '   保存钟点计费方案
    '------------------------------------------------------------------------------------
    Private Function SaveRoomTime() As Boolean
        On Error GoTo Err_Handle
        Dim strItemName, strMsg As String
        Dim lngMinutes As Integer
        Dim dblTimePrice As Double
        Dim dblHourAdd As Double
        ' Returns False on every early exit and error path; it becomes True only after the SQL
        ' runs.
        SaveRoomTime = False
        strItemName = Trim(Me.TextBoxX2.Text)
        dblTimePrice = main_ParamList.StringToDouble(Me.TextBoxX3.Text)
        ' CInt narrows the parsed value. A figure beyond Integer range, such as 3000000000, raises
        ' an error that goes to Err_Handle, shows the failure toast and returns False.
        lngMinutes = CInt(main_ParamList.StringToLong(Me.TextBoxX4.Text))
        dblHourAdd = main_ParamList.StringToDouble(Me.TextBoxX5.Text)
        ' Only the name is validated; the price, hours and surcharge are not range-checked.
        If strItemName.Length = 0 Then
            ShowTostMessage(Me, "请输入项目名称！", 1200, True)
            Exit Function
        End If

        If Me.m_strTypeListNo = "" Then Me.m_strTypeListNo = "0"

        '----------------------------------------------------------------------------
        '   如果字典主关键字=0则程序不允许向其写入数据
        '----------------------------------------------------------------------------
        If m_strTypeListNo = "0" Then
            Exit Function
        End If

        '----------------------------------------------------------------------------
        '   向TR_Room_Type_Time表中写入数据
        '----------------------------------------------------------------------------
        strMsg = ""
        If m_blnIsNewFlag = True Then
            sqlstr = "INSERT INTO TR_Room_Type_Time(TypeListNo,Time_Name,Time_HourNum,Time_HourAdd,Time_HourPrice) Values(" + Me.m_strTypeListNo + ",'"
            ' The values follow the column order TypeListNo, Time_Name, Time_HourNum,
            ' Time_HourAdd, Time_HourPrice. For example, type 3, name A'B, 60, surcharge 5 and
            ' price 30 give Values(3,'A''B',60,5,30).
            sqlstr = sqlstr + Replace(strItemName, "'", "''") + "'," + Trim(lngMinutes.ToString) + "," + Trim(dblHourAdd.ToString) + "," + Trim(dblTimePrice.ToString) + ")"
            strMsg = "添加钟点计费方案:" + strItemName
        Else
            sqlstr = "Update TR_Room_Type_Time Set Time_Name='" + Replace(strItemName, "'", "''") + "',Time_HourNum=" + Trim(lngMinutes.ToString)
            ' The update is keyed on m_strListNo and leaves TypeListNo unchanged, so a scheme
            ' cannot be moved to another room type here.
            sqlstr = sqlstr + ",Time_HourAdd=" + Trim(dblHourAdd.ToString) + ",Time_HourPrice=" + Trim(dblTimePrice.ToString) + " Where ListNo=" + Me.m_strListNo
            strMsg = "修改钟点计费方案:" + strItemName
        End If
        ' Only on success is the change logged through WriteUsedInform and the update flag set; on
        ' failure the method returns False without a message from this code.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform(strMsg)
            Me.m_blnUpdateFlag = True
            SaveRoomTime = True
        End If
        Exit Function

Err_Handle:
        ' Shows the error text in a toast; the function still returns the False set at the start.
        ShowTostMessage(Me, "保存失败：" + Err.Description, 1200, True)
        Err.Clear()
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        '-----------------------------------------------------------------------------------------
        '   关闭窗口
        '-----------------------------------------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' When saving fails the form stays open so the user can correct the input.
        If SaveRoomTime() = True Then
            Me.m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub
End Class
