''' <summary>
''' Shows one guest-history record, looked up by record ID or else by ID number or name, together
''' with up to 30 of that guest's recent room stays in the current chain, and lets the user edit and
''' save it or pick it for the caller. On load, InitHisCustomInform fills the controls and sets
''' m_strSelListNo, then RefreshOrderRoomList uses that ID to fill ListView1, taking each stay's
''' consumption total from m_Rst through GetBillRoomScoreVal. Confirming with Button1 or F1 copies
''' the edited fields into the public m_strSel* fields and sets m_blnUpdateFlag before closing, so
''' the caller reads those fields once the dialog has closed. ButtonX1 writes the edited fields back
''' to the same record with an UPDATE.
''' </summary>
Public Class frmHisCustomSelOne
    ''' <summary>
    ''' Load sets this False, and only Button1_Click sets it True after copying the fields out;
    ''' saving through ButtonX1 does not change it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                   '是否更新数据

    ''' <summary>
    ''' Input from the caller. When it is non-empty after trimming, it takes precedence over
    ''' m_strManName and must parse as a Long, otherwise loading fails and saving stays disabled.
    ''' </summary>
    Public m_strListNo As String                        '客史资料信息表ID
    ''' <summary>
    ''' Read only when m_strListNo is empty: True matches m_strManName against His_IDNo, False
    ''' against His_Name.
    ''' </summary>
    Public m_blnByManID As Boolean                      '是否按客人证件号搜索客史信息
    Public m_strManName As String                       '客人姓名或证件号

    ''' <summary>
    ''' The m_strSel* outputs are blanked on load, with the birthday set to 1900-01-01, and are
    ''' filled only when the user confirms, so after a cancel the caller sees these blank defaults.
    ''' </summary>
    Public m_strSelManName As String                    '客人姓名
    Public m_strSelManSex As String                     '客人性别
    Public m_strSelGuoJi As String                      '所属国籍
    Public m_strSelArea As String                       '所属地区
    Public m_strSelTelNo As String                      '手机号码
    Public m_strSelIDType As String                     '证件类型
    Public m_strSelIDNo As String                       '证件号码
    Public m_datSelBorth As Date                        '生日
    Public m_strSelMinZu As String                      '民族
    Public m_strSelAddres As String                     '当前地址
    Public m_strSelCompany As String                    '工作单位
    Public m_strSelRemarks As String                    '备注说明（喜好|忌讳）

    ''' <summary>
    ''' Refilled on every refresh by the grouped sum query. GetBillRoomScoreVal removes rows as it
    ''' matches them, and the refresh clears the set afterwards, so it holds sums only while the
    ''' list is being filled.
    ''' </summary>
    Private m_Rst As DataSet = New DataSet()            '保存各房间分单消费总和的数据记录集对象
    ''' <summary>
    ''' Starts as the caller's ID and is replaced by the ListNo of the row actually found. It falls
    ''' back to "0" when nothing is found. Both the stay query and the UPDATE filter on it.
    ''' </summary>
    Private m_strSelListNo As String                    '当前客史资料信息的编号
    ''' <summary>
    ''' Set only by InitHisCustomInform's error handler; Load then keeps the save button disabled.
    ''' </summary>
    Private m_blnLoadFailed As Boolean = False
    '-----------------------------------------------------------------------------------
    '窗口关闭时，做一次当前订单的数据的清除，因为查询出来的数据太多，将会一直向系统占用内存，性能降低
    '-----------------------------------------------------------------------------------
    Private Sub frmHisCustomSelOne_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any error during cleanup is cleared, so closing the form never raises.
        On Error GoTo ErrorHand
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        m_Rst.Dispose()
        m_Rst = Nothing
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmHisCustomSelOne_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc and F1 are routed to the cancel and confirm buttons only while those buttons are
        ' enabled, so a key press cannot re-enter a confirm that is already running.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmHisCustomSelOne_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand

        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX7.Text = ""
        ' This picker default stays as the birthday when the record has none, and in that case
        ' Button1 returns it.
        DateTime1.Value = CDate("2001-01-01")
        ' Shown when no record is found. A found record replaces it with its TradeTime, or with a
        ' blank when TradeTime is null.
        LabelT1.Text = Now.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        ' ComboBox2 to ComboBox4 start with only a blank entry, and InitHisCustomInform adds the
        ' record's own value so that value can be displayed.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        ComboBox4.Items.Add("")
        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox4.Text = ""

        m_strSelManName = ""                '客人姓名
        m_strSelManSex = ""                 '客人性别
        m_strSelGuoJi = ""                  '所属国籍
        m_strSelArea = ""                   '所属地区
        m_strSelTelNo = ""                  '手机号码
        m_strSelIDType = ""                 '证件类型
        m_strSelIDNo = ""                   '证件号码
        m_datSelBorth = CDate("1900-01-01") '生日
        m_strSelMinZu = ""                  '民族
        m_strSelAddres = ""                 '当前地址
        m_strSelCompany = ""                '工作单位
        m_strSelRemarks = ""                '备注说明（喜好|忌讳）

        ' Seeded before the lookup so that an ID given by the caller survives when the lookup
        ' returns no row. The lookup overwrites it with the row's ListNo when a row is found.
        m_strSelListNo = Trim(m_strListNo) '客史资料信息表ID

        Call InitHisCustomInform()

        ' Example: a search by a name that matches nothing leaves this empty, so it becomes "0"
        ' and the stay list queries HisListNo=0.
        If Trim(m_strSelListNo) = "" Then
            m_strSelListNo = "0"
        End If

        ' Must run after InitHisCustomInform, because that method decides the record ID that the
        ' stay query filters on.
        Call RefreshOrderRoomList()

        ' Saving is allowed only when the caller passed a record ID and it loaded without error. A
        ' record found by name or ID number cannot be saved from this dialog.
        If m_strListNo = "" Or m_strListNo = "0" Or m_blnLoadFailed Then
            ButtonX1.Enabled = False
        Else
            ButtonX1.Enabled = True
        End If
        ' Reset here so that only an explicit confirm reports data back to the caller.
        m_blnUpdateFlag = False

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
    '----------------------------------------------------
    '右上角，退出客史资料选择
    '----------------------------------------------------
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Closes without touching the output fields, which leaves m_blnUpdateFlag False.
        Me.Close()
    End Sub
    '----------------------------------------------------
    '右上角，确认选择当前客史资料
    '----------------------------------------------------
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHand

        ' The button is disabled on entry so that a second click or F1 press cannot run this
        ' twice. It is re-enabled only when validation rejects the record.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        ' A record needs a name or an ID number. For example, a blank name with ID "123" passes.
        If Trim(TextBoxX1.Text).Length = 0 And Trim(TextBoxX2.Text).Length = 0 Then
            MsgBox("姓名和证件号为空,此档案无效,不能选择！", 48 + 0, "提示")
            Button1.Enabled = True
            Exit Sub
        End If

        m_strSelManName = Trim(TextBoxX1.Text)              '客人姓名
        m_strSelManSex = Trim(ComboBox1.Text)               '客人性别
        m_strSelGuoJi = Trim(ComboBox3.Text)                '所属国籍
        m_strSelArea = Trim(TextBoxX3.Text)                 '所属地区
        m_strSelTelNo = Trim(TextBoxX4.Text)                '手机号码
        m_strSelIDType = Trim(ComboBox4.Text)               '证件类型
        m_strSelIDNo = Trim(TextBoxX2.Text)                 '证件号码
        ' Unlike the text fields, this value is taken as it is, so an unset birthday comes back as
        ' the picker's 2001-01-01 default.
        m_datSelBorth = DateTime1.Value                     '生日
        m_strSelMinZu = Trim(ComboBox2.Text)                '民族
        m_strSelAddres = Trim(TextBoxX5.Text)               '当前地址
        m_strSelCompany = Trim(TextBoxX6.Text)              '工作单位
        m_strSelRemarks = Trim(TextBoxX7.Text)              '备注说明（喜好|忌讳）
        m_blnUpdateFlag = True

        Me.Close()
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
    '---------------------------------------------------------------
    '初始化客人档案信息， 传入函数的是客人姓名或者证件号码
    '---------------------------------------------------------------
    Private Sub InitHisCustomInform()
        ' On any error, the handler marks the load as failed and shows the message. Fields set
        ' before the error keep their values, and the rest stay as Load left them.
        On Error GoTo ErrorHand

        ' Trimming also turns an unset value into an empty string, so the Length check below
        ' cannot fail on Nothing.
        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length > 0 Then
            ' CLng makes a non-numeric ID raise an error before it reaches the SQL text, which
            ' sends control to the handler.
            sqlstr = "SELECT * FROM TR_His_Custom_Inform WHERE ListNo=" & CLng(m_strListNo)
        Else
            If m_blnByManID = True Then
                ' TOP 1 keeps a single row when several guests share the ID number or name, and
                ' without an ORDER BY the database chooses which row. Single quotes are doubled so
                ' they stay inside the string literal.
                sqlstr = "SELECT TOP 1 * FROM TR_His_Custom_Inform WHERE His_IDNo='" & Trim(m_strManName).Replace("'", "''") & "'"
            Else
                sqlstr = "SELECT TOP 1 * FROM TR_His_Custom_Inform WHERE His_Name='" & Trim(m_strManName).Replace("'", "''") & "'"
            End If
        End If
        ' sqlstr and mds are not locals, and RefreshOrderRoomList reuses mds after this. A Nothing
        ' result leaves the form showing Load's blanks.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count > 0 Then
            ' With no matching row, nothing is changed, including m_strSelListNo.
            If mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                    m_strSelListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                Else
                    m_strSelListNo = "0"
                End If
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Name")) = False Then
                    TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("His_Name"))
                Else
                    TextBoxX1.Text = ""
                End If
                '--------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_IDNo")) = False Then
                    TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("His_IDNo"))
                Else
                    TextBoxX2.Text = ""
                End If
                '----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Area")) = False Then
                    TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("His_Area"))
                Else
                    TextBoxX3.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_TelNo")) = False Then
                    TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("His_TelNo"))
                Else
                    TextBoxX4.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Address")) = False Then
                    TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("His_Address"))
                Else
                    TextBoxX5.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Company")) = False Then
                    TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("His_Company"))
                Else
                    TextBoxX6.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                    TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    TextBoxX7.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Sex")) = False Then
                    ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("His_Sex"))
                Else
                    ComboBox1.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Nation")) = False Then
                    ' The stored value is added as an item before it is selected, so text that is
                    ' not already in the list can still be shown.
                    ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_Nation")))
                    ComboBox2.Text = Trim(mds.Tables(0).Rows(0).Item("His_Nation"))
                Else
                    ComboBox2.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_National")) = False Then
                    ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_National")))
                    ComboBox3.Text = Trim(mds.Tables(0).Rows(0).Item("His_National"))
                Else
                    ComboBox3.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_IDType")) = False Then
                    ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(0).Item("His_IDType")))
                    ComboBox4.Text = Trim(mds.Tables(0).Rows(0).Item("His_IDType"))
                Else
                    ComboBox4.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_Borth")) = False Then
                    ' A null birthday keeps the picker at its default.
                    DateTime1.Value = mds.Tables(0).Rows(0).Item("His_Borth")
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                    LabelT1.Text = CDate(mds.Tables(0).Rows(0).Item("TradeTime")).ToString("yyyy-MM-dd HH:mm")
                Else
                    LabelT1.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) = False Then
                    LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                Else
                    LabelT2.Text = ""
                End If
                ' A blank chain number is shown as a fixed text instead of being left empty.
                If LabelT2.Text = "" Then
                    LabelT2.Text = "所有分店"
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_SumCount")) = False Then
                    LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumCount").ToString)
                Else
                    LabelT3.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_SumRooms")) = False Then
                    LabelT4.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumRooms").ToString)
                Else
                    LabelT4.Text = ""
                End If
                '-----------------------------------------------
                If IsDBNull(mds.Tables(0).Rows(0).Item("His_SumValue")) = False Then
                    LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("His_SumValue").ToString)
                Else
                    LabelT5.Text = ""
                End If
            End If
        End If

        ' Only the data is cleared; mds itself is kept for the next query.
        mds.Clear()
        Exit Sub
ErrorHand:
        m_blnLoadFailed = True
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    '----------------------------------------------------------------
    '刷新显示客户最近的订房记录
    '----------------------------------------------------------------
    Private Sub RefreshOrderRoomList()
        ' Errors are swallowed, and the list keeps whatever rows were added before the error.
        On Error GoTo ErrorHand
        Dim p_datSelectRoomTime As Date     '订房时间
        Dim p_datCancel_Date As Date        '离开时间
        Dim p_dblRoomPrice As Double        '房价金额
        Dim p_dblSumValue As Double         '消费金钱额
        Dim p_strItemType As String         '房租类型
        Dim p_lngBListNo As Long            '房间消费分单的ID
        Dim m_lngSaveItemIndex As Integer   '原先所在的行
        Dim i As Integer                    '用于循环计数
        Dim nRows As Integer                '用于循环计数

        m_lngSaveItemIndex = 0
        ' The selected row index is remembered before clearing, so the same position can be
        ' selected again after the list is refilled.
        If ListView1.SelectedItems.Count > 0 Then       '先将当前所在的行保存下来
            m_lngSaveItemIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        If m_strSelListNo.Length = 0 Then Exit Sub      '传入的客史资料信息表的编号为空,则直接退出

        ' Both queries use the same join and filters: order state 1 or 3, bill state 3, this
        ' history ID and the current chain. Both sort by ListNo descending. The first returns up
        ' to 30 stays, and the second returns the consumption sum of each stay that has
        ' consumption lines.
        sqlstr = "SELECT TOP 30 a.ListNo,a.Order_No,a.Room_No,a.Room_Type,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,b.Custom_Type,"
        sqlstr = sqlstr & "a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,a.Man_Name FROM TR_Order_Room_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Trim(m_strSelListNo))
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' ORDER BY a.ListNo DESC"

        ' TOP 30 here counts only stays that have consumption rows. A stay without any consumption
        ' gets no sum row, and its total cell stays blank.
        Dim strSumItem As String = "SELECT TOP 30 t.ListNo,SUM(x.Item_Value)AS SumValue FROM (SELECT a.ListNo FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSumItem = strSumItem & " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Trim(m_strSelListNo))
        strSumItem = strSumItem & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "') t,TR_Consume_List x WHERE t.ListNo=x.BListNo GROUP BY t.ListNo ORDER BY t.ListNo DESC"

        ' m_Rst must be filled before the loop, because GetBillRoomScoreVal reads it for every
        ' row.
        If m_Rst IsNot Nothing Then m_Rst.Clear()
        m_Rst = GetDateSet(strSumItem, True, False)

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub

        Dim LItemX As ListViewItem
        If mds.Tables.Count > 0 Then                        '有匹配的数据记录
            nRows = mds.Tables(0).Rows.Count
            If nRows > 0 Then
                nRows = nRows - 1
                For i = 0 To nRows
                    LItemX = New ListViewItem
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                        LItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))      '加载单号
                    Else
                        LItemX.Text = " "
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                        LItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))'加载房号
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                        p_lngBListNo = mds.Tables(0).Rows(i).Item("ListNo")
                        ' The tag holds the stay's ListNo as text, or "0" when it is null.
                        LItemX.Tag = Trim(p_lngBListNo.ToString)                        '加载房间消费分单的ID
                    Else
                        LItemX.Tag = "0"                                                '加载房间消费分单的ID
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                        LItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_Type")))  '加载房型
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) = False Then
                        p_dblRoomPrice = mds.Tables(0).Rows(i).Item("RoomPrice")
                        LItemX.SubItems.Add(p_dblRoomPrice.ToString)                    '加载房价
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) = False Then
                        p_datSelectRoomTime = mds.Tables(0).Rows(i).Item("SelectRoomTime")
                        LItemX.SubItems.Add(p_datSelectRoomTime.ToString("yyyy-MM-dd HH:mm"))'加载入住时间
                    Else
                        LItemX.SubItems.Add(" ")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) = False Then
                        p_datCancel_Date = mds.Tables(0).Rows(i).Item("Cancel_Date")
                        LItemX.SubItems.Add(p_datCancel_Date.ToString("yyyy-MM-dd HH:mm"))'加载退房时间
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) = False Then  '加载天数
                        LItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
                    Else
                        LItemX.SubItems.Add(" ")
                    End If

                    ' Day rate is the default. A positive Sited_FreeFlag is checked last and wins,
                    ' so TimeFlag=2 with FreeFlag=1 shows free, while TimeFlag=2 with FreeFlag=0
                    ' shows hourly.
                    p_strItemType = "日租"  '加载方式
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) = False Then
                        If mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then
                            p_strItemType = "钟点"
                        End If
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) = False Then
                        If mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                            p_strItemType = "免费"
                        End If
                    End If
                    LItemX.SubItems.Add(p_strItemType)

                    ' Example: a stay with ListNo 105 and consumption rows of 20 and 30 gets 50
                    ' from the sum query. A stay with no consumption rows gets 0, which is shown
                    ' as blank.
                    p_dblSumValue = GetBillRoomScoreVal(p_lngBListNo)   '求出消费的总和
                    If p_dblSumValue = 0 Then                           '加载消费总和
                        LItemX.SubItems.Add(" ")
                    Else
                        LItemX.SubItems.Add(p_dblSumValue.ToString)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) = False Then    '加载客人姓名
                        LItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then '加载客户类型
                        LItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                    Else
                        LItemX.SubItems.Add(" ")
                    End If
                    ' Sub-items follow a fixed sequence after the order number: room, room type,
                    ' price, check-in, check-out, days, mode, total, guest name and customer type.
                    ListView1.Items.Add(LItemX)
                Next i
            End If
        End If
        mds.Clear()

        ' Any sums that were not matched are dropped here, and the next refresh refills m_Rst.
        If m_Rst IsNot Nothing Then m_Rst.Clear()

        ' Example: if row 5 was selected but only 3 rows came back, nothing is selected. On the
        ' first load the index is 0, so the first row is selected if there is one.
        If ListView1.Items.Count > m_lngSaveItemIndex Then
            ListView1.Items.Item(m_lngSaveItemIndex).Selected = True        '仍要恢复原先所在的行
        End If

        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
    '----------------------------------------------------
    '求出指定房间消费分单的消费金额总和
    '----------------------------------------------------
    Private Function GetBillRoomScoreVal(ByVal p_lngBListNo As Long) As Double
        ' Returns 0 when m_Rst is Nothing or empty, when no row matches, when the matching row's
        ' sum is null, or on error. The caller treats 0 as no total.
        On Error GoTo ErrorHand
        Dim p_lngListNo As Long         '消费相应的分单ID
        Dim i As Integer
        GetBillRoomScoreVal = 0         '消费金额赋值为零
        If m_Rst IsNot Nothing Then
            If m_Rst.Tables.Count > 0 Then
                If m_Rst.Tables(0).Rows.Count > 0 Then
                    ' The sums come back in descending ListNo order, the same order in which the
                    ' list is filled.
                    For i = m_Rst.Tables(0).Rows.Count - 1 To 0 Step -1
                        If IsDBNull(m_Rst.Tables(0).Rows(i).Item("ListNo")) = False Then
                            p_lngListNo = CLng(m_Rst.Tables(0).Rows(i).Item("ListNo"))
                        Else
                            p_lngListNo = 0
                        End If

                        ' A match is removed from m_Rst after its sum is read, so each sum can be
                        ' taken only once per refresh and later lookups scan fewer rows. The loop
                        ' exits right after the removal, so the iteration is not disturbed. A
                        ' match with a null sum is kept, and the scan continues.
                        If p_lngListNo = p_lngBListNo Then
                            If IsDBNull(m_Rst.Tables(0).Rows(i).Item("SumValue")) = False Then
                                ' The database value is converted to Double on assignment.
                                GetBillRoomScoreVal = m_Rst.Tables(0).Rows(i).Item("SumValue")   '求出消费的总和
                                m_Rst.Tables(0).Rows.RemoveAt(i)        '一旦找到，则将其删除，减小查询的范围
                                Exit For
                            End If
                        End If
                    Next i
                End If
            End If
        End If

        Exit Function
ErrorHand:
        Err.Clear()
    End Function

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHand
        ' Disabled during the save so that a second click cannot send a second UPDATE. It is
        ' re-enabled afterwards on both the success path and the error path.
        If ButtonX1.Enabled = False Then Exit Sub

        ButtonX1.Enabled = False
        If TextBoxX1.Enabled = True Then            '设置文本选定的焦点
            TextBoxX1.SelectionStart = TextBoxX1.Text.Length
            TextBoxX1.Focus()
        End If
        Dim p_strParamInform As String
        p_strParamInform = Trim(TextBoxX7.Text)
        ' Quotes in the remarks are removed rather than doubled, so O'Neil is saved as ONeil here,
        ' while the other fields keep the apostrophe.
        p_strParamInform = p_strParamInform.Replace("'", "")
        sqlstr = "UPDATE TR_His_Custom_Inform SET His_Name='" & Trim(TextBoxX1.Text).Replace("'", "''") & "',His_IDNo='" & Trim(TextBoxX2.Text).Replace("'", "''") & "',His_Area='" & Trim(TextBoxX3.Text).Replace("'", "''") & "'"
        sqlstr = sqlstr & ",His_TelNo='" & Trim(TextBoxX4.Text).Replace("'", "''") & "',His_Address='" & Trim(TextBoxX5.Text).Replace("'", "''") & "',His_Company='" & Trim(TextBoxX6.Text).Replace("'", "''") & "',Remarks='" & p_strParamInform & "'"
        sqlstr = sqlstr & ",His_Sex='" & Trim(ComboBox1.Text).Replace("'", "''") & "',His_Nation='" & Trim(ComboBox2.Text).Replace("'", "''") & "',His_National='" & Trim(ComboBox3.Text).Replace("'", "''") & "',His_IDType='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        ' The birthday is written as a yyyy-MM-dd string. The row to update is the ListNo found on
        ' load, and Load enables this button only when the caller passed a record ID that loaded
        ' without error.
        sqlstr = sqlstr & ",His_Borth='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' WHERE ListNo=" & CLng(m_strSelListNo)
        ' Only a successful run shows the confirmation. A failed run shows nothing here and leaves
        ' the form open for another try.
        If RunCommSql(sqlstr, True, False, False) = True Then
            ShowTostMessage(Me, "保存客户档案成功！", 1000, True)
        End If

        ButtonX1.Enabled = True

        Exit Sub
ErrorHand:
        ButtonX1.Enabled = True
        Err.Clear()
    End Sub
End Class
