' Drives an ID card reader dialog. On load it maps the configured reader model to a device index,
' opens the device and starts Timer1. Each tick polls the reader and fills nine labels, showing
' masked text when the desensitize settings ask for it while keeping the raw values in each
' label's Tag. Button1 (or F1, or an automatic press after a read) copies the values into the
' public m_ fields, warns about minors, optionally stores the photo by ID number, sets
' m_blnUpdateFlag and closes. A caller should trust the public fields only when m_blnUpdateFlag is
' True.
Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports System.IO

Public Class frmManIDReader
    '身份证读写接口
    Private m_objLib As New AppIdentityID.AppIdentityID
    '是否成功读写
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Filled by Button1_Click from the labels; name, ID number and address come from the unmasked
    ''' Tag values when masking is on.
    ''' </summary>
    Public m_strCustomName As String      '姓名
    Public m_strCustomSex As String       '客人性别
    Public m_strNation As String          '客人民族
    Public m_strAddress As String         '详细住址
    Public m_strManIDNo As String         '身份证号码
    ''' <summary>
    ''' Load sets all three dates to the same placeholder day; StrToDate turns an unreadable
    ''' validity date into its own 1900-01-01 default.
    ''' </summary>
    Public m_datBorth As Date             '生日
    Public m_datStartDate As Date         '开始日期
    Public m_datEndDate As Date           '结束日期
    Public m_strIDRuler As String         '发证机关
    ''' <summary>
    ''' Set only when ManID_OpenDeivce returned "1"; it gates both the polling timer and the device
    ''' close on exit.
    ''' </summary>
    Private m_blnHaveLinkFlag As Boolean  '是否连接成功

    '确定退出
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to err_trap, which swallows it, so the form stays open and
        ' m_blnUpdateFlag stays False.
        On Error GoTo err_trap
        '检查身份证号是否为空
        If Trim(LabelT1.Text).Length = 0 Or Trim(LabelT4.Text).Length = 0 Then
            Exit Sub
        End If

        '获取客人姓名
        If (main_ParamList.m_blnGuestDesensitize(0) = True) Then
            ' With masking on, the label shows text like A*C, so the raw value stored in Tag by
            ' Timer1_Tick is used instead.
            m_strCustomName = Trim(CStr(LabelT1.Tag))
        Else
            m_strCustomName = Trim(LabelT1.Text)
        End If
        '获取身份证号码
        If (main_ParamList.m_blnGuestDesensitize(1) = True) Then
            m_strManIDNo = Trim(CStr(LabelT4.Tag))
        Else
            m_strManIDNo = Trim(LabelT4.Text)
        End If

        '获取详细地址
        If (main_ParamList.m_blnGuestDesensitize(3) = True) Then
            m_strAddress = Trim(CStr(LabelT6.Tag))
        Else
            m_strAddress = Trim(LabelT6.Text)
        End If
        ' Sex and nation are never masked, so their label text is taken as is.
        m_strCustomSex = Trim(LabelT2.Text)
        m_strNation = Trim(LabelT3.Text)
        '获取客人生日
        m_datBorth = main_ParamList.StringToDate(LabelT5.Text)
        '客人有效期
        m_datStartDate = CDate(StrToDate(LabelT7.Text))
        m_datEndDate = CDate(StrToDate(LabelT8.Text))
        m_strIDRuler = Trim(LabelT9.Text)
        ' Only shows a reminder for under-18 guests; the confirmation still goes ahead.
        ManIsChengNian(m_datBorth)
        '保存照片
        If (main_ParamList.m_blnSaveManPhotoToDB = True) Then Call SaveSubPhotoImage(m_strManIDNo)
        m_blnUpdateFlag = True
        ' Closing fires FormClosed, which stops the timer and releases the device.
        Me.Close()
        Exit Sub

