' Converts one room-order line, keyed by m_strBListNo, to long-stay pricing. Load reads the line
' and the server date; after that, every change to the departure date or the total amount in
' TextBox4 goes through ReCalcRoomPrice, which splits the total into a first-day price and a daily
' price and caches them in fields. On confirmation, Button1 stores a price row for the day after
' the start date and then updates the room line's price, departure, stay days and remarks. The
' caller sets m_strBListNo before showing the form and reads the public fields after it closes;
' every handler discards its errors silently.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmCheckInEditRoomLong

    ''' <summary>
    ''' Set True only after both SQL statements succeed and the log is written, so the caller can
    ''' tell a save from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strBListNo As String
    ''' <summary>
    ''' Receives the computed first-day price on a successful save.
    ''' </summary>
    Public m_intRoomFristDay As Integer
    ''' <summary>
    ''' New departure: DateTime2's date combined with the default checkout time.
    ''' </summary>
    Public m_datCheckOutDay As Date
    ''' <summary>
    ''' Loaded from the line's Remarks during init, so any value the caller sets before Load is
    ''' replaced.
    ''' </summary>
    Public m_strDefRemarks As String

    ''' <summary>
    ''' These three are written only by ReCalcRoomPrice and read by Button1_Click.
    ''' </summary>
    Private m_intFristDayPrice As Integer
    Private m_intDayPrice As Integer
    Private m_intDayCount As Integer
    ''' <summary>
    ''' The line's previous Cancel_Date; it stays at the start date when that column is null.
    ''' </summary>
    Private m_datCancelOld As Date

    ''' <summary>
    ''' 快捷键定义
    ''' </summary>
    Private Sub frmCheckInEditRoomLong_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        'ESC键
        On Error GoTo eventErr
        ' Esc runs the cancel button and F1 runs the confirm button, each only while its button is
        ' enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
            'F1键
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        End If
        '____________________________________________________
        Exit Sub
