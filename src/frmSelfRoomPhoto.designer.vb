<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelfRoomPhoto
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的。  
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelfRoomPhoto))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PicLeft = New System.Windows.Forms.PictureBox
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.PicRoom = New System.Windows.Forms.PictureBox
        Me.PicBottom = New System.Windows.Forms.PictureBox
        Me.PicTop = New System.Windows.Forms.PictureBox
        Me.TimerM = New System.Windows.Forms.Timer(Me.components)
        Me.LabelRoom = New System.Windows.Forms.Label
        Me.RoomPanel = New DevComponents.DotNetBar.ItemPanel
        Me.PanelRT = New System.Windows.Forms.Panel
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ListFile = New System.Windows.Forms.ListBox
        Me.TimerR = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelF1 = New System.Windows.Forms.Label
        Me.PanelText = New System.Windows.Forms.Panel
        Me.LabelT8 = New System.Windows.Forms.Label
        Me.LabelT7 = New System.Windows.Forms.Label
        Me.LabelT6 = New System.Windows.Forms.Label
        Me.LabelT5 = New System.Windows.Forms.Label
        Me.LabelT2 = New System.Windows.Forms.Label
        Me.LabelT4 = New System.Windows.Forms.Label
        Me.LabelT3 = New System.Windows.Forms.Label
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.TimerT = New System.Windows.Forms.Timer(Me.components)
        Me.PanelLeft.SuspendLayout()
        CType(Me.PicLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RoomPanel.SuspendLayout()
        Me.PanelRT.SuspendLayout()
        Me.PanelText.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.PicLeft)
        Me.PanelLeft.Location = New System.Drawing.Point(0, 59)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(154, 256)
        Me.PanelLeft.TabIndex = 6
        '
        'PicLeft
        '
        Me.PicLeft.Location = New System.Drawing.Point(0, 0)
        Me.PicLeft.Name = "PicLeft"
        Me.PicLeft.Size = New System.Drawing.Size(70, 84)
        Me.PicLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLeft.TabIndex = 1
        Me.PicLeft.TabStop = False
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX1.FocusCuesEnabled = False
        Me.ButtonX1.Location = New System.Drawing.Point(950, 26)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(82, 34)
        Me.ButtonX1.TabIndex = 28
        Me.ButtonX1.Text = "退 出"
        Me.ButtonX1.TextColor = System.Drawing.Color.White
        '
        'PicRoom
        '
        Me.PicRoom.BackColor = System.Drawing.Color.Linen
        Me.PicRoom.Location = New System.Drawing.Point(165, 59)
        Me.PicRoom.Name = "PicRoom"
        Me.PicRoom.Size = New System.Drawing.Size(80, 256)
        Me.PicRoom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRoom.TabIndex = 3
        Me.PicRoom.TabStop = False
        '
        'PicBottom
        '
        Me.PicBottom.Location = New System.Drawing.Point(0, 325)
        Me.PicBottom.Name = "PicBottom"
        Me.PicBottom.Size = New System.Drawing.Size(246, 49)
        Me.PicBottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBottom.TabIndex = 2
        Me.PicBottom.TabStop = False
        '
        'PicTop
        '
        Me.PicTop.Location = New System.Drawing.Point(0, 0)
        Me.PicTop.Name = "PicTop"
        Me.PicTop.Size = New System.Drawing.Size(246, 49)
        Me.PicTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicTop.TabIndex = 0
        Me.PicTop.TabStop = False
        '
        'TimerM
        '
        Me.TimerM.Interval = 3000
        '
        'LabelRoom
        '
        Me.LabelRoom.AutoSize = True
        Me.LabelRoom.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRoom.ForeColor = System.Drawing.Color.DimGray
        Me.LabelRoom.Location = New System.Drawing.Point(18, 8)
        Me.LabelRoom.Name = "LabelRoom"
        Me.LabelRoom.Size = New System.Drawing.Size(88, 31)
        Me.LabelRoom.TabIndex = 0
        Me.LabelRoom.Text = "Label1"
        Me.LabelRoom.Visible = False
        '
        'RoomPanel
        '
        '
        '
        '
        Me.RoomPanel.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.RoomPanel.BackgroundStyle.BackColorGradientAngle = 90
        Me.RoomPanel.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.RoomPanel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RoomPanel.BackgroundStyle.BorderBottomWidth = 1
        Me.RoomPanel.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.RoomPanel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RoomPanel.BackgroundStyle.BorderLeftWidth = 1
        Me.RoomPanel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RoomPanel.BackgroundStyle.BorderRightWidth = 1
        Me.RoomPanel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.RoomPanel.BackgroundStyle.BorderTopWidth = 1
        Me.RoomPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RoomPanel.ContainerControlProcessDialogKey = True
        Me.RoomPanel.Controls.Add(Me.PanelRT)
        Me.RoomPanel.DragDropSupport = True
        Me.RoomPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.RoomPanel.Location = New System.Drawing.Point(0, 399)
        Me.RoomPanel.Name = "RoomPanel"
        Me.RoomPanel.Size = New System.Drawing.Size(333, 52)
        Me.RoomPanel.TabIndex = 29
        Me.RoomPanel.Text = "ItemPanel1"
        Me.RoomPanel.Visible = False
        '
        'PanelRT
        '
        Me.PanelRT.BackColor = System.Drawing.Color.Transparent
        Me.PanelRT.Controls.Add(Me.LabelRoom)
        Me.PanelRT.Location = New System.Drawing.Point(3, 2)
        Me.PanelRT.Name = "PanelRT"
        Me.PanelRT.Size = New System.Drawing.Size(278, 48)
        Me.PanelRT.TabIndex = 30
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.PanelRT
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ListFile
        '
        Me.ListFile.FormattingEnabled = True
        Me.ListFile.ItemHeight = 12
        Me.ListFile.Location = New System.Drawing.Point(269, 65)
        Me.ListFile.Name = "ListFile"
        Me.ListFile.Size = New System.Drawing.Size(113, 52)
        Me.ListFile.TabIndex = 30
        Me.ListFile.Visible = False
        '
        'TimerR
        '
        Me.TimerR.Interval = 3000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'LabelF1
        '
        Me.LabelF1.AutoSize = True
        Me.LabelF1.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelF1.ForeColor = System.Drawing.Color.DimGray
        Me.LabelF1.Location = New System.Drawing.Point(280, 270)
        Me.LabelF1.Name = "LabelF1"
        Me.LabelF1.Size = New System.Drawing.Size(93, 31)
        Me.LabelF1.TabIndex = 31
        Me.LabelF1.Text = "Label1"
        Me.LabelF1.Visible = False
        '
        'PanelText
        '
        Me.PanelText.BackColor = System.Drawing.Color.Transparent
        Me.PanelText.Controls.Add(Me.ButtonX1)
        Me.PanelText.Controls.Add(Me.LabelT8)
        Me.PanelText.Controls.Add(Me.LabelT7)
        Me.PanelText.Controls.Add(Me.LabelT6)
        Me.PanelText.Controls.Add(Me.LabelT5)
        Me.PanelText.Controls.Add(Me.LabelT2)
        Me.PanelText.Controls.Add(Me.LabelT4)
        Me.PanelText.Controls.Add(Me.LabelT3)
        Me.PanelText.Controls.Add(Me.LabelT1)
        Me.PanelText.Location = New System.Drawing.Point(3, 470)
        Me.PanelText.Name = "PanelText"
        Me.PanelText.Size = New System.Drawing.Size(1047, 81)
        Me.PanelText.TabIndex = 32
        '
        'LabelT8
        '
        Me.LabelT8.AutoSize = True
        Me.LabelT8.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT8.ForeColor = System.Drawing.Color.White
        Me.LabelT8.Location = New System.Drawing.Point(765, 40)
        Me.LabelT8.Name = "LabelT8"
        Me.LabelT8.Size = New System.Drawing.Size(150, 28)
        Me.LabelT8.TabIndex = 40
        Me.LabelT8.Text = "明天 10～15℃"
        '
        'LabelT7
        '
        Me.LabelT7.AutoSize = True
        Me.LabelT7.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT7.ForeColor = System.Drawing.Color.White
        Me.LabelT7.Location = New System.Drawing.Point(766, 13)
        Me.LabelT7.Name = "LabelT7"
        Me.LabelT7.Size = New System.Drawing.Size(54, 28)
        Me.LabelT7.TabIndex = 39
        Me.LabelT7.Text = "多云"
        '
        'LabelT6
        '
        Me.LabelT6.AutoSize = True
        Me.LabelT6.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT6.ForeColor = System.Drawing.Color.White
        Me.LabelT6.Location = New System.Drawing.Point(541, 40)
        Me.LabelT6.Name = "LabelT6"
        Me.LabelT6.Size = New System.Drawing.Size(150, 28)
        Me.LabelT6.TabIndex = 38
        Me.LabelT6.Text = "今天 10～15℃"
        '
        'LabelT5
        '
        Me.LabelT5.AutoSize = True
        Me.LabelT5.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT5.ForeColor = System.Drawing.Color.White
        Me.LabelT5.Location = New System.Drawing.Point(542, 13)
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Size = New System.Drawing.Size(54, 28)
        Me.LabelT5.TabIndex = 37
        Me.LabelT5.Text = "多云"
        '
        'LabelT2
        '
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Font = New System.Drawing.Font("微软雅黑", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT2.ForeColor = System.Drawing.Color.White
        Me.LabelT2.Location = New System.Drawing.Point(75, 41)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(75, 28)
        Me.LabelT2.TabIndex = 36
        Me.LabelT2.Text = "星期三"
        '
        'LabelT4
        '
        Me.LabelT4.AutoSize = True
        Me.LabelT4.Font = New System.Drawing.Font("微软雅黑", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT4.ForeColor = System.Drawing.Color.White
        Me.LabelT4.Location = New System.Drawing.Point(424, 17)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(90, 46)
        Me.LabelT4.TabIndex = 35
        Me.LabelT4.Text = "郑州"
        '
        'LabelT3
        '
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Font = New System.Drawing.Font("微软雅黑", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT3.ForeColor = System.Drawing.Color.White
        Me.LabelT3.Location = New System.Drawing.Point(249, 18)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(156, 42)
        Me.LabelT3.TabIndex = 34
        Me.LabelT3.Text = "17:59:20"
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("微软雅黑", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.ForeColor = System.Drawing.Color.White
        Me.LabelT1.Location = New System.Drawing.Point(15, 10)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(206, 31)
        Me.LabelT1.TabIndex = 32
        Me.LabelT1.Text = "2018年01月25日"
        '
        'TimerT
        '
        Me.TimerT.Interval = 1000
        '
        'frmSelfRoomPhoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Linen
        Me.ClientSize = New System.Drawing.Size(1036, 635)
        Me.Controls.Add(Me.PanelText)
        Me.Controls.Add(Me.LabelF1)
        Me.Controls.Add(Me.ListFile)
        Me.Controls.Add(Me.RoomPanel)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PicRoom)
        Me.Controls.Add(Me.PicBottom)
        Me.Controls.Add(Me.PicTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmSelfRoomPhoto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "房型展示"
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        CType(Me.PicLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RoomPanel.ResumeLayout(False)
        Me.PanelRT.ResumeLayout(False)
        Me.PanelRT.PerformLayout()
        Me.PanelText.ResumeLayout(False)
        Me.PanelText.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicTop As System.Windows.Forms.PictureBox
    Friend WithEvents PicLeft As System.Windows.Forms.PictureBox
    Friend WithEvents PicBottom As System.Windows.Forms.PictureBox
    Friend WithEvents PicRoom As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TimerM As System.Windows.Forms.Timer
    Friend WithEvents LabelRoom As System.Windows.Forms.Label
    Friend WithEvents RoomPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelRT As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ListFile As System.Windows.Forms.ListBox
    Friend WithEvents TimerR As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LabelF1 As System.Windows.Forms.Label
    Friend WithEvents PanelText As System.Windows.Forms.Panel
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents LabelT3 As System.Windows.Forms.Label
    Friend WithEvents LabelT2 As System.Windows.Forms.Label
    Friend WithEvents LabelT4 As System.Windows.Forms.Label
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents LabelT8 As System.Windows.Forms.Label
    Friend WithEvents LabelT7 As System.Windows.Forms.Label
    Friend WithEvents LabelT6 As System.Windows.Forms.Label
    Friend WithEvents TimerT As System.Windows.Forms.Timer
End Class
