Imports DevComponents.DotNetBar
Imports System.ServiceModel
Partial Public Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "保存系统配置"

    ''' <summary>
    ''' Copies every setting on the configuration form into main_ParamList and writes config items
    ''' through SaveTRConfigItemToDB. With p_blnAllItem False, a keyed item is written only when its
    ''' form value differs from the value held in main_ParamList. With True, every keyed item below
    ''' is written whether it changed or not. The function returns True only when every step
    ''' finishes without a runtime error.
    ''' </summary>
    Private Function SaveSysConfig(ByVal p_blnAllItem As Boolean) As Boolean
        ' Any runtime error from here on jumps to err_. Items already written to the database and
        ' fields already copied into main_ParamList keep their new values, so a failure part way
        ' leaves an earlier part saved and a later part unsaved.
        On Error GoTo err_
        ' lngTemp is a scratch integer. The lock minute value, the two option-group indexes and
        ' the two final always-written items each assign it before reading it, so no value carries
        ' over from one use to the next.
        Dim lngTemp As Integer
        ' Stays False unless the end of the item list is reached, so a caller gets False after an
        ' error in any single item.
        SaveSysConfig = False
        ' The bar advances one step per keyed item. The guard before each increment stops Value at
        ' Maximum, so if the number of items grows past 110 the bar stays full instead of being
        ' pushed beyond its range.
        ProgressBar1.Maximum = 110
        ' Minimum and Value are reset on every call, so a second save on the same open form starts
        ' the bar from empty rather than from where the previous save stopped.
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' Nothing in this function hides the bar again, either on success or after an error.
        ProgressBar1.Visible = True
        '第四步，保存系统的参数值
        '21 参数：默认证件类型，默认证件端口号
        main_ParamList.m_strManIDCardType = Trim(IPManCard1.Text)
        ' The port is parsed to a number, unlike the lock fields below, which are kept as trimmed
        ' strings, including the lock port and baud rate.
        main_ParamList.m_lngManIDPortNo = main_ParamList.StringToLong(IPManCard2.Text)
        ' Like the ID card type and port above, this flag is only copied into main_ParamList. No
        ' SaveTRConfigItemToDB call in this function writes it under a key of its own, and it is
        ' assigned whether or not it changed.
        main_ParamList.m_blnUseVipSameCityFlag = CheckRD1.Checked
        '22 参数：打印纸张及模式
        main_ParamList.m_blnPrinterDefPagSize = CheckRD2.Checked
        '23 参数：锁控参数
        main_ParamList.m_strLockServerName = Trim(IPLock1.Text)
        ' The lock connection text fields are all trimmed before being held, so a server name
        ' typed with trailing spaces is held without them. None of them is compared with its
        ' previous value or written per item here.
        main_ParamList.m_strLockUserName = Trim(IPLock2.Text)
        main_ParamList.m_strLockUserPswd = Trim(IPLock3.Text)
        main_ParamList.m_strLockRoomBuild = Trim(IPLock4.Text)
        main_ParamList.m_strLockType = Trim(IPLock5.Text)
        main_ParamList.m_strLockComPortNo = Trim(IPLock6.Text)
        main_ParamList.m_strLockBaudRate = Trim(IPLock7.Text)
        ' This checkbox is copied with no change test. The lock group is refreshed in memory on
        ' every call, whatever p_blnAllItem is.
        main_ParamList.m_blnLockHaveUsed = IPLockCheck1.Checked
        ' The combo text carries a minute unit that is stripped before parsing, so "30分钟" becomes
        ' 30. lngTemp is reused later as scratch for other items.
        lngTemp = main_ParamList.StringToLong(Trim(ComboBoxLock1.Text.Replace("分钟", "")))
        ' The parsed number is turned back into a string and assigned to an integer field, so this
        ' line depends on VB implicit conversion.
        main_ParamList.m_intLockHoursBC = Trim(lngTemp.ToString)
        '23 参数：手机号查询方式
        If CheckR2.Checked = True Then
            ' The option checks run in order, so if CheckR2 and CheckR3 were both checked, CheckR2
            ' wins and the type is 1. With neither checked the type falls to 0.
            main_ParamList.m_intTelScanType = 1
        ElseIf CheckR3.Checked = True Then
            main_ParamList.m_intTelScanType = 2
        Else
            main_ParamList.m_intTelScanType = 0
        End If
        ' The breakfast and parking flags and the payment URL below are held in memory like the
        ' lock fields, with no key written here. The URL is trimmed first, so text typed with
        ' surrounding spaces is held without them.
        main_ParamList.m_blnBreakFastEnabled = CheckBoxS2.Checked
        main_ParamList.m_blnBreakFastPrintFlag = CheckBoxS3.Checked
        main_ParamList.m_blnCarParkingEnabled = CheckBoxS7.Checked
        main_ParamList.m_blnCarParkingPrintFlag = CheckBoxS8.Checked
        main_ParamList.m_strWeiXinPayUrl = Trim(TextBoxD1.Text)
        ' Only positions 4, 6 and 7 of m_blnReportCheckFlag are set here. Position 15 is set near
        ' the end of the function.
        main_ParamList.m_blnReportCheckFlag(4) = CheckRD5.Checked
        ' These two report flags come from checkboxes named in the S series, while position 4
        ' comes from CheckRD5. The array positions, not the control names, decide which flag is
        ' set.
        main_ParamList.m_blnReportCheckFlag(6) = CheckBoxS11.Checked
        main_ParamList.m_blnReportCheckFlag(7) = CheckBoxS12.Checked

        '第一项：钟点房
        '参数1.1钟点房启用自动计费
        If main_ParamList.m_blnTimeRoomAutoFlag <> CheckBoxA1.Checked Or p_blnAllItem = True Then
            ' The field is assigned before the write, which keeps main_ParamList in step with the
            ' database. The next call compares against this new value, so when p_blnAllItem is
            ' False an unchanged checkbox is not written again.
            main_ParamList.m_blnTimeRoomAutoFlag = CheckBoxA1.Checked
            ' Boolean items are stored as the text "1" or "0", chosen by the held field after it
            ' has been updated. A checked box is therefore written as "1".
            If main_ParamList.m_blnTimeRoomAutoFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("钟点房启用自动计费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("钟点房启用自动计费", "0")
            End If
        End If
        ' The bar advances whether or not the item was written, so it counts items checked, not
        ' items saved.
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.2钟点房计费显示消息框提醒
        If main_ParamList.m_blnTimeRoomShowMsg <> CheckBoxA2.Checked Or p_blnAllItem = True Then
            ' Both branches pass the same key to SaveTRConfigItemToDB. Only the value text "1" or
            ' "0" differs between them, so editing the key means editing both calls.
            main_ParamList.m_blnTimeRoomShowMsg = CheckBoxA2.Checked
            If main_ParamList.m_blnTimeRoomShowMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("钟点房计费显示消息提示", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("钟点房计费显示消息提示", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.3钟点房恢复退房删除原房费
        If main_ParamList.m_blnTimeRoomAutoDelScore <> CheckBoxA3.Checked Or p_blnAllItem = True Then
            ' The flag is set from CheckBoxA3 only inside the If. When the test is False the held
            ' value already equals the checkbox, so skipping the assignment loses nothing.
            main_ParamList.m_blnTimeRoomAutoDelScore = CheckBoxA3.Checked
            If main_ParamList.m_blnTimeRoomAutoDelScore = True Then
                main_ParamList.SaveTRConfigItemToDB("钟点房恢复退房删除原房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("钟点房恢复退房删除原房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.4钟点房起租时间小时
        If main_ParamList.m_intTimeRoomHours <> main_ParamList.StringToLong(TextBoxA1.Text) Or p_blnAllItem = True Then
            ' VB Or evaluates both operands, so TextBoxA1 is parsed in the test even when
            ' p_blnAllItem is True, and parsed again here. The stored text is the integer's
            ' ToString, not the raw box text, so whatever StringToLong returns is what the
            ' database receives.
            main_ParamList.m_intTimeRoomHours = main_ParamList.StringToLong(TextBoxA1.Text)
            main_ParamList.SaveTRConfigItemToDB("钟点房起租时间小时", Trim(main_ParamList.m_intTimeRoomHours.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.5钟点房超过N分钟按一小时
        If main_ParamList.m_intTimeRoomMinuteAsHour <> main_ParamList.StringToLong(TextBoxA3.Text) Or p_blnAllItem = True Then
            ' Worked case: with the held value 15 and TextBoxA3 parsing to 20, the test is True,
            ' the field becomes 20 and "20" is written. With the box parsing to 15 and
            ' p_blnAllItem False, nothing is written and the bar still advances.
            main_ParamList.m_intTimeRoomMinuteAsHour = main_ParamList.StringToLong(TextBoxA3.Text)
            main_ParamList.SaveTRConfigItemToDB("钟点房超过N分钟按一小时", Trim(main_ParamList.m_intTimeRoomMinuteAsHour.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.5钟点房超过1小时加收费用
        If main_ParamList.m_fltTimeRoomHourAddValue <> main_ParamList.StringToDouble(TextBoxA2.Text) Or p_blnAllItem = True Then
            ' The double comparison is exact. A box that parses to the same double as the held
            ' value is skipped, while any difference in the parsed value, however small, triggers
            ' a write.
            main_ParamList.m_fltTimeRoomHourAddValue = main_ParamList.StringToDouble(TextBoxA2.Text)
            ' Double.ToString follows the current culture, so 1.5 is written as "1,5" where the
            ' decimal separator is a comma. The other double items below behave the same way.
            main_ParamList.SaveTRConfigItemToDB("钟点房超过1小时加收费用", Trim(main_ParamList.m_fltTimeRoomHourAddValue.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.6钟点房占用出租天数
        If main_ParamList.m_fltTimeRoomIsDays <> main_ParamList.StringToDouble(TextBoxA4.Text) Or p_blnAllItem = True Then
            ' Day counts are parsed as doubles, not integers, so a fractional entry is held and
            ' written with its fraction.
            main_ParamList.m_fltTimeRoomIsDays = main_ParamList.StringToDouble(TextBoxA4.Text)
            main_ParamList.SaveTRConfigItemToDB("钟点房占用出租天数", Trim(main_ParamList.m_fltTimeRoomIsDays.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.7半日房费自动计算
        If main_ParamList.m_blnHalfDayAutoFlag <> CheckBoxA4.Checked Or p_blnAllItem = True Then
            ' The half-day group follows the same pattern: first the two Boolean switches, then
            ' three time-and-rate sets lettered A, B and C, each key tested and written on its
            ' own.
            main_ParamList.m_blnHalfDayAutoFlag = CheckBoxA4.Checked
            If main_ParamList.m_blnHalfDayAutoFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("半日房费启用自动计算", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("半日房费启用自动计算", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.8半日房费计费显示消息提示
        If main_ParamList.m_blnHalfDayShowMsg <> CheckBoxA5.Checked Or p_blnAllItem = True Then
            ' Each of the two switches writes only its own key. Turning one off does not change or
            ' rewrite the other when p_blnAllItem is False.
            main_ParamList.m_blnHalfDayShowMsg = CheckBoxA5.Checked
            If main_ParamList.m_blnHalfDayShowMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("半日房费计费显示消息提示", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("半日房费计费显示消息提示", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.9半日房费当日到店不收时间1
        If main_ParamList.m_datHalfDayNoAddTime1 <> DateTime1.Value Or p_blnAllItem = True Then
            ' The test compares full DateTime values, seconds included, while the write keeps only
            ' year to minute. A held value differing from the picker only in seconds still counts
            ' as a change, and the write stores the same minute text as before.
            main_ParamList.m_datHalfDayNoAddTime1 = DateTime1.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费当日到店不收时间1", Format(main_ParamList.m_datHalfDayNoAddTime1, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.10半日房费当日到店不收时间2
        If main_ParamList.m_datHalfDayNoAddTime2 <> DateTime2.Value Or p_blnAllItem = True Then
            ' The stored text carries the picker's date as well as its time. A change in the date
            ' part alone is therefore a change, and it is written.
            main_ParamList.m_datHalfDayNoAddTime2 = DateTime2.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费当日到店不收时间2", Format(main_ParamList.m_datHalfDayNoAddTime2, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.11半日房费退房A加收时间1
        If main_ParamList.m_datHalfDayAddTimeA1 <> DateTime3.Value Or p_blnAllItem = True Then
            ' In the A, B and C sets, each of the two times and the rate is checked separately.
            ' Changing only the second A time writes just that one key and leaves the other two
            ' untouched.
            main_ParamList.m_datHalfDayAddTimeA1 = DateTime3.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间A1", Format(main_ParamList.m_datHalfDayAddTimeA1, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.12半日房费退房A加收时间2
        If main_ParamList.m_datHalfDayAddTimeA2 <> DateTime4.Value Or p_blnAllItem = True Then
            main_ParamList.m_datHalfDayAddTimeA2 = DateTime4.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间A2", Format(main_ParamList.m_datHalfDayAddTimeA2, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.13半日房费退房A加收比例
        If main_ParamList.m_fltHalfDayAddRateA <> main_ParamList.StringToDouble(TextBoxA5.Text) Or p_blnAllItem = True Then
            ' Rates are parsed as doubles with no range check here, so a negative or very large
            ' entry is held in main_ParamList and written exactly as parsed.
            main_ParamList.m_fltHalfDayAddRateA = main_ParamList.StringToDouble(TextBoxA5.Text)
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收比例A", Trim(main_ParamList.m_fltHalfDayAddRateA.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.14半日房费退房B加收时间1
        If main_ParamList.m_datHalfDayAddTimeB1 <> DateTime5.Value Or p_blnAllItem = True Then
            main_ParamList.m_datHalfDayAddTimeB1 = DateTime5.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间B1", Format(main_ParamList.m_datHalfDayAddTimeB1, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.15半日房费退房B加收时间2
        If main_ParamList.m_datHalfDayAddTimeB2 <> DateTime6.Value Or p_blnAllItem = True Then
            ' The B set reads DateTime5 and DateTime6, continuing the picker numbering from the A
            ' set. Swapping a picker breaks the pairing between control and key without any error.
            main_ParamList.m_datHalfDayAddTimeB2 = DateTime6.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间B2", Format(main_ParamList.m_datHalfDayAddTimeB2, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.16半日房费退房B加收比例
        If main_ParamList.m_fltHalfDayAddRateB <> main_ParamList.StringToDouble(TextBoxA6.Text) Or p_blnAllItem = True Then
            ' The B rate is read from TextBoxA6 and the C rate from TextBoxA7, so the three rates
            ' come from consecutive text boxes A5, A6 and A7.
            main_ParamList.m_fltHalfDayAddRateB = main_ParamList.StringToDouble(TextBoxA6.Text)
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收比例B", Trim(main_ParamList.m_fltHalfDayAddRateB.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.17半日房费退房C加收时间1
        If main_ParamList.m_datHalfDayAddTimeC1 <> DateTime7.Value Or p_blnAllItem = True Then
            main_ParamList.m_datHalfDayAddTimeC1 = DateTime7.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间C1", Format(main_ParamList.m_datHalfDayAddTimeC1, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.18半日房费退房C加收时间2
        If main_ParamList.m_datHalfDayAddTimeC2 <> DateTime8.Value Or p_blnAllItem = True Then
            ' DateTime8 closes the picker run used by the half-day items. DateTime10 to DateTime14
            ' serve later items in this function, and DateTime9 is not read here.
            main_ParamList.m_datHalfDayAddTimeC2 = DateTime8.Value
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收时间C2", Format(main_ParamList.m_datHalfDayAddTimeC2, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.19半日房费退房C加收比例
        If main_ParamList.m_fltHalfDayAddRateC <> main_ParamList.StringToDouble(TextBoxA7.Text) Or p_blnAllItem = True Then
            ' After this block, every field of the C set matches the form when p_blnAllItem is
            ' False. With True, all three C keys have been written in this order, even when
            ' nothing changed.
            main_ParamList.m_fltHalfDayAddRateC = main_ParamList.StringToDouble(TextBoxA7.Text)
            main_ParamList.SaveTRConfigItemToDB("半日房费退房加收比例C", Trim(main_ParamList.m_fltHalfDayAddRateC.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.20房态图账户余额报警线
        If main_ParamList.m_fltOrderLowPayForLine <> main_ParamList.StringToDouble(TextBoxA8.Text) Or p_blnAllItem = True Then
            ' The alarm line is a double parsed from TextBoxA8 and compared exactly, with no
            ' bounds applied before it is held and written.
            main_ParamList.m_fltOrderLowPayForLine = main_ParamList.StringToDouble(TextBoxA8.Text)
            main_ParamList.SaveTRConfigItemToDB("房态图账户余额报警线", Trim(main_ParamList.m_fltOrderLowPayForLine.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1


        '参数1.21系统夜审自动更改为住客脏房
        If main_ParamList.m_blnNightCheckSetSitedDirty <> CheckBoxA7.Checked Or p_blnAllItem = True Then
            ' The night audit switches from 1.21 to 1.23 read CheckBoxA7 to CheckBoxA9 in order.
            ' Each is independent, so saving one never writes the others unless p_blnAllItem is
            ' True.
            main_ParamList.m_blnNightCheckSetSitedDirty = CheckBoxA7.Checked
            If main_ParamList.m_blnNightCheckSetSitedDirty = True Then
                main_ParamList.SaveTRConfigItemToDB("系统夜审自动更改为住客脏房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("系统夜审自动更改为住客脏房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.22系统夜审自动取消预订未到
        If main_ParamList.m_blnNightCheckBookCancel <> CheckBoxA8.Checked Or p_blnAllItem = True Then
            ' The held flag is assigned first and the value text is then chosen from it, so the
            ' "1" or "0" written always matches what main_ParamList now holds.
            main_ParamList.m_blnNightCheckBookCancel = CheckBoxA8.Checked
            If main_ParamList.m_blnNightCheckBookCancel = True Then
                main_ParamList.SaveTRConfigItemToDB("系统夜审自动取消预订未到", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("系统夜审自动取消预订未到", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.23：系统夜审房费时间与操作时间一致
        If main_ParamList.m_blnNightCheckScoreIsNowTime <> CheckBoxA9.Checked Or p_blnAllItem = True Then
            ' The last of the three night audit switches. An error raised by its write jumps to
            ' err_, leaving the two switches before it already saved.
            main_ParamList.m_blnNightCheckScoreIsNowTime = CheckBoxA9.Checked
            If main_ParamList.m_blnNightCheckScoreIsNowTime = True Then
                main_ParamList.SaveTRConfigItemToDB("系统夜审房费时间与操作时间一致", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("系统夜审房费时间与操作时间一致", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.24：当日预离标识显示时间
        If main_ParamList.m_datDayShowWillGoTime <> DateTime10.Value Or p_blnAllItem = True Then
            ' DateTime10 is written with the same minute-precision format as the half-day times.
            ' Seconds in the picker value affect the test but never reach the stored text.
            main_ParamList.m_datDayShowWillGoTime = DateTime10.Value
            main_ParamList.SaveTRConfigItemToDB("当日预离标识显示时间", Format(main_ParamList.m_datDayShowWillGoTime, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.25: 住房结算时间前到店当日夜审加房费
        If main_ParamList.m_blnMorningCheckInAddDayScore <> CheckBoxA10.Checked Or p_blnAllItem = True Then
            ' CheckBoxA10 and CheckBoxA11 feed two separate keys. Checking one has no effect on
            ' the other in this function.
            main_ParamList.m_blnMorningCheckInAddDayScore = CheckBoxA10.Checked
            If main_ParamList.m_blnMorningCheckInAddDayScore = True Then
                main_ParamList.SaveTRConfigItemToDB("住房结算时间前到店当日夜审加房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("住房结算时间前到店当日夜审加房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.26: 凌晨入住启用凌晨房价模式
        If main_ParamList.m_blnMorningCheckInAutoFlag <> CheckBoxA11.Checked Or p_blnAllItem = True Then
            ' Same change-test pattern as the other switches. When p_blnAllItem is True the key is
            ' rewritten with the current state even if it has not changed.
            main_ParamList.m_blnMorningCheckInAutoFlag = CheckBoxA11.Checked
            If main_ParamList.m_blnMorningCheckInAutoFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("凌晨入住启用凌晨房价模式", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("凌晨入住启用凌晨房价模式", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.27：凌晨房住房结算时间
        If main_ParamList.m_datMorningEndTime <> DateTime12.Value Or p_blnAllItem = True Then
            ' DateTime12 is written in the shared "yyyy-MM-dd HH:mm" format, so any reader of this
            ' key gets the same text layout as the other time items.
            main_ParamList.m_datMorningEndTime = DateTime12.Value
            main_ParamList.SaveTRConfigItemToDB("凌晨房住房结算时间", Format(main_ParamList.m_datMorningEndTime, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.28：退房时没有房费自动生成房费
        If main_ParamList.m_blnCheckOutNoScoreAutoAdd <> CheckBoxA12.Checked Then
            ' This test has no p_blnAllItem term. In either mode the key is written here only when
            ' CheckBoxA12 differs from the held flag. Traced with p_blnAllItem False and the box
            ' newly checked, this block writes "1" and sets the field, so the 1.32 block below
            ' compares equal and skips.
            main_ParamList.m_blnCheckOutNoScoreAutoAdd = CheckBoxA12.Checked
            If main_ParamList.m_blnCheckOutNoScoreAutoAdd = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时没有房费自动生成房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时没有房费自动生成房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.29：退房时加收房费显示消息提示
        If main_ParamList.m_blnCheckOutNoScoreShowMsg <> CheckBoxA13.Checked Then
            ' The same single-condition test applies to CheckBoxA13. When the box differs, the key
            ' is written here once, and the matching 1.33 block further down then sees equal
            ' values.
            main_ParamList.m_blnCheckOutNoScoreShowMsg = CheckBoxA13.Checked
            If main_ParamList.m_blnCheckOutNoScoreShowMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时加收房费显示消息提示", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时加收房费显示消息提示", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.30：退房时允许手动加收房费
        If main_ParamList.m_blnCheckOutNoScoreCanInput <> CheckBoxA14.Checked Then
            ' As with the two items above, this write happens only on a real difference. With
            ' p_blnAllItem True and no change, it is the later block for the same key that writes.
            main_ParamList.m_blnCheckOutNoScoreCanInput = CheckBoxA14.Checked
            If main_ParamList.m_blnCheckOutNoScoreCanInput = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时允许手动加收房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时允许手动加收房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.31：入住时默认退房时间
        If main_ParamList.m_datCheckOutDefaultTime <> DateTime11.Value Or p_blnAllItem = True Then
            ' DateTime11 is compared and written like the other times. It sits between the two
            ' runs of checkout items, so an error here stops the save before the second run.
            main_ParamList.m_datCheckOutDefaultTime = DateTime11.Value
            main_ParamList.SaveTRConfigItemToDB("入住时默认退房时间", Format(main_ParamList.m_datCheckOutDefaultTime, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数1.32：退房时没有房费自动生成房费
        If main_ParamList.m_blnCheckOutNoScoreAutoAdd <> CheckBoxA12.Checked Or p_blnAllItem = True Then
            ' The 1.28 block has already copied CheckBoxA12 into the field, so this test is
            ' normally equal and the write happens only when p_blnAllItem is True. In all-items
            ' mode, this block gives the key its unconditional write.
            main_ParamList.m_blnCheckOutNoScoreAutoAdd = CheckBoxA12.Checked
            If main_ParamList.m_blnCheckOutNoScoreAutoAdd = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时没有房费自动生成房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时没有房费自动生成房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.33：退房时加收房费显示消息提示
        If main_ParamList.m_blnCheckOutNoScoreShowMsg <> CheckBoxA13.Checked Or p_blnAllItem = True Then
            ' The same key as the earlier 1.29 block. After that block the field matches
            ' CheckBoxA13, so this write runs only in all-items mode.
            main_ParamList.m_blnCheckOutNoScoreShowMsg = CheckBoxA13.Checked
            If main_ParamList.m_blnCheckOutNoScoreShowMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时加收房费显示消息提示", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时加收房费显示消息提示", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数1.33：退房时允许手动加收房费
        If main_ParamList.m_blnCheckOutNoScoreCanInput <> CheckBoxA14.Checked Or p_blnAllItem = True Then
            ' This repeats the 1.30 key, reading CheckBoxA14 again. With p_blnAllItem False and a
            ' change, the earlier block has written it, so nothing is written here.
            main_ParamList.m_blnCheckOutNoScoreCanInput = CheckBoxA14.Checked
            If main_ParamList.m_blnCheckOutNoScoreCanInput = True Then
                main_ParamList.SaveTRConfigItemToDB("退房时允许手动加收房费", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退房时允许手动加收房费", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.1、住客房是否允许排房
        If main_ParamList.m_blnSelRoomSitedFlag <> CheckBoxB1.Checked Or p_blnAllItem = True Then
            ' The seven room-assignment items from 2.1 to 2.7 read CheckBoxB1 to CheckBoxB7 in
            ' order, each mapped to one key. A save touches only those that changed unless
            ' p_blnAllItem is True.
            main_ParamList.m_blnSelRoomSitedFlag = CheckBoxB1.Checked
            If main_ParamList.m_blnSelRoomSitedFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("住客房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("住客房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.2、预订房是否允许排房
        If main_ParamList.m_blnSelRoomBookFlag <> CheckBoxB2.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnSelRoomBookFlag = CheckBoxB2.Checked
            ' The held flag is updated even when the later write fails. An error from
            ' SaveTRConfigItemToDB leaves main_ParamList showing the new value while err_ ends the
            ' save.
            If main_ParamList.m_blnSelRoomBookFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("预订房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("预订房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.3、钟点房是否允许排房
        If main_ParamList.m_blnSelRoomTimeFlag <> CheckBoxB3.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnSelRoomTimeFlag = CheckBoxB3.Checked
            ' Same pattern with CheckBoxB3. The key text and checkbox must stay paired, because
            ' nothing checks that they match.
            If main_ParamList.m_blnSelRoomTimeFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("钟点房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("钟点房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.4、退客房是否允许排房
        If main_ParamList.m_blnSelRoomDirtyFlag <> CheckBoxB4.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnSelRoomDirtyFlag = CheckBoxB4.Checked
            ' With p_blnAllItem True this key is written as "1" or "0" from CheckBoxB4 whatever
            ' its previous state.
            If main_ParamList.m_blnSelRoomDirtyFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("退客房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("退客房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.5、自用房是否允许排房
        If main_ParamList.m_blnSelRoomSelfFlag <> CheckBoxB5.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnSelRoomSelfFlag = CheckBoxB5.Checked
            ' CheckBoxB5 drives this item. No other item in the function reads or writes this key.
            If main_ParamList.m_blnSelRoomSelfFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("自用房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自用房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.6、维修房是否允许排房
        If main_ParamList.m_blnSelRoomRepareFlag <> CheckBoxB6.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnSelRoomRepareFlag = CheckBoxB6.Checked
            ' CheckBoxB6 follows the same two-branch write. Only the value text differs between
            ' the branches.
            If main_ParamList.m_blnSelRoomRepareFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("维修房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("维修房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.7、锁房房是否允许排房
        If main_ParamList.m_blnSelRoomLockFlag <> CheckBoxB7.Checked Or p_blnAllItem = True Then
            ' The last of the seven room-assignment switches, read from CheckBoxB7.
            main_ParamList.m_blnSelRoomLockFlag = CheckBoxB7.Checked
            If main_ParamList.m_blnSelRoomLockFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("锁房房是否允许排房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("锁房房是否允许排房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.8、入住登记时启用生日提醒
        If main_ParamList.m_blnCheckInShowBorth <> CheckBoxB8.Checked Or p_blnAllItem = True Then
            ' The check-in items 2.8 to 2.10 read CheckBoxB8 to CheckBoxB10. Each key is written
            ' only on change unless p_blnAllItem is True.
            main_ParamList.m_blnCheckInShowBorth = CheckBoxB8.Checked
            If main_ParamList.m_blnCheckInShowBorth = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时启用生日提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时启用生日提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.9、入住登记时以姓名充当标示
        If main_ParamList.m_blnCheckInNameToCode <> CheckBoxB9.Checked Or p_blnAllItem = True Then
            ' The key passed here is the string literal in this call, not the heading above it.
            ' The two differ in wording, and only the literal reaches the database.
            main_ParamList.m_blnCheckInNameToCode = CheckBoxB9.Checked
            If main_ParamList.m_blnCheckInNameToCode = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时以姓名填充标识", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时以姓名填充标识", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.10、入住登记时允许无姓名保存
        If main_ParamList.m_blnCheckInCanNoNameSave <> CheckBoxB10.Checked Or p_blnAllItem = True Then
            ' CheckBoxB10 is held and written like the other switches. An unchecked box stores
            ' "0".
            main_ParamList.m_blnCheckInCanNoNameSave = CheckBoxB10.Checked
            If main_ParamList.m_blnCheckInCanNoNameSave = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时允许无姓名保存", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时允许无姓名保存", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.11、自动扫描留言计时提醒
        If main_ParamList.m_blnAutoScanMsgFlag <> CheckBoxB11.Checked Or p_blnAllItem = True Then
            ' The message-scan switch from CheckBoxB11 is followed by the book-scan switch and its
            ' minute value, which are tested separately from it.
            main_ParamList.m_blnAutoScanMsgFlag = CheckBoxB11.Checked
            If main_ParamList.m_blnAutoScanMsgFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描留言计时提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描留言计时提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.12、自动扫描预订未到提醒
        If main_ParamList.m_blnAutoScanBookNoCome <> CheckBoxB12.Checked Or p_blnAllItem = True Then
            ' This switch and the minute count below are independent items. Changing only the
            ' minutes writes only the minute key.
            main_ParamList.m_blnAutoScanBookNoCome = CheckBoxB12.Checked
            If main_ParamList.m_blnAutoScanBookNoCome = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描预订未到提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描预订未到提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.13、自动扫描预订未到提时间
        If main_ParamList.m_intAutoScanBookNoComeMinute <> main_ParamList.StringToLong(TextBoxB1.Text) Or p_blnAllItem = True Then
            main_ParamList.m_intAutoScanBookNoComeMinute = main_ParamList.StringToLong(TextBoxB1.Text)
            ' Unlike the 1–999 items further down, this minute value is written with no range
            ' limit.
            main_ParamList.SaveTRConfigItemToDB("自动扫描预订未到时间", Trim(main_ParamList.m_intAutoScanBookNoComeMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.15、自动扫描退房提醒
        If main_ParamList.m_blnAutoScanCheckOutDayRoom <> CheckBoxB13.Checked Or p_blnAllItem = True Then
            ' The checkout-scan switches read CheckBoxB13 and CheckBoxB14, and their shared minute
            ' value from TextBoxB2 comes right after them.
            main_ParamList.m_blnAutoScanCheckOutDayRoom = CheckBoxB13.Checked
            If main_ParamList.m_blnAutoScanCheckOutDayRoom = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描日租房退房提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描日租房退房提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.16、自动钟点房房扫描退房提醒
        If main_ParamList.m_blnAutoScanCheckOutTimeRoom <> CheckBoxB14.Checked Or p_blnAllItem = True Then
            ' The key text here differs from the heading above, so the literal in this call is
            ' what gets stored.
            main_ParamList.m_blnAutoScanCheckOutTimeRoom = CheckBoxB14.Checked
            If main_ParamList.m_blnAutoScanCheckOutTimeRoom = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描钟点房退房提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描钟点房退房提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.17、自动扫描退房提醒时间
        If main_ParamList.m_intAutoScanCheckOutMinute <> main_ParamList.StringToLong(TextBoxB2.Text) Or p_blnAllItem = True Then
            main_ParamList.m_intAutoScanCheckOutMinute = main_ParamList.StringToLong(TextBoxB2.Text)
            ' Written as parsed, with no range limit.
            main_ParamList.SaveTRConfigItemToDB("自动扫描退房提醒时间", Trim(main_ParamList.m_intAutoScanCheckOutMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.24、自动扫描会员退房请求
        If main_ParamList.m_blnAutoScanVIPCancelRoom <> CheckBoxB25.Checked Or p_blnAllItem = True Then
            ' CheckBoxB25 and CheckBoxB26 are read here, out of sequence with B15 to B24, which
            ' appear later. Control numbering does not follow the order of saving.
            main_ParamList.m_blnAutoScanVIPCancelRoom = CheckBoxB25.Checked
            If main_ParamList.m_blnAutoScanVIPCancelRoom = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描会员退房请求", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描会员退房请求", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.25、查房完成提示
        If main_ParamList.m_blnAutoScanCancelRoomOkMsg <> CheckBoxB26.Checked Or p_blnAllItem = True Then
            ' Same pattern. Its key is written as "1" or "0" from the updated held flag.
            main_ParamList.m_blnAutoScanCancelRoomOkMsg = CheckBoxB26.Checked
            If main_ParamList.m_blnAutoScanCancelRoomOkMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("自动扫描退房查房完成", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("自动扫描退房查房完成", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.26、账目长生N分钟内为临时帐目
        If main_ParamList.m_intTempTimeScoreMinute <> main_ParamList.StringToLong(TextBoxB3.Text) Or p_blnAllItem = True Then
            main_ParamList.m_intTempTimeScoreMinute = main_ParamList.StringToLong(TextBoxB3.Text)
            ' The three temporary-entry minute values here and below are written as parsed, with
            ' no bounds.
            main_ParamList.SaveTRConfigItemToDB("账目长生N分钟内为临时帐目", Trim(main_ParamList.m_intTempTimeScoreMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.27、账目长生N分钟内为临时单据
        If main_ParamList.m_intTempTimeOrderMinute <> main_ParamList.StringToLong(TextBoxB4.Text) Or p_blnAllItem = True Then
            ' Each minute window reads its own text box, B3 to B5 in order, and is parsed, tested
            ' and written independently of the others.
            main_ParamList.m_intTempTimeOrderMinute = main_ParamList.StringToLong(TextBoxB4.Text)
            main_ParamList.SaveTRConfigItemToDB("账目长生N分钟内为临时单据", Trim(main_ParamList.m_intTempTimeOrderMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.28、账目长生N分钟内为临时入住
        If main_ParamList.m_intTempTimeSitedMinute <> main_ParamList.StringToLong(TextBoxB5.Text) Or p_blnAllItem = True Then
            ' After this block the three temporary windows in main_ParamList match the parsed text
            ' of TextBoxB3 to TextBoxB5.
            main_ParamList.m_intTempTimeSitedMinute = main_ParamList.StringToLong(TextBoxB5.Text)
            main_ParamList.SaveTRConfigItemToDB("账目长生N分钟内为临时入住", Trim(main_ParamList.m_intTempTimeSitedMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.18、预付款单号自动编号
        If main_ParamList.m_blnPayForBillAutoList <> CheckBoxB15.Checked Or p_blnAllItem = True Then
            ' Items are saved in the order they appear in the code, not by their heading numbers,
            ' so 2.18 runs after 2.28. On an error, that order decides which items were already
            ' written.
            main_ParamList.m_blnPayForBillAutoList = CheckBoxB15.Checked
            If main_ParamList.m_blnPayForBillAutoList = True Then
                main_ParamList.SaveTRConfigItemToDB("预付款单号自动编号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("预付款单号自动编号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.29、结账单流水自动编号
        If main_ParamList.m_blnReckonBillAutoList <> CheckBoxB23.Checked Or p_blnAllItem = True Then
            ' CheckBoxB23 drives the checkout bill numbering switch, separate from the
            ' advance-payment numbering switch just above.
            main_ParamList.m_blnReckonBillAutoList = CheckBoxB23.Checked
            If main_ParamList.m_blnReckonBillAutoList = True Then
                main_ParamList.SaveTRConfigItemToDB("结账单流水自动编号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("结账单流水自动编号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.19、VIP允许不输密码入住
        If main_ParamList.m_blnVIPCheckInNoPswd <> CheckBoxB16.Checked Or p_blnAllItem = True Then
            ' The VIP items 2.19 to 2.21 read CheckBoxB16 to CheckBoxB18, each keyed and
            ' change-tested on its own.
            main_ParamList.m_blnVIPCheckInNoPswd = CheckBoxB16.Checked
            If main_ParamList.m_blnVIPCheckInNoPswd = True Then
                main_ParamList.SaveTRConfigItemToDB("VIP允许不输密码入住", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("VIP允许不输密码入住", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.20、VIP允许无卡入住
        If main_ParamList.m_blnVIPCheckInNoCard <> CheckBoxB17.Checked Or p_blnAllItem = True Then
            ' CheckBoxB17 is held and written independently of the password switch above.
            main_ParamList.m_blnVIPCheckInNoCard = CheckBoxB17.Checked
            If main_ParamList.m_blnVIPCheckInNoCard = True Then
                main_ParamList.SaveTRConfigItemToDB("VIP允许无卡入住", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("VIP允许无卡入住", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.21、VIP入住以会员类型应等客源类型
        If main_ParamList.m_blnVIPCustomTypeIsVIPType <> CheckBoxB18.Checked Or p_blnAllItem = True Then
            ' The key literal differs from the heading by one word. The literal is what is stored.
            main_ParamList.m_blnVIPCustomTypeIsVIPType = CheckBoxB18.Checked
            If main_ParamList.m_blnVIPCustomTypeIsVIPType = True Then
                main_ParamList.SaveTRConfigItemToDB("VIP入住以会员类型应用客源类型", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("VIP入住以会员类型应用客源类型", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.30、VIP已关联会员账号扣款免密码验证
        If main_ParamList.m_blnHaveVIPReckonNoPswd <> CheckBoxB34.Checked Or p_blnAllItem = True Then
            ' CheckBoxB34 is saved among the VIP items, well before the B35 and later items.
            main_ParamList.m_blnHaveVIPReckonNoPswd = CheckBoxB34.Checked
            If main_ParamList.m_blnHaveVIPReckonNoPswd = True Then
                main_ParamList.SaveTRConfigItemToDB("VIP已关联会员账号扣款免密码验证", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("VIP已关联会员账号扣款免密码验证", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.22、协议以协议类型应等客源类型
        If main_ParamList.m_blnCustomTypeIsXYType <> CheckBoxB19.Checked Or p_blnAllItem = True Then
            ' The agreement-client items read CheckBoxB19 to CheckBoxB22 in order.
            main_ParamList.m_blnCustomTypeIsXYType = CheckBoxB19.Checked
            If main_ParamList.m_blnCustomTypeIsXYType = True Then
                main_ParamList.SaveTRConfigItemToDB("协议以协议类型应用客源类型", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议以协议类型应用客源类型", "0")
            End If
        End If
        '参数2.23、协议客户入住使用协议价格
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        ' From here the bar step comes before each item's test instead of after it. The bar still
        ' moves once per item, so the total number of steps is unchanged.
        If main_ParamList.m_blnCustomCheckInPrice <> CheckBoxB20.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnCustomCheckInPrice = CheckBoxB20.Checked
            If main_ParamList.m_blnCustomCheckInPrice = True Then
                main_ParamList.SaveTRConfigItemToDB("协议客户入住使用协议价格", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议客户入住使用协议价格", "0")
            End If
        End If
        '参数2.24、协议客户入住密码验证
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        ' CheckBoxB21 controls this key. Only a difference from the held flag, or p_blnAllItem
        ' True, causes a write.
        If main_ParamList.m_blnCustomCheckInPswd <> CheckBoxB21.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnCustomCheckInPswd = CheckBoxB21.Checked
            If main_ParamList.m_blnCustomCheckInPswd = True Then
                main_ParamList.SaveTRConfigItemToDB("协议客户入住需密码验证", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议客户入住需密码验证", "0")
            End If
        End If
        '参数2.25、协议挂账需要密码验证
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        ' The last agreement-client switch. The option group handled next follows its bar step.
        If main_ParamList.m_blnCustomReckonPswd <> CheckBoxB22.Checked Or p_blnAllItem = True Then
            main_ParamList.m_blnCustomReckonPswd = CheckBoxB22.Checked
            If main_ParamList.m_blnCustomReckonPswd = True Then
                main_ParamList.SaveTRConfigItemToDB("协议挂账需要密码验证", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议挂账需要密码验证", "0")
            End If
        End If
        '参数2.26、信用卡预授权处理方式
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        ' When none of the three options is checked, the value falls back to 0, the same as
        ' OptionB1. It is stored as "0", "1" or "2".
        If OptionB1.Checked = True Then
            lngTemp = 0
        ElseIf OptionB2.Checked = True Then
            lngTemp = 1
        ElseIf OptionB3.Checked = True Then
            lngTemp = 2
        Else
            lngTemp = 0
        End If
        ' lngTemp holds the option index from the block above. The item is compared and written
        ' like the numeric items.
        If main_ParamList.m_intPayForCreditType <> lngTemp Or p_blnAllItem = True Then
            ' Worked case: with OptionB3 checked and the held type 1, lngTemp is 2, so the field
            ' becomes 2 and "2" is written. With OptionB1 checked and the held type already 0,
            ' nothing is written unless p_blnAllItem is True.
            main_ParamList.m_intPayForCreditType = lngTemp
            main_ParamList.SaveTRConfigItemToDB("信用卡预授权处理方式", Trim(main_ParamList.m_intPayForCreditType.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.27、库存单据允许无原单号
        If main_ParamList.m_blnStockBillCanNoOrderNo <> CheckBoxS1.Checked Or p_blnAllItem = True Then
            ' CheckBoxS1 is read here, while the other S-series boxes are handled at the top and
            ' near the end.
            main_ParamList.m_blnStockBillCanNoOrderNo = CheckBoxS1.Checked
            If main_ParamList.m_blnStockBillCanNoOrderNo = True Then
                main_ParamList.SaveTRConfigItemToDB("库存单据允许无原始单号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("库存单据允许无原始单号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.28、超过N分钟结账无费用
        If main_ParamList.m_intYCTJTimeReckonNoScore <> main_ParamList.StringToLong(TextBoxB8.Text) Or p_blnAllItem = True Then
            main_ParamList.m_intYCTJTimeReckonNoScore = main_ParamList.StringToLong(TextBoxB8.Text)
            ' Clamped to 1–999 before writing: 0 or a negative entry becomes 1, and 1500 becomes
            ' 999. The same bounds apply to the next four items.
            If main_ParamList.m_intYCTJTimeReckonNoScore < 1 Then main_ParamList.m_intYCTJTimeReckonNoScore = 1
            If main_ParamList.m_intYCTJTimeReckonNoScore > 999 Then main_ParamList.m_intYCTJTimeReckonNoScore = 999
            main_ParamList.SaveTRConfigItemToDB("超过N分钟结账无费用", Trim(main_ParamList.m_intYCTJTimeReckonNoScore.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.29、结账N分钟后修改账单
        If main_ParamList.m_intYCTJTimeReckonModify <> main_ParamList.StringToLong(TextBoxB9.Text) Or p_blnAllItem = True Then
            main_ParamList.m_intYCTJTimeReckonModify = main_ParamList.StringToLong(TextBoxB9.Text)
            ' After this block the held field lies in 1 to 999, whatever was typed, so later
            ' readers of main_ParamList get a bounded value. The text box itself is not updated
            ' and still shows what was typed.
            If main_ParamList.m_intYCTJTimeReckonModify < 1 Then main_ParamList.m_intYCTJTimeReckonModify = 1
            If main_ParamList.m_intYCTJTimeReckonModify > 999 Then main_ParamList.m_intYCTJTimeReckonModify = 999
            main_ParamList.SaveTRConfigItemToDB("结账N分钟后修改账单", Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.30、入住N分钟后更改房价
        If main_ParamList.m_intYCTJTimeCheckInSetPrice <> main_ParamList.StringToLong(TextBoxB10.Text) Or p_blnAllItem = True Then
            ' Worked case: TextBoxB10 parsing to 0 is held and written as 1. On the next save, 1
            ' is compared with the raw 0, so the test is True again.
            main_ParamList.m_intYCTJTimeCheckInSetPrice = main_ParamList.StringToLong(TextBoxB10.Text)
            If main_ParamList.m_intYCTJTimeCheckInSetPrice < 1 Then main_ParamList.m_intYCTJTimeCheckInSetPrice = 1
            If main_ParamList.m_intYCTJTimeCheckInSetPrice > 999 Then main_ParamList.m_intYCTJTimeCheckInSetPrice = 999
            main_ParamList.SaveTRConfigItemToDB("入住N分钟后更改房价", Trim(main_ParamList.m_intYCTJTimeCheckInSetPrice.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.31、入住N分钟后宾客换房
        If main_ParamList.m_intYCTJTimeCheckInNewRoom <> main_ParamList.StringToLong(TextBoxB11.Text) Or p_blnAllItem = True Then
            ' Same 1 to 999 bounds, read from TextBoxB11.
            main_ParamList.m_intYCTJTimeCheckInNewRoom = main_ParamList.StringToLong(TextBoxB11.Text)
            If main_ParamList.m_intYCTJTimeCheckInNewRoom < 1 Then main_ParamList.m_intYCTJTimeCheckInNewRoom = 1
            If main_ParamList.m_intYCTJTimeCheckInNewRoom > 999 Then main_ParamList.m_intYCTJTimeCheckInNewRoom = 999
            main_ParamList.SaveTRConfigItemToDB("入住N分钟后宾客换房", Trim(main_ParamList.m_intYCTJTimeCheckInNewRoom.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.32、入住N分钟后修改登记
        If main_ParamList.m_intYCTJTimeCheckModify <> main_ParamList.StringToLong(TextBoxB12.Text) Or p_blnAllItem = True Then
            ' The key literal differs in wording from the heading above. The clamp is the same 1
            ' to 999.
            main_ParamList.m_intYCTJTimeCheckModify = main_ParamList.StringToLong(TextBoxB12.Text)
            If main_ParamList.m_intYCTJTimeCheckModify < 1 Then main_ParamList.m_intYCTJTimeCheckModify = 1
            If main_ParamList.m_intYCTJTimeCheckModify > 999 Then main_ParamList.m_intYCTJTimeCheckModify = 999
            main_ParamList.SaveTRConfigItemToDB("入住N分钟后变更登记", Trim(main_ParamList.m_intYCTJTimeCheckModify.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.24、超时N分钟后延时退房 
        If main_ParamList.m_intYCTJTimeCancelDelay <> main_ParamList.StringToLong(TextBoxB14.Text) Or p_blnAllItem = True Then
            ' As with the items above, the comparison uses the raw parsed text, so an out-of-range
            ' entry is rewritten on every save.
            main_ParamList.m_intYCTJTimeCancelDelay = main_ParamList.StringToLong(TextBoxB14.Text)
            If main_ParamList.m_intYCTJTimeCancelDelay < 1 Then main_ParamList.m_intYCTJTimeCancelDelay = 1
            ' The upper bound here is 720, not 999: an entry of 800 is stored as 720, and 0 is
            ' stored as 1.
            If main_ParamList.m_intYCTJTimeCancelDelay > 720 Then main_ParamList.m_intYCTJTimeCancelDelay = 720
            main_ParamList.SaveTRConfigItemToDB("超时N分钟后延时退房", Trim(main_ParamList.m_intYCTJTimeCancelDelay.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.33、总台交款报表交款方式
        If OptionBA1.Checked = True Then
            lngTemp = 0
        ElseIf OptionBA2.Checked = True Then
            lngTemp = 1
        ElseIf OptionBA3.Checked = True Then
            lngTemp = 2
        ElseIf OptionBA4.Checked = True Then
            lngTemp = 3
        Else
            lngTemp = 0
        End If
        ' The four-branch chain above yields only 0 to 3, so these two limits leave lngTemp
        ' unchanged for every branch shown.
        If lngTemp < 0 Then lngTemp = 0
        If lngTemp > 3 Then lngTemp = 3
        ' The comparison and write use the value after the 0–3 limit above.
        If main_ParamList.m_intReportPayUpTypeID <> lngTemp Or p_blnAllItem = True Then
            ' Worked case: with OptionBA4 checked, lngTemp is 3, the field becomes 3 and "3" is
            ' written. With no option checked the value is 0, the same as OptionBA1.
            main_ParamList.m_intReportPayUpTypeID = lngTemp
            main_ParamList.SaveTRConfigItemToDB("总台交款报表交款方式", Trim(main_ParamList.m_intReportPayUpTypeID.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、总台交款只交本收银员
        If main_ParamList.m_blnReportPayUpOneUser <> CheckBoxB24.Checked Or p_blnAllItem = True Then
            ' CheckBoxB24 is held and written as "1" or "0" under the usual change test.
            main_ParamList.m_blnReportPayUpOneUser = CheckBoxB24.Checked
            If main_ParamList.m_blnReportPayUpOneUser = True Then
                main_ParamList.SaveTRConfigItemToDB("总台交款只交本收银员", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("总台交款只交本收银员", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、预授权是否参与余额计算
        If main_ParamList.m_blnPayForHaveCredit <> CheckBoxB27.Checked Or p_blnAllItem = True Then
            ' CheckBoxB27 controls this key. The four switches that follow read B28, B33 and B29,
            ' out of numeric order.
            main_ParamList.m_blnPayForHaveCredit = CheckBoxB27.Checked
            If main_ParamList.m_blnPayForHaveCredit = True Then
                main_ParamList.SaveTRConfigItemToDB("预授权参与余额计算", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("预授权参与余额计算", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、费用入账时允许金额为零
        If main_ParamList.m_blnScoreAddCanNotValue <> CheckBoxB28.Checked Or p_blnAllItem = True Then
            ' The key literal is fixed text. Renaming the held field does not change what is
            ' stored.
            main_ParamList.m_blnScoreAddCanNotValue = CheckBoxB28.Checked
            If main_ParamList.m_blnScoreAddCanNotValue = True Then
                main_ParamList.SaveTRConfigItemToDB("费用入账时允许金额为零", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("费用入账时允许金额为零", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、预付款入账允许无金额
        If main_ParamList.m_blnPayForAddCanNotValue <> CheckBoxB33.Checked Or p_blnAllItem = True Then
            ' CheckBoxB33 sits between B28 and B29 in the save order.
            main_ParamList.m_blnPayForAddCanNotValue = CheckBoxB33.Checked
            If main_ParamList.m_blnPayForAddCanNotValue = True Then
                main_ParamList.SaveTRConfigItemToDB("预付款入账允许无金额", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("预付款入账允许无金额", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、进入账务界面默认所有账目
        If main_ParamList.m_blnOrderConsumeDefAll <> CheckBoxB29.Checked Or p_blnAllItem = True Then
            ' CheckBoxB29 is the last of this run of switches before the invoice rate.
            main_ParamList.m_blnOrderConsumeDefAll = CheckBoxB29.Checked
            If main_ParamList.m_blnOrderConsumeDefAll = True Then
                main_ParamList.SaveTRConfigItemToDB("进入账务界面默认所有账目", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("进入账务界面默认所有账目", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.34、发票多开手续费税率
        If main_ParamList.m_fltInvoiceRate <> main_ParamList.StringToDouble(TextBoxB13.Text) Or p_blnAllItem = True Then
            ' The rate is parsed as a double and written with no range limit.
            main_ParamList.m_fltInvoiceRate = main_ParamList.StringToDouble(TextBoxB13.Text)
            main_ParamList.SaveTRConfigItemToDB("发票多开手续费税率", Trim(main_ParamList.m_fltInvoiceRate.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.35、联房时只允许所有房间联入
        If main_ParamList.m_blnAllRoomToLinkRoom <> CheckBoxB30.Checked Or p_blnAllItem = True Then
            ' CheckBoxB30 and CheckBoxB31 drive the next two keys, each written only on change
            ' unless p_blnAllItem is True.
            main_ParamList.m_blnAllRoomToLinkRoom = CheckBoxB30.Checked
            If main_ParamList.m_blnAllRoomToLinkRoom = True Then
                main_ParamList.SaveTRConfigItemToDB("联房时只允许所有房间联入", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("联房时只允许所有房间联入", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.34、客房结账时允许信用卡套现操作
        If main_ParamList.m_blnReckCreditToCash <> CheckBoxB31.Checked Or p_blnAllItem = True Then
            ' Same two-branch write. Only the value text differs between branches.
            main_ParamList.m_blnReckCreditToCash = CheckBoxB31.Checked
            If main_ParamList.m_blnReckCreditToCash = True Then
                main_ParamList.SaveTRConfigItemToDB("客房结账时允许信用卡套现操作", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("客房结账时允许信用卡套现操作", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.34、节假日价格方案开关
        If main_ParamList.m_blnRoomPriceCaseOn <> CheckBoxB32.Checked Or p_blnAllItem = True Then
            ' The key literal here is worded differently from the heading. The literal is what is
            ' stored.
            main_ParamList.m_blnRoomPriceCaseOn = CheckBoxB32.Checked
            If main_ParamList.m_blnRoomPriceCaseOn = True Then
                main_ParamList.SaveTRConfigItemToDB("启用节假日价格方案", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("启用节假日价格方案", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.34、计算预订预排房为正式排房时间
        If main_ParamList.m_datRoomBookToOKTime <> DateTime13.Value Or p_blnAllItem = True Then
            main_ParamList.m_datRoomBookToOKTime = DateTime13.Value
            ' Like the other date items, this is written to minute precision only.
            main_ParamList.SaveTRConfigItemToDB("预订预排房转正式排房时间", Format(main_ParamList.m_datRoomBookToOKTime, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.34、启用退房清卡控制
        If main_ParamList.m_blnLockClearDo <> IPLockCheck2.Checked Or p_blnAllItem = True Then
            ' Unlike the lock fields copied at the top, this lock option is change-tested and
            ' written under its own key, so it is saved per item while the others are only set in
            ' memory.
            main_ParamList.m_blnLockClearDo = IPLockCheck2.Checked
            If main_ParamList.m_blnLockClearDo = True Then
                main_ParamList.SaveTRConfigItemToDB("启用退房清卡控制", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("启用退房清卡控制", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '入住登记时判断姓名预订单
        If main_ParamList.m_blnCheckInScanBookName <> CheckBoxB35.Checked Or p_blnAllItem = True Then
            ' CheckBoxB35 is handled here. The three shift and payment switches that follow read
            ' B36, B38 and B39, with B37 coming later.
            main_ParamList.m_blnCheckInScanBookName = CheckBoxB35.Checked
            If main_ParamList.m_blnCheckInScanBookName = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时判断姓名预订单", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时判断姓名预订单", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '总台交班自动切换工号
        If main_ParamList.m_blnPayOtherReSetUserNo <> CheckBoxB36.Checked Or p_blnAllItem = True Then
            ' The key is written as "1" or "0" under the usual change test.
            main_ParamList.m_blnPayOtherReSetUserNo = CheckBoxB36.Checked
            If main_ParamList.m_blnPayOtherReSetUserNo = True Then
                main_ParamList.SaveTRConfigItemToDB("总台交班自动切换工号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("总台交班自动切换工号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '总台交款切换工号
        If main_ParamList.m_blnPayUpReSetUserNo <> CheckBoxB38.Checked Or p_blnAllItem = True Then
            ' The key literal differs from the heading above. The stored key is the literal.
            main_ParamList.m_blnPayUpReSetUserNo = CheckBoxB38.Checked
            If main_ParamList.m_blnPayUpReSetUserNo = True Then
                main_ParamList.SaveTRConfigItemToDB("总台交班交款切换工号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("总台交班交款切换工号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '总台交款后自动提示交班
        If main_ParamList.m_blnPayUpAndAutoPayOther <> CheckBoxB39.Checked Or p_blnAllItem = True Then
            ' CheckBoxB39 is the last of the three shift and payment switches.
            main_ParamList.m_blnPayUpAndAutoPayOther = CheckBoxB39.Checked
            If main_ParamList.m_blnPayUpAndAutoPayOther = True Then
                main_ParamList.SaveTRConfigItemToDB("总台交款后自动提示交班", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("总台交款后自动提示交班", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '入住登记时保存身份证照片到服务器 
        If main_ParamList.m_blnSaveManPhotoToDB <> CheckRD3.Checked Or p_blnAllItem = True Then
            ' CheckRD3 gets a keyed, change-tested write, while CheckRD1 and CheckRD2 at the top
            ' are only copied into memory.
            main_ParamList.m_blnSaveManPhotoToDB = CheckRD3.Checked
            If main_ParamList.m_blnSaveManPhotoToDB = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时保存身份证照片到服务器", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时保存身份证照片到服务器", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '结账自动计算剩余现金
        If main_ParamList.m_blnReckAutoCalcCash <> CheckBoxB37.Checked Or p_blnAllItem = True Then
            ' CheckBoxB37 is saved here, after B39.
            main_ParamList.m_blnReckAutoCalcCash = CheckBoxB37.Checked
            If main_ParamList.m_blnReckAutoCalcCash = True Then
                main_ParamList.SaveTRConfigItemToDB("结账自动计算剩余现金", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("结账自动计算剩余现金", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '参数2.35、房吧入账后N分钟后可以结转库存
        If main_ParamList.m_lngStockRoomBarToStockMinute <> main_ParamList.StringToLong(TextBoxB15.Text) Or p_blnAllItem = True Then
            ' Minutes are written as parsed, with no clamp.
            main_ParamList.m_lngStockRoomBarToStockMinute = main_ParamList.StringToLong(TextBoxB15.Text)
            main_ParamList.SaveTRConfigItemToDB("房吧入账后N分钟后可以结转库存", Trim(main_ParamList.m_lngStockRoomBarToStockMinute.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '客史入住自动创建备注消息提醒
        If main_ParamList.m_blnHisCustomCheckInCreateMsg <> CheckBoxS4.Checked Or p_blnAllItem = True Then
            ' CheckBoxS4 begins a run of S-series switches interleaved with B-series items below.
            main_ParamList.m_blnHisCustomCheckInCreateMsg = CheckBoxS4.Checked
            If main_ParamList.m_blnHisCustomCheckInCreateMsg = True Then
                main_ParamList.SaveTRConfigItemToDB("客史入住自动创建备注消息提醒", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("客史入住自动创建备注消息提醒", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '自动凌晨房费入账显示时间
        If main_ParamList.m_datMorningRoomScoreTime <> DateTime14.Value Or p_blnAllItem = True Then
            ' DateTime14 is the last picker read here, written in the same minute-precision format
            ' as the others.
            main_ParamList.m_datMorningRoomScoreTime = DateTime14.Value
            main_ParamList.SaveTRConfigItemToDB("自动凌晨房费入账显示时间", Format(main_ParamList.m_datMorningRoomScoreTime, "yyyy-MM-dd HH:mm"))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '启用房间自动除尘清扫功能
        If main_ParamList.m_blnUseRoomAutoSetViewDirty <> CheckBoxS5.Checked Or p_blnAllItem = True Then
            ' CheckBoxS5 and CheckBoxS6 drive the next two keys independently.
            main_ParamList.m_blnUseRoomAutoSetViewDirty = CheckBoxS5.Checked
            If main_ParamList.m_blnUseRoomAutoSetViewDirty = True Then
                main_ParamList.SaveTRConfigItemToDB("启用房间自动除尘清扫功能", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("启用房间自动除尘清扫功能", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '使用微信绑定查询功能
        If main_ParamList.m_blnUseWeiXinAndRoomFlag <> CheckBoxS6.Checked Or p_blnAllItem = True Then
            ' The usual "1"/"0" write, gated by a change or by p_blnAllItem.
            main_ParamList.m_blnUseWeiXinAndRoomFlag = CheckBoxS6.Checked
            If main_ParamList.m_blnUseWeiXinAndRoomFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("使用微信绑定查询功能", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("使用微信绑定查询功能", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '入住登记时自动判断相同身份证住房
        If main_ParamList.m_blnCheckInManIDScanFlag <> CheckBoxB40.Checked Or p_blnAllItem = True Then
            ' CheckBoxB40 is held and written like the other switches.
            main_ParamList.m_blnCheckInManIDScanFlag = CheckBoxB40.Checked
            If main_ParamList.m_blnCheckInManIDScanFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记时自动判断相同身份证住房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记时自动判断相同身份证住房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '默认散客的价格代码
        If main_ParamList.m_strDefRoomPriceRateName <> TextBoxB16.Text Or p_blnAllItem = True Then
            ' The test and the held field use the raw text, while the write trims it. With " STD "
            ' typed, the field holds " STD " and "STD" is stored. The next save compares against
            ' the raw text, so an unchanged box is not rewritten.
            main_ParamList.m_strDefRoomPriceRateName = TextBoxB16.Text
            main_ParamList.SaveTRConfigItemToDB("默认散客的价格代码", Trim(main_ParamList.m_strDefRoomPriceRateName))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '协议客户使用价格代码管理
        If main_ParamList.m_blnCustomUsedPriceCode <> CheckBoxB41.Checked Or p_blnAllItem = True Then
            ' CheckBoxB41 and CheckBoxB42 drive the next two agreement-client keys.
            main_ParamList.m_blnCustomUsedPriceCode = CheckBoxB41.Checked
            If main_ParamList.m_blnCustomUsedPriceCode = True Then
                main_ParamList.SaveTRConfigItemToDB("协议客户使用价格代码管理", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议客户使用价格代码管理", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1

        '协议客户入住时，是否自动生成预付挂账
        If main_ParamList.m_blnCustomCheckInAutoHang <> CheckBoxB42.Checked Or p_blnAllItem = True Then
            ' The usual change-tested write.
            main_ParamList.m_blnCustomCheckInAutoHang = CheckBoxB42.Checked
            If main_ParamList.m_blnCustomCheckInAutoHang = True Then
                main_ParamList.SaveTRConfigItemToDB("协议客户入住时自动生成预付挂账", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("协议客户入住时自动生成预付挂账", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '手机房务管理启用清扫查房
        If main_ParamList.m_blnMobileRoomUsedCheckOk <> CheckRD4.Checked Or p_blnAllItem = True Then
            ' CheckRD4 is change-tested and written here, unlike CheckRD1 and CheckRD2.
            main_ParamList.m_blnMobileRoomUsedCheckOk = CheckRD4.Checked
            If main_ParamList.m_blnMobileRoomUsedCheckOk = True Then
                main_ParamList.SaveTRConfigItemToDB("手机房务管理启用清扫检查房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("手机房务管理启用清扫检查房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '消费项目维护启用自动编号
        If main_ParamList.m_blnItemAddAutoItemNo <> CheckBoxS9.Checked Or p_blnAllItem = True Then
            ' CheckBoxS9 and CheckBoxS10 drive the next two keys, each on its own change test.
            main_ParamList.m_blnItemAddAutoItemNo = CheckBoxS9.Checked
            If main_ParamList.m_blnItemAddAutoItemNo = True Then
                main_ParamList.SaveTRConfigItemToDB("消费项目维护启用自动编号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("消费项目维护启用自动编号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '启用临时账户固定账号
        If main_ParamList.m_blnTempOrderFixFlag <> CheckBoxS10.Checked Or p_blnAllItem = True Then
            ' The usual "1"/"0" write.
            main_ParamList.m_blnTempOrderFixFlag = CheckBoxS10.Checked
            If main_ParamList.m_blnTempOrderFixFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("启用临时账户固定账号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("启用临时账户固定账号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '离未结账N天后需要权限结账
        If main_ParamList.m_lngNoReckonCanReckonDays <> main_ParamList.StringToDouble(TextBoxB17.Text) Or p_blnAllItem = True Then
            ' This day count is parsed with StringToDouble, while the minute counts above use
            ' StringToLong. The held value and the stored text come from that double parse.
            main_ParamList.m_lngNoReckonCanReckonDays = main_ParamList.StringToDouble(TextBoxB17.Text)
            main_ParamList.SaveTRConfigItemToDB("离未结N天后需要权限结账", Trim(main_ParamList.m_lngNoReckonCanReckonDays.ToString))
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '入住登记是否显示默认押金金额
        If main_ParamList.m_blnCheckInDefPayForFlag <> CheckBoxS13.Checked Or p_blnAllItem = True Then
            ' CheckBoxS13 and CheckBoxS14 are saved one after the other, each under its own key.
            main_ParamList.m_blnCheckInDefPayForFlag = CheckBoxS13.Checked
            If main_ParamList.m_blnCheckInDefPayForFlag = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记界面显示默认押金金额", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记界面显示默认押金金额", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '入住登记是否显示预付金
        If main_ParamList.m_blnCheckInPayForShow <> CheckBoxS14.Checked Or p_blnAllItem = True Then
            ' The usual change-tested write.
            main_ParamList.m_blnCheckInPayForShow = CheckBoxS14.Checked
            If main_ParamList.m_blnCheckInPayForShow = True Then
                main_ParamList.SaveTRConfigItemToDB("入住登记界面显示预付金", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("入住登记界面显示预付金", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '预订接待排房和订房数不一致不提醒消息
        If main_ParamList.m_blnBookCheckInNoShowMsgBox <> CheckBoxC6.Checked Or p_blnAllItem = True Then
            ' CheckBoxC6 and CheckBoxC7 are the C-series boxes that get keyed writes. C1 to C5 and
            ' C8 below are held in memory only.
            main_ParamList.m_blnBookCheckInNoShowMsgBox = CheckBoxC6.Checked
            If main_ParamList.m_blnBookCheckInNoShowMsgBox = True Then
                main_ParamList.SaveTRConfigItemToDB("预订接待排房和订房数不一致不提醒消息", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("预订接待排房和订房数不一致不提醒消息", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1
        '参数2.33、单据中最后一个退房的房间做为主账房
        If main_ParamList.m_blnLastCancelRoomIsManRoom <> CheckBoxC7.Checked Or p_blnAllItem = True Then
            ' This is the last keyed item with a change test. Everything after it is either in
            ' memory only or written unconditionally.
            main_ParamList.m_blnLastCancelRoomIsManRoom = CheckBoxC7.Checked
            If main_ParamList.m_blnLastCancelRoomIsManRoom = True Then
                main_ParamList.SaveTRConfigItemToDB("单据中最后一个退房的房间做为主账房", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("单据中最后一个退房的房间做为主账房", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value = ProgressBar1.Value + 1


        ' From here through m_blnExitAppShowMsg, values are set in memory on every call. There is
        ' no change check and no per-item write.
        If CheckBoxS15.Checked = True Then
            ' With positions 4, 6 and 7 set at the top, this is the last position of
            ' m_blnReportCheckFlag touched here. All other positions keep whatever they held
            ' before the call.
            main_ParamList.m_blnReportCheckFlag(15) = True
        Else
            main_ParamList.m_blnReportCheckFlag(15) = False
        End If

        If CheckBoxC1.Checked = True Then
            ' Positions 0 to 3 of m_blnGuestDesensitize follow CheckBoxC1 to CheckBoxC4 in order.
            main_ParamList.m_blnGuestDesensitize(0) = True
        Else
            main_ParamList.m_blnGuestDesensitize(0) = False
        End If
        ' Each desensitize position is set from its own checkbox, with no dependency between the
        ' four.
        If CheckBoxC2.Checked = True Then
            main_ParamList.m_blnGuestDesensitize(1) = True
        Else
            main_ParamList.m_blnGuestDesensitize(1) = False
        End If
        If CheckBoxC3.Checked = True Then
            main_ParamList.m_blnGuestDesensitize(2) = True
        Else
            main_ParamList.m_blnGuestDesensitize(2) = False
        End If

        ' Position 3 is the last of the four set here. Any higher positions of
        ' m_blnGuestDesensitize are left as they were.
        If CheckBoxC4.Checked = True Then
            main_ParamList.m_blnGuestDesensitize(3) = True
        Else
            main_ParamList.m_blnGuestDesensitize(3) = False
        End If

        If CheckBoxC5.Checked = True Then
            main_ParamList.m_blnLoginCanSelUserFlag = True
        Else
            main_ParamList.m_blnLoginCanSelUserFlag = False
        End If

        ' Checked stores -1 and unchecked stores 0, at position 15 of m_intReportOrderByID.
        If CheckBoxC8.Checked = True Then
            main_ParamList.m_intReportOrderByID(15) = -1
        Else
            main_ParamList.m_intReportOrderByID(15) = 0
        End If

        ' CheckBox1 is assigned directly, with no change test and no key of its own in this
        ' function.
        main_ParamList.m_blnExitAppShowMsg = CheckBox1.Checked

        ' Both calls run after every in-memory assignment above, so they see the values from this
        ' save, not the earlier ones.
        Call SaveLoginNoShowUser()
        ' This call comes before the two always-written items below. An error in either of those
        ' items still leaves this call's work done.
        main_ParamList.SaveParamInfor(False)

        ' Written on every call, even when p_blnAllItem is False and nothing changed. CheckHR2
        ' gives 1, CheckHR3 gives 2, and anything else gives 0.
        lngTemp = 0
        If CheckHR2.Checked Then
            lngTemp = 1
        ElseIf CheckHR3.Checked Then
            lngTemp = 2
        End If
        ' Unlike the other keyed items, no main_ParamList field is assigned for this setting in
        ' this function. ToString.Trim gives the same text as Trim(x.ToString) used elsewhere.
        main_ParamList.SaveTRConfigItemToDB("会员住房时长补偿积分方式", lngTemp.ToString.Trim)


        ' Always written, with no change check. Values above 23 are stored as 24 (30 becomes 24),
        ' and negatives are stored as 0, so the stored range is 0–24.
        lngTemp = main_ParamList.StringToLong(TextBoxH1.Text)
        If lngTemp > 23 Then
            lngTemp = 24
        End If
        If lngTemp < 0 Then
            lngTemp = 0
        End If
        ' Like the item above, this is written whatever p_blnAllItem is, and no main_ParamList
        ' field is assigned for it here.
        main_ParamList.SaveTRConfigItemToDB("会员住房时长补偿封顶积分", lngTemp.ToString.Trim)

        ' Reached only when no step above raised a runtime error.
        SaveSysConfig = True

        ' Keeps the success path from falling into the error handler.
        Exit Function
' The handler also receives errors raised inside SaveLoginNoShowUser, SaveParamInfor and every
' SaveTRConfigItemToDB call, since they run within the protected region. ProgressBar1 keeps the
' Value it had reached, so its position shows how many item steps ran.
err_:  '错误处理程序
        ' Shows only the error text. It does not report which item failed, and the items processed
        ' before the failure stay saved.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        ' After the error is cleared, execution leaves the function with the False value set at
        ' the start.
        Err.Clear()
    End Function

#End Region




End Class
