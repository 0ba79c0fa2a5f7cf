' Stand-in for the DotNetBar control library's containers (DevComponents.DotNetBar SuperTabControl, SuperTabItem,
' SuperTabControlPanel, ExpandablePanel, ExpandableSplitter): Windows Forms containers that show the selected tab's panel
' or collapse to their title, and raise the same events.

Namespace DevComponents.DotNetBar

    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class ExpandedChangeEventArgs
        Inherits EventArgs
        Private ReadOnly m_New As Boolean
        Public Sub New(ByVal newExpandedValue As Boolean)
            m_New = newExpandedValue
        End Sub
        Public ReadOnly Property NewExpandedValue As Boolean
            Get
                Return m_New
            End Get
        End Property
    End Class

    Public Class SuperTabItem
        Inherits BaseItem
        Private m_Attached As Control
        Public Property AttachedControl As Control
            Get
                Return m_Attached
            End Get
            Set(ByVal value As Control)
                m_Attached = value
                Changed()
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                Changed()
            End Set
        End Property
        Public Shadows Property Visible As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(ByVal value As Boolean)
                MyBase.Visible = value
                Changed()
            End Set
        End Property
        Friend TabControl As SuperTabControl
        Private Sub Changed()
            If TabControl IsNot Nothing Then TabControl.TabsChanged()
        End Sub
    End Class

    Public Class SuperTabControlPanel
        Inherits Panel
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property TabItem As SuperTabItem
    End Class

    Public Class SuperTabControlBox
        Inherits BaseItem
        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
    End Class

    ' Tabs drawn along the top (or left); the selected tab's panel fills the rest, and every tab's
    ' panel has that area, shown or not.
    Public Class SuperTabControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly m_Tabs As SubItemsCollection
        Private m_SelectedIndex As Integer = -1
        Private m_Initializing As Boolean
        Private m_blnAnnounced As Boolean
        Private m_Alignment As eTabStripAlignment
        Private ReadOnly m_TabRects As New Dictionary(Of SuperTabItem, Rectangle)
        Private m_Strip As Size

        Public Event SelectedTabChanged(ByVal sender As Object, ByVal e As SuperTabStripSelectedTabChangedEventArgs)

        Public Sub New()
            m_Tabs = New SubItemsCollection(AddressOf TabsChanged)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property CloseButtonOnTabsAlwaysDisplayed As Boolean
        Public Property ReorderTabsEnabled As Boolean
        ''' <summary>
        ''' TabStyle, TextAlignment, CloseButtonOnTabsAlwaysDisplayed, ReorderTabsEnabled and the
        ''' ControlBox only keep their values. Every tab is drawn as one plain box with centred
        ''' text, with no close buttons and no dragging to reorder, unlike the library.
        ''' </summary>
        Public Property TabStyle As eSuperTabStyle
        Public Property TextAlignment As eItemAlignment
        Public Property FixedTabSize As Size
        Public Property TabVerticalSpacing As Integer
        Public Property TabFont As Font
        Public Property SelectedTabFont As Font
        Public ReadOnly Property Tabs As SubItemsCollection
            Get
                Return m_Tabs
            End Get
        End Property
        Public Property TabAlignment As eTabStripAlignment
            Get
                Return m_Alignment
            End Get
            Set(ByVal value As eTabStripAlignment)
                m_Alignment = value : TabsChanged()
            End Set
        End Property
        Public Property SelectedTabIndex As Integer
            Get
                Return m_SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectIndex(value)
            End Set
        End Property
        Public Property SelectedTab As SuperTabItem
            Get
                If m_SelectedIndex >= 0 AndAlso m_SelectedIndex < m_Tabs.Count Then Return TryCast(m_Tabs(m_SelectedIndex), SuperTabItem)
                Return Nothing
            End Get
            Set(ByVal value As SuperTabItem)
                SelectIndex(m_Tabs.IndexOf(value))
            End Set
        End Property

        Private Sub SelectIndex(ByVal index As Integer)
            If index = m_SelectedIndex Then Exit Sub
            m_SelectedIndex = index
            ShowSelectedPanel()
            Invalidate()
            If Not m_Initializing AndAlso index >= 0 AndAlso index < m_Tabs.Count Then RaiseSelectedTabChanged()
        End Sub

        Private Sub RaiseSelectedTabChanged()
            m_blnAnnounced = True
            RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs)
        End Sub

        ' The tab selected when the form was built is announced as a selection when the control is
        ' first shown, after the form's Load, so that the handlers set up what that tab shows.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso Not m_blnAnnounced AndAlso SelectedTab IsNot Nothing Then RaiseSelectedTabChanged()
        End Sub

        Friend Sub TabsChanged()
            For Each it As BaseItem In m_Tabs
                Dim t As SuperTabItem = TryCast(it, SuperTabItem)
                If t IsNot Nothing Then t.TabControl = Me
            Next
            ' A hidden selected tab gives its place to the first visible one.
            Dim sel As SuperTabItem = SelectedTab
            If sel IsNot Nothing AndAlso Not sel.Visible AndAlso Not m_Initializing Then
                For i As Integer = 0 To m_Tabs.Count - 1
                    If m_Tabs(i).Visible Then SelectIndex(i) : Exit For
                Next
            End If
            MeasureTabs()
            ShowSelectedPanel()
            PerformLayout()
            Invalidate()
        End Sub

        Private Sub ShowSelectedPanel()
            Dim sel As SuperTabItem = SelectedTab
            For Each it As BaseItem In m_Tabs
                Dim t As SuperTabItem = TryCast(it, SuperTabItem)
                If t IsNot Nothing AndAlso t.AttachedControl IsNot Nothing Then t.AttachedControl.Visible = (t Is sel)
            Next
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ShowSelectedPanel()
        End Sub

        ' The panels take the panel area in the tabs' order, hidden ones too, before the shown one
        ' is docked (frmSitedManage sizes every tab's list from the first tab's panel).
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim r As Rectangle = DisplayRectangle
            For Each it As BaseItem In m_Tabs
                Dim t As SuperTabItem = TryCast(it, SuperTabItem)
                If t IsNot Nothing AndAlso t.AttachedControl IsNot Nothing AndAlso t.AttachedControl.Parent Is Me Then t.AttachedControl.Bounds = r
            Next
            MyBase.OnLayout(levent)
        End Sub

        Private Function FontOf(ByVal t As SuperTabItem) As Font
            If t Is SelectedTab AndAlso SelectedTabFont IsNot Nothing Then Return SelectedTabFont
            Return If(TabFont, Font)
        End Function

        Private Sub MeasureTabs()
            m_TabRects.Clear()
            Dim pos As Integer = 0, thick As Integer = 0
            Dim sizes As New List(Of KeyValuePair(Of SuperTabItem, Size))
            For Each it As BaseItem In m_Tabs
                Dim t As SuperTabItem = TryCast(it, SuperTabItem)
                If t Is Nothing OrElse Not t.Visible Then Continue For
                Dim s As Size = TextRenderer.MeasureText(If(t.Text = "", " ", t.Text), FontOf(t))
                s = New Size(s.Width + 20, s.Height + 10)
                If FixedTabSize.Width > 0 Then s.Width = FixedTabSize.Width
                If FixedTabSize.Height > 0 Then s.Height = FixedTabSize.Height
                sizes.Add(New KeyValuePair(Of SuperTabItem, Size)(t, s))
                thick = Math.Max(thick, If(m_Alignment = eTabStripAlignment.Left, s.Width, s.Height))
            Next
            For Each kv In sizes
                ' Only Left is laid out down the side. Right and Bottom fall through to a strip
                ' across the top, unlike the library, which places the strip on the side named.
                If m_Alignment = eTabStripAlignment.Left Then
                    m_TabRects(kv.Key) = New Rectangle(0, pos, thick, kv.Value.Height)
                    pos += kv.Value.Height + TabVerticalSpacing
                Else
                    m_TabRects(kv.Key) = New Rectangle(pos, 0, kv.Value.Width, thick)
                    pos += kv.Value.Width
                End If
            Next
            If thick = 0 Then thick = Font.Height + 10
            m_Strip = If(m_Alignment = eTabStripAlignment.Left, New Size(thick + 2, 0), New Size(0, thick + 2))
        End Sub

        ' The panels fill what the tab strip leaves.
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = ClientRectangle
                If m_Alignment = eTabStripAlignment.Left Then
                    Return New Rectangle(r.X + m_Strip.Width, r.Y, Math.Max(0, r.Width - m_Strip.Width), r.Height)
                End If
                Return New Rectangle(r.X, r.Y + m_Strip.Height, r.Width, Math.Max(0, r.Height - m_Strip.Height))
            End Get
        End Property

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            TabsChanged()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim sel As SuperTabItem = SelectedTab
            For Each kv In m_TabRects
                Dim r As Rectangle = kv.Value
                r.Width -= 1 : r.Height -= 1
                Using b As New SolidBrush(If(kv.Key Is sel, SystemColors.Window, SystemColors.ControlLight))
                    g.FillRectangle(b, r)
                End Using
                g.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(g, kv.Key.Text, FontOf(kv.Key), r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            Next
            Dim d As Rectangle = DisplayRectangle
            g.DrawRectangle(SystemPens.ControlDark, d.X, d.Y - 1, d.Width - 1, d.Height)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each kv In m_TabRects
                If kv.Value.Contains(e.Location) Then
                    SelectedTab = kv.Key
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            TabsChanged()
        End Sub
    End Class

    ' A panel with a title bar that collapses to the title.
    Public Class ExpandablePanel
        Inherits Panel
        Private m_Expanded As Boolean = True
        Private m_ExpandedBounds As Rectangle
        Private m_TitleText As String = ""
        Private m_TitleHeight As Integer = 26

        Public Event ExpandedChanging(ByVal sender As Object, ByVal e As ExpandedChangeEventArgs)
        Public Event ExpandedChanged(ByVal sender As Object, ByVal e As ExpandedChangeEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        End Sub
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        Public Property CollapseDirection As eCollapseDirection
        Public Property DisabledBackColor As Color
        Public Property ExpandButtonVisible As Boolean = True
        Public Property ExpandOnTitleClick As Boolean
        ''' <summary>
        ''' Style, CanvasColor, DisabledBackColor and ColorSchemeStyle are never read. Of
        ''' TitleStyle, only BackColor1, ForeColor and Alignment are drawn, so the other styling set
        ''' through these does not show as it does in the library.
        ''' </summary>
        Public Property Style As New ItemStyle
        Public Property TitleStyle As New ItemStyle
        Public Property ExpandedBounds As Rectangle
            Get
                Return m_ExpandedBounds
            End Get
            Set(ByVal value As Rectangle)
                m_ExpandedBounds = value
            End Set
        End Property
        Public Property TitleText As String
            Get
                Return m_TitleText
            End Get
            Set(ByVal value As String)
                m_TitleText = If(value, "") : Invalidate()
            End Set
        End Property
        Public Property TitleHeight As Integer
            Get
                Return m_TitleHeight
            End Get
            Set(ByVal value As Integer)
                m_TitleHeight = value : PerformLayout() : Invalidate()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return m_Expanded
            End Get
            Set(ByVal value As Boolean)
                If value = m_Expanded Then Exit Property
                Dim e As New ExpandedChangeEventArgs(value)
                RaiseEvent ExpandedChanging(Me, e)
                If Not value Then m_ExpandedBounds = Bounds
                m_Expanded = value
                Dim full As Size = If(m_ExpandedBounds.Size.IsEmpty, Size, m_ExpandedBounds.Size)
                ' RightToLeft and TopToBottom both fall to Case Else and shrink the height with
                ' the top kept. So RightToLeft collapses vertically here, not sideways as its name
                ' gives in the library.
                Select Case CollapseDirection
                    Case eCollapseDirection.LeftToRight
                        Width = If(value, full.Width, m_TitleHeight)
                    Case eCollapseDirection.BottomToTop
                        Dim bottom As Integer = Bottom
                        Height = If(value, full.Height, m_TitleHeight)
                        Top = bottom - Height
                    Case Else
                        Height = If(value, full.Height, m_TitleHeight)
                End Select
                For Each c As Control In Controls
                    c.Visible = value
                Next
                Invalidate()
                RaiseEvent ExpandedChanged(Me, e)
            End Set
        End Property

        Private ReadOnly Property TitleRect As Rectangle
            Get
                Return New Rectangle(0, 0, Width, m_TitleHeight)
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = ClientRectangle
                Return New Rectangle(r.X, r.Y + m_TitleHeight, r.Width, Math.Max(0, r.Height - m_TitleHeight))
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = TitleRect
            Dim back As Color = TitleStyle.BackColor1.Color
            Using b As New SolidBrush(If(back.IsEmpty OrElse back.A = 0, SystemColors.ControlLight, back))
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, r.Bottom - 1, Width, r.Bottom - 1)
            Dim fore As Color = TitleStyle.ForeColor.Color
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or If(TitleStyle.Alignment = StringAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left)
            TextRenderer.DrawText(e.Graphics, m_TitleText, Font, New Rectangle(4, 0, Width - 28, r.Height), If(fore.IsEmpty, SystemColors.ControlText, fore), flags)
            If ExpandButtonVisible Then
                Dim x As Integer = Width - 16, y As Integer = r.Height \ 2
                Dim pts As Point() = If(m_Expanded, New Point() {New Point(x, y + 2), New Point(x + 8, y + 2), New Point(x + 4, y - 2)}, New Point() {New Point(x, y - 2), New Point(x + 8, y - 2), New Point(x + 4, y + 2)})
                e.Graphics.FillPolygon(SystemBrushes.ControlText, pts)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left OrElse Not TitleRect.Contains(e.Location) Then Exit Sub
            If ExpandOnTitleClick OrElse (ExpandButtonVisible AndAlso e.X >= Width - 22) Then Expanded = Not m_Expanded
        End Sub
    End Class

    ' A splitter that also collapses the control it splits off when clicked.
    Public Class ExpandableSplitter
        Inherits Splitter
        Private m_Expanded As Boolean = True
        Public Event ExpandedChanged(ByVal sender As Object, ByVal e As ExpandedChangeEventArgs)
        Public Property ExpandableControl As Control
        ''' <summary>
        ''' Style and every colour and scheme-part property below only keep their values. The
        ''' splitter paints as a plain Windows Forms Splitter, without the library's grip and expand
        ''' marks.
        ''' </summary>
        Public Property Style As eSplitterStyle
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart

        ''' <summary>
        ''' Collapsing is toggled only by a double-click here, whereas the library's splitter
        ''' toggles on a click.
        ''' </summary>
        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            m_Expanded = Not m_Expanded
            If ExpandableControl IsNot Nothing Then ExpandableControl.Visible = m_Expanded
            RaiseEvent ExpandedChanged(Me, New ExpandedChangeEventArgs(m_Expanded))
        End Sub
    End Class

End Namespace
