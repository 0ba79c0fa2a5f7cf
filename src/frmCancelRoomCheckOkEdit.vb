''' <summary>
''' Shows one record of the room-cancel confirmation list, chosen by the public m_strListNo, and
''' lets the user mark it as viewed. On load the list number is normalised, and InitInform joins the
''' order, order-room and cancel-list tables to fill the labels and remember the selected order,
''' bill list and room. Button2 is enabled only while the record is unviewed; it stamps ViewFlag,
''' ViewTime and ViewUser once and sets m_blnUpdateFlag when the update succeeds. Button3 is gated
''' by a user permission: it first calls ShowOrderConsume with the remembered keys and then goes
''' through Button2's path.
''' </summary>
Public Class frmCancelRoomCheckOkEdit
    ''' <summary>
    ''' Starts False on each load and turns True only after Button2's UPDATE succeeds, so code
    ''' reading it after the form closes can tell whether the record changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strListNo As String

    ''' <summary>
    ''' Set from ViewFlag &gt; 0 in InitInform and decides whether Button2 is enabled.
    ''' </summary>
    Private m_blnHaveViewFlag As Boolean
    ''' <summary>
    ''' Keys copied from the query row; Button3 acts only when all three are non-empty.
    ''' </summary>
    Private m_strSelOrderNo As String
    Private m_strSelBListNo As String
    Private m_strSelRoomNo As String

    Private Sub frmCancelRoomCheckOkEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape takes the same path as the close button.
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If

        Exit Sub
    End Sub

    Private Sub frmCancelRoomCheckOkEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A blank or non-integer list number becomes "0", so the concatenated SQL always gets a
        ' numeric literal and finds no row instead of failing.
        If Trim(m_strListNo) = "" OrElse Not Long.TryParse(Trim(m_strListNo), Nothing) Then
            m_strListNo = "0"
        End If

        Call InitInform()

        ' Button3 is usable only when the current user holds this permission key.
        If GetUserLimits("men_bar384") Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If

        ' Reset after InitInform so each opening starts with no recorded update.
        m_blnUpdateFlag = False
        Exit Sub
    End Sub

    Private Sub InitInform()
        ' Any runtime error jumps to ErrProc and is discarded, which skips the remaining steps,
        ' including the Button2 enable decision.
        On Error GoTo ErrProc

        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""

        LabelT10.Text = ""
        LabelT11.Text = ""
        m_blnHaveViewFlag = False

        m_strSelOrderNo = ""
        m_strSelBListNo = ""
        m_strSelRoomNo = ""

        sqlstr = "SELECT b.Room_No,b.Room_BillState,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,b.Man_Name,c.TradeTime,c.ViewFlag,c.ViewTime,c.ViewUser,a.Order_No,c.BListNo,b.Room_No"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCancelOkList c WHERE a.Order_No=b.Order_No AND b.ListNo=c.BListNo AND c.ListNo=" & m_strListNo
        ' The shared dataset is cleared before the new query result replaces it; only its first
        ' row is read below.
        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                        LabelT4.Text = Trim(CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime")).ToString("yyyy-MM-dd HH:mm"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) Then
                        LabelT5.Text = Trim(CDate(mds.Tables(0).Rows(0).Item("Cancel_Date")).ToString("yyyy-MM-dd HH:mm"))
                    End If
                    ' Codes 0 to 4 map to fixed state labels; a null or any other code leaves a
                    ' single space.
                    Dim tempstr As String = " "
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_BillState")) Then
                        Select Case mds.Tables(0).Rows(0).Item("Room_BillState")
                            Case 0
                                tempstr = "预排"
                            Case 1
                                tempstr = "预订"
                            Case 2
                                tempstr = "入住"
                            Case 3
                                tempstr = "退房"
                            Case 4
                                tempstr = "取消"
                        End Select
                    End If
                    LabelT6.Text = tempstr
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        LabelT7.Text = Trim(CDate(mds.Tables(0).Rows(0).Item("TradeTime")).ToString("yyyy-MM-dd HH:mm"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ViewUser")) Then
                        LabelT10.Text = Trim(mds.Tables(0).Rows(0).Item("ViewUser"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ViewTime")) Then
                        ' Times in 1900 or earlier count as unset, so a stored 1900-01-01 leaves
                        ' LabelT11 blank.
                        If CDate((mds.Tables(0).Rows(0).Item("ViewTime"))).Year > 1900 Then
                            LabelT11.Text = Trim(CDate(mds.Tables(0).Rows(0).Item("ViewTime")).ToString("yyyy-MM-dd HH:mm"))
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ViewFlag")) Then
                        If mds.Tables(0).Rows(0).Item("ViewFlag") > 0 Then
                            m_blnHaveViewFlag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        m_strSelOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BListNo")) Then
                        m_strSelBListNo = Trim(mds.Tables(0).Rows(0).Item("BListNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        m_strSelRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' A record that is already viewed cannot be confirmed again.
        If m_blnHaveViewFlag Then
            Button2.Enabled = False
        Else
            Button2.Enabled = True
        End If

        Exit Sub
ErrProc:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrProc

        ' This guard also covers calls from Button3: if the record is already viewed, it returns
        ' without updating.
        If Not Button2.Enabled Then
            Exit Sub
        End If
        ' Disabled during the update to block a second click; it is re-enabled on failure or
        ' error.
        Button2.Enabled = False

        ' The ViewFlag=0 condition means only an unviewed record is touched, so a repeat
        ' confirmation never overwrites ViewTime or ViewUser; quotes in the user name are doubled
        ' for the SQL literal.
        sqlstr = "UPDATE TR_RoomCancelOkList SET ViewFlag=1,ViewTime=GETDATE(),ViewUser='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo) & " AND ViewFlag=0"
        If RunCommSql(sqlstr, True, False, False) Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button2.Enabled = True
        End If

        Exit Sub
ErrProc:
        Button2.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrProc

        ' And evaluates all three tests, which is harmless because InitInform always sets these
        ' strings, at least to "".
        If m_strSelOrderNo.Length > 0 And m_strSelBListNo.Length > 0 And m_strSelRoomNo.Length > 0 Then

            ' Only a True result from ShowOrderConsume goes on to mark the record viewed through
            ' Button2_Click, which still applies its own enabled check.
            If ShowOrderConsume(m_strSelOrderNo, m_strSelBListNo, False, False, Nothing, False) Then
                Call Button2_Click(sender, e)
            End If
        End If
        Exit Sub
ErrProc:
        Err.Clear()
    End Sub


End Class
