''' <summary>
''' Lets the user set how many rooms of one room type to book and at what price. The caller fills
''' the public fields before showing the form, because Load copies them into the text boxes and
''' disables controls the user has no permission for. Load also reads the room type's top and low
''' prices and derives a minimum sale price from them. Button1 checks the count and price and writes
''' them back to m_intRoomCount and m_fltRoomPrice. It then sets m_blnUpdateFlag so the caller knows
''' to read them.
''' </summary>
Public Class frmBookSetRoomCount
    ''' <summary>
    ''' Load resets this to False, and only a successful Button1 sets it to True. Closing any other
    ''' way leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean      '保存标志
    Public m_strRoomType As String         '传入的房型类型
    Public m_fltRoomPrice As Double        '传入建议的房价
    Public m_intRoomCount As Integer       '传入的数量
    Public m_intFreeRoomCount As Integer   '可用房数
    Public m_intOverCount As Integer       '超额预订数
    Private m_fltTopRoomPrice As Double    '传入该房型的最高
    Private m_fltRoomLowPrice As Double    '传入该房型的最低
    ''' <summary>
    ''' This is the lowest price the user may enter when the price is changed. Button1 enforces it.
    ''' </summary>
    Private m_fltRoomRatePrice1 As Double  '初始值
    Private m_fltRoomRatePrice2 As Double  '最大值
    ''' <summary>
    ''' When True, Load disables the count box, so only the price can be edited.
    ''' </summary>
    Public m_blnIsOnlyModifyPrice As Boolean = False


    '键盘事件处理
    Private Sub frmBookSetRoomCount_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the cancel handler, so nothing is saved. F1 and F5 act only when
        ' their buttons are enabled, so the keyboard obeys the same permissions as the mouse.
        If e.KeyCode = Keys.Escape Then Button2_Click(sender, e)
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
        If e.KeyCode = Keys.F5 Then
            If Button3.Enabled = True Then   '2011-10-19 增加权限判断
                Button3_Click(sender, e)
            End If
        End If
    End Sub

    '窗体装载
    Private Sub frmBookSetRoomCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error skips the remaining setup and is cleared. The form still opens with whatever
        ' had been set so far.
        On Error GoTo Err_

        TextBox1.Text = Trim(m_strRoomType)
        TextBox2.Text = Trim(m_intFreeRoomCount.ToString)
        TextBox3.Text = Trim(m_intOverCount.ToString)
        TextBox4.Text = Trim(m_intRoomCount.ToString)
        TextBox5.Text = Trim(m_fltRoomPrice.ToString)

        If GetUserLimits("men_bar344") = True Then
            TextBox5.Enabled = True
        Else
            TextBox5.Enabled = False
        End If
        If GetUserLimits("men_bar345") = True Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If

        GetRoomTypeTopPrice()
        ' The floor is the top price times a percentage parameter. Example: top 300 with rate 80
        ' gives 300*80*0.01 = 240. If no price row is found, the top price is 0 and the floor is
        ' 0.
        m_fltRoomRatePrice1 = System.Math.Round((m_fltTopRoomPrice * main_ParamList.m_fltRoomRate1 * 0.01))
        m_fltRoomRatePrice2 = System.Math.Round((m_fltTopRoomPrice * main_ParamList.m_fltRoomRate2 * 0.01))
        ' With this permission the floor can only drop to the low price; without it, the floor can
        ' only rise to it. Example, floor 240: a low price of 200 gives 200 with the permission
        ' and 240 without. A low price of 260 gives 240 with the permission and 260 without.
        If GetUserLimits("men_bar348") = True Then
            If m_fltRoomLowPrice < m_fltRoomRatePrice1 Then m_fltRoomRatePrice1 = m_fltRoomLowPrice
        Else
            If m_fltRoomLowPrice > m_fltRoomRatePrice1 Then m_fltRoomRatePrice1 = m_fltRoomLowPrice
        End If
        If GetUserLimits("men_bar346") = True Then
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If
        If m_blnIsOnlyModifyPrice = True Then
            TextBox4.Enabled = False
        End If
        ' The timer sets focus once the form is visible. Focus calls made during Load have no
        ' effect because the controls are not shown yet.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '获取某房型的最高价
    Private Sub GetRoomTypeTopPrice()
        On Error GoTo Err_
        ' Both prices are reset first, so a failed query, a missing row or a DBNull column leaves
        ' them at 0.
        m_fltTopRoomPrice = 0
        m_fltRoomLowPrice = 0
        ' Single quotes are doubled so the values stay inside the SQL string literals.
        sqlstr = "SELECT Room_Price,Room_PriceL FROM TR_Room_Type WHERE Chain_No='" & _
                              Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Room_Type='" & _
                              Replace(m_strRoomType, "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) = False Then m_fltTopRoomPrice = mds.Tables(0).Rows(0).Item("Room_Price")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceL")) = False Then m_fltRoomLowPrice = mds.Tables(0).Rows(0).Item("Room_PriceL")
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '单击控件事件处理
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intTemp As Integer
        Dim fItValue As Double

        On Error GoTo Err_

        ' Disabling the button blocks a second submit from F1 or a double click while this one is
        ' being checked.
        If Button1.Enabled = False Then Exit Sub

        Button1.Enabled = False
        fItValue = main_ParamList.StringToDouble(TextBox5.Text)
        intTemp = main_ParamList.StringToLong(TextBox4.Text)

        ' Only negative counts are rejected here; zero passes.
        If intTemp < 0 Then
            MsgBox("请输入订房数！", MsgBoxStyle.Exclamation, "订房——提示")
            Button1.Enabled = True
            Exit Sub
        End If
        ' The limit adds back the rooms this booking already holds. Example: 3 free, 1 overbooking
        ' and 2 current allow up to 6, so 7 is rejected.
        If intTemp > m_intFreeRoomCount + m_intOverCount + m_intRoomCount And intTemp <> 0 Then
            MsgBox("订房数不能大于可用房数！", MsgBoxStyle.Exclamation, "订房——提示")
            If TextBox4.Enabled = True Then
                TextBox4.SelectAll()
                TextBox4.Focus()
            End If
            Button1.Enabled = True
            Exit Sub
        End If

        ' The floor is checked only when the price differs exactly from the one passed in and the
        ' price box is editable. An unchanged price is accepted even if it is below the floor.
        If Not (fItValue = m_fltRoomPrice) Then
            If TextBox5.Enabled = True Then
                If fItValue < m_fltRoomRatePrice1 Then
                    MsgBox("对不起,您没有销售此价格的权限,您的权限最低价格:" & Trim(m_fltRoomRatePrice1.ToString), MsgBoxStyle.Exclamation, "提示")
                    Button1.Enabled = True
                    Exit Sub
                End If
            End If
        End If
        m_intRoomCount = intTemp
        m_fltRoomPrice = fItValue
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err_:
        ' Re-enabling the button keeps the form usable after an unexpected error.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click    '2011-10-19 关于权限时，卡在权限时程序的执行
        On Error GoTo Err_
        Dim frm As New frmRoomRateSelList
        frm.m_strDefRoomType = Trim(TextBox1.Text)
        frm.ShowDialog()
        ' The selected rate only fills the price box. Button1 still applies the floor check to it.
        If frm.m_blnUpdateFlag = True Then
            TextBox5.Text = Trim(frm.m_fltSelRatePrice.ToString)
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then    '2011-10-19 关于回车跳转时程序的执行
            If TextBox5.Enabled = True Then TextBox5.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer fires once; the count box gets focus first, and the price box only when counts
        ' are locked.
        Timer1.Enabled = False
        If TextBox4.Enabled = True Then '2011-10-20 调整默认时的焦点
            TextBox4.Focus()
        ElseIf TextBox5.Enabled = True Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click   '2011-10-19 权限修改房价
        On Error GoTo Err_
        Dim frm As New frmRoomPriceSet
        Dim m_fltTempPrice As Double

        frm.m_strBListNo = "0"
        frm.m_blnIsBookFlag = True
        frm.m_strRoomType = Trim(m_strRoomType)
        frm.ShowDialog(Me)
        ' The new price goes into the box, and the remark entered in that dialog is logged through
        ' WriteUsedInform.
        If frm.m_blnUpdateFlag = True Then
            m_fltTempPrice = frm.m_fltNewPrice
            TextBox5.Text = Trim(frm.m_fltNewPrice.ToString)
            WriteUsedInform("权限改价:" & frm.m_strRemarks)
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub
End Class
