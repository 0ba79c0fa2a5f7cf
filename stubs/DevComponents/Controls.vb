' Stand-in for the DotNetBar control library's edit controls (DevComponents.DotNetBar.Controls TextBoxX, ComboBoxEx,
' CheckBoxX, ComboTree): the Windows Forms TextBox, ComboBox and CheckBox with the members the program sets.

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox
        Public Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
        ''' <summary>
        ''' Focus highlighting is ignored in this stub, whereas DotNetBar colours the focused box's
        ''' background when it is on.
        ''' </summary>
        Public Property FocusHighlightEnabled As Boolean
        Public Property PreventEnterBeep As Boolean
        ''' <summary>
        ''' Watermark text and colour are only kept here and never drawn, unlike DotNetBar's
        ''' TextBoxX, which shows the watermark while the box is empty.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkColor As Color

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) Then e.Handled = True
        End Sub
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox
        Public Property DisabledBackColor As Color
        Public Property FocusHighlightEnabled As Boolean
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' As in TextBoxX here, the watermark is kept but never drawn.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Property WatermarkColor As Color

        ' The program sets an owner-drawn mode; the items are drawn as plain text.
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ' A check box; in radio-button style it is one of a group of the same style in its parent.
    Public Class CheckBoxX
        Inherits CheckBox
        Private m_Style As eCheckBoxStyle

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public Property BackgroundStyle As New ElementStyle
        Public Property CheckBoxPosition As eCheckBoxPosition
            Get
                Return If(CheckAlign = ContentAlignment.MiddleRight, eCheckBoxPosition.Right, eCheckBoxPosition.Left)
            End Get
            Set(ByVal value As eCheckBoxPosition)
                CheckAlign = If(value = eCheckBoxPosition.Right, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            End Set
        End Property
        Public Property CheckValue As Object
        Public Property Style As eDotNetBarStyle
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return m_Style
            End Get
            Set(ByVal value As eCheckBoxStyle)
                m_Style = value
                AutoCheck = (value <> eCheckBoxStyle.RadioButton)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If m_Style = eCheckBoxStyle.RadioButton AndAlso Not Checked Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            If m_Style = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim x As CheckBoxX = TryCast(c, CheckBoxX)
                    If x IsNot Nothing AndAlso x IsNot Me AndAlso x.CheckBoxStyle = eCheckBoxStyle.RadioButton AndAlso x.Checked Then x.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            If m_Style <> eCheckBoxStyle.RadioButton Then
                MyBase.OnPaint(pevent)
                Exit Sub
            End If
            Dim g As Graphics = pevent.Graphics
            Dim back As Color = BackColor
            If back.A < 255 AndAlso Parent IsNot Nothing Then back = Parent.BackColor
            g.Clear(back)
            Dim box As Integer = 13
            Dim right As Boolean = (CheckAlign = ContentAlignment.MiddleRight)
            Dim gx As Integer = If(right, Width - box - 1, 0)
            ControlPaint.DrawRadioButton(g, New Rectangle(gx, (Height - box) \ 2, box, box), If(Checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive))
            Dim tr As New Rectangle(If(right, 0, box + 4), 0, Width - box - 4, Height)
            TextRenderer.DrawText(g, Text, Font, tr, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.Left)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, tr)
        End Sub
    End Class

    ' A drop-down list of tree nodes shown in columns.
    Public Class ComboTree
        Inherits ComboBox
        Private ReadOnly m_Nodes As AdvTree.NodeCollection
        Public Sub New()
            m_Nodes = New AdvTree.NodeCollection(Items)
            DropDownStyle = ComboBoxStyle.DropDownList
            DrawMode = DrawMode.OwnerDrawFixed
        End Sub
        Public Property BackgroundStyle As New ElementStyle
        Public Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property Columns As New List(Of AdvTree.ColumnHeader)
        Public Property GridRowLines As Boolean
        ''' <summary>
        ''' The image list is only kept; OnDrawItem draws cell text alone, so node images never
        ''' appear, unlike DotNetBar's ComboTree.
        ''' </summary>
        Public Property ImageList As ImageList
        Public Property SelectionBoxStyle As AdvTree.eSelectionStyle
        Public Property Style As eDotNetBarStyle
        Public ReadOnly Property Nodes As AdvTree.NodeCollection
            Get
                Return m_Nodes
            End Get
        End Property
        Public ReadOnly Property SelectedNode As AdvTree.Node
            Get
                Return TryCast(SelectedItem, AdvTree.Node)
            End Get
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            Dim n As AdvTree.Node = If(e.Index >= 0 AndAlso e.Index < Items.Count, TryCast(Items(e.Index), AdvTree.Node), Nothing)
            If n IsNot Nothing Then
                Dim x As Integer = e.Bounds.X
                For i As Integer = 0 To n.Cells.Count - 1
                    Dim w As Integer = If(i < Columns.Count AndAlso Columns(i).Width.Absolute > 0, Columns(i).Width.Absolute, e.Bounds.Width \ Math.Max(1, n.Cells.Count))
                    If (e.State And DrawItemState.ComboBoxEdit) <> 0 AndAlso i > 0 Then Exit For
                    TextRenderer.DrawText(e.Graphics, n.Cells(i).Text, e.Font, New Rectangle(x, e.Bounds.Y, If((e.State And DrawItemState.ComboBoxEdit) <> 0, e.Bounds.Width, w), e.Bounds.Height), e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
                    x += w
                Next
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

End Namespace
