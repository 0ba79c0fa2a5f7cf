' Loads one guest history row from TR_His_Custom_Inform into the form's text boxes, combo boxes,
' date picker and read-only labels. It then writes the edited values back, as an INSERT when
' m_blnNewFlag is set or as an UPDATE keyed by m_strListNo otherwise. The Load handler runs
' InitHisCustomInform before enabling Timer1, and the save button calls SaveItem, which builds its
' SQL from the same controls the loader filled. Two fields carry state between these steps:
' m_blnLoadFailed blocks an UPDATE after a failed load, and m_blnNoBorth, cleared by any picker
' change, lets a missing birth date stay NULL. m_blnUpdateFlag ends False unless a save succeeds.
Imports DevComponents.DotNetBar
Partial Public Class frmHisCustomEdit
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Reset at the start of each load and set True only by the load's error handler; while True,
    ''' SaveItem refuses the UPDATE so partly loaded values are not written back.
    ''' </summary>
    Private m_blnLoadFailed As Boolean = False
    ''' <summary>
    ''' True only when the loaded row had a NULL His_Borth. DateTime1_ValueChanged resets it, and
    ''' the UPDATE then writes the picker date instead of NULL. The INSERT path never reads it.
    ''' </summary>
    Private m_blnNoBorth As Boolean = False   '记录无出生日期且未在选择框中改动
    ''-------------------------------------------------------------------------------------------------
    ''加载客史档案信息
    ''-------------------------------------------------------------------------------------------------
    Private Sub InitHisCustomInform()
        ' Any error here, such as a bad ListNo or a column value that cannot be converted, skips
        ' the rest of the load and is shown to the user. Fields already filled keep their values.
        On Error GoTo L0
        m_blnLoadFailed = False
        ' New records skip the load entirely, so the controls keep their designer defaults and
        ' m_blnNoBorth stays False.
        If m_blnNewFlag = True Then Exit Sub
        m_strListNo = Trim(m_strListNo)
        ' A blank list number returns without querying and without flagging failure; a later
        ' UPDATE then raises in SqlListNo and reports through SaveItem's handler.
        If m_strListNo.Length = 0 Then Exit Sub
        ' SqlListNo turns the key into a plain integer literal, which is why it is placed
        ' unquoted; text that is not an integer raises here and jumps to L0.
        sqlstr = "SELECT * FROM TR_His_Custom_Inform " & "WHERE ListNo=" & SqlListNo(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' When no row matches, nothing is filled and no error is raised, so
                ' m_blnLoadFailed stays False.
                If mds.Tables(0).Rows.Count > 0 Then
#Region "基本信息"
                    ' Only the first row is read. Each column is tested with IsDBNull first
                    ' because converting DBNull to a string for Trim would raise and abort the
                    ' rest of the load.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Name")) Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("His_Name")) '客史档案姓名
                    Else
                        TextBoxX1.Text = "" '客史档案姓名
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_IDNo")) Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("His_IDNo")) '证件号
                    Else
                        TextBoxX2.Text = "" '证件号
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Area")) Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("His_Area"))   '客史档案所在地区
                    Else
                        TextBoxX3.Text = "" '客史档案所在地区
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_TelNo")) Then
                        TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("His_TelNo")) ''联系电话
                    Else
                        TextBoxX4.Text = ""  ''联系电话
                    End If


                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Address")) Then
                        TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("His_Address")) '地址
                    Else
                        TextBoxX5.Text = "" '地址
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Company")) Then
                        TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("His_Company")) '工作单位
                    Else
                        TextBoxX6.Text = "" '工作单位
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))  '备注
                    Else
                        TextBoxX7.Text = ""  '备注
                    End If
