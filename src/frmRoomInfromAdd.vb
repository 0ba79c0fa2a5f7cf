''' <summary>
''' Generates a batch of room numbers from a building, a room type, a prefix, a floor range and a
''' room range, and shows them in a checked list. The user can remove checked entries and then
''' insert the remaining rooms into TR_Room_Inform. On load, the two combo boxes are filled with
''' "ListNo|Name" entries for the current chain. The generate step splits each entry back into
''' number and name and stores the numbers in item tags, which the insert step reads.
''' m_blnUpdateFlag starts False on load and becomes True after an insert run completes.
''' </summary>
Public Class frmRoomInfromAdd

    ''' <summary>
    ''' Set True whenever the insert handler reaches its end, including runs that added zero rooms
    ''' or had an empty list.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean      '数据库更新标记
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRoomInfromAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then         '退出

            Button2_Click(sender, e)

        End If
    End Sub

    Private Sub frmRoomInfromAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        Call IntRoomTypeList()

        ' With these defaults and no prefix, floor 1 uses mask "0" and rooms 1 to 10 use mask
        ' "00", so generating gives the rooms 101 to 110.
        TextBox2.Text = "1"
        TextBox3.Text = "1"
        TextBox4.Text = "1"
        TextBox5.Text = "1"
        TextBox6.Text = "10"
        TextBox7.Text = "2"

        m_blnUpdateFlag = False
    End Sub


    '初始化客房类型下拉列表
    Private Sub IntRoomTypeList()
        ' Any failure jumps to errHand, which clears the error silently and can leave the combo
        ' boxes partly filled.
        On Error GoTo errHand
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' The blank first entry lets each box show nothing selected, and ButtonX1 rejects an empty
        ' choice.
        ComboBox1.Items.Add("")     '增加空项
        ComboBox2.Items.Add("")     '增加空项

        '初始化客房类型表列表
        sqlstr = "SELECT 1 As MRID,ListNo,Room_Type As BuildName From TR_Room_Type WHERE Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        '增加楼栋信息表列表
        sqlstr = sqlstr & " UNION SELECT 2 As MRID,ListNo,BuildName From TR_Build WHERE Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' MRID 1 rows (room types) sort before MRID 2 rows (buildings), each group in ListNo
        ' order. The chain number is trimmed and its single quotes are doubled before being
        ' embedded in the query.
        sqlstr = sqlstr & " Order By MRID,ListNo ASC"

        ' The result may be Nothing, which is checked next.
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then

                Dim lngCurMRID As Integer   '1-客房类型，2-楼栋信息
                Dim strTYPEName As String
                Dim strListNo As String

                With mds.Tables(0)
                    Dim i As Long, k As Long

                    k = .Rows.Count

                    If k > 0 Then

                        ' Turns the row count into the last index, because the For loop below
                        ' includes its upper bound.
                        k = k - 1       '实际检索项数

                        For i = 0 To k
                            lngCurMRID = .Rows(i)("MRID")

                            If Not IsDBNull(.Rows(i)("ListNo")) Then
                                strListNo = Trim$(.Rows(i)("ListNo"))
                            Else
                                strListNo = ""
                            End If

                            If Not IsDBNull(.Rows(i)("BuildName")) Then
                                strTYPEName = Trim$(.Rows(i)("BuildName"))
                            Else
                                strTYPEName = ""
                            End If

                            ' For example, ListNo 3 and name "A" give "3|A"; a null part becomes
                            ' empty, as in "|A". ButtonX1 relies on this format.
                            strTYPEName = strListNo & "|" & strTYPEName

                            ' Room types go to ComboBox2 and buildings to ComboBox1, matching how
                            ' ButtonX1 reads them.
                            If lngCurMRID = 1 Then
                                ComboBox2.Items.Add(strTYPEName)        '添加只含客房类型
                            Else
                                ComboBox1.Items.Add(strTYPEName)        '添加只含楼栋名称
                            End If
                        Next i
                    End If
                End With     '结束 With
            End If

            mds.Clear()
        End If

        ComboBox1.Text = ""
        ComboBox2.Text = ""

        Exit Sub
errHand:
        Err.Clear()
    End Sub

  
    '生成列表
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrHand

        ' The list is cleared first, so any later validation failure or error leaves it empty.
        ListView1.Items.Clear()

        Dim strBuildName As String
        Dim strTypeName As String

        strBuildName = Trim$(ComboBox1.Text)       '获取楼栋信息
        strTypeName = Trim$(ComboBox2.Text)        '获取客房类型

        If strBuildName.Length < 1 Then
            MsgBox("请选择楼栋名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If strTypeName.Length < 1 Then
            MsgBox("请选择客房类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        Dim strBuildNo As String
        Dim strTypeNo As String

        strBuildNo = GetListNoFromNameList(strBuildName)    '取楼栋编号
        strTypeNo = GetListNoFromNameList(strTypeName)      '获取客房类型编号

        ' Mid$ skips the number and one separator character, so "3|A" with number "3" starts at
        ' position 3 and gives "A".
        strBuildName = Mid$(strBuildName, Len(strBuildNo) + 2)  '取楼栋名称
        strTypeName = Mid$(strTypeName, Len(strTypeNo) + 2)     '获取客房类型名称

        Dim strkey As String        '前缀
        Dim lngStartFloor As Integer  '起始楼层
        Dim lngEndFloor As Integer    '终止楼层
        Dim lngfloorlen As Integer    '楼层号有效长度。位数不足前面补0

        Dim lngStartRoomNo As Integer   '起始房号
        Dim lngEndRoomNo As Integer     '终止房号
        Dim lngRoomLen As Integer       '房号有效长度。位数不足前面补0

        strkey = Trim$(TextBox1.Text)       '房号前缀

        ' Empty or non-numeric text makes Convert.ToInt32 throw. ErrHand then shows the error
        ' message and clears it, leaving the list already emptied.
        lngStartFloor = Convert.ToInt32(Trim$(TextBox2.Text))   '起始楼层
        lngEndFloor = Convert.ToInt32(Trim$(TextBox3.Text))     '终止楼层
        lngfloorlen = Convert.ToInt32(Trim$(TextBox4.Text))     '楼层号有效长度。位数不足前面补0

        lngStartRoomNo = Convert.ToInt32(Trim$(TextBox5.Text))  '起始房号
        lngEndRoomNo = Convert.ToInt32(Trim$(TextBox6.Text))    '终止房号
        lngRoomLen = Convert.ToInt32(Trim$(TextBox7.Text))      '房号有效长度。位数不足前面补0

        ' Each width must be at least 1, because it sets how many zeros go into the format masks
        ' built below.
        If lngfloorlen < 1 Then
            MsgBox("楼层有效长度不正确！长度必须大于零！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If lngRoomLen < 1 Then
            MsgBox("房号有效长度不正确！长度必须大于零！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        Dim i As Integer, k As Integer
        Dim strf As String
        Dim strr As String

        strf = ""
        ' For example, width 2 gives the mask "00", so floor 5 formats as "05". A value wider than
        ' the mask keeps all of its digits.
        For i = 1 To lngfloorlen
            strf = strf & "0"
        Next i

        strr = ""
        For k = 1 To lngRoomLen
            strr = strr & "0"
        Next k

        Dim LstView As ListViewItem
        Dim strRID As String

        ' If either range runs backwards (start greater than end), the loop body never runs and
        ' the list stays empty with no message.
        For i = lngStartFloor To lngEndFloor

            For k = lngStartRoomNo To lngEndRoomNo
                ' For example, prefix "B", floor 3 with mask "0" and room 7 with mask "00" give
                ' "B307".
                strRID = strkey & Format$(i, strf) & Format$(k, strr)

                LstView = New ListViewItem
                LstView.Text = strRID
                LstView.SubItems.Add(strBuildName)
                LstView.SubItems.Add(strTypeName)
                ' Column 3 holds the unpadded floor, which ButtonX3 parses back with
                ' Convert.ToInt32.
                LstView.SubItems.Add(Trim$(i.ToString))

                ' The building number goes in the item's Tag, and the type number goes on
                ' SubItems(1), the building-name column. ButtonX3 reads these exact positions.
                LstView.Tag = strBuildNo
                LstView.SubItems.Item(1).Tag = strTypeNo

                ListView1.Items.Add(LstView)
            Next k

        Next i

        LstView = Nothing

        Exit Sub

ErrHand:
        ' Reports the failure, for example non-numeric range text, and returns with the list left
        ' empty.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    '删除选择
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand

        ' With an empty list, the handler returns without asking anything.
        If ListView1.Items.Count <= 0 Then Exit Sub

        Dim i As Integer, lastIndex As Integer
        Dim strTemp As String

        strTemp = ""
        lastIndex = ListView1.Items.Count - 1

        For i = 0 To lastIndex
            ' Builds ",A,B" from the checked rows; the next step strips the leading comma. If
            ' nothing is checked, the prompt still appears with an empty name list, and Yes
            ' removes nothing.
            If ListView1.Items.Item(i).Checked = True Then strTemp = strTemp & "," & Trim$(ListView1.Items.Item(i).Text)
        Next i

        If strTemp.Length > 0 Then strTemp = Mid$(strTemp, 2)

        Dim VbRstFlag As MsgBoxResult

        VbRstFlag = MsgBox("确实要从临时缓冲区中删除 " & strTemp & " 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示")

        If VbRstFlag = MsgBoxResult.Yes Then
            ' Walking backwards means removing an item never shifts the indexes still to be
            ' visited.
            For i = lastIndex To 0 Step -1
                If ListView1.Items.Item(i).Checked = True Then ListView1.Items.Remove(ListView1.Items.Item(i))
            Next i
        End If

        Exit Sub

ErrHand:
        ' Errors here are cleared without any message.
        Err.Clear()
    End Sub

    '批量添加
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        On Error GoTo errHand

        Dim lngFloor As Integer     '楼层
        Dim lngAddcount As Integer '成功添加的候选客房返回值
        Dim lngCount As Integer


        lngAddcount = 0    '成功添加的候选客房个数

        lngCount = Me.ListView1.Items.Count            '获取Listview1控件列表项个数
        If lngCount > 0 Then        '列表项无记录，则不添加

            '设置进度条
            ProgressBar1.Maximum = lngCount + 2
            ' Maximum is two more than the row count, and each row advances the bar by one, so it
            ' never fills completely before being hidden.
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            Dim i As Integer
            Dim strBuildNo As String    '楼栋编号
            Dim strRoomNo As String     '房间号
            Dim strWhere As String
            Dim strTypeNo As String     '房型编号

            For i = 0 To lngCount - 1

                ' Both numbers come from the tags set in ButtonX1 and are placed in the SQL
                ' unquoted, so they must be numeric text.
                strBuildNo = Trim$(Me.ListView1.Items(i).Tag)
                strTypeNo = Trim$(Me.ListView1.Items(i).SubItems(1).Tag)
                lngFloor = Convert.ToInt32(Me.ListView1.Items(i).SubItems(3).Text)
                strRoomNo = Trim$(Me.ListView1.Items(i).Text)

                sqlstr = " Insert Into TR_Room_Inform(TypeListNo,BuildListNo,Room_No,Room_Name,Room_Floor,Room_State,"

                sqlstr = sqlstr & "RowIndex,Room_TelNo,Room_LockNo,Room_GANo,Dirty_Flag,Fault_Flag,Keep_Flag,Keep_Mark,Msg_ListNo,Remarks)"

                ' The room name is empty, and the state and the remaining columns get zero or
                ' empty defaults.
                sqlstr = sqlstr & " Values(" & strTypeNo & "," & strBuildNo & ",'" & Replace(Trim$(strRoomNo), "'", "''") & "','',"

                sqlstr = sqlstr & Trim$(lngFloor.ToString) & ",0"

                sqlstr = sqlstr & ",0,'','','',0,0,0,'',0,'')"

                ' Prepending this turns the statement into "If Not Exists(...) Insert ...", which
                ' skips a room whose number already exists under any room type of the current
                ' chain.
                strWhere = "If Not Exists(Select a.ListNo From TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And a.Room_No='" & Replace(Trim$(strRoomNo), "'", "''") & "' And b.Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

                sqlstr = strWhere & sqlstr

                ' The count includes every statement that RunCommSql reports as successful.
                If RunCommSql(sqlstr, True, False, False) Then
                    lngAddcount = lngAddcount + 1     '累计成功添加的候选房间个数
                End If

                '更新进度条
                If ProgressBar1.Value < ProgressBar1.Maximum Then
                    ProgressBar1.Value = ProgressBar1.Value + 1
                End If

            Next i       '结束 For i

        End If

        '隐藏进度条
        ProgressBar1.Visible = False

        ' Also shown after an empty list, reporting 0.
        MsgBox("已经成功添加 " & Trim$(lngAddcount.ToString) & " 个房间！", MsgBoxStyle.Information, "提示")

        m_blnUpdateFlag = True

        Exit Sub

errHand:
        '隐藏进度条
        ProgressBar1.Visible = False
        ' On error, the bar is hidden without any message and m_blnUpdateFlag is left unchanged,
        ' although rows inserted before the failure remain.
        Err.Clear()
    End Sub
End Class
