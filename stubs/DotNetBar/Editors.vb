' Stand-in for DevComponents DotNetBar, written from the program's callers: the input editors
' (IntegerInput, DateTimeInput). IntegerInput is a NumericUpDown with an Integer Value and a
' wide default range; DateTimeInput is a DateTimePicker.

Namespace DevComponents.Editors

    Public Class IntegerInput
        Inherits NumericUpDown

        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property FocusHighlightEnabled As Boolean
        Public Property ShowUpDown As Boolean

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
            ' Mono docks the text box (Controls(1)) over the whole width, under the spin buttons, where
            ' right-aligned digits hide; in front, it is docked after them, beside them.
            Controls(1).BringToFront()
        End Sub

        ''' <summary>The value; one outside MinValue..MaxValue is brought into range.</summary>
        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal value As Integer)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, value))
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

        Private m_Alignment As eHorizontalAlignment

        Public Property InputHorizontalAlignment As eHorizontalAlignment
            Get
                Return m_Alignment
            End Get
            Set(ByVal value As eHorizontalAlignment)
                m_Alignment = value
                If value = eHorizontalAlignment.Right Then TextAlign = HorizontalAlignment.Right
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public Property AllowEmptyState As Boolean
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public Property DisabledBackColor As Color
        Public Property FocusHighlightEnabled As Boolean
        Public Property IsInputReadOnly As Boolean
        Public Property IsPopupCalendarOpen As Boolean
        Public ReadOnly Property MonthCalendar As New MonthCalendarAdv
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle

        ''' <summary>A time alone (CDate("10:30"), day 0001-01-01) keeps its time on the earliest day the picker holds.</summary>
        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                If value < MinDate Then value = MinDate.Date.Add(value.TimeOfDay)
                MyBase.Value = value
            End Set
        End Property

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return If(MyBase.Format = DateTimePickerFormat.Custom, eDateTimePickerFormat.Custom, eDateTimePickerFormat.Long)
            End Get
            Set(ByVal value As eDateTimePickerFormat)
                ' a CustomFormat the designer gives (set before Format) is the one shown and edited
                MyBase.Format = If(value = eDateTimePickerFormat.Custom OrElse CustomFormat <> "", DateTimePickerFormat.Custom, DateTimePickerFormat.Long)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
