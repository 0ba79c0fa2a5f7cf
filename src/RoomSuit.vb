' Draws one room tile as a Windows Forms surface: public fields hold the room number, state, code
' and flags, and RefreshSuit paints them straight onto the control through CreateGraphics. Paint,
' the two focus events and a left-button MouseDown each lead to RefreshSuit, so a caller that
' changes fields must call RefreshSuit itself to see them. Background and text colours are looked
' up by state name through main_ParamList.m_RoomColor on every redraw. The private focus flag, set
' by Load and the focus events, lets RefreshBroad leave the focused tile's border alone.
Option Strict Off
Option Explicit On
Public Class RoomSuit
    '=========================================================
    Public m_intSuitID As Integer
    ''' <summary>
    ''' Set True by GotFocus and False by Load and LostFocus; RefreshBroad reads it to skip hover
    ''' drawing on the focused tile.
    ''' </summary>
    Private m_blnIsFocused As Boolean                 '是否获取焦点
    Public m_blnIsSelected As Boolean = False         '是否选中  
    Public m_strRoomNo As String                      '房号
    Public m_strRoomName As String                    'T_Room表房号
    Public m_strRoomType As String                    '房类
    ''' <summary>
    ''' Compared untrimmed against literal state names in RefreshSuit, while the colour lookup trims
    ''' it, so trailing spaces change which strip is drawn but not the colours.
    ''' </summary>
    Public m_strRoomState As String                   'T_Room表状态字段
    Public m_intFloor As Integer                      '楼层数
    Public m_intRowIndex As Integer                   '位置 从0开始的
    Public m_strRoomCode As String
    Public m_strRoomText As String
    Public m_strRemarks As String
    ''' <summary>
    ''' With a state of 空房 the dirty flag recolours the whole tile; with an occupied-type state
    ''' these flags colour the strip along the top, see RefreshSuit.
    ''' </summary>
    Public m_blnIsDirtyFlag As Boolean
    Public m_blnIsBookFlag As Boolean
    Public m_blnIsWeiXiuFlag As Boolean
    Public m_blnIsLockRoom As Boolean

    '清空
    Public Sub ClearAll(Optional ByVal p_blnIsClear As Boolean = False)
        '是否清除焦点
        If p_blnIsClear = False Then
            ' The argument defaults to False, so a plain ClearAll() also drops the focus flag;
            ' passing True keeps it. m_intSuitID is never reset.
            m_blnIsFocused = False
        End If

        m_blnIsSelected = False          '是否选中
        m_strRoomNo = ""               '房号
        m_strRoomName = ""             '房号
        m_strRoomType = ""             '房类
        m_strRoomState = ""            '房间状态
        m_intFloor = 0                     '楼层数
        m_intRowIndex = 0                 '位置 从0开始的
        m_strRemarks = ""
        m_strRoomCode = ""
        m_strRoomText = ""
        m_blnIsBookFlag = False
        m_blnIsDirtyFlag = False
        m_blnIsWeiXiuFlag = False
        m_blnIsLockRoom = False
    End Sub

    '按下鼠标键
    Private Sub RoomSuit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        On Error GoTo L0

        ' Only the left button acts; each click flips the selection and redraws at once, so a
        ' second click deselects. Errors go to L0 and are discarded.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If Not m_blnIsSelected Then
                m_blnIsSelected = True
            Else
                m_blnIsSelected = False

            End If
            RefreshSuit()
        End If

        Exit Sub
