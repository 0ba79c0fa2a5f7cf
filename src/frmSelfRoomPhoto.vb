' Runs a full-screen room display: a skin of top, bottom and price-board images, a slideshow of
' room photos, a panel with one room's details, and a clock and weather strip. Load sets the image
' path, builds the photo list in ListFile and sets the timers; the one-shot Timer1 then maximizes,
' lays out the skin, shows the first photo and loads the room table. RefreshText stores a room
' number and restarts Timer2, which looks the room up in m_roomrst, shows its panel and photo and
' pauses the slideshow until TimerR resumes it. TimerT updates the clock every tick and refreshes
' the weather on a long cycle. Each handler clears any runtime error and returns without reporting
' it.
Imports System.Drawing.Drawing2D
Imports System.IO
Public Class frmSelfRoomPhoto
    ''' <summary>
    ''' Stays True only until the first Timer1 tick, so the window is maximized at most once.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True
    Private m_strAppImagePath As String             '房型图片存放路径
    Private m_intImgRowIndex As Integer             '当前展示图片所在行号
    Private m_intImgRowCount As Integer             '当前展示图片总行数

    ''' <summary>
    ''' Room rows joined with their room type for the current chain, filled by Timer1 and searched
    ''' by GetRoomInformFromRoomNo.
    ''' </summary>
    Private m_roomrst As DataSet = New DataSet
    ''' <summary>
    ''' Day rate prices per room type, filled in ReLoadPicturePic and read by GetDayRoomPrice while
    ''' the price board is drawn.
    ''' </summary>
    Private sub_mds As System.Data.DataSet = New DataSet
    ''' <summary>
    ''' Set by RefreshText and read by Timer2 when it fires.
    ''' </summary>
    Private m_strSelRoomNo As String
    ''' <summary>
    ''' Server date taken while the price board is drawn; it fixes the date passed to the rate price
    ''' query.
    ''' </summary>
    Private m_datServerTime As DateTime
    Private m_objCityCloud As clsCityCloud = New clsCityCloud
    ''' <summary>
    ''' Counts TimerT ticks. The weather is fetched when it is 0, and it returns to 0 once it passes
    ''' 36000, so fetches come 36001 ticks apart (about ten hours at the one-second interval).
    ''' </summary>
    Private m_intScanTimes As Integer = 0
    ''' <summary>
    ''' Read from report flag 8; True puts both weather days into LabelT5 on one line, False spreads
    ''' them over LabelT5 to LabelT8.
    ''' </summary>
    Private m_blnOneLineFlag As Boolean = False

    ''' <summary>
    ''' 窗体关闭时，释放所有的图片控件内存
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSelfRoomPhoto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error GoTo L0
        ' The timers stop first so no tick runs against the images and datasets released below.
        Me.TimerM.Enabled = False
        Me.TimerR.Enabled = False
        Me.TimerT.Enabled = False
        Call ReleasePhotoImage()
        ' Pairs with the SelfRoomViewSetMe call made on the first Timer1 tick.
        Call mdlSelfRoomView.SelfRoomViewUnload()
        Call CloseDataSet()
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 卸掉数据集内存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CloseDataSet()
        ' The datasets are cleared and set to Nothing; GetRoomInformFromRoomNo returns False when
        ' m_roomrst is Nothing.
        On Error GoTo L0
        If m_roomrst IsNot Nothing Then
            m_roomrst.Clear()
        End If
        m_roomrst.Dispose()
        m_roomrst = Nothing
        If sub_mds IsNot Nothing Then
            sub_mds.Clear()
        End If
        sub_mds.Dispose()
        sub_mds = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmSelfRoomPhoto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' Timer1 puts maximizing, layout and the database query off until after Load, once the
        ' form is shown.
        Me.Timer1.Enabled = True
        ' The form is placed past the right edge of the primary working area, so the later
        ' maximize applies to a screen lying to the right of it, if one exists.
        Call ReSitedFormToScreen()
        ' The path ends with a backslash, so type folder and file names are appended directly, as
        ' in SetRoomLoadImage.
        m_strAppImagePath = Trim(main_ParamList.m_strAppPath) + "RoomImages\"
        ' The photo list must exist before TimerM starts, because its ticks depend on
        ' m_intImgRowCount.
        Call InitRoomTypeAllPictureFile()
        m_blnOneLineFlag = main_ParamList.m_blnReportCheckFlag(8)
        ' The setting is in seconds, so 5 gives 5000 ms. A value of 0 makes the Interval setter
        ' raise an error, which jumps to L0 and skips the rest of this setup.
        Me.TimerM.Interval = main_ParamList.m_intSelfRoomViewSecond * 1000
        Me.TimerM.Enabled = True
        ' TimerR is not started here; Timer2 starts it only after a room has been shown.
        Me.TimerR.Interval = main_ParamList.m_intSelfRoomViewFreeSecond * 1000
        Me.TimerT.Interval = 1000
        Me.TimerT.Enabled = True
        m_strSelRoomNo = ""
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT4.Text = ""
        Me.LabelT5.Text = ""
        Me.LabelT6.Text = ""
        Me.LabelT7.Text = ""
        Me.LabelT8.Text = ""
        Call SetLabelTextFontColor()
        Dim dtmSysTime As DateTime = Now()
        ' The clock labels are filled at once so they are not blank until the first TimerT tick.
        Me.LabelT1.Text = dtmSysTime.ToString("yyyy年MM月dd日")
        Me.LabelT2.Text = GetWeekDay(dtmSysTime.DayOfWeek)
        Me.LabelT3.Text = dtmSysTime.ToString("HH:mm:ss")
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 设置房价展示表字体和颜色
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLabelTextFontColor()
        On Error GoTo L0
        ' One configured color is parsed once, then copied to every label and to the exit button.
        Me.LabelT1.ForeColor = main_ParamList.StringToColor(main_ParamList.m_strSelfRoomViewFontColor)
        Me.LabelT2.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT3.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT4.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT5.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT6.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT7.ForeColor = Me.LabelT1.ForeColor
        Me.LabelT8.ForeColor = Me.LabelT1.ForeColor
        Me.ButtonX1.TextColor = Me.LabelT1.ForeColor
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ReSetLableXY()
        On Error GoTo L0
        ' Centers the button vertically in the bottom strip; a panel 80 high with a 40-high button
        ' gives Top 20.
        Me.ButtonX1.Top = CInt((Me.PanelText.Height - Me.ButtonX1.Height) / 2)
        ' In two-line mode the labels are placed from the right edge leftward. With a client width
        ' of 1920, LabelT7 300, button 100, LabelT5 300 and LabelT4 200, LabelT7 and LabelT8 go to
        ' 1440, LabelT5 and LabelT6 to 1090, and LabelT4 to 850.
        If Not m_blnOneLineFlag Then
            Me.LabelT5.Font = Me.LabelT6.Font
            Me.LabelT5.Top = Me.LabelT7.Top
            Me.LabelT5.TextAlign = ContentAlignment.MiddleLeft
            Dim p_intX As Long
            p_intX = Me.ClientSize.Width - Me.LabelT7.Width - Me.ButtonX1.Width - 80
            Me.LabelT7.Left = p_intX
            Me.LabelT8.Left = p_intX
            p_intX = p_intX - Me.LabelT5.Width - 50
            Me.LabelT5.Left = p_intX
            Me.LabelT6.Left = p_intX
            p_intX = p_intX - Me.LabelT4.Width - 40
            Me.LabelT4.Left = p_intX
            Exit Sub
        End If
        ' In one-line mode LabelT5 takes LabelT4's font and row and stretches from 40 px after
        ' LabelT4 to 40 px before the button.
        Me.LabelT5.Font = Me.LabelT4.Font
        Me.LabelT5.Top = Me.LabelT4.Top
        Me.LabelT5.TextAlign = ContentAlignment.MiddleCenter
        Me.LabelT5.Left = Me.LabelT4.Left + Me.LabelT4.Width + 40
        Me.LabelT5.Width = Me.PanelText.Width - Me.ButtonX1.Width - 40 - Me.LabelT5.Left
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 重新设置图片控件位置
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReSitedFormToScreen()
        '将窗体放到当前屏幕上
        On Error GoTo L0
        Me.Top = 100
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width + 200
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 释放图片箱图片、
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReleasePhotoImage()
        On Error GoTo L0
        ' Only detaches the images from the four picture boxes.
        PicTop.Image = Nothing
        PicLeft.Image = Nothing
        PicBottom.Image = Nothing
        PicRoom.Image = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

   

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo L0
        ' Disabled first so the setup below runs once, even if it takes longer than the interval.
        Me.Timer1.Enabled = False
        If m_blnIsFristRef Then
            Me.WindowState = FormWindowState.Maximized
        End If
        Me.LabelRoom.Text = ""
        m_blnIsFristRef = False
        ' The skin layout reads Me.Width and Me.Height, so it has to follow the maximize above.
        Call InitFormFacePicture()
        Call SelfRoomViewSetMe(Me)
        ' With no photos found, the slideshow never starts and PicRoom only ever shows room photos
        ' chosen by Timer2.
        If m_intImgRowCount > 0 Then
            '说明要镜头播放，将第一帧数据出来
            Call RoomImgLoad()
            ' RoomImgLoad read index 0, the value set by InitRoomTypeAllPictureFile, so resetting
            ' it keeps the first TimerM tick moving on to photo 1.
            m_intImgRowIndex = 0
        End If

        Dim p_strSQLStr As String = "SELECT a.Room_No,a.Room_Name,a.Room_Floor,a.RoomText,a.Remarks,b.Room_Type,b.Bed_Count FROM TR_Room_Inform a,TR_Room_Type b"
        ' Single quotes in the chain number are doubled so the value stays inside its SQL string
        ' literal.
        p_strSQLStr = p_strSQLStr + " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "'"
        m_roomrst = mdlDataBase.GetDateSet(p_strSQLStr, True, False)
        ' Label positions use PanelText and ButtonX1 sizes, so they are set after the skin layout.
        Call ReSetLableXY()
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 初始化窗体皮肤
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitFormFacePicture()
        On Error GoTo L0
        ' The top and bottom images are loaded before the layout because the panel sizes are
        ' derived from their heights.
        Call ReLoadPicture(1, Me.PicTop)
        Call ReLoadPicture(2, Me.PicBottom)
        Call ReLoadPicturePic(Me.PicLeft)
        '调整图片空间大小
        PicTop.Width = Me.Width
        '设置面板位置
        PanelLeft.Width = PicLeft.Width
        ' The left panel fills the gap between the strips. A form 1080 high with a top of 120 and
        ' a bottom of 100 gives Top 120 and Height 860, and PicBottom then sits at 980.
        PanelLeft.Top = PicTop.Height
        PanelLeft.Height = Me.Height - PicBottom.Height - PanelLeft.Top
        '设置底边图片高度
        PicBottom.Top = Me.Height - PicBottom.Height
        PicBottom.Width = PicTop.Width
        PicRoom.Left = PanelLeft.Width
        PicRoom.Top = PanelLeft.Top
        PicRoom.Width = Me.Width - PicRoom.Left + 1
        PicRoom.Height = PanelLeft.Height
        RoomPanel.Left = PicRoom.Left
        ' The room detail panel sits over the lower edge of the photo area, just above the bottom
        ' strip.
        RoomPanel.Top = PicBottom.Top - RoomPanel.Height
        RoomPanel.Width = PicRoom.Width
        PanelRT.Width = RoomPanel.Width - 5
        ' PanelText covers the bottom picture exactly and shows the same image as its background,
        ' so the labels appear to sit on the strip.
        PanelText.Top = PicBottom.Top
        PanelText.Left = PicBottom.Left
        PanelText.Width = PicBottom.Width
        PanelText.Height = PicBottom.Height
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub DrawingRect()
        Dim gh As Graphics = Me.CreateGraphics
        Dim p As Pen = New Pen(Brushes.DarkRed, 2)
        ' The rectangle starts at a fifth of the form size and is half as large; a 1000 x 800 form
        ' gives a box at (200, 160) of 500 x 400.
        Dim rec As Rectangle = New System.Drawing.Rectangle(Int(Me.Width / 5), Int(Me.Height / 5), _
        Int(Me.Width / 2), Int(Me.Height / 2))
        ' The form surface is cleared to its back color before the outline is drawn.
        gh.Clear(Me.BackColor)
        gh.DrawPath(p, GetRoundedRectPath(rec, 30))
    End Sub
    Private Function GetRoundedRectPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
        ' The rectangle is a value copy, so the one-pixel shift up and left does not reach the
        ' caller.
        rect.Offset(-1, -1)
        ' Each corner arc is drawn in a square of radius - 1, so radius 30 gives 29 x 29 squares
        ' and corners of about 14.5 px radius.
        Dim ellipseRect As Rectangle = New Rectangle(rect.Location, New Size(radius - 1, radius - 1))
        Dim valGraphicsPath As GraphicsPath = New GraphicsPath()

        ' top left arc
        valGraphicsPath.AddArc(ellipseRect, 180, 90)

        ' top right arc
        ellipseRect.X = rect.Right - radius
        valGraphicsPath.AddArc(ellipseRect, 270, 90)

        ' bottom right arc
        ellipseRect.Y = rect.Bottom - radius
        valGraphicsPath.AddArc(ellipseRect, 0, 90)

        ' bottom left arc
        ellipseRect.X = rect.Left
        valGraphicsPath.AddArc(ellipseRect, 90, 90)

        ' Closing the figure adds the straight edges between the four corner arcs.
        valGraphicsPath.CloseFigure()

        Return valGraphicsPath
    End Function

    Private Sub ReLoadPicturePic(ByVal p_picBox As PictureBox)
        On Error GoTo L0
        ' The price board starts from price.jpg and, when auto price is on, gets the room type
        ' price table drawn onto a copy of it.
        Dim p_strPicFileName As String = main_ParamList.m_strAppPath + "\RoomImages\客显界面\price.jpg"
        Dim p_tmpPriceImg As Image = Image.FromFile(p_strPicFileName)
        ' Copying into a new Bitmap and disposing the file image releases the lock Image.FromFile
        ' holds on the file.
        Dim p_Img As Bitmap = New Bitmap(p_tmpPriceImg)
        p_tmpPriceImg.Dispose()
        Dim p_ImgG As Graphics = Graphics.FromImage(p_Img)
        Dim p_intPrevX, p_intNextX As Integer
        Dim p_intPrevY, p_intNextY, p_intPerRowY As Integer
        If main_ParamList.m_blnSelfRoomViewAutoPrice Then
            ' Names are drawn at x = 30 and prices at x = 260, with rows 50 px apart.
            p_intPrevX = 30
            p_intNextX = 260
            p_intPrevY = 20
            p_intPerRowY = 50
            Dim p_blnCalDayPrice As Boolean = False
            p_ImgG.DrawString("房型名称", Me.LabelF1.Font, Brushes.Black, p_intPrevX, p_intPrevY)
            p_ImgG.DrawString("房 价", Me.LabelF1.Font, Brushes.Black, p_intNextX, p_intPrevY)
            m_datServerTime = GetServerDate()
            p_intPrevX = 30
            ' Rows start at 30 + 50 = 80, so three room types are drawn at y 80, 130 and 180.
            p_intPrevY = p_intPrevY + 10
            ' Day rates are used only when the rate plan option is on, a default rate name is set
            ' and the query returns at least one row.
            If main_ParamList.m_blnRoomPriceCaseOn AndAlso Trim(main_ParamList.m_strDefRoomPriceRateName).Length > 0 Then
                If sub_mds IsNot Nothing Then
                    sub_mds.Clear()
                End If
                sub_mds = GetDateSet("SELECT Room_Type,RatePrice FROM dbo.TR_GetRateDayRoomTypePrice('" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "','" + Replace(Trim(main_ParamList.m_strDefRoomPriceRateName), "'", "''") + "','" + m_datServerTime.ToString("yyyy-MM-dd") + "')", True, False)
                If sub_mds IsNot Nothing Then
                    If sub_mds.Tables.Count > 0 Then
                        If sub_mds.Tables(0).Rows.Count > 0 Then
                            p_blnCalDayPrice = True
                        End If
                    End If
                End If
            End If
            ' Uses the shared mds and sqlstr variables, so whatever they held before is replaced.
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            sqlstr = "SELECT Room_Type,Room_PriceS FROM TR_Room_Type Where Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "'"
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        Dim p_intRowCount As Integer = mds.Tables(0).Rows.Count, p_intRowIndex As Integer
                        Dim p_strRoomType As String
                        Dim p_dblRoomPriceS, p_dblDayPrice As Double
                        For p_intRowIndex = 0 To p_intRowCount - 1
                            If IsDBNull(mds.Tables(0).Rows(p_intRowIndex).Item("Room_Type")) Then
                                p_strRoomType = ""
                            Else
                                p_strRoomType = Trim(mds.Tables(0).Rows(p_intRowIndex).Item("Room_Type"))
                            End If
                            If IsDBNull(mds.Tables(0).Rows(p_intRowIndex).Item("Room_PriceS")) Then
                                p_dblRoomPriceS = 0
                            Else
                                p_dblRoomPriceS = CDbl(mds.Tables(0).Rows(p_intRowIndex).Item("Room_PriceS"))
                            End If
                            ' A day rate replaces the base price only when it is above 0; a
                            ' missing or zero rate keeps Room_PriceS.
                            If p_blnCalDayPrice AndAlso p_strRoomType.Length > 0 Then
                                p_dblDayPrice = GetDayRoomPrice(p_strRoomType)
                                If p_dblDayPrice > 0 Then
                                    p_dblRoomPriceS = p_dblDayPrice
                                End If
                            End If
                            p_intPrevY = p_intPrevY + p_intPerRowY
                            p_ImgG.DrawString(p_strRoomType, Me.LabelRoom.Font, Brushes.Black, p_intPrevX, p_intPrevY)
                            ' Double.ToString prints 268 as "268" and 268.5 as "268.5".
                            p_ImgG.DrawString(Trim(p_dblRoomPriceS.ToString), Me.LabelRoom.Font, Brushes.Black, p_intNextX, p_intPrevY)
                        Next
                    End If
                End If
            End If
        End If
        ' Without auto price the plain price.jpg copy is shown. An error, such as a missing file,
        ' leaves the picture box unchanged.
        p_ImgG.Dispose()
        p_picBox.Image = p_Img
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns 0 when there is no data, no match or a null rate.
    ''' </summary>
    Private Function GetDayRoomPrice(ByVal p_strRoomType As String) As Double
        On Error GoTo L0
        GetDayRoomPrice = 0
        If sub_mds Is Nothing Then Exit Function
        If sub_mds.Tables.Count <= 0 Then Exit Function
        Dim p_intRowCount As Integer = sub_mds.Tables(0).Rows.Count
        If p_intRowCount <= 0 Then Exit Function
        Dim p_intCurRow As Integer, p_strCurRoomType As String
        ' The scan does not stop at a match, so the last matching row wins; rows A = 200 then A =
        ' 220 give 220.
        For p_intCurRow = 0 To p_intRowCount - 1
            If IsDBNull(sub_mds.Tables(0).Rows(p_intCurRow).Item("Room_Type")) Then
                p_strCurRoomType = ""
            Else
                p_strCurRoomType = Trim(CStr(sub_mds.Tables(0).Rows(p_intCurRow).Item("Room_Type")))
            End If
            If p_strCurRoomType = p_strRoomType Then
                If Not IsDBNull(sub_mds.Tables(0).Rows(p_intCurRow).Item("RatePrice")) Then
                    GetDayRoomPrice = CDbl(Trim(CStr(sub_mds.Tables(0).Rows(p_intCurRow).Item("RatePrice"))))
                End If
            End If
        Next
        Exit Function