err_trap:
        Err.Clear()
    End Sub

    '是否成年人
    Private Function ManIsChengNian(ByVal p_datBorth As Date) As Boolean
        On Error GoTo err_trap
        Dim n_intTempNum As Integer

        ManIsChengNian = True

        ' DateDiff counts calendar year boundaries, so the next line lowers it by one while this
        ' year's birthday is still ahead: someone whose 18th birthday is next month gets 18 from
        ' DateDiff, then 17, and sees the reminder.
        n_intTempNum = DateDiff(DateInterval.Year, p_datBorth, Now.Date)
        If p_datBorth.AddYears(n_intTempNum) > Now.Date Then n_intTempNum = n_intTempNum - 1
        If n_intTempNum < 18 Then
            '未成年
            ManIsChengNian = False
            MsgBox("请注意该宾客是 未成年人！", vbOKOnly Or vbInformation, "提醒")
        End If
        Exit Function

err_trap:
        Err.Clear()
    End Function

    '图像写成字节数组
    Private Function WriteImage(ByVal Image As PictureBox) As Byte()
        On Error GoTo err_trap
        Dim mstream As New IO.MemoryStream
        Image.Image.Save(mstream, System.Drawing.Imaging.ImageFormat.Bmp)
        With mstream
            '将流写入缓冲区
            WriteImage = .GetBuffer()
            '清空并关闭流
            .Close()
            .Dispose()
        End With
        Exit Function

err_trap:
        Err.Clear()
    End Function

    '保存照片
    Private Function SaveSubPhotoImage(ByVal p_strManID As String) As Boolean
        On Error GoTo err_trap
        Dim n_strSqlComm As String
        Dim n_strManIDSql As String
        Dim n_cmdIDImage As SqlCommand
        Dim n_byteImage() As Byte
        Dim n_blnConnOpen As Boolean

        SaveSubPhotoImage = False
        n_blnConnOpen = False
        n_byteImage = Nothing
        ' ZipImageByt turns the picture box image into bytes; Nothing, for example when no photo
        ' was read, ends the save with False.
        n_byteImage = ZipImageByt(PictureBox1)
        If n_byteImage Is Nothing Then Exit Function

        ' The ID is embedded in the SQL text, so single quotes are doubled; the photo travels
        ' separately as the @Sub_Photo parameter.
        n_strManIDSql = Replace(p_strManID, "'", "''")
        n_strSqlComm = "IF Not Exists(SELECT ListNo FROM TR_ManID_List WHERE ManIDNo='" & n_strManIDSql & "')"
        n_strSqlComm = n_strSqlComm + " INSERT INTO TR_ManID_List(ManIDNo,ManPhoto,LastTime)Values('" & n_strManIDSql & "',@Sub_Photo,getdate())"
        n_strSqlComm = n_strSqlComm + " ELSE UPDATE TR_ManID_List SET LastTime=Getdate() WHERE ManIDNo='" & n_strManIDSql & "'"

        ' Type 0 runs the batch directly on SQL Server; any other type hands the same SQL text and
        ' bytes to the web service.
        If main_ParamList.m_intDataSourceType = 0 Then
            ' The literal "NO" marks the second connection string as not yet built; it is filled
            ' once from GetConnectString(0) and reused on later saves.
            If Trim(main_ParamList.m_strConnectionString2) = "NO" Then
                main_ParamList.m_strConnectionString2 = objDBConn.GetConnectString(0)
            End If
            conn = objDBConn.GetDBConnection(main_ParamList.m_strConnectionString2)
            ' Tells err_trap whether conn must be released if ExecuteNonQuery throws.
            n_blnConnOpen = True
            n_cmdIDImage = New SqlCommand()
            n_cmdIDImage.CommandText = n_strSqlComm
            n_cmdIDImage.Connection = conn
            Dim n_Parm1Copy As New System.Data.SqlClient.SqlParameter("@Sub_Photo", System.Data.SqlDbType.Image)
            n_Parm1Copy.Value = n_byteImage
            n_cmdIDImage.Parameters.Add(n_Parm1Copy)
            n_cmdIDImage.ExecuteNonQuery()
            n_cmdIDImage.Dispose()
            n_cmdIDImage = Nothing
            objDBConn.DisposeDBConnection(conn)
            n_blnConnOpen = False
        Else
            If webGXIFService.GXIFUpdateSqlToWebPhoto(main_strWebAuthIdTemp, n_strSqlComm, n_byteImage) = False Then
                MsgBox("保存照片数据失败！", MsgBoxStyle.Exclamation, "提示-远程服务器")
                Exit Function
            End If
        End If
        SaveSubPhotoImage = True
        Exit Function

