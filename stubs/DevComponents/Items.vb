' Stand-in for the DotNetBar control library's items (DevComponents.DotNetBar BaseItem, ButtonItem, CheckBoxItem, LabelItem,
' TextBoxItem, ComboBoxItem, ControlContainerItem, ColorPickerDropDown, CircularProgressItem) and the ItemPanel that shows them.
' Each item is shown by a real Windows Forms control; as a sub-item of a button it is shown as a menu entry.
Imports System.Collections.ObjectModel

Namespace DevComponents.DotNetBar

    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)
        Private ReadOnly m_Changed As Action

        Friend Sub New(ByVal changed As Action)
            m_Changed = changed
        End Sub
        Public Sub AddRange(ByVal items As BaseItem())
            For Each it As BaseItem In items
                Add(it)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            item.OwnerCollection = Me
            If m_Changed IsNot Nothing Then m_Changed()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.SetItem(index, item)
            item.OwnerCollection = Me
            If m_Changed IsNot Nothing Then m_Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If m_Changed IsNot Nothing Then m_Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If m_Changed IsNot Nothing Then m_Changed()
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component
        Private m_Text As String = ""
        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True
        Private m_Cursor As Cursor
        Private m_SubItems As SubItemsCollection
        Friend OwnerCollection As SubItemsCollection
        Friend Host As ItemPanel

        Public Event Click As EventHandler

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        Public Property GlobalItem As Boolean
        Public Property CanCustomize As Boolean = True
        ''' <summary>
        ''' Tooltip only keeps its value in this stub. Nothing shows it when the mouse rests on the
        ''' item, unlike the library, where the item's Tooltip text pops up on hover.
        ''' </summary>
        Public Property Tooltip As String = ""

        Public Overridable Property Text As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = If(value, "")
                Dim c As Control = ShownControl
                If c IsNot Nothing AndAlso Not TypeOf Me Is ControlContainerItem Then c.Text = m_Text
                Refresh()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                Dim c As Control = ShownControl
                If c IsNot Nothing Then c.Visible = value
                Refresh()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Enabled = value
                Dim c As Control = ShownControl
                If c IsNot Nothing Then c.Enabled = value
            End Set
        End Property
        Public Property Cursor As Cursor
            Get
                Return m_Cursor
            End Get
            Set(ByVal value As Cursor)
                m_Cursor = value
                Dim c As Control = ShownControl
                If c IsNot Nothing Then c.Cursor = value
            End Set
        End Property
        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                If m_SubItems Is Nothing Then m_SubItems = New SubItemsCollection(Nothing)
                Return m_SubItems
            End Get
        End Property

        ' The control that shows the item in an ItemPanel (made once); Nothing where the item has none.
        Private m_Control As Control
        Friend ReadOnly Property ShownControl As Control
            Get
                Return m_Control
            End Get
        End Property
        Friend Function GetControl() As Control
            If m_Control Is Nothing Then
                m_Control = CreateItemControl()
                If m_Control IsNot Nothing Then
                    If Not TypeOf Me Is ControlContainerItem Then m_Control.Text = m_Text
                    m_Control.Visible = m_Visible
                    m_Control.Enabled = m_Enabled
                    If m_Cursor IsNot Nothing Then m_Control.Cursor = m_Cursor
                    UpdateControl()
                End If
            End If
            Return m_Control
        End Function
        Protected Overridable Function CreateItemControl() As Control
            Return Nothing
        End Function
        Protected Overridable Sub UpdateControl()
        End Sub
        Friend Overridable Function PreferredItemSize() As Size
            Return GetControl().GetPreferredSize(Size.Empty)
        End Function
        Protected Sub Refresh()
            If Host IsNot Nothing Then Host.PerformLayout()
        End Sub

        ' What a user's click on the item does.
        Friend Overridable Sub DoClick()
            RaiseClick()
        End Sub
        Protected Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            If Host IsNot Nothing Then Host.OnItemClicked(Me)
        End Sub
    End Class

    ' Shows a list of items as a drop-down menu.
    Friend Class ItemMenu
        Friend Shared Sub Show(ByVal owner As Control, ByVal items As SubItemsCollection)
            Dim menu As New ContextMenuStrip
            Fill(menu.Items, items)
            AddHandler menu.Closed, Sub() owner.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(owner, New Point(0, owner.Height))
        End Sub
        Private Shared Sub Fill(ByVal target As ToolStripItemCollection, ByVal items As SubItemsCollection)
            For Each it As BaseItem In items
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                ' Every visible sub-item becomes a plain text menu entry whatever its type, and
                ' only a ButtonItem's Checked is shown. A text box, combo box or check box
                ' sub-item gets no editor of its own here, unlike the library's popup menus, which
                ' host such items.
                Dim mi As New ToolStripMenuItem(it.Text)
                mi.Enabled = it.Enabled
                Dim bi As ButtonItem = TryCast(it, ButtonItem)
                If bi IsNot Nothing Then mi.Checked = bi.Checked
                Dim target_item As BaseItem = it
                If it.SubItems.Count > 0 Then
                    Fill(mi.DropDownItems, it.SubItems)
                Else
                    AddHandler mi.Click, Sub() target_item.DoClick()
                End If
                target.Add(mi)
            Next
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Private m_Checked As Boolean
        Private m_ForeColor As Color

        Public Sub New()
        End Sub
        Public Sub New(ByVal sName As String, ByVal ItemText As String)
            Name = sName
            Text = ItemText
        End Sub
        ''' <summary>
        ''' ButtonStyle, ColorTable, Expanded and SubItemsExpandWidth only keep their value in this
        ''' stub, unlike the library, where ColorTable picks the button's colour scheme. Here the
        ''' colours come from UpdateControl alone: pale orange when checked, else the system control
        ''' colour.
        ''' </summary>
        Public Property ButtonStyle As eButtonStyle
        Public Property ColorTable As eButtonColor
        Public Property Expanded As Boolean
        Public Property FixedSize As Size
        Public Property OptionGroup As String = ""
        Public Property SubItemsExpandWidth As Integer = 14
        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value
                If ShownControl IsNot Nothing Then UpdateControl()
            End Set
        End Property
        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(ByVal value As Boolean)
                m_Checked = value
                If value AndAlso OptionGroup <> "" AndAlso OwnerCollection IsNot Nothing Then
                    For Each it As BaseItem In OwnerCollection
                        Dim b As ButtonItem = TryCast(it, ButtonItem)
                        If b IsNot Nothing AndAlso b IsNot Me AndAlso b.OptionGroup = OptionGroup AndAlso b.Checked Then b.Checked = False
                    Next
                End If
                If ShownControl IsNot Nothing Then UpdateControl()
            End Set
        End Property

        Protected Overrides Function CreateItemControl() As Control
            Dim b As New Button
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderColor = SystemColors.ControlDark
            b.UseVisualStyleBackColor = False
            AddHandler b.Click, Sub() DoClick()
            Return b
        End Function
        Protected Overrides Sub UpdateControl()
            Dim b As Control = ShownControl
            b.BackColor = If(m_Checked, Color.FromArgb(255, 213, 141), SystemColors.Control)
            b.ForeColor = If(m_ForeColor.IsEmpty, SystemColors.ControlText, m_ForeColor)
        End Sub
        Friend Overrides Function PreferredItemSize() As Size
            If Not FixedSize.IsEmpty Then Return FixedSize
            Dim s As Size = TextRenderer.MeasureText(If(Text = "", " ", Text), GetControl().Font)
            Return New Size(s.Width + 16, Math.Max(24, s.Height + 8))
        End Function
        Friend Overrides Sub DoClick()
            If SubItems.Count > 0 AndAlso ShownControl IsNot Nothing Then
                ItemMenu.Show(ShownControl, SubItems)
                Exit Sub
            End If
            If OptionGroup <> "" Then Checked = True
            RaiseClick()
        End Sub
    End Class

    ''' <summary>
    ''' A click acts as on any ButtonItem: sub-items open as a menu, or else Click is raised. No
    ''' colour palette drops down as in the library, so SelectedColor changes only through code or
    ''' DisplayMoreColorsDialog, which here opens the standard Windows Forms ColorDialog.
    ''' </summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem
        Private m_Color As Color
        Public Event SelectedColorChanged As EventHandler
        Public Property SelectedColor As Color
            Get
                Return m_Color
            End Get
            Set(ByVal value As Color)
                If value = m_Color Then Exit Property
                m_Color = value
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Sub DisplayMoreColorsDialog()
            Using dlg As New ColorDialog
                dlg.Color = m_Color
                If dlg.ShowDialog() = DialogResult.OK Then SelectedColor = dlg.Color
            End Using
        End Sub
    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem
        Private m_Checked As Boolean
        Private m_TextColor As Color
        Private m_Position As eCheckBoxPosition
        Public Event CheckedChanged(ByVal sender As Object, ByVal e As CheckBoxChangeEventArgs)

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(ByVal value As Boolean)
                If value = m_Checked Then Exit Property
                m_Checked = value
                If ShownControl IsNot Nothing Then DirectCast(ShownControl, CheckBox).Checked = value
                RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs)
            End Set
        End Property
        Public Property TextColor As Color
            Get
                Return m_TextColor
            End Get
            Set(ByVal value As Color)
                m_TextColor = value
                If ShownControl IsNot Nothing Then UpdateControl()
            End Set
        End Property
        Public Property CheckBoxPosition As eCheckBoxPosition
            Get
                Return m_Position
            End Get
            Set(ByVal value As eCheckBoxPosition)
                m_Position = value
                If ShownControl IsNot Nothing Then UpdateControl()
            End Set
        End Property
        Protected Overrides Function CreateItemControl() As Control
            Dim c As New CheckBox
            c.AutoSize = True
            c.Checked = m_Checked
            AddHandler c.CheckedChanged, Sub() Checked = c.Checked
            AddHandler c.Click, Sub() DoClick()
            Return c
        End Function
        Protected Overrides Sub UpdateControl()
            Dim c As CheckBox = DirectCast(ShownControl, CheckBox)
            c.ForeColor = If(m_TextColor.IsEmpty, SystemColors.ControlText, m_TextColor)
            c.CheckAlign = If(m_Position = eCheckBoxPosition.Right, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        End Sub
    End Class

    Public Class LabelItem
        Inherits BaseItem
        Private m_BackColor As Color, m_ForeColor As Color, m_Font As Font
        Private m_Width As Integer, m_Height As Integer, m_PaddingLeft As Integer

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(ByVal value As Color)
                m_BackColor = value : Update()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(ByVal value As Color)
                m_ForeColor = value : Update()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return m_Font
            End Get
            Set(ByVal value As Font)
                m_Font = value : Update()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal value As Integer)
                m_Width = value : Refresh()
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return m_Height
            End Get
            Set(ByVal value As Integer)
                m_Height = value : Refresh()
            End Set
        End Property
        Public Property PaddingLeft As Integer
            Get
                Return m_PaddingLeft
            End Get
            Set(ByVal value As Integer)
                m_PaddingLeft = value : Update()
            End Set
        End Property
        Private Sub Update()
            If ShownControl IsNot Nothing Then UpdateControl()
            Refresh()
        End Sub
        Protected Overrides Function CreateItemControl() As Control
            Dim l As New Label
            l.TextAlign = ContentAlignment.MiddleLeft
            AddHandler l.Click, Sub() DoClick()
            Return l
        End Function
        Protected Overrides Sub UpdateControl()
            Dim l As Label = DirectCast(ShownControl, Label)
            l.BackColor = If(m_BackColor.IsEmpty, Color.Transparent, m_BackColor)
            l.ForeColor = If(m_ForeColor.IsEmpty, SystemColors.ControlText, m_ForeColor)
            If m_Font IsNot Nothing Then l.Font = m_Font
            l.Padding = New Padding(m_PaddingLeft, 0, 0, 0)
        End Sub
        Friend Overrides Function PreferredItemSize() As Size
            Dim s As Size = TextRenderer.MeasureText(If(Text = "", " ", Text), GetControl().Font)
            Return New Size(If(m_Width > 0, m_Width, s.Width + m_PaddingLeft + 4), If(m_Height > 0, m_Height, s.Height + 6))
        End Function
    End Class

    ' Base of the items that show a caption before an edit box.
    Public MustInherit Class CaptionedItem
        Inherits BaseItem
        Protected ReadOnly CaptionLabel As New Label
        Private m_Caption As String = ""
        Private m_AlwaysShowCaption As Boolean
        Friend MustOverride ReadOnly Property Editor As Control

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = If(value, "")
                CaptionLabel.Text = m_Caption
                Refresh()
            End Set
        End Property
        Public Property AlwaysShowCaption As Boolean
            Get
                Return m_AlwaysShowCaption
            End Get
            Set(ByVal value As Boolean)
                m_AlwaysShowCaption = value
                Refresh()
            End Set
        End Property
        ''' <summary>
        ''' WatermarkText and WatermarkColor only keep their value in this stub. No hint text is
        ''' drawn in the empty edit box, unlike the library, which shows WatermarkText in the box
        ''' while it is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkColor As Color
        Public Sub Focus()
            Editor.Focus()
        End Sub
        Protected Overrides Function CreateItemControl() As Control
            Dim p As New Panel
            CaptionLabel.AutoSize = True
            p.Controls.Add(CaptionLabel)
            p.Controls.Add(Editor)
            AddHandler p.Layout, Sub() ArrangeIn(p)
            Return p
        End Function
        Private Function CaptionWidth() As Integer
            If Not m_AlwaysShowCaption OrElse m_Caption = "" Then Return 0
            Return CaptionLabel.PreferredWidth + 2
        End Function
        Private Sub ArrangeIn(ByVal p As Panel)
            Dim cw As Integer = CaptionWidth()
            CaptionLabel.Visible = cw > 0
            CaptionLabel.Location = New Point(0, Math.Max(0, (p.Height - CaptionLabel.PreferredHeight) \ 2))
            Editor.Location = New Point(cw, 0)
            Editor.Width = Math.Max(10, p.Width - cw)
        End Sub
        Protected MustOverride Function EditorWidth() As Integer
        Friend Overrides Function PreferredItemSize() As Size
            Return New Size(CaptionWidth() + EditorWidth(), Editor.Height + 2)
        End Function
        ' Text belongs to the edit box.
        Public Overrides Property Text As String
            Get
                Return Editor.Text
            End Get
            Set(ByVal value As String)
                Editor.Text = value
            End Set
        End Property
    End Class

    Public Class TextBoxItem
        Inherits CaptionedItem
        Private ReadOnly m_Box As New TextBox
        Public Event KeyDown As KeyEventHandler

        Public Sub New()
            AddHandler m_Box.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
            AddHandler m_Box.Click, Sub() DoClick()
        End Sub
        Friend Overrides ReadOnly Property Editor As Control
            Get
                Return m_Box
            End Get
        End Property
        ''' <summary>
        ''' FocusHighlightEnabled and WatermarkImageAlignment only keep their value. The box is not
        ''' highlighted when it has focus, unlike the library's text box item with
        ''' FocusHighlightEnabled set.
        ''' </summary>
        Public Property FocusHighlightEnabled As Boolean
        Public Property WatermarkImageAlignment As ContentAlignment
        Public Property TextBoxWidth As Integer = 64
        Public Property TextBoxHeight As Integer
            Get
                Return m_Box.Height
            End Get
            Set(ByVal value As Integer)
                If value > m_Box.PreferredHeight Then m_Box.Multiline = True
                m_Box.Height = value
                Refresh()
            End Set
        End Property
        Public Property PasswordChar As Char
            Get
                Return m_Box.PasswordChar
            End Get
            Set(ByVal value As Char)
                m_Box.PasswordChar = value
            End Set
        End Property
        Public Property SelectionStart As Integer
            Get
                Return m_Box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                m_Box.SelectionStart = value
            End Set
        End Property
        Public Property TextAlign As HorizontalAlignment
            Get
                Return m_Box.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                m_Box.TextAlign = value
            End Set
        End Property
        Protected Overrides Function EditorWidth() As Integer
            Return TextBoxWidth
        End Function
    End Class

    Public Class ComboBoxItem
        Inherits CaptionedItem
        Private ReadOnly m_Combo As New ComboBox
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler m_Combo.SelectedIndexChanged, Sub() RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub
        Friend Overrides ReadOnly Property Editor As Control
            Get
                Return m_Combo
            End Get
        End Property
        Public Property ComboWidth As Integer = 64
        Public Property LabelForeColor As Color
            Get
                Return CaptionLabel.ForeColor
            End Get
            Set(ByVal value As Color)
                CaptionLabel.ForeColor = value
            End Set
        End Property
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return m_Combo.Items
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return m_Combo.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                m_Combo.SelectedIndex = value
            End Set
        End Property
        Public Property DropDownHeight As Integer
            Get
                Return m_Combo.DropDownHeight
            End Get
            Set(ByVal value As Integer)
                m_Combo.DropDownHeight = value
            End Set
        End Property
        Public Property DropDownStyle As ComboBoxStyle
            Get
                Return m_Combo.DropDownStyle
            End Get
            Set(ByVal value As ComboBoxStyle)
                m_Combo.DropDownStyle = value
            End Set
        End Property
        Public Property ItemHeight As Integer
            Get
                Return m_Combo.ItemHeight
            End Get
            Set(ByVal value As Integer)
                m_Combo.ItemHeight = value
            End Set
        End Property
        Protected Overrides Function EditorWidth() As Integer
            Return ComboWidth
        End Function
    End Class

    ' Hosts any control as an item.
    Public Class ControlContainerItem
        Inherits BaseItem
        Private m_Control As Control
        Public Property AllowItemResize As Boolean = True
        Public Property MenuVisibility As eMenuVisibility
        Public Sub New()
        End Sub
        Public Sub New(ByVal sItemName As String)
            Name = sItemName
        End Sub
        Public Property Control As Control
            Get
                Return m_Control
            End Get
            Set(ByVal value As Control)
                m_Control = value
                Refresh()
            End Set
        End Property
        Protected Overrides Function CreateItemControl() As Control
            Return m_Control
        End Function
        Friend Overrides Function PreferredItemSize() As Size
            Return If(m_Control Is Nothing, Size.Empty, m_Control.Size)
        End Function
    End Class

    Public Class CircularProgressItem
        Inherits BaseItem
        ''' <summary>
        ''' The item is shown as a straight ProgressBar. Diameter only sizes it: for example, 24
        ''' gives 72 wide and 12 high, with the height never under 8. PieBorderDark, ProgressColor
        ''' and ProgressBarType are not drawn, unlike the library, which paints a circular
        ''' indicator.
        ''' </summary>
        Private ReadOnly m_Bar As New ProgressBar
        Public Property Diameter As Integer = 24
        Public Property PieBorderDark As Color
        Public Property ProgressBarType As eCircularProgressType
        Public Property ProgressColor As Color
        Public Property Maximum As Integer
            Get
                Return m_Bar.Maximum
            End Get
            Set(ByVal value As Integer)
                m_Bar.Maximum = value
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return m_Bar.Minimum
            End Get
            Set(ByVal value As Integer)
                m_Bar.Minimum = value
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return m_Bar.Value
            End Get
            Set(ByVal value As Integer)
                m_Bar.Value = Math.Max(m_Bar.Minimum, Math.Min(m_Bar.Maximum, value))
            End Set
        End Property
        Protected Overrides Function CreateItemControl() As Control
            Return m_Bar
        End Function
        Friend Overrides Function PreferredItemSize() As Size
            Return New Size(Diameter * 3, Math.Max(8, Diameter \ 2))
        End Function
    End Class

    ' A panel that lays out its items in a row (wrapping) or a column.
    Public Class ItemPanel
        Inherits Panel
        Private ReadOnly m_Items As SubItemsCollection
        Private ReadOnly m_Shown As New List(Of BaseItem)
        Private ReadOnly m_Selected As New List(Of BaseItem)
        Private m_Orientation As eOrientation
        Private m_Spacing As Integer = 1

        Public Event ItemClick As EventHandler
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            m_Items = New SubItemsCollection(AddressOf SyncItems)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = SystemColors.Window
        End Sub
        Public Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property FitButtonsToContainerWidth As Boolean
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property Items As SubItemsCollection
            Get
                Return m_Items
            End Get
        End Property
        ' The checked buttons, whether checked by code (the forms check their first button at Load)
        ' or by a click.
        Public ReadOnly Property SelectedItems As List(Of BaseItem)
            Get
                Dim lst As New List(Of BaseItem)
                For Each it As BaseItem In m_Items
                    Dim b As ButtonItem = TryCast(it, ButtonItem)
                    If b IsNot Nothing AndAlso b.Checked Then lst.Add(it)
                Next
                Return lst
            End Get
        End Property
        Public Property ItemSpacing As Integer
            Get
                Return m_Spacing
            End Get
            Set(ByVal value As Integer)
                m_Spacing = value : PerformLayout()
            End Set
        End Property
        Public Property LayoutOrientation As eOrientation
            Get
                Return m_Orientation
            End Get
            Set(ByVal value As eOrientation)
                m_Orientation = value : PerformLayout()
            End Set
        End Property

        Private Sub SyncItems()
            For Each it As BaseItem In m_Shown
                If Not m_Items.Contains(it) Then
                    it.Host = Nothing
                    If it.ShownControl IsNot Nothing AndAlso it.ShownControl.Parent Is Me Then Controls.Remove(it.ShownControl)
                    m_Selected.Remove(it)
                End If
            Next
            m_Shown.Clear()
            For Each it As BaseItem In m_Items
                it.Host = Me
                m_Shown.Add(it)
                Dim c As Control = it.GetControl()
                If c IsNot Nothing AndAlso c.Parent IsNot Me Then Controls.Add(c)
            Next
            PerformLayout()
        End Sub

        ' The clicked button of an option group is checked before ItemClick, whose handlers read
        ' SelectedItems (frmRoomRateList, frmBasicType); SelectedIndexChanged follows when the
        ' selection differs from the one the last click left.
        Friend Sub OnItemClicked(ByVal item As BaseItem)
            Dim b As ButtonItem = TryCast(item, ButtonItem)
            If b IsNot Nothing AndAlso b.OptionGroup <> "" Then b.Checked = True
            Dim lst As List(Of BaseItem) = SelectedItems
            Dim blnChanged As Boolean = Not (lst.Count = m_Selected.Count AndAlso lst.TrueForAll(AddressOf m_Selected.Contains))
            m_Selected.Clear()
            m_Selected.AddRange(lst)
            RaiseEvent ItemClick(item, EventArgs.Empty)
            If blnChanged Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim pad As Integer = 2
            Dim origin As Point = AutoScrollPosition
            Dim x As Integer = pad, y As Integer = pad, rowH As Integer = 0
            Dim avail As Integer = ClientSize.Width - 2 * pad
            For Each it As BaseItem In m_Shown
                Dim c As Control = it.ShownControl
                If c Is Nothing OrElse Not it.Visible Then Continue For
                Dim sz As Size = it.PreferredItemSize()
                If m_Orientation = eOrientation.Vertical Then
                    If it.BeginGroup AndAlso y > pad Then y += 4
                    If FitButtonsToContainerWidth AndAlso Not TypeOf it Is ControlContainerItem Then sz.Width = Math.Max(10, avail)
                    c.Bounds = New Rectangle(origin.X + x, origin.Y + y, sz.Width, sz.Height)
                    y += sz.Height + m_Spacing
                Else
                    If it.BeginGroup AndAlso x > pad Then x += 4
                    If x > pad AndAlso x + sz.Width > avail + pad Then
                        x = pad : y += rowH + m_Spacing : rowH = 0
                    End If
                    c.Bounds = New Rectangle(origin.X + x, origin.Y + y, sz.Width, sz.Height)
                    x += sz.Width + m_Spacing
                    rowH = Math.Max(rowH, sz.Height)
                End If
            Next
        End Sub
    End Class

End Namespace
