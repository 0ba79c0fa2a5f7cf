''' <summary>
''' Edits one room-type record in TR_Room_Type for the current chain, either as a new row or as an
''' existing row picked by ListNo, and lists the hourly-rate plans stored under it in
''' TR_Room_Type_Time. The caller sets the public flags and keys before showing the form. Load then
''' clears every input, fills the inputs through InitItemInfor in edit mode, snapshots the original
''' values and fills the plan list. SaveItem checks the name, rejects duplicates within the chain,
''' builds an INSERT or UPDATE from the inputs and writes a usage log entry on success. The plan
''' buttons open frmRoomTimeEdit or delete rows, then re-read the list; every query goes through the
''' shared sqlstr and mds variables, so each method overwrites them in turn.
''' </summary>
Public Class frmRoomTypeEdit

#Region "公共变量"
    ''' <summary>
    ''' Output to the caller: set to False in Load and to True only after SaveItem succeeds, so the
    ''' opener can tell whether to reload its data.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set by the caller before showing the form: True makes Load start from empty fields and
    ''' SaveItem insert; False loads and updates the row at m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Key of the edited row. It is placed unquoted into WHERE clauses here and passed to the plan
    ''' editor as the parent key, so in edit mode it must hold the numeric ListNo as text.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Only prefills the name box in edit mode; InitItemInfor replaces it when the row is found.
    ''' </summary>
    Public m_strTypeName As String
    ''' <summary>
    ''' Name as loaded. It lets SaveItem skip the duplicate check when the name is unchanged, and it
    ''' forms the "old-&gt;new" part of the change log.
    ''' </summary>
    Private m_strOldTypeName As String
    ''' <summary>
    ''' Originals of the fields whose changes are spelled out in the update log; in new mode they
    ''' are zeroed and never compared.
    ''' </summary>
    Private m_OldblnTimeFlag As Boolean
    Private m_OldintTimeHour As Integer
    Private m_OldfltTimeAdd As Double
    Private m_OldfltRoomPrice As Double
    Private m_OldfltRoomPriceT As Double
    Private m_OldfltRoomPriceS As Double
    Private m_OldfltRoomPriceM As Double
    Private m_OldfltRoomPriceL As Double
    Private m_OldintBookCount As Integer
