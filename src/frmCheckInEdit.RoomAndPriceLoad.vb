' Loads the current room's pricing from the room and room-type tables, matched by chain number and
' room number, into the form's room fields. It then derives two rate prices from the room price
' and bounds the first by the low price. On a new check-in it also fills the room labels, the
' price, service and breakfast boxes, and an optional deposit.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' When p_blnIsNewFlag is True, every room field is reset and reloaded, and the form controls
    ''' are filled. When it is False, only the room price and low price are refreshed.
    ''' </summary>
    Private Sub GetRoomInform(ByVal p_blnIsNewFlag As Boolean)
        ' Any failure, including a column value that cannot convert to the field's type, jumps to
        ' L0, which reports the error, clears it and returns. Fields keep whatever was assigned before the
        ' failure, and the form fields stay unset.
        On Error GoTo L0
        Dim l_fltDisPot As Double = 0
        ' The False path resets only the two prices, so the type, bed count and other prices keep
        ' their earlier values.
        If p_blnIsNewFlag = True Then
            m_fltRoomPrice = 0
            m_fltRoomPriceT = 0
            m_fltRoomPriceS = 0
            m_fltRoomPriceM = 0
            m_fltRoomService = 0
            m_intRoomBedCount = 1
            m_strRoomType = ""
            m_fltRoomLowPrice = 0
        Else
            m_fltRoomPrice = 0
            m_fltRoomLowPrice = 0
        End If

        ' Room_PriceS comes from a database function that takes the chain number, the LabelR5
        ' text, the room type and the server's current date. Quotes are doubled so that input
        ' containing an apostrophe cannot end the SQL literal early.
        sqlstr = "SELECT b.Room_Price,b.Room_PriceT," + "dbo.TR_GetRateDayRoomPrice('" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "','" + Replace(Trim(LabelR5.Text), "'", "''") + "',b.Room_Type,GetDate()) AS Room_PriceS,b.Room_PriceM,b.Bed_Count,b.Room_Type,b.Room_Service,b.Room_PriceL,b.DispotVal FROM TR_Room_Inform a,TR_Room_Type b"

        sqlstr = sqlstr + " WHERE a.TypeListNo =b.ListNo AND b.Chain_No='" _
        + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' AND a.Room_No='" _
        + Replace(Trim(m_strRoomNo), "'", "''") + "'"
        ' If the join returns several rows, only the first row is read.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' The False path reads just Room_Price and Room_PriceL.
                    If p_blnIsNewFlag = False Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) = False Then
                            m_fltRoomPrice = mds.Tables(0).Rows(0).Item("Room_Price")
                        Else
                            m_fltRoomPrice = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceL")) = False Then
                            m_fltRoomLowPrice = mds.Tables(0).Rows(0).Item("Room_PriceL")
                        Else
                            m_fltRoomLowPrice = 0
                        End If


                    Else
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then
                            m_strRoomType = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                        Else
                            m_strRoomType = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) = False Then
                            m_fltRoomPrice = mds.Tables(0).Rows(0).Item("Room_Price")
                        Else
                            m_fltRoomPrice = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceT")) = False Then
                            m_fltRoomPriceT = mds.Tables(0).Rows(0).Item("Room_PriceT")
                        Else
                            m_fltRoomPriceT = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceS")) = False Then
                            m_fltRoomPriceS = mds.Tables(0).Rows(0).Item("Room_PriceS")
                        Else
                            m_fltRoomPriceS = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceM")) = False Then
                            m_fltRoomPriceM = mds.Tables(0).Rows(0).Item("Room_PriceM")
                        Else
                            m_fltRoomPriceM = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Service")) = False Then
                            m_fltRoomService = mds.Tables(0).Rows(0).Item("Room_Service")
                        Else
                            m_fltRoomService = 0
                        End If
                        ' A null bed count gives 0, unlike the reset default of 1.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Bed_Count")) = False Then
                            m_intRoomBedCount = mds.Tables(0).Rows(0).Item("Bed_Count")
                        Else
                            m_intRoomBedCount = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceL")) = False Then
                            m_fltRoomLowPrice = mds.Tables(0).Rows(0).Item("Room_PriceL")
                        Else
                            m_fltRoomLowPrice = 0
                        End If
                        ' DispotVal is read only on the new path, so when the flag is False the
                        ' deposit further down is never filled.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("DispotVal")) = False Then
                            l_fltDisPot = (mds.Tables(0).Rows(0).Item("DispotVal"))
                        Else
                            l_fltDisPot = 0
                        End If
                    End If

                End If
            End If
            mds.Clear()
            ' This is set whenever a dataset comes back, even one with no rows.
            m_blnHaveLinkServer = True
        End If
        ' This runs even when no row was found, and then uses the reset price of 0. For example, a
        ' price of 200 with rate 90 gives Math.Round(180) = 180. Math.Round rounds halves to even
        ' by default, so 180.5 becomes 180.
        m_fltRoomRatePrice1 = Math.Round(m_fltRoomPrice * main_ParamList.m_fltRoomRate1 * 0.01)
        m_fltRoomRatePrice2 = Math.Round(m_fltRoomPrice * main_ParamList.m_fltRoomRate2 * 0.01)
        ' With the permission, the low price is used as a ceiling: a rate of 180 and a low price
        ' of 150 give 150, and a null low price (0) gives 0. Without the permission, the low price
        ' is a floor: a low price of 200 lifts 180 to 200.
        If GetUserLimits("men_bar348") = True Then
            '取最低值
            If m_fltRoomLowPrice < m_fltRoomRatePrice1 Then m_fltRoomRatePrice1 = m_fltRoomLowPrice
        Else
            '取最高值
            If m_fltRoomLowPrice > m_fltRoomRatePrice1 Then m_fltRoomRatePrice1 = m_fltRoomLowPrice
        End If

        If p_blnIsNewFlag = True Then
            '其他
            LabelR1.Text = Trim(m_strRoomNo)
            LabelR3.Text = m_strRoomType
            LabelR4.Text = Trim((m_fltRoomPrice).ToString)

            ' The M price is shown when m_datServerTime counts as morning, and the S price
            ' otherwise.
            If NowIsMorningTime(m_datServerTime) = True Then
                TextBox2.Text = Trim(m_fltRoomPriceM)
            Else
                TextBox2.Text = Trim(m_fltRoomPriceS)
            End If
            TextBox3.Text = Trim(m_fltRoomService)
            ' Shows the bed count followed by the text 早餐.
            ComboBox8.Text = Trim((m_intRoomBedCount).ToString) + "早餐"
        End If
        '定金
        If main_ParamList.m_blnCheckInDefPayForFlag = True Then
            ' A zero or negative value leaves TextBoxP1 unchanged.
            If l_fltDisPot > 0 Then
                TextBoxP1.Text = Trim(l_fltDisPot.ToString)
            End If
        End If
        Exit Sub
L0:
        ' Shows the error description in an exclamation box before the error is cleared.
        MsgBox(Err().Description, MsgBoxStyle.Exclamation)
        Err().Clear()
    End Sub
End Class
