' Lists the timed-rate options for one room and returns the one picked through public fields. The
' caller sets m_strRoomNo before the form loads. Load resets the result fields and fills the list
' through RefreshTimeList. Every confirm path (Button1, F1, Enter, double-click) runs
' Button1_Click, which copies the selected row's tag, price and hours into the fields, sets
' m_blnUpdateFlag and closes. Cancel and Escape close with the flag left False, so the caller
' should check it before reading the other results.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmRoomTimeSel

    ''' <summary>
    ''' Load sets this False; only Button1_Click sets it True, after a row is chosen.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Input: RefreshTimeList filters the query by this room number.
    ''' </summary>
    Public m_strRoomNo As String
    Public m_strSelListNo As String
    ''' <summary>
    ''' Without a selection this keeps the default from main_ParamList.m_intTimeRoomHours set in
    ''' Load, and m_fltTimePrice stays 0.
    ''' </summary>
    Public m_intTimeHours As Integer
    Public m_fltTimePrice As Double
    '=======================================================================================
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.Items.Count <= 0 Then
            Button1.Enabled = True
            Exit Sub
        End If
        If Not Button1.Enabled Then Exit Sub
        ' Disabling the button keeps a second confirm from running while this one does; on success
        ' the form closes, so it is not turned back on.
        Button1.Enabled = False
        If ListView1.SelectedItems.Count <= 0 Then
            Button1.Enabled = True
            Exit Sub
        End If
        ' Tag holds the row's ListNo; subitem 1 is the hourly price and subitem 2 the hour count,
        ' in the order RefreshTimeList adds them. A row showing "2" in column 2 gives
        ' m_intTimeHours = 2.
        m_strSelListNo = Trim(ListView1.SelectedItems(0).Tag)
        m_fltTimePrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(1).Text)
        m_intTimeHours = CInt(main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(2).Text))
        m_blnUpdateFlag = True
        Me.Close()
    End Sub
    '=======================================================================================
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    '=======================================================================================
    Private Sub frmRoomTimeSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub
    '=======================================================================================
    Private Sub frmRoomTimeSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' "0" marks that no option has been chosen.
        m_strSelListNo = "0"
        RefreshTimeList()
        m_strSelListNo = "0"
        m_fltTimePrice = 0
        m_intTimeHours = main_ParamList.m_intTimeRoomHours
        m_blnUpdateFlag = False
    End Sub
    '=======================================================================================
    Private Sub RefreshTimeList()
        Dim intListcount As Integer
        Dim strTemp As String
        Dim j As Integer
        Dim i As Integer
        Dim tt As Double
        Dim listX As ListViewItem

        On Error GoTo PROC_ERR

        ' Keeps the selected row's index so the same position is selected again after reloading;
        ' with no selection it stays 0, which selects the first row.
        If ListView1.SelectedItems.Count > 0 Then
            intListcount = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' Joins time options to room types and rooms, so only options for the type of m_strRoomNo
        ' in the current chain are returned. Single quotes in both values are doubled before they
        ' go into the SQL.
        sqlstr = "SELECT a.ListNo,a.Time_Name,a.Time_HourPrice,a.Time_HourNum,a.Time_HourAdd FROM TR_Room_Type_Time a,TR_Room_Type b,TR_Room_Inform c WHERE a.TypeListNo=b.ListNo"
        sqlstr = sqlstr & " And c.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And c.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "'"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                j = (mds.Tables(0).Rows.Count)
                If j > 0 Then
                    For i = 0 To j - 1
                        listX = New System.Windows.Forms.ListViewItem

                        If (Not IsDBNull(mds.Tables(0).Rows(i).Item("Time_Name"))) Then
                            listX.Text = Trim(mds.Tables(0).Rows(i).Item("Time_Name"))
                        Else
                            ' A null name is shown as one space.
                            listX.Text = " "
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(i).Item("Time_HourPrice"))) Then
                            tt = CDbl(mds.Tables(0).Rows(i).Item("Time_HourPrice"))
                        Else
                            tt = 0
                        End If
                        ' Null price, hour count or added-hour value shows as 0, so column parsing
                        ' in Button1_Click still has a number.
                        listX.SubItems.Add(Trim(tt.ToString))
                        If (Not IsDBNull(mds.Tables(0).Rows(i).Item("Time_HourNum"))) Then
                            strTemp = mds.Tables(0).Rows(i).Item("Time_HourNum")
                        Else
                            strTemp = 0
                        End If
                        listX.SubItems.Add(Trim(strTemp.ToString))
                        If (Not IsDBNull(mds.Tables(0).Rows(i).Item("Time_HourAdd"))) Then
                            tt = CDbl(mds.Tables(0).Rows(i).Item("Time_HourAdd"))
                        Else
                            tt = 0
                        End If
                        listX.SubItems.Add(Trim(tt.ToString))
                        listX.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)

                        ListView1.Items.Add(listX)
                    Next i
                End If
            End If
            mds.Clear()
        End If
        ' Reselects only when the old index is still inside the new list.
        If ListView1.Items.Count > intListcount Then
            ListView1.Items(intListcount).Selected = True
        End If
        Exit Sub

' Errors are reported to the user; the list can still end up empty or partly filled.
PROC_ERR:
        ' The error text is shown in a warning box.
        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Err.Clear()
    End Sub
    '=======================================================================================
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row confirms it through the same path as Button1.
        If Button1.Enabled Then Button1_Click(sender, e)
    End Sub
    '=======================================================================================
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub
    '=======================================================================================
End Class