eventErr:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHandle
        Dim intResult As Integer
        Dim datYmd As Date
        Dim datBegin As Date
        Dim intDiffDay As Integer
        Dim strTmp(5) As String
        ' Recalculates first so the saved values match the current controls, even if no change
        ' event fired.
        Call ReCalcRoomPrice()
        ' A stay of at least two calendar days is required.
        If m_intDayCount < 2 Then
            Call ShowTostMessage(Me, "入住天数要大于2天！", 2000, True)
            Exit Sub
        End If
        strTmp(0) = "确实要设置长包房如下设置吗？" & vbCrLf & _
                    "入住天数：" & Trim(m_intDayCount.ToString)
        strTmp(1) = vbCrLf & "首日房租：" & Trim(m_intFristDayPrice.ToString)
        strTmp(2) = vbCrLf & "每日房租：" & Trim(m_intDayPrice.ToString)
        intResult = MsgBox(strTmp(0) & strTmp(1) & strTmp(2), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示")
        If intResult <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' The daily price is stored for the day after the start date; the first day's price goes
        ' on the room line instead.
        datBegin = DateTime1.Value
        datYmd = datBegin.Date.AddDays(1)
        sqlstr = "INSERT INTO TR_Order_RoomPrice_List(BListNo,TradeTime,UserName,HotelDay,RoomPrice) " & _
                 "VALUES(" & m_strBListNo & ",GETDATE(),'"
        sqlstr = sqlstr & Replace(main_ParamList.m_strUserName, "'", "''") & "','"
        sqlstr = sqlstr & datYmd.ToString("yyyy-MM-dd") & "',"
        sqlstr = sqlstr & Trim(m_intDayPrice.ToString) & ")"
        '
        strTmp(0) = "IF NOT EXISTS (SELECT ListNo FROM TR_Order_RoomPrice_List WHERE BListNo=" & m_strBListNo
        strTmp(1) = " And HotelDay='" & datYmd.ToString("yyyy-MM-dd") & "') "
        ' Wrapping the INSERT in IF NOT EXISTS … ELSE UPDATE makes repeat saves overwrite the
        ' existing row for that day instead of adding a duplicate.
        sqlstr = strTmp(0) & strTmp(1) & sqlstr
        '
        strTmp(0) = sqlstr & " ELSE Update TR_Order_RoomPrice_List SET UserName='" & Replace(main_ParamList.m_strUserName, "'", "''") & "',"
        strTmp(1) = "RoomPrice=" & Trim(m_intDayPrice.ToString) & ",TradeTime=GetDate() WHERE BListNo=" & m_strBListNo
        strTmp(2) = " And HotelDay='" & datYmd.ToString("yyyy-MM-dd") & "'"
        sqlstr = strTmp(0) & strTmp(1) & strTmp(2)
        '
        If RunCommSql(sqlstr, True, False, False) = False Then
            Exit Sub
        End If
        m_datCheckOutDay = main_ParamList.StringToDate(DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
        ' Calendar-day difference between the old and new departure. For example, old 5th and new
        ' 8th gives +3; new 3rd gives -2.
        intDiffDay = CInt(DateDiff(DateInterval.Day, m_datCancelOld, m_datCheckOutDay))
        If m_strDefRemarks.Length > 0 Then
            m_strDefRemarks = m_strDefRemarks & _
                              ",长包房¥" & Trim(TextBox4.Text) & _
                              ",入住:" & DateTime1.Value.ToString("yyyy-MM-dd") & _
                              ",预离:" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                              ",共" & Trim(m_intDayCount.ToString) & "天"
        Else
            m_strDefRemarks = "长包房¥" & Trim(TextBox4.Text) & _
                              ",入住:" & DateTime1.Value.ToString("yyyy-MM-dd") & _
                              ",预离:" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                              ",共" & Trim(m_intDayCount.ToString) & "天"
        End If
        ' Sited_Days is shifted by that difference. The negative case subtracts Math.Abs so the
        ' SQL never contains "+ -".
        If intDiffDay > 0 Then
            sqlstr = "UPDATE TR_Order_Room_List SET RoomPrice=" & Trim(m_intFristDayPrice.ToString) & _
                     ",Sited_LongFlag=1,Cancel_Date='" & m_datCheckOutDay.ToString("yyyy-MM-dd HH:mm") & "'"
            sqlstr = sqlstr & ",DefCancel_Time='" & m_datCheckOutDay.ToString("yyyy-MM-dd HH:mm") & _
                     "',Sited_Days=Sited_Days + " & Trim(intDiffDay.ToString) & _
                     ",Remarks='" & Replace(m_strDefRemarks, "'", "''") & "' WHERE ListNo=" & m_strBListNo
        Else
            sqlstr = "UPDATE TR_Order_Room_List SET RoomPrice=" & Trim(m_intFristDayPrice.ToString) & _
                     ",Sited_LongFlag=1,Cancel_Date='" & m_datCheckOutDay.ToString("yyyy-MM-dd HH:mm") & "'"
            sqlstr = sqlstr & ",DefCancel_Time='" & m_datCheckOutDay.ToString("yyyy-MM-dd HH:mm") & _
                     "',Sited_Days=Sited_Days - " & Trim(Math.Abs(intDiffDay).ToString) & _
                     ",Remarks='" & Replace(m_strDefRemarks, "'", "''") & "' WHERE ListNo=" & m_strBListNo
        End If
        ' If this second statement fails, the price row written above stays in place and the form
        ' stays open.
        If RunCommSql(sqlstr, True, False, False) = False Then
            Exit Sub
        End If
        strTmp(0) = "设置长包房参数,单号:" & Trim(TextBox1.Text) & ",房号:" & Trim(TextBox2.Text)
        strTmp(1) = ",入住:" & DateTime1.Value.ToString("yyyy-MM-dd") & ",预离:" & DateTime2.Value.ToString("yyyy-MM-dd")
        strTmp(2) = ",首日:" & Trim(m_intFristDayPrice.ToString) & ",每日:" & Trim(m_intDayPrice.ToString)
        Call WriteUsedInform(strTmp(0) & strTmp(1) & strTmp(2))
        m_blnUpdateFlag = True
        m_intRoomFristDay = m_intFristDayPrice
        Me.Close()
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub frmCheckInEditRoomLong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrHandle
        ' Init assigns the date pickers and TextBox4, which fires the change handlers and so
        ' recalculates before the user edits anything.
        Call InitControlBill()
        m_blnUpdateFlag = False
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub InitControlBill()
        On Error GoTo ErrHandle
        LabelT1.Text = ""
        LabelT2.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        m_intFristDayPrice = 0
        m_intDayPrice = 0
        m_intDayCount = 0
        m_strDefRemarks = ""
        ' Defaults in case the query returns nothing. A one-day range is the starting selection.
        DateTime1.Value = Now.Date
        DateTime2.Value = DateTime1.Value.AddDays(1)
        m_datCancelOld = DateTime1.Value
        sqlstr = "SELECT Order_No,GetDate() AS ServerDay,Room_No,Room_Type,Cancel_Date,Remarks FROM " & _
                 "TR_Order_Room_List WHERE ListNo=" & Trim(m_strBListNo)
        ' mds is a shared dataset; it is cleared before reuse and again after the fields are
        ' copied.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    End If
                    ' The start date comes from the database server's GETDATE, truncated to
                    ' midnight, not from the local clock.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ServerDay")) = False Then
                        DateTime1.Value = CDate(mds.Tables(0).Rows(0).Item("ServerDay"))
                        DateTime1.Value = DateTime1.Value.Date
                        DateTime2.Value = DateTime1.Value.AddDays(1)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) = False Then
                        m_datCancelOld = CDate(mds.Tables(0).Rows(0).Item("Cancel_Date"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        m_strDefRemarks = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        '
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub DateTime2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime2.ValueChanged
        On Error GoTo ErrHandle
        Call ReCalcRoomPrice()
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Function GetPriceValue(ByVal p_intDays As Integer, ByRef p_intFristDay As Integer) As Integer
        Dim dblDayPrice As Double
        Dim p_cur1 As Integer
        Dim p_cur2 As Integer
        On Error GoTo ErrHandle

        GetPriceValue = 0
        p_intFristDay = 0
        If p_intDays > 0 Then
            dblDayPrice = main_ParamList.StringToDouble(TextBox4.Text)
            ' Splits the total so the parts add back to it. For 1000 over 3 days, the daily price
            ' is CInt(333.33)=333 and the first day is 1000-333*2=334. CInt rounds halves to even,
            ' so 10 over 4 gives 2 per day and 4 for the first day. A non-positive day count
            ' leaves both results at 0.
            p_cur1 = CInt(dblDayPrice / p_intDays)
            p_cur2 = CInt(dblDayPrice - p_cur1 * (p_intDays - 1))
            p_intFristDay = p_cur2
            GetPriceValue = p_cur1
        End If
        Exit Function
ErrHandle:
        Err.Clear()
    End Function

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        On Error GoTo ErrHandle
        Call ReCalcRoomPrice()
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub ReCalcRoomPrice()
        Dim intDayCount As Integer
        Dim intDayPrice As Integer
        Dim intFristDayPrice As Integer
        On Error GoTo ErrHandle

        intDayCount = 0
        ' Counts calendar-day boundaries between the pickers. A departure on or before the start
        ' gives 0 or less, which blanks the day label and zeroes both prices.
        intDayCount = CInt(DateDiff(DateInterval.Day, DateTime1.Value, DateTime2.Value))
        If intDayCount > 0 Then
            LabelT1.Text = "入住 " & Trim(intDayCount.ToString) & " 天"
        Else
            LabelT1.Text = ""
        End If
        intDayPrice = 0
        intFristDayPrice = 0
        intDayPrice = GetPriceValue(intDayCount, intFristDayPrice)
        LabelT2.Text = "首日房租：" & Trim(intFristDayPrice.ToString) & " 以后 " & Trim(intDayPrice.ToString) & "/天"
        m_intFristDayPrice = intFristDayPrice
        m_intDayPrice = intDayPrice
        ' Cached so Button1_Click saves exactly the figures shown in LabelT2.
        m_intDayCount = intDayCount
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

End Class
