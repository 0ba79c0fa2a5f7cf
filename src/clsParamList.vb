' Stands in for the program's own missing class clsParamList: the parameter object behind
' mdlPublic.main_ParamList. Written from its callers in the files; only the members they use.
' Workstation items live in the program's settings file (App.config appSettings, read and written
' through the files' own Config class); hotel-wide items live in table TR_Config
' (Chain_No, Item_Name, Item_Value).
Option Strict Off
Option Explicit On

''' <summary>
''' Holds the program's settings as public fields that callers read and set directly, plus the
''' methods that fill them and write them back. LoadParamInfor fills the workstation fields from the
''' settings file. GetTRConfigFromDB overwrites the chain-wide fields, the chain name and the
''' night-check values for one chain, and refreshes the cached payment types. m_strCurrentChainNo
''' starts as the local chain at load and decides which chain the single-item TR_Config methods and
''' the payment-type cache use.
''' </summary>
Public Class clsParamList

    ''' <summary>
    ''' Four flags indexed by the guest field type of CreateGuestInformPSW. The upper bound 3 gives
    ''' indices 0 to 3, which match the keys blnGuestDesensitize0 to blnGuestDesensitize3 used by
    ''' the load and save loops.
    ''' </summary>
    Public m_blnGuestDesensitize(3) As Boolean
    ''' <summary>
    ''' One-element array; LoadParamInfor resets its only element to False on every load.
    ''' </summary>
    Public m_blnHaveRefreshFormFlag(0) As Boolean
    ''' <summary>
    ''' Two flags, indices 0 and 1, kept under the keys blnPrinterAutoPrint0 and
    ''' blnPrinterAutoPrint1.
    ''' </summary>
    Public m_blnPrinterAutoPrint(1) As Boolean
    ''' <summary>
    ''' Sixteen flags (indices 0 to 15) kept under the keys blnReportCheckFlag0 to
    ''' blnReportCheckFlag15. Both the load loop and the save loop run to 15, so a change of size
    ''' must change both loops.
    ''' </summary>
    Public m_blnReportCheckFlag(15) As Boolean
    ''' <summary>
    ''' The Boolean fields come from different places. Those read in LoadParamInfor come from the
    ''' settings file, those assigned in GetTRConfigFromDB come from TR_Config, and
    ''' m_blnNightCheckAutoFlag comes from Chain_Infor. The rest are not assigned in this class. A
    ''' TR_Config flag counts as True only when stored as exactly "1".
    ''' </summary>
    Public m_DBblnCanRemotePayVIP, m_blnAllRoomToLinkRoom, m_blnAutoLockAutoCheckIn, m_blnAutoScanBookNoCome As Boolean
    Public m_blnAutoScanCancelRoomOkMsg, m_blnAutoScanCheckOutDayRoom, m_blnAutoScanCheckOutTimeRoom, m_blnAutoScanMsgFlag As Boolean
    Public m_blnAutoScanVIPCancelRoom, m_blnBookCheckInNoShowMsgBox, m_blnBreakFastEnabled, m_blnBreakFastPrintFlag As Boolean
    Public m_blnCarParkingEnabled, m_blnCarParkingPrintFlag, m_blnChangeRoomAutoShowFlag, m_blnCheckInAutoLock As Boolean
    Public m_blnCheckInAutoManID, m_blnCheckInAutoPayFor, m_blnCheckInAutoPrintOrder, m_blnCheckInAutoSaveID As Boolean
    Public m_blnCheckInCanNoNameSave, m_blnCheckInDefPayForFlag, m_blnCheckInManIDScanFlag, m_blnCheckInNameToCode As Boolean
    Public m_blnCheckInPayForShow, m_blnCheckInScanBookName, m_blnCheckInShowBorth, m_blnCheckOutNoScoreAutoAdd As Boolean
    Public m_blnCheckOutNoScoreCanInput, m_blnCheckOutNoScoreShowMsg, m_blnConsumeAutoShowFlag, m_blnConsumePrintAutoClose As Boolean
    Public m_blnCustomCheckInAutoHang, m_blnCustomCheckInPrice, m_blnCustomCheckInPswd, m_blnCustomPayAutoShowFlag As Boolean
    Public m_blnCustomReckonPswd, m_blnCustomTypeIsXYType, m_blnCustomUsedPriceCode, m_blnExitAppShowMsg As Boolean
    Public m_blnHalfDayAutoFlag, m_blnHalfDayShowMsg, m_blnHaveVIPReckonNoPswd, m_blnHisCustomCheckInCreateMsg As Boolean
    Public m_blnIsAllChain, m_blnItemAddAutoItemNo, m_blnLastCancelRoomIsManRoom, m_blnLoadCanSelChain As Boolean
    Public m_blnLockClearDo, m_blnLockHaveUsed, m_blnLoginCanSelUserFlag, m_blnManIDAutoButtonOK As Boolean
    Public m_blnMobileRoomUsedCheckOk, m_blnMorningCheckInAddDayScore, m_blnMorningCheckInAutoFlag, m_blnNightCheckAutoFlag As Boolean
    Public m_blnNightCheckBookCancel, m_blnNightCheckScoreIsNowTime, m_blnNightCheckSetSitedDirty, m_blnOrderConsumeDefAll As Boolean
    Public m_blnPCKeyControl, m_blnPayForAddCanNotValue, m_blnPayForBillAutoList, m_blnPayForHaveCredit As Boolean
    Public m_blnPayForPrintAutoClose, m_blnPayOtherReSetUserNo, m_blnPayUpAndAutoPayOther, m_blnPayUpReSetUserNo As Boolean
    Public m_blnPrepayAutoShowFlag, m_blnPrinterDefPagSize, m_blnReckAutoCalcCash, m_blnReckCreditToCash As Boolean
    Public m_blnReckonBillAutoList, m_blnReportCanSelChain, m_blnReportFindLongDay, m_blnReportPayOtherPrintHang As Boolean
    Public m_blnReportPayOtherPrintList, m_blnReportPayOtherPrintPOS, m_blnReportPayOtherPrintVIP, m_blnReportPayUpOneUser As Boolean
    Public m_blnReportPayUpPrintBill, m_blnReportPayUpPrintHang, m_blnReportPayUpPrintList, m_blnReportPayUpPrintVIP As Boolean
    Public m_blnReportPayUpReckCount, m_blnReportPayUprPrintPOS, m_blnRoomPriceCaseOn, m_blnRoomSoftKeyFlag As Boolean
    Public m_blnRoomVieSelectAutoSited, m_blnRoomVieShowTogether, m_blnRoomVieShowTogetherFlag, m_blnRoomViewAutoLocal As Boolean
    Public m_blnRoomViewDBClickShowDubt, m_blnRoomViewFreeTextColor, m_blnRoomViewOpenAutoCloseAll, m_blnRoomViewShowBookLeaveDays As Boolean
    Public m_blnRoomViewShowCustomName, m_blnRoomViewShowCustomType, m_blnRoomViewShowManCount, m_blnRoomViewShowOrderLeaveVal As Boolean
    Public m_blnRoomViewShowRoomCount, m_blnRoomViewShowRoomInform, m_blnRoomViewShowRoomName, m_blnRoomViewShowRoomPrice As Boolean
    Public m_blnRoomViewShowRoomState, m_blnRoomViewShowRoomType, m_blnRoomViewShowStateTemp, m_blnRoomViewShowStateTools As Boolean
    Public m_blnRoomViewSizeLocal, m_blnSMS_UseFlg, m_blnSalerReportIsReckonTJ, m_blnSaveManPhotoToDB As Boolean
    Public m_blnScoreAddCanNotValue, m_blnScoreAutoShowPrintFlag, m_blnSelRoomBookFlag, m_blnSelRoomDirtyFlag As Boolean
    Public m_blnSelRoomLockFlag, m_blnSelRoomRepareFlag, m_blnSelRoomSelfFlag, m_blnSelRoomSitedFlag As Boolean
    Public m_blnSelRoomTimeFlag, m_blnSelfRoomViewAutoPrice, m_blnSelfRoomViewRoomNoDoWith, m_blnStockBillCanNoOrderNo As Boolean
    Public m_blnTempOrderFixFlag, m_blnTimeRoomAutoDelScore, m_blnTimeRoomAutoFlag, m_blnTimeRoomShowMsg As Boolean
    Public m_blnUseRoomAutoSetViewDirty, m_blnUseVipSameCityFlag, m_blnUseWeiXinAndRoomFlag, m_blnVIPCheckInNoCard As Boolean
    Public m_blnVIPCheckInNoPswd, m_blnVIPCustomTypeIsVIPType As Boolean
    ''' <summary>
    ''' Startup folder ending in a directory separator, so a file name can be appended directly.
    ''' </summary>
    Public m_strAppPath As String = ""
    Public m_strAutoUpdateWebUrl As String = ""
    Public m_strBreakFastAddress As String = ""
    Public m_strBreakFastPrice As String = ""
    Public m_strBreakFastPrinter As String = ""
    Public m_strBreakFastTelNo As String = ""
    Public m_strBreakFastTime As String = ""
    Public m_strCarParkingAddress As String = ""
    Public m_strCarParkingPrice As String = ""
    Public m_strCarParkingPrinter As String = ""
    Public m_strCarParkingTelNo As String = ""
    Public m_strCarParkingTime As String = ""
    Public m_strChangeRoomPrinterName As String = ""
    Public m_strCheckInPrinterName As String = ""
    Public m_strCityCloudUrl As String = ""
    ''' <summary>
    ''' Starts as the loopback address and becomes the first IPv4 address of this host at load.
    ''' UpdatePCOnLineTime writes it into TR_WorkPC_List.
    ''' </summary>
    Public m_strComputerIp As String = ""
    Public m_strComputerName As String = ""
    ''' <summary>
    ''' Read from strConnectionString1, with "NO" when the item is absent.
    ''' </summary>
    Public m_strConnectionString1 As String = ""
    ''' <summary>
    ''' Set to an empty string at every load rather than read from the settings file.
    ''' </summary>
    Public m_strConnectionString2 As String = ""
    Public m_strConsumePrinterName As String = ""
    Public m_strCurrentChainAddres As String = ""
    Public m_strCurrentChainFaxNo As String = ""
    Public m_strCurrentChainName As String = ""
    ''' <summary>
    ''' Chain number used as the filter by GetTRConfigItemFromDB, SaveTRConfigItemToDB and
    ''' LoadPayForTypeItem. It is set to the local chain number at load.
    ''' </summary>
    Public m_strCurrentChainNo As String = ""
    Public m_strCurrentChainSimpName As String = ""
    Public m_strCurrentChainTelNo As String = ""
    Public m_strCustomPayPrinterName As String = ""
    Public m_strDefRoomPriceRateName As String = ""
    Public m_strHotelDayReportItem As String = ""
    Public m_strLocalChainName As String = ""
    Public m_strLocalChainNo As String = ""
    ''' <summary>
    ''' Read from the settings item SERVER_DBPSW; SaveParamInfor does not write it back.
    ''' </summary>
    Public m_strLocalDBPswd As String = ""
    Public m_strLocalServerName As String = ""
    Public m_strLockBaudRate As String = ""
    Public m_strLockComPortNo As String = ""
    ''' <summary>
    ''' Filled from GetPCDiskNo at load. UpdatePCOnLineTime uses it to find this workstation's row.
    ''' </summary>
    Public m_strLockPCSerialNo As String = ""
    Public m_strLockRoomBuild As String = ""
    Public m_strLockServerName As String = ""
    Public m_strLockType As String = ""
    Public m_strLockUserName As String = ""
    Public m_strLockUserPswd As String = ""
    Public m_strManIDCardType As String = ""
    Public m_strPrepayPrinterName As String = ""
    Public m_strReportBillItemTJ As String = ""
    ''' <summary>
    ''' Kept as ARGB integer text in the form StringToColor reads. The TR_Config default is "-1".
    ''' </summary>
    Public m_strRoomViewBackColor As String = ""
    Public m_strRoomViewDefBuildListNo As String = ""
    Public m_strScorePrinterName As String = ""
    Public m_strSelChainName As String = ""
    Public m_strSelChainNo As String = ""
    ''' <summary>
    ''' Also ARGB integer text for StringToColor; the settings default is "-16777216".
    ''' </summary>
    Public m_strSelfRoomViewFontColor As String = ""
    Public m_strStockInPrinterName As String = ""
    Public m_strStockOutPrinterName As String = ""
    Public m_strUserDefUserName As String = ""
    Public m_strUserName As String = ""
    Public m_strUserNo As String = ""
    Public m_strUserPswd As String = ""
    Public m_strUsrGroupNo As String = ""
    Public m_strVIPInputPayForPrinter As String = ""
    Public m_strWebWCFAddress As String = ""
    Public m_strWeiXinPayUrl As String = ""
    ''' <summary>
    ''' Sixteen values, indices 0 to 15, kept under the keys intReportOrderByID0 to
    ''' intReportOrderByID15.
    ''' </summary>
    Public m_intReportOrderByID(15) As Integer
    ''' <summary>
    ''' GetPaperSizeID fills m_intConsumePaperRowKind. m_intDataSourceType is 1 when its settings
    ''' item is missing or not numeric.
    ''' </summary>
    Public m_intAutoScanBookNoComeMinute, m_intAutoScanCheckOutMinute, m_intChainAccreditCount, m_intConsumePaperRowKind As Integer
    Public m_intConsumePrintTypeID, m_intDataSourceType, m_intLockHoursBC, m_intPayForCreditType As Integer
    Public m_intPrintCountJZD, m_intPrintCountRZDJD, m_intPrintCountXFRZ, m_intPrintCountYFK As Integer
    Public m_intReportPayUpDefOrderID, m_intReportPayUpTypeID, m_intRoomSuitColSpace, m_intRoomSuitColSpace2 As Integer
    Public m_intRoomSuitHeight, m_intRoomSuitHeight2, m_intRoomSuitRowSpace, m_intRoomSuitRowSpace2 As Integer
    Public m_intRoomSuitWidth, m_intRoomSuitWidth2, m_intRoomViewAutoScanMinutes, m_intRoomViewFontSizeID As Integer
    Public m_intSelfRoomViewCityID, m_intSelfRoomViewFreeSecond, m_intSelfRoomViewSecond, m_intSoftControlPoints As Integer
    Public m_intTelScanType, m_intTempTimeOrderMinute, m_intTempTimeScoreMinute, m_intTempTimeSitedMinute As Integer
    Public m_intTimeRoomHours, m_intTimeRoomMinuteAsHour, m_intVIPCardType, m_intYCTJTimeCancelDelay As Integer
    Public m_intYCTJTimeCheckInNewRoom, m_intYCTJTimeCheckInSetPrice, m_intYCTJTimeCheckModify, m_intYCTJTimeReckonModify As Integer
    Public m_intYCTJTimeReckonNoScore As Integer
    ''' <summary>
    ''' The three list buffer sizes default to 100 each. m_lngPayForBillNowListNo and
    ''' m_lngReckonBillNowListNo are read from TR_Config, with 0 when absent.
    ''' </summary>
    Public m_lngAutoUpdateAppID, m_lngAutoUpdateAppIDWeb, m_lngCustomListBuffer, m_lngHisCustomListBuffer As Long
    Public m_lngManIDPortNo, m_lngNoReckonCanReckonDays, m_lngPayForBillNowListNo, m_lngReSitedToRoomDays As Long
    Public m_lngReckonBillNowListNo, m_lngReportFindDays, m_lngStockRoomBarToStockMinute, m_lngUsedListBuffer As Long
    Public m_lngVIPAppNewVerListNo, m_lngVIPAppVerListNo As Long
    ''' <summary>
    ''' Read from TR_Config as numbers that keep their fractions. The half-day rates default to 50,
    ''' 100 and 0 for bands A, B and C, and m_fltTimeRoomIsDays defaults to 0.5.
    ''' </summary>
    Public m_fltCashCheckMax, m_fltHalfDayAddRateA, m_fltHalfDayAddRateB, m_fltHalfDayAddRateC As Double
    Public m_fltInvoiceRate, m_fltOrderLowPayForLine, m_fltRoomRate1, m_fltRoomRate2 As Double
    Public m_fltTimeRoomHourAddValue, m_fltTimeRoomIsDays As Double
    ''' <summary>
    ''' The TR_Config defaults and m_datNightCheckTime all use one fixed base day, so for them only
    ''' the time part carries meaning. m_datServerDate and m_datReportServerDay instead take the
    ''' local clock at load.
    ''' </summary>
    Public m_datCheckOutDefaultTime, m_datDayShowWillGoTime, m_datHalfDayAddTimeA1, m_datHalfDayAddTimeA2 As Date
    Public m_datHalfDayAddTimeB1, m_datHalfDayAddTimeB2, m_datHalfDayAddTimeC1, m_datHalfDayAddTimeC2 As Date
    Public m_datHalfDayNoAddTime1, m_datHalfDayNoAddTime2, m_datMorningEndTime, m_datMorningRoomScoreTime As Date
    Public m_datNightCheckTime, m_datReportServerDay, m_datRoomBookToOKTime, m_datServerDate As Date

    '房态颜色
    Public m_RoomColor As RoomViewColor = New RoomViewColor

    '付款方式(TR_Basic_Item),Item_Text为"*"时不自动打印凭证
    Private m_dsPayForType As DataSet
    '保存参数时写入失败的项数
    Private m_intWriteFailCount As Integer

    '--------------------------------------------------------
    'Purpose:读取本机参数(配置文件)
    '--------------------------------------------------------
    Public Sub LoadParamInfor()
        ' Each item stands alone: an item that cannot be read keeps its default and the rest load.
        On Error Resume Next
        ' Reads each workstation item through ReadStr, ReadBln or ReadLng. Each falls back to the
        ' default given here when the item is missing or unreadable, so a fresh settings file
        ' still yields a complete set of values.
        Dim l_intI As Integer

        ' The trailing separator lets callers append a file name to the folder directly.
        m_strAppPath = Application.StartupPath & System.IO.Path.DirectorySeparatorChar
        m_strComputerName = Environment.MachineName
        m_strComputerIp = "127.0.0.1"
        ' GetHostAddresses can list IPv6 addresses first, so the loop keeps the first IPv4 one.
        ' When the list has none, the loopback value from the previous line stays.
        For Each l_ipAddr As System.Net.IPAddress In System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
            If l_ipAddr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                m_strComputerIp = l_ipAddr.ToString
                Exit For
            End If
        Next
        m_strLockPCSerialNo = GetPCDiskNo()

        '数据库服务器(DBConn也读这两项)
        m_strLocalServerName = ReadStr("LocalServerIP", "127.0.0.1")
        ' An absent password item gives an empty string. ReadStr also returns a stored empty value
        ' as empty, not as the default.
        m_strLocalDBPswd = ReadStr("SERVER_DBPSW", "")
        ' "NO" lets mdlDataBase build the OLE DB string from the two items above when needed.
        m_strConnectionString1 = ReadStr("strConnectionString1", "NO")
        ' Connection string 2 is cleared on each load, so a value set by a caller before reloading
        ' is lost.
        m_strConnectionString2 = ""

        ' ReadLng treats empty or non-numeric text as missing, so "abc" here gives 1. Numeric text
        ' goes through StringToLong, so "2.6" gives 3.
        m_intDataSourceType = ReadLng("intDataSourceType", 1)
        m_strLocalChainNo = ReadStr("strLocalChainNo", "")
        m_strLocalChainName = ReadStr("strLocalChainName", "")
        ' ReadBln passes a True default as "1", so an absent item reads True. A stored "0", "no"
        ' or empty text reads False.
        m_blnLoadCanSelChain = ReadBln("blnLoadCanSelChain", True)
        m_strUserDefUserName = ReadStr("strUserDefUserName", "")
        m_blnReportCanSelChain = ReadBln("blnReportCanSelChain", False)
        m_blnReportFindLongDay = ReadBln("blnReportFindLongDay", False)
        ' Card type, the SMS flag and the city cloud address are among the items SaveParamInfor
        ' writes only when asked for a full save.
        m_intVIPCardType = ReadLng("intVIPCardType", 0)
        m_blnSMS_UseFlg = ReadBln("blnSMS_UseFlg", False)
        m_strCityCloudUrl = ReadStr("strCityCloudUrl", "")
        m_blnSelfRoomViewAutoPrice = ReadBln("blnSelfRoomViewAutoPrice", False)
        m_blnSelfRoomViewRoomNoDoWith = ReadBln("blnSelfRoomViewRoomNoDoWith", False)
        m_intSelfRoomViewCityID = ReadLng("intSelfRoomViewCityID", 0)
        m_intSelfRoomViewFreeSecond = ReadLng("intSelfRoomViewFreeSecond", 30)
        m_intSelfRoomViewSecond = ReadLng("intSelfRoomViewSecond", 10)
        m_strSelfRoomViewFontColor = ReadStr("strSelfRoomViewFontColor", "-16777216")
        m_DBblnCanRemotePayVIP = ReadBln("DBblnCanRemotePayVIP", False)
        m_lngVIPAppVerListNo = ReadLng("lngVIPAppVerListNo", 0)
        m_lngAutoUpdateAppID = ReadLng("lngAutoUpdateAppID", 0)
        ' The three list buffer sizes default to 100 and belong to the full-save group as well.
        m_lngCustomListBuffer = ReadLng("lngCustomListBuffer", 100)
        m_lngHisCustomListBuffer = ReadLng("lngHisCustomListBuffer", 100)
        m_lngUsedListBuffer = ReadLng("lngUsedListBuffer", 100)
        ' The current chain and the selected chain both start as the local chain.
        ' GetTRConfigFromDB may later replace the current chain name from Chain_Infor, but no
        ' method here changes the chain numbers.
        m_strCurrentChainNo = m_strLocalChainNo
        m_strCurrentChainName = m_strLocalChainName
        m_strSelChainNo = m_strLocalChainNo
        m_strSelChainName = m_strLocalChainName

        m_strManIDCardType = ReadStr("strManIDCardType", "")
        ' The card reader port defaults to 1001 when the item is missing or not numeric.
        m_lngManIDPortNo = ReadLng("lngManIDPortNo", 1001)
        m_blnUseVipSameCityFlag = ReadBln("blnUseVipSameCityFlag", False)
        m_blnPrinterDefPagSize = ReadBln("blnPrinterDefPagSize", False)
        m_strLockServerName = ReadStr("strLockServerName", "")
        m_strLockUserName = ReadStr("strLockUserName", "")
        m_strLockUserPswd = ReadStr("strLockUserPswd", "")
        m_strLockRoomBuild = ReadStr("strLockRoomBuild", "")
        m_strLockType = ReadStr("strLockType", "")
        ' The lock port and baud rate are kept as text, with defaults "1" and "9600". A stored
        ' empty string stays empty rather than taking these defaults.
        m_strLockComPortNo = ReadStr("strLockComPortNo", "1")
        m_strLockBaudRate = ReadStr("strLockBaudRate", "9600")
        m_blnLockHaveUsed = ReadBln("blnLockHaveUsed", False)
        m_intLockHoursBC = ReadLng("intLockHoursBC", 0)
        m_intTelScanType = ReadLng("intTelScanType", 0)
        m_blnBreakFastEnabled = ReadBln("blnBreakFastEnabled", False)
        m_blnBreakFastPrintFlag = ReadBln("blnBreakFastPrintFlag", False)
        m_blnCarParkingEnabled = ReadBln("blnCarParkingEnabled", False)
        m_blnCarParkingPrintFlag = ReadBln("blnCarParkingPrintFlag", False)
        m_strWeiXinPayUrl = ReadStr("strWeiXinPayUrl", "")
        m_blnLoginCanSelUserFlag = ReadBln("blnLoginCanSelUserFlag", True)
        m_blnExitAppShowMsg = ReadBln("blnExitAppShowMsg", True)
        m_blnCheckInAutoManID = ReadBln("blnCheckInAutoManID", False)
        m_blnCheckInAutoSaveID = ReadBln("blnCheckInAutoSaveID", False)
        m_blnCheckInAutoPayFor = ReadBln("blnCheckInAutoPayFor", False)
        m_blnCheckInAutoLock = ReadBln("blnCheckInAutoLock", False)
        m_blnManIDAutoButtonOK = ReadBln("blnManIDAutoButtonOK", False)
        m_blnCheckInAutoPrintOrder = ReadBln("blnCheckInAutoPrintOrder", False)
        m_blnAutoLockAutoCheckIn = ReadBln("blnAutoLockAutoCheckIn", False)
        m_blnRoomVieSelectAutoSited = ReadBln("blnRoomVieSelectAutoSited", False)
        m_blnRoomViewAutoLocal = ReadBln("blnRoomViewAutoLocal", False)
        m_blnRoomViewDBClickShowDubt = ReadBln("blnRoomViewDBClickShowDubt", False)
        m_blnRoomViewFreeTextColor = ReadBln("blnRoomViewFreeTextColor", False)
        m_blnRoomViewOpenAutoCloseAll = ReadBln("blnRoomViewOpenAutoCloseAll", False)
        m_blnRoomViewShowBookLeaveDays = ReadBln("blnRoomViewShowBookLeaveDays", False)
        m_blnRoomViewShowCustomName = ReadBln("blnRoomViewShowCustomName", True)
        m_blnRoomViewShowCustomType = ReadBln("blnRoomViewShowCustomType", False)
        m_blnRoomViewShowManCount = ReadBln("blnRoomViewShowManCount", False)
        m_blnRoomViewShowOrderLeaveVal = ReadBln("blnRoomViewShowOrderLeaveVal", False)
        m_blnRoomViewShowRoomCount = ReadBln("blnRoomViewShowRoomCount", True)
        m_blnRoomViewShowRoomInform = ReadBln("blnRoomViewShowRoomInform", True)
        m_blnRoomViewShowRoomName = ReadBln("blnRoomViewShowRoomName", False)
        m_blnRoomViewShowRoomPrice = ReadBln("blnRoomViewShowRoomPrice", False)
        m_blnRoomViewShowRoomState = ReadBln("blnRoomViewShowRoomState", True)
        m_blnRoomViewShowRoomType = ReadBln("blnRoomViewShowRoomType", True)
        m_blnRoomViewShowStateTemp = ReadBln("blnRoomViewShowStateTemp", True)
        m_blnRoomViewShowStateTools = ReadBln("blnRoomViewShowStateTools", True)
        m_blnRoomViewSizeLocal = ReadBln("blnRoomViewSizeLocal", False)
        ' The fields with suffix 2 are this workstation's cell sizes. The chain-wide
        ' m_intRoomSuitHeight and its siblings come from TR_Config in GetTRConfigFromDB, with the
        ' same defaults 70, 90, 5 and 5.
        m_intRoomSuitHeight2 = ReadLng("intRoomSuitHeight2", 70)
        m_intRoomSuitWidth2 = ReadLng("intRoomSuitWidth2", 90)
        m_intRoomSuitColSpace2 = ReadLng("intRoomSuitColSpace2", 5)
        m_intRoomSuitRowSpace2 = ReadLng("intRoomSuitRowSpace2", 5)
        ' The room view scan interval defaults to 10 and the font size choice to 0.
        m_intRoomViewAutoScanMinutes = ReadLng("intRoomViewAutoScanMinutes", 10)
        m_intRoomViewFontSizeID = ReadLng("intRoomViewFontSizeID", 0)
        m_strRoomViewDefBuildListNo = ReadStr("strRoomViewDefBuildListNo", "")
        m_blnChangeRoomAutoShowFlag = ReadBln("blnChangeRoomAutoShowFlag", False)
        m_blnConsumeAutoShowFlag = ReadBln("blnConsumeAutoShowFlag", False)
        m_blnConsumePrintAutoClose = ReadBln("blnConsumePrintAutoClose", False)
        m_blnCustomPayAutoShowFlag = ReadBln("blnCustomPayAutoShowFlag", False)
        m_blnPayForPrintAutoClose = ReadBln("blnPayForPrintAutoClose", False)
        m_blnPrepayAutoShowFlag = ReadBln("blnPrepayAutoShowFlag", False)
        m_blnScoreAutoShowPrintFlag = ReadBln("blnScoreAutoShowPrintFlag", False)
        m_intConsumePrintTypeID = ReadLng("intConsumePrintTypeID", 0)
        ' Each print count defaults to 1 when its item is missing or not numeric.
        m_intPrintCountJZD = ReadLng("intPrintCountJZD", 1)
        m_intPrintCountRZDJD = ReadLng("intPrintCountRZDJD", 1)
        m_intPrintCountXFRZ = ReadLng("intPrintCountXFRZ", 1)
        m_intPrintCountYFK = ReadLng("intPrintCountYFK", 1)
        m_strBreakFastAddress = ReadStr("strBreakFastAddress", "")
        m_strBreakFastPrice = ReadStr("strBreakFastPrice", "")
        m_strBreakFastPrinter = ReadStr("strBreakFastPrinter", "")
        m_strBreakFastTelNo = ReadStr("strBreakFastTelNo", "")
        m_strBreakFastTime = ReadStr("strBreakFastTime", "")
        m_strCarParkingAddress = ReadStr("strCarParkingAddress", "")
        m_strCarParkingPrice = ReadStr("strCarParkingPrice", "")
        m_strCarParkingPrinter = ReadStr("strCarParkingPrinter", "")
        m_strCarParkingTelNo = ReadStr("strCarParkingTelNo", "")
        m_strCarParkingTime = ReadStr("strCarParkingTime", "")
        m_strChangeRoomPrinterName = ReadStr("strChangeRoomPrinterName", "")
        m_strCheckInPrinterName = ReadStr("strCheckInPrinterName", "")
        m_strConsumePrinterName = ReadStr("strConsumePrinterName", "")
        m_strCustomPayPrinterName = ReadStr("strCustomPayPrinterName", "")
        m_strPrepayPrinterName = ReadStr("strPrepayPrinterName", "")
        m_strScorePrinterName = ReadStr("strScorePrinterName", "")
        m_strStockInPrinterName = ReadStr("strStockInPrinterName", "")
        m_strStockOutPrinterName = ReadStr("strStockOutPrinterName", "")
        m_strVIPInputPayForPrinter = ReadStr("strVIPInputPayForPrinter", "")
        ' The report print flags all default to False, so a fresh settings file prints none of
        ' these parts.
        m_blnReportPayOtherPrintHang = ReadBln("blnReportPayOtherPrintHang", False)
        m_blnReportPayOtherPrintList = ReadBln("blnReportPayOtherPrintList", False)
        m_blnReportPayOtherPrintPOS = ReadBln("blnReportPayOtherPrintPOS", False)
        m_blnReportPayOtherPrintVIP = ReadBln("blnReportPayOtherPrintVIP", False)
        m_blnReportPayUpPrintBill = ReadBln("blnReportPayUpPrintBill", False)
        m_blnReportPayUpPrintHang = ReadBln("blnReportPayUpPrintHang", False)
        m_blnReportPayUpPrintList = ReadBln("blnReportPayUpPrintList", False)
        m_blnReportPayUpPrintVIP = ReadBln("blnReportPayUpPrintVIP", False)
        m_blnReportPayUpReckCount = ReadBln("blnReportPayUpReckCount", False)
        m_blnReportPayUprPrintPOS = ReadBln("blnReportPayUprPrintPOS", False)
        m_intReportPayUpDefOrderID = ReadLng("intReportPayUpDefOrderID", 0)
        m_blnSalerReportIsReckonTJ = ReadBln("blnSalerReportIsReckonTJ", False)
        m_strHotelDayReportItem = ReadStr("strHotelDayReportItem", "")
        m_strReportBillItemTJ = ReadStr("strReportBillItemTJ", "")
        ' Each key carries its index as a suffix; index 7, for example, reads blnReportCheckFlag7.
        ' These bounds must match the array sizes and the loops in SaveParamInfor.
        For l_intI = 0 To 15
            m_blnReportCheckFlag(l_intI) = ReadBln("blnReportCheckFlag" & l_intI.ToString, False)
        Next l_intI
        For l_intI = 0 To 15
            m_intReportOrderByID(l_intI) = ReadLng("intReportOrderByID" & l_intI.ToString, 0)
        Next l_intI
        ' Index 2 reads blnGuestDesensitize2, which switches on masking for CreateGuestInformPSW
        ' type 2.
        For l_intI = 0 To 3
            m_blnGuestDesensitize(l_intI) = ReadBln("blnGuestDesensitize" & l_intI.ToString, False)
        Next l_intI
        ' Two printer flags under the keys blnPrinterAutoPrint0 and blnPrinterAutoPrint1.
        For l_intI = 0 To 1
            m_blnPrinterAutoPrint(l_intI) = ReadBln("blnPrinterAutoPrint" & l_intI.ToString, False)
        Next l_intI

        '登录后由用户组改写
        m_lngReportFindDays = 31
        ' The server date starts as the local clock, and the report day is today with the time
        ' part dropped.
        m_datServerDate = Now
        m_datReportServerDay = Now.Date
        ' Default night-check time of 04:00 on the fixed base day. GetNightCheckInform replaces it
        ' with the chain's stored time when Chain_Infor has one.
        m_datNightCheckTime = CDate("2010-01-01 04:00:00")
        ' Reset on every load, so a refresh request pending before a reload is dropped.
        m_blnHaveRefreshFormFlag(0) = False

        ' Clears any error left behind by On Error Resume Next, so a caller that checks Err does
        ' not see one from here.
        Err.Clear()
    End Sub

    '--------------------------------------------------------
    'Purpose:保存本机参数到配置文件, p_blnAllItem=True 时连同连接与登录项一起保存
    '--------------------------------------------------------
    Public Function SaveParamInfor(ByVal p_blnAllItem As Boolean) As Boolean
        ' Writes each workstation item through WriteItem. A failed write is counted in
        ' m_intWriteFailCount instead of stopping the method, so one unwritable item does not
        ' block the others. The server items and the connection string read at load are not
        ' written here.
        On Error GoTo L0
        Dim l_intI As Integer
        ' The result stays False when an error jumps to L0.
        SaveParamInfor = False
        ' Reset here because WriteItem only ever increments it.
        m_intWriteFailCount = 0

        ' The chain, login, update and list-buffer items are written only for a full save. A
        ' partial save leaves their stored values in the file as they are.
        If p_blnAllItem Then
            WriteItem("intDataSourceType", m_intDataSourceType)
            WriteItem("strLocalChainNo", m_strLocalChainNo)
            WriteItem("strLocalChainName", m_strLocalChainName)
            WriteItem("blnLoadCanSelChain", m_blnLoadCanSelChain)
            WriteItem("strUserDefUserName", m_strUserDefUserName)
            WriteItem("blnReportCanSelChain", m_blnReportCanSelChain)
            WriteItem("blnReportFindLongDay", m_blnReportFindLongDay)
            WriteItem("intVIPCardType", m_intVIPCardType)
            WriteItem("blnSMS_UseFlg", m_blnSMS_UseFlg)
            WriteItem("strCityCloudUrl", m_strCityCloudUrl)
            WriteItem("blnSelfRoomViewAutoPrice", m_blnSelfRoomViewAutoPrice)
            WriteItem("blnSelfRoomViewRoomNoDoWith", m_blnSelfRoomViewRoomNoDoWith)
            WriteItem("intSelfRoomViewCityID", m_intSelfRoomViewCityID)
            WriteItem("intSelfRoomViewFreeSecond", m_intSelfRoomViewFreeSecond)
            WriteItem("intSelfRoomViewSecond", m_intSelfRoomViewSecond)
            WriteItem("strSelfRoomViewFontColor", m_strSelfRoomViewFontColor)
            WriteItem("DBblnCanRemotePayVIP", m_DBblnCanRemotePayVIP)
            WriteItem("lngVIPAppVerListNo", m_lngVIPAppVerListNo)
            WriteItem("lngAutoUpdateAppID", m_lngAutoUpdateAppID)
            WriteItem("lngCustomListBuffer", m_lngCustomListBuffer)
            WriteItem("lngHisCustomListBuffer", m_lngHisCustomListBuffer)
            WriteItem("lngUsedListBuffer", m_lngUsedListBuffer)
        End If

        ' From here on, items are written on every save. The key names must be spelled exactly as
        ' LoadParamInfor reads them, or the value would be read back as its default.
        WriteItem("strManIDCardType", m_strManIDCardType)
        WriteItem("lngManIDPortNo", m_lngManIDPortNo)
        WriteItem("blnUseVipSameCityFlag", m_blnUseVipSameCityFlag)
        WriteItem("blnPrinterDefPagSize", m_blnPrinterDefPagSize)
        WriteItem("strLockServerName", m_strLockServerName)
        WriteItem("strLockUserName", m_strLockUserName)
        WriteItem("strLockUserPswd", m_strLockUserPswd)
        WriteItem("strLockRoomBuild", m_strLockRoomBuild)
        WriteItem("strLockType", m_strLockType)
        WriteItem("strLockComPortNo", m_strLockComPortNo)
        WriteItem("strLockBaudRate", m_strLockBaudRate)
        WriteItem("blnLockHaveUsed", m_blnLockHaveUsed)
        WriteItem("intLockHoursBC", m_intLockHoursBC)
        WriteItem("intTelScanType", m_intTelScanType)
        WriteItem("blnBreakFastEnabled", m_blnBreakFastEnabled)
        WriteItem("blnBreakFastPrintFlag", m_blnBreakFastPrintFlag)
        WriteItem("blnCarParkingEnabled", m_blnCarParkingEnabled)
        WriteItem("blnCarParkingPrintFlag", m_blnCarParkingPrintFlag)
        ' String items such as this address are written as they are. An empty field writes an
        ' empty value, which ReadStr later returns as empty, not as its default.
        WriteItem("strWeiXinPayUrl", m_strWeiXinPayUrl)
        WriteItem("blnLoginCanSelUserFlag", m_blnLoginCanSelUserFlag)
        WriteItem("blnExitAppShowMsg", m_blnExitAppShowMsg)
        WriteItem("blnCheckInAutoManID", m_blnCheckInAutoManID)
        WriteItem("blnCheckInAutoSaveID", m_blnCheckInAutoSaveID)
        WriteItem("blnCheckInAutoPayFor", m_blnCheckInAutoPayFor)
        WriteItem("blnCheckInAutoLock", m_blnCheckInAutoLock)
        WriteItem("blnManIDAutoButtonOK", m_blnManIDAutoButtonOK)
        WriteItem("blnCheckInAutoPrintOrder", m_blnCheckInAutoPrintOrder)
        WriteItem("blnAutoLockAutoCheckIn", m_blnAutoLockAutoCheckIn)
        WriteItem("blnRoomVieSelectAutoSited", m_blnRoomVieSelectAutoSited)
        WriteItem("blnRoomViewAutoLocal", m_blnRoomViewAutoLocal)
        WriteItem("blnRoomViewDBClickShowDubt", m_blnRoomViewDBClickShowDubt)
        WriteItem("blnRoomViewFreeTextColor", m_blnRoomViewFreeTextColor)
        WriteItem("blnRoomViewOpenAutoCloseAll", m_blnRoomViewOpenAutoCloseAll)
        WriteItem("blnRoomViewShowBookLeaveDays", m_blnRoomViewShowBookLeaveDays)
        WriteItem("blnRoomViewShowCustomName", m_blnRoomViewShowCustomName)
        WriteItem("blnRoomViewShowCustomType", m_blnRoomViewShowCustomType)
        WriteItem("blnRoomViewShowManCount", m_blnRoomViewShowManCount)
        WriteItem("blnRoomViewShowOrderLeaveVal", m_blnRoomViewShowOrderLeaveVal)
        WriteItem("blnRoomViewShowRoomCount", m_blnRoomViewShowRoomCount)
        WriteItem("blnRoomViewShowRoomInform", m_blnRoomViewShowRoomInform)
        WriteItem("blnRoomViewShowRoomName", m_blnRoomViewShowRoomName)
        WriteItem("blnRoomViewShowRoomPrice", m_blnRoomViewShowRoomPrice)
        WriteItem("blnRoomViewShowRoomState", m_blnRoomViewShowRoomState)
        WriteItem("blnRoomViewShowRoomType", m_blnRoomViewShowRoomType)
        WriteItem("blnRoomViewShowStateTemp", m_blnRoomViewShowStateTemp)
        WriteItem("blnRoomViewShowStateTools", m_blnRoomViewShowStateTools)
        WriteItem("blnRoomViewSizeLocal", m_blnRoomViewSizeLocal)
        WriteItem("intRoomSuitHeight2", m_intRoomSuitHeight2)
        WriteItem("intRoomSuitWidth2", m_intRoomSuitWidth2)
        WriteItem("intRoomSuitColSpace2", m_intRoomSuitColSpace2)
        WriteItem("intRoomSuitRowSpace2", m_intRoomSuitRowSpace2)
        WriteItem("intRoomViewAutoScanMinutes", m_intRoomViewAutoScanMinutes)
        WriteItem("intRoomViewFontSizeID", m_intRoomViewFontSizeID)
        WriteItem("strRoomViewDefBuildListNo", m_strRoomViewDefBuildListNo)
        WriteItem("blnChangeRoomAutoShowFlag", m_blnChangeRoomAutoShowFlag)
        WriteItem("blnConsumeAutoShowFlag", m_blnConsumeAutoShowFlag)
        WriteItem("blnConsumePrintAutoClose", m_blnConsumePrintAutoClose)
        WriteItem("blnCustomPayAutoShowFlag", m_blnCustomPayAutoShowFlag)
        WriteItem("blnPayForPrintAutoClose", m_blnPayForPrintAutoClose)
        WriteItem("blnPrepayAutoShowFlag", m_blnPrepayAutoShowFlag)
        WriteItem("blnScoreAutoShowPrintFlag", m_blnScoreAutoShowPrintFlag)
        WriteItem("intConsumePrintTypeID", m_intConsumePrintTypeID)
        WriteItem("intPrintCountJZD", m_intPrintCountJZD)
        WriteItem("intPrintCountRZDJD", m_intPrintCountRZDJD)
        WriteItem("intPrintCountXFRZ", m_intPrintCountXFRZ)
        WriteItem("intPrintCountYFK", m_intPrintCountYFK)
        WriteItem("strBreakFastAddress", m_strBreakFastAddress)
        WriteItem("strBreakFastPrice", m_strBreakFastPrice)
        WriteItem("strBreakFastPrinter", m_strBreakFastPrinter)
        WriteItem("strBreakFastTelNo", m_strBreakFastTelNo)
        WriteItem("strBreakFastTime", m_strBreakFastTime)
        WriteItem("strCarParkingAddress", m_strCarParkingAddress)
        WriteItem("strCarParkingPrice", m_strCarParkingPrice)
        WriteItem("strCarParkingPrinter", m_strCarParkingPrinter)
        WriteItem("strCarParkingTelNo", m_strCarParkingTelNo)
        WriteItem("strCarParkingTime", m_strCarParkingTime)
        WriteItem("strChangeRoomPrinterName", m_strChangeRoomPrinterName)
        WriteItem("strCheckInPrinterName", m_strCheckInPrinterName)
        WriteItem("strConsumePrinterName", m_strConsumePrinterName)
        WriteItem("strCustomPayPrinterName", m_strCustomPayPrinterName)
        WriteItem("strPrepayPrinterName", m_strPrepayPrinterName)
        WriteItem("strScorePrinterName", m_strScorePrinterName)
        WriteItem("strStockInPrinterName", m_strStockInPrinterName)
        WriteItem("strStockOutPrinterName", m_strStockOutPrinterName)
        WriteItem("strVIPInputPayForPrinter", m_strVIPInputPayForPrinter)
        WriteItem("blnReportPayOtherPrintHang", m_blnReportPayOtherPrintHang)
        WriteItem("blnReportPayOtherPrintList", m_blnReportPayOtherPrintList)
        WriteItem("blnReportPayOtherPrintPOS", m_blnReportPayOtherPrintPOS)
        WriteItem("blnReportPayOtherPrintVIP", m_blnReportPayOtherPrintVIP)
        WriteItem("blnReportPayUpPrintBill", m_blnReportPayUpPrintBill)
        WriteItem("blnReportPayUpPrintHang", m_blnReportPayUpPrintHang)
        WriteItem("blnReportPayUpPrintList", m_blnReportPayUpPrintList)
        WriteItem("blnReportPayUpPrintVIP", m_blnReportPayUpPrintVIP)
        WriteItem("blnReportPayUpReckCount", m_blnReportPayUpReckCount)
        WriteItem("blnReportPayUprPrintPOS", m_blnReportPayUprPrintPOS)
        WriteItem("intReportPayUpDefOrderID", m_intReportPayUpDefOrderID)
        WriteItem("blnSalerReportIsReckonTJ", m_blnSalerReportIsReckonTJ)
        WriteItem("strHotelDayReportItem", m_strHotelDayReportItem)
        WriteItem("strReportBillItemTJ", m_strReportBillItemTJ)
        ' These loops use the same suffixed keys and bounds as the load loops.
        For l_intI = 0 To 15
            WriteItem("blnReportCheckFlag" & l_intI.ToString, m_blnReportCheckFlag(l_intI))
        Next l_intI
        For l_intI = 0 To 15
            WriteItem("intReportOrderByID" & l_intI.ToString, m_intReportOrderByID(l_intI))
        Next l_intI
        For l_intI = 0 To 3
            WriteItem("blnGuestDesensitize" & l_intI.ToString, m_blnGuestDesensitize(l_intI))
        Next l_intI
        For l_intI = 0 To 1
            WriteItem("blnPrinterAutoPrint" & l_intI.ToString, m_blnPrinterAutoPrint(l_intI))
        Next l_intI

        ' True only when the count is still zero. For example, two failed writes give False even
        ' though every other item was stored.
        SaveParamInfor = (m_intWriteFailCount = 0)
        Exit Function
' Reached only for an error not caught inside SaveOneConfigItemToFile. The function then returns
' False with the error cleared.
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:保存一项参数到配置文件
    '--------------------------------------------------------
    Public Function SaveOneConfigItemToFile(ByVal p_strItemName As String, ByVal p_strItemValue As String) As Boolean
        On Error GoTo L0
        ' Writes one item to the running program's configuration file through
        ' ConfigModule.SetConfigValue and passes on its result. An exception gives False.
        SaveOneConfigItemToFile = ConfigModule.SetConfigValue(GetConfigFileName(), p_strItemName, p_strItemValue, False)
        Exit Function
L0:
        Err.Clear()
        SaveOneConfigItemToFile = False
    End Function

    '--------------------------------------------------------
    'Purpose:窗体保存一项参数(早餐券/停车券设置),写入配置文件
    '--------------------------------------------------------
    Public Sub SaveOnConfigItem(ByVal p_strItemName As String, ByVal p_strItemValue As String)
        ' Calls SaveOneConfigItemToFile but drops its result, so the calling form is not told
        ' about a failed write.
        SaveOneConfigItemToFile(p_strItemName, p_strItemValue)
    End Sub

    '--------------------------------------------------------
    'Purpose:读取分店参数(TR_Config)及分店信息
    '--------------------------------------------------------
    Public Function GetTRConfigFromDB(ByVal p_strChainNo As String) As Boolean
        ' Loads all TR_Config rows of the chain into a name-to-value dictionary once, then assigns
        ' each field through CfgBln, CfgLng, CfgDbl, CfgDate or CfgStr with its own default. After
        ' an exception it returns False, and the fields assigned so far keep their new values.
        On Error GoTo L0
        Dim l_mds As DataSet
        ' Keys are the trimmed item names. The dictionary's default comparer makes lookups
        ' case-sensitive, so the names below must match the stored names exactly.
        Dim l_colItem As New Dictionary(Of String, String)
        Dim l_intI As Integer
        Dim l_strSql As String
        GetTRConfigFromDB = False

        ' Values are put into the SQL text through SqlText, which doubles single quotes: the data
        ' layer (GetDateSet/RunCommSql) takes SQL text only.
        l_strSql = "SELECT Item_Name,Item_Value FROM TR_Config WHERE Chain_No='" & SqlText(Trim(p_strChainNo)) & "'"
        l_mds = GetDateSet(l_strSql, False, False)
        ' Without an answer from the database the values in memory stay as they are.
        If l_mds Is Nothing Then Exit Function
        ' An answer without a table also leaves the fields unchanged and returns False.
        If l_mds.Tables.Count = 0 Then Exit Function
        ' Copies the rows into the dictionary. A row with a null name is skipped and a null value
        ' is kept as an empty string. A name that occurs twice keeps the later row's value,
        ' because the indexer overwrites.
        For l_intI = 0 To l_mds.Tables(0).Rows.Count - 1
            If Not IsDBNull(l_mds.Tables(0).Rows(l_intI).Item("Item_Name")) Then
                If Not IsDBNull(l_mds.Tables(0).Rows(l_intI).Item("Item_Value")) Then
                    ' Name and value are both trimmed, so a stored " 1 " becomes "1" and counts as
                    ' True in CfgBln.
                    l_colItem(Trim(CStr(l_mds.Tables(0).Rows(l_intI).Item("Item_Name")))) = Trim(CStr(l_mds.Tables(0).Rows(l_intI).Item("Item_Value")))
                Else
                    l_colItem(Trim(CStr(l_mds.Tables(0).Rows(l_intI).Item("Item_Name")))) = ""
                End If
            End If
        Next l_intI
        ' The data set is not needed once its rows are in the dictionary; l_mds is reused for the
        ' chain query below.
        l_mds.Dispose()

        ' An item that is absent gets its default.
        m_blnTimeRoomAutoFlag = CfgBln(l_colItem, "钟点房启用自动计费", False)
        m_blnTimeRoomShowMsg = CfgBln(l_colItem, "钟点房计费显示消息提示", False)
        m_blnTimeRoomAutoDelScore = CfgBln(l_colItem, "钟点房恢复退房删除原房费", False)
        ' A stored "abc" gives the default 4. A stored "4.5" gives 4, because StringToLong rounds
        ' halves to even.
        m_intTimeRoomHours = CfgLng(l_colItem, "钟点房起租时间小时", 4)
        m_intTimeRoomMinuteAsHour = CfgLng(l_colItem, "钟点房超过N分钟按一小时", 30)
        m_fltTimeRoomHourAddValue = CfgDbl(l_colItem, "钟点房超过1小时加收费用", 0)
        ' CfgDbl keeps fractions, so "0.5" stays 0.5 instead of being rounded.
        m_fltTimeRoomIsDays = CfgDbl(l_colItem, "钟点房占用出租天数", 0.5)
        m_blnHalfDayAutoFlag = CfgBln(l_colItem, "半日房费启用自动计算", False)
        m_blnHalfDayShowMsg = CfgBln(l_colItem, "半日房费计费显示消息提示", False)
        ' CfgDate takes stored text that IsDate accepts; any other text keeps the default on the
        ' fixed base day.
        m_datHalfDayNoAddTime1 = CfgDate(l_colItem, "半日房费当日到店不收时间1", "2010-01-01 00:00")
        m_datHalfDayNoAddTime2 = CfgDate(l_colItem, "半日房费当日到店不收时间2", "2010-01-01 06:00")
        ' Bands A, B and C each have a pair of times and a rate. By default A runs from 12:00 to
        ' 18:00 at 50 and B from 18:00 to 23:59 at 100. C has both times at 00:00 and a rate of 0.
        m_datHalfDayAddTimeA1 = CfgDate(l_colItem, "半日房费退房加收时间A1", "2010-01-01 12:00")
        m_datHalfDayAddTimeA2 = CfgDate(l_colItem, "半日房费退房加收时间A2", "2010-01-01 18:00")
        m_fltHalfDayAddRateA = CfgDbl(l_colItem, "半日房费退房加收比例A", 50)
        m_datHalfDayAddTimeB1 = CfgDate(l_colItem, "半日房费退房加收时间B1", "2010-01-01 18:00")
        m_datHalfDayAddTimeB2 = CfgDate(l_colItem, "半日房费退房加收时间B2", "2010-01-01 23:59")
        m_fltHalfDayAddRateB = CfgDbl(l_colItem, "半日房费退房加收比例B", 100)
        m_datHalfDayAddTimeC1 = CfgDate(l_colItem, "半日房费退房加收时间C1", "2010-01-01 00:00")
        m_datHalfDayAddTimeC2 = CfgDate(l_colItem, "半日房费退房加收时间C2", "2010-01-01 00:00")
        m_fltHalfDayAddRateC = CfgDbl(l_colItem, "半日房费退房加收比例C", 0)
        m_fltOrderLowPayForLine = CfgDbl(l_colItem, "房态图账户余额报警线", 0)
        m_blnNightCheckSetSitedDirty = CfgBln(l_colItem, "系统夜审自动更改为住客脏房", False)
        m_blnNightCheckBookCancel = CfgBln(l_colItem, "系统夜审自动取消预订未到", False)
        m_blnNightCheckScoreIsNowTime = CfgBln(l_colItem, "系统夜审房费时间与操作时间一致", False)
        m_datDayShowWillGoTime = CfgDate(l_colItem, "当日预离标识显示时间", "2010-01-01 08:00")
        m_blnMorningCheckInAddDayScore = CfgBln(l_colItem, "住房结算时间前到店当日夜审加房费", False)
        m_blnMorningCheckInAutoFlag = CfgBln(l_colItem, "凌晨入住启用凌晨房价模式", False)
        m_datMorningEndTime = CfgDate(l_colItem, "凌晨房住房结算时间", "2010-01-01 06:00")
        m_blnCheckOutNoScoreAutoAdd = CfgBln(l_colItem, "退房时没有房费自动生成房费", False)
        m_blnCheckOutNoScoreShowMsg = CfgBln(l_colItem, "退房时加收房费显示消息提示", True)
        m_blnCheckOutNoScoreCanInput = CfgBln(l_colItem, "退房时允许手动加收房费", False)
        m_datCheckOutDefaultTime = CfgDate(l_colItem, "入住时默认退房时间", "2010-01-01 12:00")
        m_blnSelRoomSitedFlag = CfgBln(l_colItem, "住客房是否允许排房", False)
        m_blnSelRoomBookFlag = CfgBln(l_colItem, "预订房是否允许排房", True)
        m_blnSelRoomTimeFlag = CfgBln(l_colItem, "钟点房是否允许排房", False)
        m_blnSelRoomDirtyFlag = CfgBln(l_colItem, "退客房是否允许排房", True)
        m_blnSelRoomSelfFlag = CfgBln(l_colItem, "自用房是否允许排房", False)
        m_blnSelRoomRepareFlag = CfgBln(l_colItem, "维修房是否允许排房", False)
        m_blnSelRoomLockFlag = CfgBln(l_colItem, "锁房房是否允许排房", False)
        m_blnCheckInShowBorth = CfgBln(l_colItem, "入住登记时启用生日提醒", False)
        m_blnCheckInNameToCode = CfgBln(l_colItem, "入住登记时以姓名填充标识", False)
        m_blnCheckInCanNoNameSave = CfgBln(l_colItem, "入住登记时允许无姓名保存", False)
        m_blnAutoScanMsgFlag = CfgBln(l_colItem, "自动扫描留言计时提醒", False)
        m_blnAutoScanBookNoCome = CfgBln(l_colItem, "自动扫描预订未到提醒", False)
        m_intAutoScanBookNoComeMinute = CfgLng(l_colItem, "自动扫描预订未到时间", 30)
        m_blnAutoScanCheckOutDayRoom = CfgBln(l_colItem, "自动扫描日租房退房提醒", False)
        m_blnAutoScanCheckOutTimeRoom = CfgBln(l_colItem, "自动扫描钟点房退房提醒", False)
        m_intAutoScanCheckOutMinute = CfgLng(l_colItem, "自动扫描退房提醒时间", 30)
        m_blnAutoScanVIPCancelRoom = CfgBln(l_colItem, "自动扫描会员退房请求", False)
        m_blnAutoScanCancelRoomOkMsg = CfgBln(l_colItem, "自动扫描退房查房完成", False)
        ' These three minute limits default to 10, 10 and 30.
        m_intTempTimeScoreMinute = CfgLng(l_colItem, "账目长生N分钟内为临时帐目", 10)
        m_intTempTimeOrderMinute = CfgLng(l_colItem, "账目长生N分钟内为临时单据", 10)
        m_intTempTimeSitedMinute = CfgLng(l_colItem, "账目长生N分钟内为临时入住", 30)
        m_blnPayForBillAutoList = CfgBln(l_colItem, "预付款单号自动编号", True)
        m_blnReckonBillAutoList = CfgBln(l_colItem, "结账单流水自动编号", True)
        m_blnVIPCheckInNoPswd = CfgBln(l_colItem, "VIP允许不输密码入住", False)
        m_blnVIPCheckInNoCard = CfgBln(l_colItem, "VIP允许无卡入住", False)
        m_blnVIPCustomTypeIsVIPType = CfgBln(l_colItem, "VIP入住以会员类型应用客源类型", False)
        m_blnHaveVIPReckonNoPswd = CfgBln(l_colItem, "VIP已关联会员账号扣款免密码验证", False)
        m_blnCustomTypeIsXYType = CfgBln(l_colItem, "协议以协议类型应用客源类型", False)
        m_blnCustomCheckInPrice = CfgBln(l_colItem, "协议客户入住使用协议价格", False)
        m_blnCustomCheckInPswd = CfgBln(l_colItem, "协议客户入住需密码验证", False)
        m_blnCustomReckonPswd = CfgBln(l_colItem, "协议挂账需要密码验证", False)
        m_intPayForCreditType = CfgLng(l_colItem, "信用卡预授权处理方式", 0)
        m_blnStockBillCanNoOrderNo = CfgBln(l_colItem, "库存单据允许无原始单号", False)
        ' The minute limits in this group all default to 30.
        m_intYCTJTimeReckonNoScore = CfgLng(l_colItem, "超过N分钟结账无费用", 30)
        m_intYCTJTimeReckonModify = CfgLng(l_colItem, "结账N分钟后修改账单", 30)
        m_intYCTJTimeCheckInSetPrice = CfgLng(l_colItem, "入住N分钟后更改房价", 30)
        m_intYCTJTimeCheckInNewRoom = CfgLng(l_colItem, "入住N分钟后宾客换房", 30)
        m_intYCTJTimeCheckModify = CfgLng(l_colItem, "入住N分钟后变更登记", 30)
        m_intYCTJTimeCancelDelay = CfgLng(l_colItem, "超时N分钟后延时退房", 30)
        m_intReportPayUpTypeID = CfgLng(l_colItem, "总台交款报表交款方式", 0)
        m_blnReportPayUpOneUser = CfgBln(l_colItem, "总台交款只交本收银员", False)
        m_blnPayForHaveCredit = CfgBln(l_colItem, "预授权参与余额计算", False)
        m_blnScoreAddCanNotValue = CfgBln(l_colItem, "费用入账时允许金额为零", False)
        m_blnPayForAddCanNotValue = CfgBln(l_colItem, "预付款入账允许无金额", False)
        m_blnOrderConsumeDefAll = CfgBln(l_colItem, "进入账务界面默认所有账目", True)
        m_fltInvoiceRate = CfgDbl(l_colItem, "发票多开手续费税率", 0)
        m_blnAllRoomToLinkRoom = CfgBln(l_colItem, "联房时只允许所有房间联入", False)
        m_blnReckCreditToCash = CfgBln(l_colItem, "客房结账时允许信用卡套现操作", False)
        m_blnRoomPriceCaseOn = CfgBln(l_colItem, "启用节假日价格方案", False)
        m_datRoomBookToOKTime = CfgDate(l_colItem, "预订预排房转正式排房时间", "2010-01-01 18:00")
        m_blnLockClearDo = CfgBln(l_colItem, "启用退房清卡控制", False)
        m_blnCheckInScanBookName = CfgBln(l_colItem, "入住登记时判断姓名预订单", False)
        m_blnPayOtherReSetUserNo = CfgBln(l_colItem, "总台交班自动切换工号", False)
        m_blnPayUpReSetUserNo = CfgBln(l_colItem, "总台交班交款切换工号", False)
        m_blnPayUpAndAutoPayOther = CfgBln(l_colItem, "总台交款后自动提示交班", False)
        m_blnSaveManPhotoToDB = CfgBln(l_colItem, "入住登记时保存身份证照片到服务器", False)
        m_blnReckAutoCalcCash = CfgBln(l_colItem, "结账自动计算剩余现金", False)
        m_lngStockRoomBarToStockMinute = CfgLng(l_colItem, "房吧入账后N分钟后可以结转库存", 60)
        m_blnHisCustomCheckInCreateMsg = CfgBln(l_colItem, "客史入住自动创建备注消息提醒", False)
        m_datMorningRoomScoreTime = CfgDate(l_colItem, "自动凌晨房费入账显示时间", "2010-01-01 06:00")
        m_blnUseRoomAutoSetViewDirty = CfgBln(l_colItem, "启用房间自动除尘清扫功能", False)
        m_blnUseWeiXinAndRoomFlag = CfgBln(l_colItem, "使用微信绑定查询功能", False)
        m_blnCheckInManIDScanFlag = CfgBln(l_colItem, "入住登记时自动判断相同身份证住房", False)
        m_strDefRoomPriceRateName = CfgStr(l_colItem, "默认散客的价格代码", "")
        m_blnCustomUsedPriceCode = CfgBln(l_colItem, "协议客户使用价格代码管理", False)
        m_blnCustomCheckInAutoHang = CfgBln(l_colItem, "协议客户入住时自动生成预付挂账", False)
        m_blnMobileRoomUsedCheckOk = CfgBln(l_colItem, "手机房务管理启用清扫检查房", False)
        m_blnItemAddAutoItemNo = CfgBln(l_colItem, "消费项目维护启用自动编号", False)
        m_blnTempOrderFixFlag = CfgBln(l_colItem, "启用临时账户固定账号", False)
        m_lngNoReckonCanReckonDays = CfgLng(l_colItem, "离未结N天后需要权限结账", 30)
        m_blnCheckInDefPayForFlag = CfgBln(l_colItem, "入住登记界面显示默认押金金额", False)
        m_blnCheckInPayForShow = CfgBln(l_colItem, "入住登记界面显示预付金", False)
        m_blnBookCheckInNoShowMsgBox = CfgBln(l_colItem, "预订接待排房和订房数不一致不提醒消息", False)
        m_blnLastCancelRoomIsManRoom = CfgBln(l_colItem, "单据中最后一个退房的房间做为主账房", False)
        ' The current list numbers are stored as TR_Config items. SaveTRConfigItemToDB can write a
        ' new number under the same item name for the current chain.
        m_lngPayForBillNowListNo = CfgLng(l_colItem, "预付款单号当前流水号", 0)
        m_lngReckonBillNowListNo = CfgLng(l_colItem, "结账单当前流水编号", 0)
        ' Chain-wide cell layout with defaults 70, 90, 5 and 5. The workstation copies with suffix
        ' 2 come from the settings file instead.
        m_intRoomSuitHeight = CfgLng(l_colItem, "房态图中单元格高度", 70)
        m_intRoomSuitWidth = CfgLng(l_colItem, "房态图中单元格宽度", 90)
        m_intRoomSuitColSpace = CfgLng(l_colItem, "房态图中单元格列间距", 5)
        m_intRoomSuitRowSpace = CfgLng(l_colItem, "房态图中单元格行间距", 5)
        m_blnRoomVieShowTogether = CfgBln(l_colItem, "房态图显示关联房关系", False)
        m_blnRoomVieShowTogetherFlag = CfgBln(l_colItem, "房态图显示联房标识号", False)
        ' The default "-1" is ARGB integer text, in the form StringToColor reads.
        m_strRoomViewBackColor = CfgStr(l_colItem, "房态图背景颜色", "-1")

        '分店信息
        l_strSql = "SELECT Chain_Name,Chain_Address FROM Chain_Infor WHERE Chain_No='" & SqlText(Trim(p_strChainNo)) & "'"
        l_mds = GetDateSet(l_strSql, False, False)
        If Not l_mds Is Nothing Then
            If l_mds.Tables.Count > 0 Then
                If l_mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(l_mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        m_strCurrentChainName = Trim(CStr(l_mds.Tables(0).Rows(0).Item("Chain_Name")))
                    End If
                    If Not IsDBNull(l_mds.Tables(0).Rows(0).Item("Chain_Address")) Then
                        m_strCurrentChainAddres = Trim(CStr(l_mds.Tables(0).Rows(0).Item("Chain_Address")))
                    End If
                End If
            End If
            ' Disposed only when the query returned a data set at all.
            l_mds.Dispose()
        End If
        ' Chain_Infor keeps no telephone, fax or short name; they are TR_Config items.
        m_strCurrentChainTelNo = CfgStr(l_colItem, "分店电话", "")
        m_strCurrentChainFaxNo = CfgStr(l_colItem, "分店传真", "")
        ' This must come after the Chain_Infor read. Without a stored short name, it takes the
        ' chain name just loaded, which is the Chain_Infor name when that row exists.
        m_strCurrentChainSimpName = CfgStr(l_colItem, "分店简称", m_strCurrentChainName)

        ' Reads the night-check values for the same chain number. Its result is not checked, so a
        ' missing Chain_Infor row does not make this method return False.
        GetNightCheckInform(p_strChainNo)
        ' The payment types are filtered by m_strCurrentChainNo, not by p_strChainNo. They follow
        ' the current chain even when another chain's settings were just read.
        LoadPayForTypeItem()

        GetTRConfigFromDB = True
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:读取当前分店的一项参数,找到时返回True并放入p_strItemValue
    '--------------------------------------------------------
    Public Function GetTRConfigItemFromDB(ByVal p_strItemName As String, Optional ByRef p_strItemValue As String = "") As Boolean
        ' Looks up one item for m_strCurrentChainNo. It returns True when a row exists, with a
        ' null value given back as an empty string. Without a row, p_strItemValue keeps what the
        ' caller passed in and the result is False. When several rows match, the first one
        ' returned is used.
        On Error GoTo L0
        Dim l_mds As DataSet
        GetTRConfigItemFromDB = False

        l_mds = GetDateSet("SELECT Item_Value FROM TR_Config WHERE Chain_No='" & SqlText(Trim(m_strCurrentChainNo)) & "' AND Item_Name='" & SqlText(Trim(p_strItemName)) & "'", False, False)
        If Not l_mds Is Nothing Then
            If l_mds.Tables.Count > 0 Then
                If l_mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(l_mds.Tables(0).Rows(0).Item("Item_Value")) Then
                        p_strItemValue = ""
                    Else
                        p_strItemValue = Trim(CStr(l_mds.Tables(0).Rows(0).Item("Item_Value")))
                    End If
                    GetTRConfigItemFromDB = True
                End If
            End If
            ' Disposed only when a data set came back, whether or not it held a row.
            l_mds.Dispose()
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:保存当前分店的一项参数
    '--------------------------------------------------------
    Public Function SaveTRConfigItemToDB(ByVal p_strItemName As String, ByVal p_strItemValue As String) As Boolean
        On Error GoTo L0
        ' Chain, name and value are all trimmed before use, so a value with leading or trailing
        ' spaces is stored without them.
        Dim l_strChainNo As String = SqlText(Trim(m_strCurrentChainNo))
        Dim l_strName As String = SqlText(Trim(p_strItemName))
        Dim l_strValue As String = SqlText(Trim(p_strItemValue))
        Dim l_strSql As String

        ' One batch checks for the row, then either updates its value or inserts a new row. The
        ' item ends up with the given value whether or not it existed before, and only the current
        ' chain's row is touched.
        l_strSql = "IF EXISTS (SELECT Item_Name FROM TR_Config WHERE Chain_No='" & l_strChainNo & "' AND Item_Name='" & l_strName & "')"
        l_strSql = l_strSql & " UPDATE TR_Config SET Item_Value='" & l_strValue & "' WHERE Chain_No='" & l_strChainNo & "' AND Item_Name='" & l_strName & "'"
        l_strSql = l_strSql & " ELSE INSERT INTO TR_Config(Chain_No,Item_Name,Item_Value) VALUES('" & l_strChainNo & "','" & l_strName & "','" & l_strValue & "')"
        ' The result is RunCommSql's; an exception gives False.
        SaveTRConfigItemToDB = RunCommSql(l_strSql, True, False, False)
        Exit Function
L0:
        Err.Clear()
        SaveTRConfigItemToDB = False
    End Function

    '--------------------------------------------------------
    'Purpose:分店名称
    '--------------------------------------------------------
    Public Function GetChainNameFromDB(ByVal p_strChainNo As String) As String
        ' Returns the trimmed Chain_Name. It gives an empty string when the chain has no row, the
        ' name is null or an error occurs, and it changes no field.
        On Error GoTo L0
        Dim l_mds As DataSet
        GetChainNameFromDB = ""
        l_mds = GetDateSet("SELECT Chain_Name FROM Chain_Infor WHERE Chain_No='" & SqlText(Trim(p_strChainNo)) & "'", False, False)
        If Not l_mds Is Nothing Then
            If l_mds.Tables.Count > 0 Then
                If l_mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(l_mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        GetChainNameFromDB = Trim(CStr(l_mds.Tables(0).Rows(0).Item("Chain_Name")))
                    End If
                End If
            End If
            l_mds.Dispose()
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:夜审参数(Chain_Infor.NightCheckFlag/NightCheckTime, frmSystemDate 写入)
    '--------------------------------------------------------
    Public Function GetNightCheckInform(ByVal p_strChainNo As String) As Boolean
        ' Sets m_blnNightCheckAutoFlag and m_datNightCheckTime from the chain's Chain_Infor row,
        ' each only when its column is not null. It returns True whenever the row exists, even if
        ' both columns are null and nothing changed.
        On Error GoTo L0
        Dim l_mds As DataSet
        GetNightCheckInform = False
        l_mds = GetDateSet("SELECT NightCheckFlag,NightCheckTime FROM Chain_Infor WHERE Chain_No='" & SqlText(Trim(p_strChainNo)) & "'", False, False)
        If Not l_mds Is Nothing Then
            If l_mds.Tables.Count > 0 Then
                If l_mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(l_mds.Tables(0).Rows(0).Item("NightCheckFlag")) Then
                        ' The flag is True only when the column converts to 1. For example, "1" or
                        ' "1.0" give True, while "0", "2" or non-numeric text give False.
                        m_blnNightCheckAutoFlag = (StringToLong(l_mds.Tables(0).Rows(0).Item("NightCheckFlag").ToString) = 1)
                    End If
                    If Not IsDBNull(l_mds.Tables(0).Rows(0).Item("NightCheckTime")) Then
                        ' Only the time of day is kept, moved onto the same base day as the
                        ' default. A stored 03:30 becomes 03:30:00 on that day, so it lines up
                        ' with the other time fields.
                        m_datNightCheckTime = CDate("2010-01-01 " & CDate(l_mds.Tables(0).Rows(0).Item("NightCheckTime")).ToString("HH:mm:ss"))
                    End If
                    GetNightCheckInform = True
                End If
            End If
            l_mds.Dispose()
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:系统版本与升级地址(VIP_Config, frmSysVerNo 写入)
    '--------------------------------------------------------
    Public Function GetSystemVerNoAndUpdateURL() As Boolean
        ' Reads the VIP_Config row with ListNo 1 into the newest version number, the update
        ' application id and the update address. These are kept apart from m_lngVIPAppVerListNo
        ' and m_lngAutoUpdateAppID read at load, so a caller can compare the two sets.
        On Error GoTo L0
        Dim l_mds As DataSet
        GetSystemVerNoAndUpdateURL = False
        l_mds = GetDateSet("SELECT HotelRoomVerNo,AutoUpdateAppID,AutoUpdateWebUrl FROM VIP_Config WHERE ListNo=1", False, False)
        If Not l_mds Is Nothing Then
            If l_mds.Tables.Count > 0 Then
                If l_mds.Tables(0).Rows.Count > 0 Then
                    ' ToString on a null column gives an empty string. StringToLong turns that
                    ' into 0 and the address becomes empty, so null columns do not raise here.
                    m_lngVIPAppNewVerListNo = StringToLong(l_mds.Tables(0).Rows(0).Item("HotelRoomVerNo").ToString)
                    m_lngAutoUpdateAppIDWeb = StringToLong(l_mds.Tables(0).Rows(0).Item("AutoUpdateAppID").ToString)
                    m_strAutoUpdateWebUrl = Trim(l_mds.Tables(0).Rows(0).Item("AutoUpdateWebUrl").ToString)
                    GetSystemVerNoAndUpdateURL = True
                End If
            End If
            l_mds.Dispose()
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:结账单打印机的"typaper"纸张编号, 没有时为0(打印机默认纸张)
    '--------------------------------------------------------
    Public Function GetPaperSizeID() As Integer
        On Error GoTo L0
        ' A new PrinterSettings starts on the system default printer. The next step points it at
        ' the consume printer only when that name is not blank.
        Dim l_objPrinter As New System.Drawing.Printing.PrinterSettings
        ' Reset first, so a printer without the paper gives 0.
        m_intConsumePaperRowKind = 0
        If Trim(m_strConsumePrinterName).Length > 0 Then
            l_objPrinter.PrinterName = Trim(m_strConsumePrinterName)
        End If
        For Each l_objPaper As System.Drawing.Printing.PaperSize In l_objPrinter.PaperSizes
            ' Paper names are compared trimmed and in lower case, so "TYPaper " also matches. The
            ' first match wins.
            If LCase(Trim(l_objPaper.PaperName)) = "typaper" Then
                m_intConsumePaperRowKind = l_objPaper.RawKind
                Exit For
            End If
        Next
        GetPaperSizeID = m_intConsumePaperRowKind
        Exit Function
L0:
        ' On an error, such as an unknown printer name when its paper sizes are listed, it returns
        ' whatever the field holds: 0 unless a match was already stored.
        Err.Clear()
        GetPaperSizeID = m_intConsumePaperRowKind
    End Function

    '--------------------------------------------------------
    'Purpose:读取付款方式
    '--------------------------------------------------------
    Public Function LoadPayForTypeItem() As Boolean
        ' Reads the payment types of the current chain together with rows whose Chain_No is empty.
        ' The cache is replaced only when the query returned a data set, with the old one disposed
        ' first. On failure the previous cache stays in use.
        On Error GoTo L0
        Dim l_mds As DataSet
        LoadPayForTypeItem = False
        l_mds = GetDateSet("SELECT Item_Name,Item_Text FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & SqlText(Trim(m_strCurrentChainNo)) & "' OR Chain_No='')", False, False)
        If Not l_mds Is Nothing Then
            If Not m_dsPayForType Is Nothing Then m_dsPayForType.Dispose()
            m_dsPayForType = l_mds
            LoadPayForTypeItem = True
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:该付款方式入账后是否自动打印凭证(Item_Text为"*"时不打印)
    '--------------------------------------------------------
    Public Function GetPayForTypeAutoPrint(ByVal p_strPayForType As String) As Boolean
        On Error GoTo L0
        Dim l_intI As Integer
        ' The result starts as True, so an unknown payment type, a cache that cannot be loaded, or
        ' an error all mean printing.
        GetPayForTypeAutoPrint = True
        ' Loads the cache on first use; after ReleaseMe this reloads it.
        If m_dsPayForType Is Nothing Then LoadPayForTypeItem()
        If m_dsPayForType Is Nothing Then Exit Function
        If m_dsPayForType.Tables.Count = 0 Then Exit Function
        For l_intI = 0 To m_dsPayForType.Tables(0).Rows.Count - 1
            ' Names are compared trimmed and case-sensitively. The first matching row decides, and
            ' later duplicates are ignored.
            If Trim(m_dsPayForType.Tables(0).Rows(l_intI).Item("Item_Name").ToString) = Trim(p_strPayForType) Then
                ' Only an Item_Text of exactly "*" after trimming turns printing off. A null text
                ' reads as empty and prints.
                GetPayForTypeAutoPrint = (Trim(m_dsPayForType.Tables(0).Rows(l_intI).Item("Item_Text").ToString) <> "*")
                Exit Function
            End If
        Next l_intI
        Exit Function
L0:
        Err.Clear()
    End Function

    '--------------------------------------------------------
    'Purpose:更新本机在线时间(TR_WorkPC_List, 本机有登记时)
    '--------------------------------------------------------
    Public Function UpdatePCOnLineTime() As Boolean
        On Error GoTo L0
        Dim l_strSql As String
        ' Stamps the row with the database server's own GETDATE time, together with this host's IP
        ' and the user name.
        l_strSql = "UPDATE TR_WorkPC_List SET LastInTime=GETDATE(),LastInIP='" & SqlText(Trim(m_strComputerIp)) & "',LastInName='" & SqlText(Trim(m_strUserName)) & "'"
        ' The row is found by m_strLockPCSerialNo, so a workstation without a row in
        ' TR_WorkPC_List changes nothing in the table.
        l_strSql = l_strSql & " WHERE PCSerialNo='" & SqlText(m_strLockPCSerialNo) & "'"
        ' The result is RunCommSql's; an exception gives False.
        UpdatePCOnLineTime = RunCommSql(l_strSql, False, True, False)
        Exit Function
L0:
        Err.Clear()
        UpdatePCOnLineTime = False
    End Function

    '--------------------------------------------------------
    'Purpose:宾客信息脱敏, p_intType: 0姓名 1证件号 2手机号 3地址 (m_blnGuestDesensitize 开启时)
    '--------------------------------------------------------
    Public Function CreateGuestInformPSW(ByVal p_intType As Integer, ByVal p_strText As String) As String
        ' Masks one guest field by type, but only when m_blnGuestDesensitize has that type
        ' switched on. A type outside 0 to 3, a switched-off type or blank text returns the input
        ' unchanged and untrimmed. Masked output is built from the trimmed text.
        On Error GoTo L0
        Dim l_strText As String = Trim(p_strText)
        CreateGuestInformPSW = p_strText
        If p_intType < 0 Or p_intType > 3 Then Exit Function
        If m_blnGuestDesensitize(p_intType) = False Then Exit Function
        If l_strText.Length = 0 Then Exit Function
        ' The masks are the ones frmManIDReader applies to a card it reads.
        Select Case p_intType
            Case 0
                ' A three-character name "ABC" becomes "A*C". A name of one or two characters
                ' keeps only its first character plus one star, so "AB" gives "A*".
                If l_strText.Length > 2 Then
                    CreateGuestInformPSW = Mid(l_strText, 1, 1) & "*" & Mid(l_strText, l_strText.Length, 1)
                Else
                    CreateGuestInformPSW = Mid(l_strText, 1, 1) & "*"
                End If
            Case 1
                ' Longer than 7 characters keeps the first 4, then eight stars, then the last 3.
                ' An 18-character number keeps characters 1 to 4 and 16 to 18, because Mid from
                ' position length minus 2 returns three characters. Up to 7 characters gives the
                ' first character and eight stars.
                If l_strText.Length > 7 Then
                    CreateGuestInformPSW = Mid(l_strText, 1, 4) & "********" & Mid(l_strText, l_strText.Length - 2)
                Else
                    CreateGuestInformPSW = Mid(l_strText, 1, 1) & "********"
                End If
            Case 2
                ' Longer than 7 characters keeps the first 3, then four stars, then the last 4
                ' (Mid from length minus 3). An 11-digit number keeps characters 1 to 3 and 8 to
                ' 11. Otherwise it gives the first character and four stars.
                If l_strText.Length > 7 Then
                    CreateGuestInformPSW = Mid(l_strText, 1, 3) & "****" & Mid(l_strText, l_strText.Length - 3)
                Else
                    CreateGuestInformPSW = Mid(l_strText, 1, 1) & "****"
                End If
            Case 3
                ' Keeps up to the first 10 characters and appends nine stars. An address of 10
                ' characters or fewer is therefore shown in full, followed by the stars.
                CreateGuestInformPSW = Mid(l_strText, 1, 10) & "*********"
        End Select
        Exit Function
L0:
        ' On an error, the untrimmed input assigned at the start is returned.
        Err.Clear()
    End Function

    Public Sub ReleaseMe()
        ' Frees the cached payment types and clears the reference, so a later
        ' GetPayForTypeAutoPrint reloads them from the database.
        On Error Resume Next
        If Not m_dsPayForType Is Nothing Then
            m_dsPayForType.Dispose()
            m_dsPayForType = Nothing
        End If
        Err.Clear()
    End Sub

    '空或非数字为0
    Public Function StringToDouble(ByVal p_strValue As String) As Double
        On Error GoTo L0
        StringToDouble = 0
        ' IsNumeric guards CDbl, and any conversion error still ends at L0 with 0.
        If IsNumeric(Trim(p_strValue)) Then StringToDouble = CDbl(Trim(p_strValue))
        Exit Function
L0:
        Err.Clear()
        StringToDouble = 0
    End Function

    '空或非数字为0
    Public Function StringToLong(ByVal p_strValue As String) As Long
        On Error GoTo L0
        StringToLong = 0
        ' Converts through Double, then CLng, so fractions round to the nearest integer with
        ' halves to even. "2.5" gives 2, "3.5" gives 4 and "-1.6" gives -2. A value outside the
        ' Long range raises and returns 0.
        If IsNumeric(Trim(p_strValue)) Then StringToLong = CLng(CDbl(Trim(p_strValue)))
        Exit Function
L0:
        Err.Clear()
        StringToLong = 0
    End Function

    '空或非日期为最小日期
    Public Function StringToDate(ByVal p_strValue As String) As Date
        On Error GoTo L0
        ' Date.MinValue is the result for empty or non-date text, so callers can test for it as no
        ' date.
        StringToDate = Date.MinValue
        If IsDate(Trim(p_strValue)) Then StringToDate = CDate(Trim(p_strValue))
        Exit Function
L0:
        Err.Clear()
        StringToDate = Date.MinValue
    End Function

    '颜色以ARGB整数文本保存, 空或错误为白色
    Public Function StringToColor(ByVal p_strValue As String) As System.Drawing.Color
        On Error GoTo L0
        StringToColor = System.Drawing.Color.White
        ' Numeric text is an ARGB integer for Color.FromArgb. A fraction is rounded by CInt, and a
        ' value outside the Integer range raises and gives White.
        If IsNumeric(Trim(p_strValue)) Then StringToColor = System.Drawing.Color.FromArgb(CInt(Trim(p_strValue)))
        Exit Function
L0:
        Err.Clear()
        StringToColor = System.Drawing.Color.White
    End Function

    '======== 内部 ========
    Private Function GetConfigFileName() As String
        ' Path of the running program's own configuration file from the application domain; every
        ' settings read and write here goes to this file.
        Return AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
    End Function

    Private Function ReadStr(ByVal p_strKey As String, ByVal p_strDefault As String) As String
        ' Falls back to the default when GetConfigValue returns Nothing or raises. A stored empty
        ' string is returned as empty, not as the default.
        On Error GoTo L0
        Dim l_objValue As Object
        ReadStr = p_strDefault
        l_objValue = ConfigModule.GetConfigValue(GetConfigFileName(), p_strKey, False)
        If Not l_objValue Is Nothing Then ReadStr = CStr(l_objValue)
        Exit Function
L0:
        Err.Clear()
        ReadStr = p_strDefault
    End Function

    Private Function ReadBln(ByVal p_strKey As String, ByVal p_blnDefault As Boolean) As Boolean
        ' The default is passed as "1" or "0", so a missing item reads back as the default. A
        ' stored "1" or any casing of "true" gives True; anything else, including "yes" and empty
        ' text, gives False.
        Dim l_strValue As String = Trim(ReadStr(p_strKey, IIf(p_blnDefault, "1", "0")))
        Return (l_strValue = "1" Or LCase(l_strValue) = "true")
    End Function

    Private Function ReadLng(ByVal p_strKey As String, ByVal p_lngDefault As Long) As Long
        ' Reads with an empty default, so a missing item fails IsNumeric and the given default is
        ' returned. "15" gives 15, while "" or "x" give the default.
        Dim l_strValue As String = Trim(ReadStr(p_strKey, ""))
        If IsNumeric(l_strValue) Then Return StringToLong(l_strValue)
        Return p_lngDefault
    End Function

    Private Sub WriteItem(ByVal p_strKey As String, ByVal p_objValue As Object)
        ' Booleans are written as "1" or "0", the form both ReadBln and CfgBln accept. Nothing
        ' becomes an empty string and other values go through CStr, so 9600 is written as "9600".
        Dim l_strValue As String = ""
        If TypeOf p_objValue Is Boolean Then
            l_strValue = IIf(CBool(p_objValue), "1", "0")
        ElseIf Not p_objValue Is Nothing Then
            l_strValue = CStr(p_objValue)
        End If
        ' Each False from SaveOneConfigItemToFile adds one to the count that SaveParamInfor checks
        ' at its end.
        If Not SaveOneConfigItemToFile(p_strKey, l_strValue) Then m_intWriteFailCount = m_intWriteFailCount + 1
    End Sub

    Private Function CfgStr(ByVal p_colItem As Dictionary(Of String, String), ByVal p_strName As String, ByVal p_strDefault As String) As String
        ' Returns the stored value even when it is empty (a null in the table was kept as empty);
        ' only an absent item takes the default.
        If p_colItem.ContainsKey(p_strName) Then Return p_colItem(p_strName)
        Return p_strDefault
    End Function

    Private Function CfgBln(ByVal p_colItem As Dictionary(Of String, String), ByVal p_strName As String, ByVal p_blnDefault As Boolean) As Boolean
        ' Only the exact text "1" counts as True. An item present with "true", "0" or empty text
        ' is False, and only an absent item takes the default.
        If p_colItem.ContainsKey(p_strName) Then Return (p_colItem(p_strName) = "1")
        Return p_blnDefault
    End Function

    Private Function CfgLng(ByVal p_colItem As Dictionary(Of String, String), ByVal p_strName As String, ByVal p_lngDefault As Long) As Long
        ' A present but non-numeric value, such as empty text, falls back to the default. Numeric
        ' text goes through StringToLong and its rounding.
        If p_colItem.ContainsKey(p_strName) Then
            If IsNumeric(p_colItem(p_strName)) Then Return StringToLong(p_colItem(p_strName))
        End If
        Return p_lngDefault
    End Function

    Private Function CfgDbl(ByVal p_colItem As Dictionary(Of String, String), ByVal p_strName As String, ByVal p_fltDefault As Double) As Double
        ' Same fallback as CfgLng, but the value keeps its fraction through StringToDouble.
        If p_colItem.ContainsKey(p_strName) Then
            If IsNumeric(p_colItem(p_strName)) Then Return StringToDouble(p_colItem(p_strName))
        End If
        Return p_fltDefault
    End Function

    Private Function CfgDate(ByVal p_colItem As Dictionary(Of String, String), ByVal p_strName As String, ByVal p_strDefault As String) As Date
        ' Stored text that IsDate rejects falls back to the default, which the callers here always
        ' pass as parseable date text.
        If p_colItem.ContainsKey(p_strName) Then
            If IsDate(p_colItem(p_strName)) Then Return CDate(p_colItem(p_strName))
        End If
        Return CDate(p_strDefault)
    End Function

    ' Doubles single quotes for a value put into SQL text (the data layer takes SQL text only).
    Private Function SqlText(ByVal p_strValue As String) As String
        ' A Nothing value gives an empty string, so the SQL compares with '' instead of raising.
        If p_strValue Is Nothing Then Return ""
        Return p_strValue.Replace("'", "''")
    End Function

End Class
