' Holds a background and a text colour for each room state and answers lookups by state name or by
' two-letter code. SetRoomViewStateColor fills the arrays from the first table of a DataSet, first
' resetting every slot to Linen background and black text. GetStateColor, GetStateTextColor and
' GetStateColorJM then read those slots, each falling back to a fixed colour for unknown keys or
' any error. Before any load the slots hold the default Color value, so lookups made then return
' that.
Option Strict Off
Option Explicit On
Public Class RoomViewColor
    ''' <summary>
    ''' Set True by SetRoomViewStateColor once its row loop finishes; a Nothing DataSet or an error
    ''' part way leaves it as it was.
    ''' </summary>
    Public m_blnHaveLoadColor As Boolean

    '房态颜色设置
    Public m_colorRoomFree(1) As System.Drawing.Color
    '(0)..背景
    '(1)..文字
    Public m_colorRoomBook(1) As System.Drawing.Color   '预订
    Public m_colorRoomSited(1) As System.Drawing.Color  '已住
    Public m_colorRoomDirty(1) As System.Drawing.Color  '脏房
    Public m_colorRoomRepare(1) As System.Drawing.Color '维修
    ''' <summary>
    ''' Filled from the 免费房 row of the colour table, but GetStateColor finds its background only
    ''' under 自用房.
    ''' </summary>
    Public m_colorRoomSelf(1) As System.Drawing.Color  '自用房
    Public m_colorRoomTime(1) As System.Drawing.Color '钟点房
    Public m_colorRoomLock(1) As System.Drawing.Color '锁房

    Public Sub New()
        m_blnHaveLoadColor = False

    End Sub

    '获得房间背景色
    Public Function GetStateColor(ByVal p_strState As String) As System.Drawing.Color

        On Error GoTo L0

        ' Linen is both the start value and the error fallback, so a blank, Nothing or unlisted
        ' name returns Linen; Trim lets padded names match.
        Dim l_result As System.Drawing.Color = Color.Linen
        Dim l_defaultColor As System.Drawing.Color = l_result
        Select Case Trim(p_strState)
            Case "空房"
                l_result = m_colorRoomFree(0)
            Case "预订房"
                l_result = m_colorRoomBook(0)
            Case "在住房"
                l_result = m_colorRoomSited(0)
            Case "退客房"
                l_result = m_colorRoomDirty(0)
            Case "维修房"
                l_result = m_colorRoomRepare(0)
            Case "自用房"
                l_result = m_colorRoomSelf(0)
            Case "钟点房"
                l_result = m_colorRoomTime(0)
            Case "锁房"
                l_result = m_colorRoomLock(0)
        End Select

        Return l_result

L0:
        Err.Clear()
        Return l_defaultColor

    End Function

    '获得文字色
    Public Function GetStateTextColor(ByVal p_strState As String) As System.Drawing.Color
        On Error GoTo L0

        ' Unlisted states get black text, the same default the loader writes.
        Dim l_result As System.Drawing.Color = Color.Black
        Dim l_defaultColor As System.Drawing.Color = l_result
        ' The self-use text colour is looked up under "免费房", the key SetRoomViewStateColor stores
        ' it under, and under "自用房", the state name GetStateColor uses.
        Select Case Trim(p_strState)
            Case "空房"
                l_result = m_colorRoomFree(1)
            Case "预订房"
                l_result = m_colorRoomBook(1)
            Case "在住房"
                l_result = m_colorRoomSited(1)
            Case "退客房"
                l_result = m_colorRoomDirty(1)
            Case "维修房"
                l_result = m_colorRoomRepare(1)
            Case "免费房", "自用房"
                l_result = m_colorRoomSelf(1)
            Case "钟点房"
                l_result = m_colorRoomTime(1)
            Case "锁房"
                l_result = m_colorRoomLock(1)
        End Select

        Return l_result

L0:
        Err.Clear()
        Return l_defaultColor
    End Function

    '获得对应的表头背景颜色
    Public Function GetStateColorJM(ByVal p_strState As String) As System.Drawing.Color

        On Error GoTo L0

        ' Maps two-letter codes onto the same background slots as GetStateColor, with white for
        ' unknown codes; YP returns Linen itself rather than the 空房 slot.
        Dim l_result As System.Drawing.Color = Color.White
        Dim l_defaultColor As System.Drawing.Color = l_result
        Select Case Trim(p_strState) 'YP/YD/ZK/TK/WX/ZY/SF
            Case "YP"
                l_result = Color.Linen
            Case "YD"
                l_result = m_colorRoomBook(0)
            Case "ZK"
                l_result = m_colorRoomSited(0)
            Case "TK"
                l_result = m_colorRoomDirty(0)
            Case "WX"
                l_result = m_colorRoomRepare(0)
            Case "ZY"
                l_result = m_colorRoomSelf(0)
            Case "ZK"
                l_result = m_colorRoomTime(0)
            Case "SF"
                l_result = m_colorRoomLock(0)
        End Select

        Return l_result

