Partial Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.TextBoxB3)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 208)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(534, 114)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "临时操作有效时间设置"
        '
        'TextBoxB17
        '
        '
        '
        '
        Me.TextBoxB17.Border.Class = "TextBoxBorder"
        Me.TextBoxB17.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB17.Location = New System.Drawing.Point(72, 87)
        Me.TextBoxB17.Name = "TextBoxB17"
        Me.TextBoxB17.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB17.TabIndex = 7
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(7, 91)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(395, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "离店未结后        天内可以做里离店结账操作,否则需要权限才可以结账"
        '
        'TextBoxB5
        '
        '
        '
        '
        Me.TextBoxB5.Border.Class = "TextBoxBorder"
        Me.TextBoxB5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB5.Location = New System.Drawing.Point(72, 64)
        Me.TextBoxB5.Name = "TextBoxB5"
        Me.TextBoxB5.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB5.TabIndex = 5
        '
        'TextBoxB4
        '
        '
        '
        '
        Me.TextBoxB4.Border.Class = "TextBoxBorder"
        Me.TextBoxB4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB4.Location = New System.Drawing.Point(72, 41)
        Me.TextBoxB4.Name = "TextBoxB4"
        Me.TextBoxB4.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB4.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 68)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(509, 12)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "住房登记后        分钟内(小于1天1400分钟),作为临时操作,改房价和转换钟点房和恢复入住." & _
            ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(461, 12)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "单据登记后        分钟内(小于1天1400分钟),作为临时单据,允许有权限的取消单据."
        '
        'TextBoxB3
        '
        '
        '
        '
        Me.TextBoxB3.Border.Class = "TextBoxBorder"
        Me.TextBoxB3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB3.Location = New System.Drawing.Point(72, 18)
        Me.TextBoxB3.Name = "TextBoxB3"
        Me.TextBoxB3.Size = New System.Drawing.Size(41, 21)
        Me.TextBoxB3.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(473, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "账目产生后        分钟内(小于1天1400分钟),作为临时账目,允许有权限的删除或冲账."
        '
        'ItemPanel8
        '
        Me.ItemPanel8.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel8.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel8.BackgroundStyle.PaddingRight = 5
        Me.ItemPanel8.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel8.ContainerControlProcessDialogKey = True
        Me.ItemPanel8.DragDropSupport = True
        Me.ItemPanel8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxB13, Me.CheckBoxB14, Me.TextBoxB2})
        Me.ItemPanel8.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel8.Location = New System.Drawing.Point(167, 96)
        Me.ItemPanel8.Name = "ItemPanel8"
        Me.ItemPanel8.Size = New System.Drawing.Size(199, 80)
        Me.ItemPanel8.TabIndex = 5
        Me.ItemPanel8.Text = "ItemPanel8"
        '
        'CheckBoxB13
        '
        Me.CheckBoxB13.Name = "CheckBoxB13"
        Me.CheckBoxB13.Text = "启用日租房退房提醒扫描服务"
        '
        'CheckBoxB14
        '
        Me.CheckBoxB14.Name = "CheckBoxB14"
        Me.CheckBoxB14.Text = "启用钟点房退房提醒扫描服务"
        '
        'TextBoxB2
        '
        Me.TextBoxB2.AlwaysShowCaption = True
        Me.TextBoxB2.Caption = "退房提醒时间(1-59分钟)"
        Me.TextBoxB2.Name = "TextBoxB2"
        Me.TextBoxB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxB2.TextBoxWidth = 20
        Me.TextBoxB2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemPanel7
        '
        Me.ItemPanel7.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel7.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel7.BackgroundStyle.PaddingRight = 5
        Me.ItemPanel7.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel7.ContainerControlProcessDialogKey = True
        Me.ItemPanel7.DragDropSupport = True
        Me.ItemPanel7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxB11, Me.CheckBoxB12, Me.TextBoxB1})
        Me.ItemPanel7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel7.Location = New System.Drawing.Point(374, 96)
        Me.ItemPanel7.Name = "ItemPanel7"
        Me.ItemPanel7.Size = New System.Drawing.Size(172, 80)
        Me.ItemPanel7.TabIndex = 4
        Me.ItemPanel7.Text = "ItemPanel7"
        '
        'CheckBoxB11
        '
        Me.CheckBoxB11.Name = "CheckBoxB11"
        Me.CheckBoxB11.Text = "启用留言计时提醒功能"
        '
        'CheckBoxB12
        '
        Me.CheckBoxB12.Name = "CheckBoxB12"
        Me.CheckBoxB12.Text = "启用预订未到提醒功能"
        '
        'TextBoxB1
        '
        Me.TextBoxB1.AlwaysShowCaption = True
        Me.TextBoxB1.Caption = "提前提醒分钟(1-59)"
        Me.TextBoxB1.Name = "TextBoxB1"
        Me.TextBoxB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextBoxB1.TextBoxWidth = 20
        Me.TextBoxB1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'ItemPanel6
        '
        Me.ItemPanel6.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel6.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel6.BackgroundStyle.PaddingRight = 5
        Me.ItemPanel6.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel6.ContainerControlProcessDialogKey = True
        Me.ItemPanel6.DragDropSupport = True
        Me.ItemPanel6.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxB8, Me.CheckBoxB9, Me.CheckBoxB10})
        Me.ItemPanel6.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel6.Location = New System.Drawing.Point(166, 7)
        Me.ItemPanel6.Name = "ItemPanel6"
        Me.ItemPanel6.Size = New System.Drawing.Size(245, 81)
        Me.ItemPanel6.TabIndex = 3
        Me.ItemPanel6.Text = "ItemPanel6"
        '
        'CheckBoxB8
        '
        Me.CheckBoxB8.Name = "CheckBoxB8"
        Me.CheckBoxB8.Text = "入住登记保存时启用生日自动提醒功能"
        '
        'CheckBoxB9
        '
        Me.CheckBoxB9.Name = "CheckBoxB9"
        Me.CheckBoxB9.Text = "入住登记自动以名称填充房态入住标识"
        '
        'CheckBoxB10
        '
        Me.CheckBoxB10.Name = "CheckBoxB10"
        Me.CheckBoxB10.Text = "入住登记散客允许不输入姓名保存入住"
        '
        'ItemPanel5
        '
        Me.ItemPanel5.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel5.BackgroundStyle.PaddingRight = 5
        Me.ItemPanel5.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBoxB1, Me.CheckBoxB2, Me.CheckBoxB3, Me.CheckBoxB4, Me.CheckBoxB5, Me.CheckBoxB6, Me.CheckBoxB7})
        Me.ItemPanel5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel5.Location = New System.Drawing.Point(13, 32)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(146, 170)
        Me.ItemPanel5.TabIndex = 2
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'CheckBoxB1
        '
        Me.CheckBoxB1.Name = "CheckBoxB1"
        Me.CheckBoxB1.Text = "住客房是否允许排房"
        '
        'CheckBoxB2
        '
        Me.CheckBoxB2.Name = "CheckBoxB2"
        Me.CheckBoxB2.Text = "预订房是否允许排房"
        '
        'CheckBoxB3
        '
        Me.CheckBoxB3.Name = "CheckBoxB3"
        Me.CheckBoxB3.Text = "钟点房是否允许排房"
        '
        'CheckBoxB4
        '
        Me.CheckBoxB4.Name = "CheckBoxB4"
        Me.CheckBoxB4.Text = "退客房是否允许排房"
        '
        'CheckBoxB5
        '
        Me.CheckBoxB5.Name = "CheckBoxB5"
        Me.CheckBoxB5.Text = "自用房是否允许排房"
        '
        'CheckBoxB6
        '
        Me.CheckBoxB6.Name = "CheckBoxB6"
        Me.CheckBoxB6.Text = "维修房是否允许排房"
        '
        'CheckBoxB7
        '
        Me.CheckBoxB7.Name = "CheckBoxB7"
        Me.CheckBoxB7.Text = "锁房是否允许排房"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Location = New System.Drawing.Point(12, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "退出系统出现消息提示"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.CheckBoxB26)
        Me.GroupBox14.Controls.Add(Me.CheckBoxB25)
        Me.GroupBox14.Location = New System.Drawing.Point(167, 173)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(380, 36)
        Me.GroupBox14.TabIndex = 16
        Me.GroupBox14.TabStop = False
        '
        'CheckBoxB26
        '
        Me.CheckBoxB26.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB26.Location = New System.Drawing.Point(196, 11)
        Me.CheckBoxB26.Name = "CheckBoxB26"
        Me.CheckBoxB26.Size = New System.Drawing.Size(177, 20)
        Me.CheckBoxB26.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB26.TabIndex = 7
        Me.CheckBoxB26.Text = "房务查房完成自动提醒服务"
        '
        'CheckBoxB25
        '
        Me.CheckBoxB25.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB25.Location = New System.Drawing.Point(7, 11)
        Me.CheckBoxB25.Name = "CheckBoxB25"
        Me.CheckBoxB25.Size = New System.Drawing.Size(177, 20)
        Me.CheckBoxB25.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB25.TabIndex = 6
        Me.CheckBoxB25.Text = "会员退房请求自动提醒服务"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.CheckBoxB42)
        Me.GroupBox8.Controls.Add(Me.CheckBoxB41)
        Me.GroupBox8.Controls.Add(Me.CheckBoxB22)
        Me.GroupBox8.Controls.Add(Me.CheckBoxB21)
        Me.GroupBox8.Controls.Add(Me.CheckBoxB20)
        Me.GroupBox8.Controls.Add(Me.CheckBoxB19)
        Me.GroupBox8.Location = New System.Drawing.Point(554, 182)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(201, 136)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        '
        'CheckBoxB42
        '
        Me.CheckBoxB42.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB42.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB42.Location = New System.Drawing.Point(6, 112)
        Me.CheckBoxB42.Name = "CheckBoxB42"
        Me.CheckBoxB42.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB42.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB42.TabIndex = 10
        Me.CheckBoxB42.Text = "协议客户入住时生成预付挂账"
        '
        'CheckBoxB41
        '
        Me.CheckBoxB41.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB41.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB41.Location = New System.Drawing.Point(6, 91)
        Me.CheckBoxB41.Name = "CheckBoxB41"
        Me.CheckBoxB41.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB41.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB41.TabIndex = 9
        Me.CheckBoxB41.Text = "协议价格启用价格代码管理"
        '
        'CheckBoxB22
        '
        Me.CheckBoxB22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB22.Location = New System.Drawing.Point(6, 71)
        Me.CheckBoxB22.Name = "CheckBoxB22"
        Me.CheckBoxB22.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB22.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB22.TabIndex = 7
        Me.CheckBoxB22.Text = "协议客户结账挂账需密码验证"
        '
        'CheckBoxB21
        '
        Me.CheckBoxB21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB21.Location = New System.Drawing.Point(6, 51)
        Me.CheckBoxB21.Name = "CheckBoxB21"
        Me.CheckBoxB21.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB21.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB21.TabIndex = 6
        Me.CheckBoxB21.Text = "协议客户入住登记需密码验证"
        '
        'CheckBoxB20
        '
        Me.CheckBoxB20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB20.Location = New System.Drawing.Point(6, 30)
        Me.CheckBoxB20.Name = "CheckBoxB20"
        Me.CheckBoxB20.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB20.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB20.TabIndex = 5
        Me.CheckBoxB20.Text = "协议客户入住登记使用协议价"
        '
        'CheckBoxB19
        '
        Me.CheckBoxB19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB19.Location = New System.Drawing.Point(6, 9)
        Me.CheckBoxB19.Name = "CheckBoxB19"
        Me.CheckBoxB19.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxB19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB19.TabIndex = 4
        Me.CheckBoxB19.Text = "自动以协议类型应用客源类型"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.CheckBoxB39)
        Me.GroupBox13.Controls.Add(Me.CheckBoxB38)
        Me.GroupBox13.Controls.Add(Me.CheckBoxB36)
        Me.GroupBox13.Controls.Add(Me.CheckBoxB24)
        Me.GroupBox13.Location = New System.Drawing.Point(298, 323)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(189, 110)
        Me.GroupBox13.TabIndex = 15
        Me.GroupBox13.TabStop = False
        '
        'CheckBoxB39
        '
        Me.CheckBoxB39.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB39.Location = New System.Drawing.Point(6, 82)
        Me.CheckBoxB39.Name = "CheckBoxB39"
        Me.CheckBoxB39.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxB39.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB39.TabIndex = 12
        Me.CheckBoxB39.Text = "总台交款后自动提示交班"
        '
        'CheckBoxB38
        '
        Me.CheckBoxB38.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB38.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB38.Location = New System.Drawing.Point(6, 58)
        Me.CheckBoxB38.Name = "CheckBoxB38"
        Me.CheckBoxB38.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxB38.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB38.TabIndex = 11
        Me.CheckBoxB38.Text = "总台交款后自动切换工号"
        '
        'CheckBoxB36
        '
        Me.CheckBoxB36.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB36.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB36.Location = New System.Drawing.Point(6, 34)
        Me.CheckBoxB36.Name = "CheckBoxB36"
        Me.CheckBoxB36.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxB36.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB36.TabIndex = 10
        Me.CheckBoxB36.Text = "总台交班后自动切换工号"
        '
        'CheckBoxB24
        '
        Me.CheckBoxB24.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB24.Location = New System.Drawing.Point(6, 10)
        Me.CheckBoxB24.Name = "CheckBoxB24"
        Me.CheckBoxB24.Size = New System.Drawing.Size(189, 23)
        Me.CheckBoxB24.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB24.TabIndex = 9
        Me.CheckBoxB24.Text = "总台交款只交本收银员收款额"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(219, 525)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 12)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "散客价格代码:"
        '
        'CheckBoxB37
        '
        Me.CheckBoxB37.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxB37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxB37.Location = New System.Drawing.Point(495, 427)
        Me.CheckBoxB37.Name = "CheckBoxB37"
        Me.CheckBoxB37.Size = New System.Drawing.Size(147, 21)
        Me.CheckBoxB37.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxB37.TabIndex = 27
        Me.CheckBoxB37.Text = "结账自动计算剩余现金"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "分店参数设置"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBox15)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckRD5)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label37)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckRD4)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label36)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label35)
        Me.SuperTabControlPanel4.Controls.Add(Me.TextBoxD1)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label34)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckRD3)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckRD2)
        Me.SuperTabControlPanel4.Controls.Add(Me.CheckRD1)
        Me.SuperTabControlPanel4.Controls.Add(Me.ButtonX7)
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBox10)
        Me.SuperTabControlPanel4.Controls.Add(Me.IPLockA)
        Me.SuperTabControlPanel4.Controls.Add(Me.IPLock)
        Me.SuperTabControlPanel4.Controls.Add(Me.IPManCard)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(767, 555)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox15.Controls.Add(Me.TextBoxH1)
        Me.GroupBox15.Controls.Add(Me.Label39)
        Me.GroupBox15.Controls.Add(Me.CheckHR3)
        Me.GroupBox15.Controls.Add(Me.CheckHR2)
        Me.GroupBox15.Controls.Add(Me.CheckHR1)
        Me.GroupBox15.Location = New System.Drawing.Point(437, 168)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(184, 136)
        Me.GroupBox15.TabIndex = 17
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "会员住房时长补偿积分方式"
        '
        'TextBoxH1
        '
        '
        '
        '
        Me.TextBoxH1.Border.Class = "TextBoxBorder"
        Me.TextBoxH1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxH1.Location = New System.Drawing.Point(78, 102)
        Me.TextBoxH1.MaxLength = 3
        Me.TextBoxH1.Name = "TextBoxH1"
        Me.TextBoxH1.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxH1.TabIndex = 20
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 106)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 12)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "封顶积分:"
        '
        'CheckHR3
        '
        Me.CheckHR3.AutoSize = True
        Me.CheckHR3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckHR3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckHR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckHR3.Location = New System.Drawing.Point(14, 75)
        Me.CheckHR3.Name = "CheckHR3"
        Me.CheckHR3.Size = New System.Drawing.Size(150, 18)
        Me.CheckHR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckHR3.TabIndex = 2
        Me.CheckHR3.Text = "按24小时住房补偿方式"
        '
        'CheckHR2
        '
        Me.CheckHR2.AutoSize = True
        Me.CheckHR2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckHR2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckHR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckHR2.Location = New System.Drawing.Point(14, 48)
        Me.CheckHR2.Name = "CheckHR2"
        Me.CheckHR2.Size = New System.Drawing.Size(138, 18)
        Me.CheckHR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckHR2.TabIndex = 1
        Me.CheckHR2.Text = "按离店时间补偿方式"
        '
        'CheckHR1
        '
        Me.CheckHR1.AutoSize = True
        Me.CheckHR1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckHR1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckHR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckHR1.Location = New System.Drawing.Point(14, 20)
        Me.CheckHR1.Name = "CheckHR1"
        Me.CheckHR1.Size = New System.Drawing.Size(101, 18)
        Me.CheckHR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckHR1.TabIndex = 0
        Me.CheckHR1.Text = "不启用此功能"
        '
        'CheckRD5
        '
        Me.CheckRD5.AutoSize = True
        Me.CheckRD5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD5.Location = New System.Drawing.Point(437, 130)
        Me.CheckRD5.Name = "CheckRD5"
        Me.CheckRD5.Size = New System.Drawing.Size(125, 18)
        Me.CheckRD5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD5.TabIndex = 16
        Me.CheckRD5.Text = "启用声音提醒功能"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label37.Location = New System.Drawing.Point(398, 465)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 12)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "必须以""/""符号结尾"
        '
        'CheckRD4
        '
        Me.CheckRD4.AutoSize = True
        Me.CheckRD4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD4.Location = New System.Drawing.Point(437, 103)
        Me.CheckRD4.Name = "CheckRD4"
        Me.CheckRD4.Size = New System.Drawing.Size(212, 18)
        Me.CheckRD4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD4.TabIndex = 14
        Me.CheckRD4.Text = "手机房务管理启用清扫检查房功能"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label36.Location = New System.Drawing.Point(90, 504)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(257, 12)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "微信退款证书必须采用绝对路径(WxPay.Config)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label35.Location = New System.Drawing.Point(89, 486)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(221, 12)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "格式：http://www.sample.example/weixin/"
        '
        'TextBoxD1
        '
        '
        '
        '
        Me.TextBoxD1.Border.Class = "TextBoxBorder"
        Me.TextBoxD1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxD1.Location = New System.Drawing.Point(90, 459)
        Me.TextBoxD1.Name = "TextBoxD1"
        Me.TextBoxD1.Size = New System.Drawing.Size(303, 21)
        Me.TextBoxD1.TabIndex = 11
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(14, 462)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "微信应用URL:"
        '
        'CheckRD3
        '
        Me.CheckRD3.AutoSize = True
        Me.CheckRD3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD3.Location = New System.Drawing.Point(437, 48)
        Me.CheckRD3.Name = "CheckRD3"
        Me.CheckRD3.Size = New System.Drawing.Size(199, 18)
        Me.CheckRD3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD3.TabIndex = 9
        Me.CheckRD3.Text = "入住时保存身份证照片到服务器"
        '
        'CheckRD2
        '
        Me.CheckRD2.AutoSize = True
        Me.CheckRD2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD2.Location = New System.Drawing.Point(437, 76)
        Me.CheckRD2.Name = "CheckRD2"
        Me.CheckRD2.Size = New System.Drawing.Size(255, 18)
        Me.CheckRD2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD2.TabIndex = 8
        Me.CheckRD2.Text = "单据打印使用打印机默认纸张大小typaper"
        '
        'CheckRD1
        '
        Me.CheckRD1.AutoSize = True
        Me.CheckRD1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD1.Location = New System.Drawing.Point(437, 21)
        Me.CheckRD1.Name = "CheckRD1"
        Me.CheckRD1.Size = New System.Drawing.Size(199, 18)
        Me.CheckRD1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD1.TabIndex = 7
        Me.CheckRD1.Text = "预订启用会员同城入住识别功能"
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX7.Location = New System.Drawing.Point(437, 428)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(187, 25)
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX7.TabIndex = 6
        Me.ButtonX7.Text = "会员读卡参数(门锁接口方式)"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.CheckR3)
        Me.GroupBox10.Controls.Add(Me.CheckR2)
        Me.GroupBox10.Controls.Add(Me.CheckR1)
        Me.GroupBox10.Location = New System.Drawing.Point(437, 309)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(144, 107)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        '
        'CheckR3
        '
        Me.CheckR3.AutoSize = True
        Me.CheckR3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR3.Location = New System.Drawing.Point(14, 75)
        Me.CheckR3.Name = "CheckR3"
        Me.CheckR3.Size = New System.Drawing.Size(113, 18)
        Me.CheckR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR3.TabIndex = 2
        Me.CheckR3.Text = "双路来电接收器"
        '
        'CheckR2
        '
        Me.CheckR2.AutoSize = True
        Me.CheckR2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR2.Location = New System.Drawing.Point(14, 48)
        Me.CheckR2.Name = "CheckR2"
        Me.CheckR2.Size = New System.Drawing.Size(113, 18)
        Me.CheckR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR2.TabIndex = 1
        Me.CheckR2.Text = "单路来电接收器"
        '
        'CheckR1
        '
        Me.CheckR1.AutoSize = True
        Me.CheckR1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR1.Location = New System.Drawing.Point(14, 20)
        Me.CheckR1.Name = "CheckR1"
        Me.CheckR1.Size = New System.Drawing.Size(113, 18)
        Me.CheckR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR1.TabIndex = 0
        Me.CheckR1.Text = "未启用来电接收"
        '
        'IPLockA
        '
        '
        '
        '
        Me.IPLockA.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IPLockA.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLockA.BackgroundStyle.BorderBottomWidth = 1
        Me.IPLockA.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.IPLockA.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLockA.BackgroundStyle.BorderLeftWidth = 1
        Me.IPLockA.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLockA.BackgroundStyle.BorderRightWidth = 1
        Me.IPLockA.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLockA.BackgroundStyle.BorderTopWidth = 1
        Me.IPLockA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPLockA.BackgroundStyle.PaddingLeft = 10
        Me.IPLockA.BackgroundStyle.PaddingRight = 10
        Me.IPLockA.BackgroundStyle.PaddingTop = 10
        Me.IPLockA.ContainerControlProcessDialogKey = True
        Me.IPLockA.DragDropSupport = True
        Me.IPLockA.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPLockCheck1, Me.IPLockCheck2, Me.ComboBoxLock1})
        Me.IPLockA.ItemSpacing = 6
        Me.IPLockA.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPLockA.Location = New System.Drawing.Point(17, 337)
        Me.IPLockA.Name = "IPLockA"
        Me.IPLockA.Size = New System.Drawing.Size(376, 102)
        Me.IPLockA.TabIndex = 4
        Me.IPLockA.Text = "ItemPanel1"
        '
        'IPLockCheck1
        '
        Me.IPLockCheck1.Name = "IPLockCheck1"
        Me.IPLockCheck1.Text = "已对接门锁接口参数（""门锁接口参数5""为3表示为演示操作）"
        '
        'IPLockCheck2
        '
        Me.IPLockCheck2.Name = "IPLockCheck2"
        Me.IPLockCheck2.Text = "启用门锁退房清卡控制"
        '
        'ComboBoxLock1
        '
        Me.ComboBoxLock1.AlwaysShowCaption = True
        Me.ComboBoxLock1.Caption = "门锁接口制卡开始时间向前补差："
        Me.ComboBoxLock1.DropDownHeight = 106
        Me.ComboBoxLock1.ItemHeight = 16
        Me.ComboBoxLock1.Name = "ComboBoxLock1"
        '
        'IPLock
        '
        '
        '
        '
        Me.IPLock.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IPLock.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderBottomWidth = 1
        Me.IPLock.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.IPLock.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderLeftWidth = 1
        Me.IPLock.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderRightWidth = 1
        Me.IPLock.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderTopWidth = 1
        Me.IPLock.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPLock.BackgroundStyle.PaddingBottom = 10
        Me.IPLock.BackgroundStyle.PaddingLeft = 10
        Me.IPLock.BackgroundStyle.PaddingRight = 20
        Me.IPLock.BackgroundStyle.PaddingTop = 15
        Me.IPLock.ContainerControlProcessDialogKey = True
        Me.IPLock.DragDropSupport = True
        Me.IPLock.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPLock1, Me.IPLock2, Me.IPLock3, Me.IPLock4, Me.IPLock5, Me.IPLock6, Me.IPLock7, Me.LabelItem1})
        Me.IPLock.ItemSpacing = 6
        Me.IPLock.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPLock.Location = New System.Drawing.Point(17, 95)
        Me.IPLock.Name = "IPLock"
        Me.IPLock.Size = New System.Drawing.Size(376, 232)
        Me.IPLock.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.IPLock.TabIndex = 3
        '
        'IPLock1
        '
        Me.IPLock1.AlwaysShowCaption = True
        Me.IPLock1.Caption = "[1]门锁接口参数1:"
        Me.IPLock1.Name = "IPLock1"
        Me.IPLock1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock2
        '
        Me.IPLock2.AlwaysShowCaption = True
        Me.IPLock2.Caption = "[2]门锁接口参数2:"
        Me.IPLock2.Name = "IPLock2"
        Me.IPLock2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock3
        '
        Me.IPLock3.AlwaysShowCaption = True
        Me.IPLock3.Caption = "[3]门锁接口参数3:"
        Me.IPLock3.Name = "IPLock3"
        Me.IPLock3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock3.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock4
        '
        Me.IPLock4.AlwaysShowCaption = True
        Me.IPLock4.Caption = "[4]门锁接口参数4:"
        Me.IPLock4.Name = "IPLock4"
        Me.IPLock4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock4.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock5
        '
        Me.IPLock5.AlwaysShowCaption = True
        Me.IPLock5.Caption = "[5]门锁接口参数5:"
        Me.IPLock5.Name = "IPLock5"
        Me.IPLock5.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock5.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock6
        '
        Me.IPLock6.AlwaysShowCaption = True
        Me.IPLock6.Caption = "[6]门锁接口参数6:"
        Me.IPLock6.Name = "IPLock6"
        Me.IPLock6.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock6.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock7
        '
        Me.IPLock7.AlwaysShowCaption = True
        Me.IPLock7.Caption = "[7]门锁接口参数7:"
        Me.IPLock7.Name = "IPLock7"
        Me.IPLock7.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock7.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'LabelItem1
        '
        Me.LabelItem1.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "  注：对应门锁接口中""酒店测试.exe""中的行号栏目"
        '
        'IPManCard
        '
        '
        '
        '
        Me.IPManCard.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IPManCard.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    End Sub

End Class