L0:
        ' A failed conversion ends the function with the last value assigned, either 0 or an
        ' earlier match.
        Err.Clear()
        Exit Function
    End Function
    Private Sub ReLoadPicture(ByVal p_intID As Integer, ByVal p_picBox As PictureBox)
        On Error GoTo L0
        Dim p_strPicFileName As String
        ' IDs 1 to 3 choose the top, bottom or price image; any other ID does nothing.
        If p_intID = 1 Then
            p_strPicFileName = main_ParamList.m_strAppPath + "\RoomImages\客显界面\top.jpg"
        ElseIf p_intID = 2 Then
            p_strPicFileName = main_ParamList.m_strAppPath + "\RoomImages\客显界面\bottom.jpg"
        ElseIf p_intID = 3 Then
            p_strPicFileName = main_ParamList.m_strAppPath + "\RoomImages\客显界面\price.jpg"
        Else
            p_strPicFileName = ""
        End If
        If p_strPicFileName.Length > 0 Then
            Dim p_tmpImg As Image
            Dim p_Img As Image
            p_tmpImg = Image.FromFile(p_strPicFileName)
            ' The copy releases the file lock, so the skin images can be replaced while the form
            ' is open.
            p_Img = New Bitmap(p_tmpImg)
            p_tmpImg.Dispose()
            p_picBox.Image = Nothing
            p_picBox.Image = p_Img
            If p_picBox.Name = "PicBottom" Then
                ' The bottom strip Bitmap is also PanelText's background, so one image instance
                ' serves both controls.
                PanelText.BackgroundImage = p_Img
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 判断是否存在房间展示图片
    ''' </summary>
    ''' <param name="p_strFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function HaveRoomImage(ByVal p_strFileName As String) As Boolean
        On Error GoTo L0
        HaveRoomImage = False
        ' File.Exists gives False for empty or malformed paths as well as missing files.
        If System.IO.File.Exists(p_strFileName) Then
            HaveRoomImage = True
        Else
            Exit Function
        End If
        Exit Function
