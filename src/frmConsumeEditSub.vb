' Edits two flags on a single TR_Consume_List row, picked by m_strListNo, which the caller must
' set before the form loads. Load reads that row's current RoomBar, Stock_Flag and descriptive
' fields into private members, using the shared sqlstr and mds variables. Button1_Click validates
' the two combo selections against those cached values, asks for confirmation, runs an UPDATE and
' logs it through WriteUsedInform. On success it sets the public result fields and closes, so the
' caller reads m_blnUpdateFlag, m_intTypeID and m_blnTypeVal after the form is closed.
Imports DevComponents.DotNetBar

Public Class frmConsumeEditSub
    Public m_blnUpdateFlag As Boolean = False '修改数据状态
    ''' <summary>
    ''' Only a numeric value triggers the load query and the update, and it is placed directly into
    ''' the SQL text.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Set to 1 after a RoomBar change and 2 after a Stock_Flag change; Load resets it to 0.
    ''' </summary>
    Public m_intTypeID As Integer
    ''' <summary>
    ''' True when the flag just written is 1, False when it is 0.
    ''' </summary>
    Public m_blnTypeVal As Boolean

    ''' <summary>
    ''' Snapshot of the row taken at load time; stays 0 or empty when the row is missing or a column
    ''' is DBNull.
    ''' </summary>
    Private m_intStockFlag As Integer
    Private m_intRoomBar As Integer
    Private m_strSBillNo As String
    Private m_strOrderNo As String
    Private m_strRoomNo As String
    Private m_strItemName As String

    ''' <summary>
    ''' Escape routes to the close button and F1 to the apply button; any error is swallowed.
    ''' </summary>
    Private Sub frmConsumeEditSub_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_KeyDown

        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If

        Exit Sub
