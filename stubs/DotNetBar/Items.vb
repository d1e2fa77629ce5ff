' Stand-in for DevComponents DotNetBar, written from the program's callers: the items that the
' forms put into ItemPanel.Items, SuperTabControl.Tabs and ButtonX.SubItems. An item that a
' form must show (label, text box, combo box, check box, colour button) keeps a plain WinForms
' control as its View, which ItemPanel lays out.

Namespace DevComponents.DotNetBar

    ''' <summary>The items of a container (ItemPanel.Items, Tabs, SubItems).</summary>
    Public Class SubItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)

        Private ReadOnly m_Changed As Action
        Private m_Adding As Boolean

        Friend Sub New(ByVal changed As Action)
            m_Changed = changed
        End Sub

        Public Sub AddRange(ByVal items As BaseItem())
            m_Adding = True
            Try
                For Each it As BaseItem In items
                    Add(it)
                Next
            Finally
                m_Adding = False
            End Try
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If Not m_Adding AndAlso m_Changed IsNot Nothing Then m_Changed()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As BaseItem)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component

        Private m_Text As String = ""
        Private m_Enabled As Boolean = True

        Public Event Click As EventHandler

        Public Property Name As String = ""
        ''' <summary>
        ''' Only held here, so nothing is shared; in DotNetBar a global item passes its property
        ''' changes on to the other items with the same Name.
        ''' </summary>
        Public Property GlobalItem As Boolean = True
        Public Property Tag As Object

        ''' <summary>The control that shows the item in an ItemPanel, or Nothing.</summary>
        Friend Overridable ReadOnly Property View As Control
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>Called when Text changes, so that the owner can redraw.</summary>
        Friend Changed As Action

        Public Overridable Property Text As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = If(value, "")
                If View IsNot Nothing Then View.Text = m_Text
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                If View IsNot Nothing Then Return View.Enabled
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Enabled = value
                If View IsNot Nothing Then View.Enabled = value
            End Set
        End Property

        Protected Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub RaiseClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso View IsNot Nothing Then View.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A command item; under ButtonX.SubItems it is an entry of the drop-down menu.</summary>
    Public Class ButtonItem
        Inherits BaseItem
    End Class

    Public Class LabelItem
        Inherits BaseItem

        Private ReadOnly m_Label As New Label With {.AutoSize = True}

        Friend Overrides ReadOnly Property View As Control
            Get
                Return m_Label
            End Get
        End Property

        Public Property ForeColor As Color
            Get
                Return m_Label.ForeColor
            End Get
            Set(ByVal value As Color)
                m_Label.ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A caption with an editable text box.</summary>
    Public Class TextBoxItem
        Inherits BaseItem

        Private ReadOnly m_Panel As New Panel
        Private ReadOnly m_Caption As New Label With {.AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly m_Box As New TextBox With {.Dock = DockStyle.Fill}

        Public Sub New()
            m_Panel.Height = m_Box.PreferredHeight
            m_Panel.Controls.Add(m_Box)
            m_Panel.Controls.Add(m_Caption)
        End Sub

        Friend Overrides ReadOnly Property View As Control
            Get
                Return m_Panel
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_Box.Text
            End Get
            Set(ByVal value As String)
                m_Box.Text = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_Caption.Text
            End Get
            Set(ByVal value As String)
                m_Caption.Text = value
            End Set
        End Property

        Public Property AlwaysShowCaption As Boolean = True

        Public Property TextAlign As HorizontalAlignment
            Get
                Return m_Box.TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                m_Box.TextAlign = value
            End Set
        End Property

        ''' <summary>
        ''' Only held, and no watermark is drawn on the box; in DotNetBar the watermark text of the
        ''' text box is drawn in this colour while the box is empty.
        ''' </summary>
        Public Property WatermarkColor As Color
    End Class

    ''' <summary>A caption with an editable combo box that keeps any typed text.</summary>
    Public Class ComboBoxItem
        Inherits BaseItem

        Private ReadOnly m_Panel As New Panel
        Private ReadOnly m_Caption As New Label With {.AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly m_Combo As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDown}

        Public Sub New()
            m_Panel.Height = m_Combo.PreferredHeight
            m_Panel.Controls.Add(m_Combo)
            m_Panel.Controls.Add(m_Caption)
        End Sub

        Friend Overrides ReadOnly Property View As Control
            Get
                Return m_Panel
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_Combo.Text
            End Get
            Set(ByVal value As String)
                m_Combo.Text = value
            End Set
        End Property

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return m_Combo.Items
            End Get
        End Property

        Public Property Caption As String
            Get
                Return m_Caption.Text
            End Get
            Set(ByVal value As String)
                m_Caption.Text = value
            End Set
        End Property

        Public Property AlwaysShowCaption As Boolean = True

        Public Property DropDownHeight As Integer
            Get
                Return m_Combo.DropDownHeight
            End Get
            Set(ByVal value As Integer)
                m_Combo.DropDownHeight = value
            End Set
        End Property

        ''' <summary>
        ''' Only held, and the combo box keeps its own item height; in DotNetBar this sets the
        ''' height of each entry in the list.
        ''' </summary>
        Public Property ItemHeight As Integer
    End Class

    Public Class CheckBoxChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem

        Private WithEvents m_Box As New CheckBox With {.AutoSize = True}

        Public Event CheckedChanged(ByVal sender As Object, ByVal e As CheckBoxChangeEventArgs)

        Friend Overrides ReadOnly Property View As Control
            Get
                Return m_Box
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return m_Box.Checked
            End Get
            Set(ByVal value As Boolean)
                m_Box.Checked = value
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return m_Box.ForeColor
            End Get
            Set(ByVal value As Color)
                m_Box.ForeColor = value
            End Set
        End Property

        Private Sub m_Box_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_Box.CheckedChanged
            RaiseEvent CheckedChanged(Me, New CheckBoxChangeEventArgs)
        End Sub
    End Class

    ''' <summary>Hosts a control that the form already placed in the ItemPanel.</summary>
    Public Class ControlContainerItem
        Inherits BaseItem

        ''' <summary>
        ''' Setting Control only stores it, and the stub neither parents, places nor sizes it;
        ''' AllowItemResize and MenuVisibility are ignored too. In DotNetBar the item itself hosts
        ''' and lays out this control.
        ''' </summary>
        Public Property Control As Control
        Public Property AllowItemResize As Boolean
        Public Property MenuVisibility As eMenuVisibility
    End Class

    ''' <summary>A tab of a SuperTabControl; AttachedControl is the panel shown while it is selected.</summary>
    Public Class SuperTabItem
        Inherits BaseItem

        Public Property AttachedControl As Control
    End Class

    ''' <summary>The close/menu boxes of a tab strip; only named, never shown.</summary>
    Public Class SuperTabControlBox
        Inherits BaseItem

        Public ReadOnly Property CloseBox As New BaseItem
        Public ReadOnly Property MenuBox As New BaseItem
        Public ReadOnly Property SubItems As New SubItemsCollection(Nothing)
    End Class

    ''' <summary>A button that shows and picks a colour. Click is raised when the button is
    ''' pressed; SelectedColorChanged whenever SelectedColor changes, by the user or by code.</summary>
    Public Class ColorPickerDropDown
        Inherits ButtonItem

        Private WithEvents m_Button As New Button
        Private m_Color As Color = Color.Empty

        Public Event SelectedColorChanged As EventHandler

        Friend Overrides ReadOnly Property View As Control
            Get
                Return m_Button
            End Get
        End Property

        Public Property SubItemsExpandWidth As Integer

        Public Property SelectedColor As Color
            Get
                Return m_Color
            End Get
            Set(ByVal value As Color)
                If value = m_Color Then Exit Property
                m_Color = value
                m_Button.Invalidate()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Lets the user pick a colour; OK sets SelectedColor.</summary>
        Public Sub DisplayMoreColorsDialog()
            Using dlg As New ColorDialog
                If Not m_Color.IsEmpty Then dlg.Color = m_Color
                If dlg.ShowDialog(m_Button.FindForm()) = DialogResult.OK Then
                    SelectedColor = dlg.Color
                End If
            End Using
        End Sub

        Private Sub m_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Button.Click
            OnClick(e)
        End Sub

        Private Sub m_Button_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles m_Button.Paint
            If m_Color.IsEmpty Then Exit Sub
            Dim size As Integer = Math.Max(4, m_Button.Height - 10)
            Dim r As New Rectangle(5, (m_Button.Height - size) \ 2, size, size)
            Using b As New SolidBrush(m_Color)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, r)
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>An entry of a ComboBoxEx; the list shows its Text.</summary>
    Public Class ComboItem
        Inherits Component

        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
