' Stand-in for DevComponents DotNetBar, written from the program's callers: the enums the
' forms name, with the values they use. Only eCheckBoxStyle.RadioButton, eOrientation,
' eTabStripAlignment and eDateTimePickerFormat change behaviour; the rest are appearance.

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        Office2007
        Office2010
        Metro
        VS2005
        StyleManagerControlled
    End Enum

    Public Enum eButtonColor
        Blue
        BlueOrb
        BlueWithBackground
        Flat
        Magenta
        Office2007WithBackground
        OrangeWithBackground
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eStyleBorderType
        Solid
    End Enum

    Public Enum eColorSchemePart
        BarBackground
        BarBackground2
        BarDockedBorder
        CalendarNavigationBackground
        CalendarNavigationBackground2
        ItemBackground
        ItemBackground2
        ItemBorder
        ItemPanelBorder
        ItemPressedBackground
        ItemPressedBackground2
        ItemPressedBorder
        ItemSeparator
        ItemText
        MenuBackground
        MenuBackground2
        PanelBackground
        PanelBackground2
        PanelBorder
    End Enum

    Public Enum eShortcut
        F2
        AltDown
        AltDownArrow
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    Public Enum eCheckBoxPosition
        Left
        Right
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eSuperTabStyle
        Office2010BackstageBlue
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eToastGlowColor
        Red
    End Enum

    Public Enum eToastPosition
        MiddleCenter
        BottomLeft
    End Enum

End Namespace

Namespace DevComponents.Editors

    Public Enum eDateTimePickerFormat
        [Long]
        Custom
    End Enum

    ''' <summary>
    ''' Right is this stub's only member, so an unset field of this type reads as Right. The
    ''' library's enum also has Left and Center, and defaults to Left.
    ''' </summary>
    Public Enum eHorizontalAlignment
        Right
    End Enum

End Namespace