Err_KeyDown:
        Err.Clear()
    End Sub

    Private Sub frmConsumeEditSub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Load

        ' These item texts must match the literals compared in Button1_Click exactly, or no branch
        ' runs.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("房吧标识")
        ComboBox1.Items.Add("参与库存")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("不参与")
        ComboBox2.Items.Add("参与")

        m_intStockFlag = 0
        m_intRoomBar = 0
        m_strSBillNo = ""
        m_strOrderNo = ""
        m_strRoomNo = ""
        m_strItemName = ""

        ' A non-numeric list number skips the query, so the cached fields keep their defaults.
        If IsNumeric(m_strListNo) Then
            sqlstr = "SELECT Stock_Flag,RoomBar,SBillNo,Order_No,Room_No,Item_Name FROM TR_Consume_List WHERE ListNo=" & m_strListNo
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Stock_Flag")) Then
                            m_intStockFlag = mds.Tables(0).Rows(0).Item("Stock_Flag")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBar")) Then
                            m_intRoomBar = mds.Tables(0).Rows(0).Item("RoomBar")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SBillNo")) Then
                            m_strSBillNo = Trim(mds.Tables(0).Rows(0).Item("SBillNo"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                            m_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            m_strRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) Then
                            m_strItemName = Trim(mds.Tables(0).Rows(0).Item("Item_Name"))
                        End If
                    End If
                End If
                ' Clears the shared data set after the values are copied out, so no rows are left
                ' in it.
                mds.Clear()
            End If
        End If

        ' Resets the result fields so the caller sees no change unless an update succeeds.
        m_blnUpdateFlag = False '修改数据状态
        m_intTypeID = 0
        m_blnTypeVal = False
        Exit Sub

Err_Load:
        Err.Clear()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Button1

        Dim strTypeName As String
        Dim strStateName As String
        Dim intState As Integer

        strTypeName = Trim(ComboBox1.Text)
        strStateName = Trim(ComboBox2.Text)
        intState = 0

        ' Catches an empty selection; every item has at least two characters, so any chosen item
        ' passes.
        If strTypeName.Length < 2 Then
            ShowTostMessage(Me, "请选择要操作的项目！", 1000, True)
            Exit Sub
        End If

        If strStateName.Length < 2 Then
            ShowTostMessage(Me, "请选择要操作的项目状态！", 1000, True)
            Exit Sub
        End If

        ' Any state text other than the second option maps to 0.
        If strStateName = "参与" Then
            intState = 1
        Else
            intState = 0
        End If


        If strTypeName = "房吧标识" Then

            If intState = 1 Then
                ' Compares against the value read at load, for example cached RoomBar 1 with the
                ' "participate" state chosen ends here with no SQL.
                If m_intRoomBar = 1 Then
                    MsgBox("账目原来就是房吧项目，无需更改！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            Else
                If m_intRoomBar = 0 Then
                    MsgBox("账目原来就不是房吧项目，无需更改！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End If

            If MsgBox("确实要更改账目为 " & Trim(ComboBox2.Text) & " 房吧项目吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then Exit Sub

            If Not IsNumeric(m_strListNo) Then Exit Sub

            ' With intState 1 and ListNo 25 this builds "UPDATE TR_Consume_List SET RoomBar=1
            ' WHERE RoomBar<>1 And ListNo=25", so a row already holding the value is left
            ' untouched.
            sqlstr = "UPDATE TR_Consume_List " & _
                     "SET RoomBar=" & Trim(intState.ToString) & " " & _
                     "WHERE RoomBar<>" & Trim(intState.ToString) & " And ListNo=" & m_strListNo

            ' The log entry, the result fields and the close happen only when RunCommSql returns
            ' True; otherwise the form stays open.
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call WriteUsedInform("更改账目为 " & Trim(ComboBox2.Text) & " 房吧项目,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",项目:" & m_strItemName)
                m_blnUpdateFlag = True '修改数据状态
                m_intTypeID = 1
                If intState = 1 Then
                    m_blnTypeVal = True
                Else
                    m_blnTypeVal = False
                End If

                Me.Close()
            End If

        ElseIf strTypeName = "参与库存" Then
            ' For example SBillNo "12345" (five characters) blocks the change, while "0001" or an
            ' empty value lets it continue.
            If m_strSBillNo.Length > 4 Then '如果为4位，一般为操作员编号
                MsgBox("该账目已做房吧结转，不能更改！" & vbCrLf & "如需更改，请撤销房吧结转后再更改！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If intState = 1 Then
                If m_intStockFlag = 1 Then
                    MsgBox("账目原来就是参与库存，无需更改！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            Else
                ' Mirrors the room-bar check, using the Stock_Flag value cached at load.
                If m_intStockFlag = 0 Then
                    MsgBox("账目原来就未参与库存，无需更改！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End If

            If MsgBox("确实要更改账目为 " & Trim(ComboBox2.Text) & " 库存管理吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then Exit Sub

            If Not IsNumeric(m_strListNo) Then Exit Sub

            ' Same guarded pattern as the RoomBar update, but on Stock_Flag.
            sqlstr = "UPDATE TR_Consume_List " & _
                     "SET Stock_Flag=" & Trim(intState.ToString) & " " & _
                     "WHERE Stock_Flag<>" & Trim(intState.ToString) & " And ListNo=" & m_strListNo

            If RunCommSql(sqlstr, True, False, False) = True Then
                Call WriteUsedInform("更改账目为 " & Trim(ComboBox2.Text) & " 库存管理,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",项目:" & m_strItemName)
                m_blnUpdateFlag = True '修改数据状态
                ' Type 2 tells the caller that the stock flag, not the room-bar flag, was changed.
                m_intTypeID = 2
                If intState = 1 Then
                    m_blnTypeVal = True
                Else
                    m_blnTypeVal = False
                End If

                Me.Close()
            End If
        End If

        Exit Sub

' Any runtime error is cleared silently, leaving the result fields as they were and the form open.
Err_Button1:
        Err.Clear()
    End Sub
End Class
