Partial Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'IPManCard
        '
        '
        '
        '
        Me.IPManCard.BackgroundStyle.BorderBottomWidth = 1
        Me.IPManCard.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.IPManCard.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderLeftWidth = 1
        Me.IPManCard.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderRightWidth = 1
        Me.IPManCard.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderTopWidth = 1
        Me.IPManCard.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPManCard.BackgroundStyle.PaddingBottom = 10
        Me.IPManCard.BackgroundStyle.PaddingLeft = 10
        Me.IPManCard.BackgroundStyle.PaddingRight = 20
        Me.IPManCard.BackgroundStyle.PaddingTop = 10
        Me.IPManCard.ContainerControlProcessDialogKey = True
        Me.IPManCard.DragDropSupport = True
        Me.IPManCard.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPManCard1, Me.IPManCard2})
        Me.IPManCard.ItemSpacing = 3
        Me.IPManCard.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPManCard.Location = New System.Drawing.Point(17, 13)
        Me.IPManCard.Name = "IPManCard"
        Me.IPManCard.Size = New System.Drawing.Size(376, 73)
        Me.IPManCard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.IPManCard.TabIndex = 2
        '
        'IPManCard1
        '
        Me.IPManCard1.AlwaysShowCaption = True
        Me.IPManCard1.Caption = "二代身份证阅读器:"
        Me.IPManCard1.DropDownHeight = 106
        Me.IPManCard1.ItemHeight = 16
        Me.IPManCard1.Name = "IPManCard1"
        '
        'IPManCard2
        '
        Me.IPManCard2.AlwaysShowCaption = True
        Me.IPManCard2.Caption = "二代身份证端口号:"
        Me.IPManCard2.DropDownHeight = 106
        Me.IPManCard2.ItemHeight = 16
        Me.IPManCard2.Name = "IPManCard2"
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "接口参数设置"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanelT)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel1)
        Me.SuperTabControlPanel5.Controls.Add(Me.DataGridView1)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(767, 555)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'ItemPanelT
        '
        '
        '
        '
        Me.ItemPanelT.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanelT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanelT.ContainerControlProcessDialogKey = True
        Me.ItemPanelT.DragDropSupport = True
        Me.ItemPanelT.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ColorPickerDropDown2})
        Me.ItemPanelT.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanelT.Location = New System.Drawing.Point(478, 44)
        Me.ItemPanelT.Name = "ItemPanelT"
        Me.ItemPanelT.Size = New System.Drawing.Size(110, 27)
        Me.ItemPanelT.TabIndex = 4
        Me.ItemPanelT.Text = "ItemPanel10"
        Me.ItemPanelT.Visible = False
        '
        'ColorPickerDropDown2
        '
        Me.ColorPickerDropDown2.Name = "ColorPickerDropDown2"
        Me.ColorPickerDropDown2.SubItemsExpandWidth = 20
        Me.ColorPickerDropDown2.Text = "设置文字颜色"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ColorPickerDropDown1})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(18, 44)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(82, 27)
        Me.ItemPanel1.TabIndex = 3
        Me.ItemPanel1.Text = "ItemPanel1"
        Me.ItemPanel1.Visible = False
        '
        'ColorPickerDropDown1
        '
        Me.ColorPickerDropDown1.Name = "ColorPickerDropDown1"
        Me.ColorPickerDropDown1.SubItemsExpandWidth = 20
        Me.ColorPickerDropDown1.Text = "设置颜色"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeight = 26
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3})
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.OldLace
        Me.DataGridView1.Location = New System.Drawing.Point(104, 17)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 110
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 28
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(371, 385)
        Me.DataGridView1.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "状态名称"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "备注说明"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 180
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "房态颜色设置"
        '
        'ButtonT1
        '
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonT1.Location = New System.Drawing.Point(459, 7)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Size = New System.Drawing.Size(93, 25)
        Me.ButtonT1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT1.TabIndex = 11
        Me.ButtonT1.Text = "设置酒店日期"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "分店参数设置"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(684, 7)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 25)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 1
        Me.ButtonX1.Text = "保存 F1"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(772, 7)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(79, 25)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = "取消 ESC"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LavenderBlush
        Me.Panel1.Controls.Add(Me.ButtonX8)
        Me.Panel1.Controls.Add(Me.ButtonX6)
        Me.Panel1.Controls.Add(Me.ButtonX5)
        Me.Panel1.Controls.Add(Me.ButtonX4)
        Me.Panel1.Controls.Add(Me.ButtonT1)
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(869, 39)
        Me.Panel1.TabIndex = 1
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX8.Location = New System.Drawing.Point(115, 7)
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Size = New System.Drawing.Size(107, 25)
        Me.ButtonX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX8.TabIndex = 14
        Me.ButtonX8.Text = "初始化为默认参数"
        Me.ButtonX8.TextColor = System.Drawing.Color.Red
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX6.Location = New System.Drawing.Point(235, 7)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(99, 25)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX6.TabIndex = 13
        Me.ButtonX6.Text = "清空营业数据"
        Me.ButtonX6.TextColor = System.Drawing.Color.Red
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX5.Location = New System.Drawing.Point(347, 7)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(99, 25)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.TabIndex = 12
        Me.ButtonX5.Text = "保存所有参数"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX4.Location = New System.Drawing.Point(565, 7)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(106, 25)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX4.TabIndex = 6
        Me.ButtonX4.Text = "设置系统版本号"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 600)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(872, 17)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 3
        '
        'CheckBoxC8
        '
        '
        '
        '
        Me.CheckBoxC8.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxC8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxC8.Location = New System.Drawing.Point(23, 238)
        Me.CheckBoxC8.Name = "CheckBoxC8"
        Me.CheckBoxC8.Size = New System.Drawing.Size(198, 23)
        Me.CheckBoxC8.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.CheckBoxC8.TabIndex = 53
        Me.CheckBoxC8.Text = "启用微信预授权/支付宝预授权"
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 619)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统参数配置——首次创建分店请先点""保存所有参数""按钮"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.SuperTabControlPanel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DateTime8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DateTime14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel1.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.SuperTabControlPanel4.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.SuperTabControlPanel5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
