Partial Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'LabelAG1
        '
        Me.LabelAG1.Name = "LabelAG1"
        Me.LabelAG1.Size = New System.Drawing.Size(59, 12)
        Me.LabelAG1.TabIndex = 39
        Me.LabelAG1.Text = "中介编号:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 12)
        Me.Label49.TabIndex = 38
        Me.Label49.Text = "中介名称:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 10)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(59, 12)
        Me.Label53.TabIndex = 34
        Me.Label53.Text = "中介编号:"
        '
        'ControlContainerItem7
        '
        Me.ControlContainerItem7.AllowItemResize = False
        Me.ControlContainerItem7.Control = Me.Panel9
        Me.ControlContainerItem7.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem7.Name = "ControlContainerItem7"
        '
        'ItemPanel7
        '
        Me.ItemPanel7.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel7.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel7.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel7.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel7.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel7.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel7.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel7.BackgroundStyle.PaddingLeft = 5
        Me.ItemPanel7.BackgroundStyle.PaddingRight = 5
        Me.ItemPanel7.BackgroundStyle.PaddingTop = 5
        Me.ItemPanel7.ContainerControlProcessDialogKey = True
        Me.ItemPanel7.DragDropSupport = True
        Me.ItemPanel7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBox3, Me.CheckBox4})
        Me.ItemPanel7.ItemSpacing = 5
        Me.ItemPanel7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel7.Location = New System.Drawing.Point(750, 429)
        Me.ItemPanel7.Name = "ItemPanel7"
        Me.ItemPanel7.Size = New System.Drawing.Size(70, 62)
        Me.ItemPanel7.TabIndex = 51
        Me.ItemPanel7.Text = "ItemPanel1"
        '
        'CheckBox3
        '
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "长包房"
        '
        'CheckBox4
        '
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "免打扰"
        '
        'ItemPanel10
        '
        Me.ItemPanel10.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel10.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel10.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel10.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel10.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel10.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel10.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel10.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel10.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel10.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel10.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel10.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel10.ContainerControlProcessDialogKey = True
        Me.ItemPanel10.Controls.Add(Me.Panel10)
        Me.ItemPanel10.DragDropSupport = True
        Me.ItemPanel10.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem8})
        Me.ItemPanel10.Location = New System.Drawing.Point(681, 374)
        Me.ItemPanel10.Name = "ItemPanel10"
        Me.ItemPanel10.Size = New System.Drawing.Size(208, 46)
        Me.ItemPanel10.TabIndex = 53
        Me.ItemPanel10.Text = "ItemPanel10"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Controls.Add(Me.TextBoxP1)
        Me.Panel10.Controls.Add(Me.ComboBoxP1)
        Me.Panel10.Controls.Add(Me.Label51)
        Me.Panel10.Location = New System.Drawing.Point(3, 2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(201, 41)
        Me.Panel10.TabIndex = 53
        '
        'TextBoxP1
        '
        Me.TextBoxP1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxP1.Border.Class = "TextBoxBorder"
        Me.TextBoxP1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP1.FocusHighlightEnabled = True
        Me.TextBoxP1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxP1.Location = New System.Drawing.Point(135, 9)
        Me.TextBoxP1.Name = "TextBoxP1"
        Me.TextBoxP1.Size = New System.Drawing.Size(63, 23)
        Me.TextBoxP1.TabIndex = 56
        Me.TextBoxP1.WatermarkColor = System.Drawing.SystemColors.Control
        '
        'ComboBoxP1
        '
        Me.ComboBoxP1.DisplayMember = "Text"
        Me.ComboBoxP1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxP1.FormattingEnabled = True
        Me.ComboBoxP1.ItemHeight = 15
        Me.ComboBoxP1.Location = New System.Drawing.Point(51, 10)
        Me.ComboBoxP1.Name = "ComboBoxP1"
        Me.ComboBoxP1.Size = New System.Drawing.Size(83, 21)
        Me.ComboBoxP1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ComboBoxP1.TabIndex = 55
        Me.ComboBoxP1.WatermarkColor = System.Drawing.SystemColors.Control
        Me.ComboBoxP1.WatermarkText = "付款方式"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 14)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(47, 12)
        Me.Label51.TabIndex = 53
        Me.Label51.Text = "预付金:"
        '
        'ControlContainerItem8
        '
        Me.ControlContainerItem8.AllowItemResize = False
        Me.ControlContainerItem8.Control = Me.Panel10
        Me.ControlContainerItem8.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem8.Name = "ControlContainerItem8"
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader19, Me.ColumnHeader2})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(583, 395)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "房号"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "姓名"
        Me.ColumnHeader3.Width = 75
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "入住时间"
        Me.ColumnHeader4.Width = 82
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "退房时间"
        Me.ColumnHeader5.Width = 82
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "天数"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "状态"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 40
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "房价"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "方式"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader9.Width = 40
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "人数"
        Me.ColumnHeader19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader19.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "房型"
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(2, 8)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(592, 677)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 9
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "日期时间"
        Me.ColumnHeader10.Width = 116
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "账目名称"
        Me.ColumnHeader11.Width = 85
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "费用金额"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 64
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "付款金额"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 64
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "付款方式"
        Me.ColumnHeader14.Width = 66
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "账目单号"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "房号"
        Me.ColumnHeader16.Width = 45
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "操作员"
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "备注说明"
        Me.ColumnHeader18.Width = 130
        '
        'frmCheckInEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 698)
        Me.Controls.Add(Me.ItemPanel10)
        Me.Controls.Add(Me.ItemPanel7)
        Me.Controls.Add(Me.ItemPanel1)
        Me.Controls.Add(Me.ItemRoom4)
        Me.Controls.Add(Me.ItemPanel20)
        Me.Controls.Add(Me.ItemRoom2)
        Me.Controls.Add(Me.ItemRoom1)
        Me.Controls.Add(Me.ItemPanel15)
        Me.Controls.Add(Me.ItemRoom3)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckInEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入住登记"
        Me.ItemPanel20.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ItemRoom2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ItemRoom1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DateTime4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel15.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.TabControlRoom1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DateTimeB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DateTimeMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimeMB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntInputMB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntInputMB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ItemPanel10.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
