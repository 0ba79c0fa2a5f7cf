' Stand-in for the DotNetBar control library (DevComponents.DotNetBar): forms, buttons, labels and the style objects.
' Each control is the nearest Windows Forms control; style, colour and border members only keep their value.
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar

    ' Background/border description (BackgroundStyle, Border, ...): keeps its values.
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property BackColor As Color
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
        Public Property MarginTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
    End Class

    ' A colour given either directly or as a part of the colour scheme.
    Public Class ColorEx
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ' Style of an ExpandablePanel's body or title.
    Public Class ItemStyle
        Public Property Alignment As StringAlignment
        Public Property BackColor1 As New ColorEx
        Public Property BackColor2 As New ColorEx
        Public Property Border As eBorderType
        Public Property BorderColor As New ColorEx
        Public Property ForeColor As New ColorEx
        Public Property GradientAngle As Integer
    End Class

    ' Settings of an input control's side button (drop-down, free text).
    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut
        Public Property Visible As Boolean
    End Class

    Public Class RoundRectangleShapeDescriptor
        Public Sub New()
        End Sub
        Public Sub New(ByVal cornerSize As Integer)
        End Sub
        ''' <summary>
        ''' All three constructors ignore their corner sizes, and ButtonX never reads Shape, so
        ''' buttons stay rectangular here rather than getting DotNetBar's rounded corners.
        ''' </summary>
        Public Sub New(ByVal topLeft As Integer, ByVal topRight As Integer, ByVal bottomLeft As Integer, ByVal bottomRight As Integer)
        End Sub
    End Class

    Public Class StyleManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        ''' <summary>
        ''' Setting ManagerStyle or the Metro colour parameters changes nothing on screen in this
        ''' stub, whereas DotNetBar's StyleManager restyles the application's controls with them.
        ''' </summary>
        Public Property ManagerStyle As eStyle
        Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

    Public Class OfficeForm
        Inherits Form
    End Class

    Public Class Office2007Form
        Inherits Form
    End Class

    ' A message shown over a form for a while.
    Public Class ToastNotification
        ''' <summary>
        ''' The glow colour is ignored here; the toast is a plain dark label placed on the host's
        ''' client area, and a Windows Forms timer removes and disposes it after timeoutInterval
        ''' milliseconds.
        ''' </summary>
        Public Shared Sub Show(ByVal parent As Control, ByVal message As String, ByVal image As Image, ByVal timeoutInterval As Integer, ByVal glowColor As eToastGlowColor, ByVal position As eToastPosition)
            If parent Is Nothing Then Exit Sub
            Dim host As Control = If(parent.FindForm(), parent)
            Dim lbl As New Label
            lbl.AutoSize = True
            lbl.Text = message
            lbl.Image = image
            lbl.ImageAlign = ContentAlignment.MiddleLeft
            lbl.BackColor = Color.FromArgb(64, 64, 64)
            lbl.ForeColor = Color.White
            lbl.Padding = New Padding(If(image Is Nothing, 8, image.Width + 8), 8, 8, 8)
            lbl.BorderStyle = BorderStyle.FixedSingle
            host.Controls.Add(lbl)
            Dim sz As Size = lbl.PreferredSize
            If image IsNot Nothing Then sz.Height = Math.Max(sz.Height, image.Height + 16)
            lbl.AutoSize = False
            lbl.Size = sz
            Dim area As Rectangle = host.ClientRectangle
            Dim col As Integer = CInt(position) Mod 3, row As Integer = CInt(position) \ 3
            Dim x As Integer = area.Left + 10 + col * (area.Width - sz.Width - 20) \ 2
            Dim y As Integer = area.Top + 10 + row * (area.Height - sz.Height - 20) \ 2
            lbl.Location = New Point(Math.Max(0, x), Math.Max(0, y))
            lbl.BringToFront()
            Dim t As New Timer
            t.Interval = Math.Max(1, timeoutInterval)
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   t.Dispose()
                                   host.Controls.Remove(lbl)
                                   lbl.Dispose()
                               End Sub
            t.Start()
        End Sub
    End Class

    ' Push button; with SubItems it opens them as a menu.
    Public Class ButtonX
        Inherits Button
        Private ReadOnly m_SubItems As New SubItemsCollection(Nothing)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public Property AutoExpandOnClick As Boolean
        Public Property Checked As Boolean
        ''' <summary>
        ''' ColorTable and Style change nothing here, so the button paints as a plain Windows Forms
        ''' button.
        ''' </summary>
        Public Property ColorTable As eButtonColor
        Public Property FocusCuesEnabled As Boolean = True
        Public Property ImageFixedSize As Size
        Public Property PopupSide As ePopupSide
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property Style As eDotNetBarStyle
        Public Property SubItemsExpandWidth As Integer = 14
        ''' <summary>
        ''' Symbol, SymbolSize and Tooltip are only kept; no symbol is drawn and no tooltip is
        ''' shown, unlike DotNetBar's ButtonX.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property Tooltip As String = ""
        Public ReadOnly Property SubItems As SubItemsCollection
            Get
                Return m_SubItems
            End Get
        End Property
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property TextAlignment As eButtonTextAlignment
            Get
                Return If(TextAlign = ContentAlignment.MiddleLeft, eButtonTextAlignment.Left, eButtonTextAlignment.Center)
            End Get
            Set(ByVal value As eButtonTextAlignment)
                TextAlign = If(value = eButtonTextAlignment.Left, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If m_SubItems.Count > 0 AndAlso (AutoExpandOnClick OrElse PointToClient(Control.MousePosition).X >= Width - SubItemsExpandWidth) Then
                ItemMenu.Show(Me, m_SubItems)
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If m_SubItems.Count > 0 Then
                Dim x As Integer = Width - SubItemsExpandWidth \ 2 - 4, y As Integer = Height \ 2 - 1
                pevent.Graphics.FillPolygon(SystemBrushes.ControlText, New Point() {New Point(x, y), New Point(x + 7, y), New Point(x + 3, y + 4)})
            End If
        End Sub
    End Class

    Public Class LabelX
        Inherits Label
        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        End Sub
        Public Property BackgroundStyle As New ElementStyle
        Public Property TextAlignment As StringAlignment
            Get
                Select Case TextAlign
                    Case ContentAlignment.MiddleCenter : Return StringAlignment.Center
                    Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                    Case Else : Return StringAlignment.Near
                End Select
            End Get
            Set(ByVal value As StringAlignment)
                TextAlign = If(value = StringAlignment.Center, ContentAlignment.MiddleCenter, If(value = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            End Set
        End Property
    End Class

End Namespace
