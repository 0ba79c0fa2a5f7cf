' Prepares the customer edit form. It blanks and defaults the controls, fills the lookup combo
' boxes from TR_Basic_Item and, for an existing record, loads the customer and its room types.
' main_ParamList.m_blnCustomUsedPriceCode decides whether room types are loaded with price codes,
' and which of ButtonT2 or Button3, Button4 and Button6 is offered. F1 and Escape act as Button1
' and Button2 only while those buttons are enabled, so permission and read-only locks also apply
' to the keys.
Partial Public Class frmCustomInformEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmCustomInformEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' The KeyEventArgs is passed on as the click handler's EventArgs, which works because it
        ' derives from EventArgs.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmCustomInformEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error skips every later step, including the caption setup and the flag resets at
        ' the end, so the error is shown and the form is closed.
        On Error GoTo LoadError

        ' InitControl must run first because it blanks every field, including LabelT3.
        ' GetCustomInform then overwrites those fields for an existing record.
        Call InitControl()
        Call InitBasicItem()

        If Not m_blnIsNewFlag Then
            Call GetCustomInform()
            If main_ParamList.m_blnCustomUsedPriceCode Then
                Call RefreshCustomRoomTypePriceCode()
            Else
                Call RefreshCustomRoomType()
            End If
        End If

        ' LabelT3 holds the account status. A new record gets "正常" from InitControl. Any other
        ' trimmed text, including empty, gives the restore caption with Tag "1", while "正常" gives
        ' Tag "0".
        If Trim(LabelT3.Text) = "正常" Then
            ButtonA1.Text = "注销 账户"
            ButtonA1.Tag = "0"
        Else
            ButtonA1.Text = "恢复 账户"
            ButtonA1.Tag = "1"
        End If

        If main_ParamList.m_blnCustomUsedPriceCode Then
            ButtonT2.Enabled = True
            Button3.Visible = False
            Button4.Visible = False
            Button6.Visible = False
        Else
            ButtonT2.Enabled = False
            Button3.Visible = True
            Button4.Visible = True
            Button6.Visible = True
        End If

        Timer1.Enabled = True


        ' Records the trimmed number and name exactly as loaded, after GetCustomInform has filled
        ' the text boxes.
        m_strOldCustomNo = Trim(TextBoxA1.Text)
        m_strOldCustomName = Trim(TextBoxA2.Text)

        ' Reaching these resets means every loading step succeeded.
        m_blnFristRefresh = False
        m_blnUpdateFlag = False

        Exit Sub
LoadError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Me.Close()
    End Sub
    Private Sub InitControl()
        On Error GoTo InitError

        TextBoxA1.Text = ""
        TextBoxA2.Text = ""
        TextBoxA3.Text = ""
        TextBoxA4.Text = ""
        TextBoxA5.Text = ""

        TextBoxB1.Text = ""
        TextBoxB2.Text = ""
        TextBoxB3.Text = ""
        TextBoxB4.Text = ""
        TextBoxB5.Text = ""

        TextBoxC1.Text = ""
        TextBoxC2.Text = ""
        TextBoxC3.Text = ""

        TextBoxD1.Text = ""
        TextBoxD2.Text = ""


        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""

        TextBoxP1.Text = ""
        CheckBox1.Checked = False

        ' Dates come from the server, not the local clock. DateTime3 is set ten years past the
        ' server's current date and time.
        m_datServerTime = GetServerDate()

        DateTime1.Value = m_datServerTime
        DateTime2.Value = m_datServerTime
        DateTime3.Value = m_datServerTime.AddYears(10)
        ' The string is implicitly converted to a Date when assigned.
        DateTime4.Value = "1900-01-01"

        ' A new record disables every action button except Button1, which keeps its designer state
        ' here and still falls under the read-only lock below.
        If m_blnIsNewFlag Then
            LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
            LabelT2.Text = Trim(main_ParamList.m_strUserName)
            LabelT3.Text = "正常"
            LabelT4.Text = ""
            LabelT5.Text = ""

            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            ButtonA1.Enabled = False
        Else
            ' The men_bar425 permission is checked only for existing records and enables or
            ' disables Button1 together with the others.
            If GetUserLimits("men_bar425") Then
                Button1.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
                Button5.Enabled = True
                Button6.Enabled = True
                ButtonA1.Enabled = True
            Else
                Button1.Enabled = False
                Button3.Enabled = False
                Button4.Enabled = False
                Button5.Enabled = False
                Button6.Enabled = False
                ButtonA1.Enabled = False
            End If
        End If

        ' Applied last so read-only mode overrides both the new-record and permission branches.
        If m_blnReadOnly Then
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            ButtonA1.Enabled = False
        End If

        Exit Sub
InitError:
        ' Re-raises the error into the Load handler, which shows the message and closes the form.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo BasicError

        ' Each list starts with an empty item so a blank choice stays selectable. ComboBoxB1 also
        ' gets two fixed entries and is not filled from the query.
        ComboBoxA1.Items.Add("")
        ComboBoxA2.Items.Add("")
        ComboBoxA3.Items.Add("")
        ComboBoxB1.Items.Add("")
        ComboBoxB1.Items.Add("男")
        ComboBoxB1.Items.Add("女")
        ComboBoxB2.Items.Add("")
        ComboBoxB3.Items.Add("")
        ComboBoxB4.Items.Add("")

        ' Returns rows for the current chain plus shared rows whose Chain_No is empty. Single
        ' quotes in the chain number are doubled. Sorting by type then name lists each combo
        ' alphabetically.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Or Chain_No='') AND (Item_Type='协议类型' OR Item_Type='行业类型' OR Item_Type='营销员' OR Item_Type='证件类型'"
        sqlstr = sqlstr & " Or Item_Type='所属部门' OR Item_Type='所属职务')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"

        ' mds is a form-level DataSet reused by other loaders, so it is emptied before being
        ' replaced.
        If Not mds Is Nothing Then
            Call mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngCount As Integer
                Dim strTempName As String
                Dim strItemType As String
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    For i As Integer = 0 To lngCount - 1
                        ' A null type becomes empty and matches no case, so that row is skipped. A
                        ' null name adds an empty entry to its list.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            strTempName = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            strTempName = ""
                        End If
                        Select Case strItemType
                            Case "协议类型"
                                ComboBoxA1.Items.Add(strTempName)
                            Case "行业类型"
                                ComboBoxA2.Items.Add(strTempName)
                            Case "营销员"
                                ComboBoxA3.Items.Add(strTempName)
                            Case "所属部门"
                                ComboBoxB2.Items.Add(strTempName)
                            Case "证件类型"
                                ComboBoxB3.Items.Add(strTempName)
                            Case "所属职务"
                                ComboBoxB4.Items.Add(strTempName)
                        End Select
                    Next
                End If
            End If
            ' The rows have already been copied into the combo boxes, so the DataSet is emptied.
            Call mds.Clear()
        End If

        ' Setting the text to empty leaves no default selected.
        ComboBoxA1.Text = ""
        ComboBoxA2.Text = ""
        ComboBoxA3.Text = ""
        ComboBoxB1.Text = ""
        ComboBoxB2.Text = ""
        ComboBoxB3.Text = ""
        ComboBoxB4.Text = ""

        Exit Sub
BasicError:
        ' Errors here are discarded rather than re-raised, so the form still opens with whatever
        ' items were added before the failure.
        Err.Clear()
    End Sub

End Class
