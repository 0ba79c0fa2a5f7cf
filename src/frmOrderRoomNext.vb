''' <summary>
''' Extends a guest's stay (宾客续住): the room's departure moves on by the nights entered, the
''' room is marked as a continued stay (AddNextFlag) and the order's check-out time follows.
''' The caller sets m_strOrderNo and m_strBListNo and reads m_blnUpdateFlag afterwards.
''' </summary>
Public Class frmOrderRoomNext
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String
    Public m_strBListNo As String

    Private m_datCancelOld As Date
    Private m_blnLoading As Boolean = True  ' until Load: the designer's MinValue raises ValueChanged

    Private Sub frmOrderRoomNext_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmOrderRoomNext_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        m_blnLoading = True
        Me.TextBoxX1.Text = Trim(m_strOrderNo)
        Me.TextBoxX2.Text = ""
        Me.TextBoxX3.Text = ""
        m_datCancelOld = Now.Date
        sqlstr = "SELECT Room_No,Man_Name,Cancel_Date,GETDATE() AS ServerTime FROM TR_Order_Room_List" & _
                 " WHERE ListNo=" & Trim(main_ParamList.StringToLong(m_strBListNo).ToString) & _
                 " AND Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        If Not IsDBNull(.Item("Room_No")) Then Me.TextBoxX2.Text = Trim(.Item("Room_No"))
                        If Not IsDBNull(.Item("Man_Name")) Then Me.TextBoxX3.Text = Trim(.Item("Man_Name"))
                        If Not IsDBNull(.Item("Cancel_Date")) Then
                            m_datCancelOld = CDate(.Item("Cancel_Date"))
                        ElseIf Not IsDBNull(.Item("ServerTime")) Then
                            m_datCancelOld = CDate(.Item("ServerTime"))
                        End If
                    End With
                End If
            End If
            mds.Clear()
        End If
        Me.DateTimeInput1.Value = m_datCancelOld
        Me.IntegerInput1.Value = 1
        Me.DateTimeInput2.Value = m_datCancelOld.Date.AddDays(1)
        m_blnLoading = False
        ' A room that can't be read can't be extended.
        Me.Button1.Enabled = (Me.TextBoxX2.Text.Length > 0)
        Exit Sub
err_:
        m_blnLoading = False
        Err.Clear()
    End Sub

    ' The nights and the new departure date follow each other.
    Private Sub IntegerInput1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntegerInput1.ValueChanged
        If m_blnLoading Then Exit Sub
        m_blnLoading = True
        Me.DateTimeInput2.Value = m_datCancelOld.Date.AddDays(Me.IntegerInput1.Value)
        m_blnLoading = False
    End Sub

    Private Sub DateTimeInput2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimeInput2.ValueChanged
        If m_blnLoading Then Exit Sub
        Dim intDays As Integer = CInt(DateDiff(DateInterval.Day, m_datCancelOld.Date, Me.DateTimeInput2.Value.Date))
        m_blnLoading = True
        If intDays >= Me.IntegerInput1.MinValue Then Me.IntegerInput1.Value = intDays
        m_blnLoading = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim intDays As Integer = CInt(DateDiff(DateInterval.Day, m_datCancelOld.Date, Me.DateTimeInput2.Value.Date))
        If intDays < 1 Then
            ShowTostMessage(Me, "续住天数至少为1天！", 1500, True)
            Exit Sub
        End If
        If MsgBox("确定房间" & Trim(Me.TextBoxX2.Text) & "续住" & Trim(intDays.ToString) & "天,预离:" & Me.DateTimeInput2.Value.ToString("yyyy-MM-dd") & "？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' The new departure keeps the configured check-out time of day.
        Dim datCheckOut As Date = main_ParamList.StringToDate(Me.DateTimeInput2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss"))
        Dim strCheckOut As String = datCheckOut.ToString("yyyy-MM-dd HH:mm")
        Dim strListNo As String = Trim(main_ParamList.StringToLong(m_strBListNo).ToString)
        sqlstr = "UPDATE TR_Order_Room_List SET Cancel_Date='" & strCheckOut & "',DefCancel_Time='" & strCheckOut & _
                 "',Sited_Days=Sited_Days + " & Trim(intDays.ToString) & ",AddNextFlag=1 WHERE ListNo=" & strListNo
        If RunCommSql(sqlstr, True, False, False) = False Then Exit Sub
        ' The order leaves no earlier than its latest room.
        sqlstr = "UPDATE TR_Order_Inform SET CheckOutTime='" & strCheckOut & "' WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & _
                 "' AND (CheckOutTime IS NULL OR CheckOutTime<'" & strCheckOut & "')"
        Call RunCommSql(sqlstr, True, False, False)
        Call WriteUsedInform("宾客续住,单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(Me.TextBoxX2.Text) & ",续住:" & Trim(intDays.ToString) & "天,预离:" & strCheckOut)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