L0:
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' 退出并弹出密码
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        ' The form closes only if the password dialog sets m_blnUpdateFlag. Closing runs the
        ' FormClosed cleanup.
        Dim p_frmLogin As frmSelfPswd = New frmSelfPswd
        p_frmLogin.ShowDialog(Me)
        If p_frmLogin.m_blnUpdateFlag Then
            Me.Close()
        End If
        p_frmLogin.Dispose()
        p_frmLogin = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Entry point for other code to show a room. Empty numbers are ignored.
    ''' </summary>
    Public Sub RefreshText(ByVal p_strRoomNo As String)
        On Error GoTo L0
        If p_strRoomNo.Length < 1 Then Exit Sub
        m_strSelRoomNo = Trim(p_strRoomNo)
        ' Turning Timer2 off and on restarts its interval, so calls made close together show only
        ' the last room, once.
        Me.Timer2.Enabled = False
        Me.Timer2.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 根据房号将房间图片显示出当房间展示图片
    ''' </summary>
    ''' <param name="p_strRoomNo">房号</param>
    ''' <param name="p_strRoomType">房型</param>
    ''' <remarks></remarks>
    Private Sub SetRoomLoadImage(ByVal p_strRoomNo As String, ByVal p_strRoomType As String)
        On Error GoTo L0
        Dim p_strPicFileName As String
        ' Looks first for RoomImages\<type>\<room>.jpg, for room 305 of type T that is
        ' RoomImages\T\305.jpg, then for RoomImages\T\01.jpg. If neither exists, the current photo
        ' stays.
        p_strPicFileName = m_strAppImagePath + p_strRoomType + "\" + p_strRoomNo + ".jpg"
        If HaveRoomImage(p_strPicFileName) Then
            GoTo LoadImage
        End If
        p_strPicFileName = m_strAppImagePath + p_strRoomType + "\01.jpg"
        If HaveRoomImage(p_strPicFileName) Then
            GoTo LoadImage
        End If
        Exit Sub
LoadImage:
        Dim p_tmpImg As Image
        Dim p_Img As Image
        p_tmpImg = Image.FromFile(p_strPicFileName)
        p_Img = New Bitmap(p_tmpImg)
        p_tmpImg.Dispose()
        PicRoom.Image = Nothing
        PicRoom.Image = p_Img
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub TimerM_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerM.Tick
        On Error GoTo L0
        If m_intImgRowCount > 0 Then
            ' Advances cyclically: with 3 photos the index runs 0, 1, 2, 0. An index already at or
            ' beyond the count starts again at 0.
            If m_intImgRowIndex < m_intImgRowCount Then
                m_intImgRowIndex = m_intImgRowIndex + 1
                If m_intImgRowIndex = m_intImgRowCount Then
                    m_intImgRowIndex = 0
                End If
            Else
                m_intImgRowIndex = 0
            End If
            Call RoomImgLoad()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 展示图片
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RoomImgLoad()
        On Error GoTo L0
        Dim p_strPicFileName As String
        ' An index outside ListFile raises an error that is cleared, leaving the photo unchanged.
        p_strPicFileName = CStr(Me.ListFile.Items.Item(m_intImgRowIndex))
        If p_strPicFileName.Length > 0 Then
            If HaveRoomImage(p_strPicFileName) Then
                Dim p_tmpImg As Image
                Dim p_Img As Image
                p_tmpImg = Image.FromFile(p_strPicFileName)
                p_Img = New Bitmap(p_tmpImg)
                p_tmpImg.Dispose()
                ' The old image is kept so it can be disposed only after PicRoom holds the new
                ' one, so the box never paints a disposed image; this also disposes a photo set by
                ' SetRoomLoadImage.
                Dim p_oldImg As Image = Me.PicRoom.Image
                Me.PicRoom.Image = Nothing
                Me.PicRoom.Image = p_Img
                If p_oldImg IsNot Nothing Then p_oldImg.Dispose()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' 初始化轮播图片
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitRoomTypeAllPictureFile()
        On Error GoTo L0
        ' ListFile holds the playlist of full paths. The count is taken once here, so later
        ' changes to the list do not reach TimerM.
        Me.ListFile.Items.Clear()
        Call RefreshRoomTypeImagePath()
        m_intImgRowIndex = 0
        m_intImgRowCount = Me.ListFile.Items.Count
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 读取所有的房型展示图片目录
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshRoomTypeImagePath()
        On Error GoTo L0
        Dim p_path As String = m_strAppImagePath
        ' Each subfolder except the skin folder is treated as a room type folder. A missing folder
        ' raises an error, the list stays empty and the slideshow is disabled.
        If p_path.Length > 1 Then
            Dim theFolder As DirectoryInfo = New DirectoryInfo(p_path)
            Dim dd As DirectoryInfo
            Dim dirStr As String
            For Each dd In theFolder.GetDirectories()
                dirStr = LTrim(RTrim(dd.Name))
                If dirStr.Length > 0 AndAlso dirStr <> "客显界面" Then
                    Call RefreshRoomTypePicList(dirStr)
                End If
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomTypePicList(ByVal p_strImagePath As String)
        On Error GoTo L0
        Dim p_path As String = m_strAppImagePath + p_strImagePath
        ' Only files directly in the folder are read; subfolders are not searched.
        If p_path.Length > 10 Then
            Dim theFolder As DirectoryInfo = New DirectoryInfo(p_path)
            Dim dd As FileInfo
            Dim dirStr, p_strFileName As String
            For Each dd In theFolder.GetFiles("*.*")
                dirStr = LTrim(RTrim(dd.Name))
                p_strFileName = LTrim(RTrim(dd.FullName))
                ' The extension is the last three characters, uppercased. For "a.png", length 5,
                ' Mid starts at 3 and gives "PNG". A name such as "x.jpeg" gives "PEG" and is
                ' skipped.
                If dirStr.Length > 3 Then
                    dirStr = UCase(Mid(dirStr, dirStr.Length - 2))
                    If dirStr = "JPG" Or dirStr = "GIF" Or dirStr = "BMP" Or dirStr = "PNG" Then
                        Me.ListFile.Items.Add(p_strFileName)
                    End If
                End If
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TimerR_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerR.Tick
        On Error GoTo L0
        ' One-shot: once the free seconds pass, the room panel is hidden and the slideshow
        ' resumes. The room photo stays until the next TimerM tick.
        Me.TimerR.Enabled = False
        Me.TimerM.Enabled = True
        Me.RoomPanel.Visible = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo L0
        ' One-shot, restarted by RefreshText.
        Me.Timer2.Enabled = False
        If m_strSelRoomNo.Length < 1 Then Exit Sub
        Dim p_strRoomName, p_strRoomType, p_strRoomText As String, p_intBedCount As Integer, p_intFloor As Integer
        p_strRoomName = ""
        p_strRoomType = ""
        p_strRoomText = ""
        p_intBedCount = 0
        p_intFloor = 0
        ' If the room is not found, the display is left unchanged.
        If GetRoomInformFromRoomNo(m_strSelRoomNo, p_strRoomName, p_strRoomType, p_strRoomText, p_intBedCount, p_intFloor) Then
            ' Parts with no data are omitted, and the remaining parts are separated by ten spaces.
            Dim p_strTmpInfo As String = "房号: " + m_strSelRoomNo
            If p_strRoomName.Length > 0 Then
                p_strTmpInfo = p_strTmpInfo + "          " + p_strRoomName
            End If
            If p_strRoomType.Length > 0 Then
                p_strTmpInfo = p_strTmpInfo + "          房型: " + p_strRoomType
            End If
            If p_strRoomText.Length > 0 Then
                p_strTmpInfo = p_strTmpInfo + "          属性: " + p_strRoomText
            End If
            If p_intBedCount > 0 Then
                p_strTmpInfo = p_strTmpInfo + "          床位: " + Trim(CStr(p_intBedCount)) + " 张"
            End If
            Me.LabelRoom.Text = p_strTmpInfo
            Me.RoomPanel.Visible = True
            Me.LabelRoom.Visible = True
            ' Both timers stop before the room photo loads, so TimerM cannot replace it. TimerR
            ' then restarts so its full interval counts from now.
            Me.TimerM.Enabled = False
            Me.TimerR.Enabled = False
            Call SetRoomLoadImage(m_strSelRoomNo, p_strRoomType)
            Me.TimerR.Enabled = True
        End If
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub
    Private Function GetRoomInformFromRoomNo(ByVal p_strRoomNo As String, ByRef p_strRoomName As String, ByRef p_strRoomType As String, ByRef p_strRoomText As String, ByRef p_intBedCount As Integer, ByRef p_intFloor As Integer) As Boolean
        On Error GoTo L0
        ' Outputs are reset first, so the caller gets empty values when no row matches.
        GetRoomInformFromRoomNo = False
        p_strRoomName = ""
        p_strRoomType = ""
        p_strRoomText = ""
        p_intBedCount = 0
        p_intFloor = 0
        If m_roomrst Is Nothing Then Exit Function
        If m_roomrst.Tables.Count <= 0 Then Exit Function
        Dim p_intRowCount As Integer = m_roomrst.Tables(0).Rows.Count
        If p_intRowCount <= 0 Then Exit Function
        Dim p_intCurRow As Integer, p_strCurRoomNo As String
        p_intRowCount = p_intRowCount - 1
        ' The first row whose trimmed Room_No equals the argument wins.
        For p_intCurRow = 0 To p_intRowCount
            If IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_No")) Then
                p_strCurRoomNo = ""
            Else
                p_strCurRoomNo = Trim(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_No"))
            End If
            If p_strCurRoomNo = p_strRoomNo Then
                If Not IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Name")) Then
                    p_strRoomName = Trim(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Name"))
                End If
                If Not IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Type")) Then
                    p_strRoomType = Trim(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Type"))
                End If
                If Not IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("RoomText")) Then
                    p_strRoomText = Trim(m_roomrst.Tables(0).Rows(p_intCurRow).Item("RoomText"))
                End If
                If Not IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Bed_Count")) Then
                    p_intBedCount = CInt(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Bed_Count"))
                End If
                If Not IsDBNull(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Floor")) Then
                    p_intFloor = CInt(m_roomrst.Tables(0).Rows(p_intCurRow).Item("Room_Floor"))
                End If
                Return True
            End If
        Next
        Exit Function
L0:
        ' A conversion error returns False, possibly with some outputs already filled; Timer2
        ' ignores them in that case.
        Err.Clear()
        Exit Function
    End Function

    Private Sub TimerT_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerT.Tick
        On Error GoTo L0
        Dim dtmSysTime As DateTime = Now()
        Me.LabelT1.Text = dtmSysTime.ToString("yyyy年MM月dd日")
        Me.LabelT2.Text = GetWeekDay(dtmSysTime.DayOfWeek)
        Me.LabelT3.Text = dtmSysTime.ToString("HH:mm:ss")

        ' The counter wraps after 36000 so it cannot grow without limit.
        If m_intScanTimes > 36000 Then
            m_intScanTimes = 0
        End If

        If m_intScanTimes = 0 Then
            If main_ParamList.m_intSelfRoomViewCityID > 0 Then
                ' Failed or empty fetches leave the weather labels as they were, and the next
                ' attempt waits for the counter to wrap.
                If m_objCityCloud.GetCityCloudMy() Then
                    If m_objCityCloud.m_blnHaveData Then
                        Me.LabelT4.Text = m_objCityCloud.m_CityCloud.city.name
                        If Not m_blnOneLineFlag Then
                            ' forecast(0) is today and forecast(1) is tomorrow. Temperatures read
                            ' night to day, so night 12 and day 20 show as "今天 12～20℃".
                            Me.LabelT5.Text = m_objCityCloud.m_CityCloud.forecast(0).conditionDay + "  夜晚 " + m_objCityCloud.m_CityCloud.forecast(0).conditionNight
                            Me.LabelT6.Text = "今天 " + Trim(m_objCityCloud.m_CityCloud.forecast(0).tempNight.ToString) + "～" + Trim(m_objCityCloud.m_CityCloud.forecast(0).tempDay.ToString) + "℃"
                            Me.LabelT7.Text = m_objCityCloud.m_CityCloud.forecast(1).conditionDay + "  夜晚 " + m_objCityCloud.m_CityCloud.forecast(1).conditionNight
                            Me.LabelT8.Text = "明天 " + Trim(m_objCityCloud.m_CityCloud.forecast(1).tempNight.ToString) + "～" + Trim(m_objCityCloud.m_CityCloud.forecast(1).tempDay.ToString) + "℃"
                        Else
                            Me.LabelT5.Text = "今天 " + m_objCityCloud.m_CityCloud.forecast(0).conditionDay + "  夜晚 " + m_objCityCloud.m_CityCloud.forecast(0).conditionNight + " " + Trim(m_objCityCloud.m_CityCloud.forecast(0).tempNight.ToString) + "～" + Trim(m_objCityCloud.m_CityCloud.forecast(0).tempDay.ToString) + "℃      明天 " + m_objCityCloud.m_CityCloud.forecast(1).conditionDay + "  夜晚 " + m_objCityCloud.m_CityCloud.forecast(1).conditionNight + " " + Trim(m_objCityCloud.m_CityCloud.forecast(1).tempNight.ToString) + "～" + Trim(m_objCityCloud.m_CityCloud.forecast(1).tempDay.ToString) + "℃"
                            Me.LabelT6.Text = ""
                            Me.LabelT7.Text = ""
                            Me.LabelT8.Text = ""
                        End If 'm_blnOneLineFlag
                        ' Relaid after every weather update because the layout mode sets LabelT5's
                        ' font, position and width.
                        Call ReSetLableXY()
                    End If
                End If
            End If
        End If
        m_intScanTimes = m_intScanTimes + 1
        ' Keeps the exit button 20 px from the right edge; a width of 1920 with a 100-wide button
        ' gives Left 1800.
        Me.ButtonX1.Left = Me.Width - Me.ButtonX1.Width - 20
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Function GetWeekDay(ByVal p_intWeekDay As Integer) As String
        GetWeekDay = ""
        ' DayOfWeek runs from Sunday = 0 to Saturday = 6; any other value gives an empty string.
        Select Case p_intWeekDay
            Case 0 : GetWeekDay = "星期日"
            Case 1 : GetWeekDay = "星期一"
            Case 2 : GetWeekDay = "星期二"
            Case 3 : GetWeekDay = "星期三"
            Case 4 : GetWeekDay = "星期四"
            Case 5 : GetWeekDay = "星期五"
            Case 6 : GetWeekDay = "星期六"
        End Select
    End Function
End Class
