''' <summary>
''' User control that paints its whole appearance into a new bitmap and assigns it as
''' BackgroundImage. The public setters store values in the public fields and then call RefreshSuit.
''' RefreshSuit reads every field to redraw a type square, an optional letter, the caption, a
''' right-aligned number and a focus border. The bitmap takes the control's size at drawing time, so
''' a resize needs another refresh.
''' </summary>
Public Class uctLable
    Public m_intTypeID As Integer = 0 '客房类型
    Public m_colTypeColor As Color = Color.WhiteSmoke '客房类型颜色
    Public m_strTypeChar As String = "" '客房类型字母
    Public m_colCharColor As Color = Color.Black '客房类型字母颜色
    Public m_strItemText As String = "" '标题
    Public m_strItemTag As String = "" '标签
    Public m_strNumText As String = "" '数字
    Public m_blnIsFocused As Boolean = False '选无
    ''' <summary>
    ''' Replaces every display field and repaints. An omitted tag resets m_strItemTag to empty, and
    ''' the focus flag is left unchanged.
    ''' </summary>
    Public Sub SetSuitConfig(ByVal p_intTypeID As Integer, _
                             ByVal p_strItemText As String, _
                             ByVal p_strTypeChar As String, _
                             ByVal p_strNumText As String, _
                             ByVal p_colTypeColor As Color, _
                             ByVal p_colCharColor As Color, _
                             Optional p_strItemTag As String = "")
        On Error GoTo err_init
        m_strItemText = p_strItemText
        m_strTypeChar = p_strTypeChar
        m_colTypeColor = p_colTypeColor
        m_colCharColor = p_colCharColor
        m_strNumText = p_strNumText
        m_intTypeID = p_intTypeID
        m_strItemTag = p_strItemTag
        RefreshSuit()
        Exit Sub
err_init:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Turns the sky-blue focus border on or off and repaints.
    ''' </summary>
    Public Sub SetSelectCheck(ByVal p_blnSelectCheck As Boolean)
        m_blnIsFocused = p_blnSelectCheck
        RefreshSuit()
    End Sub
    ''' <summary>
    ''' Changes only the number text and repaints.
    ''' </summary>
    Public Sub RefreshNumText(ByVal p_strNumText As String)
        On Error GoTo err_Refresh
        m_strNumText = p_strNumText
        RefreshSuit()
        Exit Sub
err_Refresh:
        Err.Clear()
    End Sub
    Public Sub RefreshSuit()
        On Error GoTo err_RefreshColor
        Dim newBitmap As Bitmap
        Dim new_Graphic As Graphics
        Dim new_Pen As Pen
        Dim new_Brush As SolidBrush
        Dim a_Font, b_Font, c_Font As System.Drawing.Font
        Dim colCharColor As Color = Color.Black
        Dim ObjSize As SizeF
        ' A zero width or height makes the Bitmap constructor throw, which clears the background
        ' in err_RefreshColor.
        newBitmap = New Bitmap(Me.Width, Me.Height)
        new_Graphic = Graphics.FromImage(newBitmap)
        new_Pen = New Pen(Color.DarkSlateGray)
        new_Brush = New SolidBrush(Color.Black)
        a_Font = New System.Drawing.Font("宋体", 9)
        c_Font = New System.Drawing.Font("Arial", 11)
        b_Font = New System.Drawing.Font("宋体", 9)
        new_Graphic.Clear(Me.BackColor)
        new_Brush.Color = Color.Black
        Dim xpos As Integer = 5
        Dim ypos As Integer = 5
        Dim sqwd As Integer = 17
        ' With a positive type ID the 17-pixel square spans x 5 to 22, so the caption starts at
        ' 26. Otherwise the caption starts at 4.
        If m_intTypeID > 0 Then
            ' For this caption, a gray band 8 pixels high covers the top of the square, so the
            ' type colour shows only below it.
            If m_strItemText = "住脏" Then
                new_Brush.Color = m_colTypeColor
                new_Graphic.FillRectangle(new_Brush, xpos, ypos, sqwd, sqwd)
                Dim page_c As Integer = 8
                new_Brush.Color = Color.Gray
                new_Graphic.FillRectangle(new_Brush, xpos, ypos, sqwd, page_c)
            Else
                new_Brush.Color = m_colTypeColor
                new_Graphic.FillRectangle(new_Brush, xpos, ypos, sqwd, sqwd)
            End If
            If m_intTypeID = 2 Then '1为实房,2为虚房
                new_Brush.Color = m_colCharColor
                new_Graphic.DrawString(m_strTypeChar, b_Font, new_Brush, xpos + 1, ypos + 2)
            End If
            xpos = xpos + sqwd

        Else
            xpos = 0
        End If

        new_Brush.Color = Color.Black
        new_Graphic.DrawString(m_strItemText, a_Font, new_Brush, xpos + 4, ypos + 2)

        If m_strNumText.Length > 0 Then
            ObjSize = new_Graphic.MeasureString(m_strNumText, c_Font)
            new_Brush.Color = Color.SlateBlue
            ' Right-aligns the number 4 pixels from the edge: with Width 120 and a measured width
            ' of 20.5, x is CInt(95.5), which is 96.
            new_Graphic.DrawString(m_strNumText, c_Font, new_Brush, CInt(Me.Width - 4 - ObjSize.Width), ypos)
        End If

        If m_blnIsFocused = True Then
            new_Pen.DashStyle = Drawing2D.DashStyle.Solid
            new_Pen.Color = Color.SkyBlue
            new_Pen.Width = 2
            ' Insetting the 2-pixel border by 1 keeps the stroke inside the bitmap.
            new_Graphic.DrawRectangle(new_Pen, 1, 1, Me.Width - 2, Me.Height - 2)
        End If

        ' The previous bitmap is disposed before it is replaced, so each repaint frees it.
        If Me.BackgroundImage IsNot Nothing Then
            Me.BackgroundImage.Dispose()
        End If

        Me.BackgroundImage = newBitmap
        new_Graphic.Dispose()
        new_Pen.Dispose()
        new_Brush.Dispose()
        a_Font.Dispose()
        b_Font.Dispose()
        c_Font.Dispose()

        new_Pen = Nothing
        new_Brush = Nothing
        a_Font = Nothing
        b_Font = Nothing
        c_Font = Nothing
        Exit Sub
err_RefreshColor:
        ' After a drawing error the control shows no image until the next successful refresh.
        Me.BackgroundImage = Nothing
        Err.Clear()
    End Sub
End Class
