' The program's main window, missing from the first commit and written from what its callers need:
' an MDI container that runs the startup licence check, shows the login, starts the updater when a newer
' version is published, and opens each job's root form from its menu (a window as an MDI child, a
' dialog with ShowDialog).
Public Class frmMain
    ' A start that ends (refused, the login cancelled, the updater started) closes the window once it
    ' is shown: a close during Load disposes it while Mono's application framework goes on to show it.
    Private m_blnEndOnShown As Boolean

    ''' <summary>
    ''' Load runs the whole startup in order: licence check, login, update check, chain
    ''' configuration, character conversion, caption and menu. Each early exit sets m_blnEndOnShown
    ''' and returns before CreateMainMenu, so a start that ends never offers any job.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before any other step, so the shared reference points at this window for everything
        ' startup calls afterwards.
        main_Form = Me
        '启动时控次数
        If Not GetKeyFromServer() Then
            main_blnHaveLinkToSystem = True
            MsgBox("系统授权验证失败，无法启动系统，请与软件提供商联系！", MsgBoxStyle.Exclamation, "授权提示")
            m_blnEndOnShown = True
            Exit Sub
        End If
        ' The login is modal, so the lines below run only after it has closed.
        Dim objFrm As New frmLogin
        objFrm.ShowDialog()
        main_blnHaveLinkToSystem = True
        ' Startup goes on only when the login has set its m_blnUpdateFlag; closing it any other
        ' way ends the program once the window is shown. The login form is disposed on both paths.
        If Not objFrm.m_blnUpdateFlag Then
            objFrm.Dispose()
            m_blnEndOnShown = True
            Exit Sub
        End If
        objFrm.Dispose()
        ' When an update is started, RunAutoUpdate has already set m_blnEndOnShown, so Load just
        ' stops here.
        If RunAutoUpdate() Then Exit Sub
        ' The configuration is read for the current chain, trimmed, before the conversion, caption
        ' and menu that follow are set up.
        main_ParamList.GetTRConfigFromDB(Trim(main_ParamList.m_strCurrentChainNo))
        Call StartGBConv()
        ' The chain name and user name are appended to the designer caption, so a caption "Hotel"
        ' becomes "Hotel - <chain> - <user>".
        Me.Text = Me.Text + " - " + main_ParamList.m_strSelChainName + " - " + main_ParamList.m_strUserName
        ' Built last, so the menus exist only after every startup step above has passed.
        Call CreateMainMenu()
    End Sub

    '自动升级:发布了新版本时先更新AutoUpdate.exe,再由它升级本系统并退出
    Private Function RunAutoUpdate() As Boolean
        ' The version number and update address are fetched first, the updater executable is
        ' refreshed next, and only then is the published version checked. ScanAutoUpdateFile
        ' returning True means the program must end.
        main_ParamList.GetSystemVerNoAndUpdateURL()
        AutoUpdateToolExeFile()
        If ScanAutoUpdateFile() Then
            m_blnEndOnShown = True
            Return True
        End If
        ' False lets Load continue with the normal startup.
        Return False
    End Function

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Closing here also raises FormClosed, so the release calls there run on every ended start
        ' as well as on a normal exit.
        If m_blnEndOnShown Then Me.Close()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Conversion is released before the system, the reverse of the order in which Load sets
        ' them up.
        Call ReleaseGBConv()
        Call ReleaseSystem()
    End Sub

    ''' <summary>
    ''' Builds six top-level menus, left to right. Most entries go through AddMenuItem and open
    ''' their form by type. The few added with DropDownItems.Add call their own handler, because
    ''' that form needs a flag or a constructor argument set before it is shown, which OpenRootForm
    ''' cannot do.
    ''' </summary>
    Private Sub CreateMainMenu()
        Dim objMenu As ToolStripMenuItem
        objMenu = AddMenu("前台接待")
        AddMenuItem(objMenu, "预订管理", GetType(frmBookManage), False)
        ' True marks a dialog: it is opened modally and a new instance is made on every click,
        ' unlike the windows, which are reused.
        AddMenuItem(objMenu, "宾客资料查询", GetType(frmOrderFindMan), True)
        AddMenuItem(objMenu, "客房实时房态图", GetType(frmRoomStateView), False)
        AddMenuItem(objMenu, "在住单据管理", GetType(frmSitedManage), False)
        objMenu = AddMenu("收银账务")
        AddMenuItem(objMenu, "单据管理", GetType(frmBillDoc), False)
        AddMenuItem(objMenu, "现金支出管理", GetType(frmCashOutList), False)
        AddMenuItem(objMenu, "发票开票记录", GetType(frmInvoiceList), False)
        AddMenuItem(objMenu, "现金收入统计表", GetType(frmReportCashTJ), False)
        AddMenuItem(objMenu, "收款记录表", GetType(frmReportPayMentList), False)
        ' Both front-desk shift entries open their form with its new flag set, through the
        ' handlers below.
        objMenu.DropDownItems.Add("总台交班", Nothing, AddressOf RPS_MenuPayOther)
        objMenu.DropDownItems.Add("总台交款", Nothing, AddressOf RPS_MenuPayUp)
        AddMenuItem(objMenu, "总台交班记录表", GetType(frmReportPayOtherList), False)
        AddMenuItem(objMenu, "总台交款记录表", GetType(frmReportPayUpList), False)
        AddMenuItem(objMenu, "前台结账项目明细表", GetType(frmReportReckonList), False)
        AddMenuItem(objMenu, "前台结账记录表", GetType(frmReportReckonTJ), False)
        AddMenuItem(objMenu, "总台收款明细表", GetType(frmReportScoreTJList), False)
        AddMenuItem(objMenu, "预授权操作记录表", GetType(frmRoomCreditPreList), False)
        objMenu.DropDownItems.Add("临时账户", Nothing, AddressOf RPS_MenuOrderTemp)
        objMenu = AddMenu("营业报表")
        AddMenuItem(objMenu, "部门营业报表V56", GetType(frmGPCommPosReport), False)
        AddMenuItem(objMenu, "部门营业报表T6", GetType(frmGPDepartReport), False)
        AddMenuItem(objMenu, "餐饮营业报表V56", GetType(frmGPMealReport), False)
        AddMenuItem(objMenu, "桑拿营业报表V56", GetType(frmGPSnReport), False)
        AddMenuItem(objMenu, "异常情况统计分析表", GetType(frmReportAbnormalList), False)
        AddMenuItem(objMenu, "营业项目统计", GetType(frmReportBillItemTJ), False)
        AddMenuItem(objMenu, "宾客账目余额表", GetType(frmReportBillValue), False)
        AddMenuItem(objMenu, "客房入住明细表", GetType(frmReportCheckInList), False)
        AddMenuItem(objMenu, "入住房价审核表", GetType(frmReportCheckInPrice), False)
        AddMenuItem(objMenu, "当日退房宾客表", GetType(frmReportDayCheckOut), False)
        AddMenuItem(objMenu, "当日到店宾客表", GetType(frmReportDayComeIn), False)
        AddMenuItem(objMenu, "当日进退宾客表", GetType(frmReportDayComeInOut), False)
        AddMenuItem(objMenu, "总台押金明细表", GetType(frmReportDispotList), False)
        AddMenuItem(objMenu, "宾客住店信息排行表", GetType(frmReportGuestSitedPHB), False)
        AddMenuItem(objMenu, "酒店营业日报表", GetType(frmReportHotelDayReport), False)
        AddMenuItem(objMenu, "集团统计报表", GetType(frmReportHotelGroupTJ), False)
        AddMenuItem(objMenu, "酒店营业月报表", GetType(frmReportHotelMonthReport), False)
        AddMenuItem(objMenu, "试算平衡表", GetType(frmReportHotelPHB), False)
        AddMenuItem(objMenu, "试算平衡表月报", GetType(frmReportHotelPHBMonth), False)
        AddMenuItem(objMenu, "酒店经营业绩统计表", GetType(frmReportHotelSource), False)
        AddMenuItem(objMenu, "酒店营业年报表", GetType(frmReportHotelYearReport), False)
        AddMenuItem(objMenu, "夜审住客明细表", GetType(frmReportNightSitedList), False)
        AddMenuItem(objMenu, "宾客换房记录表", GetType(frmReportRoomChangeList), False)
        AddMenuItem(objMenu, "客房在住宾客表", GetType(frmReportRoomNowSitedList), False)
        AddMenuItem(objMenu, "房价更改记录表", GetType(frmReportRoomPriceList), False)
        AddMenuItem(objMenu, "住房明细查询表", GetType(frmReportRoomSitedList), False)
        AddMenuItem(objMenu, "当前房态统计表", GetType(frmReportRoomStateTJ), False)
        AddMenuItem(objMenu, "房型出租统计表", GetType(frmReportRoomTypeTJ), False)
        AddMenuItem(objMenu, "住房统计明细表", GetType(frmReportSiteRoomList), False)
        AddMenuItem(objMenu, "入住接待明细表", GetType(frmReportSiteRoomListB), False)
        AddMenuItem(objMenu, "住房统计汇总表", GetType(frmReportSiteRoomSum), False)
        AddMenuItem(objMenu, "住房统计分析表", GetType(frmReportSiteRoomTJ), False)
        AddMenuItem(objMenu, "员工营业考核统计表", GetType(frmReportUserJobTJ), False)
        objMenu = AddMenu("后勤管理")
        AddMenuItem(objMenu, "早餐券记录表", GetType(frmBreakFastList), False)
        AddMenuItem(objMenu, "早餐统计表", GetType(frmBreakFastTJ), False)
        AddMenuItem(objMenu, "房务查房确认记录表", GetType(frmCancelRoomCheckOkList), False)
        AddMenuItem(objMenu, "配送项目管理", GetType(frmCGSItemList), False)
        AddMenuItem(objMenu, "配送申请管理", GetType(frmGMSOrderInform), False)
        AddMenuItem(objMenu, "集团配送统计分析表", GetType(frmGMSReport), False)
        AddMenuItem(objMenu, "物品寄存管理", GetType(frmGoodCheckList), False)
        AddMenuItem(objMenu, "出租物品管理", GetType(frmLendOutItem), False)
        AddMenuItem(objMenu, "物品出租管理", GetType(frmLendOutList), False)
        AddMenuItem(objMenu, "遗失物品管理", GetType(frmLostItemList), False)
        AddMenuItem(objMenu, "工程维护管理", GetType(frmMaintainList), False)
        AddMenuItem(objMenu, "停车券记录表", GetType(frmParkingList), False)
        AddMenuItem(objMenu, "停车场收费减免操作", GetType(frmParkSubHour), True)
        AddMenuItem(objMenu, "房吧统计报表", GetType(frmReportRoomBar), False)
        AddMenuItem(objMenu, "房态更改记录表", GetType(frmReportRoomStateList), False)
        AddMenuItem(objMenu, "客房维修管理", GetType(frmRoomFaultList), False)
        AddMenuItem(objMenu, "库存单据管理", GetType(frmStockBill), False)
        AddMenuItem(objMenu, "供应商信息管理", GetType(frmStockCompany), False)
        AddMenuItem(objMenu, "布草消耗管理", GetType(frmStockConsumable), False)
        AddMenuItem(objMenu, "移库单管理", GetType(frmStockMoveBill), False)
        AddMenuItem(objMenu, "进销存报表", GetType(frmStockRepInOutTJ), False)
        AddMenuItem(objMenu, "入库信息统计表", GetType(frmStockRepInTJ), False)
        AddMenuItem(objMenu, "出库信息统计表", GetType(frmStockRepOutTJ), False)
        AddMenuItem(objMenu, "库存查询表", GetType(frmStockRepSumAll), False)
        AddMenuItem(objMenu, "房吧库存消耗结转", GetType(frmStockRoomBarCheck), False)
        objMenu = AddMenu("客户营销")
        AddMenuItem(objMenu, "中介公司信息", GetType(frmAgencyInform), False)
        AddMenuItem(objMenu, "黑名单信息管理", GetType(frmBlackList), False)
        AddMenuItem(objMenu, "协议客户管理", GetType(frmCustomInform), False)
        AddMenuItem(objMenu, "客史档案管理", GetType(frmHisCustom), False)
        AddMenuItem(objMenu, "会议室管理", GetType(frmMeetingRoom), False)
        AddMenuItem(objMenu, "会议信息管理", GetType(frmMeetintBill), False)
        AddMenuItem(objMenu, "消息留言信息管理", GetType(frmMessageList), False)
        AddMenuItem(objMenu, "客源结构分析表", GetType(frmReportCustomTypeTJ), False)
        AddMenuItem(objMenu, "营销员业绩报表", GetType(frmReportSalerJobTJ), False)
        AddMenuItem(objMenu, "会员充值报告", GetType(frmReportVIPPayForList), False)
        ' This report takes a constructor argument, so it is opened by RPS_MenuConsumeDubtVIP and
        ' not by type.
        objMenu.DropDownItems.Add("会员往来账目明细表", Nothing, AddressOf RPS_MenuConsumeDubtVIP)
        AddMenuItem(objMenu, "短信发送", GetType(frmSMSSendEdit), True)
        AddMenuItem(objMenu, "退房请求记录表", GetType(frmVIPRoomCancelList), False)
        AddMenuItem(objMenu, "电子券管理", GetType(frmVoucherList), False)
        AddMenuItem(objMenu, "微信商城项目统计", GetType(frmWXReportItemTJ), False)
        objMenu = AddMenu("系统设置")
        AddMenuItem(objMenu, "关于", GetType(frmAbout), False)
        AddMenuItem(objMenu, "手机端信息设置", GetType(frmAppConfig), False)
        AddMenuItem(objMenu, "基础信息设置", GetType(frmBasicType), True)
        AddMenuItem(objMenu, "客房楼栋信息设置", GetType(frmBuild), True)
        AddMenuItem(objMenu, "审核申请记录表", GetType(frmCheckItemList), False)
        AddMenuItem(objMenu, "系统参数配置", GetType(frmConfig), True)
        AddMenuItem(objMenu, "消费项目管理", GetType(frmItemList), False)
        AddMenuItem(objMenu, "系统权限管理", GetType(frmLoginLimit), True)
        AddMenuItem(objMenu, "更改登录密码", GetType(frmLoginPswd), True)
        AddMenuItem(objMenu, "系统用户管理", GetType(frmLoginUser), True)
        AddMenuItem(objMenu, "夜审处理", GetType(frmNightCheck), False)
        AddMenuItem(objMenu, "客房批量添加", GetType(frmRoomInfromAdd), True)
        AddMenuItem(objMenu, "客房信息设置", GetType(frmRoomInform), False)
        AddMenuItem(objMenu, "折扣类型设置", GetType(frmRoomRateList), False)
        AddMenuItem(objMenu, "客房类型设置", GetType(frmRoomType), False)
        AddMenuItem(objMenu, "房型展示", GetType(frmSelfRoomPhoto), True)
        AddMenuItem(objMenu, "自助选房系统", GetType(frmSelfRoomView), True)
        AddMenuItem(objMenu, "会员折扣价格定义", GetType(frmVipRoomTypePrice), False)
        AddMenuItem(objMenu, "工作站信息管理", GetType(frmWorkPCList), False)
    End Sub

    Private Function AddMenu(ByVal strCaption As String) As ToolStripMenuItem
        ' Assigning to the function name sets the return value, so the caller gets the same item
        ' that was just added to the menu strip.
        AddMenu = New ToolStripMenuItem(strCaption)
        MenuStrip1.Items.Add(AddMenu)
    End Function

    Private Sub AddMenuItem(ByVal objMenu As ToolStripMenuItem, ByVal strCaption As String, ByVal objType As Type, ByVal blnDialog As Boolean)
        Dim objItem As New ToolStripMenuItem(strCaption)
        ' The tag is a two-element array, type first and dialog flag second. MenuItem_Click reads
        ' it back by those positions, so the order must stay the same.
        objItem.Tag = New Object() {objType, blnDialog}
        AddHandler objItem.Click, AddressOf MenuItem_Click
        objMenu.DropDownItems.Add(objItem)
    End Sub

    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only items made by AddMenuItem are wired to this handler, so the tag is always the array
        ' set there.
        Dim objTag() As Object = CType(CType(sender, ToolStripMenuItem).Tag, Object())
        Call OpenRootForm(CType(objTag(0), Type), CBool(objTag(1)))
    End Sub

    '''<summary>Opens a root form as the menu does: a window once as an MDI child, a dialog modally.</summary>
    Public Function OpenRootForm(ByVal objType As Type, ByVal blnDialog As Boolean) As Form
        ' A failure, such as a constructor that throws or a type that is not a Form, shows the
        ' error text and returns Nothing.
        On Error GoTo ErrorHandler
        Dim frmChild As Form
        If blnDialog Then
            frmChild = CType(Activator.CreateInstance(objType), Form)
            ' ShowDialog blocks until the dialog closes. The form is then disposed, and the
            ' reference returned is to the disposed form.
            frmChild.ShowDialog()
            frmChild.Dispose()
            Return frmChild
        End If
        ' An open child of exactly this type is brought forward instead of creating a second one,
        ' so each windowed job has at most one window. The Is test compares exact types, so a
        ' derived form would not match.
        For Each frmChild In Me.MdiChildren
            If frmChild.GetType() Is objType Then
                frmChild.Activate()
                Return frmChild
            End If
        Next
        ' Reached only when no open child matched the type.
        frmChild = CType(Activator.CreateInstance(objType), Form)
        frmChild.MdiParent = Me
        frmChild.Show()
        ' Maximized after Show, once it is a child of this window.
        frmChild.WindowState = FormWindowState.Maximized
        Return frmChild
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
        Return Nothing
    End Function

    '预授权操作记录
    Public Sub RPS_MenuReckoneportSO9(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the pre-authorisation record list the same way its menu entry does, reusing the
        ' window if it is already open.
        Call OpenRootForm(GetType(frmRoomCreditPreList), False)
    End Sub

    '总台交款:新的交款,报表按总台交款报表交款方式选择,如交款记录表
    Public Sub RPS_MenuPayUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Typed Object so that one variable can hold any of the three report forms.
        ' m_blnIsNewFlag, ShowDialog and Dispose are then resolved at run time.
        Dim objFrm As Object
        ' The configured type picks the form. A value of 0 gives frmReportPayUpA, 1 gives
        ' frmReportPayUpB, 2 or 3 gives frmReportPayUpC, and any other value opens nothing.
        If main_ParamList.m_intReportPayUpTypeID = 0 Then
            objFrm = New frmReportPayUpA
        ElseIf main_ParamList.m_intReportPayUpTypeID = 1 Then
            objFrm = New frmReportPayUpB
        ElseIf main_ParamList.m_intReportPayUpTypeID = 2 Or main_ParamList.m_intReportPayUpTypeID = 3 Then
            objFrm = New frmReportPayUpC
        Else
            Exit Sub
        End If
        ' Set before ShowDialog, so the form already has it when it loads.
        objFrm.m_blnIsNewFlag = True
        objFrm.ShowDialog()
        objFrm.Dispose()
    End Sub

    '总台交班:新的交班
    Public Sub RPS_MenuPayOther(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objFrm As New frmReportPayOther
        objFrm.m_blnIsNewFlag = True
        ' Each click makes a fresh modal instance, which is disposed once it closes.
        objFrm.ShowDialog()
        objFrm.Dispose()
    End Sub

    '临时账户:新的临时账号
    Public Sub RPS_MenuOrderTemp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objFrm As New frmOrderTemp
        objFrm.m_blnNewFlag = True
        objFrm.ShowDialog()
        objFrm.Dispose()
    End Sub

    '会员往来账目明细表:会员号在窗口中输入后查询
    Public Sub RPS_MenuConsumeDubtVIP(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unlike OpenRootForm, this does not look for an open window, so each click opens another
        ' one. The empty string leaves the member number to be typed in the window.
        Dim objFrm As New frmReportConsumeDubtVIP("") With {.MdiParent = Me}
        objFrm.Show()
        objFrm.WindowState = FormWindowState.Maximized
    End Sub

End Class
