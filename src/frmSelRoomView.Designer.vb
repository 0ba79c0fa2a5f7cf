Partial Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RoomView = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolPanel1 = New DevComponents.DotNetBar.ExpandablePanel
        Me.ToolPanel4 = New DevComponents.DotNetBar.ExpandablePanel
        Me.ItemPanel4 = New DevComponents.DotNetBar.ItemPanel
        Me.ToolPanel3 = New DevComponents.DotNetBar.ExpandablePanel
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel
        Me.ToolPanel2 = New DevComponents.DotNetBar.ExpandablePanel
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.RSItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.RSItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.RSItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem6 = New DevComponents.DotNetBar.ButtonItem
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ComboBox2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelT = New System.Windows.Forms.Label
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        Me.Label1 = New System.Windows.Forms.Label
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.RoomSuit151 = New RoomSuit
        Me.RoomSuit152 = New RoomSuit
        Me.RoomSuit153 = New RoomSuit
        Me.RoomSuit154 = New RoomSuit
        Me.RoomSuit155 = New RoomSuit
        Me.RoomSuit156 = New RoomSuit
        Me.RoomSuit157 = New RoomSuit
        Me.RoomSuit158 = New RoomSuit
        Me.RoomSuit159 = New RoomSuit
        Me.RoomSuit160 = New RoomSuit
        Me.RoomSuit161 = New RoomSuit
        Me.RoomSuit162 = New RoomSuit
        Me.RoomSuit163 = New RoomSuit
        Me.RoomSuit164 = New RoomSuit
        Me.RoomSuit165 = New RoomSuit
        Me.RoomSuit166 = New RoomSuit
        Me.RoomSuit167 = New RoomSuit
        Me.RoomSuit168 = New RoomSuit
        Me.RoomSuit169 = New RoomSuit
        Me.RoomSuit170 = New RoomSuit
        Me.RoomSuit171 = New RoomSuit
        Me.RoomSuit172 = New RoomSuit
        Me.RoomSuit173 = New RoomSuit
        Me.RoomSuit174 = New RoomSuit
        Me.RoomSuit175 = New RoomSuit
        Me.RoomSuit176 = New RoomSuit
        Me.RoomSuit177 = New RoomSuit
        Me.RoomSuit178 = New RoomSuit
        Me.RoomSuit179 = New RoomSuit
        Me.RoomSuit180 = New RoomSuit
        Me.RoomSuit181 = New RoomSuit
        Me.RoomSuit182 = New RoomSuit
        Me.RoomSuit183 = New RoomSuit
        Me.RoomSuit184 = New RoomSuit
        Me.RoomSuit185 = New RoomSuit
        Me.RoomSuit186 = New RoomSuit
        Me.RoomSuit187 = New RoomSuit
        Me.RoomSuit188 = New RoomSuit
        Me.RoomSuit189 = New RoomSuit
        Me.RoomSuit190 = New RoomSuit
        Me.RoomSuit191 = New RoomSuit
        Me.RoomSuit192 = New RoomSuit
        Me.RoomSuit193 = New RoomSuit
        Me.RoomSuit194 = New RoomSuit
        Me.RoomSuit195 = New RoomSuit
        Me.RoomSuit196 = New RoomSuit
        Me.RoomSuit197 = New RoomSuit
        Me.RoomSuit198 = New RoomSuit
        Me.RoomSuit199 = New RoomSuit
        Me.RoomSuit200 = New RoomSuit
        Me.RoomSuit1 = New RoomSuit
        Me.RoomSuit2 = New RoomSuit
        Me.RoomSuit3 = New RoomSuit
        Me.RoomSuit4 = New RoomSuit
        Me.RoomSuit5 = New RoomSuit
        Me.RoomSuit6 = New RoomSuit
        Me.RoomSuit7 = New RoomSuit
        Me.RoomSuit8 = New RoomSuit
        Me.RoomSuit9 = New RoomSuit
        Me.RoomSuit10 = New RoomSuit
        Me.RoomSuit11 = New RoomSuit
        Me.RoomSuit12 = New RoomSuit
        Me.RoomSuit13 = New RoomSuit
        Me.RoomSuit14 = New RoomSuit
        Me.RoomSuit15 = New RoomSuit
        Me.RoomSuit16 = New RoomSuit
        Me.RoomSuit17 = New RoomSuit
        Me.RoomSuit18 = New RoomSuit
        Me.RoomSuit19 = New RoomSuit
        Me.RoomSuit20 = New RoomSuit
        Me.RoomSuit21 = New RoomSuit
        Me.RoomSuit22 = New RoomSuit
        Me.RoomSuit23 = New RoomSuit
        Me.RoomSuit24 = New RoomSuit
        Me.RoomSuit25 = New RoomSuit
        Me.RoomSuit26 = New RoomSuit
        Me.RoomSuit27 = New RoomSuit
        Me.RoomSuit28 = New RoomSuit
        Me.RoomSuit29 = New RoomSuit
        Me.RoomSuit30 = New RoomSuit
        Me.RoomSuit31 = New RoomSuit
        Me.RoomSuit32 = New RoomSuit
        Me.RoomSuit33 = New RoomSuit
        Me.RoomSuit34 = New RoomSuit
        Me.RoomSuit35 = New RoomSuit
        Me.RoomSuit36 = New RoomSuit
        Me.RoomSuit37 = New RoomSuit
        Me.RoomSuit38 = New RoomSuit
        Me.RoomSuit39 = New RoomSuit
        Me.RoomSuit40 = New RoomSuit
        Me.RoomSuit41 = New RoomSuit
        Me.RoomSuit42 = New RoomSuit
        Me.RoomSuit43 = New RoomSuit
        Me.RoomSuit44 = New RoomSuit
        Me.RoomSuit45 = New RoomSuit
        Me.RoomSuit46 = New RoomSuit
        Me.RoomSuit47 = New RoomSuit
        Me.RoomSuit48 = New RoomSuit
        Me.RoomSuit49 = New RoomSuit
        Me.RoomSuit50 = New RoomSuit
        Me.RoomSuit51 = New RoomSuit
        Me.RoomSuit52 = New RoomSuit
        Me.RoomSuit53 = New RoomSuit
        Me.RoomSuit54 = New RoomSuit
        Me.RoomSuit55 = New RoomSuit
        Me.RoomSuit56 = New RoomSuit
        Me.RoomSuit57 = New RoomSuit
        Me.RoomSuit58 = New RoomSuit
        Me.RoomSuit59 = New RoomSuit
        Me.RoomSuit60 = New RoomSuit
        Me.RoomSuit61 = New RoomSuit
        Me.RoomSuit62 = New RoomSuit
        Me.RoomSuit63 = New RoomSuit
        Me.RoomSuit64 = New RoomSuit
        Me.RoomSuit65 = New RoomSuit
        Me.RoomSuit66 = New RoomSuit
        Me.RoomSuit67 = New RoomSuit
        Me.RoomSuit68 = New RoomSuit
        Me.RoomSuit69 = New RoomSuit
        Me.RoomSuit70 = New RoomSuit
        Me.RoomSuit71 = New RoomSuit
        Me.RoomSuit72 = New RoomSuit
        Me.RoomSuit73 = New RoomSuit
        Me.RoomSuit74 = New RoomSuit
        Me.RoomSuit75 = New RoomSuit
        Me.RoomSuit76 = New RoomSuit
        Me.RoomSuit77 = New RoomSuit
        Me.RoomSuit78 = New RoomSuit
        Me.RoomSuit79 = New RoomSuit
        Me.RoomSuit80 = New RoomSuit
        Me.RoomSuit81 = New RoomSuit
        Me.RoomSuit82 = New RoomSuit
        Me.RoomSuit83 = New RoomSuit
        Me.RoomSuit84 = New RoomSuit
        Me.RoomSuit85 = New RoomSuit
        Me.RoomSuit86 = New RoomSuit
        Me.RoomSuit87 = New RoomSuit
        Me.RoomSuit88 = New RoomSuit
        Me.RoomSuit89 = New RoomSuit
        Me.RoomSuit90 = New RoomSuit
        Me.RoomSuit91 = New RoomSuit
        Me.RoomSuit92 = New RoomSuit
        Me.RoomSuit93 = New RoomSuit
        Me.RoomSuit94 = New RoomSuit
        Me.RoomSuit95 = New RoomSuit
        Me.RoomSuit96 = New RoomSuit
        Me.RoomSuit97 = New RoomSuit
        Me.RoomSuit98 = New RoomSuit
        Me.RoomSuit99 = New RoomSuit
        Me.RoomSuit100 = New RoomSuit
        Me.RoomSuit101 = New RoomSuit
        Me.RoomSuit102 = New RoomSuit
        Me.RoomSuit103 = New RoomSuit
        Me.RoomSuit104 = New RoomSuit
        Me.RoomSuit105 = New RoomSuit
        Me.RoomSuit106 = New RoomSuit
        Me.RoomSuit107 = New RoomSuit
        Me.RoomSuit108 = New RoomSuit
        Me.RoomSuit109 = New RoomSuit
        Me.RoomSuit110 = New RoomSuit
        Me.RoomSuit111 = New RoomSuit
        Me.RoomSuit112 = New RoomSuit
        Me.RoomSuit113 = New RoomSuit
        Me.RoomSuit114 = New RoomSuit
        Me.RoomSuit115 = New RoomSuit
        Me.RoomSuit116 = New RoomSuit
        Me.RoomSuit117 = New RoomSuit
        Me.RoomSuit118 = New RoomSuit
        Me.RoomSuit119 = New RoomSuit
        Me.RoomSuit120 = New RoomSuit
        Me.RoomSuit121 = New RoomSuit
        Me.RoomSuit122 = New RoomSuit
        Me.RoomSuit123 = New RoomSuit
        Me.RoomSuit124 = New RoomSuit
        Me.RoomSuit125 = New RoomSuit
        Me.RoomSuit126 = New RoomSuit
        Me.RoomSuit127 = New RoomSuit
        Me.RoomSuit128 = New RoomSuit
        Me.RoomSuit129 = New RoomSuit
        Me.RoomSuit130 = New RoomSuit
        Me.RoomSuit131 = New RoomSuit
        Me.RoomSuit132 = New RoomSuit
        Me.RoomSuit133 = New RoomSuit
        Me.RoomSuit134 = New RoomSuit
        Me.RoomSuit135 = New RoomSuit
        Me.RoomSuit136 = New RoomSuit
        Me.RoomSuit137 = New RoomSuit
        Me.RoomSuit138 = New RoomSuit
        Me.RoomSuit139 = New RoomSuit
        Me.RoomSuit140 = New RoomSuit
        Me.RoomSuit141 = New RoomSuit
        Me.RoomSuit142 = New RoomSuit
        Me.RoomSuit143 = New RoomSuit
        Me.RoomSuit144 = New RoomSuit
        Me.RoomSuit145 = New RoomSuit
        Me.RoomSuit146 = New RoomSuit
        Me.RoomSuit147 = New RoomSuit
        Me.RoomSuit148 = New RoomSuit
        Me.RoomSuit149 = New RoomSuit
        Me.RoomSuit150 = New RoomSuit
        Me.RoomView.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolPanel1.SuspendLayout()
        Me.ToolPanel4.SuspendLayout()
        Me.ToolPanel3.SuspendLayout()
        Me.ToolPanel2.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RoomView
        '
        Me.RoomView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RoomView.Controls.Add(Me.RoomSuit151)
        Me.RoomView.Controls.Add(Me.RoomSuit152)
        Me.RoomView.Controls.Add(Me.RoomSuit153)
        Me.RoomView.Controls.Add(Me.RoomSuit154)
        Me.RoomView.Controls.Add(Me.RoomSuit155)
        Me.RoomView.Controls.Add(Me.RoomSuit156)
        Me.RoomView.Controls.Add(Me.RoomSuit157)
        Me.RoomView.Controls.Add(Me.RoomSuit158)
        Me.RoomView.Controls.Add(Me.RoomSuit159)
        Me.RoomView.Controls.Add(Me.RoomSuit160)
        Me.RoomView.Controls.Add(Me.RoomSuit161)
        Me.RoomView.Controls.Add(Me.RoomSuit162)
        Me.RoomView.Controls.Add(Me.RoomSuit163)
        Me.RoomView.Controls.Add(Me.RoomSuit164)
        Me.RoomView.Controls.Add(Me.RoomSuit165)
        Me.RoomView.Controls.Add(Me.RoomSuit166)
        Me.RoomView.Controls.Add(Me.RoomSuit167)
        Me.RoomView.Controls.Add(Me.RoomSuit168)
        Me.RoomView.Controls.Add(Me.RoomSuit169)
        Me.RoomView.Controls.Add(Me.RoomSuit170)
        Me.RoomView.Controls.Add(Me.RoomSuit171)
        Me.RoomView.Controls.Add(Me.RoomSuit172)
        Me.RoomView.Controls.Add(Me.RoomSuit173)
        Me.RoomView.Controls.Add(Me.RoomSuit174)
        Me.RoomView.Controls.Add(Me.RoomSuit175)
        Me.RoomView.Controls.Add(Me.RoomSuit176)
        Me.RoomView.Controls.Add(Me.RoomSuit177)
        Me.RoomView.Controls.Add(Me.RoomSuit178)
        Me.RoomView.Controls.Add(Me.RoomSuit179)
        Me.RoomView.Controls.Add(Me.RoomSuit180)
        Me.RoomView.Controls.Add(Me.RoomSuit181)
        Me.RoomView.Controls.Add(Me.RoomSuit182)
        Me.RoomView.Controls.Add(Me.RoomSuit183)
        Me.RoomView.Controls.Add(Me.RoomSuit184)
        Me.RoomView.Controls.Add(Me.RoomSuit185)
        Me.RoomView.Controls.Add(Me.RoomSuit186)
        Me.RoomView.Controls.Add(Me.RoomSuit187)
        Me.RoomView.Controls.Add(Me.RoomSuit188)
        Me.RoomView.Controls.Add(Me.RoomSuit189)
        Me.RoomView.Controls.Add(Me.RoomSuit190)
        Me.RoomView.Controls.Add(Me.RoomSuit191)
        Me.RoomView.Controls.Add(Me.RoomSuit192)
        Me.RoomView.Controls.Add(Me.RoomSuit193)
        Me.RoomView.Controls.Add(Me.RoomSuit194)
        Me.RoomView.Controls.Add(Me.RoomSuit195)
        Me.RoomView.Controls.Add(Me.RoomSuit196)
        Me.RoomView.Controls.Add(Me.RoomSuit197)
        Me.RoomView.Controls.Add(Me.RoomSuit198)
        Me.RoomView.Controls.Add(Me.RoomSuit199)
        Me.RoomView.Controls.Add(Me.RoomSuit200)
        Me.RoomView.Controls.Add(Me.RoomSuit1)
        Me.RoomView.Controls.Add(Me.RoomSuit2)
        Me.RoomView.Controls.Add(Me.RoomSuit3)
        Me.RoomView.Controls.Add(Me.RoomSuit4)
        Me.RoomView.Controls.Add(Me.RoomSuit5)
        Me.RoomView.Controls.Add(Me.RoomSuit6)
        Me.RoomView.Controls.Add(Me.RoomSuit7)
        Me.RoomView.Controls.Add(Me.RoomSuit8)
        Me.RoomView.Controls.Add(Me.RoomSuit9)
        Me.RoomView.Controls.Add(Me.RoomSuit10)
        Me.RoomView.Controls.Add(Me.RoomSuit11)
        Me.RoomView.Controls.Add(Me.RoomSuit12)
        Me.RoomView.Controls.Add(Me.RoomSuit13)
        Me.RoomView.Controls.Add(Me.RoomSuit14)
        Me.RoomView.Controls.Add(Me.RoomSuit15)
        Me.RoomView.Controls.Add(Me.RoomSuit16)
        Me.RoomView.Controls.Add(Me.RoomSuit17)
        Me.RoomView.Controls.Add(Me.RoomSuit18)
        Me.RoomView.Controls.Add(Me.RoomSuit19)
        Me.RoomView.Controls.Add(Me.RoomSuit20)
        Me.RoomView.Controls.Add(Me.RoomSuit21)
        Me.RoomView.Controls.Add(Me.RoomSuit22)
        Me.RoomView.Controls.Add(Me.RoomSuit23)
        Me.RoomView.Controls.Add(Me.RoomSuit24)
        Me.RoomView.Controls.Add(Me.RoomSuit25)
        Me.RoomView.Controls.Add(Me.RoomSuit26)
        Me.RoomView.Controls.Add(Me.RoomSuit27)
        Me.RoomView.Controls.Add(Me.RoomSuit28)
        Me.RoomView.Controls.Add(Me.RoomSuit29)
        Me.RoomView.Controls.Add(Me.RoomSuit30)
        Me.RoomView.Controls.Add(Me.RoomSuit31)
        Me.RoomView.Controls.Add(Me.RoomSuit32)
        Me.RoomView.Controls.Add(Me.RoomSuit33)
        Me.RoomView.Controls.Add(Me.RoomSuit34)
        Me.RoomView.Controls.Add(Me.RoomSuit35)
        Me.RoomView.Controls.Add(Me.RoomSuit36)
        Me.RoomView.Controls.Add(Me.RoomSuit37)
        Me.RoomView.Controls.Add(Me.RoomSuit38)
        Me.RoomView.Controls.Add(Me.RoomSuit39)
        Me.RoomView.Controls.Add(Me.RoomSuit40)
        Me.RoomView.Controls.Add(Me.RoomSuit41)
        Me.RoomView.Controls.Add(Me.RoomSuit42)
        Me.RoomView.Controls.Add(Me.RoomSuit43)
        Me.RoomView.Controls.Add(Me.RoomSuit44)
        Me.RoomView.Controls.Add(Me.RoomSuit45)
        Me.RoomView.Controls.Add(Me.RoomSuit46)
        Me.RoomView.Controls.Add(Me.RoomSuit47)
        Me.RoomView.Controls.Add(Me.RoomSuit48)
        Me.RoomView.Controls.Add(Me.RoomSuit49)
        Me.RoomView.Controls.Add(Me.RoomSuit50)
        Me.RoomView.Controls.Add(Me.RoomSuit51)
        Me.RoomView.Controls.Add(Me.RoomSuit52)
        Me.RoomView.Controls.Add(Me.RoomSuit53)
        Me.RoomView.Controls.Add(Me.RoomSuit54)
        Me.RoomView.Controls.Add(Me.RoomSuit55)
        Me.RoomView.Controls.Add(Me.RoomSuit56)
        Me.RoomView.Controls.Add(Me.RoomSuit57)
        Me.RoomView.Controls.Add(Me.RoomSuit58)
        Me.RoomView.Controls.Add(Me.RoomSuit59)
        Me.RoomView.Controls.Add(Me.RoomSuit60)
        Me.RoomView.Controls.Add(Me.RoomSuit61)
        Me.RoomView.Controls.Add(Me.RoomSuit62)
        Me.RoomView.Controls.Add(Me.RoomSuit63)
        Me.RoomView.Controls.Add(Me.RoomSuit64)
        Me.RoomView.Controls.Add(Me.RoomSuit65)
        Me.RoomView.Controls.Add(Me.RoomSuit66)
        Me.RoomView.Controls.Add(Me.RoomSuit67)
        Me.RoomView.Controls.Add(Me.RoomSuit68)
        Me.RoomView.Controls.Add(Me.RoomSuit69)
        Me.RoomView.Controls.Add(Me.RoomSuit70)
        Me.RoomView.Controls.Add(Me.RoomSuit71)
        Me.RoomView.Controls.Add(Me.RoomSuit72)
        Me.RoomView.Controls.Add(Me.RoomSuit73)
        Me.RoomView.Controls.Add(Me.RoomSuit74)
        Me.RoomView.Controls.Add(Me.RoomSuit75)
        Me.RoomView.Controls.Add(Me.RoomSuit76)
        Me.RoomView.Controls.Add(Me.RoomSuit77)
        Me.RoomView.Controls.Add(Me.RoomSuit78)
        Me.RoomView.Controls.Add(Me.RoomSuit79)
        Me.RoomView.Controls.Add(Me.RoomSuit80)
        Me.RoomView.Controls.Add(Me.RoomSuit81)
        Me.RoomView.Controls.Add(Me.RoomSuit82)
        Me.RoomView.Controls.Add(Me.RoomSuit83)
        Me.RoomView.Controls.Add(Me.RoomSuit84)
        Me.RoomView.Controls.Add(Me.RoomSuit85)
        Me.RoomView.Controls.Add(Me.RoomSuit86)
        Me.RoomView.Controls.Add(Me.RoomSuit87)
        Me.RoomView.Controls.Add(Me.RoomSuit88)
        Me.RoomView.Controls.Add(Me.RoomSuit89)
        Me.RoomView.Controls.Add(Me.RoomSuit90)
        Me.RoomView.Controls.Add(Me.RoomSuit91)
        Me.RoomView.Controls.Add(Me.RoomSuit92)
        Me.RoomView.Controls.Add(Me.RoomSuit93)
        Me.RoomView.Controls.Add(Me.RoomSuit94)
        Me.RoomView.Controls.Add(Me.RoomSuit95)
        Me.RoomView.Controls.Add(Me.RoomSuit96)
        Me.RoomView.Controls.Add(Me.RoomSuit97)
        Me.RoomView.Controls.Add(Me.RoomSuit98)
        Me.RoomView.Controls.Add(Me.RoomSuit99)
        Me.RoomView.Controls.Add(Me.RoomSuit100)
        Me.RoomView.Controls.Add(Me.RoomSuit101)
        Me.RoomView.Controls.Add(Me.RoomSuit102)
        Me.RoomView.Controls.Add(Me.RoomSuit103)
        Me.RoomView.Controls.Add(Me.RoomSuit104)
        Me.RoomView.Controls.Add(Me.RoomSuit105)
        Me.RoomView.Controls.Add(Me.RoomSuit106)
        Me.RoomView.Controls.Add(Me.RoomSuit107)
        Me.RoomView.Controls.Add(Me.RoomSuit108)
        Me.RoomView.Controls.Add(Me.RoomSuit109)
        Me.RoomView.Controls.Add(Me.RoomSuit110)
        Me.RoomView.Controls.Add(Me.RoomSuit111)
        Me.RoomView.Controls.Add(Me.RoomSuit112)
        Me.RoomView.Controls.Add(Me.RoomSuit113)
        Me.RoomView.Controls.Add(Me.RoomSuit114)
        Me.RoomView.Controls.Add(Me.RoomSuit115)
        Me.RoomView.Controls.Add(Me.RoomSuit116)
        Me.RoomView.Controls.Add(Me.RoomSuit117)
        Me.RoomView.Controls.Add(Me.RoomSuit118)
        Me.RoomView.Controls.Add(Me.RoomSuit119)
        Me.RoomView.Controls.Add(Me.RoomSuit120)
        Me.RoomView.Controls.Add(Me.RoomSuit121)
        Me.RoomView.Controls.Add(Me.RoomSuit122)
        Me.RoomView.Controls.Add(Me.RoomSuit123)
        Me.RoomView.Controls.Add(Me.RoomSuit124)
        Me.RoomView.Controls.Add(Me.RoomSuit125)
        Me.RoomView.Controls.Add(Me.RoomSuit126)
        Me.RoomView.Controls.Add(Me.RoomSuit127)
        Me.RoomView.Controls.Add(Me.RoomSuit128)
        Me.RoomView.Controls.Add(Me.RoomSuit129)
        Me.RoomView.Controls.Add(Me.RoomSuit130)
        Me.RoomView.Controls.Add(Me.RoomSuit131)
        Me.RoomView.Controls.Add(Me.RoomSuit132)
        Me.RoomView.Controls.Add(Me.RoomSuit133)
        Me.RoomView.Controls.Add(Me.RoomSuit134)
        Me.RoomView.Controls.Add(Me.RoomSuit135)
        Me.RoomView.Controls.Add(Me.RoomSuit136)
        Me.RoomView.Controls.Add(Me.RoomSuit137)
        Me.RoomView.Controls.Add(Me.RoomSuit138)
        Me.RoomView.Controls.Add(Me.RoomSuit139)
        Me.RoomView.Controls.Add(Me.RoomSuit140)
        Me.RoomView.Controls.Add(Me.RoomSuit141)
        Me.RoomView.Controls.Add(Me.RoomSuit142)
        Me.RoomView.Controls.Add(Me.RoomSuit143)
        Me.RoomView.Controls.Add(Me.RoomSuit144)
        Me.RoomView.Controls.Add(Me.RoomSuit145)
        Me.RoomView.Controls.Add(Me.RoomSuit146)
        Me.RoomView.Controls.Add(Me.RoomSuit147)
        Me.RoomView.Controls.Add(Me.RoomSuit148)
        Me.RoomView.Controls.Add(Me.RoomSuit149)
        Me.RoomView.Controls.Add(Me.RoomSuit150)
        Me.RoomView.Location = New System.Drawing.Point(1, 1)
        Me.RoomView.Name = "RoomView"
        Me.RoomView.Size = New System.Drawing.Size(883, 679)
        Me.RoomView.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.RoomView)
        Me.Panel1.Location = New System.Drawing.Point(125, 43)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(892, 690)
        Me.Panel1.TabIndex = 1
        '
        'ToolPanel1
        '
        Me.ToolPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.LeftToRight
        Me.ToolPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ToolPanel1.Controls.Add(Me.ToolPanel4)
        Me.ToolPanel1.Controls.Add(Me.ToolPanel3)
        Me.ToolPanel1.Controls.Add(Me.ToolPanel2)
        Me.ToolPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel1.Location = New System.Drawing.Point(2, 44)
        Me.ToolPanel1.Name = "ToolPanel1"
        Me.ToolPanel1.Size = New System.Drawing.Size(121, 688)
        Me.ToolPanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel1.Style.GradientAngle = 90
        Me.ToolPanel1.TabIndex = 2
        Me.ToolPanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel1.TitleStyle.GradientAngle = 90
        Me.ToolPanel1.TitleText = "导航器"
        '
        'ToolPanel4
        '
        Me.ToolPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ToolPanel4.Controls.Add(Me.ItemPanel4)
        Me.ToolPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolPanel4.Location = New System.Drawing.Point(0, 460)
        Me.ToolPanel4.Name = "ToolPanel4"
        Me.ToolPanel4.Size = New System.Drawing.Size(121, 223)
        Me.ToolPanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel4.Style.GradientAngle = 90
        Me.ToolPanel4.TabIndex = 4
        Me.ToolPanel4.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel4.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel4.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel4.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel4.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel4.TitleStyle.GradientAngle = 90
        Me.ToolPanel4.TitleText = "楼层列表"
        '
        'ItemPanel4
        '
        Me.ItemPanel4.AutoScroll = True
        Me.ItemPanel4.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel4.ContainerControlProcessDialogKey = True
        Me.ItemPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel4.DragDropSupport = True
        Me.ItemPanel4.FitButtonsToContainerWidth = True
        Me.ItemPanel4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel4.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel4.Name = "ItemPanel4"
        Me.ItemPanel4.Size = New System.Drawing.Size(121, 197)
        Me.ItemPanel4.TabIndex = 1
        Me.ItemPanel4.Text = "ItemPanel4"
        '
        'ToolPanel3
        '
        Me.ToolPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ToolPanel3.Controls.Add(Me.ItemPanel3)
        Me.ToolPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolPanel3.Location = New System.Drawing.Point(0, 241)
        Me.ToolPanel3.Name = "ToolPanel3"
        Me.ToolPanel3.Size = New System.Drawing.Size(121, 219)
        Me.ToolPanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel3.Style.GradientAngle = 90
        Me.ToolPanel3.TabIndex = 3
        Me.ToolPanel3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel3.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel3.TitleStyle.GradientAngle = 90
        Me.ToolPanel3.TitleText = "客房类型"
        '
        'ItemPanel3
        '
        Me.ItemPanel3.AutoScroll = True
        Me.ItemPanel3.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.FitButtonsToContainerWidth = True
        Me.ItemPanel3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel3.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(121, 193)
        Me.ItemPanel3.TabIndex = 1
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'ToolPanel2
        '
        Me.ToolPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ToolPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ToolPanel2.Controls.Add(Me.ItemPanel2)
        Me.ToolPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.ToolPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ToolPanel2.Name = "ToolPanel2"
        Me.ToolPanel2.Size = New System.Drawing.Size(121, 215)
        Me.ToolPanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ToolPanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ToolPanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ToolPanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ToolPanel2.Style.GradientAngle = 90
        Me.ToolPanel2.TabIndex = 2
        Me.ToolPanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ToolPanel2.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ToolPanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ToolPanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ToolPanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ToolPanel2.TitleStyle.GradientAngle = 90
        Me.ToolPanel2.TitleText = "客房状态"
        '
        'ItemPanel2
        '
        Me.ItemPanel2.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RSItem1, Me.RSItem2, Me.RSItem3, Me.ButtonItem1, Me.ButtonItem2, Me.ButtonItem3, Me.ButtonItem4, Me.ButtonItem6})
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(0, 26)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(121, 189)
        Me.ItemPanel2.TabIndex = 1
        '
        'RSItem1
        '
        Me.RSItem1.Checked = True
        Me.RSItem1.Name = "RSItem1"
        Me.RSItem1.OptionGroup = "RoomState"
        Me.RSItem1.Text = "所有状态"
        '
        'RSItem2
        '
        Me.RSItem2.Name = "RSItem2"
        Me.RSItem2.OptionGroup = "RoomState"
        Me.RSItem2.Text = "空房"
        '
        'RSItem3
        '
        Me.RSItem3.Name = "RSItem3"
        Me.RSItem3.OptionGroup = "RoomState"
        Me.RSItem3.Text = "预订房"
        '
        'ButtonItem1
        '
        Me.ButtonItem1.Name = "ButtonItem1"
        Me.ButtonItem1.OptionGroup = "RoomState"
        Me.ButtonItem1.Text = "在住房"
        '
        'ButtonItem2
        '
        Me.ButtonItem2.Name = "ButtonItem2"
        Me.ButtonItem2.OptionGroup = "RoomState"
        Me.ButtonItem2.Text = "钟点房"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.OptionGroup = "RoomState"
        Me.ButtonItem3.Text = "退客房"
        '
        'ButtonItem4
        '
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.OptionGroup = "RoomState"
        Me.ButtonItem4.Text = "维修房"
        '
        'ButtonItem6
        '
        Me.ButtonItem6.Name = "ButtonItem6"
        Me.ButtonItem6.OptionGroup = "RoomState"
        Me.ButtonItem6.Text = "临时锁房"
        '
        'ItemPanel1
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.Panel2)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(1, 0)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(1016, 44)
        Me.ItemPanel1.TabIndex = 3
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabelT1)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.LabelT)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1002, 38)
        Me.Panel2.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "Text"
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.ItemHeight = 15
        Me.ComboBox2.Location = New System.Drawing.Point(45, 9)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(99, 21)
        Me.ComboBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ComboBox2.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 14)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "楼栋:"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Location = New System.Drawing.Point(412, 12)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "自动排列"
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.ItemHeight = 15
        Me.ComboBox1.Location = New System.Drawing.Point(191, 9)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(127, 21)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.ComboBox1.TabIndex = 9
        '
        'LabelT
        '
        Me.LabelT.AutoSize = True
        Me.LabelT.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT.Location = New System.Drawing.Point(498, 13)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(49, 14)
        Me.LabelT.TabIndex = 8
        Me.LabelT.Text = "Label1"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1.Location = New System.Drawing.Point(920, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "取消 ESC"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2.Location = New System.Drawing.Point(822, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "确定 F1"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3.Location = New System.Drawing.Point(325, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 26)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "刷新房态"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(149, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 14)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "属性:"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel2
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(607, 13)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(49, 14)
        Me.LabelT1.TabIndex = 14
        Me.LabelT1.Text = "Label1"
        '
        'RoomSuit151
        '
        Me.RoomSuit151.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit151.CausesValidation = False
        Me.RoomSuit151.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit151.Location = New System.Drawing.Point(594, 686)
        Me.RoomSuit151.Name = "RoomSuit151"
        Me.RoomSuit151.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit151.TabIndex = 351
        Me.RoomSuit151.Visible = False
        '
        'RoomSuit152
        '
        Me.RoomSuit152.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit152.CausesValidation = False
        Me.RoomSuit152.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit152.Location = New System.Drawing.Point(528, 686)
        Me.RoomSuit152.Name = "RoomSuit152"
        Me.RoomSuit152.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit152.TabIndex = 350
        Me.RoomSuit152.Visible = False
        '
        'RoomSuit153
        '
        Me.RoomSuit153.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit153.CausesValidation = False
        Me.RoomSuit153.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit153.Location = New System.Drawing.Point(462, 686)
        Me.RoomSuit153.Name = "RoomSuit153"
        Me.RoomSuit153.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit153.TabIndex = 349
        Me.RoomSuit153.Visible = False
        '
        'RoomSuit154
        '
        Me.RoomSuit154.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit154.CausesValidation = False
        Me.RoomSuit154.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit154.Location = New System.Drawing.Point(396, 686)
        Me.RoomSuit154.Name = "RoomSuit154"
        Me.RoomSuit154.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit154.TabIndex = 348
        Me.RoomSuit154.Visible = False
        '
        'RoomSuit155
        '
        Me.RoomSuit155.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit155.CausesValidation = False
        Me.RoomSuit155.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit155.Location = New System.Drawing.Point(330, 686)
        Me.RoomSuit155.Name = "RoomSuit155"
        Me.RoomSuit155.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit155.TabIndex = 347
        Me.RoomSuit155.Visible = False
        '
        'RoomSuit156
        '
        Me.RoomSuit156.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit156.CausesValidation = False
        Me.RoomSuit156.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit156.Location = New System.Drawing.Point(264, 686)
        Me.RoomSuit156.Name = "RoomSuit156"
        Me.RoomSuit156.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit156.TabIndex = 346
        Me.RoomSuit156.Visible = False
        '
        'RoomSuit157
        '
        Me.RoomSuit157.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit157.CausesValidation = False
        Me.RoomSuit157.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit157.Location = New System.Drawing.Point(198, 686)
        Me.RoomSuit157.Name = "RoomSuit157"
        Me.RoomSuit157.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit157.TabIndex = 345
        Me.RoomSuit157.Visible = False
        '
        'RoomSuit158
        '
        Me.RoomSuit158.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit158.CausesValidation = False
        Me.RoomSuit158.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit158.Location = New System.Drawing.Point(132, 686)
        Me.RoomSuit158.Name = "RoomSuit158"
        Me.RoomSuit158.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit158.TabIndex = 344
        Me.RoomSuit158.Visible = False
        '
        'RoomSuit159
        '
        Me.RoomSuit159.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit159.CausesValidation = False
        Me.RoomSuit159.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit159.Location = New System.Drawing.Point(66, 686)
        Me.RoomSuit159.Name = "RoomSuit159"
        Me.RoomSuit159.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit159.TabIndex = 343
        Me.RoomSuit159.Visible = False
        '
        'RoomSuit160
        '
        Me.RoomSuit160.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit160.CausesValidation = False
        Me.RoomSuit160.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit160.Location = New System.Drawing.Point(0, 686)
        Me.RoomSuit160.Name = "RoomSuit160"
        Me.RoomSuit160.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit160.TabIndex = 342
        Me.RoomSuit160.Visible = False
        '
        'RoomSuit161
        '
        Me.RoomSuit161.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit161.CausesValidation = False
        Me.RoomSuit161.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit161.Location = New System.Drawing.Point(594, 650)
        Me.RoomSuit161.Name = "RoomSuit161"
        Me.RoomSuit161.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit161.TabIndex = 341
        Me.RoomSuit161.Visible = False
        '
        'RoomSuit162
        '
        Me.RoomSuit162.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit162.CausesValidation = False
        Me.RoomSuit162.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit162.Location = New System.Drawing.Point(528, 650)
        Me.RoomSuit162.Name = "RoomSuit162"
        Me.RoomSuit162.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit162.TabIndex = 340
        Me.RoomSuit162.Visible = False
        '
        'RoomSuit163
        '
        Me.RoomSuit163.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit163.CausesValidation = False
        Me.RoomSuit163.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit163.Location = New System.Drawing.Point(462, 650)
        Me.RoomSuit163.Name = "RoomSuit163"
        Me.RoomSuit163.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit163.TabIndex = 339
        Me.RoomSuit163.Visible = False
        '
        'RoomSuit164
        '
        Me.RoomSuit164.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit164.CausesValidation = False
        Me.RoomSuit164.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit164.Location = New System.Drawing.Point(396, 650)
        Me.RoomSuit164.Name = "RoomSuit164"
        Me.RoomSuit164.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit164.TabIndex = 338
        Me.RoomSuit164.Visible = False
        '
        'RoomSuit165
        '
        Me.RoomSuit165.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit165.CausesValidation = False
        Me.RoomSuit165.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit165.Location = New System.Drawing.Point(330, 650)
        Me.RoomSuit165.Name = "RoomSuit165"
        Me.RoomSuit165.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit165.TabIndex = 337
        Me.RoomSuit165.Visible = False
        '
        'RoomSuit166
        '
        Me.RoomSuit166.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit166.CausesValidation = False
        Me.RoomSuit166.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit166.Location = New System.Drawing.Point(264, 650)
        Me.RoomSuit166.Name = "RoomSuit166"
        Me.RoomSuit166.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit166.TabIndex = 336
        Me.RoomSuit166.Visible = False
        '
        'RoomSuit167
        '
        Me.RoomSuit167.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit167.CausesValidation = False
        Me.RoomSuit167.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit167.Location = New System.Drawing.Point(198, 650)
        Me.RoomSuit167.Name = "RoomSuit167"
        Me.RoomSuit167.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit167.TabIndex = 335
        Me.RoomSuit167.Visible = False
        '
        'RoomSuit168
        '
        Me.RoomSuit168.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit168.CausesValidation = False
        Me.RoomSuit168.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit168.Location = New System.Drawing.Point(132, 650)
        Me.RoomSuit168.Name = "RoomSuit168"
        Me.RoomSuit168.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit168.TabIndex = 334
        Me.RoomSuit168.Visible = False
        '
        'RoomSuit169
        '
        Me.RoomSuit169.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit169.CausesValidation = False
        Me.RoomSuit169.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit169.Location = New System.Drawing.Point(66, 650)
        Me.RoomSuit169.Name = "RoomSuit169"
        Me.RoomSuit169.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit169.TabIndex = 333
        Me.RoomSuit169.Visible = False
        '
        'RoomSuit170
        '
        Me.RoomSuit170.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit170.CausesValidation = False
        Me.RoomSuit170.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit170.Location = New System.Drawing.Point(0, 650)
        Me.RoomSuit170.Name = "RoomSuit170"
        Me.RoomSuit170.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit170.TabIndex = 332
        Me.RoomSuit170.Visible = False
        '
        'RoomSuit171
        '
        Me.RoomSuit171.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit171.CausesValidation = False
        Me.RoomSuit171.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit171.Location = New System.Drawing.Point(594, 614)
        Me.RoomSuit171.Name = "RoomSuit171"
        Me.RoomSuit171.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit171.TabIndex = 331
        Me.RoomSuit171.Visible = False
        '
        'RoomSuit172
        '
        Me.RoomSuit172.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit172.CausesValidation = False
        Me.RoomSuit172.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit172.Location = New System.Drawing.Point(528, 614)
        Me.RoomSuit172.Name = "RoomSuit172"
        Me.RoomSuit172.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit172.TabIndex = 330
        Me.RoomSuit172.Visible = False
        '
        'RoomSuit173
        '
        Me.RoomSuit173.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit173.CausesValidation = False
        Me.RoomSuit173.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit173.Location = New System.Drawing.Point(462, 614)
        Me.RoomSuit173.Name = "RoomSuit173"
        Me.RoomSuit173.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit173.TabIndex = 329
        Me.RoomSuit173.Visible = False
        '
        'RoomSuit174
        '
        Me.RoomSuit174.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit174.CausesValidation = False
        Me.RoomSuit174.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit174.Location = New System.Drawing.Point(396, 614)
        Me.RoomSuit174.Name = "RoomSuit174"
        Me.RoomSuit174.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit174.TabIndex = 328
        Me.RoomSuit174.Visible = False
        '
        'RoomSuit175
        '
        Me.RoomSuit175.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit175.CausesValidation = False
        Me.RoomSuit175.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit175.Location = New System.Drawing.Point(330, 614)
        Me.RoomSuit175.Name = "RoomSuit175"
        Me.RoomSuit175.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit175.TabIndex = 327
        Me.RoomSuit175.Visible = False
        '
        'RoomSuit176
        '
        Me.RoomSuit176.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit176.CausesValidation = False
        Me.RoomSuit176.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit176.Location = New System.Drawing.Point(264, 614)
        Me.RoomSuit176.Name = "RoomSuit176"
        Me.RoomSuit176.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit176.TabIndex = 326
        Me.RoomSuit176.Visible = False
        '
        'RoomSuit177
        '
        Me.RoomSuit177.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit177.CausesValidation = False
        Me.RoomSuit177.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit177.Location = New System.Drawing.Point(198, 614)
        Me.RoomSuit177.Name = "RoomSuit177"
        Me.RoomSuit177.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit177.TabIndex = 325
        Me.RoomSuit177.Visible = False
        '
        'RoomSuit178
        '
        Me.RoomSuit178.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit178.CausesValidation = False
        Me.RoomSuit178.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit178.Location = New System.Drawing.Point(132, 614)
        Me.RoomSuit178.Name = "RoomSuit178"
        Me.RoomSuit178.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit178.TabIndex = 324
        Me.RoomSuit178.Visible = False
        '
        'RoomSuit179
        '
        Me.RoomSuit179.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit179.CausesValidation = False
        Me.RoomSuit179.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit179.Location = New System.Drawing.Point(66, 614)
        Me.RoomSuit179.Name = "RoomSuit179"
        Me.RoomSuit179.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit179.TabIndex = 323
        Me.RoomSuit179.Visible = False
        '
        'RoomSuit180
        '
        Me.RoomSuit180.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit180.CausesValidation = False
        Me.RoomSuit180.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit180.Location = New System.Drawing.Point(0, 614)
        Me.RoomSuit180.Name = "RoomSuit180"
        Me.RoomSuit180.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit180.TabIndex = 322
        Me.RoomSuit180.Visible = False
        '
        'RoomSuit181
        '
        Me.RoomSuit181.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit181.CausesValidation = False
        Me.RoomSuit181.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit181.Location = New System.Drawing.Point(594, 578)
        Me.RoomSuit181.Name = "RoomSuit181"
        Me.RoomSuit181.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit181.TabIndex = 321
        Me.RoomSuit181.Visible = False
        '
        'RoomSuit182
        '
        Me.RoomSuit182.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit182.CausesValidation = False
        Me.RoomSuit182.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit182.Location = New System.Drawing.Point(528, 578)
        Me.RoomSuit182.Name = "RoomSuit182"
        Me.RoomSuit182.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit182.TabIndex = 320
        Me.RoomSuit182.Visible = False
        '
        'RoomSuit183
        '
        Me.RoomSuit183.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit183.CausesValidation = False
        Me.RoomSuit183.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit183.Location = New System.Drawing.Point(462, 578)
        Me.RoomSuit183.Name = "RoomSuit183"
        Me.RoomSuit183.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit183.TabIndex = 319
        Me.RoomSuit183.Visible = False
        '
        'RoomSuit184
        '
        Me.RoomSuit184.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit184.CausesValidation = False
        Me.RoomSuit184.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit184.Location = New System.Drawing.Point(396, 578)
        Me.RoomSuit184.Name = "RoomSuit184"
        Me.RoomSuit184.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit184.TabIndex = 318
        Me.RoomSuit184.Visible = False
        '
        'RoomSuit185
        '
        Me.RoomSuit185.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit185.CausesValidation = False
        Me.RoomSuit185.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit185.Location = New System.Drawing.Point(330, 578)
        Me.RoomSuit185.Name = "RoomSuit185"
        Me.RoomSuit185.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit185.TabIndex = 317
        Me.RoomSuit185.Visible = False
        '
        'RoomSuit186
        '
        Me.RoomSuit186.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit186.CausesValidation = False
        Me.RoomSuit186.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit186.Location = New System.Drawing.Point(264, 578)
        Me.RoomSuit186.Name = "RoomSuit186"
        Me.RoomSuit186.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit186.TabIndex = 316
        Me.RoomSuit186.Visible = False
        '
        'RoomSuit187
        '
        Me.RoomSuit187.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit187.CausesValidation = False
        Me.RoomSuit187.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit187.Location = New System.Drawing.Point(198, 578)
        Me.RoomSuit187.Name = "RoomSuit187"
        Me.RoomSuit187.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit187.TabIndex = 315
        Me.RoomSuit187.Visible = False
        '
        'RoomSuit188
        '
        Me.RoomSuit188.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit188.CausesValidation = False
        Me.RoomSuit188.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit188.Location = New System.Drawing.Point(132, 578)
        Me.RoomSuit188.Name = "RoomSuit188"
        Me.RoomSuit188.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit188.TabIndex = 314
        Me.RoomSuit188.Visible = False
        '
        'RoomSuit189
        '
        Me.RoomSuit189.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit189.CausesValidation = False
        Me.RoomSuit189.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit189.Location = New System.Drawing.Point(66, 578)
        Me.RoomSuit189.Name = "RoomSuit189"
        Me.RoomSuit189.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit189.TabIndex = 313
        Me.RoomSuit189.Visible = False
        '
        'RoomSuit190
        '
        Me.RoomSuit190.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit190.CausesValidation = False
        Me.RoomSuit190.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit190.Location = New System.Drawing.Point(0, 578)
        Me.RoomSuit190.Name = "RoomSuit190"
        Me.RoomSuit190.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit190.TabIndex = 312
        Me.RoomSuit190.Visible = False
        '
        'RoomSuit191
        '
        Me.RoomSuit191.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit191.CausesValidation = False
        Me.RoomSuit191.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit191.Location = New System.Drawing.Point(594, 542)
        Me.RoomSuit191.Name = "RoomSuit191"
        Me.RoomSuit191.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit191.TabIndex = 311
        Me.RoomSuit191.Visible = False
        '
        'RoomSuit192
        '
        Me.RoomSuit192.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit192.CausesValidation = False
        Me.RoomSuit192.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit192.Location = New System.Drawing.Point(528, 542)
        Me.RoomSuit192.Name = "RoomSuit192"
        Me.RoomSuit192.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit192.TabIndex = 310
        Me.RoomSuit192.Visible = False
        '
        'RoomSuit193
        '
        Me.RoomSuit193.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit193.CausesValidation = False
        Me.RoomSuit193.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit193.Location = New System.Drawing.Point(462, 542)
        Me.RoomSuit193.Name = "RoomSuit193"
        Me.RoomSuit193.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit193.TabIndex = 309
        Me.RoomSuit193.Visible = False
        '
        'RoomSuit194
        '
        Me.RoomSuit194.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit194.CausesValidation = False
        Me.RoomSuit194.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit194.Location = New System.Drawing.Point(396, 542)
        Me.RoomSuit194.Name = "RoomSuit194"
        Me.RoomSuit194.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit194.TabIndex = 308
        Me.RoomSuit194.Visible = False
        '
        'RoomSuit195
        '
        Me.RoomSuit195.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit195.CausesValidation = False
        Me.RoomSuit195.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit195.Location = New System.Drawing.Point(330, 542)
        Me.RoomSuit195.Name = "RoomSuit195"
        Me.RoomSuit195.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit195.TabIndex = 307
        Me.RoomSuit195.Visible = False
        '
        'RoomSuit196
        '
        Me.RoomSuit196.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit196.CausesValidation = False
        Me.RoomSuit196.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit196.Location = New System.Drawing.Point(264, 542)
        Me.RoomSuit196.Name = "RoomSuit196"
        Me.RoomSuit196.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit196.TabIndex = 306
        Me.RoomSuit196.Visible = False
        '
        'RoomSuit197
        '
        Me.RoomSuit197.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit197.CausesValidation = False
        Me.RoomSuit197.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit197.Location = New System.Drawing.Point(198, 542)
        Me.RoomSuit197.Name = "RoomSuit197"
        Me.RoomSuit197.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit197.TabIndex = 305
        Me.RoomSuit197.Visible = False
        '
        'RoomSuit198
        '
        Me.RoomSuit198.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit198.CausesValidation = False
        Me.RoomSuit198.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit198.Location = New System.Drawing.Point(132, 542)
        Me.RoomSuit198.Name = "RoomSuit198"
        Me.RoomSuit198.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit198.TabIndex = 304
        Me.RoomSuit198.Visible = False
        '
        'RoomSuit199
        '
        Me.RoomSuit199.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit199.CausesValidation = False
        Me.RoomSuit199.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit199.Location = New System.Drawing.Point(66, 542)
        Me.RoomSuit199.Name = "RoomSuit199"
        Me.RoomSuit199.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit199.TabIndex = 303
        Me.RoomSuit199.Visible = False
        '
        'RoomSuit200
        '
        Me.RoomSuit200.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit200.CausesValidation = False
        Me.RoomSuit200.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit200.Location = New System.Drawing.Point(0, 542)
        Me.RoomSuit200.Name = "RoomSuit200"
        Me.RoomSuit200.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit200.TabIndex = 302
        Me.RoomSuit200.Visible = False
        '
        'RoomSuit1
        '
        Me.RoomSuit1.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit1.CausesValidation = False
        Me.RoomSuit1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit1.Location = New System.Drawing.Point(1, 2)
        Me.RoomSuit1.Name = "RoomSuit1"
        Me.RoomSuit1.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit1.TabIndex = 152
        Me.RoomSuit1.Visible = False
        '
        'RoomSuit2
        '
        Me.RoomSuit2.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit2.CausesValidation = False
        Me.RoomSuit2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit2.Location = New System.Drawing.Point(67, 2)
        Me.RoomSuit2.Name = "RoomSuit2"
        Me.RoomSuit2.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit2.TabIndex = 153
        Me.RoomSuit2.Visible = False
        '
        'RoomSuit3
        '
        Me.RoomSuit3.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit3.CausesValidation = False
        Me.RoomSuit3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit3.Location = New System.Drawing.Point(133, 2)
        Me.RoomSuit3.Name = "RoomSuit3"
        Me.RoomSuit3.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit3.TabIndex = 154
        Me.RoomSuit3.Visible = False
        '
        'RoomSuit4
        '
        Me.RoomSuit4.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit4.CausesValidation = False
        Me.RoomSuit4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit4.Location = New System.Drawing.Point(199, 2)
        Me.RoomSuit4.Name = "RoomSuit4"
        Me.RoomSuit4.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit4.TabIndex = 155
        Me.RoomSuit4.Visible = False
        '
        'RoomSuit5
        '
        Me.RoomSuit5.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit5.CausesValidation = False
        Me.RoomSuit5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit5.Location = New System.Drawing.Point(265, 2)
        Me.RoomSuit5.Name = "RoomSuit5"
        Me.RoomSuit5.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit5.TabIndex = 156
        Me.RoomSuit5.Visible = False
        '
        'RoomSuit6
        '
        Me.RoomSuit6.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit6.CausesValidation = False
        Me.RoomSuit6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit6.Location = New System.Drawing.Point(331, 2)
        Me.RoomSuit6.Name = "RoomSuit6"
        Me.RoomSuit6.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit6.TabIndex = 157
        Me.RoomSuit6.Visible = False
        '
        'RoomSuit7
        '
        Me.RoomSuit7.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit7.CausesValidation = False
        Me.RoomSuit7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit7.Location = New System.Drawing.Point(397, 2)
        Me.RoomSuit7.Name = "RoomSuit7"
        Me.RoomSuit7.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit7.TabIndex = 158
        Me.RoomSuit7.Visible = False
        '
        'RoomSuit8
        '
        Me.RoomSuit8.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit8.CausesValidation = False
        Me.RoomSuit8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit8.Location = New System.Drawing.Point(463, 2)
        Me.RoomSuit8.Name = "RoomSuit8"
        Me.RoomSuit8.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit8.TabIndex = 159
        Me.RoomSuit8.Visible = False
        '
        'RoomSuit9
        '
        Me.RoomSuit9.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit9.CausesValidation = False
        Me.RoomSuit9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit9.Location = New System.Drawing.Point(529, 2)
        Me.RoomSuit9.Name = "RoomSuit9"
        Me.RoomSuit9.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit9.TabIndex = 160
        Me.RoomSuit9.Visible = False
        '
        'RoomSuit10
        '
        Me.RoomSuit10.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit10.CausesValidation = False
        Me.RoomSuit10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit10.Location = New System.Drawing.Point(595, 2)
        Me.RoomSuit10.Name = "RoomSuit10"
        Me.RoomSuit10.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit10.TabIndex = 161
        Me.RoomSuit10.Visible = False
        '
        'RoomSuit11
        '
        Me.RoomSuit11.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit11.CausesValidation = False
        Me.RoomSuit11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit11.Location = New System.Drawing.Point(595, 38)
        Me.RoomSuit11.Name = "RoomSuit11"
        Me.RoomSuit11.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit11.TabIndex = 171
        Me.RoomSuit11.Visible = False
        '
        'RoomSuit12
        '
        Me.RoomSuit12.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit12.CausesValidation = False
        Me.RoomSuit12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit12.Location = New System.Drawing.Point(529, 38)
        Me.RoomSuit12.Name = "RoomSuit12"
        Me.RoomSuit12.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit12.TabIndex = 170
        Me.RoomSuit12.Visible = False
        '
        'RoomSuit13
        '
        Me.RoomSuit13.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit13.CausesValidation = False
        Me.RoomSuit13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit13.Location = New System.Drawing.Point(463, 38)
        Me.RoomSuit13.Name = "RoomSuit13"
        Me.RoomSuit13.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit13.TabIndex = 169
        Me.RoomSuit13.Visible = False
        '
        'RoomSuit14
        '
        Me.RoomSuit14.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit14.CausesValidation = False
        Me.RoomSuit14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit14.Location = New System.Drawing.Point(397, 38)
        Me.RoomSuit14.Name = "RoomSuit14"
        Me.RoomSuit14.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit14.TabIndex = 168
        Me.RoomSuit14.Visible = False
        '
        'RoomSuit15
        '
        Me.RoomSuit15.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit15.CausesValidation = False
        Me.RoomSuit15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit15.Location = New System.Drawing.Point(331, 38)
        Me.RoomSuit15.Name = "RoomSuit15"
        Me.RoomSuit15.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit15.TabIndex = 167
        Me.RoomSuit15.Visible = False
        '
        'RoomSuit16
        '
        Me.RoomSuit16.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit16.CausesValidation = False
        Me.RoomSuit16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit16.Location = New System.Drawing.Point(265, 38)
        Me.RoomSuit16.Name = "RoomSuit16"
        Me.RoomSuit16.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit16.TabIndex = 166
        Me.RoomSuit16.Visible = False
        '
        'RoomSuit17
        '
        Me.RoomSuit17.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit17.CausesValidation = False
        Me.RoomSuit17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit17.Location = New System.Drawing.Point(199, 38)
        Me.RoomSuit17.Name = "RoomSuit17"
        Me.RoomSuit17.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit17.TabIndex = 165
        Me.RoomSuit17.Visible = False
        '
        'RoomSuit18
        '
        Me.RoomSuit18.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit18.CausesValidation = False
        Me.RoomSuit18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit18.Location = New System.Drawing.Point(133, 38)
        Me.RoomSuit18.Name = "RoomSuit18"
        Me.RoomSuit18.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit18.TabIndex = 164
        Me.RoomSuit18.Visible = False
        '
        'RoomSuit19
        '
        Me.RoomSuit19.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit19.CausesValidation = False
        Me.RoomSuit19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit19.Location = New System.Drawing.Point(67, 38)
        Me.RoomSuit19.Name = "RoomSuit19"
        Me.RoomSuit19.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit19.TabIndex = 163
        Me.RoomSuit19.Visible = False
        '
        'RoomSuit20
        '
        Me.RoomSuit20.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit20.CausesValidation = False
        Me.RoomSuit20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit20.Location = New System.Drawing.Point(1, 38)
        Me.RoomSuit20.Name = "RoomSuit20"
        Me.RoomSuit20.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit20.TabIndex = 162
        Me.RoomSuit20.Visible = False
        '
        'RoomSuit21
        '
        Me.RoomSuit21.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit21.CausesValidation = False
        Me.RoomSuit21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit21.Location = New System.Drawing.Point(595, 74)
        Me.RoomSuit21.Name = "RoomSuit21"
        Me.RoomSuit21.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit21.TabIndex = 181
        Me.RoomSuit21.Visible = False
        '
        'RoomSuit22
        '
        Me.RoomSuit22.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit22.CausesValidation = False
        Me.RoomSuit22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit22.Location = New System.Drawing.Point(529, 74)
        Me.RoomSuit22.Name = "RoomSuit22"
        Me.RoomSuit22.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit22.TabIndex = 180
        Me.RoomSuit22.Visible = False
        '
        'RoomSuit23
        '
        Me.RoomSuit23.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit23.CausesValidation = False
        Me.RoomSuit23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit23.Location = New System.Drawing.Point(463, 74)
        Me.RoomSuit23.Name = "RoomSuit23"
        Me.RoomSuit23.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit23.TabIndex = 179
        Me.RoomSuit23.Visible = False
        '
        'RoomSuit24
        '
        Me.RoomSuit24.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit24.CausesValidation = False
        Me.RoomSuit24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit24.Location = New System.Drawing.Point(397, 74)
        Me.RoomSuit24.Name = "RoomSuit24"
        Me.RoomSuit24.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit24.TabIndex = 178
        Me.RoomSuit24.Visible = False
        '
        'RoomSuit25
        '
        Me.RoomSuit25.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit25.CausesValidation = False
        Me.RoomSuit25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit25.Location = New System.Drawing.Point(331, 74)
        Me.RoomSuit25.Name = "RoomSuit25"
        Me.RoomSuit25.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit25.TabIndex = 177
        Me.RoomSuit25.Visible = False
        '
        'RoomSuit26
        '
        Me.RoomSuit26.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit26.CausesValidation = False
        Me.RoomSuit26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit26.Location = New System.Drawing.Point(265, 74)
        Me.RoomSuit26.Name = "RoomSuit26"
        Me.RoomSuit26.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit26.TabIndex = 176
        Me.RoomSuit26.Visible = False
        '
        'RoomSuit27
        '
        Me.RoomSuit27.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit27.CausesValidation = False
        Me.RoomSuit27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit27.Location = New System.Drawing.Point(199, 74)
        Me.RoomSuit27.Name = "RoomSuit27"
        Me.RoomSuit27.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit27.TabIndex = 175
        Me.RoomSuit27.Visible = False
        '
        'RoomSuit28
        '
        Me.RoomSuit28.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit28.CausesValidation = False
        Me.RoomSuit28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit28.Location = New System.Drawing.Point(133, 74)
        Me.RoomSuit28.Name = "RoomSuit28"
        Me.RoomSuit28.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit28.TabIndex = 174
        Me.RoomSuit28.Visible = False
        '
        'RoomSuit29
        '
        Me.RoomSuit29.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit29.CausesValidation = False
        Me.RoomSuit29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit29.Location = New System.Drawing.Point(67, 74)
        Me.RoomSuit29.Name = "RoomSuit29"
        Me.RoomSuit29.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit29.TabIndex = 173
        Me.RoomSuit29.Visible = False
        '
        'RoomSuit30
        '
        Me.RoomSuit30.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit30.CausesValidation = False
        Me.RoomSuit30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit30.Location = New System.Drawing.Point(1, 74)
        Me.RoomSuit30.Name = "RoomSuit30"
        Me.RoomSuit30.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit30.TabIndex = 172
        Me.RoomSuit30.Visible = False
        '
        'RoomSuit31
        '
        Me.RoomSuit31.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit31.CausesValidation = False
        Me.RoomSuit31.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit31.Location = New System.Drawing.Point(595, 110)
        Me.RoomSuit31.Name = "RoomSuit31"
        Me.RoomSuit31.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit31.TabIndex = 191
        Me.RoomSuit31.Visible = False
        '
        'RoomSuit32
        '
        Me.RoomSuit32.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit32.CausesValidation = False
        Me.RoomSuit32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit32.Location = New System.Drawing.Point(529, 110)
        Me.RoomSuit32.Name = "RoomSuit32"
        Me.RoomSuit32.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit32.TabIndex = 190
        Me.RoomSuit32.Visible = False
        '
        'RoomSuit33
        '
        Me.RoomSuit33.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit33.CausesValidation = False
        Me.RoomSuit33.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit33.Location = New System.Drawing.Point(463, 110)
        Me.RoomSuit33.Name = "RoomSuit33"
        Me.RoomSuit33.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit33.TabIndex = 189
        Me.RoomSuit33.Visible = False
        '
        'RoomSuit34
        '
        Me.RoomSuit34.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit34.CausesValidation = False
        Me.RoomSuit34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit34.Location = New System.Drawing.Point(397, 110)
        Me.RoomSuit34.Name = "RoomSuit34"
        Me.RoomSuit34.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit34.TabIndex = 188
        Me.RoomSuit34.Visible = False
        '
        'RoomSuit35
        '
        Me.RoomSuit35.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit35.CausesValidation = False
        Me.RoomSuit35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit35.Location = New System.Drawing.Point(331, 110)
        Me.RoomSuit35.Name = "RoomSuit35"
        Me.RoomSuit35.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit35.TabIndex = 187
        Me.RoomSuit35.Visible = False
        '
        'RoomSuit36
        '
        Me.RoomSuit36.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit36.CausesValidation = False
        Me.RoomSuit36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit36.Location = New System.Drawing.Point(265, 110)
        Me.RoomSuit36.Name = "RoomSuit36"
        Me.RoomSuit36.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit36.TabIndex = 186
        Me.RoomSuit36.Visible = False
        '
        'RoomSuit37
        '
        Me.RoomSuit37.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit37.CausesValidation = False
        Me.RoomSuit37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit37.Location = New System.Drawing.Point(199, 110)
        Me.RoomSuit37.Name = "RoomSuit37"
        Me.RoomSuit37.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit37.TabIndex = 185
        Me.RoomSuit37.Visible = False
        '
        'RoomSuit38
        '
        Me.RoomSuit38.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit38.CausesValidation = False
        Me.RoomSuit38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit38.Location = New System.Drawing.Point(133, 110)
        Me.RoomSuit38.Name = "RoomSuit38"
        Me.RoomSuit38.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit38.TabIndex = 184
        Me.RoomSuit38.Visible = False
        '
        'RoomSuit39
        '
        Me.RoomSuit39.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit39.CausesValidation = False
        Me.RoomSuit39.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit39.Location = New System.Drawing.Point(67, 110)
        Me.RoomSuit39.Name = "RoomSuit39"
        Me.RoomSuit39.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit39.TabIndex = 183
        Me.RoomSuit39.Visible = False
        '
        'RoomSuit40
        '
        Me.RoomSuit40.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit40.CausesValidation = False
        Me.RoomSuit40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit40.Location = New System.Drawing.Point(1, 110)
        Me.RoomSuit40.Name = "RoomSuit40"
        Me.RoomSuit40.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit40.TabIndex = 182
        Me.RoomSuit40.Visible = False
        '
        'RoomSuit41
        '
        Me.RoomSuit41.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit41.CausesValidation = False
        Me.RoomSuit41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit41.Location = New System.Drawing.Point(595, 146)
        Me.RoomSuit41.Name = "RoomSuit41"
        Me.RoomSuit41.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit41.TabIndex = 201
        Me.RoomSuit41.Visible = False
        '
        'RoomSuit42
        '
        Me.RoomSuit42.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit42.CausesValidation = False
        Me.RoomSuit42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit42.Location = New System.Drawing.Point(529, 146)
        Me.RoomSuit42.Name = "RoomSuit42"
        Me.RoomSuit42.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit42.TabIndex = 200
        Me.RoomSuit42.Visible = False
        '
        'RoomSuit43
        '
        Me.RoomSuit43.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit43.CausesValidation = False
        Me.RoomSuit43.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit43.Location = New System.Drawing.Point(463, 146)
        Me.RoomSuit43.Name = "RoomSuit43"
        Me.RoomSuit43.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit43.TabIndex = 199
        Me.RoomSuit43.Visible = False
        '
        'RoomSuit44
        '
        Me.RoomSuit44.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit44.CausesValidation = False
        Me.RoomSuit44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit44.Location = New System.Drawing.Point(397, 146)
        Me.RoomSuit44.Name = "RoomSuit44"
        Me.RoomSuit44.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit44.TabIndex = 198
        Me.RoomSuit44.Visible = False
        '
        'RoomSuit45
        '
        Me.RoomSuit45.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit45.CausesValidation = False
        Me.RoomSuit45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit45.Location = New System.Drawing.Point(331, 146)
        Me.RoomSuit45.Name = "RoomSuit45"
        Me.RoomSuit45.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit45.TabIndex = 197
        Me.RoomSuit45.Visible = False
        '
        'RoomSuit46
        '
        Me.RoomSuit46.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit46.CausesValidation = False
        Me.RoomSuit46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit46.Location = New System.Drawing.Point(265, 146)
        Me.RoomSuit46.Name = "RoomSuit46"
        Me.RoomSuit46.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit46.TabIndex = 196
        Me.RoomSuit46.Visible = False
        '
        'RoomSuit47
        '
        Me.RoomSuit47.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit47.CausesValidation = False
        Me.RoomSuit47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit47.Location = New System.Drawing.Point(199, 146)
        Me.RoomSuit47.Name = "RoomSuit47"
        Me.RoomSuit47.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit47.TabIndex = 195
        Me.RoomSuit47.Visible = False
        '
        'RoomSuit48
        '
        Me.RoomSuit48.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit48.CausesValidation = False
        Me.RoomSuit48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit48.Location = New System.Drawing.Point(133, 146)
        Me.RoomSuit48.Name = "RoomSuit48"
        Me.RoomSuit48.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit48.TabIndex = 194
        Me.RoomSuit48.Visible = False
        '
        'RoomSuit49
        '
        Me.RoomSuit49.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit49.CausesValidation = False
        Me.RoomSuit49.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit49.Location = New System.Drawing.Point(67, 146)
        Me.RoomSuit49.Name = "RoomSuit49"
        Me.RoomSuit49.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit49.TabIndex = 193
        Me.RoomSuit49.Visible = False
        '
        'RoomSuit50
        '
        Me.RoomSuit50.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit50.CausesValidation = False
        Me.RoomSuit50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit50.Location = New System.Drawing.Point(1, 146)
        Me.RoomSuit50.Name = "RoomSuit50"
        Me.RoomSuit50.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit50.TabIndex = 192
        Me.RoomSuit50.Visible = False
        '
        'RoomSuit51
        '
        Me.RoomSuit51.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit51.CausesValidation = False
        Me.RoomSuit51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit51.Location = New System.Drawing.Point(595, 326)
        Me.RoomSuit51.Name = "RoomSuit51"
        Me.RoomSuit51.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit51.TabIndex = 251
        Me.RoomSuit51.Visible = False
        '
        'RoomSuit52
        '
        Me.RoomSuit52.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit52.CausesValidation = False
        Me.RoomSuit52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit52.Location = New System.Drawing.Point(529, 326)
        Me.RoomSuit52.Name = "RoomSuit52"
        Me.RoomSuit52.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit52.TabIndex = 250
        Me.RoomSuit52.Visible = False
        '
        'RoomSuit53
        '
        Me.RoomSuit53.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit53.CausesValidation = False
        Me.RoomSuit53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit53.Location = New System.Drawing.Point(463, 326)
        Me.RoomSuit53.Name = "RoomSuit53"
        Me.RoomSuit53.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit53.TabIndex = 249
        Me.RoomSuit53.Visible = False
        '
        'RoomSuit54
        '
        Me.RoomSuit54.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit54.CausesValidation = False
        Me.RoomSuit54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit54.Location = New System.Drawing.Point(397, 326)
        Me.RoomSuit54.Name = "RoomSuit54"
        Me.RoomSuit54.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit54.TabIndex = 248
        Me.RoomSuit54.Visible = False
        '
        'RoomSuit55
        '
        Me.RoomSuit55.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit55.CausesValidation = False
        Me.RoomSuit55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit55.Location = New System.Drawing.Point(331, 326)
        Me.RoomSuit55.Name = "RoomSuit55"
        Me.RoomSuit55.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit55.TabIndex = 247
        Me.RoomSuit55.Visible = False
        '
        'RoomSuit56
        '
        Me.RoomSuit56.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit56.CausesValidation = False
        Me.RoomSuit56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit56.Location = New System.Drawing.Point(265, 326)
        Me.RoomSuit56.Name = "RoomSuit56"
        Me.RoomSuit56.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit56.TabIndex = 246
        Me.RoomSuit56.Visible = False
        '
        'RoomSuit57
        '
        Me.RoomSuit57.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit57.CausesValidation = False
        Me.RoomSuit57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit57.Location = New System.Drawing.Point(199, 326)
        Me.RoomSuit57.Name = "RoomSuit57"
        Me.RoomSuit57.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit57.TabIndex = 245
        Me.RoomSuit57.Visible = False
        '
        'RoomSuit58
        '
        Me.RoomSuit58.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit58.CausesValidation = False
        Me.RoomSuit58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit58.Location = New System.Drawing.Point(133, 326)
        Me.RoomSuit58.Name = "RoomSuit58"
        Me.RoomSuit58.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit58.TabIndex = 244
        Me.RoomSuit58.Visible = False
        '
        'RoomSuit59
        '
        Me.RoomSuit59.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit59.CausesValidation = False
        Me.RoomSuit59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit59.Location = New System.Drawing.Point(67, 326)
        Me.RoomSuit59.Name = "RoomSuit59"
        Me.RoomSuit59.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit59.TabIndex = 243
        Me.RoomSuit59.Visible = False
        '
        'RoomSuit60
        '
        Me.RoomSuit60.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit60.CausesValidation = False
        Me.RoomSuit60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit60.Location = New System.Drawing.Point(1, 326)
        Me.RoomSuit60.Name = "RoomSuit60"
        Me.RoomSuit60.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit60.TabIndex = 242
        Me.RoomSuit60.Visible = False
        '
        'RoomSuit61
        '
        Me.RoomSuit61.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit61.CausesValidation = False
        Me.RoomSuit61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit61.Location = New System.Drawing.Point(595, 290)
        Me.RoomSuit61.Name = "RoomSuit61"
        Me.RoomSuit61.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit61.TabIndex = 241
        Me.RoomSuit61.Visible = False
        '
        'RoomSuit62
        '
        Me.RoomSuit62.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit62.CausesValidation = False
        Me.RoomSuit62.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit62.Location = New System.Drawing.Point(529, 290)
        Me.RoomSuit62.Name = "RoomSuit62"
        Me.RoomSuit62.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit62.TabIndex = 240
        Me.RoomSuit62.Visible = False
        '
        'RoomSuit63
        '
        Me.RoomSuit63.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit63.CausesValidation = False
        Me.RoomSuit63.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit63.Location = New System.Drawing.Point(463, 290)
        Me.RoomSuit63.Name = "RoomSuit63"
        Me.RoomSuit63.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit63.TabIndex = 239
        Me.RoomSuit63.Visible = False
        '
        'RoomSuit64
        '
        Me.RoomSuit64.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit64.CausesValidation = False
        Me.RoomSuit64.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit64.Location = New System.Drawing.Point(397, 290)
        Me.RoomSuit64.Name = "RoomSuit64"
        Me.RoomSuit64.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit64.TabIndex = 238
        Me.RoomSuit64.Visible = False
        '
        'RoomSuit65
        '
        Me.RoomSuit65.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit65.CausesValidation = False
        Me.RoomSuit65.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit65.Location = New System.Drawing.Point(331, 290)
        Me.RoomSuit65.Name = "RoomSuit65"
        Me.RoomSuit65.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit65.TabIndex = 237
        Me.RoomSuit65.Visible = False
        '
        'RoomSuit66
        '
        Me.RoomSuit66.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit66.CausesValidation = False
        Me.RoomSuit66.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit66.Location = New System.Drawing.Point(265, 290)
        Me.RoomSuit66.Name = "RoomSuit66"
        Me.RoomSuit66.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit66.TabIndex = 236
        Me.RoomSuit66.Visible = False
        '
        'RoomSuit67
        '
        Me.RoomSuit67.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit67.CausesValidation = False
        Me.RoomSuit67.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit67.Location = New System.Drawing.Point(199, 290)
        Me.RoomSuit67.Name = "RoomSuit67"
        Me.RoomSuit67.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit67.TabIndex = 235
        Me.RoomSuit67.Visible = False
        '
        'RoomSuit68
        '
        Me.RoomSuit68.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit68.CausesValidation = False
        Me.RoomSuit68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit68.Location = New System.Drawing.Point(133, 290)
        Me.RoomSuit68.Name = "RoomSuit68"
        Me.RoomSuit68.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit68.TabIndex = 234
        Me.RoomSuit68.Visible = False
        '
        'RoomSuit69
        '
        Me.RoomSuit69.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit69.CausesValidation = False
        Me.RoomSuit69.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit69.Location = New System.Drawing.Point(67, 290)
        Me.RoomSuit69.Name = "RoomSuit69"
        Me.RoomSuit69.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit69.TabIndex = 233
        Me.RoomSuit69.Visible = False
        '
        'RoomSuit70
        '
        Me.RoomSuit70.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit70.CausesValidation = False
        Me.RoomSuit70.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit70.Location = New System.Drawing.Point(1, 290)
        Me.RoomSuit70.Name = "RoomSuit70"
        Me.RoomSuit70.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit70.TabIndex = 232
        Me.RoomSuit70.Visible = False
        '
        'RoomSuit71
        '
        Me.RoomSuit71.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit71.CausesValidation = False
        Me.RoomSuit71.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit71.Location = New System.Drawing.Point(595, 254)
        Me.RoomSuit71.Name = "RoomSuit71"
        Me.RoomSuit71.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit71.TabIndex = 231
        Me.RoomSuit71.Visible = False
        '
        'RoomSuit72
        '
        Me.RoomSuit72.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit72.CausesValidation = False
        Me.RoomSuit72.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit72.Location = New System.Drawing.Point(529, 254)
        Me.RoomSuit72.Name = "RoomSuit72"
        Me.RoomSuit72.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit72.TabIndex = 230
        Me.RoomSuit72.Visible = False
        '
        'RoomSuit73
        '
        Me.RoomSuit73.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit73.CausesValidation = False
        Me.RoomSuit73.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit73.Location = New System.Drawing.Point(463, 254)
        Me.RoomSuit73.Name = "RoomSuit73"
        Me.RoomSuit73.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit73.TabIndex = 229
        Me.RoomSuit73.Visible = False
        '
        'RoomSuit74
        '
        Me.RoomSuit74.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit74.CausesValidation = False
        Me.RoomSuit74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit74.Location = New System.Drawing.Point(397, 254)
        Me.RoomSuit74.Name = "RoomSuit74"
        Me.RoomSuit74.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit74.TabIndex = 228
        Me.RoomSuit74.Visible = False
        '
        'RoomSuit75
        '
        Me.RoomSuit75.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit75.CausesValidation = False
        Me.RoomSuit75.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit75.Location = New System.Drawing.Point(331, 254)
        Me.RoomSuit75.Name = "RoomSuit75"
        Me.RoomSuit75.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit75.TabIndex = 227
        Me.RoomSuit75.Visible = False
        '
        'RoomSuit76
        '
        Me.RoomSuit76.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit76.CausesValidation = False
        Me.RoomSuit76.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit76.Location = New System.Drawing.Point(265, 254)
        Me.RoomSuit76.Name = "RoomSuit76"
        Me.RoomSuit76.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit76.TabIndex = 226
        Me.RoomSuit76.Visible = False
        '
        'RoomSuit77
        '
        Me.RoomSuit77.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit77.CausesValidation = False
        Me.RoomSuit77.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit77.Location = New System.Drawing.Point(199, 254)
        Me.RoomSuit77.Name = "RoomSuit77"
        Me.RoomSuit77.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit77.TabIndex = 225
        Me.RoomSuit77.Visible = False
        '
        'RoomSuit78
        '
        Me.RoomSuit78.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit78.CausesValidation = False
        Me.RoomSuit78.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit78.Location = New System.Drawing.Point(133, 254)
        Me.RoomSuit78.Name = "RoomSuit78"
        Me.RoomSuit78.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit78.TabIndex = 224
        Me.RoomSuit78.Visible = False
        '
        'RoomSuit79
        '
        Me.RoomSuit79.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit79.CausesValidation = False
        Me.RoomSuit79.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit79.Location = New System.Drawing.Point(67, 254)
        Me.RoomSuit79.Name = "RoomSuit79"
        Me.RoomSuit79.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit79.TabIndex = 223
        Me.RoomSuit79.Visible = False
        '
        'RoomSuit80
        '
        Me.RoomSuit80.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit80.CausesValidation = False
        Me.RoomSuit80.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit80.Location = New System.Drawing.Point(1, 254)
        Me.RoomSuit80.Name = "RoomSuit80"
        Me.RoomSuit80.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit80.TabIndex = 222
        Me.RoomSuit80.Visible = False
        '
        'RoomSuit81
        '
        Me.RoomSuit81.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit81.CausesValidation = False
        Me.RoomSuit81.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit81.Location = New System.Drawing.Point(595, 218)
        Me.RoomSuit81.Name = "RoomSuit81"
        Me.RoomSuit81.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit81.TabIndex = 221
        Me.RoomSuit81.Visible = False
        '
        'RoomSuit82
        '
        Me.RoomSuit82.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit82.CausesValidation = False
        Me.RoomSuit82.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit82.Location = New System.Drawing.Point(529, 218)
        Me.RoomSuit82.Name = "RoomSuit82"
        Me.RoomSuit82.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit82.TabIndex = 220
        Me.RoomSuit82.Visible = False
        '
        'RoomSuit83
        '
        Me.RoomSuit83.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit83.CausesValidation = False
        Me.RoomSuit83.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit83.Location = New System.Drawing.Point(463, 218)
        Me.RoomSuit83.Name = "RoomSuit83"
        Me.RoomSuit83.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit83.TabIndex = 219
        Me.RoomSuit83.Visible = False
        '
        'RoomSuit84
        '
        Me.RoomSuit84.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit84.CausesValidation = False
        Me.RoomSuit84.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit84.Location = New System.Drawing.Point(397, 218)
        Me.RoomSuit84.Name = "RoomSuit84"
        Me.RoomSuit84.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit84.TabIndex = 218
        Me.RoomSuit84.Visible = False
        '
        'RoomSuit85
        '
        Me.RoomSuit85.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit85.CausesValidation = False
        Me.RoomSuit85.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit85.Location = New System.Drawing.Point(331, 218)
        Me.RoomSuit85.Name = "RoomSuit85"
        Me.RoomSuit85.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit85.TabIndex = 217
        Me.RoomSuit85.Visible = False
        '
        'RoomSuit86
        '
        Me.RoomSuit86.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit86.CausesValidation = False
        Me.RoomSuit86.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit86.Location = New System.Drawing.Point(265, 218)
        Me.RoomSuit86.Name = "RoomSuit86"
        Me.RoomSuit86.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit86.TabIndex = 216
        Me.RoomSuit86.Visible = False
        '
        'RoomSuit87
        '
        Me.RoomSuit87.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit87.CausesValidation = False
        Me.RoomSuit87.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit87.Location = New System.Drawing.Point(199, 218)
        Me.RoomSuit87.Name = "RoomSuit87"
        Me.RoomSuit87.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit87.TabIndex = 215
        Me.RoomSuit87.Visible = False
        '
        'RoomSuit88
        '
        Me.RoomSuit88.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit88.CausesValidation = False
        Me.RoomSuit88.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit88.Location = New System.Drawing.Point(133, 218)
        Me.RoomSuit88.Name = "RoomSuit88"
        Me.RoomSuit88.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit88.TabIndex = 214
        Me.RoomSuit88.Visible = False
        '
        'RoomSuit89
        '
        Me.RoomSuit89.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit89.CausesValidation = False
        Me.RoomSuit89.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit89.Location = New System.Drawing.Point(67, 218)
        Me.RoomSuit89.Name = "RoomSuit89"
        Me.RoomSuit89.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit89.TabIndex = 213
        Me.RoomSuit89.Visible = False
        '
        'RoomSuit90
        '
        Me.RoomSuit90.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit90.CausesValidation = False
        Me.RoomSuit90.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit90.Location = New System.Drawing.Point(1, 218)
        Me.RoomSuit90.Name = "RoomSuit90"
        Me.RoomSuit90.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit90.TabIndex = 212
        Me.RoomSuit90.Visible = False
        '
        'RoomSuit91
        '
        Me.RoomSuit91.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit91.CausesValidation = False
        Me.RoomSuit91.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit91.Location = New System.Drawing.Point(595, 182)
        Me.RoomSuit91.Name = "RoomSuit91"
        Me.RoomSuit91.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit91.TabIndex = 211
        Me.RoomSuit91.Visible = False
        '
        'RoomSuit92
        '
        Me.RoomSuit92.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit92.CausesValidation = False
        Me.RoomSuit92.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit92.Location = New System.Drawing.Point(529, 182)
        Me.RoomSuit92.Name = "RoomSuit92"
        Me.RoomSuit92.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit92.TabIndex = 210
        Me.RoomSuit92.Visible = False
        '
        'RoomSuit93
        '
        Me.RoomSuit93.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit93.CausesValidation = False
        Me.RoomSuit93.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit93.Location = New System.Drawing.Point(463, 182)
        Me.RoomSuit93.Name = "RoomSuit93"
        Me.RoomSuit93.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit93.TabIndex = 209
        Me.RoomSuit93.Visible = False
        '
        'RoomSuit94
        '
        Me.RoomSuit94.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit94.CausesValidation = False
        Me.RoomSuit94.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit94.Location = New System.Drawing.Point(397, 182)
        Me.RoomSuit94.Name = "RoomSuit94"
        Me.RoomSuit94.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit94.TabIndex = 208
        Me.RoomSuit94.Visible = False
        '
        'RoomSuit95
        '
        Me.RoomSuit95.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit95.CausesValidation = False
        Me.RoomSuit95.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit95.Location = New System.Drawing.Point(331, 182)
        Me.RoomSuit95.Name = "RoomSuit95"
        Me.RoomSuit95.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit95.TabIndex = 207
        Me.RoomSuit95.Visible = False
        '
        'RoomSuit96
        '
        Me.RoomSuit96.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit96.CausesValidation = False
        Me.RoomSuit96.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit96.Location = New System.Drawing.Point(265, 182)
        Me.RoomSuit96.Name = "RoomSuit96"
        Me.RoomSuit96.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit96.TabIndex = 206
        Me.RoomSuit96.Visible = False
        '
        'RoomSuit97
        '
        Me.RoomSuit97.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit97.CausesValidation = False
        Me.RoomSuit97.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit97.Location = New System.Drawing.Point(199, 182)
        Me.RoomSuit97.Name = "RoomSuit97"
        Me.RoomSuit97.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit97.TabIndex = 205
        Me.RoomSuit97.Visible = False
        '
        'RoomSuit98
        '
        Me.RoomSuit98.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit98.CausesValidation = False
        Me.RoomSuit98.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit98.Location = New System.Drawing.Point(133, 182)
        Me.RoomSuit98.Name = "RoomSuit98"
        Me.RoomSuit98.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit98.TabIndex = 204
        Me.RoomSuit98.Visible = False
        '
        'RoomSuit99
        '
        Me.RoomSuit99.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit99.CausesValidation = False
        Me.RoomSuit99.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit99.Location = New System.Drawing.Point(67, 182)
        Me.RoomSuit99.Name = "RoomSuit99"
        Me.RoomSuit99.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit99.TabIndex = 203
        Me.RoomSuit99.Visible = False
        '
        'RoomSuit100
        '
        Me.RoomSuit100.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit100.CausesValidation = False
        Me.RoomSuit100.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit100.Location = New System.Drawing.Point(1, 182)
        Me.RoomSuit100.Name = "RoomSuit100"
        Me.RoomSuit100.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit100.TabIndex = 202
        Me.RoomSuit100.Visible = False
        '
        'RoomSuit101
        '
        Me.RoomSuit101.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit101.CausesValidation = False
        Me.RoomSuit101.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit101.Location = New System.Drawing.Point(595, 506)
        Me.RoomSuit101.Name = "RoomSuit101"
        Me.RoomSuit101.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit101.TabIndex = 301
        Me.RoomSuit101.Visible = False
        '
        'RoomSuit102
        '
        Me.RoomSuit102.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit102.CausesValidation = False
        Me.RoomSuit102.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit102.Location = New System.Drawing.Point(529, 506)
        Me.RoomSuit102.Name = "RoomSuit102"
        Me.RoomSuit102.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit102.TabIndex = 300
        Me.RoomSuit102.Visible = False
        '
        'RoomSuit103
        '
        Me.RoomSuit103.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit103.CausesValidation = False
        Me.RoomSuit103.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit103.Location = New System.Drawing.Point(463, 506)
        Me.RoomSuit103.Name = "RoomSuit103"
        Me.RoomSuit103.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit103.TabIndex = 299
        Me.RoomSuit103.Visible = False
        '
        'RoomSuit104
        '
        Me.RoomSuit104.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit104.CausesValidation = False
        Me.RoomSuit104.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit104.Location = New System.Drawing.Point(397, 506)
        Me.RoomSuit104.Name = "RoomSuit104"
        Me.RoomSuit104.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit104.TabIndex = 298
        Me.RoomSuit104.Visible = False
        '
        'RoomSuit105
        '
        Me.RoomSuit105.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit105.CausesValidation = False
        Me.RoomSuit105.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit105.Location = New System.Drawing.Point(331, 506)
        Me.RoomSuit105.Name = "RoomSuit105"
        Me.RoomSuit105.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit105.TabIndex = 297
        Me.RoomSuit105.Visible = False
        '
        'RoomSuit106
        '
        Me.RoomSuit106.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit106.CausesValidation = False
        Me.RoomSuit106.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit106.Location = New System.Drawing.Point(265, 506)
        Me.RoomSuit106.Name = "RoomSuit106"
        Me.RoomSuit106.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit106.TabIndex = 296
        Me.RoomSuit106.Visible = False
        '
        'RoomSuit107
        '
        Me.RoomSuit107.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit107.CausesValidation = False
        Me.RoomSuit107.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit107.Location = New System.Drawing.Point(199, 506)
        Me.RoomSuit107.Name = "RoomSuit107"
        Me.RoomSuit107.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit107.TabIndex = 295
        Me.RoomSuit107.Visible = False
        '
        'RoomSuit108
        '
        Me.RoomSuit108.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit108.CausesValidation = False
        Me.RoomSuit108.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit108.Location = New System.Drawing.Point(133, 506)
        Me.RoomSuit108.Name = "RoomSuit108"
        Me.RoomSuit108.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit108.TabIndex = 294
        Me.RoomSuit108.Visible = False
        '
        'RoomSuit109
        '
        Me.RoomSuit109.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit109.CausesValidation = False
        Me.RoomSuit109.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit109.Location = New System.Drawing.Point(67, 506)
        Me.RoomSuit109.Name = "RoomSuit109"
        Me.RoomSuit109.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit109.TabIndex = 293
        Me.RoomSuit109.Visible = False
        '
        'RoomSuit110
        '
        Me.RoomSuit110.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit110.CausesValidation = False
        Me.RoomSuit110.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit110.Location = New System.Drawing.Point(1, 506)
        Me.RoomSuit110.Name = "RoomSuit110"
        Me.RoomSuit110.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit110.TabIndex = 292
        Me.RoomSuit110.Visible = False
        '
        'RoomSuit111
        '
        Me.RoomSuit111.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit111.CausesValidation = False
        Me.RoomSuit111.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit111.Location = New System.Drawing.Point(595, 470)
        Me.RoomSuit111.Name = "RoomSuit111"
        Me.RoomSuit111.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit111.TabIndex = 291
        Me.RoomSuit111.Visible = False
        '
        'RoomSuit112
        '
        Me.RoomSuit112.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit112.CausesValidation = False
        Me.RoomSuit112.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit112.Location = New System.Drawing.Point(529, 470)
        Me.RoomSuit112.Name = "RoomSuit112"
        Me.RoomSuit112.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit112.TabIndex = 290
        Me.RoomSuit112.Visible = False
        '
        'RoomSuit113
        '
        Me.RoomSuit113.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit113.CausesValidation = False
        Me.RoomSuit113.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit113.Location = New System.Drawing.Point(463, 470)
        Me.RoomSuit113.Name = "RoomSuit113"
        Me.RoomSuit113.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit113.TabIndex = 289
        Me.RoomSuit113.Visible = False
        '
        'RoomSuit114
        '
        Me.RoomSuit114.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit114.CausesValidation = False
        Me.RoomSuit114.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit114.Location = New System.Drawing.Point(397, 470)
        Me.RoomSuit114.Name = "RoomSuit114"
        Me.RoomSuit114.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit114.TabIndex = 288
        Me.RoomSuit114.Visible = False
        '
        'RoomSuit115
        '
        Me.RoomSuit115.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit115.CausesValidation = False
        Me.RoomSuit115.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit115.Location = New System.Drawing.Point(331, 470)
        Me.RoomSuit115.Name = "RoomSuit115"
        Me.RoomSuit115.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit115.TabIndex = 287
        Me.RoomSuit115.Visible = False
        '
        'RoomSuit116
        '
        Me.RoomSuit116.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit116.CausesValidation = False
        Me.RoomSuit116.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit116.Location = New System.Drawing.Point(265, 470)
        Me.RoomSuit116.Name = "RoomSuit116"
        Me.RoomSuit116.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit116.TabIndex = 286
        Me.RoomSuit116.Visible = False
        '
        'RoomSuit117
        '
        Me.RoomSuit117.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit117.CausesValidation = False
        Me.RoomSuit117.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit117.Location = New System.Drawing.Point(199, 470)
        Me.RoomSuit117.Name = "RoomSuit117"
        Me.RoomSuit117.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit117.TabIndex = 285
        Me.RoomSuit117.Visible = False
        '
        'RoomSuit118
        '
        Me.RoomSuit118.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit118.CausesValidation = False
        Me.RoomSuit118.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit118.Location = New System.Drawing.Point(133, 470)
        Me.RoomSuit118.Name = "RoomSuit118"
        Me.RoomSuit118.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit118.TabIndex = 284
        Me.RoomSuit118.Visible = False
        '
        'RoomSuit119
        '
        Me.RoomSuit119.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit119.CausesValidation = False
        Me.RoomSuit119.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit119.Location = New System.Drawing.Point(67, 470)
        Me.RoomSuit119.Name = "RoomSuit119"
        Me.RoomSuit119.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit119.TabIndex = 283
        Me.RoomSuit119.Visible = False
        '
        'RoomSuit120
        '
        Me.RoomSuit120.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit120.CausesValidation = False
        Me.RoomSuit120.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit120.Location = New System.Drawing.Point(1, 470)
        Me.RoomSuit120.Name = "RoomSuit120"
        Me.RoomSuit120.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit120.TabIndex = 282
        Me.RoomSuit120.Visible = False
        '
        'RoomSuit121
        '
        Me.RoomSuit121.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit121.CausesValidation = False
        Me.RoomSuit121.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit121.Location = New System.Drawing.Point(595, 434)
        Me.RoomSuit121.Name = "RoomSuit121"
        Me.RoomSuit121.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit121.TabIndex = 281
        Me.RoomSuit121.Visible = False
        '
        'RoomSuit122
        '
        Me.RoomSuit122.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit122.CausesValidation = False
        Me.RoomSuit122.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit122.Location = New System.Drawing.Point(529, 434)
        Me.RoomSuit122.Name = "RoomSuit122"
        Me.RoomSuit122.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit122.TabIndex = 280
        Me.RoomSuit122.Visible = False
        '
        'RoomSuit123
        '
        Me.RoomSuit123.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit123.CausesValidation = False
        Me.RoomSuit123.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit123.Location = New System.Drawing.Point(463, 434)
        Me.RoomSuit123.Name = "RoomSuit123"
        Me.RoomSuit123.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit123.TabIndex = 279
        Me.RoomSuit123.Visible = False
        '
        'RoomSuit124
        '
        Me.RoomSuit124.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit124.CausesValidation = False
        Me.RoomSuit124.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit124.Location = New System.Drawing.Point(397, 434)
        Me.RoomSuit124.Name = "RoomSuit124"
        Me.RoomSuit124.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit124.TabIndex = 278
        Me.RoomSuit124.Visible = False
        '
        'RoomSuit125
        '
        Me.RoomSuit125.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit125.CausesValidation = False
        Me.RoomSuit125.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit125.Location = New System.Drawing.Point(331, 434)
        Me.RoomSuit125.Name = "RoomSuit125"
        Me.RoomSuit125.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit125.TabIndex = 277
        Me.RoomSuit125.Visible = False
        '
        'RoomSuit126
        '
        Me.RoomSuit126.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit126.CausesValidation = False
        Me.RoomSuit126.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit126.Location = New System.Drawing.Point(265, 434)
        Me.RoomSuit126.Name = "RoomSuit126"
        Me.RoomSuit126.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit126.TabIndex = 276
        Me.RoomSuit126.Visible = False
        '
        'RoomSuit127
        '
        Me.RoomSuit127.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit127.CausesValidation = False
        Me.RoomSuit127.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit127.Location = New System.Drawing.Point(199, 434)
        Me.RoomSuit127.Name = "RoomSuit127"
        Me.RoomSuit127.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit127.TabIndex = 275
        Me.RoomSuit127.Visible = False
        '
        'RoomSuit128
        '
        Me.RoomSuit128.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit128.CausesValidation = False
        Me.RoomSuit128.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit128.Location = New System.Drawing.Point(133, 434)
        Me.RoomSuit128.Name = "RoomSuit128"
        Me.RoomSuit128.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit128.TabIndex = 274
        Me.RoomSuit128.Visible = False
        '
        'RoomSuit129
        '
        Me.RoomSuit129.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit129.CausesValidation = False
        Me.RoomSuit129.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit129.Location = New System.Drawing.Point(67, 434)
        Me.RoomSuit129.Name = "RoomSuit129"
        Me.RoomSuit129.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit129.TabIndex = 273
        Me.RoomSuit129.Visible = False
        '
        'RoomSuit130
        '
        Me.RoomSuit130.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit130.CausesValidation = False
        Me.RoomSuit130.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit130.Location = New System.Drawing.Point(1, 434)
        Me.RoomSuit130.Name = "RoomSuit130"
        Me.RoomSuit130.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit130.TabIndex = 272
        Me.RoomSuit130.Visible = False
        '
        'RoomSuit131
        '
        Me.RoomSuit131.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit131.CausesValidation = False
        Me.RoomSuit131.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit131.Location = New System.Drawing.Point(595, 398)
        Me.RoomSuit131.Name = "RoomSuit131"
        Me.RoomSuit131.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit131.TabIndex = 271
        Me.RoomSuit131.Visible = False
        '
        'RoomSuit132
        '
        Me.RoomSuit132.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit132.CausesValidation = False
        Me.RoomSuit132.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit132.Location = New System.Drawing.Point(529, 398)
        Me.RoomSuit132.Name = "RoomSuit132"
        Me.RoomSuit132.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit132.TabIndex = 270
        Me.RoomSuit132.Visible = False
        '
        'RoomSuit133
        '
        Me.RoomSuit133.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit133.CausesValidation = False
        Me.RoomSuit133.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit133.Location = New System.Drawing.Point(463, 398)
        Me.RoomSuit133.Name = "RoomSuit133"
        Me.RoomSuit133.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit133.TabIndex = 269
        Me.RoomSuit133.Visible = False
        '
        'RoomSuit134
        '
        Me.RoomSuit134.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit134.CausesValidation = False
        Me.RoomSuit134.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit134.Location = New System.Drawing.Point(397, 398)
        Me.RoomSuit134.Name = "RoomSuit134"
        Me.RoomSuit134.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit134.TabIndex = 268
        Me.RoomSuit134.Visible = False
        '
        'RoomSuit135
        '
        Me.RoomSuit135.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit135.CausesValidation = False
        Me.RoomSuit135.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit135.Location = New System.Drawing.Point(331, 398)
        Me.RoomSuit135.Name = "RoomSuit135"
        Me.RoomSuit135.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit135.TabIndex = 267
        Me.RoomSuit135.Visible = False
        '
        'RoomSuit136
        '
        Me.RoomSuit136.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit136.CausesValidation = False
        Me.RoomSuit136.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit136.Location = New System.Drawing.Point(265, 398)
        Me.RoomSuit136.Name = "RoomSuit136"
        Me.RoomSuit136.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit136.TabIndex = 266
        Me.RoomSuit136.Visible = False
        '
        'RoomSuit137
        '
        Me.RoomSuit137.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit137.CausesValidation = False
        Me.RoomSuit137.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit137.Location = New System.Drawing.Point(199, 398)
        Me.RoomSuit137.Name = "RoomSuit137"
        Me.RoomSuit137.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit137.TabIndex = 265
        Me.RoomSuit137.Visible = False
        '
        'RoomSuit138
        '
        Me.RoomSuit138.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit138.CausesValidation = False
        Me.RoomSuit138.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit138.Location = New System.Drawing.Point(133, 398)
        Me.RoomSuit138.Name = "RoomSuit138"
        Me.RoomSuit138.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit138.TabIndex = 264
        Me.RoomSuit138.Visible = False
        '
        'RoomSuit139
        '
        Me.RoomSuit139.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit139.CausesValidation = False
        Me.RoomSuit139.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit139.Location = New System.Drawing.Point(67, 398)
        Me.RoomSuit139.Name = "RoomSuit139"
        Me.RoomSuit139.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit139.TabIndex = 263
        Me.RoomSuit139.Visible = False
        '
        'RoomSuit140
        '
        Me.RoomSuit140.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit140.CausesValidation = False
        Me.RoomSuit140.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit140.Location = New System.Drawing.Point(1, 398)
        Me.RoomSuit140.Name = "RoomSuit140"
        Me.RoomSuit140.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit140.TabIndex = 262
        Me.RoomSuit140.Visible = False
        '
        'RoomSuit141
        '
        Me.RoomSuit141.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit141.CausesValidation = False
        Me.RoomSuit141.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit141.Location = New System.Drawing.Point(595, 362)
        Me.RoomSuit141.Name = "RoomSuit141"
        Me.RoomSuit141.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit141.TabIndex = 261
        Me.RoomSuit141.Visible = False
        '
        'RoomSuit142
        '
        Me.RoomSuit142.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit142.CausesValidation = False
        Me.RoomSuit142.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit142.Location = New System.Drawing.Point(529, 362)
        Me.RoomSuit142.Name = "RoomSuit142"
        Me.RoomSuit142.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit142.TabIndex = 260
        Me.RoomSuit142.Visible = False
        '
        'RoomSuit143
        '
        Me.RoomSuit143.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit143.CausesValidation = False
        Me.RoomSuit143.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit143.Location = New System.Drawing.Point(463, 362)
        Me.RoomSuit143.Name = "RoomSuit143"
        Me.RoomSuit143.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit143.TabIndex = 259
        Me.RoomSuit143.Visible = False
        '
        'RoomSuit144
        '
        Me.RoomSuit144.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit144.CausesValidation = False
        Me.RoomSuit144.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit144.Location = New System.Drawing.Point(397, 362)
        Me.RoomSuit144.Name = "RoomSuit144"
        Me.RoomSuit144.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit144.TabIndex = 258
        Me.RoomSuit144.Visible = False
        '
        'RoomSuit145
        '
        Me.RoomSuit145.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit145.CausesValidation = False
        Me.RoomSuit145.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit145.Location = New System.Drawing.Point(331, 362)
        Me.RoomSuit145.Name = "RoomSuit145"
        Me.RoomSuit145.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit145.TabIndex = 257
        Me.RoomSuit145.Visible = False
        '
        'RoomSuit146
        '
        Me.RoomSuit146.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit146.CausesValidation = False
        Me.RoomSuit146.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit146.Location = New System.Drawing.Point(265, 362)
        Me.RoomSuit146.Name = "RoomSuit146"
        Me.RoomSuit146.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit146.TabIndex = 256
        Me.RoomSuit146.Visible = False
        '
        'RoomSuit147
        '
        Me.RoomSuit147.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit147.CausesValidation = False
        Me.RoomSuit147.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit147.Location = New System.Drawing.Point(199, 362)
        Me.RoomSuit147.Name = "RoomSuit147"
        Me.RoomSuit147.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit147.TabIndex = 255
        Me.RoomSuit147.Visible = False
        '
        'RoomSuit148
        '
        Me.RoomSuit148.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit148.CausesValidation = False
        Me.RoomSuit148.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit148.Location = New System.Drawing.Point(133, 362)
        Me.RoomSuit148.Name = "RoomSuit148"
        Me.RoomSuit148.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit148.TabIndex = 254
        Me.RoomSuit148.Visible = False
        '
        'RoomSuit149
        '
        Me.RoomSuit149.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit149.CausesValidation = False
        Me.RoomSuit149.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit149.Location = New System.Drawing.Point(67, 362)
        Me.RoomSuit149.Name = "RoomSuit149"
        Me.RoomSuit149.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit149.TabIndex = 253
        Me.RoomSuit149.Visible = False
        '
        'RoomSuit150
        '
        Me.RoomSuit150.BackColor = System.Drawing.Color.Linen
        Me.RoomSuit150.CausesValidation = False
        Me.RoomSuit150.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoomSuit150.Location = New System.Drawing.Point(1, 362)
        Me.RoomSuit150.Name = "RoomSuit150"
        Me.RoomSuit150.Size = New System.Drawing.Size(60, 30)
        Me.RoomSuit150.TabIndex = 252
        Me.RoomSuit150.Visible = False
        '
        'frmSelRoomView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 735)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.ToolPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelRoomView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择客房"
        Me.RoomView.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ToolPanel1.ResumeLayout(False)
        Me.ToolPanel4.ResumeLayout(False)
        Me.ToolPanel3.ResumeLayout(False)
        Me.ToolPanel2.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
