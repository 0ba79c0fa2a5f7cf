' Sizes the report form's nested controls and fills its filter combo boxes. The Resize handler for
' each tab panel first stretches its group box to the panel's right and bottom edges, then
' stretches the box's list view to the new box size less a 3-pixel margin. ReSizeForm does the
' same for GroupBox1 and the tab control against the form's client area. Column clicks on three
' list views pass the clicked column to ListViewSetOrder. InitBasic loads departments through
' LoadDepartCombox and operator names from a database query, showing a wait indicator meanwhile.
' Every handler swallows its own errors through On Error and Err.Clear.
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports DevComponents.DotNetBar
Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind ColumnClick and Resize handlers to
    ''' them; UcWaiterFor1 is the wait indicator that InitBasic opens and closes.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView6 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents UcWaiterFor1 As HotelRoomT6.ucWaiterFor
    Friend WithEvents SuperTabControlPanel7 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView7 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents SuperTabControlPanel10 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView10 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView8 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents SuperTabControlPanel9 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView9 As HotelRoomT6.ListViewDoubleBuffered
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx

    ''' <summary>
    ''' Sorts by the clicked column through ListViewSetOrder; any error it raises is cleared, so a
    ''' failed sort shows nothing to the user.
    ''' </summary>
    Private Sub ListView8_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView8.ColumnClick
        On Error GoTo err_
        Call ListViewSetOrder(ListView8, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView9_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView9.ColumnClick
        On Error GoTo err_
        Call ListViewSetOrder(ListView9, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView10_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView10.ColumnClick

        On Error GoTo err_
        Call ListViewSetOrder(ListView10, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Ties the tab control's width to GroupBox1 and gives it all client height below its Top; e.g.
    ''' a client area of 800x600 with Top 120 gives a tab control 800 wide and 480 high.
    ''' </summary>
    Private Sub ReSizeForm()

        On Error GoTo err_
        ' GroupBox1 must be widened first because the tab control copies its width on the next
        ' line.
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width

        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Example: a 500x300 panel with GroupBox2 at Left 0, Top 0 gives a 500x300 box, and ListView1
    ''' at Left 5, Top 15 becomes 492x282, the 3 leaving a margin at the right and bottom.
    ''' </summary>
    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize

        On Error GoTo err_
        ' The box is sized before the list view, since the list view's size is computed from the
        ' box's new size.
        GroupBox2.Width = SuperTabControlPanel1.Width - GroupBox2.Left
        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same fill pattern; in every panel handler here, panel N pairs GroupBox N+1 with ListView N.
    ''' </summary>
    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize

        On Error GoTo err_
        GroupBox3.Width = SuperTabControlPanel2.Width - GroupBox3.Left
        GroupBox3.Height = SuperTabControlPanel2.Height - GroupBox3.Top

        ListView2.Width = GroupBox3.Width - ListView2.Left - 3
        ListView2.Height = GroupBox3.Height - ListView2.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize

        On Error GoTo err_
        GroupBox4.Width = SuperTabControlPanel3.Width - GroupBox4.Left
        GroupBox4.Height = SuperTabControlPanel3.Height - GroupBox4.Top

        ListView3.Width = GroupBox4.Width - ListView3.Left - 3
        ListView3.Height = GroupBox4.Height - ListView3.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize

        On Error GoTo err_
        GroupBox5.Width = SuperTabControlPanel4.Width - GroupBox5.Left
        GroupBox5.Height = SuperTabControlPanel4.Height - GroupBox5.Top

        ListView4.Width = GroupBox5.Width - ListView4.Left - 3
        ListView4.Height = GroupBox5.Height - ListView4.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel5.Resize

        On Error GoTo err_
        GroupBox6.Width = SuperTabControlPanel5.Width - GroupBox6.Left
        GroupBox6.Height = SuperTabControlPanel5.Height - GroupBox6.Top

        ListView5.Width = GroupBox6.Width - ListView5.Left - 3
        ListView5.Height = GroupBox6.Height - ListView5.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel6.Resize

        On Error GoTo err_
        GroupBox7.Width = SuperTabControlPanel6.Width - GroupBox7.Left
        GroupBox7.Height = SuperTabControlPanel6.Height - GroupBox7.Top

        ListView6.Width = GroupBox7.Width - ListView6.Left - 3
        ListView6.Height = GroupBox7.Height - ListView6.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel7_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel7.Resize
        On Error GoTo err_
        GroupBox8.Width = SuperTabControlPanel7.Width - GroupBox8.Left
        GroupBox8.Height = SuperTabControlPanel7.Height - GroupBox8.Top

        ListView7.Width = GroupBox8.Width - ListView7.Left - 3
        ListView7.Height = GroupBox8.Height - ListView7.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub


    Private Sub SuperTabControlPanel8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel8.Resize

        On Error GoTo err_
        GroupBox9.Width = SuperTabControlPanel8.Width - GroupBox9.Left
        GroupBox9.Height = SuperTabControlPanel8.Height - GroupBox9.Top

        ListView8.Width = GroupBox9.Width - ListView8.Left - 3
        ListView8.Height = GroupBox9.Height - ListView8.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel9.Resize

        On Error GoTo err_
        GroupBox10.Width = SuperTabControlPanel9.Width - GroupBox10.Left
        GroupBox10.Height = SuperTabControlPanel9.Height - GroupBox10.Top

        ListView9.Width = GroupBox10.Width - ListView9.Left - 3
        ListView9.Height = GroupBox10.Height - ListView9.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel10.Resize

        On Error GoTo err_
        GroupBox11.Width = SuperTabControlPanel10.Width - GroupBox11.Left
        GroupBox11.Height = SuperTabControlPanel10.Height - GroupBox11.Top

        ListView10.Width = GroupBox11.Width - ListView10.Left - 3
        ListView10.Height = GroupBox11.Height - ListView10.Top - 3
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the wait indicator, loads departments into ComboDepart, rebuilds ComboBox1 as
    ''' "&lt;所有&gt;" followed by the operator names found for the current chain, and selects
    ''' "&lt;所有&gt;". The wait indicator is closed on both the normal path and the error path.
    ''' </summary>
    Private Sub InitBasic(Optional ByVal p_blnIsRef As Boolean = False)

        On Error GoTo err_
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        LoadDepartCombox(ComboDepart, False)
        ' Cleared first so repeated calls do not duplicate entries; "<所有>" becomes item 0, ahead
        ' of the query results.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ' Single quotes in the chain number are doubled before it is spliced into the SQL text, so
        ' ab'c becomes ab''c and stays one literal. Groups whose Chain_No is "<所有>" also match, so
        ' their operators are listed under any chain.
        sqlstr = "SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"

        ' Item_Type is the same constant on every row, so the rows end up ordered by Item_Name
        ' alone.
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' A Nothing result or a result with no tables or rows adds no names, leaving only "<所有>"
        ' in the list.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim RCount As Long
                RCount = mds.Tables(0).Rows.Count
                If RCount > 0 Then
                    ' Turned into the last index because the For bound is inclusive; e.g. 3 rows
                    ' give indices 0 to 2.
                    RCount = RCount - 1
                    Dim Str1 As String
                    For Ri As Long = 0 To RCount
                        ' A NULL name is added as an empty string, so each returned row still adds
                        ' one entry.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(Ri)).Item("Item_Name")) Then
                            Str1 = Trim(mds.Tables(0).Rows(CInt(Ri)).Item("Item_Name"))
                        Else
                            Str1 = ""
                        End If
                        ComboBox1.Items.Add(Str1)
                    Next
                End If
            End If
            ' mds is not local to this method; its rows are cleared once the names have been
            ' copied into the combo.
            mds.Clear()
        End If
        ' Makes the all-operators entry the default selection after each reload.
        ComboBox1.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        ' Closes the indicator here too, so a failure part way through the load does not leave it
        ' showing.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

End Class
