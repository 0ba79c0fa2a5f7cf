''' <summary>
''' A form that shows one room cancellation record, chosen by the list number the caller puts in
''' m_strListNo, and lets the user mark that record as viewed. On load the list number is checked,
''' and InitInform clears the eleven labels and fills them from a query that joins the order,
''' room-list and cancel-list tables. Button2 is enabled only while the record is not yet flagged as
''' viewed. Button2 writes the view flag, time and user, sets m_blnUpdateFlag and closes the form.
''' Button1 and Escape close the form without writing anything.
''' </summary>
Public Class frmVIPRoomCancelListEdit
    ''' <summary>
    ''' Load sets this to False, and only a successful update in Button2 sets it to True, so after
    ''' the form closes it shows whether the record was marked viewed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' This value is put straight into both SQL statements as a number, so Load replaces a blank or
    ''' non-numeric value with "0".
    ''' </summary>
    Public m_strListNo As String

    ''' <summary>
    ''' This is True when the loaded record's ViewFlag is above zero, and it decides whether Button2
    ''' is enabled.
    ''' </summary>
    Private m_blnHaveViewFlag As Boolean

    Private Sub frmVIPRoomCancelListEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape calls the close button's handler, so it closes the form without running the
            ' update.
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPRoomCancelListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' IsNumeric accepts values with spaces around them, such as " 12 ", and such a value
        ' passes through unchanged.
        If Trim(m_strListNo) = "" OrElse Not IsNumeric(Trim(m_strListNo)) Then
            m_strListNo = "0"
        End If
        Call InitInform()
        ' This is reset after InitInform, so the flag describes only what happens during this
        ' showing of the form.
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitInform()
        ' Any runtime error jumps to L0 and is reported and cleared, so already filled labels stay
        ' and Button2 keeps its previous Enabled state.
        On Error GoTo L0
        LabelT1.Text = "" '入住房号
        LabelT2.Text = "" '宾客名称
        LabelT3.Text = "" '会员号
        LabelT4.Text = "" '入住时间
        LabelT5.Text = "" '退房时间
        LabelT6.Text = "" '住房状态
        LabelT7.Text = "" '提交时间
        LabelT8.Text = "" '申请时间
        LabelT9.Text = "" '申请次数
        LabelT10.Text = "" '查看人员
        LabelT11.Text = "" '查看时间

        m_blnHaveViewFlag = False

        sqlstr = "SELECT b.Room_No,b.Room_BillState,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,b.Man_Name,c.SubNo,c.TradeTime,c.SendTime,c.SendCount,c.ViewFlag,c.ViewTime,c.ViewUser"
        ' The inner joins return a row only when the cancel record, its room-list row and its
        ' order all exist, and only the first row is read.
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCancelList c WHERE a.Order_No=b.Order_No AND b.ListNo=c.BListNo AND c.ListNo=" & m_strListNo
        ' The previous contents of the shared data set are cleared before it is replaced by the
        ' new query result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            ' If no row is returned, all labels stay empty and Button2 stays enabled, because
            ' m_blnHaveViewFlag is still False.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then
                    LabelT1.Text = Trim(mds.Tables(0).Rows(0)("Room_No"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) Then
                    LabelT2.Text = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SubNo")) Then
                    LabelT3.Text = Trim(mds.Tables(0).Rows(0)("SubNo"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) Then
                    Dim datetmp As Date
                    datetmp = CDate(mds.Tables(0).Rows(0)("SelectRoomTime"))
                    LabelT4.Text = Trim(datetmp.ToString("yyyy-MM-dd HH:mm"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Cancel_Date")) Then
                    Dim datetmp As Date
                    datetmp = CDate(mds.Tables(0).Rows(0)("Cancel_Date"))
                    LabelT5.Text = Trim(datetmp.ToString("yyyy-MM-dd HH:mm"))
                End If
                Dim strRoomBillState As String
                ' The default is a single space, so a null state or a code outside 0 to 4 shows as
                ' blank.
                strRoomBillState = " "
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_BillState")) Then
                    Select Case mds.Tables(0).Rows(0)("Room_BillState")
                        Case 0
                            strRoomBillState = "预排"
                        Case 1
                            strRoomBillState = "预订"
                        Case 2
                            strRoomBillState = "入住"
                        Case 3
                            strRoomBillState = "退房"
                        Case 4
                            strRoomBillState = "取消"
                    End Select
                End If
                LabelT6.Text = strRoomBillState
                If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                    Dim datetmp As Date
                    datetmp = CDate(mds.Tables(0).Rows(0)("TradeTime"))
                    LabelT7.Text = Trim(datetmp.ToString("yyyy-MM-dd HH:mm"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SendTime")) Then
                    Dim datetmp As Date
                    datetmp = CDate(mds.Tables(0).Rows(0)("SendTime"))
                    LabelT8.Text = Trim(datetmp.ToString("yyyy-MM-dd HH:mm"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("SendCount")) Then
                    LabelT9.Text = Trim(mds.Tables(0).Rows(0)("SendCount").ToString)
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ViewUser")) Then
                    LabelT10.Text = Trim(mds.Tables(0).Rows(0)("ViewUser"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ViewTime")) Then
                    Dim datetmp As Date
                    datetmp = CDate(mds.Tables(0).Rows(0)("ViewTime"))
                    ' A ViewTime in 1900 or earlier, such as 1900-01-01, is treated as no view
                    ' time, so LabelT11 stays empty.
                    If datetmp.Year > 1900 Then
                        LabelT11.Text = Trim(datetmp.ToString("yyyy-MM-dd HH:mm"))
                    End If
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ViewFlag")) Then
                    ' For example, ViewFlag = 1 sets the flag to True, and the check below then
                    ' disables Button2.
                    If mds.Tables(0).Rows(0)("ViewFlag") > 0 Then
                        m_blnHaveViewFlag = True
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Button2 stays enabled only for a record that has not been viewed.
        If m_blnHaveViewFlag Then
            Button2.Enabled = False
        Else
            Button2.Enabled = True
        End If
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0

        ' Single quotes in the user name are doubled for the SQL literal, and the "ViewFlag=0"
        ' condition leaves a record alone if it was flagged after this form loaded.
        sqlstr = "UPDATE TR_RoomCancelList SET ViewFlag=1,ViewTime=GETDATE(),ViewUser='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo) & " AND ViewFlag=0"
        ' The flag is set and the form closes only when RunCommSql reports success; otherwise the
        ' form stays open.
        If RunCommSql(sqlstr, True, False, False) Then
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
L0:
        ' A runtime error is shown to the user and cleared, and the form stays open.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