err_trap:
        ' Releases whatever was acquired before the error; the function then returns False.
        If n_cmdIDImage IsNot Nothing Then n_cmdIDImage.Dispose()
        If n_blnConnOpen Then objDBConn.DisposeDBConnection(conn)
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Closes without setting m_blnUpdateFlag, so the caller sees the dialog as cancelled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '取消
        Me.Close()
    End Sub

    Private Sub frmManIDReader_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo err_trap
        '退出时
        Timer1.Enabled = False
        If m_blnHaveLinkFlag = True Then
            m_objLib.ManID_CloseDeivce()
        End If
        Exit Sub

err_trap:
        Err.Clear()
    End Sub

    Private Sub frmManIDReader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_trap
        '按键
        If e.KeyCode = Keys.Escape Then
            ' Esc cancels and F1 confirms, each only while the matching button is enabled.
            If Button2.Enabled = True Then '取消退出
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            '确定退出
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
        Exit Sub

err_trap:
        Err.Clear()
    End Sub

    Private Sub frmManIDReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '-------------------------------------------------------------
        '加载
        '-------------------------------------------------------------
        Dim n_strResult As String
        Dim n_intCardIndex As Integer

        m_blnHaveLinkFlag = False

        Me.Text = "二代身份证阅读器．．． " & Trim(main_ParamList.m_strManIDCardType) & " 【通讯端口:" & Trim(main_ParamList.m_lngManIDPortNo.ToString) & "】"
        m_strCustomName = ""
        m_strCustomSex = ""
        m_strNation = ""
        m_strAddress = ""
        m_strManIDNo = ""
        ' A fixed placeholder so the date fields hold a known value before any card is read.
        m_datBorth = CDate("2001-01-01")
        m_datStartDate = m_datBorth
        m_datEndDate = m_datBorth
        m_strIDRuler = ""

        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
        LabelT9.Text = ""

        ' Tags are cleared along with the text because Button1_Click reads Tag for masked fields.
        LabelT1.Tag = ""
        LabelT2.Tag = ""
        LabelT3.Tag = ""
        LabelT4.Tag = ""
        LabelT5.Tag = ""
        LabelT6.Tag = ""
        LabelT7.Tag = ""
        LabelT8.Tag = ""
        LabelT9.Tag = ""

        ' The checkboxes mirror the saved check-in options; Button3 writes them back.
        CheckBox1.Checked = main_ParamList.m_blnCheckInAutoManID
        CheckBox2.Checked = main_ParamList.m_blnCheckInAutoSaveID
        CheckBox3.Checked = main_ParamList.m_blnCheckInAutoPayFor
        CheckBox4.Checked = main_ParamList.m_blnCheckInAutoLock
        CheckBox5.Checked = main_ParamList.m_blnManIDAutoButtonOK
        CheckBox6.Checked = main_ParamList.m_blnCheckInAutoPrintOrder
        CheckBox7.Checked = main_ParamList.m_blnAutoLockAutoCheckIn

        ' Maps the configured reader model name to the device index ManID_OpenDeivce expects; an
        ' unlisted name leaves 0, no device is opened, and the title reports a failed connection.
        n_intCardIndex = 0
        If Trim(main_ParamList.m_strManIDCardType) = "新中新116D" Then
            n_intCardIndex = 1
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "神思SS628" Then
            n_intCardIndex = 2
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "神思S002U" Then
            n_intCardIndex = 3
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "华旭二代证" Then
            n_intCardIndex = 4
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "华视CVR100UD" Then
            n_intCardIndex = 5
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "普天二代证" Then
            n_intCardIndex = 6
        ElseIf Trim(main_ParamList.m_strManIDCardType) = "精轮二代证" Then
            n_intCardIndex = 7
        End If

        m_blnHaveLinkFlag = False
        If n_intCardIndex > 0 Then
            '打开设备
            n_strResult = ""
            ' The open call returns the string "1" on success; any other value counts as failure.
            n_strResult = m_objLib.ManID_OpenDeivce(n_intCardIndex, main_ParamList.m_lngManIDPortNo, True, main_ParamList.m_strAppPath, "")
            If n_strResult = "1" Then
                m_blnHaveLinkFlag = True
            End If
        End If

        If m_blnHaveLinkFlag = False Then
            Me.Text = Me.Text & " —— 连接设备失败！"
        End If

        '开始工作
        If m_blnHaveLinkFlag = True Then
            ' Polling runs only with an open device, so without one the labels stay empty and
            ' Button1 does nothing.
            Timer1.Enabled = True
        End If
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_trap
        ' Copies all seven options back into the shared parameter list; SaveParamInfor(True)
        ' persists them so they also apply to later check-ins.
        main_ParamList.m_blnCheckInAutoManID = CheckBox1.Checked
        main_ParamList.m_blnCheckInAutoSaveID = CheckBox2.Checked
        main_ParamList.m_blnCheckInAutoPayFor = CheckBox3.Checked
        main_ParamList.m_blnCheckInAutoLock = CheckBox4.Checked
        main_ParamList.m_blnManIDAutoButtonOK = CheckBox5.Checked
        main_ParamList.m_blnCheckInAutoPrintOrder = CheckBox6.Checked
        main_ParamList.m_blnAutoLockAutoCheckIn = CheckBox7.Checked

        main_ParamList.SaveParamInfor(True)
        ShowTostMessage(Me, "已成功保存参数并应用！", 1000, True)
        Exit Sub