#End Region

    ''' <summary>
    ''' Saves and closes only on success; after a failed check or an error the form stays open with
    ''' the input intact.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving, so m_blnUpdateFlag keeps the False set in Load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRoomTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 acts as the save shortcut only while Button1 is enabled; Escape always cancels.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        ' New mode: no row exists yet, so every input is blanked and the plan buttons are
        ' disabled, because a plan needs a parent ListNo that only an existing row has.
        If m_blnNewFlag = True Then
            TextBoxX1.Text = ""
            TextBoxX2.Text = ""
            TextBoxX3.Text = ""
            TextBoxV1.Text = ""
            TextBoxV2.Text = ""
            TextBoxV3.Text = ""
            TextBoxV4.Text = ""
            TextBoxV5.Text = ""
            TextBoxV6.Text = ""
            TextBoxV7.Text = ""
            TextBoxV8.Text = ""
            TextBoxV9.Text = ""
            TextBoxVA.Text = ""
            TextBoxVB.Text = ""
            TextBoxVC.Text = ""
            TextBoxVD.Text = ""
            TextBoxVE.Text = ""
            TextBoxZ1.Text = ""
            TextBoxZ2.Text = ""
            CheckBoxZ1.Checked = False

            ' Reset so that comparison state from any earlier use of this instance does not carry
            ' into a new record.
            m_strOldTypeName = ""
            m_OldblnTimeFlag = False
            m_OldintTimeHour = 0
            m_OldfltTimeAdd = 0
            m_OldfltRoomPrice = 0
            m_OldfltRoomPriceT = 0
            m_OldfltRoomPriceS = 0
            m_OldfltRoomPriceM = 0
            m_OldfltRoomPriceL = 0
            m_OldintBookCount = 0

            ButtonX1.Enabled = False
            ButtonX2.Enabled = False
            ButtonX3.Enabled = False
        Else
            ' Fields are blanked first so that any column InitItemInfor cannot load stays empty
            ' instead of keeping stale text.
            TextBoxX1.Text = Trim(m_strTypeName)
            TextBoxX2.Text = ""
            TextBoxX3.Text = ""
            TextBoxV1.Text = ""
            TextBoxV2.Text = ""
            TextBoxV3.Text = ""
            TextBoxV4.Text = ""
            TextBoxV5.Text = ""
            TextBoxV6.Text = ""
            TextBoxV7.Text = ""
            TextBoxV8.Text = ""
            TextBoxV9.Text = ""
            TextBoxVA.Text = ""
            TextBoxVB.Text = ""
            TextBoxVC.Text = ""
            TextBoxVD.Text = ""
            TextBoxVE.Text = ""
            TextBoxZ1.Text = ""
            TextBoxZ2.Text = ""
            CheckBoxZ1.Checked = False

            Call InitItemInfor()

            ' The snapshot is taken after loading and from the text boxes rather than the data
            ' row, so the log compares against the values the user actually saw.
            m_OldblnTimeFlag = CheckBoxZ1.Checked
            m_OldintTimeHour = main_ParamList.StringToLong(TextBoxZ1.Text)
            m_OldfltTimeAdd = main_ParamList.StringToDouble(TextBoxZ2.Text)
            m_OldfltRoomPrice = main_ParamList.StringToDouble(Me.TextBoxV1.Text)
            m_OldfltRoomPriceT = main_ParamList.StringToDouble(Me.TextBoxV2.Text)
            m_OldfltRoomPriceS = main_ParamList.StringToDouble(Me.TextBoxV3.Text)
            m_OldfltRoomPriceM = main_ParamList.StringToDouble(Me.TextBoxV4.Text)
            m_OldfltRoomPriceL = main_ParamList.StringToDouble(Me.TextBoxV5.Text)
            m_OldintBookCount = main_ParamList.StringToLong(Me.TextBoxV7.Text)

            ButtonX1.Enabled = True
            ButtonX2.Enabled = True
            ButtonX3.Enabled = True

            ' The plan list is filled only in edit mode; in new mode there is no parent key to
            ' query by.
            Call RefreshTimeList()
        End If

        ' Focus is set from the one-shot timer because a Focus call during Load, before the form
        ' is visible, does not take effect.
        Timer1.Enabled = True
        ' Reset last so that only a save made in this session reports an update.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Loads the row whose ListNo is m_strListNo into the inputs, trimming each value and showing a
    ''' DBNull column as an empty box. When no row matches, the inputs keep what Load put there, so
    ''' the name box still holds m_strTypeName. An error shows its message and skips the final step,
    ''' which leaves m_strOldTypeName unchanged.
    ''' </summary>
    Private Sub InitItemInfor()
        On Error GoTo L0

        ' ListNo is concatenated without quotes, matching a numeric key column.
        sqlstr = "SELECT * FROM TR_Room_Type WHERE ListNo=" & Trim(m_strListNo)
        ' Empties whatever the shared dataset holds from an earlier query before it is replaced.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ' Every column follows the same rule: DBNull gives an empty box and anything else
                ' gives its trimmed text, so a stored 0 shows as "0" while a missing value shows
                ' blank.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                    TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                Else
                    TextBoxX1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Code")) Then
                    TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Code"))
                Else
                    TextBoxX2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    TextBoxX3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) Then
                    TextBoxV1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Price").ToString)
                Else
                    TextBoxV1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceT")) Then
                    TextBoxV2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_PriceT").ToString)
                Else
                    TextBoxV2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceS")) Then
                    TextBoxV3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_PriceS").ToString)
                Else
                    TextBoxV3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceM")) Then
                    TextBoxV4.Text = Trim(mds.Tables(0).Rows(0).Item("Room_PriceM").ToString)
                Else
                    TextBoxV4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceL")) Then
                    TextBoxV5.Text = Trim(mds.Tables(0).Rows(0).Item("Room_PriceL").ToString)
                Else
                    TextBoxV5.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Service")) Then
                    TextBoxV6.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Service").ToString)
                Else
                    TextBoxV6.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_BookUpVal")) Then
                    TextBoxV7.Text = Trim(mds.Tables(0).Rows(0).Item("Room_BookUpVal").ToString)
                Else
                    TextBoxV7.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_OkVal")) Then
                    TextBoxV8.Text = Trim(mds.Tables(0).Rows(0).Item("Room_OkVal").ToString)
                Else
                    TextBoxV8.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_OkVal1")) Then
                    TextBoxVB.Text = Trim(mds.Tables(0).Rows(0).Item("Room_OkVal1").ToString)
                Else
                    TextBoxVB.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_OkVal2")) Then
                    TextBoxVC.Text = Trim(mds.Tables(0).Rows(0).Item("Room_OkVal2").ToString)
                Else
                    TextBoxVC.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_OkVal3")) Then
                    TextBoxVD.Text = Trim(mds.Tables(0).Rows(0).Item("Room_OkVal3").ToString)
                Else
                    TextBoxVD.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SetViewDays")) Then
                    TextBoxVE.Text = Trim(mds.Tables(0).Rows(0).Item("SetViewDays").ToString)
                Else
                    TextBoxVE.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Bed_Count")) Then
                    TextBoxV9.Text = Trim(mds.Tables(0).Rows(0).Item("Bed_Count").ToString)
                Else
                    TextBoxV9.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("DispotVal")) Then
                    TextBoxVA.Text = Trim(mds.Tables(0).Rows(0).Item("DispotVal").ToString)
                Else
                    TextBoxVA.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time_HourNum")) Then
                    TextBoxZ1.Text = Trim(mds.Tables(0).Rows(0).Item("Time_HourNum").ToString)
                Else
                    TextBoxZ1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time_HourAdd")) Then
                    TextBoxZ2.Text = Trim(mds.Tables(0).Rows(0).Item("Time_HourAdd").ToString)
                Else
                    TextBoxZ2.Text = ""
                End If

                ' Any positive stored flag counts as enabled; 0, negative values and DBNull all
                ' leave the box unchecked.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time_UseFlag")) Then
                    If mds.Tables(0).Rows(0).Item("Time_UseFlag") > 0 Then
                        CheckBoxZ1.Checked = True
                    Else
                        CheckBoxZ1.Checked = False
                    End If
                Else
                    CheckBoxZ1.Checked = False
                End If
            End If
            mds.Clear()
        End If

        ' Taken from the box rather than the row, so it also covers the no-row case; with no match
        ' it equals the trimmed m_strTypeName.
        m_strOldTypeName = Trim(TextBoxX1.Text)

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when the INSERT or UPDATE command reports success. Numbers are read with
    ''' Val, which takes the leading numeric part and gives 0 for empty or non-numeric text, so
    ''' "12.5元" saves 12.5 and "" saves 0. Text fields are trimmed and have their single quotes
    ''' doubled before they are embedded in SQL.
    ''' </summary>
    Private Function SaveItem() As Boolean
        Dim rr1, rr2, rr3, rr4, rr5 As Double
        Dim rr6, rr7, rr8, rr9 As Double
        Dim rr10, rr11, rr12, rr13, rr14, rr15 As Double
        Dim rr16 As Double
        Dim tsstr As String

        On Error GoTo L0

        ' Default result for every early exit, including the blank-name and duplicate checks.
        SaveItem = False

        ' A blank or all-space name is rejected before any database access.
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("请输入房型名称！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If

        ' rr1 to rr9 come from V1 to V9, rr10 to rr14 from VA to VE, and rr15 and rr16 from the
        ' hourly fields, which is why the SQL below lists them out of numeric order.
        rr1 = Val(TextBoxV1.Text)
        rr2 = Val(TextBoxV2.Text)
        rr3 = Val(TextBoxV3.Text)
        rr4 = Val(TextBoxV4.Text)
        rr5 = Val(TextBoxV5.Text)
        rr6 = Val(TextBoxV6.Text)
        rr7 = Val(TextBoxV7.Text)
        rr8 = Val(TextBoxV8.Text)
        rr9 = Val(TextBoxV9.Text)
        rr10 = Val(TextBoxVA.Text)
        rr11 = Val(TextBoxVB.Text)
        rr12 = Val(TextBoxVC.Text)
        rr13 = Val(TextBoxVD.Text)
        rr14 = Val(TextBoxVE.Text)
        rr15 = Val(TextBoxZ1.Text)
        rr16 = Val(TextBoxZ2.Text)

        ' New record: check for an existing name in the current chain, then insert.
        If m_blnNewFlag Then
            ' Names only need to be unique within the chain, so the same name may exist under
            ' another Chain_No.
            sqlstr = "Select ListNo From TR_Room_Type WHERE Room_Type='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)

            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在房型名称为 " & Trim(TextBoxX1.Text) & " 的信息！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
                    Exit Function
                End If
                mds.Clear()
            End If

            ' The value list below must stay aligned with this column list; for example, rr11 to
            ' rr14 fill Room_OkVal1 through SetViewDays, and rr9 then fills Bed_Count.
            sqlstr = " Insert Into TR_Room_Type(Chain_No,Room_Type,Room_Code,Remarks,Room_Price,Room_PriceT,Room_PriceS,Room_PriceM,Room_PriceL,"
            sqlstr = sqlstr & "Room_Service,Room_BookUpVal,Room_OkVal,Room_OkVal1,Room_OkVal2,Room_OkVal3,SetViewDays,Bed_Count,Time_HourNum,Time_HourAdd,Time_UseFlag,DispotVal)"
            sqlstr = sqlstr & " Values('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(Trim(TextBoxX1.Text), "'", "''") & "','" & Replace(Trim(TextBoxX2.Text), "'", "''") & "','" & Replace(Trim(TextBoxX3.Text), "'", "''") & "'"
            sqlstr = sqlstr & "," & Trim(rr1.ToString) & "," & Trim(rr2.ToString) & "," & Trim(rr3.ToString) & "," & Trim(rr4.ToString)
            sqlstr = sqlstr & "," & Trim(rr5.ToString) & "," & Trim(rr6.ToString) & "," & Trim(rr7.ToString) & "," & Trim(rr8.ToString)
            sqlstr = sqlstr & "," & Trim(rr11.ToString) & "," & Trim(rr12.ToString) & "," & Trim(rr13.ToString) & "," & Trim(rr14.ToString)
            ' The check box is stored as 1 or 0 in Time_UseFlag, which matches the
            ' positive-means-enabled rule in InitItemInfor.
            If CheckBoxZ1.Checked Then
                sqlstr = sqlstr & "," & Trim(rr9.ToString) & "," & Trim(rr15.ToString) & "," & Trim(rr16.ToString) & ",1," & Trim(rr10.ToString) & ")"
            Else
                sqlstr = sqlstr & "," & Trim(rr9.ToString) & "," & Trim(rr15.ToString) & "," & Trim(rr16.ToString) & ",0," & Trim(rr10.ToString) & ")"
            End If

            ' Repeats the duplicate test on the server inside the same statement, so a row with
            ' this name added after the check above still prevents a second insert.
            tsstr = "If Not Exists(Select Room_Type From TR_Room_Type WHERE Room_Type='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

            ' The guard goes directly before the INSERT so that it governs that single statement.
            sqlstr = tsstr & sqlstr

            SaveItem = RunCommSql(sqlstr, True, False, False)

            If SaveItem Then Call WriteUsedInform("添加房型信息:" & Trim(TextBoxX1.Text))
        Else
            ' Existing record: the duplicate check runs only when the name was changed, and it
            ' excludes the row itself through ListNo<>.
            If m_strOldTypeName <> Trim(TextBoxX1.Text) Then
                sqlstr = "Select Room_Type From TR_Room_Type WHERE Room_Type='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)

                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在房型名称为 " & Trim(TextBoxX1.Text) & " 的信息！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
                        Exit Function
                    End If
                    mds.Clear()
                End If
            End If

            ' Every column is rewritten from the inputs, including ones the log does not track,
            ' while Chain_No is left as stored.
            sqlstr = "Update TR_Room_Type Set Room_Type='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "',Room_Code='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "',Remarks='" & Replace(Trim(TextBoxX3.Text), "'", "''") & "'"
            sqlstr = sqlstr & ",Room_Price=" & Trim(rr1.ToString) & ",Room_PriceT=" & Trim(rr2.ToString) & ",Room_PriceS=" & Trim(rr3.ToString)
            sqlstr = sqlstr & ",Room_PriceM=" & Trim(rr4.ToString) & ",Room_PriceL=" & Trim(rr5.ToString)
            sqlstr = sqlstr & ",Room_Service=" & Trim(rr6.ToString) & ",Room_BookUpVal=" & Trim(rr7.ToString) & ",Room_OkVal=" & Trim(rr8.ToString)
            sqlstr = sqlstr & ",Bed_Count=" & Trim(rr9.ToString) & ",Time_HourNum=" & Trim(rr15.ToString) & ",Time_HourAdd=" & Trim(rr16.ToString)
            sqlstr = sqlstr & ",Room_OkVal1=" & Trim(rr11.ToString) & ",Room_OkVal2=" & Trim(rr12.ToString) & ",Room_OkVal3=" & Trim(rr13.ToString)
            If CheckBoxZ1.Checked Then
                sqlstr = sqlstr & ",SetViewDays=" & Trim(rr14.ToString) & ",Time_UseFlag=1,DispotVal=" & Trim(rr10.ToString)
            Else
                sqlstr = sqlstr & ",SetViewDays=" & Trim(rr14.ToString) & ",Time_UseFlag=0,DispotVal=" & Trim(rr10.ToString)
            End If

            ' The update is limited to the row this form was opened for.
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strListNo)

            SaveItem = RunCommSql(sqlstr, True, False, False)

            ' The log always starts with the name as "old->new", even when the name is unchanged.
            tsstr = Trim(m_strOldTypeName) & "->" & Trim(TextBoxX1.Text)

            ' Each tracked field adds an entry only when it changed; for example, an old price of
            ' 188 saved as 168 appends ",门市价:188->168".
            If m_OldfltRoomPrice <> rr1 Then tsstr = tsstr & ",门市价:" & Trim(m_OldfltRoomPrice.ToString) & "->" & Trim(rr1.ToString)
            If m_OldfltRoomPriceT <> rr2 Then tsstr = tsstr & ",钟点价:" & Trim(m_OldfltRoomPriceT.ToString) & "->" & Trim(rr2.ToString)
            If m_OldfltRoomPriceS <> rr3 Then tsstr = tsstr & ",散客价:" & Trim(m_OldfltRoomPriceS.ToString) & "->" & Trim(rr3.ToString)
            If m_OldfltRoomPriceM <> rr4 Then tsstr = tsstr & ",凌晨价:" & Trim(m_OldfltRoomPriceM.ToString) & "->" & Trim(rr4.ToString)
            If m_OldfltRoomPriceL <> rr5 Then tsstr = tsstr & ",最低价:" & Trim(m_OldfltRoomPriceL.ToString) & "->" & Trim(rr5.ToString)
            ' The Integer snapshot is compared with the Double read through Val, so entering 2.5
            ' against a stored 2 counts as a change.
            If m_OldintBookCount <> rr7 Then tsstr = tsstr & ",超额预订:" & Trim(m_OldintBookCount.ToString) & "->" & Trim(rr7.ToString)
            ' For the check box only the new state is logged: enabled when it went from off to on,
            ' disabled otherwise.
            If m_OldblnTimeFlag <> CheckBoxZ1.Checked Then
                If m_OldblnTimeFlag = False Then
                    tsstr = tsstr & ",钟点计费:启用"
                Else
                    tsstr = tsstr & ",钟点计费:关闭"
                End If
            End If
            If m_OldintTimeHour <> rr15 Then tsstr = tsstr & ",起租小时:" & Trim(m_OldintTimeHour.ToString) & "->" & Trim(rr15.ToString)
            If m_OldfltTimeAdd <> rr16 Then tsstr = tsstr & ",钟点加收:" & Trim(m_OldfltTimeAdd.ToString) & "->" & Trim(rr16.ToString)

            ' The message is built in every case, but it is written to the log only after a
            ' successful update.
            If SaveItem Then Call WriteUsedInform("修改房型信息:" & tsstr)
        End If

        Exit Function
' An error shows its message and returns whatever SaveItem held when the error occurred, which is
' False unless the command had already succeeded.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter moves through the name, code and remarks boxes in order.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then TextBoxX2.Focus()
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then TextBoxX3.Focus()
    End Sub

    ''' <summary>
    ''' In the price chain, Enter moves on only when the next box is enabled; the chain ends at
    ''' TextBoxVA.
    ''' </summary>
    Private Sub TextBoxV1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV1.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV2.Enabled Then TextBoxV2.Focus()
    End Sub

    Private Sub TextBoxV2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV2.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV3.Enabled Then TextBoxV3.Focus()
    End Sub

    Private Sub TextBoxV3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV3.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV4.Enabled Then TextBoxV4.Focus()
    End Sub

    Private Sub TextBoxV4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV4.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV5.Enabled Then TextBoxV5.Focus()
    End Sub

    Private Sub TextBoxV5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV5.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV6.Enabled Then TextBoxV6.Focus()
    End Sub

    Private Sub TextBoxV6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV6.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV7.Enabled Then TextBoxV7.Focus()
    End Sub

    Private Sub TextBoxV7_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV7.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV8.Enabled Then TextBoxV8.Focus()
    End Sub

    Private Sub TextBoxV8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV8.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxV9.Enabled Then TextBoxV9.Focus()
    End Sub

    Private Sub TextBoxV9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxV9.KeyDown
        If e.KeyCode = Keys.Enter Then If TextBoxVA.Enabled Then TextBoxVA.Focus()
    End Sub

    ''' <summary>
    ''' One-shot: disabling the timer first stops the tick from repeating, then the name box gets
    ''' focus once the form is up.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        TextBoxX1.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the plan list for this room type from TR_Room_Type_Time and keeps the selection by
    ''' index. Each item shows the name, price, hour count and add-on value, and carries the plan's
    ''' ListNo in Tag for editing and deleting. Errors are cleared without a message, so a failed
    ''' query leaves only the items added before the error.
    ''' </summary>
    Private Sub RefreshTimeList()
        Dim rr1 As Double
        Dim rr2 As String
        Dim i, intPos As Integer
        Dim objItem As ListViewItem

        On Error GoTo L0

        ' intPos stays 0 when nothing is selected, so the first item is selected after the
        ' rebuild.
        If ListView1.SelectedItems.Count > 0 Then
            intPos = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        sqlstr = "SELECT ListNo,Time_Name,Time_HourPrice,Time_HourNum,Time_HourAdd FROM TR_Room_Type_Time WHERE TypeListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    ' i is first turned into the last row index, so the loop covers rows 0 to
                    ' Count-1.
                    For j As Integer = 0 To i
                        objItem = New ListViewItem

                        ' A missing name becomes a single space so the row still shows; missing
                        ' numbers show as 0.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Time_Name")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(j).Item("Time_Name"))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Time_HourPrice")) Then
                            rr1 = mds.Tables(0).Rows(j).Item("Time_HourPrice")
                        Else
                            rr1 = 0
                        End If
                        objItem.SubItems.Add(Trim(rr1.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Time_HourNum")) Then
                            rr2 = mds.Tables(0).Rows(j).Item("Time_HourNum")
                        Else
                            rr2 = 0
                        End If
                        objItem.SubItems.Add(Trim(rr2.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Time_HourAdd")) Then
                            rr1 = mds.Tables(0).Rows(j).Item("Time_HourAdd")
                        Else
                            rr1 = 0
                        End If
                        objItem.SubItems.Add(Trim(rr1.ToString))

                        ' The plan ListNo is kept as text; ButtonX2 passes it to the editor and
                        ' ButtonX3 puts it into the DELETE.
                        objItem.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        ListView1.Items.Add(objItem)
                    Next

                End If
            End If
            mds.Clear()
        End If

        ' Reselects the same index only while it still exists; for example, if item 3 was selected
        ' and a deletion leaves three items, nothing is selected.
        If ListView1.Items.Count > intPos Then ListView1.Items(intPos).Selected = True

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the plan editor as a modal dialog in new mode, with ListNo "0" and linked to this
    ''' type's ListNo and current name.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim objFrm As frmRoomTimeEdit

        On Error GoTo L0

        objFrm = New frmRoomTimeEdit
        objFrm.m_blnIsNewFlag = True
        objFrm.m_strListNo = "0"
        objFrm.m_strTypeListNo = m_strListNo
        objFrm.m_strTypeName = Trim(TextBoxX1.Text)
        ' ShowDialog blocks until the editor closes, so its update flag is read only afterwards.
        objFrm.ShowDialog()

        ' The list is rebuilt only when the editor reports a save.
        If objFrm.m_blnUpdateFlag Then Call RefreshTimeList()

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        objFrm.Dispose()
        objFrm = Nothing

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Edits the selected plan in the same modal editor; does nothing when the list is empty or
    ''' nothing is selected.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim objFrm As frmRoomTimeEdit
        Dim tsstr As String

        On Error GoTo L0

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        ' Tag holds the plan ListNo that RefreshTimeList stored there.
        tsstr = Trim(ListView1.SelectedItems.Item(0).Tag)

        objFrm = New frmRoomTimeEdit
        objFrm.m_blnIsNewFlag = False
        objFrm.m_strListNo = tsstr
        objFrm.m_strTypeListNo = m_strListNo
        objFrm.m_strTypeName = Trim(TextBoxX1.Text)
        objFrm.ShowDialog()

        If objFrm.m_blnUpdateFlag Then Call RefreshTimeList()

        objFrm.Dispose()
        objFrm = Nothing

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected plan after a Yes confirmation, then logs it and rebuilds the list.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim tsstr As String

        On Error GoTo L0

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        tsstr = Trim(ListView1.SelectedItems.Item(0).Tag)

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "DELETE FROM TR_Room_Type_Time Where ListNo=" & tsstr
            If RunCommSql(sqlstr, True, False, False) Then
                ' The log reads the selected item's name before RefreshTimeList clears the list;
                ' refreshing first would lose that selection.
                Call WriteUsedInform("删除钟点房方案项目:" & Trim(ListView1.SelectedItems.Item(0).Text))
                RefreshTimeList()
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a plan behaves like the edit button, including its check for a selection.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo L0

        Call ButtonX2_Click(sender, e)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

End Class
