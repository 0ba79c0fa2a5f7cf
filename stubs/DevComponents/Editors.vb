' Stand-in for the DotNetBar control library's editors (DevComponents.Editors IntegerInput, ComboItem and
' DevComponents.Editors.DateTimeAdv DateTimeInput): the Windows Forms DateTimePicker and NumericUpDown.
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    Public Class ComboItem
        Public Property Text As String = ""
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ' A whole-number input.
    Public Class IntegerInput
        Inherits NumericUpDown
        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub
        Public Property BackgroundStyle As New ElementStyle
        Public Property ButtonFreeText As New InputButtonSettings
        ''' <summary>
        ''' ShowUpDown is only kept: NumericUpDown shows its spin buttons whatever the value, while
        ''' DotNetBar's IntegerInput shows them only when this is True.
        ''' </summary>
        Public Property ShowUpDown As Boolean
        ''' <summary>
        ''' The watermark is kept but never drawn.
        ''' </summary>
        Public Property WatermarkText As String = ""
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = Math.Max(MinValue, Math.Min(MaxValue, value))
            End Set
        End Property
        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(ByVal value As Integer)
                Minimum = value
            End Set
        End Property
        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(ByVal value As Integer)
                Maximum = value
            End Set
        End Property
        Public Property InputHorizontalAlignment As eHorizontalAlignment
            Get
                Return CType(If(TextAlign = HorizontalAlignment.Right, eHorizontalAlignment.Right, If(TextAlign = HorizontalAlignment.Center, eHorizontalAlignment.Center, eHorizontalAlignment.Left)), eHorizontalAlignment)
            End Get
            Set(ByVal value As eHorizontalAlignment)
                TextAlign = If(value = eHorizontalAlignment.Right, HorizontalAlignment.Right, If(value = eHorizontalAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ' Settings of the drop-down calendar; they only keep their value.
    Public Class MonthCalendarSettings
        Public Property AnnuallyMarkedDates As Date()
        Public Property MarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()
        Public Property BackgroundStyle As New ElementStyle
        Public Property CommandsBackgroundStyle As New ElementStyle
        Public Property NavigationBackgroundStyle As New ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property DisplayMonth As Date
        Public Property FirstDayOfWeek As DayOfWeek
        Public Property ShowTodayMarker As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property Visible As Boolean = True
        Public Property WeekendDaysSelectable As Boolean = True
    End Class

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Property BackgroundStyle As New ElementStyle
        Public Property ButtonDropDown As New InputButtonSettings
        Public Property MonthCalendar As New MonthCalendarSettings
        Public Property DisabledBackColor As Color
        Public Property IsInputReadOnly As Boolean
        ''' <summary>
        ''' Setting this only stores the flag; no calendar opens, and the flag does not follow the
        ''' picker's own drop-down.
        ''' </summary>
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As eDotNetBarStyle
        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Select Case MyBase.Format
                    Case DateTimePickerFormat.Long : Return eDateTimePickerFormat.Long
                    Case DateTimePickerFormat.Custom : Return eDateTimePickerFormat.Custom
                    Case Else : Return eDateTimePickerFormat.Short
                End Select
            End Get
            Set(ByVal value As eDateTimePickerFormat)
                Select Case value
                    Case eDateTimePickerFormat.Long : MyBase.Format = DateTimePickerFormat.Long
                    Case eDateTimePickerFormat.Custom : MyBase.Format = DateTimePickerFormat.Custom
                    ' Any format of the enum other than Long and Custom is displayed as Short in
                    ' this stub, and reading Format back then gives Short.
                    Case Else : MyBase.Format = DateTimePickerFormat.Short
                End Select
            End Set
        End Property
        ' Value takes any date, as the program's code expects of the control: an unset Date
        ' (0001-01-01) is taken before the code sets the real one (frmReportPayUpC). A date outside
        ' the picker's range is kept here until another one is set or picked.
        Private m_datOutside As Date
        Private m_blnOutside As Boolean
        Public Shadows Property Value As Date
            Get
                Return If(m_blnOutside, m_datOutside, MyBase.Value)
            End Get
            Set(ByVal value As Date)
                m_blnOutside = value < MinDate OrElse value > MaxDate
                If m_blnOutside Then m_datOutside = value Else MyBase.Value = value
            End Set
        End Property
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            m_blnOutside = False
            MyBase.OnValueChanged(eventargs)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