err_trap:
        Err.Clear()
    End Sub
    '阅读身份证
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_trap

        ' Once a card is shown, later ticks do nothing until the form closes, so another card
        ' cannot replace the displayed data.
        If Trim(LabelT1.Text).Length > 0 Or Trim(LabelT4.Text).Length > 0 Then
            Exit Sub
        End If

        ' Stopped while reading so a slow ManID_ReadInform cannot be re-entered by the next tick;
        ' every path below turns it back on except the automatic confirm.
        Timer1.Enabled = False
        Dim n_blnGetFlag As Boolean
        Dim n_datBorth As Date
        Dim n_imgPic As Image

        Dim n_strTemp1 As String
        Dim n_strTemp2 As String
        Dim n_strTemp3 As String
        Dim n_strTemp4 As String
        Dim n_strTemp5 As String
        Dim n_strTemp6 As String
        Dim n_strTemp7 As String
        Dim n_strTemp8 As String

        n_blnGetFlag = False
        n_strTemp1 = ""
        n_strTemp2 = ""
        n_strTemp3 = ""
        n_strTemp4 = ""
        n_strTemp5 = ""
        n_strTemp6 = ""
        n_datBorth = CDate("1900-01-01")
        n_strTemp7 = ""
        n_strTemp8 = ""
        n_imgPic = Nothing

        ' Outputs in order: name, sex, nation, address, ID number, issuing authority, birth date,
        ' validity start, validity end and photo; the placeholders above remain if the call fails.
        If m_objLib.ManID_ReadInform(n_strTemp1, n_strTemp2, n_strTemp3, n_strTemp4, n_strTemp5, n_strTemp6, n_datBorth, n_strTemp7, n_strTemp8, n_imgPic) = True Then
            '读出身份证
            '姓名脱敏操作
            If (main_ParamList.m_blnGuestDesensitize(0) = True) Then
                ' Names longer than two characters keep first and last with one star between (ABCD
                ' shows A*D); shorter names keep only the first character plus a star.
                If n_strTemp1.Length > 2 Then
                    LabelT1.Text = Mid(n_strTemp1, 1, 1) & "*" & Mid(n_strTemp1, n_strTemp1.Length, 1)
                Else
                    LabelT1.Text = Mid(n_strTemp1, 1, 1) & "*"
                End If
            Else
                LabelT1.Text = n_strTemp1
            End If
            '证件号码脱敏操作
            If (main_ParamList.m_blnGuestDesensitize(1) = True) Then
                ' Mid from Length-2 returns the last three characters, so an 18-character number
                ' shows its first 4, eight stars and its last 3, 15 characters in all.
                LabelT4.Text = Mid(n_strTemp5, 1, 4) & "********" & Mid(n_strTemp5, n_strTemp5.Length - 2)
            Else
                LabelT4.Text = n_strTemp5
            End If

            '登记时地址脱敏
            If (main_ParamList.m_blnGuestDesensitize(3) = True) Then
                ' The address shows at most its first 10 characters followed by nine stars.
                LabelT6.Text = Mid(n_strTemp4, 1, 10) & "*********"
            Else
                LabelT6.Text = n_strTemp4
            End If

            LabelT2.Text = n_strTemp2
            LabelT3.Text = n_strTemp3
            LabelT5.Text = n_datBorth.ToString("yyyy-MM-dd")
            LabelT7.Text = n_strTemp7
            LabelT8.Text = n_strTemp8
            LabelT9.Text = n_strTemp6

            ' Tags hold the unmasked values, which Button1_Click reads when masking is on.
            LabelT1.Tag = n_strTemp1
            LabelT2.Tag = n_strTemp2
            LabelT3.Tag = n_strTemp3
            LabelT4.Tag = n_strTemp5
            LabelT5.Tag = n_datBorth.ToString("yyyy-MM-dd")
            LabelT6.Tag = n_strTemp4
            LabelT7.Tag = n_strTemp7
            LabelT8.Tag = n_strTemp8
            LabelT9.Tag = n_strTemp6

            PictureBox1.Image = n_imgPic
            n_blnGetFlag = True

        End If

        If n_blnGetFlag = True Then

            ' With auto-confirm on, the tick returns before Timer1 is re-enabled; on success
            ' Button1_Click closes the form.
            If main_ParamList.m_blnManIDAutoButtonOK Then
                '读完身份证自动按确定
                Button1_Click(sender, e)
                Exit Sub
            End If
        Else
            '没读出身份证
            LabelT1.Text = ""
            LabelT2.Text = ""
            LabelT3.Text = ""
            LabelT4.Text = ""
            LabelT5.Text = ""
            LabelT6.Text = ""
            LabelT7.Text = ""
            LabelT8.Text = ""
            LabelT9.Text = ""

            LabelT1.Tag = ""
            LabelT2.Tag = ""
            LabelT3.Tag = ""
            LabelT4.Tag = ""
            LabelT5.Tag = ""
            LabelT6.Tag = ""
            LabelT7.Tag = ""
            LabelT8.Tag = ""
            LabelT9.Tag = ""

        End If
        Timer1.Enabled = True
        Exit Sub