L0:
        Err.Clear()                                               '清除错误
    End Sub

    '控件加载
    Private Sub RoomSuit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnIsFocused = False
    End Sub

    'TRoomSuit获得焦点
    Private Sub RoomSuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        m_blnIsFocused = True
        RefreshSuit()
    End Sub

    'TRoomSuit丢失焦点
    Private Sub RoomSuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        m_blnIsFocused = False
        RefreshSuit()
    End Sub

    '窗体重绘事件
    Private Sub RoomSuit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' RefreshSuit clears the whole surface before drawing, so each Paint also wipes any hover
        ' rectangle left by RefreshBroad.
        RefreshSuit()
    End Sub

    '刷新界面
    Public Sub RefreshSuit()

        On Error GoTo L0

        Dim m_color As Color = Color.Black              '前景色
        Dim objGraphic As Graphics = CreateGraphics()   '画板
        Dim p_dblForHeight As Single                    '画笔实际坐标
        Dim myPen As Pen                                '画边框
        Dim Brush1 As SolidBrush                        '画笔
        Dim FontSmall As Font                           '字体
        Dim FontBigger As Font                          '字体

        myPen = New Pen(Color.DarkSlateGray)
        Brush1 = New SolidBrush(Color.Black)
        FontSmall = New Font("宋体", 9)
        FontBigger = New Font("宋体", 13, FontStyle.Bold)

        '若为脏房.则反色显示
        If (m_strRoomState = "空房") And m_blnIsDirtyFlag = True Then
            ' A vacant room still flagged dirty takes the 退客房 background and text colours for the
            ' whole tile, so it reads as a checked-out room rather than a free one.
            Dim m_Room_Color As String = "退客房"
            Me.BackColor = main_ParamList.m_RoomColor.GetStateColor(m_Room_Color)
            m_color = main_ParamList.m_RoomColor.GetStateTextColor(m_Room_Color)
        Else
            Me.BackColor = main_ParamList.m_RoomColor.GetStateColor(m_strRoomState)
            m_color = main_ParamList.m_RoomColor.GetStateTextColor(m_strRoomState)
        End If

        objGraphic.Clear(Me.BackColor)  '清除画板
        ' For these five states a secondary flag shows as a strip 19 pixels high across the top,
        ' from (1,1) and Width-2 wide. The first match wins in the order dirty, booked, repair,
        ' lock, and a flag equal to the main state is skipped; an 在住房 room with both book and
        ' repair flags gets the 预订房 strip only.
        If (m_strRoomState = "预订房" Or m_strRoomState = "在住房" Or m_strRoomState = "钟点房" Or m_strRoomState = "维修房" Or m_strRoomState = "锁房") Then

            If m_blnIsDirtyFlag = True Then
                Brush1.Color = main_ParamList.m_RoomColor.GetStateColor("退客房")
                '画个正方形
                objGraphic.FillRectangle(Brush1, 1, 1, Me.Width - 2, 19)

            ElseIf m_blnIsBookFlag = True And m_strRoomState <> "预订房" Then

                Brush1.Color = main_ParamList.m_RoomColor.GetStateColor("预订房")
                '画个正方形
                objGraphic.FillRectangle(Brush1, 1, 1, Me.Width - 2, 19)

            ElseIf m_blnIsWeiXiuFlag = True And m_strRoomState <> "维修房" Then

                Brush1.Color = main_ParamList.m_RoomColor.GetStateColor("维修房")
                '画个正方形
                objGraphic.FillRectangle(Brush1, 1, 1, Me.Width - 2, 19)

            ElseIf m_blnIsLockRoom = True And m_strRoomState <> "锁房" Then

                Brush1.Color = main_ParamList.m_RoomColor.GetStateColor("锁房")
                '画个正方形
                objGraphic.FillRectangle(Brush1, 1, 1, Me.Width - 2, 19)

            End If

        End If

        ' The strip left Brush1 in a state background colour, so it is reset to the text colour
        ' before the labels are drawn.
        Brush1.Color = m_color              '设置颜色

        '房号
        p_dblForHeight = 2
        ' Text sits at fixed pixel offsets independent of Height: number at y=2, state at y=22,
        ' code at y=37, so a short tile clips the lower lines.
        objGraphic.DrawString(m_strRoomNo, FontBigger, Brush1, 3, p_dblForHeight)

        p_dblForHeight = 22.0
        objGraphic.DrawString(Trim(m_strRoomState), FontSmall, Brush1, 4, p_dblForHeight)

        p_dblForHeight = 37.0
        objGraphic.DrawString(Trim(m_strRoomCode), FontSmall, Brush1, 4, p_dblForHeight)
        '边框
        myPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        ' Selected tiles get a 3-pixel frame, blue when the back colour equals Color.Red and red
        ' otherwise, so it stands out from a red background.
        If m_blnIsSelected Then
            '选中的颜色
            If Me.BackColor = Color.Red Then
                myPen.Color = Color.Blue
            Else
                myPen.Color = Color.Red
            End If

            myPen.Width = 3
            objGraphic.DrawRectangle(myPen, 1, 1, Me.Width - 3, Me.Height - 3)
        Else
            '画边框
            myPen.Width = 1
            myPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid

            ' Unselected tiles get a raised bevel: white on the top and left edges, dim gray on
            ' the bottom and right at Width-1 and Height-1.
            myPen.Color = Color.White
            objGraphic.DrawLine(myPen, 0, 0, Me.Width, 0)
            objGraphic.DrawLine(myPen, 0, Me.Height - 1, 0, 0)
            myPen.Color = Color.DimGray
            objGraphic.DrawLine(myPen, Me.Width - 1, Me.Height - 1, 0, Me.Height - 1)
            objGraphic.DrawLine(myPen, Me.Width - 1, 0, Me.Width - 1, Me.Height - 1)
        End If

        ' The failure path at L0 repeats this disposal with Nothing checks, since an error can
        ' arrive before some objects exist.
        myPen.Dispose()
        Brush1.Dispose()
        FontSmall.Dispose()
        FontBigger.Dispose()
        objGraphic.Dispose()
        myPen = Nothing
        Brush1 = Nothing
        FontSmall = Nothing
        FontBigger = Nothing

        Exit Sub
L0:
        Err.Clear()                                               '清除错误
        If myPen IsNot Nothing Then myPen.Dispose()
        If Brush1 IsNot Nothing Then Brush1.Dispose()
        If FontSmall IsNot Nothing Then FontSmall.Dispose()
        If FontBigger IsNot Nothing Then FontBigger.Dispose()
        If objGraphic IsNot Nothing Then objGraphic.Dispose()
    End Sub

    '突出显示边线, p_blnMouseIn:鼠标是移入还是移出控件（true：聚集，false:移开）
    Private Sub RefreshBroad(ByVal p_blnMouseIn As Boolean)

        '<--- 若为焦点控件, 则不处理
        If m_blnIsFocused = True Then
            Exit Sub
        End If

        Dim objGraphic As Graphics = CreateGraphics()   '画板
        Dim myPen As Pen                              '画边框


        myPen = New Pen(Color.DarkSlateGray)
        myPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        myPen.Width = 1

        ' Entering draws a 1-pixel dark orange rectangle inset at (1,1), Width-4 by Height-4;
        ' leaving redraws the same rectangle in BackColor, erasing it without a full repaint.
        If p_blnMouseIn = True Then
            '画个边框,以延长白色边框
            myPen.Color = Color.DarkOrange
            objGraphic.DrawRectangle(myPen, 1, 1, Me.Width - 4, Me.Height - 4)
        Else
            '画个边框,以延长白色边框
            myPen.Color = Me.BackColor
            objGraphic.DrawRectangle(myPen, 1, 1, Me.Width - 4, Me.Height - 4)
        End If

        myPen.Dispose()                    '删除
        objGraphic.Dispose()
        myPen = Nothing

    End Sub

End Class
