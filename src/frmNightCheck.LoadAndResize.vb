' Sets up the night-audit form on load and keeps its tab pages filling the window as it resizes.
' On load, InitSysInform runs first. It reads the business date, the server time and two
' configured clock times for the current chain into shared fields. The date pickers and the
' enabled state of ButtonA1 and ButtonB1 are then set from those fields, so InitSysInform must run
' before them. The load, column-click and resize handlers clear any runtime error silently, while
' InitSysInform shows its error text in a message box.
Imports System.Data.SqlClient
Imports System.Management
Imports DevComponents.DotNetBar

Partial Public Class frmNightCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Four buttons share this handler, and any of them closes the form.
    ''' </summary>
    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click, ButtonB3.Click, ButtonE2.Click, ButtonF3.Click
        Me.Close()
    End Sub

    Private Sub frmNightCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error below jumps to the end and is cleared, so a failure partway through leaves the
        ' remaining controls at their designer values.
        On Error GoTo err_Renamed

        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("夜审处理")
        Me.ComboBox1.Items.Add("凌晨房费")
        Me.ComboBox1.Text = "<所有>"


        ' This call must come before the date pickers and button checks below, because it fills
        ' m_datHotelDate, m_datServerTime and both check flags.
        Call InitSysInform()
        Me.DateTimeA1.Value = m_datHotelDate
        Me.DateTimeA2.Value = m_datServerTime

        Me.DateTimeB1.Value = m_datHotelDate
        Me.DateTimeB2.Value = m_datServerTime

        ' The E and F ranges start at midnight 10 and 5 days before the server date and end 23.99
        ' hours after midnight of that date, which is about 23:59:24.
        Me.DateTimeE1.Value = m_datServerTime.Date.AddDays(-10)
        Me.DateTimeE2.Value = m_datServerTime.Date.AddHours(23.99)

        Me.DateTimeF1.Value = m_datServerTime.Date.AddDays(-5)
        Me.DateTimeF2.Value = m_datServerTime.Date.AddHours(23.99)

        Call RefreshOrderRoomList()

        ' ButtonA1 and ButtonB1 are enabled only while the matching flag from InitSysInform is
        ' False.
        If m_blnHaveNightCheck = True Then
            Me.ButtonA1.Enabled = False
        Else
            Me.ButtonA1.Enabled = True
        End If

        If m_blnHaveMorningCheck = True Then
            Me.ButtonB1.Enabled = False
        Else
            Me.ButtonB1.Enabled = True
        End If

        ' Column headers are clickable only when ReadReportConfigSub returns True, and a
        ' non-clickable header raises no ColumnClick, so sorting is available only in that case.
        Dim blnResult As Boolean = ReadReportConfigSub(Me.ListView1)
        If blnResult = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Tabs 1 to 3 start with an empty Tag, and tab 0 keeps its designer value.
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Me.TabControl1.Tabs(3).Tag = ""

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' e.Column is the zero-based index of the clicked header, passed on for ListViewSetOrder
        ' to sort by.
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmNightCheck_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo err_Renamed
        ' Stretches the tab control to the form's right and bottom client edges while keeping its
        ' left and top offsets.
        Me.TabControl1.Width = Me.ClientSize.Width - Me.TabControl1.Left
        Me.TabControl1.Height = Me.ClientSize.Height - Me.TabControl1.Top
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_Renamed
        ' The extra 3 pixels leave a right margin inside the panel, while the height runs to the
        ' bottom edge with no margin.
        Me.ItemPanel1.Width = Me.TabControlPanel1.ClientSize.Width - Me.ItemPanel1.Left - 3
        Me.ItemPanel1.Height = Me.TabControlPanel1.ClientSize.Height - Me.ItemPanel1.Top

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_Renamed
        ' GroupBoxB2 takes GroupBoxB1's width so the two stay aligned. ListView1 is then sized
        ' from GroupBoxB2, so these steps must stay in this order.
        Me.GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left
        Me.GroupBoxB2.Width = Me.GroupBoxB1.Width

        Me.GroupBoxB2.Height = Me.TabControlPanel2.ClientSize.Height - Me.GroupBoxB2.Top
        Me.ListView1.Width = Me.GroupBoxB2.Width - Me.ListView1.Left - 3
        Me.ListView1.Height = Me.GroupBoxB2.Height - Me.ListView1.Top - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel5.Resize
        On Error GoTo err_Renamed
        ' GroupBoxE3's width stays fixed and only its height follows the panel. GroupBoxE4 matches
        ' that height and takes the remaining width, and only ListView5 widens with it.
        Me.GroupBoxE1.Width = Me.TabControlPanel5.ClientSize.Width - Me.GroupBoxE1.Left
        Me.GroupBoxE2.Width = Me.GroupBoxE1.Width

        Me.GroupBoxE3.Height = Me.TabControlPanel5.ClientSize.Height - Me.GroupBoxE3.Top - 3
        Me.GroupBoxE4.Height = Me.GroupBoxE3.Height
        Me.GroupBoxE4.Width = Me.TabControlPanel5.ClientSize.Width - Me.GroupBoxE4.Left

        Me.ListView4.Height = Me.GroupBoxE4.Height - Me.ListView4.Top - 3
        Me.ListView5.Height = Me.ListView4.Height

        Me.ListView5.Width = Me.GroupBoxE4.Width - Me.ListView5.Left - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel6.Resize
        On Error GoTo err_Renamed
        ' This follows the panel 5 pattern with a single list: GroupBoxF2 fills down to the bottom
        ' with a 3-pixel margin, and ListView6 fills GroupBoxF2.
        Me.GroupBoxF1.Width = Me.TabControlPanel6.ClientSize.Width - Me.GroupBoxF1.Left
        Me.GroupBoxF2.Width = Me.GroupBoxF1.Width

        Me.GroupBoxF2.Height = Me.TabControlPanel6.ClientSize.Height - Me.GroupBoxF2.Top - 3

        Me.ListView6.Height = Me.GroupBoxF2.Height - Me.ListView6.Top - 3

        Me.ListView6.Width = Me.GroupBoxF2.Width - Me.ListView6.Left - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    '功能：初始化系统时间
    Private Sub InitSysInform()
        On Error GoTo err_Renamed
        '1:m_datHotelDate VS m_datServerTime  处理夜审程序

        Dim mintResult As Integer
        Dim i As Integer
        Dim mstrValue As String

        ' Both flags are reset first; a failure anywhere below sets both, so both buttons
        ' stay disabled.
        m_blnHaveNightCheck = False
        m_blnHaveMorningCheck = False

        '初始状态当前营业日期和服务器日起相同
        m_datHotelDate = "2010-01-01"
        m_datServerTime = Now()
        m_datNightTime = "2010-01-01 00:00"
        m_datSettleTime = "2010-01-01 06:00"

        ' One query returns up to three rows, tagged by MRID. Row 1 carries the business date and
        ' the database server's GETDATE(), while rows 2 and 3 carry the configured night-audit and
        ' early-morning settlement times. Doubling single quotes keeps the chain number inside its
        ' SQL literal.
        sqlstr = "SELECT 1 AS MRID,SystemDate,GETDATE()AS SerTime,'' AS Item_Value FROM TR_Night_Date WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,'2010-01-01'AS SystemDate,'2010-01-01' AS SerTime,Item_Value FROM TR_Config WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Name='系统夜审执行时间'"
        sqlstr = sqlstr & " UNION SELECT 3 AS MRID,'2010-01-01'AS SystemDate,'2010-01-01' AS SerTime,Item_Value FROM TR_Config WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Name='凌晨房住房结算时间'"

        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To mds.Tables(0).Rows.Count - 1
                        ' A null MRID becomes 0, which matches no case, so the row is skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) Then
                            mintResult = mds.Tables(0).Rows(i).Item("MRID")
                        Else
                            mintResult = 0
                        End If
                        Select Case mintResult
                            Case 1
                                If Not (IsDBNull(mds.Tables(0).Rows(i).Item("SystemDate"))) Then
                                    m_datHotelDate = mds.Tables(0).Rows(i).Item("SystemDate")
                                    ' Drops any time part so the business date sits at midnight.
                                    m_datHotelDate = m_datHotelDate.Date
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("SerTime")) Then
                                    m_datServerTime = mds.Tables(0).Rows(i).Item("SerTime")
                                End If
                            Case 2 '系统夜审执行时间
                                If Not (IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value"))) Then
                                    mstrValue = Trim(mds.Tables(0).Rows(i).Item("Item_Value"))
                                    m_datNightTime = main_ParamList.StringToDate(mstrValue)
                                End If
                            Case 3 '凌晨房住房结算时间
                                If Not (IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value"))) Then
                                    mstrValue = Trim(mds.Tables(0).Rows(i).Item("Item_Value"))
                                    m_datSettleTime = main_ParamList.StringToDate(mstrValue)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Combines the business date with each configured time of day. For business day D and a
        ' night-audit time of 04:00, m_datNightTime becomes D 04:00. The B variants use the
        ' server's date instead of the business date.
        m_datNightTime = m_datHotelDate.ToString("yyyy-MM-dd") & " " & m_datNightTime.ToString("HH:mm:ss")
        m_datSettleTime = m_datHotelDate.ToString("yyyy-MM-dd") & " " & m_datSettleTime.ToString("HH:mm:ss")

        m_datNightTimeB = m_datServerTime.ToString("yyyy-MM-dd") & " " & m_datNightTime.ToString("HH:mm:ss")
        m_datSettleTimeB = m_datServerTime.ToString("yyyy-MM-dd") & " " & m_datSettleTime.ToString("HH:mm:ss")

        ' The night audit counts as done while its time plus one day has not yet passed. With
        ' m_datNightTime at D 04:00, a server time of D+1 03:00 sets m_blnHaveNightCheck. A server
        ' time of D+1 05:00 clears both flags and skips the count query.
        Dim datTemp As Date = m_datNightTime.AddDays(1)
        If datTemp < m_datServerTime Then
            m_blnHaveNightCheck = False
            m_blnHaveMorningCheck = False
            Exit Sub
        Else
            m_blnHaveNightCheck = True
        End If

        ' Counts TR_Night_Check_List rows for the chain from midnight of the server date up to
        ' datTemp, and any such row sets m_blnHaveMorningCheck.
        sqlstr = "SELECT COUNT(ListNo)AS BLCount FROM TR_Night_Check_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        sqlstr = sqlstr & "' AND CheckDate>='" & m_datNightTimeB.ToString("yyyy-MM-dd") & "' AND CheckDate<'" & datTemp.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BLCount")) Then
                        If mds.Tables(0).Rows(0).Item("BLCount") > 0 Then
                            m_blnHaveMorningCheck = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
err_Renamed:
        ' Unlike the other handlers here, this one shows the error text to the user before
        ' clearing it.
        m_blnHaveNightCheck = True
        m_blnHaveMorningCheck = True
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

End Class
