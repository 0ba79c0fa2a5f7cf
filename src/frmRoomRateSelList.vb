' Lets the user pick a room rate for the room type in m_strDefRoomType, so that type must be set
' before the form loads. On load it reads the type's top and low prices, works out a minimum
' allowed rate price from percentage parameters and a user permission, and lists only the rates at
' or above that floor. Confirming copies the selected row into the public
' m_strSel/m_fltSel/m_intSel fields, sets m_blnUpdateFlag and closes. Cancelling closes with the
' flag still False, so the caller should check the flag before reading the selection.
Imports DevComponents.DotNetBar

Public Class frmRoomRateSelList

    ''' <summary>
    ''' Set to False at the end of Load and to True only when a row is confirmed in Button1_Click.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '是否修改标志
    Public m_strDefRoomType As String       '房间类型
    Public m_strSelRateName As String       '选中的房间折扣
    Public m_fltSelRatePrice As Double      '选中的房间折扣价
    Public m_strSelCustomType As String     '选择的客户类型
    Public m_intSelDelayRZ As Integer       '选择的客户日租延时
    Public m_intSelDelayZD As Integer       '选择的客户钟点延时

    Private m_fltTopRoomPrice As Double     '房间类型的最高价
    Private m_fltRoomPriceLow As Double     '房间类型的最低价
    ''' <summary>
    ''' Floor price that RefreshRoomRateList uses to hide rates, derived in Load from the top price,
    ''' a percentage and the low price.
    ''' </summary>
    Private m_fltRoomRatePrice1 As Double   '最低允许折扣价1
    Private m_fltRoomRatePrice2 As Double   '最低允许折扣价2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltRoomPrice As Double

        If ListView1.Items.Count > 0 Then

            ' Button1 doubles as a re-entry guard, since F1, Enter and double-click all call this
            ' handler directly.
            If Not Button1.Enabled Then Exit Sub

            Button1.Enabled = False     '禁止重复触发事件

            ' With no row selected the handler falls through and re-enables the button. After a
            ' successful pick the form closes and the button stays disabled.
            If ListView1.SelectedItems.Count > 0 Then
                ' Column layout set by RefreshRoomRateList: Text is the rate name, SubItems 1 the
                ' price, 2 the remarks, 3 the day-rent delay and 4 the hourly delay, and Tag holds
                ' the customer type.
                fltRoomPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(1).Text)

                m_strSelRateName = Trim(ListView1.SelectedItems(0).Text)
                m_strSelCustomType = Trim(CStr(ListView1.SelectedItems(0).Tag))
                m_fltSelRatePrice = fltRoomPrice

                m_intSelDelayRZ = CInt(main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(3).Text))
                m_intSelDelayZD = CInt(main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(4).Text))

                m_blnUpdateFlag = True

                Me.Close()
                Exit Sub
            End If
        End If

        Button1.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without touching m_blnUpdateFlag, so it keeps the False set in Load.
        Me.Close()
    End Sub

    Private Sub frmRoomRateSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels and F1 confirms, each only while its button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then Button2_Click(sender, e)
        Else
            If e.KeyCode = Keys.F1 Then
                If Button1.Enabled Then Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmRoomRateSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_fltSelRatePrice = 0
        m_strSelRateName = ""
        m_strSelCustomType = ""
        m_intSelDelayRZ = 0
        m_intSelDelayZD = 0

        Call GetRoomTypeTopPrice()  '获取该房间最高价

        ' Worked example: top price 300 with m_fltRoomRate1 of 80 gives 300*80*0.01 = 240.
        ' Math.Round rounds to whole numbers, and halves go to the even neighbour.
        m_fltRoomRatePrice1 = System.Math.Round(m_fltTopRoomPrice * main_ParamList.m_fltRoomRate1 * 0.01)
        m_fltRoomRatePrice2 = System.Math.Round(m_fltTopRoomPrice * main_ParamList.m_fltRoomRate2 * 0.01)

        ' With this permission the floor can only drop to the low price; without it, it can only
        ' rise to it. For a floor of 240 and a low price of 200, the permitted user gets 200 and
        ' others keep 240. For a low price of 260, the permitted user keeps 240 and others get
        ' 260.
        If GetUserLimits("men_bar348") Then
            If m_fltRoomPriceLow < m_fltRoomRatePrice1 Then
                m_fltRoomRatePrice1 = m_fltRoomPriceLow
            End If
        Else
            If m_fltRoomPriceLow > m_fltRoomRatePrice1 Then
                m_fltRoomRatePrice1 = m_fltRoomPriceLow
            End If
        End If

        Call RefreshRoomRateList()

        m_blnUpdateFlag = False
    End Sub

    '获取最高房间价格
    Private Sub GetRoomTypeTopPrice()
        On Error GoTo Process_Error

        ' Cleared first so a missing row, null column or error leaves zero prices. A zero top
        ' price then yields a zero computed floor.
        m_fltTopRoomPrice = 0
        m_fltRoomPriceLow = 0

        ' Single quotes are doubled so the values stay inside their SQL string literals.
        sqlstr = "SELECT Room_Price,Room_PriceL FROM TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND " & _
                    "Room_Type='" & Replace(m_strDefRoomType, "'", "''") & "'"

        ''以下取房间类型信息表的房间定点单价
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        ' Only the first returned row is read.
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) Then
                        m_fltTopRoomPrice = CDbl(mds.Tables(0).Rows(0).Item("Room_Price"))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceL")) Then
                        m_fltRoomPriceLow = CDbl(mds.Tables(0).Rows(0).Item("Room_PriceL"))
                    End If
                End If
            End If

            mds.Clear()
        End If

        Exit Sub