err_trap:
        ' Re-enables polling after an error so one bad read does not stop the reader.
        Timer1.Enabled = True
        Err.Clear()
    End Sub

    '将指定的字符串转换为日期
    Private Function StrToDate(ByVal p_strTemp As String) As String
        On Error GoTo err_trap
        Dim n_strVal As String
        Dim n_dtTemp As Date
        Const constStrDate As String = "1900-01-01" ' 定义常量 
        StrToDate = constStrDate
        n_strVal = Trim(p_strTemp)

        '20060519
        If Len(n_strVal) >= 8 Then
            ' Only the first 8 characters are used: 20060519 becomes 2006-05-19, while 2006.05.19
            ' becomes 2006-.0-5., which fails the check below.
            StrToDate = Mid(n_strVal, 1, 4) & "-" & Mid(n_strVal, 5, 2) & "-" & Mid(n_strVal, 7, 2)
        End If
        ' The conversion back to Date only validates; a failure jumps to err_trap and the default.
        n_dtTemp = CDate(StrToDate)

        Exit Function

err_trap:
        StrToDate = constStrDate
        Err.Clear()

    End Function


    '读取图片信息的过程
    Private Function GetPhotoImgFromFile(ByVal p_strFileName As String) As Image
        On Error GoTo err_trap
        Dim n_objImgTemp As Image
        Dim n_strPhotoFile As String
        GetPhotoImgFromFile = Nothing
        n_strPhotoFile = Trim(p_strFileName)
        If n_strPhotoFile.Length = 0 Then
            Exit Function
        End If

        n_objImgTemp = Image.FromFile(n_strPhotoFile)
        GetPhotoImgFromFile = New Bitmap(n_objImgTemp) '复制一份以释放对文件的占用
        n_objImgTemp.Dispose()
        Exit Function

