''' <summary>
''' Lets the user attach a rate name to a member type for the current chain, and shows the room-type
''' prices under that rate. The caller sets the public fields before showing the form. Load fills
''' the boxes and, for an existing record, lists that rate's prices. Saving, by button or F1, either
''' inserts a VIP_Type_List row guarded against duplicates or updates RateName by List_No. It then
''' sets m_blnUpdateFlag so the caller can tell that a change was stored.
''' </summary>
Public Class frmVIPTypeRateSet
    ''' <summary>
    ''' Chooses between insert and update in SaveItem, and decides whether Load shows the existing
    ''' rate name and its prices.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Load resets this to False, and only a successful save sets it True, so the caller reads it
    ''' after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Key of the row that the update path rewrites; Load turns a blank value into "0".
    ''' </summary>
    Public m_strListNo As String
    Public m_strRateName As String
    Public m_strVIPType As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only when the save succeeded, so a failed check or a failed statement
        ' leaves it open for correction.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmVIPTypeRateSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 and Escape mirror the save and close buttons, but only while those buttons are
        ' enabled.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmVIPTypeRateSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Normalised so the update's WHERE clause always receives a number.
        If Trim(m_strListNo) = "" Then
            m_strListNo = "0"
        End If
        TextBoxX1.Text = Trim(m_strVIPType)
        If m_blnIsNewFlag = True Then
            TextBoxX2.Text = ""
        Else
            TextBoxX2.Text = m_strRateName
            ' An existing record shows the room prices of its current rate straight away.
            Call RefreshCustomRoomType(m_strRateName)
        End If
        m_blnUpdateFlag = False
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo ErrorHandle
        SaveItem = False
        ' Fixed module code used by both the duplicate check and the insert, so each type and
        ' chain pair holds at most one row for it.
        Dim strModuleCode As String = "T6房价代码"

        ' The box shows the trimmed m_strVIPType, while the SQL below reads the field itself.
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("没有选择模块的所属会员类型！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If m_blnIsNewFlag = True Then
            ' Pre-check that warns the user when a row for this type, module and chain already
            ' exists.
            sqlstr = "Select Modul_Name From VIP_Type_List WHERE Type_Name='" & Replace(Trim(m_strVIPType), "'", "''")
            sqlstr = sqlstr & "' And Modul_Name='" & strModuleCode & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在改分店的价格代码信息！" & vbCrLf & "请在会员系统中的模块代码中删除该分店的模块项目，再来添加！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            sqlstr = "Insert Into VIP_Type_List(Type_Name,Modul_Name,Modul_Type,Modul_Price,Modul_Rebate,Modul_DelayRZTime,"
            sqlstr = sqlstr & "Modul_DelayZDTime,Chain_No,Modul_PriceTop,Modul_RateType,Modul_PriceZD,WXPrice,RateName)"
            ' Every numeric module column starts at 0; only the type, module code, chain and rate
            ' name carry values.
            sqlstr = sqlstr & " Values('" & Replace(Trim(m_strVIPType), "'", "''") & "','" & strModuleCode & "',0,0,0,0,0,'"
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            sqlstr = sqlstr & ",0,0,0,0,'" & Replace(Trim(TextBoxX2.Text), "'", "''") & "')"

            ' The same existence test is repeated inside the statement, so the database itself
            ' skips the insert if a matching row exists when it runs.
            Dim strT As String = "If Not Exists(Select Modul_Name From VIP_Type_List WHERE Type_Name='" & Replace(Trim(m_strVIPType), "'", "''") & "'" & _
                        " And Modul_Name='" & strModuleCode & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') "
            sqlstr = strT & sqlstr
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem Then Call WriteUsedInform("添加会员客房折扣代码:会员类型:" & Trim(m_strVIPType) & ",房价代码:" & Trim(TextBoxX2.Text))
            Exit Function
        End If

        ' Only RateName changes. The key goes through Val, so "12" gives 12 and a non-numeric key
        ' gives 0.
        sqlstr = "Update VIP_Type_List Set RateName='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "' WHERE List_No=" & Val(Trim(m_strListNo))
        If RunCommSql(sqlstr, True, False, False) = True Then
            SaveItem = True
            Call WriteUsedInform("修改会员客房折扣代码:会员类型:" & Trim(m_strVIPType) & ",房价代码:" & Trim(TextBoxX2.Text))
        End If

        Exit Function
' Any runtime error shows its description and returns False, because SaveItem was set False on
' entry.
ErrorHandle:
        MsgBox(Err().Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err().Clear()
    End Function

    Private Sub RefreshCustomRoomType(ByVal p_strSelRateName As String)
        On Error GoTo ErrorHandle
        ' Each numeric column passes through a Double before becoming text, so a stored 120.50 is
        ' shown as "120.5".
        Dim strValue As Double
        Dim Item As ListViewItem
        Dim intCount As Integer
        Dim i As Integer
        Dim intIndex As Integer = 0
        ' Remembers the selected row so it can be reselected after the reload. If row 3 was
        ' selected and the new list has 2 rows, nothing is selected.
        If ListView2.SelectedItems.Count > 0 Then intIndex = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()
        sqlstr = "SELECT Room_Type,RatePrice,DelayRZ,DelayZD FROM TR_Room_Rate_List WHERE RateName='" & _
            Replace(p_strSelRateName, "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " ORDER BY Room_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For i = 0 To intCount
                        Item = New ListViewItem
                        ' A null column becomes a single space, so every item still has four
                        ' columns in order.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            Item.Text = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                        Else
                            Item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RatePrice")) Then
                            strValue = mds.Tables(0).Rows(i).Item("RatePrice")
                            Item.SubItems.Add(Trim(strValue.ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayRZ")) Then
                            strValue = mds.Tables(0).Rows(i).Item("DelayRZ")
                            Item.SubItems.Add(Trim(strValue.ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayZD")) Then
                            strValue = mds.Tables(0).Rows(i).Item("DelayZD")
                            Item.SubItems.Add(Trim(strValue.ToString))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(Item)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > intIndex Then
            ListView2.Items(intIndex).Selected = True
        End If
        Exit Sub
ErrorHandle:
        ' Errors are dropped silently, and the list may be left partly filled.
        Err().Clear()
    End Sub

    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        On Error GoTo ErrorHandle

        Dim frm As New frmRateNameList
        ' Passes the current rate name into the picker.
        frm.m_strSelRateName = Trim(TextBoxX2.Text)
        frm.ShowDialog()
        ' Only when the picker reports a choice is the text replaced and the price list reloaded;
        ' otherwise the old value stays.
        If frm.m_blnUpdateFlag = True Then
            TextBoxX2.Text = Trim(frm.m_strSelRateName)
            Call RefreshCustomRoomType(TextBoxX2.Text)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its fields have been read.
        frm.Dispose()
        frm = Nothing

        If ListView2.Enabled = True Then ListView2.Focus()

        Exit Sub
ErrorHandle:
        Err().Clear()
    End Sub

End Class