L0:
        Err.Clear()
        Return l_defaultColor
    End Function

    '设置房态颜色
    Public Function SetRoomViewStateColor(ByVal p_mds As DataSet) As Boolean

        On Error GoTo L0

        Dim l_result As Boolean = False
        Dim l_colorBK As Color
        Dim l_colorText As Color
        Dim l_intRowCount As Integer
        Dim l_intI As Integer
        Dim l_strStateName As String
        Dim l_strStateColor As String
        Dim l_strTextColor As String

        '<--- 默认颜色设置
        m_colorRoomFree(0) = System.Drawing.Color.Linen
        m_colorRoomBook(0) = System.Drawing.Color.Linen
        m_colorRoomSited(0) = System.Drawing.Color.Linen
        m_colorRoomDirty(0) = System.Drawing.Color.Linen
        m_colorRoomRepare(0) = System.Drawing.Color.Linen
        m_colorRoomSelf(0) = System.Drawing.Color.Linen
        m_colorRoomTime(0) = System.Drawing.Color.Linen
        m_colorRoomLock(0) = System.Drawing.Color.Linen

        m_colorRoomFree(1) = System.Drawing.Color.Black
        m_colorRoomBook(1) = System.Drawing.Color.Black
        m_colorRoomSited(1) = System.Drawing.Color.Black
        m_colorRoomDirty(1) = System.Drawing.Color.Black
        m_colorRoomRepare(1) = System.Drawing.Color.Black
        m_colorRoomSelf(1) = System.Drawing.Color.Black
        m_colorRoomTime(1) = System.Drawing.Color.Black
        m_colorRoomLock(1) = System.Drawing.Color.Black
        '--->

        '<--- 数据集为nothing, 则退出
        If p_mds Is Nothing Then
            Return l_result
        End If
        '--->

        If p_mds.Tables.Count > 0 Then
            l_intRowCount = p_mds.Tables(0).Rows.Count
            If l_intRowCount > 0 Then
                For l_intI = 0 To l_intRowCount - 1
                    ' DBNull becomes an empty string and the row is skipped below; a missing
                    ' State_Name or State_Color column raises an error instead, ending at L0 with
                    ' False while keeping colours set by earlier rows.
                    If IsDBNull(p_mds.Tables(0).Rows(l_intI).Item("State_Name")) = False Then
                        l_strStateName = CStr(p_mds.Tables(0).Rows(l_intI).Item("State_Name"))
                        l_strStateName = Trim(l_strStateName)
                    Else
                        l_strStateName = ""
                    End If
                    If IsDBNull(p_mds.Tables(0).Rows(l_intI).Item("State_Color")) = False Then
                        l_strStateColor = CStr(p_mds.Tables(0).Rows(l_intI).Item("State_Color"))
                    Else
                        l_strStateColor = ""
                    End If

                    ' An empty text colour, from DBNull or a missing TextColor column, becomes
                    ' black.
                    l_strTextColor = GetTextColor(p_mds, l_intI)

                    If l_strStateName.Length > 0 And l_strStateColor.Length > 0 Then
                        l_colorBK = StringToColor(l_strStateColor)
                        If l_strTextColor = "" Then
                            l_colorText = Color.Black
                        Else
                            l_colorText = StringToColor(l_strTextColor)
                        End If
                        ' Rows apply in table order, so a state named twice keeps the later row's
                        ' colours; names outside these eight cases are ignored.
                        Select Case l_strStateName
                            Case "空房"
                                m_colorRoomFree(0) = l_colorBK
                                m_colorRoomFree(1) = l_colorText
                            Case "预订房"
                                m_colorRoomBook(0) = l_colorBK
                                m_colorRoomBook(1) = l_colorText
                            Case "在住房"
                                m_colorRoomSited(0) = l_colorBK
                                m_colorRoomSited(1) = l_colorText
                            Case "退客房"
                                m_colorRoomDirty(0) = l_colorBK
                                m_colorRoomDirty(1) = l_colorText
                            Case "维修房"
                                m_colorRoomRepare(0) = l_colorBK
                                m_colorRoomRepare(1) = l_colorText
                            Case "免费房"
                                m_colorRoomSelf(0) = l_colorBK
                                m_colorRoomSelf(1) = l_colorText
                            Case "钟点房"
                                m_colorRoomTime(0) = l_colorBK
                                m_colorRoomTime(1) = l_colorText
                            Case "锁房"
                                m_colorRoomLock(0) = l_colorBK
                                m_colorRoomLock(1) = l_colorText
                        End Select
                    End If

                Next l_intI
            End If
        End If

        m_blnHaveLoadColor = True
        l_result = True

        ' Assigning the function name carries the result through Exit Function; the handler
        ' returns False the same way.
        SetRoomViewStateColor = l_result

        Exit Function
L0:
        Err.Clear()
        SetRoomViewStateColor = l_result
    End Function


    Private Function GetTextColor(ByVal p_mds As DataSet, ByVal p_intIndex As Integer) As String

        On Error GoTo L0

        Dim l_result As String = ""

        ' Reads the same row as the caller; any error here, such as a missing TextColor column, is
        ' swallowed and gives an empty string.
        If IsDBNull(p_mds.Tables(0).Rows(p_intIndex).Item("TextColor")) = False Then
            Return CStr(p_mds.Tables(0).Rows(p_intIndex).Item("TextColor"))
        End If

        Return l_result

L0:
        Err.Clear()
        Return l_result
    End Function


    Private Function StringToColor(ByVal p_strColor As String) As System.Drawing.Color
        On Error GoTo L0
        Dim l_result As System.Drawing.Color = Color.Linen

        ' The text must be a signed 32-bit packed ARGB value, alpha in the top byte: -16777216
        ' (hex FF000000) gives opaque black, while 255 gives blue with alpha 0, fully transparent.
        ' Text CInt cannot convert, or that overflows Int32, lands at L0 and yields Linen.
        Return System.Drawing.Color.FromArgb(CInt(p_strColor))
L0:
        Err.Clear()
        Return l_result
    End Function

End Class