#End Region
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Sex")) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("His_Sex")) '性别
                    Else
                        ComboBox1.Text = "" '性别
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Nation")) Then
                        ' The stored value is added to the item list before it is set as Text, so
                        ' a value missing from the designer's list still shows; ComboBox3 and
                        ' ComboBox4 follow the same pattern.
                        ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_Nation"))) '国籍
                        ComboBox2.Text = Trim(mds.Tables(0).Rows(0).Item("His_Nation")) '国籍
                    Else
                        ComboBox2.Text = "" '国籍
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_National")) Then
                        ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_National"))) '民族
                        ComboBox3.Text = Trim(mds.Tables(0).Rows(0).Item("His_National")) '民族
                    Else
                        ComboBox3.Text = "" '民族
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_IDType")) Then
                        ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_IDType")))
                        ComboBox4.Text = Trim(mds.Tables(0).Rows(0).Item("His_IDType"))
                    Else
                        ComboBox4.Text = ""
                    End If

                    ' With no stored birth date the picker keeps its current value, but the save
                    ' writes NULL for it unless the user changes the picker.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Borth")) Then
                        ' Assigning a different value raises DateTime1_ValueChanged, which only
                        ' clears m_blnNoBorth, already False at this point.
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("His_Borth") '出生日期
                    Else
                        m_blnNoBorth = True
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        Dim strTp As DateTime
                        strTp = mds.Tables(0).Rows(0).Item("TradeTime") '住店日期
                        ' Shown on a 24-hour clock with seconds dropped; SaveItem never reads this
                        ' label back.
                        LabelT1.Text = strTp.ToString("yyyy-MM-dd HH:mm")
                    Else
                        LabelT1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Chain_No")) '所在分店
                    Else
                        LabelT2.Text = ""
                    End If
                    ' Gives both a NULL and a blank Chain_No the same fixed caption. It is for
                    ' display only, since the INSERT takes its chain number from main_ParamList.
                    If LabelT2.Text = "" Then LabelT2.Text = "所有分店"

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_SumCount")) Then
                        ' ToString renders the stored number before trimming. The three totals are
                        ' display only here and are written as 0 on insert.
                        LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumCount").ToString) '住店次数
                    Else
                        LabelT3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_SumRooms")) Then
                        LabelT4.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumRooms").ToString) '住房天数
                    Else
                        LabelT4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_SumValue")) Then
                        LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumValue").ToString) '累计金额
                    Else
                        LabelT5.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Job")) Then
                        ' From here on a NULL column has no Else branch, so the control keeps
                        ' whatever text it already had instead of being cleared.
                        TextBoxX8.Text = Trim(mds.Tables(0).Rows(0).Item("His_Job")) '职务
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_PostAdr")) Then
                        TextBoxX9.Text = Trim(mds.Tables(0).Rows(0).Item("His_PostAdr")) '包裹地址
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Custom")) Then
                        TextBoxB1.Text = Trim(mds.Tables(0).Rows(0).Item("His_Custom")) '客房需求
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Like")) Then
                        TextBoxB2.Text = Trim(mds.Tables(0).Rows(0).Item("His_Like")) '休闲爱好
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Religion")) Then
                        TextBoxB3.Text = Trim(mds.Tables(0).Rows(0).Item("His_Religion")) '宗教信仰
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("His_Habit")) Then
                        TextBoxB4.Text = Trim(mds.Tables(0).Rows(0).Item("His_Habit")) '身体禁忌
                    End If
#Region "开票资料"
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("KP_Company")) Then
                        TextBoxB5.Text = Trim(mds.Tables(0).Rows(0).Item("KP_Company")) '单位名称
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("KP_TaxNo")) Then
                        TextBoxB6.Text = Trim(mds.Tables(0).Rows(0).Item("KP_TaxNo")) '税号
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("KP_BankName")) Then
                        TextBoxB7.Text = Trim(mds.Tables(0).Rows(0).Item("KP_BankName")) '银行名称
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("KP_BankNo")) Then
                        TextBoxB8.Text = Trim(mds.Tables(0).Rows(0).Item("KP_BankNo")) '银行账号
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("KP_Remarks")) Then
                        TextBoxB9.Text = Trim(mds.Tables(0).Rows(0).Item("KP_Remarks")) '开票备注
                    End If
#End Region
#Region "车辆资料"
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Car_No")) Then
                        TextBoxB10.Text = Trim(mds.Tables(0).Rows(0).Item("Car_No")) '车牌号码
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Car_Type")) Then
                        TextBoxB11.Text = Trim(mds.Tables(0).Rows(0).Item("Car_Type")) '车辆型号
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Car_Color")) Then
                        TextBoxB12.Text = Trim(mds.Tables(0).Rows(0).Item("Car_Color")) '车辆颜色
                    End If
#End Region

                End If
            End If
            ' Empties the rows of the shared dataset once their values have been copied into
            ' controls.
            mds.Clear()
        End If
        Exit Sub
