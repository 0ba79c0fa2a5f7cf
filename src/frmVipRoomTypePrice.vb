' Shows the room-rate price code linked to each VIP member type of the current chain and lets the
' user add, edit, delete or print that link. Load fills a side panel with one toggle button per
' VIP type and then fills the list for the checked type. Selecting another type repeats the
' refresh. Every change dialog or command ends by calling RefreshRoomTypePrice. Between refreshes,
' the label pair LabelT1/LabelT2 holds the current type, rate name and link row number that the
' edit and delete buttons read back.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar

Public Class frmVipRoomTypePrice
    ''' <summary>
    ''' Stays True until the first refresh in Load has run, so selection events raised while the
    ''' type buttons are being added do not trigger extra refreshes.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    Private Sub frmVipRoomTypePrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT1.Tag = ""
        ' Order matters: the type buttons must exist, with the first one checked, before the
        ' refresh reads the selected type.
        Call InitVipType()
        Call RefreshRoomTypePrice()
        m_blnIsFristRefresh = False
    End Sub

    Private Sub frmVipRoomTypePrice_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        On Error GoTo err_

        ' Each width or height is the client edge minus the control's own Left or Top, so the
        ' control stretches to the form's right or bottom edge.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left

        ' The 30-pixel guard stops the panel from being given a zero or negative height when the
        ' form is made very short.
        If Me.ClientSize.Height > ToolPanel4.Top + 30 Then
            ToolPanel4.Height = Me.ClientSize.Height - ToolPanel4.Top
        End If

        If Me.ClientSize.Width > GroupBox2.Left + 30 Then
            GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
            GroupBox3.Width = GroupBox2.Width
        End If

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ' The list view is inset 4 pixels from the right and 3 from the bottom of its group box.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 4
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub InitVipType()

        On Error GoTo err_
        Dim strTmp As String
        Dim i As Integer
        Dim m_intTypeCount As Integer

        Dim tmpElement As ButtonItem

        ' Single quotes in the chain number are doubled before being placed inside the SQL string
        ' literal.
        sqlstr = "SELECT Type_Name FROM dbo.TR_GetVIPTypeOfChain('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') ORDER BY Type_Name ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_intTypeCount = mds.Tables(0).Rows.Count
                If m_intTypeCount > 0 Then
                    For i = 0 To m_intTypeCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Type_Name")) Then
                            strTmp = Trim(mds.Tables(0).Rows(i).Item("Type_Name"))
                        Else
                            strTmp = ""
                        End If
                        ' All buttons share the option group "VIPType", so only one type can be
                        ' checked at a time. A NULL type name gives a button with empty text, and
                        ' selecting that button makes RefreshRoomTypePrice stop early.
                        tmpElement = New ButtonItem
                        tmpElement.Text = strTmp
                        tmpElement.OptionGroup = "VIPType"
                        If i = 0 Then tmpElement.Checked = True
                        ItemPanel4.Items.Add(tmpElement)
                    Next
                End If
            End If
            ' The shared dataset is cleared after use so that the next query starts from an empty
            ' set.
            mds.Clear()
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub


    Private Sub ItemPanel4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel4.SelectedIndexChanged
        On Error GoTo err_
        If Not m_blnIsFristRefresh Then RefreshRoomTypePrice()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the price list for the checked VIP type in two lookups. The first finds the type's
    ''' link row in VIP_Type_List, giving a rate name and List_No. The second loads every room-type
    ''' row of that rate name for the chain. Any runtime error jumps to err_ and is cleared, which
    ''' can leave the list partly filled.
    ''' </summary>
    Private Sub RefreshRoomTypePrice()

        On Error GoTo err_
        Dim strVIPTypeName As String
        Dim i As Integer
        Dim strRateName As String
        Dim m_intTypeCount As Integer
        Dim m_sngPriceTmp As Double

        Dim m_lngListIndex As Integer
        Dim tmpItem As ListViewItem

        ' Remembers the selected row so it can be selected again after the reload.
        m_lngListIndex = 0

        If ListView1.SelectedItems.Count > 0 Then
            m_lngListIndex = ListView1.SelectedItems(0).Index
        End If


        ' The edit, new and delete buttons are enabled only when the user holds the "men_bar451"
        ' permission. They are re-checked on every refresh.
        If GetUserLimits("men_bar451") Then
            ButtonX4.Enabled = True
            ButtonX5.Enabled = True
            ButtonX6.Enabled = True
        Else
            ButtonX4.Enabled = False
            ButtonX5.Enabled = False
            ButtonX6.Enabled = False
        End If

        ListView1.Items.Clear()

        If ItemPanel4.SelectedItems.Count > 0 Then
            strVIPTypeName = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            strVIPTypeName = ""
        End If

        ' LabelT2 holds the type name, LabelT1.Text the rate name, and LabelT1.Tag the link row
        ' number. All three are reset here so that an early exit leaves no stale values for the
        ' edit and delete buttons.
        LabelT2.Text = strVIPTypeName
        LabelT1.Text = ""
        LabelT1.Tag = ""

        If strVIPTypeName.Length = 0 Then Exit Sub


        strRateName = ""
        sqlstr = "SELECT List_No,RateName FROM VIP_Type_List " & _
                 "WHERE Type_Name='" & Replace(Trim(strVIPTypeName), "'", "''") & "' AND " & _
                 "Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And Modul_Name='T6房价代码'"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first matching link row is used. If several rows match, the others are
                ' ignored.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateName")) Then
                        strRateName = Trim(mds.Tables(0).Rows(0).Item("RateName"))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("List_No")) Then
                        LabelT1.Tag = Trim(mds.Tables(0).Rows(0).Item("List_No").ToString)
                    End If

                End If
            End If
            mds.Clear()
        End If

        LabelT1.Text = strRateName

        ' A type with no linked rate name, or a NULL one, leaves the list empty.
        If strRateName.Length < 1 Then Exit Sub

        sqlstr = "SELECT ListNo,Room_Type,RatePrice,Remarks,DelayRZ,DelayZD FROM TR_Room_Rate_List WHERE RateName='" & Replace(strRateName, "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        sqlstr = sqlstr & " ORDER BY Room_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_intTypeCount = mds.Tables(0).Rows.Count
                If m_intTypeCount > 0 Then
                    m_intTypeCount = m_intTypeCount - 1
                    ' The count was reduced by one above, so the loop runs from 0 through the last
                    ' row index. For example, 3 rows give i = 0, 1, 2.
                    For i = 0 To m_intTypeCount
                        tmpItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            tmpItem.Text = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                        Else
                            tmpItem.Text = " "
                        End If

                        ' The columns are filled in the order price, DelayRZ, DelayZD and remarks.
                        ' A NULL value becomes a single space so that the columns stay aligned.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RatePrice")) Then
                            m_sngPriceTmp = mds.Tables(0).Rows(i).Item("RatePrice")
                            tmpItem.SubItems.Add(Trim(m_sngPriceTmp.ToString))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayRZ")) Then
                            m_sngPriceTmp = mds.Tables(0).Rows(i).Item("DelayRZ")
                            tmpItem.SubItems.Add(Trim(m_sngPriceTmp.ToString))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayZD")) Then
                            m_sngPriceTmp = mds.Tables(0).Rows(i).Item("DelayZD")
                            tmpItem.SubItems.Add(Trim(m_sngPriceTmp.ToString))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' The row's ListNo is kept in Tag, or "0" when it is NULL.
                            tmpItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            tmpItem.Tag = "0"
                        End If
                        ListView1.Items.Add(tmpItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The remembered row is selected again only if it still exists. For example, with index 3
        ' and only 2 rows after a reload, nothing is selected.
        If ListView1.Items.Count > m_lngListIndex Then
            ListView1.Items.Item(m_lngListIndex).Selected = True
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim m_strListType As String
        Dim m_fnRoomType As frmListViewPrintSet

        If ItemPanel4.SelectedItems.Count > 0 Then
            m_strListType = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            m_strListType = ""
        End If

        m_fnRoomType = New frmListViewPrintSet
        ' The print setup form receives the list view itself, the form caption as title, and a
        ' subtitle built from the type, the operator name and the current time.
        m_fnRoomType.m_objListView = ListView1
        m_fnRoomType.m_strReportTitle = Me.Text
        m_fnRoomType.m_strReportSubTitle = "会员类型:" & m_strListType & ", 操作员:" & Trim(main_ParamList.m_strUserName) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm:ss")

        m_fnRoomType.ShowDialog()
        ' When the print form reports a saved configuration, the column header style is set from
        ' ReadReportConfigSub's result: clickable when it returns True, otherwise not clickable.
        If m_fnRoomType.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        m_fnRoomType.Dispose()
        m_fnRoomType = Nothing

    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_
        Dim strTmp As String
        Dim fnTypeSet As frmVIPTypeRateSet

        ' Editing needs a loaded and selected price row, although the values passed to the dialog
        ' come from the labels, not from the selected row.
        If ListView1.Items.Count < 1 Then Exit Sub
        If ListView1.SelectedItems.Count < 1 Then Exit Sub

        If ItemPanel4.SelectedItems.Count > 0 Then
            strTmp = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            strTmp = ""
        End If

        If strTmp.Length > 0 Then
            fnTypeSet = New frmVIPTypeRateSet
            fnTypeSet.m_blnIsNewFlag = False
            ' The link row number and rate name come from the values the last refresh stored in
            ' LabelT1.
            fnTypeSet.m_strListNo = Trim(LabelT1.Tag)
            fnTypeSet.m_strRateName = Trim(LabelT1.Text)
            fnTypeSet.m_strVIPType = strTmp
            fnTypeSet.ShowDialog()
            ' The list is reloaded only when the dialog reports that it saved a change.
            If fnTypeSet.m_blnUpdateFlag Then Call RefreshRoomTypePrice()
            fnTypeSet.Dispose()
            fnTypeSet = Nothing

        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_
        Dim fnTypeSet As frmVIPTypeRateSet
        Dim m_strVIPTypeName As String

        If ItemPanel4.SelectedItems.Count > 0 Then
            m_strVIPTypeName = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            m_strVIPTypeName = ""
        End If
        If m_strVIPTypeName = "" Then
            MsgBox("请先选择会员类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        fnTypeSet = New frmVIPTypeRateSet
        fnTypeSet.m_blnIsNewFlag = True
        ' New mode passes "0" as the list number and an empty rate name, with the checked type.
        fnTypeSet.m_strListNo = "0"
        fnTypeSet.m_strRateName = ""
        fnTypeSet.m_strVIPType = m_strVIPTypeName
        fnTypeSet.ShowDialog()
        If fnTypeSet.m_blnUpdateFlag Then RefreshRoomTypePrice()
        fnTypeSet.Dispose()
        fnTypeSet = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo err_

        Dim m_strVIPTypeName As String

        If ItemPanel4.SelectedItems.Count > 0 Then
            m_strVIPTypeName = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            m_strVIPTypeName = ""
        End If
        If m_strVIPTypeName = "" Then
            MsgBox("请先选择会员类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' The user confirms before the check for an existing link row, so a type without one still
        ' sees the question first.
        If MsgBox("确实删除选择会员类型的价格代码项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        If Trim(LabelT1.Tag) = "" Then
            MsgBox("该会员类型没有价格代码项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' This removes only the type's link row in VIP_Type_List, which unlinks the price code
        ' from the type. The room-rate rows are not touched here.
        sqlstr = "DELETE VIP_Type_List WHERE List_No=" & Trim(LabelT1.Tag)
        If RunCommSql(sqlstr, True, False, False) Then
            ' The usage log is written only when the delete command reports success.
            Call WriteUsedInform("删除会员折扣代码项目:" & Trim(LabelT1.Text) & ",会员类型:" & Trim(LabelT2.Text))
            RefreshRoomTypePrice()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        ' The button disables itself while it runs so that a second click cannot start the
        ' conversion again. Every exit path turns it back on: cancel, normal completion and the
        ' error handler.
        If Not ButtonX1.Enabled Then Exit Sub
        ButtonX1.Enabled = False
        ' The prompt warns that existing price code information with the same name will be
        ' overwritten once the conversion succeeds.
        If MsgBox("确实要将原有会员类型的房价信息转为价格代码信息吗？" & vbNewLine & vbNewLine & "一旦转入成功，已经存在的同名的价格代码信息将自动覆盖！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            ButtonX1.Enabled = True
            Exit Sub
        End If

        ' The chain-wide conversion is done entirely by the stored procedure, which receives the
        ' current chain number.
        sqlstr = "EXECUTE TRTS_VIPRoomPriceToPriceCode '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            Call WriteUsedInform("将原有会员类型的房价信息转为价格代码的房价信息.")
            Call RefreshRoomTypePrice()
            ' A short toast message confirms success. It is shown only after the command succeeds
            ' and the list has been reloaded.
            ShowTostMessage(Me, "已经转换完成！", 1000, True)
        End If
        ButtonX1.Enabled = True
        Exit Sub
err_:
        ButtonX1.Enabled = True
        Err.Clear()
    End Sub
End Class
