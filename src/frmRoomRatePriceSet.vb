' Dialog that applies one price to a rate plan over a date range, optionally only on one weekday.
' On load it looks up the plan name, room type and default price by list number, fills the fields
' and resets the update flag. Confirming runs a stored procedure with the range, weekday index and
' price, logs the change, sets the flag and closes. Callers set the list number and start day
' before showing the form and can read the flag after it closes.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Public Class frmRoomRatePriceSet
    Public m_strRateListNo As String
    ''' <summary>
    ''' True only after a successful apply in this session, because Load resets it to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Seeds both date pickers, so the range starts as a single day.
    ''' </summary>
    Public m_datStartDay As Date
    Private m_fltDefPrice As Double
    Private m_strRoomType As String
    Private m_strRateName As String

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Handle
        Dim lngDayIndex As Integer
        Dim lngPriceValue As Double
        Dim lngDayDiff As Integer
        If MsgBox("确实要应用当前设定的价格吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' Index 0 is all dates and 1 to 7 are Sunday to Saturday, following the item order added
        ' in Load.
        lngDayIndex = Me.ComboBox1.SelectedIndex
        lngPriceValue = main_ParamList.StringToDouble(Me.TextBox1.Text)
        ' The range is inclusive, so equal dates give 0 + 1 = 1 day, and an end before the start
        ' gives 0 or less, which is rejected.
        lngDayDiff = DateDiff(DateInterval.Day, Me.DateTime1.Value, Me.DateTime2.Value) + 1
        If lngDayDiff < 1 Then
            ShowTostMessage(Me, "起始日期不能小于结束日期！", 1300, True)
            Exit Sub
        End If
        sqlstr = "EXECUTE TR_RoomRatePriceDaySet " & m_strRateListNo & ",'" & DateTime1.Value.ToString("yyyy-MM-dd") & "','" & DateTime2.Value.ToString("yyyy-MM-dd") & "'," & Trim(lngDayIndex.ToString) & "," & Trim(lngPriceValue.ToString)
        ' Logging, setting the flag and closing happen only when the command succeeds; otherwise
        ' the form stays open.
        If RunCommSql(sqlstr, True, False, False) Then
            Call WriteUsedInform("调整价格方案:" & m_strRateName & ",房型:" & m_strRoomType & ",价格:" & Trim(lngPriceValue.ToString) & ",日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & "," & Trim(Me.ComboBox1.Text))
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
' Any runtime error in this handler is cleared silently, with no message to the user.
err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Esc acts as Cancel and F1 as Apply, each only while its button is enabled.
    ''' </summary>
    Private Sub frmRoomRatePriceSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo err_Handle
        If e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        Else
            Exit Sub
        End If
        Exit Sub
err_Handle:
        Err.Clear()
    End Sub
    Private Sub frmRoomRatePriceSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Handle
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.DateTime1.Value = m_datStartDay.Date
        Me.DateTime2.Value = Me.DateTime1.Value
        Me.TextBox1.Text = ""

        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("所有日期")
        Me.ComboBox1.Items.Add("周日")
        Me.ComboBox1.Items.Add("周一")
        Me.ComboBox1.Items.Add("周二")
        Me.ComboBox1.Items.Add("周三")
        Me.ComboBox1.Items.Add("周四")
        Me.ComboBox1.Items.Add("周五")
        Me.ComboBox1.Items.Add("周六")
        Me.ComboBox1.Text = "所有日期"
        ' Must run before the next lines, which display the values it loads.
        Call InitRateInform()
        Me.TextBox1.Text = m_fltDefPrice.ToString
        Me.LabelT1.Text = Trim(m_strRateName)
        Me.LabelT2.Text = Trim(m_strRoomType)
        m_blnUpdateFlag = False
        Exit Sub
err_Handle:
        Err.Clear()
    End Sub
    Private Sub InitRateInform()
        On Error GoTo err_Handle
        m_fltDefPrice = 0

        m_strRoomType = ""
        m_strRateName = ""
        ' A non-numeric list number becomes "0" so it can be concatenated unquoted into the query
        ' here and in the apply command.
        If Not IsNumeric(Trim(m_strRateListNo)) Then m_strRateListNo = "0"
        sqlstr = "SELECT RateName,Room_Type,RatePrice FROM TR_Room_Rate_List WHERE ListNo=" & m_strRateListNo
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first row is read; if no row is found, the name and type stay empty and
                ' the price stays 0.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateName")) Then m_strRateName = Trim(CStr(mds.Tables(0).Rows(0).Item("RateName")))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then m_strRoomType = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_Type")))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RatePrice")) Then m_fltDefPrice = CDbl(mds.Tables(0).Rows(0).Item("RatePrice"))
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_Handle:
        Err.Clear()
    End Sub
End Class
