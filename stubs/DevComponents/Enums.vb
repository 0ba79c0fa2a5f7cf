' Stand-in for the DotNetBar control library's enumerations (DevComponents.DotNetBar, .Editors, .AdvTree):
' only the values the program names. They select looks that this stand-in does not draw; they only keep their value.
Namespace DevComponents.DotNetBar
    Public Enum eDotNetBarStyle
        OfficeXP = 0
        Office2003 = 1
        VS2005 = 2
        Office2007 = 3
        Office2010 = 4
        Windows7 = 5
        StyleManagerControlled = 6
        Metro = 7
        VS2010 = 8
        Windows2000 = 9
        OfficeMobile2014 = 10
        StyleManager = 11
    End Enum
    Public Enum eStyle
        Metro
    End Enum
    Public Enum eButtonColor
        Flat
        Blue
        BlueOrb
        BlueWithBackground
        Magenta
        MagentaWithBackground
        Office2007WithBackground
        Orange
        OrangeWithBackground
    End Enum
    Public Enum eCornerType
        Square
    End Enum
    Public Enum eStyleBorderType
        None
        Solid
    End Enum
    Public Enum eBorderType
        None
        RaisedInner
        SingleLine
    End Enum
    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBackground
        BarDockedBackground2
        BarDockedBorder
        ButtonPressedBackground
        ButtonPressedBorder
        CalendarBackground
        CalendarNavigationBackground
        CalendarNavigationBackground2
        CalendarTitleBackground
        CalendarTitleBackgroundMouseOver
        CommandBackground
        ItemBackground
        ItemBackground2
        ItemBackgroundChecked
        ItemBorder
        ItemPressedBackColor
        ItemPressedBackground
        ItemPressedBackground2
        ItemPressedBackground3
        ItemPressedBorder
        ItemSeparator
        ItemText
        LauncherBackground
        LauncherBackground2
        LauncherBackground3
        MenuBackground
        MenuBackground2
        MenuBarBackground
        MenuBarBackground2
        MenuBorder
        MenuToolBar
        PanelBackColor
        PanelBackColor2
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        TabBackground
        TabBackground2
    End Enum
    Public Enum eShortcut
        None
        AltDown
        AltDownArrow
        CtrlDown
        F2
        F4
    End Enum
    Public Enum eMenuVisibility
        VisibleAlways
    End Enum
    Public Enum eSuperTabStyle
        Office2007Document
        BoldDocument
        Office2003
        Office2007Mdi
        Office2010BackstageBlue
        OneNote2007
        OutlookCompact
        VisualStudio2010Document
    End Enum
    Public Enum eTabStripAlignment
        Top
        Left
    End Enum
    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum
    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum
    Public Enum eCheckBoxPosition
        Left
        Right
    End Enum
    Public Enum eCollapseDirection
        TopToBottom
        BottomToTop
        LeftToRight
    End Enum
    Public Enum eCircularProgressType
        Line
        Spoke
    End Enum
    Public Enum ePopupSide
        [Default]
        Bottom
    End Enum
    Public Enum eButtonTextAlignment
        Center
        Left
    End Enum
    Public Enum eItemAlignment
        Near
        Far
    End Enum
    Public Enum eButtonStyle
        [Default]
        TextOnlyAlways
    End Enum
    Public Enum eSplitterStyle
        Office2007
    End Enum
    ' The program passes these two only as numbers (CType(n, ...)); the position is where the toast shows.
    Public Enum eToastGlowColor
        None
        Red
        Blue
        Green
        Orange
    End Enum
    Public Enum eToastPosition
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
End Namespace

Namespace DevComponents.Editors
    Public Enum eDateTimePickerFormat
        [Long]
        [Short]
        Custom
    End Enum
    Public Enum eHorizontalAlignment
        Left
        Center
        Right
    End Enum
End Namespace

Namespace DevComponents.AdvTree
    Public Enum eSelectionStyle
        HighlightCells
    End Enum
    Public Enum eColumnImageAlignment
        Near
    End Enum
End Namespace
