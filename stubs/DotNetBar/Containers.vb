' Stand-in for DevComponents DotNetBar, written from the program's callers: the containers
' (ItemPanel, SuperTabControl and its panels).

Namespace DevComponents.DotNetBar

    ''' <summary>A Panel that also holds items. Items that have a view (labels, text boxes,
    ''' combo boxes, check boxes, the colour button) are shown one under the other; a
    ''' ControlContainerItem's control is already a child of the panel and stays where it is.</summary>
    Public Class ItemPanel
        Inherits Panel

        Public ReadOnly Property Items As SubItemsCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property ItemSpacing As Integer
        ''' <summary>
        ''' LayoutOrientation is kept and ignored: OnLayout always stacks the items top to bottom,
        ''' while DotNetBar's ItemPanel lines them up side by side when the orientation is
        ''' horizontal.
        ''' </summary>
        Public Property LayoutOrientation As eOrientation
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            Items = New SubItemsCollection(AddressOf ItemsChanged)
        End Sub

        Private Sub ItemsChanged()
            For Each it As BaseItem In Items
                Dim v As Control = it.View
                If v IsNot Nothing AndAlso v.Parent IsNot Me Then Controls.Add(v)
            Next
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim x As Integer = BackgroundStyle.PaddingLeft + 2
            Dim y As Integer = BackgroundStyle.PaddingTop + 2
            Dim w As Integer = Math.Max(10, ClientSize.Width - x - BackgroundStyle.PaddingRight - 2)
            For Each it As BaseItem In Items
                Dim v As Control = it.View
                If v Is Nothing Then Continue For
                v.SetBounds(x, y, w, v.Height)
                y += v.Height + ItemSpacing
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Carries no data in this stub, whereas DotNetBar's version gives the previously and newly
    ''' selected tab.
    ''' </summary>
    Public Class SuperTabStripSelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>A page of a SuperTabControl; shown while its tab is selected.</summary>
    Public Class SuperTabControlPanel
        Inherits Panel

        Public Property TabItem As SuperTabItem
        Public Property ColorSchemeStyle As eDotNetBarStyle
    End Class

    ''' <summary>A tab host: a strip of tabs (at the top or the left) and, beside it, the
    ''' AttachedControl of the selected tab; the other tabs' controls are hidden. Clicking a tab
    ''' selects it and raises SelectedTabChanged. A SelectedTabIndex set before the tabs exist is
    ''' kept until they do.</summary>
    Public Class SuperTabControl
        Inherits Control
        Implements ISupportInitialize

        Private m_Selected As SuperTabItem
        Private m_PendingIndex As Integer = -1
        Private m_Initializing As Boolean

        Public Event SelectedTabChanged(ByVal sender As Object, ByVal e As SuperTabStripSelectedTabChangedEventArgs)

        Public ReadOnly Property Tabs As SubItemsCollection
        ''' <summary>
        ''' ControlBox is kept, but its close and menu boxes are never drawn or handled here, unlike
        ''' DotNetBar.
        ''' </summary>
        Public ReadOnly Property ControlBox As New SuperTabControlBox
        Public Property FixedTabSize As Size
        ''' <summary>
        ''' ReorderTabsEnabled is ignored: tabs cannot be dragged to a new place here, as DotNetBar
        ''' allows when it is True.
        ''' </summary>
        Public Property ReorderTabsEnabled As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabFont As Font
        Public Property TabStyle As eSuperTabStyle
        Public Property TabVerticalSpacing As Integer

        Private m_TabAlignment As eTabStripAlignment

        Public Sub New()
            Tabs = New SubItemsCollection(AddressOf TabsChanged)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property TabAlignment As eTabStripAlignment
            Get
                Return m_TabAlignment
            End Get
            Set(ByVal value As eTabStripAlignment)
                m_TabAlignment = value
                StripChanged()
            End Set
        End Property

        Public Property SelectedTab As SuperTabItem
            Get
                Return m_Selected
            End Get
            Set(ByVal value As SuperTabItem)
                If value Is Nothing OrElse Not Tabs.Contains(value) Then Exit Property
                SelectTab(value)
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                If m_Selected Is Nothing Then Return m_PendingIndex
                Return Tabs.IndexOf(m_Selected)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Tabs.Count AndAlso TypeOf Tabs(value) Is SuperTabItem Then
                    SelectTab(DirectCast(Tabs(value), SuperTabItem))
                Else
                    m_PendingIndex = value
                End If
            End Set
        End Property

        Private Sub SelectTab(ByVal tab As SuperTabItem)
            m_PendingIndex = -1
            If tab Is m_Selected Then Exit Sub
            m_Selected = tab
            UpdatePanels()
            Invalidate()
            If Not m_Initializing Then RaiseEvent SelectedTabChanged(Me, New SuperTabStripSelectedTabChangedEventArgs)
        End Sub

        Private Sub TabsChanged()
            For Each it As BaseItem In Tabs
                it.Changed = AddressOf StripChanged
            Next
            If m_Selected Is Nothing OrElse Not Tabs.Contains(m_Selected) Then
                m_Selected = Nothing
                Dim index As Integer = If(m_PendingIndex >= 0 AndAlso m_PendingIndex < Tabs.Count, m_PendingIndex, 0)
                If index < Tabs.Count AndAlso TypeOf Tabs(index) Is SuperTabItem Then
                    SelectTab(DirectCast(Tabs(index), SuperTabItem))
                End If
            End If
            StripChanged()
        End Sub

        ' Shows the selected tab's control and hides the others'.
        Private Sub UpdatePanels()
            For Each it As BaseItem In Tabs
                Dim tab As SuperTabItem = TryCast(it, SuperTabItem)
                If tab IsNot Nothing AndAlso tab.AttachedControl IsNot Nothing Then
                    tab.AttachedControl.Visible = (tab Is m_Selected)
                End If
            Next
        End Sub

        Private Sub StripChanged()
            PerformLayout()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
            UpdatePanels()
            StripChanged()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            UpdatePanels()
        End Sub

        ' Size of one tab: the fixed size, or larger to fit the longest text.
        Private Function TabSize() As Size
            Dim f As Font = If(SelectedTabFont, If(TabFont, Font))
            Dim w As Integer = FixedTabSize.Width
            Dim h As Integer = Math.Max(FixedTabSize.Height, f.Height + 10)
            For Each it As BaseItem In Tabs
                w = Math.Max(w, TextRenderer.MeasureText(it.Text, f).Width + 16)
            Next
            Return New Size(w, h)
        End Function

        Private Function StripSize() As Integer
            Dim s As Size = TabSize()
            ' Only Left is treated apart: a Right or Bottom alignment puts the strip along the top
            ' here, unlike DotNetBar, which places it on that side.
            Return If(m_TabAlignment = eTabStripAlignment.Left, s.Width + 2, s.Height + 2)
        End Function

        Private Function TabRect(ByVal index As Integer) As Rectangle
            Dim s As Size = TabSize()
            If m_TabAlignment = eTabStripAlignment.Left Then
                Return New Rectangle(1, 1 + index * (s.Height + TabVerticalSpacing), s.Width, s.Height)
            End If
            Return New Rectangle(1 + index * s.Width, 1, s.Width, s.Height)
        End Function

        ''' <summary>The area beside the tab strip, where the panels are docked.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim strip As Integer = StripSize()
                If m_TabAlignment = eTabStripAlignment.Left Then
                    Return New Rectangle(strip, 0, Math.Max(0, ClientSize.Width - strip), ClientSize.Height)
                End If
                Return New Rectangle(0, strip, ClientSize.Width, Math.Max(0, ClientSize.Height - strip))
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For i As Integer = 0 To Tabs.Count - 1
                If TabRect(i).Contains(e.Location) AndAlso TypeOf Tabs(i) Is SuperTabItem Then
                    SelectTab(DirectCast(Tabs(i), SuperTabItem))
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.ControlDark)
            For i As Integer = 0 To Tabs.Count - 1
                Dim r As Rectangle = TabRect(i)
                Dim selected As Boolean = Tabs(i) Is m_Selected
                g.FillRectangle(If(selected, SystemBrushes.Window, SystemBrushes.Control), r)
                g.DrawRectangle(SystemPens.ControlDarkDark, r)
                Dim f As Font = If(selected, If(SelectedTabFont, If(TabFont, Font)), If(TabFont, Font))
                TextRenderer.DrawText(g, Tabs(i).Text, f, r, SystemColors.ControlText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            Next
        End Sub
    End Class

End Namespace