L0:
        ' SaveItem checks this flag only in its edit branch.
        m_blnLoadFailed = True
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    ''-------------------------------------------------------------------------------------------------
    ''保存客史档案信息
    ''-------------------------------------------------------------------------------------------------
    Private Function SaveItem() As Boolean
        On Error GoTo L0
        ' Every early exit below returns False; only a successful RunCommSql turns the result
        ' True.
        SaveItem = False
        Dim strName, strIDNo As String
        ''录入数据合法性检查

        strName = Trim(TextBoxX1.Text)
        strIDNo = Trim(TextBoxX2.Text)
        ' Both checks run on trimmed text, so a name or ID made only of spaces is rejected, and
        ' the message names the missing field.
        If strName.Length = 0 Then
            MsgBox("请输客史档案姓名！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strIDNo.Length = 0 Then
            MsgBox("请输客史档案证件号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ''数据处理
        If m_blnNewFlag Then
            '' 新增
            sqlstr = "INSERT INTO TR_His_Custom_Inform(TradeTime,Chain_No,His_Name,His_Sex,His_IDType,His_IDNo,His_Nation,His_National,His_Borth,"
            sqlstr &= "His_Company,His_Area,His_Address,His_TelNo,Remarks,His_SumValue,His_SumCount,His_SumRooms,"
            sqlstr &= "His_Job,His_PostAdr,His_Custom,His_Like,His_Religion,His_Habit,KP_Company,KP_TaxNo,KP_BankName,KP_BankNo,KP_Remarks,Car_No,Car_Type,Car_Color)"
            ' TradeTime comes from the database server clock via GETDATE() and the chain number
            ' from main_ParamList; each text value passes through SqlEscape inside single quotes.
            sqlstr &= " VALUES(GETDATE(),'" & SqlEscape(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & SqlEscape(strName) & "','" & SqlEscape(Trim(ComboBox1.Text)) & "','"
            sqlstr &= SqlEscape(Trim(ComboBox4.Text)) & "','" & SqlEscape(strIDNo) & "','" & SqlEscape(Trim(ComboBox2.Text)) & "','" & SqlEscape(Trim(ComboBox3.Text)) & "','"
            ' Here the birth date is always written from the picker in yyyy-MM-dd form, whatever
            ' m_blnNoBorth holds.
            sqlstr &= DateTime1.Value.ToString("yyyy-MM-dd") & "','" & SqlEscape(Trim(TextBoxX6.Text)) & "','" & SqlEscape(Trim(TextBoxX3.Text)) & "','" & SqlEscape(Trim(TextBoxX5.Text))
            ' The three running totals His_SumValue, His_SumCount and His_SumRooms start at 0 for
            ' a new record.
            sqlstr &= "','" & SqlEscape(Trim(TextBoxX4.Text)) & "','" & SqlEscape(Trim(TextBoxX7.Text)) & "',0,0,0,"
            sqlstr &= "'" & SqlEscape(Trim(TextBoxX8.Text)) & "','" & SqlEscape(Trim(TextBoxX9.Text)) & "','" & SqlEscape(Trim(TextBoxB1.Text)) & "','" & SqlEscape(Trim(TextBoxB2.Text)) & "','" & SqlEscape(Trim(TextBoxB3.Text)) & "',"
            sqlstr &= "'" & SqlEscape(Trim(TextBoxB4.Text)) & "','" & SqlEscape(Trim(TextBoxB5.Text)) & "','" & SqlEscape(Trim(TextBoxB6.Text)) & "','" & SqlEscape(Trim(TextBoxB7.Text)) & "','" & SqlEscape(Trim(TextBoxB8.Text)) & "',"
            sqlstr &= "'" & SqlEscape(Trim(TextBoxB9.Text)) & "','" & SqlEscape(Trim(TextBoxB10.Text)) & "','" & SqlEscape(Trim(TextBoxB11.Text)) & "','" & SqlEscape(Trim(TextBoxB12.Text)) & "')"

            ' When RunCommSql returns False, the function falls through with its initial False
            ' result and the form stays open.
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("添加客史档案:" & strName & ",证件号:" & strIDNo)
                Return True
            End If
        Else
            '' 编辑
            If m_blnLoadFailed Then
                ' Reached only when the last load hit its error handler; no SQL is sent and False
                ' is returned.
                MsgBox("客史档案加载失败，不能保存！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
            ' Unlike the INSERT, this statement leaves TradeTime, Chain_No and the three totals
            ' untouched.
            sqlstr = "UPDATE TR_His_Custom_Inform SET His_Name='" & SqlEscape(strName) & "',His_Sex='" & SqlEscape(Trim(ComboBox1.Text)) & "'"
            sqlstr &= ",His_IDType='" & SqlEscape(Trim(ComboBox4.Text)) & "',His_IDNo='" & SqlEscape(strIDNo) & "'"
            sqlstr &= ",His_Nation='" & SqlEscape(Trim(ComboBox2.Text)) & "',His_National='" & SqlEscape(Trim(ComboBox3.Text)) & "'"
            ' Example: a row loaded with a NULL birth date and an untouched picker yields
            ' His_Borth=NULL. Once the user changes the picker, its date is written quoted in
            ' yyyy-MM-dd form.
            sqlstr &= ",His_Borth=" & IIf(m_blnNoBorth, "NULL", "'" & DateTime1.Value.ToString("yyyy-MM-dd") & "'") & ",His_Company='" & SqlEscape(Trim(TextBoxX6.Text)) & "'"
            sqlstr &= ",His_Area='" & SqlEscape(Trim(TextBoxX3.Text)) & "',His_Address='" & SqlEscape(Trim(TextBoxX5.Text)) & "',His_TelNo='" & SqlEscape(Trim(TextBoxX4.Text)) & "'"
            sqlstr &= ",Remarks='" & SqlEscape(Trim(TextBoxX7.Text)) & "'"
            sqlstr &= ",His_Job='" & SqlEscape(Trim(TextBoxX8.Text)) & "',His_PostAdr='" & SqlEscape(Trim(TextBoxX9.Text)) & "',His_Custom='" & SqlEscape(Trim(TextBoxB1.Text)) & "',His_Like='" & SqlEscape(Trim(TextBoxB2.Text)) & "'"
            sqlstr &= ",His_Religion='" & SqlEscape(Trim(TextBoxB3.Text)) & "',His_Habit='" & SqlEscape(Trim(TextBoxB4.Text)) & "',KP_Company='" & SqlEscape(Trim(TextBoxB5.Text)) & "',KP_TaxNo='" & SqlEscape(Trim(TextBoxB6.Text)) & "'"
            sqlstr &= ",KP_BankName='" & SqlEscape(Trim(TextBoxB7.Text)) & "',KP_BankNo='" & SqlEscape(Trim(TextBoxB8.Text)) & "',KP_Remarks='" & SqlEscape(Trim(TextBoxB9.Text)) & "',Car_No='" & SqlEscape(Trim(TextBoxB10.Text)) & "'"
            sqlstr &= ",Car_Type='" & SqlEscape(Trim(TextBoxB11.Text)) & "',Car_Color='" & SqlEscape(Trim(TextBoxB12.Text)) & "'"
            ' Uses the same SqlListNo conversion as the load; a ListNo that is blank or not an
            ' integer raises and lands at L0.
            sqlstr &= " WHERE ListNo = " & SqlListNo(m_strListNo)
            SaveItem = RunCommSql(sqlstr, True, False, False)
            ' This log line is written only when RunCommSql reports success for the update.
            If SaveItem Then WriteUsedInform("修改客史档案:" & strName & ",证件号:" & strIDNo)
        End If
        Exit Function
L0:
        ' Any runtime error in building or running the statement is shown to the user instead of
        ' propagating to the click handler.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Shared Function SqlEscape(ByVal strValue As String) As String
        ' Doubles each single quote so the value stays inside its quoted SQL literal, for example
        ' it's becomes it''s; all other characters pass unchanged.
        Return Replace(strValue, "'", "''")
    End Function

    Private Shared Function SqlListNo(ByVal strValue As String) As String
        ' NumberStyles.Integer accepts only surrounding spaces and a leading sign, so " 0042 "
        ' yields 42 and "-7" yields -7. "12a" raises FormatException and a value beyond the Long
        ' range raises OverflowException. Invariant formatting keeps group separators out of the
        ' result.
        Dim lngValue As Long = Long.Parse(Trim(strValue), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture)
        Return lngValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter moves focus along the chain TextBoxX1, ComboBox1, ComboBox2, ComboBox3, ComboBox4;
        ' the chain stops at ComboBox4, which has no handler here.
        If e.KeyCode = Keys.Enter Then
            ComboBox1.Focus()
        End If
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox2.Focus()
        End If
    End Sub
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox3.Focus()
        End If
    End Sub
    Private Sub ComboBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox4.Focus()
        End If
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        ' Fires for user edits and for the assignment in InitHisCustomInform, so after any change
        ' the picker date is what gets saved.
        m_blnNoBorth = False
    End Sub
    Private Sub frmHisCustomEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reset before loading so the flag ends False unless a save through Button1 succeeds.
        m_blnUpdateFlag = False
        InitHisCustomInform()
        ' Timer1 starts only after the load has finished, whether or not it failed.
        Timer1.Enabled = True
    End Sub

    '保存
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' On failure the form stays open with the user's input, so it can be corrected and saved
        ' again.
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without saving, leaving m_blnUpdateFlag False as the Load handler set it.
        Me.Close()
    End Sub

End Class
