' Stand-in for DevComponents DotNetBar, written from the program's callers: the appearance
' helper types that the designers fill in. They hold what they are given and change nothing
' on screen.

Namespace DevComponents.DotNetBar

    ''' <summary>Background/border settings of a control (BackgroundStyle, Border, ...).</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property BackColor As Color = Color.Empty
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRight As eStyleBorderType
        Public Property BorderRightWidth As Integer
        Public Property BorderTop As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        ' The paddings are used by ItemPanel to place its items.
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
    End Class

    ''' <summary>Outline of a ButtonX.</summary>
    Public Class ShapeDescriptor
    End Class

    Public Class RoundRectangleShapeDescriptor
        Inherits ShapeDescriptor

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both constructors with sizes ignore their arguments and keep no outline, so no corner is
        ''' rounded; in DotNetBar these sizes set how far each corner of the button is rounded.
        ''' </summary>
        Public Sub New(ByVal cornerSize As Integer)
        End Sub

        Public Sub New(ByVal topLeft As Integer, ByVal topRight As Integer, ByVal bottomLeft As Integer, ByVal bottomRight As Integer)
        End Sub
    End Class

    Public Class EllipticalShapeDescriptor
        Inherits ShapeDescriptor
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Keyboard

    Public Class VirtualKeyboardColorTable
        Public Property BackgroundColor As Color
        Public Property DarkKeysColor As Color
        Public Property DownKeysColor As Color
        Public Property DownTextColor As Color
        Public Property KeysColor As Color
        Public Property LightKeysColor As Color
        Public Property PressedKeysColor As Color
        Public Property TextColor As Color
        Public Property ToggleTextColor As Color
        Public Property TopBarTextColor As Color
    End Class

    Public Class FlatStyleRenderer
        Public Property ColorTable As VirtualKeyboardColorTable
        Public Property ForceAntiAlias As Boolean
    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>Settings of an input control's extra button (ButtonDropDown, ButtonFreeText).</summary>
    Public Class InputButtonSettings
        Public Property Shortcut As DevComponents.DotNetBar.eShortcut
        Public Property Visible As Boolean
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>Styling of the drop-down calendar of a DateTimeInput.</summary>
    Public Class MonthCalendarAdv
        Public Property AnnuallyMarkedDates As Date() = New Date() {}
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property CalendarDimensions As Size = New Size(1, 1)
        Public Property ClearButtonVisible As Boolean
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property DisplayMonth As Date
        Public Property FirstDayOfWeek As System.DayOfWeek
        Public Property MarkedDates As Date() = New Date() {}
        Public Property MonthlyMarkedDates As Date() = New Date() {}
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property TodayButtonVisible As Boolean
        Public Property WeeklyMarkedDays As System.DayOfWeek() = New System.DayOfWeek() {}
    End Class

End Namespace
