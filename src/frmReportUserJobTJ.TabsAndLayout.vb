' Keeps the report form's layout and tab contents in step with the user. Resizing the form
' stretches TabControl1, which resizes each tab panel, and each panel's handler then stretches its
' own group boxes, list views or chart. Changing tabs runs that tab's refresh routine. Column
' sorting on ListView1 and ListView2 is switched on or off by the result of ReadReportConfigSub,
' and header clicks pass the column to ListViewSetOrder. InitBasicItem fills the two filter combo
' boxes from one UNION query through the shared sqlstr and mds. Each event handler and
' InitBasicItem clears any runtime error and returns without reporting it.
Partial Public Class frmReportUserJobTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub ReSetListViewOrder()
        '设置列表排序
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '设置列表排序
        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProc
        ' An error raised while sorting is cleared and dropped, so a failed sort shows no message.
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo errProc
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmReportUserJobTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo errProc
        ' The tab control fills the client area to the right and bottom of its own position, e.g.
        ' client width 800 with Left 10 gives width 790.
        Me.TabControl1.Width = Me.ClientSize.Width - Me.TabControl1.Left
        Me.TabControl1.Height = Me.ClientSize.Height - Me.TabControl1.Top
        ' GroupBox1 is kept exactly as wide as the tab control.
        Me.GroupBox1.Width = Me.TabControl1.Width
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo errProc
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
        ' The group box stops 2 pixels above the panel's bottom edge, e.g. panel client height 400
        ' with Top 5 gives height 393.
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2
        ' The list sits inside its group box, 4 pixels narrower and 10 shorter, so 393 becomes
        ' 383.
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo errProc
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - Me.GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo errProc
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - Me.GroupBoxC1.Left
        ' GroupBoxC1 and GroupBoxC3 stretch to the right edge; GroupBoxC2 keeps its width.
        GroupBoxC3.Width = TabControlPanel3.ClientSize.Width - Me.GroupBoxC3.Left

        GroupBoxC3.Height = TabControlPanel3.ClientSize.Height - Me.GroupBoxC3.Top - 2
        ' GroupBoxC2 copies GroupBoxC3's height so both columns end at the same bottom edge.
        GroupBoxC2.Height = GroupBoxC3.Height

        ' The chart keeps its Left and Top offsets inside GroupBoxC3, leaving 15 pixels on the
        ' right and 20 at the bottom.
        Chart1.Width = GroupBoxC3.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxC3.Height - Chart1.Top - 20

        ListView3.Height = GroupBoxC2.Height - 10
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo errProc
        ' While m_blnIsFristRefresh is set, tab changes trigger no refresh and leave Button4
        ' unchanged.
        If m_blnIsFristRefresh Then Exit Sub
        ' Button4 is disabled first and re-enabled only when the first tab is selected.
        Button4.Enabled = False
        Select Case TabControl1.SelectedTabIndex
            Case 0
                Button4.Enabled = True
                ' A tab is refreshed only while its Tag is empty; once the Tag holds a value,
                ' selecting the tab again skips the refresh.
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshChartDisplay()
                End If
        End Select
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        '初始化客户信息
        On Error GoTo errProc

        ' "<所有>" is added first so it heads each list and can be chosen as the default at the end.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")

        ' Single quotes in the chain number are doubled so they cannot end the SQL literal; user
        ' names come from groups of the current chain or of the "<所有>" chain, tagged RMID 1.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        ' Items of type "客源类型" for the current chain or an empty chain are tagged RMID 2, so one
        ' query feeds both combo boxes.
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"

        ' Sorting by RMID first puts all user names before all type items, each group
        ' alphabetical.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        Dim myMDTYPE As Integer
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Integer
                Dim intTotal As Integer = mds.Tables(0).Rows.Count
                If intTotal > 0 Then
                    For i = 0 To intTotal - 1
                        ' A null RMID becomes 0, which matches no Case, so that row is skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RMID")) Then
                            myMDTYPE = CInt(mds.Tables(0).Rows(i)("RMID"))
                        Else
                            myMDTYPE = 0
                        End If

                        ' For example, a row with RMID 2 and a non-null Item_Name goes, trimmed,
                        ' into ComboBox2 only.
                        Select Case myMDTYPE
                            Case 1
                                If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                                    Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                                End If
                            Case 2
                                If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                                    Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Both filters start on "<所有>".
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"

        Exit Sub
errProc:
        Err.Clear()
    End Sub

End Class