Process_Error:
        ' Errors are swallowed, and the prices keep whatever was assigned before the failure.
        Err.Clear()
    End Sub

    '刷新房间折扣信息列表
    Private Sub RefreshRoomRateList()
        Dim fltRoomPrice As Double
        Dim lngIndex As Integer
        Dim lstItem As ListViewItem
        Dim strTemp As String
        Dim intDelayRZ As Integer
        Dim intDelayZD As Integer

        On Error GoTo Process_Error

        ' Remembers the selected row position so the same position is reselected after the reload.
        ' On first load nothing is selected, so row 0 is chosen.
        lngIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' A database function computes each rate's price for today. Rows come from this chain, are
        ' not marked NoShow, and match the room type or have an empty Room_Type, which makes them
        ' apply to every type.
        sqlstr = "SELECT RateName,Room_Type,RateValue,dbo.TR_GetRateDayRoomPrice('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',RateName,Room_Type,GetDate()) AS RatePrice,CustomType,Remarks"
        sqlstr = sqlstr & ",DelayRZ,DelayZD FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And (NoShow=0 OR NoShow IS NULL)"
        sqlstr = sqlstr & " AND (Room_Type='" & Replace(Trim(m_strDefRoomType), "'", "''") & "' OR Room_Type ='') Order By RateName ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For i As Long = 0 To mds.Tables(0).Rows.Count - 1
                        lstItem = New ListViewItem

                        '取房间折扣类型代码
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RateName")) Then
                            lstItem.Text = Trim(CStr(mds.Tables(0).Rows(i).Item("RateName")))
                        Else
                            lstItem.Text = " "
                        End If

                        '取房间类型
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(i).Item("Room_Type")))
                        Else
                            strTemp = ""
                        End If

                        '取折扣价
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RatePrice")) Then
                            fltRoomPrice = CDbl(mds.Tables(0).Rows(i).Item("RatePrice"))
                        Else
                            ' When the function returns null, the room type's top price is shown
                            ' instead.
                            fltRoomPrice = m_fltTopRoomPrice
                        End If

                        ' Stored as text and parsed back with StringToDouble when the row is
                        ' confirmed.
                        lstItem.SubItems.Add(Trim(fltRoomPrice.ToString))

                        '说明
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If

                        '日租延时
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayRZ")) Then
                            intDelayRZ = CInt(mds.Tables(0).Rows(i).Item("DelayRZ"))
                        Else
                            intDelayRZ = 0
                        End If
                        lstItem.SubItems.Add(Trim(intDelayRZ.ToString))

                        '钟点延时
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DelayZD")) Then
                            intDelayZD = CInt(mds.Tables(0).Rows(i).Item("DelayZD"))
                        Else
                            intDelayZD = 0
                        End If
                        lstItem.SubItems.Add(Trim(intDelayZD.ToString))

                        '该折扣价对应的唯一类型
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CustomType")) Then
                            lstItem.Tag = Trim(CStr(mds.Tables(0).Rows(i).Item("CustomType")))
                        Else
                            lstItem.Tag = ""
                        End If

                        ''如果没有超低折扣的权限，则不印低于折扣价的项
                        If fltRoomPrice >= m_fltRoomRatePrice1 Then
                            ListView1.Items.Add(lstItem)
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' After filtering, the list may be shorter than the remembered index. In that case nothing
        ' is selected and confirming does nothing.
        If ListView1.Items.Count > lngIndex Then
            ListView1.Items.Item(lngIndex).Selected = True
        End If

        lstItem = Nothing

        Exit Sub
Process_Error:
        ' Rows added before the error stay in the list.
        lstItem = Nothing
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click and Enter share the same confirmation path as the button and F1.
        If Button1.Enabled Then Button1_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub
End Class
