Option Strict Off
Option Explicit On

Imports System.Drawing
Imports DevComponents.DotNetBar
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports HotelRoomT6.HQIDCardCtlClass

Partial Public Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "右键保存设置"
    ''' <summary>
    ''' Copies the stored parameters in main_ParamList into the controls of this form. It also fills
    ''' the fixed choice lists. The only writes to the parameters are the refreshed chain name and
    ''' the two settings read from the database.
    ''' </summary>
    Private Sub InitControl()

        ' Any failure jumps to errH, so every control after the failing line keeps its designer
        ' value. The form then opens partly filled, and only a message box reports the problem.
        On Error GoTo errH

        ' The leading empty entry lets no card reader be selected.
        IPManCard1.Items.Add("")
        ' Items are appended without clearing the list first, unlike ComboBoxLock1 further down,
        ' so a second call to InitControl on the same form would list every reader twice.
        IPManCard1.Items.Add("新中新116D")
        IPManCard1.Items.Add("神思SS628")
        IPManCard1.Items.Add("神思S002U")
        IPManCard1.Items.Add("华旭二代证")
        IPManCard1.Items.Add("华视CVR100UD")
        IPManCard1.Items.Add("普天二代证")
        IPManCard1.Items.Add("精轮二代证")
        ' A stored type is trimmed before it is matched against the list.
        IPManCard1.Text = Trim(main_ParamList.m_strManIDCardType)

        ' Port choices are 0 to 9, followed by 1001 to 1018.
        IPManCard2.Items.Add("0")
        ' The port list is not cleared before filling either, and each choice is a string, so the
        ' selection is matched as text rather than as a number.
        IPManCard2.Items.Add("1")
        IPManCard2.Items.Add("2")
        IPManCard2.Items.Add("3")
        IPManCard2.Items.Add("4")
        IPManCard2.Items.Add("5")
        IPManCard2.Items.Add("6")
        IPManCard2.Items.Add("7")
        IPManCard2.Items.Add("8")
        IPManCard2.Items.Add("9")

        ' The second block runs from 1001 to 1018 in steps of one, with no entries between 10 and
        ' 1000.
        IPManCard2.Items.Add("1001")
        IPManCard2.Items.Add("1002")
        IPManCard2.Items.Add("1003")
        IPManCard2.Items.Add("1004")
        IPManCard2.Items.Add("1005")
        IPManCard2.Items.Add("1006")
        IPManCard2.Items.Add("1007")
        IPManCard2.Items.Add("1008")
        IPManCard2.Items.Add("1009")
        IPManCard2.Items.Add("1010")

        IPManCard2.Items.Add("1011")
        IPManCard2.Items.Add("1012")
        IPManCard2.Items.Add("1013")
        IPManCard2.Items.Add("1014")
        IPManCard2.Items.Add("1015")
        IPManCard2.Items.Add("1016")
        IPManCard2.Items.Add("1017")
        IPManCard2.Items.Add("1018")

        ' The stored port is appended even when it is already one of the choices above, so a
        ' matching value appears twice in the list. A port outside 0-9 and 1001-1018 can still be
        ' selected this way.
        IPManCard2.Items.Add(Trim(main_ParamList.m_lngManIDPortNo.ToString))
        ' Text is set from the same trimmed string that was just appended, so it always equals at
        ' least that last entry.
        IPManCard2.Text = Trim(main_ParamList.m_lngManIDPortNo.ToString)

        '===============================================================================================
        '各分店系统参数设置=====================================================================================
        '===============================================================================================

        '=====================================================================
        ComboBoxLock1.Items.Clear()
        ' These entries must exist before ComboBoxLock1.Text is set further down.
        ComboBoxLock1.Items.Add("0分钟")
        ' Each entry is a minute count followed by 分钟, the same form the lock setting near the end
        ' of this method builds. A stored 20 becomes "20分钟" and matches an entry here, while a
        ' stored 15 gives text that matches none of them.
        ComboBoxLock1.Items.Add("10分钟")
        ComboBoxLock1.Items.Add("20分钟")
        ComboBoxLock1.Items.Add("30分钟")
        ComboBoxLock1.Items.Add("40分钟")
        ComboBoxLock1.Items.Add("50分钟")
        ComboBoxLock1.Items.Add("60分钟")

        ' The chain name is re-read from the database and written back into main_ParamList, so
        ' opening this form also replaces the cached name used elsewhere.
        main_ParamList.m_strLocalChainName = main_ParamList.GetChainNameFromDB(main_ParamList.m_strLocalChainNo)

        ' Number and name are joined with a bar, so chain number 01 named Central shows as "分店名称:
        ' 01|Central". The name is the one just read back from the database.
        IPServer1.Text = "分店名称: " & Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strLocalChainName)
        IPServer2.Text = "服务器IP: " & Trim(main_ParamList.m_strLocalServerName)

        ' The address comes from the web service client's configured endpoint, and Idx, declared
        ' on the same line, holds the position of the port marker.
        Dim strEndpooint As String = webGXIFService.Endpoint.Address.ToString, Idx As Integer
        ' InStr is 1-based and returns 0 when the marker is absent, which is why the test below is
        ' Idx > 0.
        Idx = InStr(strEndpooint, ":59881")
        If Idx > 0 Then
            strEndpooint = Mid(strEndpooint, 1, Idx - 1)
        End If
        ' An address on another port, or with no port, is shown in full because the cut above is
        ' skipped.
        IPServer3.Text = "服务地址: " & strEndpooint

        ' Only 1 means the remote-server mode. Every other value, including unset ones, is shown
        ' as the local database mode.
        If main_ParamList.m_intDataSourceType = 1 Then
            IPServer4.Text = "连接方式: 远程服务器方式"
        Else
            IPServer4.Text = "连接方式: 本地数据库方式"
        End If

        ' From here on most check boxes take their Boolean field directly, so a checked box means
        ' the stored flag is True.
        CheckRD1.Checked = main_ParamList.m_blnUseVipSameCityFlag

        CheckRD2.Checked = main_ParamList.m_blnPrinterDefPagSize
        CheckRD3.Checked = main_ParamList.m_blnSaveManPhotoToDB
        CheckRD4.Checked = main_ParamList.m_blnMobileRoomUsedCheckOk

        '=====================================================================
        IPLock1.Text = Trim(main_ParamList.m_strLockServerName)
        ' The lock settings are all strings, so the port number and baud rate in IPLock6 and
        ' IPLock7 pass through Trim only and are not checked as numbers here.
        IPLock2.Text = Trim(main_ParamList.m_strLockUserName)
        IPLock3.Text = Trim(main_ParamList.m_strLockUserPswd)
        IPLock4.Text = Trim(main_ParamList.m_strLockRoomBuild)
        IPLock5.Text = Trim(main_ParamList.m_strLockType)
        IPLock6.Text = Trim(main_ParamList.m_strLockComPortNo)
        IPLock7.Text = Trim(main_ParamList.m_strLockBaudRate)
        IPLockCheck1.Checked = main_ParamList.m_blnLockHaveUsed
        IPLockCheck2.Checked = main_ParamList.m_blnLockClearDo

        '=====================================================================

        CheckBoxA1.Checked = main_ParamList.m_blnTimeRoomAutoFlag
        CheckBoxA2.Checked = main_ParamList.m_blnTimeRoomShowMsg
        CheckBoxA3.Checked = main_ParamList.m_blnTimeRoomAutoDelScore
        ' The control names do not follow the field order: TextBoxA3 gets the minute value and
        ' TextBoxA2 the hourly add value. Numeric ToString uses the current culture, so a fraction
        ' such as 1.5 may show with a comma on some systems.
        TextBoxA1.Text = main_ParamList.m_intTimeRoomHours.ToString
        TextBoxA3.Text = main_ParamList.m_intTimeRoomMinuteAsHour.ToString
        TextBoxA2.Text = main_ParamList.m_fltTimeRoomHourAddValue.ToString
        ' TextBoxA4 shows the IsDays value, another floating number with the same
        ' culture-dependent formatting.
        TextBoxA4.Text = main_ParamList.m_fltTimeRoomIsDays.ToString

        ' Half-day charging uses one no-charge window in DateTime1 and DateTime2, then three
        ' charged windows A, B and C. Each window has a start time, an end time and a rate box.
        CheckBoxA4.Checked = main_ParamList.m_blnHalfDayAutoFlag
        CheckBoxA5.Checked = main_ParamList.m_blnHalfDayShowMsg
        ' If a control rejects a date assignment, the error jumps to errH and leaves every later
        ' control unfilled.
        DateTime1.Value = main_ParamList.m_datHalfDayNoAddTime1
        DateTime2.Value = main_ParamList.m_datHalfDayNoAddTime2
        DateTime3.Value = main_ParamList.m_datHalfDayAddTimeA1
        DateTime4.Value = main_ParamList.m_datHalfDayAddTimeA2
        TextBoxA5.Text = Trim(main_ParamList.m_fltHalfDayAddRateA.ToString)
        DateTime5.Value = main_ParamList.m_datHalfDayAddTimeB1
        DateTime6.Value = main_ParamList.m_datHalfDayAddTimeB2
        TextBoxA6.Text = Trim(main_ParamList.m_fltHalfDayAddRateB.ToString)
        ' Window C follows the same pattern as A and B: start, end, then the rate, trimmed after
        ' ToString.
        DateTime7.Value = main_ParamList.m_datHalfDayAddTimeC1
        DateTime8.Value = main_ParamList.m_datHalfDayAddTimeC2
        TextBoxA7.Text = Trim(main_ParamList.m_fltHalfDayAddRateC.ToString)
        TextBoxA8.Text = Trim(main_ParamList.m_fltOrderLowPayForLine.ToString)

        '===============================================================================================
        CheckBoxA6.Checked = main_ParamList.m_blnNightCheckAutoFlag
        CheckBoxA7.Checked = main_ParamList.m_blnNightCheckSetSitedDirty
        CheckBoxA8.Checked = main_ParamList.m_blnNightCheckBookCancel
        CheckBoxA9.Checked = main_ParamList.m_blnNightCheckScoreIsNowTime
        DateTime9.Value = main_ParamList.m_datNightCheckTime
        DateTime10.Value = main_ParamList.m_datDayShowWillGoTime

        '===============================================================================================
        CheckBoxA10.Checked = main_ParamList.m_blnMorningCheckInAddDayScore
        CheckBoxA11.Checked = main_ParamList.m_blnMorningCheckInAutoFlag
        DateTime12.Value = main_ParamList.m_datMorningEndTime

        '===============================================================================================
        CheckBoxA12.Checked = main_ParamList.m_blnCheckOutNoScoreAutoAdd
        CheckBoxA13.Checked = main_ParamList.m_blnCheckOutNoScoreShowMsg
        CheckBoxA14.Checked = main_ParamList.m_blnCheckOutNoScoreCanInput
        DateTime11.Value = main_ParamList.m_datCheckOutDefaultTime

        '===============================================================================================
        CheckBoxB1.Checked = main_ParamList.m_blnSelRoomSitedFlag
        ' CheckBoxB1 to CheckBoxB7 map in order to the seven room-selection flags.
        CheckBoxB2.Checked = main_ParamList.m_blnSelRoomBookFlag
        CheckBoxB3.Checked = main_ParamList.m_blnSelRoomTimeFlag
        CheckBoxB4.Checked = main_ParamList.m_blnSelRoomDirtyFlag
        CheckBoxB5.Checked = main_ParamList.m_blnSelRoomSelfFlag
        CheckBoxB6.Checked = main_ParamList.m_blnSelRoomRepareFlag
        CheckBoxB7.Checked = main_ParamList.m_blnSelRoomLockFlag

        '===============================================================================================
        CheckBoxB8.Checked = main_ParamList.m_blnCheckInShowBorth
        ' These three check-in flags are copied one to one, with no dependency between them.
        CheckBoxB9.Checked = main_ParamList.m_blnCheckInNameToCode
        CheckBoxB10.Checked = main_ParamList.m_blnCheckInCanNoNameSave

        '===============================================================================================
        CheckBoxB11.Checked = main_ParamList.m_blnAutoScanMsgFlag
        CheckBoxB12.Checked = main_ParamList.m_blnAutoScanBookNoCome
        ' The minute counts are shown as text with no range check, so zero or a negative value
        ' appears exactly as stored.
        TextBoxB1.Text = Trim(main_ParamList.m_intAutoScanBookNoComeMinute.ToString)
        CheckBoxB13.Checked = main_ParamList.m_blnAutoScanCheckOutDayRoom
        CheckBoxB14.Checked = main_ParamList.m_blnAutoScanCheckOutTimeRoom
        TextBoxB2.Text = Trim(main_ParamList.m_intAutoScanCheckOutMinute.ToString)

        ' CheckBoxB25 and CheckBoxB26 are filled with the scan group even though their numbers
        ' come after B24.
        CheckBoxB25.Checked = main_ParamList.m_blnAutoScanVIPCancelRoom
        CheckBoxB26.Checked = main_ParamList.m_blnAutoScanCancelRoomOkMsg

        '===============================================================================================
        TextBoxB3.Text = Trim(main_ParamList.m_intTempTimeScoreMinute.ToString)
        TextBoxB4.Text = Trim(main_ParamList.m_intTempTimeOrderMinute.ToString)
        TextBoxB5.Text = Trim(main_ParamList.m_intTempTimeSitedMinute.ToString)
        TextBoxB6.Text = Trim(main_ParamList.m_lngPayForBillNowListNo.ToString)

        CheckBoxB15.Checked = main_ParamList.m_blnPayForBillAutoList

        '===============================================================================================
        CheckBoxB16.Checked = main_ParamList.m_blnVIPCheckInNoPswd
        CheckBoxB17.Checked = main_ParamList.m_blnVIPCheckInNoCard
        CheckBoxB18.Checked = main_ParamList.m_blnVIPCustomTypeIsVIPType

        '===============================================================================================
        CheckBoxB34.Checked = main_ParamList.m_blnHaveVIPReckonNoPswd
        ' CheckBoxB34 is filled before B19 to B22. These assignments are independent, so their
        ' order does not matter.
        CheckBoxB19.Checked = main_ParamList.m_blnCustomTypeIsXYType
        CheckBoxB20.Checked = main_ParamList.m_blnCustomCheckInPrice
        CheckBoxB21.Checked = main_ParamList.m_blnCustomCheckInPswd
        CheckBoxB22.Checked = main_ParamList.m_blnCustomReckonPswd

        '===============================================================================================
        TextBoxB7.Text = Trim(main_ParamList.m_lngReckonBillNowListNo.ToString)
        ' The reckon bill number and its auto flag mirror the pay bill pair filled earlier in
        ' TextBoxB6 and CheckBoxB15.
        CheckBoxB23.Checked = main_ParamList.m_blnReckonBillAutoList

        '===============================================================================================
        TextBoxB8.Text = Trim(main_ParamList.m_intYCTJTimeReckonNoScore.ToString)
        ' Six YCTJ time values go to TextBoxB8 through TextBoxB12 and to TextBoxB14. TextBoxB13 is
        ' used two lines later for the invoice rate.
        TextBoxB9.Text = Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString)
        TextBoxB10.Text = Trim(main_ParamList.m_intYCTJTimeCheckInSetPrice.ToString)
        TextBoxB11.Text = Trim(main_ParamList.m_intYCTJTimeCheckInNewRoom.ToString)
        TextBoxB12.Text = Trim(main_ParamList.m_intYCTJTimeCheckModify.ToString)
        TextBoxB14.Text = Trim(main_ParamList.m_intYCTJTimeCancelDelay.ToString)

        TextBoxB17.Text = Trim(main_ParamList.m_lngNoReckonCanReckonDays.ToString)
        ' The invoice rate is converted with culture-dependent ToString like the other floating
        ' values.
        TextBoxB13.Text = Trim(main_ParamList.m_fltInvoiceRate.ToString)

        CheckBoxS1.Checked = main_ParamList.m_blnStockBillCanNoOrderNo

        '===============================================================================================
        CheckBoxB24.Checked = main_ParamList.m_blnReportPayUpOneUser

        CheckBoxB27.Checked = main_ParamList.m_blnPayForHaveCredit
        CheckBoxB28.Checked = main_ParamList.m_blnScoreAddCanNotValue
        CheckBoxB33.Checked = main_ParamList.m_blnPayForAddCanNotValue

        CheckBoxB29.Checked = main_ParamList.m_blnOrderConsumeDefAll
        CheckBoxB30.Checked = main_ParamList.m_blnAllRoomToLinkRoom
        CheckBoxB31.Checked = main_ParamList.m_blnReckCreditToCash
        CheckBoxB32.Checked = main_ParamList.m_blnRoomPriceCaseOn
        ' DateTime13 is the only date control in this group and takes the book-to-OK time
        ' directly.
        DateTime13.Value = main_ParamList.m_datRoomBookToOKTime
        CheckBoxB35.Checked = main_ParamList.m_blnCheckInScanBookName

        CheckBoxB36.Checked = main_ParamList.m_blnPayOtherReSetUserNo
        CheckBoxB38.Checked = main_ParamList.m_blnPayUpReSetUserNo
        CheckBoxB39.Checked = main_ParamList.m_blnPayUpAndAutoPayOther
        CheckBoxB37.Checked = main_ParamList.m_blnReckAutoCalcCash

        CheckBoxS2.Checked = main_ParamList.m_blnBreakFastEnabled
        CheckBoxS3.Checked = main_ParamList.m_blnBreakFastPrintFlag
        CheckBoxS4.Checked = main_ParamList.m_blnHisCustomCheckInCreateMsg
        CheckBoxS5.Checked = main_ParamList.m_blnUseRoomAutoSetViewDirty
        CheckBoxS6.Checked = main_ParamList.m_blnUseWeiXinAndRoomFlag
        CheckBoxS7.Checked = main_ParamList.m_blnCarParkingEnabled
        CheckBoxS8.Checked = main_ParamList.m_blnCarParkingPrintFlag

        ' The stock minute count is shown trimmed, with no range check.
        TextBoxB15.Text = Trim(main_ParamList.m_lngStockRoomBarToStockMinute.ToString)
        DateTime14.Value = main_ParamList.m_datMorningRoomScoreTime

        CheckBoxB40.Checked = main_ParamList.m_blnCheckInManIDScanFlag
        CheckBoxB41.Checked = main_ParamList.m_blnCustomUsedPriceCode
        CheckBoxB42.Checked = main_ParamList.m_blnCustomCheckInAutoHang

        ' The default price rate name is shown trimmed as text, with no lookup against a price
        ' list.
        TextBoxB16.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)

        CheckBoxS9.Checked = main_ParamList.m_blnItemAddAutoItemNo
        CheckBoxS10.Checked = main_ParamList.m_blnTempOrderFixFlag

        ' Only entries 4, 6, 7 and 15 of the report flag array are shown on this form. The
        ' checkbox names do not follow the indexes.
        CheckBoxS11.Checked = main_ParamList.m_blnReportCheckFlag(6)
        CheckBoxS12.Checked = main_ParamList.m_blnReportCheckFlag(7)
        CheckBoxS13.Checked = main_ParamList.m_blnCheckInDefPayForFlag
        CheckBoxS14.Checked = main_ParamList.m_blnCheckInPayForShow
        CheckBoxS15.Checked = main_ParamList.m_blnReportCheckFlag(15)

        ' Values other than 0, 1 or 2 have no Case Else here, so the option buttons keep whatever
        ' state the designer gave them.
        Select Case main_ParamList.m_intPayForCreditType
            ' For example, a stored type of 1 checks OptionB2 only, and a stored 7 checks none of
            ' the three.
            Case 0
                OptionB1.Checked = True
            Case 1
                OptionB2.Checked = True
            Case 2
                OptionB3.Checked = True
        End Select

        ' 1 selects CheckR2 and 2 selects CheckR3. Zero and every unknown value fall back to
        ' CheckR1.
        Select Case main_ParamList.m_intTelScanType
            Case 1
                CheckR2.Checked = True
            Case 2
                CheckR3.Checked = True
            Case Else
                CheckR1.Checked = True
        End Select

        '===============================================================================================
        CheckBox1.Checked = main_ParamList.m_blnExitAppShowMsg
        ' CheckRD5 shows entry 4 of the report flag array and is filled here with the exit message
        ' setting, away from the other report flags.
        CheckRD5.Checked = main_ParamList.m_blnReportCheckFlag(4)

        '===============================================================================================
        Select Case main_ParamList.m_intVIPCardType
            ' Values 0 to 5 select RButton1 to RButton6 in order, so a stored 3 checks RButton4.
            ' Any other value, negative ones included, falls back to RButton1.
            Case 0
                RButton1.Checked = True
            Case 1
                RButton2.Checked = True
            Case 2
                RButton3.Checked = True
            Case 3
                RButton4.Checked = True
            Case 4
                RButton5.Checked = True
            Case 5
                RButton6.Checked = True
            Case Else
                RButton1.Checked = True
        End Select

        '==============================================================================================
        Select Case main_ParamList.m_intReportPayUpTypeID
            ' Values 0 to 3 select OptionBA1 to OptionBA4. Anything else falls back to OptionBA1,
            ' the same control as value 0.
            Case 0
                OptionBA1.Checked = True
            Case 1
                OptionBA2.Checked = True
            Case 2
                OptionBA3.Checked = True
            Case 3
                OptionBA4.Checked = True
            Case Else
                OptionBA1.Checked = True
        End Select
        ' The pay URL is shown trimmed as plain text.
        TextBoxD1.Text = Trim(main_ParamList.m_strWeiXinPayUrl)

        '==============================================================================================
        If main_ParamList.m_intLockHoursBC > 0 Then
            ' A stored 30 gives "30分钟", which matches a list entry. A stored 25 gives "25分钟",
            ' which is still set as the text but matches no entry.
            ComboBoxLock1.Text = Trim(main_ParamList.m_intLockHoursBC.ToString) & "分钟"
        Else
            ' Zero and negative values both land here, so a negative setting is displayed as 0
            ' minutes.
            ComboBoxLock1.Text = "0分钟"
        End If


        '==============================================================================================
        '//=|会员住房时长补偿积分方式|人工输入|1特殊人员|2系统设定
        Dim strValue As String = ""
        ' strValue starts empty, so a missing item falls to the Else branch. "1" checks CheckHR2,
        ' "2" checks CheckHR3, and anything else checks CheckHR1. Exactly one of the three is
        ' always checked.
        main_ParamList.GetTRConfigItemFromDB("会员住房时长补偿积分方式", strValue)
        If strValue = "1" Then
            CheckHR1.Checked = False
            CheckHR2.Checked = True
            CheckHR3.Checked = False
        ElseIf strValue = "2" Then
            CheckHR1.Checked = False
            CheckHR2.Checked = False
            CheckHR3.Checked = True
        Else
            CheckHR1.Checked = True
            CheckHR2.Checked = False
            CheckHR3.Checked = False
        End If

        ' 24 is preset before the lookup and restored if the stored value comes back blank, so the
        ' cap never shows empty.
        strValue = "24"
        ' At this point strValue still holds the compensation-mode result, so the preset above
        ' keeps that "1" or "2" from carrying over into the cap.
        main_ParamList.GetTRConfigItemFromDB("会员住房时长补偿封顶积分", strValue)
        If strValue = "" Then
            strValue = "24"
        End If
        ' The cap is shown as raw text, so a non-numeric stored value appears unchanged.
        TextBoxH1.Text = strValue


        '==============================================================================================
        If main_ParamList.m_blnGuestDesensitize(0) = True Then
            ' Flags 0 to 3 of the desensitize array map to CheckBoxC1 to CheckBoxC4. Each If/Else
            ' gives the same result as assigning the flag to Checked directly.
            CheckBoxC1.Checked = True
        Else
            CheckBoxC1.Checked = False
        End If
        If main_ParamList.m_blnGuestDesensitize(1) = True Then
            CheckBoxC2.Checked = True
        Else
            CheckBoxC2.Checked = False
        End If
        '==============================================================================================
        If main_ParamList.m_blnGuestDesensitize(2) = True Then
            CheckBoxC3.Checked = True
        Else
            CheckBoxC3.Checked = False
        End If
        If main_ParamList.m_blnGuestDesensitize(3) = True Then
            CheckBoxC4.Checked = True
        Else
            CheckBoxC4.Checked = False
        End If

        '==============================================================================================
        If main_ParamList.m_blnLoginCanSelUserFlag = True Then
            ' Like the blocks above, these three If/Else pairs each copy one Boolean into its
            ' check box.
            CheckBoxC5.Checked = True
        Else
            CheckBoxC5.Checked = False
        End If
        If main_ParamList.m_blnBookCheckInNoShowMsgBox = True Then
            CheckBoxC6.Checked = True
        Else
            CheckBoxC6.Checked = False
        End If
        If main_ParamList.m_blnLastCancelRoomIsManRoom = True Then
            CheckBoxC7.Checked = True
        Else
            CheckBoxC7.Checked = False
        End If
        ' Only the exact value -1 checks CheckBoxC8. Every other order value leaves it unchecked.
        If main_ParamList.m_intReportOrderByID(15) = -1 Then
            CheckBoxC8.Checked = True
        Else
            CheckBoxC8.Checked = False
        End If


        ' This keeps the normal path from running into the error handler.
        Exit Sub
' errH is reached only through On Error, because the normal path leaves through Exit Sub above.
errH:
        ' The error text is shown and cleared. Controls not reached before the error are left
        ' unfilled.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        ' After the message the method ends normally. The caller receives no error, cannot tell
        ' that filling stopped early, and no retry takes place.
        Err.Clear()
    End Sub

#End Region


End Class
