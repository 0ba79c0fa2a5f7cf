' Form lifecycle handling for a room rate list window. Load reads the server date into the date
' picker, then builds the room type buttons, rate names, rate list, rate items and daily prices,
' in that order. Resize stretches the group boxes to fill the client area. Closing, by button or
' Escape, clears ratres. Errors in close, resize and room type loading are cleared and otherwise
' ignored.
Imports DevComponents.DotNetBar

Partial Public Class frmRoomRateList
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub Buttonx5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmRoomRateList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Err_
        ' Any error in this cleanup jumps to Err_ and is cleared, so closing never raises an
        ' error.
        If (Not ratres Is Nothing) Then
            ratres.Clear()
        End If
        ratres.Dispose()
        ratres = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmRoomRateList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the close button handler.
            Call Buttonx5_Click(sender, e)
        End If
    End Sub
    '-将窗体最大化执行Resize调整界面大小
    Private Sub frmRoomRateList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err_
        '-------------------------------------------
        ' 将窗体最大化执行Resize调整界面大小
        '-------------------------------------------
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        ' GroupBox3 is pinned to the right edge and GroupBox2 fills the gap. For example, with
        ' width 1000, GroupBox2.Left 10 and GroupBox3.Width 200, GroupBox2 becomes 790 wide and
        ' GroupBox3.Left becomes 800.
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left - GroupBox3.Width
        GroupBox3.Left = Me.ClientSize.Width - GroupBox3.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        GroupBox3.Height = GroupBox2.Height

        ' Must follow the GroupBox2 sizing, because the list's size is taken from it.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3

        SuperTab1.Height = Me.ClientSize.Height - SuperTab1.Top
        PanelDay.Height = GroupBox3.Height - PanelDay.Top - 3

        Exit Sub
Err_:
        Err.Clear()
    End Sub
    '-窗体载入初始化
    Private Sub frmRoomRateList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        m_datNowDate = GetServerDate() '调用主程序定义当前日期
        DateTime1.Value = m_datNowDate
        Call InitRoomTypeList()
        InitRoomRateName()
        RefreshRoomRateList()
        Call LoadRateItem()
        Call RefreshRateDayPrice()
        ' The flag is cleared only after every initial load has run.
        m_blnIsFristRef = False
    End Sub

    '-初始化房型列表
    Private Sub InitRoomTypeList()
        Dim myCount As Integer
        On Error GoTo Err_
        Dim i As Integer
        Dim Item As DevComponents.DotNetBar.ButtonItem
        '--房型初始化
        sqlstr = "SELECT ListNo,Room_Type FROM TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY Room_Type ASC"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                myCount = mds.Tables(0).Rows.Count
                If myCount > 0 Then
                    For i = 0 To myCount - 1
                        ' Rows with a null Room_Type are skipped. Tag keeps ListNo as the key.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) Then
                            Item = New DevComponents.DotNetBar.ButtonItem
                            Item.OptionGroup = "IType"
                            Item.Text = Trim(CType(mds.Tables(0).Rows(i)("Room_Type"), String))
                            Item.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                            ' Buttons share OptionGroup "IType", so at most one stays checked.
                            ' Only the row at index 0 starts checked.
                            If i = 0 Then Item.Checked = True
                            Me.ItemPanel1.Items.Add(Item)

                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The "all room types" button has Tag "0" and is always added last. It starts checked only
        ' when no rows were returned.
        Item = New DevComponents.DotNetBar.ButtonItem
        Item.OptionGroup = "IType"
        Item.Text = "<所有房型>"
        Item.Tag = "0"
        If (myCount = 0) Then Item.Checked = True
        Me.ItemPanel1.Items.Add(Item)
        Item = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
