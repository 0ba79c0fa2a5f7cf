''' <summary>
''' Lets the user pick a room type of the current chain from a list and hands the choice back
''' through public fields. Load resets those fields and fills ListView1 from a grouped query on
''' rooms and room types. Confirming (button, F1 or double-click) copies the selected row's type,
''' price and room count into the fields, sets the update flag and closes. Escape or the cancel
''' button closes without touching them, so callers should check m_blnUpdateFlag before using the
''' values.
''' </summary>
Public Class frmChainAppRoomTypeList

    ''' <summary>
    ''' Set to True only after a row is confirmed, so a cancelled dialog leaves it False from Load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean  '数据是否已经更新
    Public m_strRoomType As String 'RoomTYPE
    Public m_fltRoomPrice As Double 'RoomPRICE
    Public m_intRoomCount As Integer 'RoomCount

    ''' <summary>
    ''' Routes Escape to cancel and F1 to confirm, passing the key arguments on as plain EventArgs.
    ''' </summary>
    Private Sub frmChainAppRoomTypeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e) '取消
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e) '确定
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Any error is cleared at SALIR, so the form stays open and the flag keeps its old value.
        On Error GoTo SALIR

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            m_strRoomType = Trim(ListView1.SelectedItems(0).Text)
            ' Subitem 0 is the type text, 1 is Room_Price, 2 is Room_PriceS and 3 is RoomCount, so
            ' this price is read from the Room_PriceS column.
            m_fltRoomPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
            ' The count text goes through a double before CInt, e.g. "12" becomes 12.0 and then
            ' 12.
            m_intRoomCount = CInt(main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(3).Text))

            m_blnUpdateFlag = True
            Close()
        End If
        Exit Sub
SALIR:
        Err.Clear()

    End Sub

    Private Sub frmChainAppRoomTypeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resetting here means a cancelled dialog reports an empty type and zeros.
        m_strRoomType = "" '调整客房 RoomTYPE
        m_fltRoomPrice = 0 '调整客房 RoomPRICE
        m_intRoomCount = 0

        m_blnUpdateFlag = False '数据是否已经更新
        Call RefreshRoomType()
    End Sub

    '更新房型信息
    Private Sub RefreshRoomType()

        On Error GoTo SALIR

        Dim operatedTime As Double

        Dim intR3 As Integer = 0
        Dim intC As Integer

        ' The selected index is kept before the list is cleared; on first load nothing is
        ' selected, so it stays 0.
        If ListView1.SelectedItems.Count > 0 Then
            intR3 = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The inner join counts rooms per type for the current chain, so a type with no rooms
        ' yields no row. Single quotes in the chain number are doubled.
        sqlstr = "SELECT b.ListNo,b.Room_Type,COUNT(a.ListNo)AS RoomCount,b.Room_Price,b.Room_PriceS FROM TR_Room_Inform a,TR_Room_Type b"
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' GROUP BY b.ListNo,b.Room_Type,b.Room_Price,b.Room_PriceS"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        Dim Item_X As ListViewItem
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intR2 As Integer = 0 To intCount
                        Item_X = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(intR2).Item("Room_Type")) Then
                            Item_X.Text = Trim(mds.Tables(0).Rows(intR2).Item("Room_Type"))
                        Else
                            ' Null columns get a single space so later subitems keep their fixed
                            ' positions.
                            Item_X.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intR2).Item("Room_Price")) Then
                            operatedTime = mds.Tables(0).Rows(intR2).Item("Room_Price")
                            Item_X.SubItems.Add((Trim(operatedTime.ToString)))
                        Else
                            Item_X.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intR2).Item("Room_PriceS")) Then
                            operatedTime = mds.Tables(0).Rows(intR2).Item("Room_PriceS")
                            Item_X.SubItems.Add((Trim(operatedTime.ToString)))
                        Else
                            Item_X.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intR2).Item("RoomCount")) Then
                            intC = mds.Tables(0).Rows(intR2).Item("RoomCount")
                            Item_X.SubItems.Add((Trim(intC.ToString)))
                        Else
                            Item_X.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intR2).Item("ListNo")) Then
                            ' Tag holds the type's ListNo, or "0" when it is null.
                            Item_X.Tag = Trim(mds.Tables(0).Rows(intR2).Item("ListNo").ToString)
                        Else
                            Item_X.Tag = "0"
                        End If
                        ListView1.Items.Add(Item_X)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The saved row is reselected only if it still exists, e.g. a saved index 3 with two rows
        ' leaves nothing selected.
        If ListView1.Items.Count > intR3 Then
            ListView1.Items(intR3).Selected = True
        End If

        Exit Sub
SALIR:
        ' Errors from the query or the fill are cleared, which can leave the list partly filled.
        Err.Clear()

    End Sub

    ''' <summary>
    ''' A double-click confirms the clicked row just like the confirm button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        '双击确定
        Call Button1_Click(sender, e)
    End Sub
End Class
