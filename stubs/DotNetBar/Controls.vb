' Stand-in for DevComponents DotNetBar, written from the program's callers: the plain controls
' (buttons, labels, text boxes, combo boxes, check boxes, progress bar, on-screen keyboard).
' Each one is the WinForms control it behaves like; the appearance members are kept and
' ignored.

Namespace DevComponents.DotNetBar

    ''' <summary>A Button with a Checked state. Clicks toggle Checked only when AutoCheckOnClick
    ''' is set. With TabStop = False it does not take the focus when clicked (keypad buttons).
    ''' SubItems, when present, drop down as a menu from the arrow part at the right.</summary>
    Public Class ButtonX
        Inherits Button
        Implements IButtonControl

        Private m_Checked As Boolean
        Private m_ArrowPressed As Boolean

        Public Event CheckedChanged As EventHandler

        Public Property AutoCheckOnClick As Boolean
        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property Shape As ShapeDescriptor
        Public Property FocusCuesEnabled As Boolean = True
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        ''' <summary>
        ''' Tooltip is only stored: no tip appears on hover here, as it does for DotNetBar's
        ''' ButtonX.
        ''' </summary>
        Public Property Tooltip As String = ""
        Public Property SubItemsExpandWidth As Integer = 14
        Public ReadOnly Property SubItems As New SubItemsCollection(Nothing)

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(ByVal value As Boolean)
                If value = m_Checked Then Exit Property
                m_Checked = value
                Invalidate()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnTabStopChanged(ByVal e As EventArgs)
            SetStyle(ControlStyles.Selectable, TabStop)
            MyBase.OnTabStopChanged(e)
        End Sub

        ''' <summary>Clicks the button from code, whether or not it can take the focus.</summary>
        Public Shadows Sub PerformClick() Implements IButtonControl.PerformClick
            If Enabled AndAlso Visible Then OnClick(EventArgs.Empty)
        End Sub

        Private Property IButtonControl_DialogResult As DialogResult Implements IButtonControl.DialogResult
            Get
                Return DialogResult
            End Get
            Set(ByVal value As DialogResult)
                DialogResult = value
            End Set
        End Property

        Private Sub IButtonControl_NotifyDefault(ByVal value As Boolean) Implements IButtonControl.NotifyDefault
            NotifyDefault(value)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            m_ArrowPressed = SubItems.Count > 0 AndAlso e.X >= Width - SubItemsExpandWidth
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If m_ArrowPressed Then
                m_ArrowPressed = False
                ShowSubItems()
                Exit Sub
            End If
            If AutoCheckOnClick Then Checked = Not Checked
            MyBase.OnClick(e)
        End Sub

        Private Sub ShowSubItems()
            Dim menu As New ContextMenuStrip
            For Each it As BaseItem In SubItems
                Dim item As BaseItem = it
                menu.Items.Add(it.Text, Nothing, Sub(s, a) item.RaiseClick())
            Next
            AddHandler menu.Closed, Sub(s, a) BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_Checked Then
                Using p As New Pen(SystemColors.Highlight, 3)
                    e.Graphics.DrawRectangle(p, 2, 2, Width - 5, Height - 5)
                End Using
            End If
            If SubItems.Count > 0 Then
                Dim x As Integer = Width - SubItemsExpandWidth
                Dim cx As Integer = x + SubItemsExpandWidth \ 2
                Dim cy As Integer = Height \ 2
                e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
                e.Graphics.FillPolygon(Brushes.Black, New Point() {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 3)})
            End If
        End Sub
    End Class

    Public Class LabelX
        Inherits Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ImagePosition As eImagePosition
        Public Property ImageTextSpacing As Integer
        Public Property Style As eDotNetBarStyle
        Public Property Symbol As String = ""
        Public Property SymbolColor As Color

        ''' <summary>
        ''' Only the horizontal part is modelled: the setter always centres the text vertically, and
        ''' the getter gives Near for any TextAlign outside the middle row, such as TopCenter.
        ''' DotNetBar keeps the vertical placement apart in TextLineAlignment.
        ''' </summary>
        Public Property TextAlignment As StringAlignment
            Get
                Select Case TextAlign
                    Case ContentAlignment.MiddleCenter : Return StringAlignment.Center
                    Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                    Case Else : Return StringAlignment.Near
                End Select
            End Get
            Set(ByVal value As StringAlignment)
                Select Case value
                    Case StringAlignment.Center : TextAlign = ContentAlignment.MiddleCenter
                    Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                    Case Else : TextAlign = ContentAlignment.MiddleLeft
                End Select
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
        Public Property DisabledBackColor As Color
        Public Property FocusHighlightColor As Color
        Public Property FocusHighlightEnabled As Boolean
        ''' <summary>
        ''' PreventEnterBeep is ignored, so Enter in a single-line box behaves as in a plain
        ''' TextBox, without the beep suppression DotNetBar applies when it is set.
        ''' </summary>
        Public Property PreventEnterBeep As Boolean
        Public Property WatermarkColor As Color
        ''' <summary>
        ''' WatermarkText is kept and never shown: an empty box stays blank here, where DotNetBar
        ''' draws the watermark text in it.
        ''' </summary>
        Public Property WatermarkText As String = ""
    End Class

    ''' <summary>A ComboBox. The forms ask for owner drawing, which they never do themselves,
    ''' so DrawMode is kept and ignored and the list draws its items normally; so is ItemHeight,
    ''' as a normal list's rows take the font's height (Mono draws no text in a row too low for it).</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Public Shadows Property DrawMode As DrawMode = DrawMode.Normal
        Public Shadows Property ItemHeight As Integer
        Public Property AutoItemHeight As Boolean
        Public Property FocusHighlightEnabled As Boolean
        Public Property Images As ImageList
        Public Property Style As eDotNetBarStyle
        Public Property WatermarkColor As Color
        Public Property WatermarkText As String = ""
    End Class

    ''' <summary>A CheckBox. With CheckBoxStyle = RadioButton it is a radio button: checking it
    ''' (by click or code) unchecks its radio-style CheckBoxX siblings, and clicking a checked one
    ''' leaves it checked.</summary>
    Public Class CheckBoxX
        Inherits CheckBox

        Private m_CheckBoxStyle As eCheckBoxStyle

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        ''' <summary>
        ''' CheckValue is a plain stored value here and is not linked to Checked; in DotNetBar it
        ''' follows the check state, and setting it checks or unchecks the box.
        ''' </summary>
        Public Property CheckValue As Object
        Public Property FocusCuesEnabled As Boolean = True
        Public Property Style As eDotNetBarStyle

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property

        Public Property CheckBoxPosition As eCheckBoxPosition
            Get
                Return If(CheckAlign = ContentAlignment.MiddleRight, eCheckBoxPosition.Right, eCheckBoxPosition.Left)
            End Get
            Set(ByVal value As eCheckBoxPosition)
                CheckAlign = If(value = eCheckBoxPosition.Right, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            End Set
        End Property

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return m_CheckBoxStyle
            End Get
            Set(ByVal value As eCheckBoxStyle)
                m_CheckBoxStyle = value
                AutoCheck = (value <> eCheckBoxStyle.RadioButton)
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property IsRadio As Boolean
            Get
                Return m_CheckBoxStyle = eCheckBoxStyle.RadioButton
            End Get
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If IsRadio Then Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If IsRadio AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    Dim other As CheckBoxX = TryCast(c, CheckBoxX)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.IsRadio Then other.Checked = False
                Next
            End If
        End Sub

        ' A radio-style box draws a round mark over the square one.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not IsRadio Then Exit Sub
            Dim size As Integer = 13
            Dim x As Integer = If(CheckAlign = ContentAlignment.MiddleRight, Width - size - 1, 0)
            Dim r As New Rectangle(x, (Height - size) \ 2, size, size)
            Using b As New SolidBrush(If(BackColor = Color.Transparent AndAlso Parent IsNot Nothing, Parent.BackColor, BackColor))
                e.Graphics.FillRectangle(b, Rectangle.Inflate(r, 1, 1))
            End Using
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.FillEllipse(SystemBrushes.Window, r)
            e.Graphics.DrawEllipse(SystemPens.ControlDarkDark, r)
            If Checked Then e.Graphics.FillEllipse(SystemBrushes.ControlText, Rectangle.Inflate(r, -3, -3))
        End Sub
    End Class

    Public Class ProgressBarX
        Inherits ProgressBar

        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Keyboard

    ''' <summary>An on-screen keyboard. A pressed key is typed into the focused control through
    ''' SendKeys; the keyboard itself never takes the focus.</summary>
    Public Class KeyboardControl
        Inherits Control

        ''' <summary>
        ''' A fixed layout with no Shift, Caps or symbol keys, so KeyText always types letters in
        ''' lower case; DotNetBar's keyboard has Shift and symbol layouts.
        ''' </summary>
        Private Shared ReadOnly s_Rows As String()() = {
            New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "Back"},
            New String() {"Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P"},
            New String() {"A", "S", "D", "F", "G", "H", "J", "K", "L", "Enter"},
            New String() {"Z", "X", "C", "V", "B", "N", "M", ".", "Space"}}

        Private m_Pressed As String

        Public Property ColorTable As VirtualKeyboardColorTable
        Public Property IsTopBarVisible As Boolean
        Public Property Renderer As FlatStyleRenderer

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            TabStop = False
            BackColor = Color.FromArgb(48, 48, 48)
        End Sub

        ' Yields each key with its rectangle; a row's keys share the width evenly.
        Private Iterator Function KeyRects() As IEnumerable(Of KeyValuePair(Of String, Rectangle))
            Dim rowH As Integer = Math.Max(1, (ClientSize.Height - 4) \ s_Rows.Length)
            For i As Integer = 0 To s_Rows.Length - 1
                Dim row As String() = s_Rows(i)
                Dim keyW As Integer = Math.Max(1, (ClientSize.Width - 4) \ row.Length)
                For j As Integer = 0 To row.Length - 1
                    Yield New KeyValuePair(Of String, Rectangle)(row(j), New Rectangle(2 + j * keyW + 2, 2 + i * rowH + 2, keyW - 4, rowH - 4))
                Next
            Next
        End Function

        ' The SendKeys text typed by a key.
        Private Shared Function KeyText(ByVal key As String) As String
            Select Case key
                Case "Back" : Return "{BACKSPACE}"
                Case "Enter" : Return "{ENTER}"
                Case "Space" : Return " "
                Case Else : Return key.ToLowerInvariant()
            End Select
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For Each k In KeyRects()
                If k.Value.Contains(e.Location) Then
                    m_Pressed = k.Key
                    Invalidate()
                    SendKeys.Send(KeyText(k.Key))
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_Pressed = Nothing
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                For Each k In KeyRects()
                    Dim face As Color = If(k.Key = m_Pressed, Color.FromArgb(16, 161, 81), Color.FromArgb(80, 80, 88))
                    Using b As New SolidBrush(face)
                        e.Graphics.FillRectangle(b, k.Value)
                    End Using
                    e.Graphics.DrawString(k.Key, Font, Brushes.White, k.Value, sf)
                Next
            End Using
        End Sub
    End Class

End Namespace
