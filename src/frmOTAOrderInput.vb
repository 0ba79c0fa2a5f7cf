''' <summary>
''' Turns an order copied from a booking website into checked reservation values, which a caller
''' reads from the public fields after the form closes. The text arrives from the clipboard on load,
''' from the paste button, or by typing, and ExpliceText picks one of three parsers by looking for
''' marker strings. Each parser writes the bill number, guest, room, count, price and dates into the
''' TextBoxX0–X6 boxes. The user then picks a room type from the list that InitBasicItem fills and
''' confirms, and Button1_Click re-reads the boxes, checks them, copies them into the m_ fields and
''' sets m_blnUpdateFlag. Every handler that has an error handler only clears the error there, so a
''' runtime failure silently ends that step.
''' </summary>
Public Class frmOTAOrderInput
    '是否已更新的标志
    Public m_blnUpdateFlag As Boolean '是否已更新的标志
    Public m_strOTABillNo As String '网站预订单号
    Public m_strRoomType As String '房型
    Public m_intRoomCount As Integer '房间数目
    Public m_datCheckInDay As Date '入住日期
    Public m_datCheckOutDay As Date '离开日期
    Public m_fltRoomPrice As Double '房价
    Public m_strManName As String '顾客姓名
    ''' <summary>
    ''' Each parser fills this from the source line it reads in the order text, and ExpliceText uses
    ''' it to build the Label1 caption; it is cleared before every parse.
    ''' </summary>
    Public strOTATypeName As String
    ''' <summary>
    ''' ExpliceText sets this to a fixed name for whichever format matched, and clears it when none
    ''' did.
    ''' </summary>
    Public m_strCustomType As String   '顾客 公司的分销商
    ''' <summary>
    ''' Length of TextBox1 after the last TextChanged, so that handler can tell a paste from a
    ''' keystroke.
    ''' </summary>
    Private m_intOldTextLength As Integer
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Values are copied from the boxes first and checked afterwards, so on rejection the public
    ''' fields hold the rejected input while m_blnUpdateFlag stays False. A conversion error, such
    ''' as a count too large for Integer, jumps to errProc and leaves the form open with no message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc
        Me.m_strOTABillNo = Trim(Me.TextBoxX0.Text)
        Me.m_strManName = Trim(Me.TextBoxX1.Text)
        Me.m_strRoomType = Trim(Me.TextBoxX2.Text)
        ' The count goes through a Double and then CInt, which rounds half to even: "2.5" gives 2
        ' and "3.5" gives 4.
        Me.m_intRoomCount = CInt(main_ParamList.StringToDouble(Me.TextBoxX3.Text))
        Me.m_fltRoomPrice = main_ParamList.StringToDouble(Me.TextBoxX4.Text)
        Me.m_datCheckInDay = main_ParamList.StringToDate(Me.TextBoxX5.Text)
        Me.m_datCheckOutDay = main_ParamList.StringToDate(Me.TextBoxX6.Text)
        ' Bill numbers shorter than 8 characters are rejected; every failed check shows a
        ' one-second message and keeps the form open.
        If Len(Me.m_strOTABillNo) < 8 Then
            ShowTostMessage(Me, "网站单号不正确！", 1000, True)
            Exit Sub
        End If
        If Len(Me.m_strManName) < 1 Then
            ShowTostMessage(Me, "无宾客姓名！", 1000, True)
            Exit Sub
        End If

        If Len(Me.m_strRoomType) < 2 Then
            ShowTostMessage(Me, "房型不正确！", 1000, True)
            Exit Sub
        End If
        If Me.m_intRoomCount < 1 Then
            ShowTostMessage(Me, "订房数不正确！", 1000, True)
            Exit Sub
        End If


        ' Both date checks compare with today's date, which has no time part, so a same-day
        ' check-in passes, and a check-out equal to the check-in also passes.
        If Me.m_datCheckInDay < Now.Date Then
            ShowTostMessage(Me, "入住日期不正确！", 1000, True)
            Exit Sub
        End If
        If Me.m_datCheckOutDay < Now.Date OrElse Me.m_datCheckOutDay < Me.m_datCheckInDay Then
            ShowTostMessage(Me, "预离日期不正确！", 1000, True)
            Exit Sub
        End If

        Dim TempStr As String

        ' The list selection, not the parsed room text in TextBoxX2, becomes m_strRoomType;
        ' TextBoxX2 only has to pass the two-character check above. The blank first item that
        ' InitBasicItem adds fails this check.
        TempStr = Trim(Me.ComboBox1.Text())
        If Len(TempStr) < 1 Then
            ShowTostMessage(Me, "请选择对应的房型名称！", 1000, True)
            Exit Sub
        End If
        Me.m_strRoomType = TempStr


        Me.m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' F1 confirms and Escape cancels, each only while its button is enabled; the key arguments are
    ''' passed straight to the click handlers, which ignore them.
    ''' </summary>
    Private Sub frmOTAOrderInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F1) Then
            If Me.Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled Then Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Every public field is reset before anything is parsed, so values from an earlier use of this
    ''' instance do not carry into a new session.
    ''' </summary>
    Private Sub frmOTAOrderInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc
        Me.m_blnUpdateFlag = False
        Me.m_strOTABillNo = ""
        Me.m_strRoomType = ""
        Me.m_intRoomCount = 0
        Me.m_datCheckInDay = Now.Date
        Me.m_datCheckOutDay = Now.Date
        Me.m_fltRoomPrice = 0
        Me.m_strManName = ""
        Me.m_strCustomType = ""
        InitBasicItem()
        ' The counter is zeroed before TextBox1 is filled, so the assignment below fires
        ' TextChanged with a change of more than 10 characters, and that handler parses the
        ' clipboard text.
        Me.m_intOldTextLength = 0
        Dim TempData As String
        TempData = Trim(Clipboard.GetText())
        ' Only clipboard text longer than 40 characters is treated as an order; shorter text
        ' leaves TextBox1 untouched.
        If Len(TempData) > 40 Then
            Me.TextBox1.Text = TempData
            Me.TextBox1.SelectionStart = 0
            Me.TextBox1.SelectionLength = 0
            Me.m_intOldTextLength = Len(Me.TextBox1.Text)
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with a blank entry followed by the room types of the current chain in
    ''' ascending order.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo errProc
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("")
        ' Single quotes in the chain number are doubled before it is placed inside the quoted SQL
        ' literal.
        sqlstr = "SELECT Room_Type FROM TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Order By Room_Type ASC"
        ' mds is cleared before reuse, and again after its rows are copied into the list.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Integer, k As Integer
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    For i = 0 To k - 1
                        ' Rows with a null Room_Type are skipped rather than added as blank
                        ' entries.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) Then
                            Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Room_Type")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox1.Text = ""
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Clears every result box, locks the two date boxes and then chooses a parser. The checks run
    ''' in order, so text that holds the first marker is never tested against the later formats.
    ''' </summary>
    Private Sub ExpliceText()
        On Error GoTo errProc

        Me.TextBoxX0.Text = "" '预订单号
        Me.TextBoxX1.Text = "" '顾客姓名
        Me.TextBoxX2.Text = "" '房型
        Me.TextBoxX3.Text = "" '订房数
        Me.TextBoxX4.Text = "" '折后底价
        Me.TextBoxX5.Text = "" '入住日期
        Me.TextBoxX6.Text = "" '离店日期
        Me.ComboBox1.Text = ""

        Me.strOTATypeName = ""
        Me.m_strCustomType = ""
        ' The date boxes are read-only by default; only ExpliceMeiTuan unlocks them, and only when
        ' it had to guess the year.
        Me.TextBoxX5.BackColor = Color.WhiteSmoke
        Me.TextBoxX6.BackColor = Color.WhiteSmoke
        Me.TextBoxX5.ReadOnly = True
        Me.TextBoxX6.ReadOnly = True

        Dim MTuanText As String
        MTuanText = Trim(Me.TextBox1.Text())
        ' InStr returns a 1-based position or 0, so "> 10" requires the marker to appear after the
        ' 10th character; a marker at the very start of the text does not count.
        If InStr(1, MTuanText, "美团价 ：", CompareMethod.Binary) > 10 Then
            strOTATypeName = "美团"
            Me.Label1.Text = "美团 订单解析"
            Me.m_strCustomType = "美团"
            ExpliceMeiTuan()
        ElseIf InStr(1, MTuanText, " EBK ", CompareMethod.Binary) > 5 And (InStr(1, MTuanText, "携程", CompareMethod.Binary) > 10 Or InStr(1, MTuanText, "智行", CompareMethod.Binary) > 10 Or InStr(1, MTuanText, "去哪", CompareMethod.Binary) > 10 Or InStr(1, MTuanText, "同程旅行", CompareMethod.Binary) > 10) Then
            Me.m_strCustomType = "携程"
            ExplicXieCheng()
            ' When the source name the parser found equals the format name, the caption shows the
            ' name once; otherwise the two are joined with a dash, and an empty source gives the
            ' generic caption.
            If strOTATypeName.Length > 0 Then
                If strOTATypeName = Me.m_strCustomType Then
                    Me.Label1.Text = "携程 订单解析"
                Else
                    Me.Label1.Text = "携程-" & strOTATypeName & " 订单解析"
                End If
            Else
                Me.Label1.Text = "网站 订单解析"
            End If
        ElseIf InStr(1, MTuanText, "当前订单状态:", CompareMethod.Binary) > 10 And InStr(1, MTuanText, "订单来源:", CompareMethod.Binary) > 10 And InStr(1, MTuanText, "订单类型:", CompareMethod.Binary) > 10 Then
            Me.m_strCustomType = "飞猪"
            ExplicALFZ()
            If strOTATypeName.Length > 0 Then
                If strOTATypeName = Me.m_strCustomType Then
                    Me.Label1.Text = "飞猪 订单解析"
                Else
                    Me.Label1.Text = "飞猪-" & strOTATypeName & " 订单解析"
                End If
            Else
                Me.Label1.Text = "网站 订单解析"
            End If
        Else
            Me.Label1.Text = "网站 订单解析"
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Each field is found by its label and then cut from a fixed-width window after it. The
    ''' results are written to the boxes only at the end, so an error partway through leaves the
    ''' boxes as blank as ExpliceText left them.
    ''' </summary>
    Private Sub ExplicALFZ()
        '解析阿拉丁飞猪 的订单数据
        On Error GoTo errProc
        Dim TxtData As String
        Dim bookName As String
        Dim roomType As String
        Dim checkInDay As String, checkOutDay As String
        Dim roomPrice As String
        Dim roomCount As String
        Dim manName As String '顾客姓名
        Dim strBillCode As String
        Dim iPos As Integer
        Dim strMidCode As String
        Dim S As Date
        TxtData = Trim(Me.TextBox1.Text())
        strBillCode = ""
        bookName = ""
        roomType = ""
        checkInDay = ""
        checkOutDay = ""
        roomPrice = ""
        roomCount = ""
        manName = ""

        iPos = InStr(1, TxtData, "订单号:", CompareMethod.Binary)
        If iPos > 0 Then
            ' Takes 32 characters after the label and keeps what comes before the first line
            ' break; if no break falls within those 32 characters, the bill number stays empty.
            strMidCode = Mid(TxtData, iPos + 6, 32)
            ' From here on TxtData starts at the bill-number label, so the later labels are
            ' searched for only after it.
            TxtData = Mid(TxtData, iPos)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                strBillCode = Mid(strMidCode, 1, iPos - 1)
            End If
        End If
        Me.strOTATypeName = ""
        iPos = InStr(1, TxtData, "订单来源:", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 7)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")
            Me.strOTATypeName = Trim(strMidCode)
        End If

        manName = ""
        iPos = InStr(1, TxtData, "客人姓名:", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 7, 32)
            ' A "??" pair is treated as a line break, and the name is also cut off before the
            ' phone label.
            strMidCode = Replace(strMidCode, "??", vbCrLf)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            iPos = InStr(1, strMidCode, "电话", CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")

            manName = Trim(strMidCode)
        End If

        bookName = ""
        iPos = InStr(1, TxtData, "房型产品:", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 7, 40)
            ' The room product is cut at the first dash within a 40-character window.
            iPos = InStr(1, strMidCode, "-", CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")
            bookName = Trim(strMidCode)
        End If
        Dim TempData As String
        TempData = ""
        roomCount = ""
        iPos = InStr(1, TxtData, "入离日期:", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 7, 40)
            strMidCode = Trim(strMidCode)
            ' After trimming, the first 21 characters hold two 10-character dates with one
            ' separator at position 11: characters 1–10 are the check-in and 12–21 the check-out.
            TempData = Mid(strMidCode, 1, 21) '日期部分
            checkInDay = Mid(TempData, 1, 10)
            checkOutDay = Mid(TempData, 12, 10)
            ' The room count is taken from the 10 characters after the first comma and ends before
            ' the room-unit character; without that character the count stays empty.
            iPos = InStr(1, strMidCode, ",", CompareMethod.Binary)
            If iPos > 0 Then
                strMidCode = Mid(strMidCode, iPos + 1, 10)
                iPos = InStr(1, strMidCode, "间", CompareMethod.Binary)
                If iPos > 0 Then
                    strMidCode = Mid(strMidCode, 1, iPos - 1)
                    roomCount = Trim(strMidCode)
                End If
            End If
        End If


        roomPrice = ""
        iPos = InStr(1, TxtData, "折后底价:", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 5, 20)
            strMidCode = Trim(strMidCode)
            ' The price ends at the first line break within the 20-character window; if there is
            ' none, roomPrice stays empty. Any "CNY" text is then removed.
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                roomPrice = Mid(strMidCode, 1, iPos - 1)
            End If
            roomPrice = Replace(roomPrice, "CNY", "")
            roomPrice = Replace(roomPrice, vbCrLf, "")
        End If

        Me.TextBoxX0.Text = Trim(strBillCode)
        Me.TextBoxX1.Text = Trim(manName)
        Me.TextBoxX2.Text = Trim(bookName)
        Me.TextBoxX3.Text = Trim(roomCount)
        Me.TextBoxX4.Text = Trim(roomPrice)
        ' The date strings pass through StringToDate and are written to the boxes as yyyy-MM-dd,
        ' which Button1_Click converts back on confirm.
        S = main_ParamList.StringToDate(checkInDay)
        Me.TextBoxX5.Text = S.ToString("yyyy-MM-dd")
        S = main_ParamList.StringToDate(checkOutDay)
        Me.TextBoxX6.Text = S.ToString("yyyy-MM-dd")

        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Most fields here take the rest of the line after their label rather than a fixed window; the
    ''' results reach the boxes only at the end, as in ExplicALFZ.
    ''' </summary>
    Private Sub ExplicXieCheng()
        '解析携程EBK订单的数据
        On Error GoTo errProc
        Dim TxtData As String
        Dim bookName As String
        Dim roomType As String
        Dim checkInDay As String, checkOutDay As String
        Dim roomPrice As String
        Dim roomCount As String
        Dim manName As String '顾客姓名
        Dim strBillCode As String
        Dim iPos As Integer, j As Integer
        Dim strMidCode As String
        Dim S As Date
        TxtData = Trim(Me.TextBox1.Text())

        strBillCode = ""
        bookName = ""
        roomType = ""
        checkInDay = ""
        checkOutDay = ""
        roomPrice = ""
        roomCount = ""
        manName = ""

        Me.ComboBox1.Text = ""
        strBillCode = ""
        iPos = InStr(1, TxtData, " EBK ", CompareMethod.Binary)
        If iPos > 0 Then
            ' The bill number is sought in up to 30 characters before " EBK "; j is clamped to 1
            ' when the marker sits near the start.
            j = iPos - 30
            If j < 1 Then j = 1
            strMidCode = Mid(TxtData, j, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")
            ' Line breaks are removed first, and then only what comes before the last space in
            ' that text is kept as the bill number.
            iPos = InStrRev(strMidCode, " ", -1, CompareMethod.Binary)
            If iPos > 0 Then
                strMidCode = Mid(strMidCode, 1, iPos - 1)
            End If
            strBillCode = Trim(strMidCode)
        End If
        Me.strOTATypeName = ""
        iPos = InStr(1, TxtData, "下单网站", CompareMethod.Binary)
        If iPos > 0 Then
            ' The value starts 6 characters after the start of the 4-character label and runs to
            ' the end of that line.
            strMidCode = Mid(TxtData, iPos + 6)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")
            Me.strOTATypeName = Trim(strMidCode)
        End If

        manName = ""
        iPos = InStr(1, TxtData, "客人姓名", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 6)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then strMidCode = Mid(strMidCode, 1, iPos - 1)
            strMidCode = Replace(strMidCode, vbCrLf, "")
            manName = Trim(strMidCode)
        End If

        bookName = ""
        iPos = InStr(1, TxtData, "预订客房", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 6)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                strMidCode = Mid(strMidCode, 1, iPos - 1)
            End If
            strMidCode = Replace(strMidCode, vbCrLf, "")
            bookName = Trim(strMidCode)
            ' Everything from the first "<" onward is dropped from the room name.
            iPos = InStr(1, bookName, "<", CompareMethod.Binary)
            If iPos > 0 Then
                bookName = Mid(bookName, 1, iPos - 1)
            End If
        End If
        Dim TempData As String
        TempData = ""
        roomCount = ""
        iPos = InStr(1, TxtData, "间数", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 4)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                strMidCode = Mid(strMidCode, 1, iPos - 1)
            End If
            strMidCode = Replace(strMidCode, vbCrLf, "")
            ' The room-unit character is stripped so that only the number is left for
            ' StringToDouble.
            strMidCode = Replace(strMidCode, "间", "")
            roomCount = Trim(strMidCode)
        End If

        TempData = ""
        iPos = InStr(1, TxtData, "住宿日期", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 6)
            iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                strMidCode = Mid(strMidCode, 1, iPos - 1)
            End If
            strMidCode = Replace(strMidCode, vbCrLf, "")
            ' All spaces are removed before slicing, so the line must read as two 10-character
            ' dates with one separator character between them; each "/" then becomes "-".
            strMidCode = Replace(strMidCode, " ", "")
            TempData = Trim(strMidCode)
            checkInDay = Mid(TempData, 1, 10)
            checkOutDay = Mid(TempData, 12, 10)
            checkInDay = Replace(checkInDay, "/", "-")
            checkOutDay = Replace(checkOutDay, "/", "-")
        End If
        roomPrice = ""
        iPos = InStr(1, TxtData, "底价 ", CompareMethod.Binary)
        If iPos > 0 Then
            ' The price is the first space-delimited token in the 14 characters after the label;
            ' with no space in that window, roomPrice stays empty.
            strMidCode = Mid(TxtData, iPos + 3, 14)
            strMidCode = Trim(strMidCode)
            iPos = InStr(1, strMidCode, " ", CompareMethod.Binary)
            If iPos > 0 Then
                roomPrice = Mid(strMidCode, 1, iPos - 1)
            End If
        End If

        Me.TextBoxX0.Text = Trim(strBillCode)
        Me.TextBoxX1.Text = Trim(manName)
        Me.TextBoxX2.Text = Trim(bookName)
        Me.TextBoxX3.Text = Trim(roomCount)
        Me.TextBoxX4.Text = Trim(roomPrice)
        S = main_ParamList.StringToDate(checkInDay)
        Me.TextBoxX5.Text = S.ToString("yyyy-MM-dd")
        S = main_ParamList.StringToDate(checkOutDay)
        Me.TextBoxX6.Text = S.ToString("yyyy-MM-dd")

        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reads a line-based layout: after the purchase-time label the following lines are taken in
    ''' order as the room name, the room count, a line whose first four characters are the year, and
    ''' the date line. Each step runs only if the line before it ended in a line break, so a missing
    ''' break leaves every later field empty.
    ''' </summary>
    Private Sub ExpliceMeiTuan()
        '解析美团的数据
        On Error GoTo errProc
        Dim TxtData As String
        Dim bookName As String
        Dim strYear As String
        Dim checkInDay As String, checkOutDay As String
        Dim roomPrice As String
        Dim roomCount As String
        Dim manName As String '顾客姓名
        Dim strBillCode As String
        Dim iPos As Integer, iYear As Integer
        Dim strMidCode As String
        Dim S As Date
        Dim YMD As Boolean
        TxtData = Trim(Me.TextBox1.Text())

        strBillCode = ""
        bookName = ""
        strYear = ""
        checkInDay = ""
        checkOutDay = ""
        roomPrice = ""
        roomCount = ""
        manName = ""
        YMD = False
        Me.ComboBox1.Text = ""
        strBillCode = ""
        iPos = InStr(1, TxtData, "订单号：", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 4, 32)
            TxtData = Mid(TxtData, iPos)
            ' The bill number ends at the first space within 32 characters, or at the first line
            ' break if there is no space.
            iPos = InStr(1, strMidCode, " ", CompareMethod.Binary)
            If iPos > 0 Then
                strBillCode = Mid(strMidCode, 1, iPos - 1)
            ElseIf iPos = 0 Then
                iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
                If iPos > 0 Then
                    strBillCode = Mid(strMidCode, 1, iPos - 1)
                End If
            End If
        End If
        iPos = InStr(1, TxtData, "购买时间：", CompareMethod.Binary)
        If iPos > 0 Then
            strMidCode = Mid(TxtData, iPos + 5)
            TxtData = strMidCode
            '排除 第一行
            iPos = InStr(1, TxtData, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                TxtData = Mid(TxtData, iPos + 2)
            End If

            iPos = InStr(1, TxtData, vbCrLf, CompareMethod.Binary)
            If iPos > 0 Then
                bookName = Trim(Mid(TxtData, 1, iPos - 1))
                ' "[?]" markers are removed from the room name.
                bookName = Replace(bookName, "[?]", "")
                '排除 第二行  房间类型
                strMidCode = Mid(TxtData, iPos + 2)
                TxtData = strMidCode
                iPos = InStr(1, TxtData, vbCrLf, CompareMethod.Binary)
                If iPos > 0 Then
                    roomCount = Trim(Mid(TxtData, 1, iPos - 1))
                    roomCount = Replace(roomCount, "间", "")
                    '排除 第三行 
                    strMidCode = Mid(TxtData, iPos + 2)
                    TxtData = strMidCode
                    iPos = InStr(1, TxtData, vbCrLf, CompareMethod.Binary)
                    If iPos > 0 Then
                        strYear = Mid(TxtData, 1, 4)
                        ' If the first four characters of the third line do not give a year of
                        ' 2000 or later, the current year is used instead and YMD is set so that
                        ' the user is asked to check the dates.
                        iYear = CInt(main_ParamList.StringToLong(strYear))
                        If iYear < 2000 Then
                            strYear = Mid(Now.ToString("yyyy-MM-dd"), 1, 4)
                            YMD = True '标志 入住日期无年份
                        End If
                        '第四行，入住日期
                        strMidCode = Mid(TxtData, iPos + 2)
                        TxtData = strMidCode
                        iPos = InStr(1, TxtData, vbCrLf, CompareMethod.Binary)
                        If iPos > 0 Then
                            strMidCode = Trim(Mid(TxtData, 1, iPos - 1))
                            ' The date line is read as MM-dd at characters 1–5 for the check-in
                            ' and 9–13 for the check-out, each prefixed with the year, giving
                            ' yyyy-MM-dd strings.
                            checkInDay = strYear & "-" & Mid(strMidCode, 1, 5)
                            checkOutDay = strYear & "-" & Mid(strMidCode, 9, 5)

                            iPos = InStr(1, TxtData, "美团价 ：", CompareMethod.Binary)
                            If iPos > 0 Then
                                strMidCode = Mid(TxtData, iPos + 5, 20)
                                iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
                                If iPos > 0 Then
                                    roomPrice = Mid(strMidCode, 1, iPos - 1)
                                    roomPrice = Replace(roomPrice, "￥", "")
                                End If
                            End If

                            ' The guest name is the line after the one that holds the base-price
                            ' label.
                            iPos = InStr(1, TxtData, "底价：", CompareMethod.Binary)
                            If iPos > 0 Then
                                strMidCode = Mid(TxtData, iPos + 3)
                                iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
                                If iPos > 0 Then
                                    strMidCode = Mid(strMidCode, iPos + 2)
                                    iPos = InStr(1, strMidCode, vbCrLf, CompareMethod.Binary)
                                    If iPos > 0 Then
                                        manName = Mid(strMidCode, 1, iPos - 1)
                                        manName = Trim(manName)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Me.TextBoxX0.Text = Trim(strBillCode)
        Me.TextBoxX1.Text = Trim(manName)
        Me.TextBoxX2.Text = Trim(bookName)
        Me.TextBoxX3.Text = Trim(roomCount)
        Me.TextBoxX4.Text = Trim(roomPrice)
        S = main_ParamList.StringToDate(checkInDay)
        Me.TextBoxX5.Text = S.ToString("yyyy-MM-dd")
        S = main_ParamList.StringToDate(checkOutDay)
        Me.TextBoxX6.Text = S.ToString("yyyy-MM-dd")

        ' When the year was guessed, the user is warned and the date boxes are unlocked and turned
        ' white so they can be corrected before confirming.
        If YMD Then
            MsgBox("请确认【网站订单 入住日期】和【解析后的 入住日期】是否一致！", MsgBoxStyle.Information, "提示——入住日期不确定")
            Me.TextBoxX5.BackColor = Color.White
            Me.TextBoxX6.BackColor = Color.White
            Me.TextBoxX5.ReadOnly = False
            Me.TextBoxX6.ReadOnly = False
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The button is disabled while the clipboard is pasted and parsed, and re-enabled on both the
    ''' normal and the error path.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo errProc
        Me.ButtonX1.Enabled = False
        ' Assigning the text fires TextChanged, which may already parse it; text over 30
        ' characters is then parsed again here, so a parse can run twice.
        Me.TextBox1.Text = Clipboard.GetText()
        If Me.TextBox1.Text.Length > 30 Then ExpliceText()
        Me.TextBox1.SelectionStart = 0
        Me.TextBox1.SelectionLength = 0
        Me.TextBox1.Focus()
        Me.ButtonX1.Enabled = True
        Exit Sub
errProc:
        Me.ButtonX1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo errProc
        ' Parsing runs only when the length changes by more than 10 characters: typing one
        ' character changes it by 1 and is ignored, while pasting a 200-character order triggers
        ' it.
        If Math.Abs(Len(Me.TextBox1.Text) - Me.m_intOldTextLength) > 10 Then
            ExpliceText()
        End If
        Me.m_intOldTextLength = Len(Me.TextBox1.Text)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Forces a parse of the current text, however much it changed.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ExpliceText()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        '清空
        On Error GoTo errProc
        ' Clearing text that was over 10 characters long fires TextChanged, which runs ExpliceText
        ' on empty text and so blanks every result box and resets the caption.
        Me.TextBox1.Text = ""
        Me.TextBox1.Focus()
        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
