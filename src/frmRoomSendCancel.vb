''' <summary>
''' Dialog that loads one room-list record by its list number, shows its room, guest, times, order
''' number and borrow field in labels, and lets the operator send a request of a chosen type through
''' a stored procedure. Load clears the labels, defaults an empty list number to "0", then
''' InitControl fills the combo and labels. The send button stays disabled when the number is "0" or
''' no order number came back. A successful send logs, sets m_blnUpdateFlag and closes, so the
''' caller can read the flag afterwards.
''' </summary>
Public Class frmRoomSendCancel
    ''' <summary>
    ''' True only after the stored procedure succeeds; Load resets it to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set by the caller before showing; it must convert with CLng, so a non-numeric value raises
    ''' an error in the handlers.
    ''' </summary>
    Public m_strBListNo As String

    Private Sub frmRoomSendCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' The shortcut checks the button's enabled state, so F1 cannot send when Load or an
            ' in-flight send has disabled it.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmRoomSendCancel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""

        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If

        Call InitControl()

        ' This check must run after InitControl, because LabelT5 is only filled there from
        ' Order_No.
        If m_strBListNo = "0" Or Trim(LabelT5.Text).Length = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

        m_blnUpdateFlag = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        ' Disabling before the call blocks a second submit from repeated clicks or F1; every
        ' failure path re-enables it.
        If Button1.Enabled = False Then Return
        Button1.Enabled = False
        Dim [ctype] As Integer
        ' Maps the combo text to a request code: the second item gives 1, the third 2, and the
        ' default first item or any typed text gives 0.
        If Trim(ComboBox1.Text) = "房间清扫" Then
            [ctype] = 1
        ElseIf Trim(ComboBox1.Text) = "客房服务" Then
            [ctype] = 2
        Else
            [ctype] = 0
        End If

        ' Single quotes in the user name are doubled before embedding. The list number goes
        ' through CLng, so bad input jumps to L0 instead of reaching SQL.
        sqlstr = "EXECUTE TRS_VIPSendCancelRoom '" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & CLng(Trim(m_strBListNo)).ToString & ",1," & Trim([ctype].ToString)
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("退房请求:发送退房请求,房号:" & Trim(LabelT1.Text) & ",单号:" & Trim(LabelT5.Text) & ",操作类型:" & Trim(ComboBox1.Text))
            Me.m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If
        Button1.Enabled = True
        Exit Sub
L0:
        ' Any runtime error is swallowed after re-enabling the button, so the dialog stays open
        ' for a retry.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub InitControl()
        On Error GoTo L0
        ComboBox1.Items.Add("查房请求")
        ComboBox1.Items.Add("房间清扫")
        ComboBox1.Items.Add("客房服务")
        ' Setting Text selects the first item as the default request type.
        ComboBox1.Text = "查房请求"
        If m_strBListNo = "0" Then
            Exit Sub
        End If

        sqlstr = "SELECT ListNo,Order_No,Room_No,Man_Name,SelectRoomTime,Cancel_Date,RoomBorrowTemp FROM TR_Order_Room_List WHERE ListNo=" & CLng(Trim(m_strBListNo)).ToString

        ' mds is shared with other code, so it is emptied before this query replaces it.
        If Not mds Is Nothing Then
            Call mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first row is read. A null column leaves its label blank.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                        m_strBListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        LabelT1.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Room_No"), String))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                        LabelT2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Man_Name"), String))
                    End If
                    Dim dtNow As DateTime
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                        dtNow = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                        LabelT3.Text = dtNow.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) Then
                        dtNow = CDate(mds.Tables(0).Rows(0).Item("Cancel_Date"))
                        LabelT4.Text = dtNow.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        LabelT5.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Order_No"), String))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBorrowTemp")) Then
                        LabelT6.Text = Trim(CType(mds.Tables(0).Rows(0).Item("RoomBorrowTemp"), String))
                    End If
                End If
            End If
            ' Cleared after copying, since the labels already hold the values.
            Call mds.Clear()
        End If
        Exit Sub
L0:
        ' On an error the labels may be partly filled, but the form still opens.
        Err.Clear()
    End Sub
End Class