err_trap:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Loads a photo from a fixed file path and stores it under a fixed ID number, using the same
    ''' batch and the same two data-source paths as SaveSubPhotoImage, then shows OK.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        PictureBox1.Image = GetPhotoImgFromFile("D:\ZP.BMP")
        Dim n_blnFlag As Boolean
        Dim n_strSqlComm As String
        Dim n_strManID As String
        Dim n_cmdIDImage As SqlCommand
        Dim n_byteImage() As Byte

        n_byteImage = Nothing
        n_byteImage = ZipImageByt(PictureBox1)
        ' Stops silently when no bytes were produced, for example when the file could not be
        ' loaded.
        If n_byteImage Is Nothing Then Exit Sub

        n_strManID = "123456789001122339"

        n_strSqlComm = "IF Not Exists(SELECT ListNo FROM TR_ManID_List WHERE ManIDNo='" & n_strManID & "')"
        n_strSqlComm = n_strSqlComm + " INSERT INTO TR_ManID_List(ManIDNo,ManPhoto,LastTime)Values('" & n_strManID & "',@Sub_Photo,getdate())"
        n_strSqlComm = n_strSqlComm + " ELSE UPDATE TR_ManID_List SET LastTime=Getdate() WHERE ManIDNo='" & n_strManID & "'"

        If main_ParamList.m_intDataSourceType = 0 Then
            If Trim(main_ParamList.m_strConnectionString2) = "NO" Then
                main_ParamList.m_strConnectionString2 = objDBConn.GetConnectString(0)
            End If
            conn = objDBConn.GetDBConnection(main_ParamList.m_strConnectionString2)
            n_cmdIDImage = New SqlCommand()
            n_cmdIDImage.CommandText = n_strSqlComm
            n_cmdIDImage.Connection = conn
            Dim n_Parm1Copy As New System.Data.SqlClient.SqlParameter("@Sub_Photo", System.Data.SqlDbType.Image)
            n_Parm1Copy.Value = n_byteImage
            n_cmdIDImage.Parameters.Add(n_Parm1Copy)
            n_cmdIDImage.ExecuteNonQuery()
            n_cmdIDImage.Dispose()
            n_cmdIDImage = Nothing
            objDBConn.DisposeDBConnection(conn)
        Else
            n_blnFlag = webGXIFService.GXIFUpdateSqlToWebPhoto(main_strWebAuthIdTemp, n_strSqlComm, n_byteImage)
            If n_blnFlag = False Then
                MsgBox("保存照片数据失败！", MsgBoxStyle.Exclamation, "提示-远程服务器")
                Exit Sub
            End If
        End If

        MsgBox("OK")

    End Sub
End Class
