<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemListEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.CheckBox8 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox2 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox3 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox5 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox6 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox7 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox9 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox12 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox11 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox10 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.CheckBox4 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New DevComponents.DotNetBar.ButtonX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.ItemPanel5 = New DevComponents.DotNetBar.ItemPanel()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanel3 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBoxP4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxP3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxP2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxP1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxX11 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxX10 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxT4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxT3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxT1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxT2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxX9 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboBoxEx1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.TextBoxX8 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX6 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxX1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1.SuspendLayout()
        Me.ItemPanel5.SuspendLayout()
        Me.ItemPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.BackgroundStyle.PaddingLeft = 15
        Me.ItemPanel2.BackgroundStyle.PaddingRight = 15
        Me.ItemPanel2.BackgroundStyle.PaddingTop = 10
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CheckBox8, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox5, Me.CheckBox6, Me.CheckBox7, Me.CheckBox9, Me.CheckBox12, Me.CheckBox11, Me.CheckBox10, Me.CheckBox4})
        Me.ItemPanel2.ItemSpacing = 5
        Me.ItemPanel2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel2.Location = New System.Drawing.Point(348, 45)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(123, 346)
        Me.ItemPanel2.TabIndex = 8
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'CheckBox8
        '
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Text = "收银项目"
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "使用有效"
        '
        'CheckBox2
        '
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "允许折扣"
        '
        'CheckBox3
        '
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Text = "计时项目"
        '
        'CheckBox5
        '
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Text = "库存管理"
        '
        'CheckBox6
        '
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Text = "参与积分"
        '
        'CheckBox7
        '
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Text = "销售改价"
        '
        'CheckBox9
        '
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Text = "重量确认"
        '
        'CheckBox12
        '
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Text = "推荐菜品"
        '
        'CheckBox11
        '
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Text = "允许微信点单"
        '
        'CheckBox10
        '
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Text = "点单显示确认"
        '
        'CheckBox4
        '
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Text = "连续添加"
        Me.CheckBox4.TextColor = System.Drawing.Color.Blue
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(110, 391)
        Me.Panel1.TabIndex = 10
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button3.Location = New System.Drawing.Point(20, 305)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 28)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "更改类型"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button2.Location = New System.Drawing.Point(20, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 28)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "取消 ESC"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.Button1.Location = New System.Drawing.Point(20, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 28)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "保存 F1"
        '
        'ItemPanel5
        '
        '
        '
        '
        Me.ItemPanel5.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel5.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel5.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel5.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel5.ContainerControlProcessDialogKey = True
        Me.ItemPanel5.Controls.Add(Me.Panel1)
        Me.ItemPanel5.DragDropSupport = True
        Me.ItemPanel5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel5.Location = New System.Drawing.Point(513, 8)
        Me.ItemPanel5.Name = "ItemPanel5"
        Me.ItemPanel5.Size = New System.Drawing.Size(124, 549)
        Me.ItemPanel5.TabIndex = 11
        Me.ItemPanel5.Text = "ItemPanel5"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel1
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemPanel3
        '
        '
        '
        '
        Me.ItemPanel3.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel3.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel3.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel3.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel3.ContainerControlProcessDialogKey = True
        Me.ItemPanel3.Controls.Add(Me.Panel2)
        Me.ItemPanel3.DragDropSupport = True
        Me.ItemPanel3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel3.Location = New System.Drawing.Point(8, 8)
        Me.ItemPanel3.Name = "ItemPanel3"
        Me.ItemPanel3.Size = New System.Drawing.Size(496, 549)
        Me.ItemPanel3.TabIndex = 0
        Me.ItemPanel3.Text = "ItemPanel3"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ButtonX2)
        Me.Panel2.Controls.Add(Me.TextBoxP4)
        Me.Panel2.Controls.Add(Me.TextBoxP3)
        Me.Panel2.Controls.Add(Me.TextBoxP2)
        Me.Panel2.Controls.Add(Me.TextBoxP1)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.ButtonX1)
        Me.Panel2.Controls.Add(Me.TextBoxX11)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.TextBoxX10)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.TextBoxX9)
        Me.Panel2.Controls.Add(Me.ComboBoxEx2)
        Me.Panel2.Controls.Add(Me.ComboBoxEx1)
        Me.Panel2.Controls.Add(Me.ItemPanel2)
        Me.Panel2.Controls.Add(Me.TextBoxX8)
        Me.Panel2.Controls.Add(Me.TextBoxX7)
        Me.Panel2.Controls.Add(Me.TextBoxX6)
        Me.Panel2.Controls.Add(Me.TextBoxX5)
        Me.Panel2.Controls.Add(Me.TextBoxX4)
        Me.Panel2.Controls.Add(Me.TextBoxX3)
        Me.Panel2.Controls.Add(Me.TextBoxX2)
        Me.Panel2.Controls.Add(Me.TextBoxX1)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(483, 528)
        Me.Panel2.TabIndex = 13
        '
        'TextBoxP4
        '
        Me.TextBoxP4.Border.Class = "TextBoxBorder"
        Me.TextBoxP4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP4.FocusHighlightEnabled = True
        Me.TextBoxP4.Location = New System.Drawing.Point(256, 173)
        Me.TextBoxP4.Name = "TextBoxP4"
        Me.TextBoxP4.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxP4.TabIndex = 30
        Me.TextBoxP4.WatermarkColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxP4.WatermarkText = "会员价4"
        '
        'TextBoxP3
        '
        Me.TextBoxP3.Border.Class = "TextBoxBorder"
        Me.TextBoxP3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP3.FocusHighlightEnabled = True
        Me.TextBoxP3.Location = New System.Drawing.Point(192, 173)
        Me.TextBoxP3.Name = "TextBoxP3"
        Me.TextBoxP3.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxP3.TabIndex = 29
        Me.TextBoxP3.WatermarkColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxP3.WatermarkText = "会员价3"
        '
        'TextBoxP2
        '
        Me.TextBoxP2.Border.Class = "TextBoxBorder"
        Me.TextBoxP2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP2.FocusHighlightEnabled = True
        Me.TextBoxP2.Location = New System.Drawing.Point(128, 173)
        Me.TextBoxP2.Name = "TextBoxP2"
        Me.TextBoxP2.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxP2.TabIndex = 28
        Me.TextBoxP2.WatermarkColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxP2.WatermarkText = "会员价2"
        '
        'TextBoxP1
        '
        Me.TextBoxP1.Border.Class = "TextBoxBorder"
        Me.TextBoxP1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP1.FocusHighlightEnabled = True
        Me.TextBoxP1.Location = New System.Drawing.Point(64, 173)
        Me.TextBoxP1.Name = "TextBoxP1"
        Me.TextBoxP1.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxP1.TabIndex = 27
        Me.TextBoxP1.WatermarkColor = System.Drawing.SystemColors.ActiveBorder
        Me.TextBoxP1.WatermarkText = "会员价1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(26, 177)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "会员:"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(227, 338)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(91, 24)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX1.TabIndex = 2
        Me.ButtonX1.Text = "维护项目图片"
        '
        'TextBoxX11
        '
        Me.TextBoxX11.Border.Class = "TextBoxBorder"
        Me.TextBoxX11.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX11.Enabled = False
        Me.TextBoxX11.FocusHighlightEnabled = True
        Me.TextBoxX11.Location = New System.Drawing.Point(64, 339)
        Me.TextBoxX11.Name = "TextBoxX11"
        Me.TextBoxX11.Size = New System.Drawing.Size(157, 21)
        Me.TextBoxX11.TabIndex = 25
        Me.TextBoxX11.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX11.WatermarkText = "规格型号"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(26, 343)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "图片:"
        '
        'TextBoxX10
        '
        Me.TextBoxX10.Border.Class = "TextBoxBorder"
        Me.TextBoxX10.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX10.FocusHighlightEnabled = True
        Me.TextBoxX10.Location = New System.Drawing.Point(256, 207)
        Me.TextBoxX10.Name = "TextBoxX10"
        Me.TextBoxX10.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxX10.TabIndex = 23
        Me.TextBoxX10.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX10.WatermarkText = "销售提成"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxT4)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.TextBoxT3)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TextBoxT1)
        Me.GroupBox1.Controls.Add(Me.TextBoxT2)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(64, 402)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(407, 121)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "计时消费项目"
        '
        'TextBoxT4
        '
        Me.TextBoxT4.Border.Class = "TextBoxBorder"
        Me.TextBoxT4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT4.FocusHighlightEnabled = True
        Me.TextBoxT4.Location = New System.Drawing.Point(179, 87)
        Me.TextBoxT4.Name = "TextBoxT4"
        Me.TextBoxT4.Size = New System.Drawing.Size(49, 21)
        Me.TextBoxT4.TabIndex = 11
        Me.TextBoxT4.WatermarkColor = System.Drawing.SystemColors.Control
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(231, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "元"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(40, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 12)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "每超过一个加收单位加收"
        '
        'TextBoxT3
        '
        Me.TextBoxT3.Border.Class = "TextBoxBorder"
        Me.TextBoxT3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT3.FocusHighlightEnabled = True
        Me.TextBoxT3.Location = New System.Drawing.Point(179, 56)
        Me.TextBoxT3.Name = "TextBoxT3"
        Me.TextBoxT3.Size = New System.Drawing.Size(49, 21)
        Me.TextBoxT3.TabIndex = 8
        Me.TextBoxT3.WatermarkColor = System.Drawing.SystemColors.Control
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(231, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(113, 12)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "分钟为一个加收单位"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(52, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 12)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "超过起租时间后每超过"
        '
        'TextBoxT1
        '
        Me.TextBoxT1.Border.Class = "TextBoxBorder"
        Me.TextBoxT1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT1.FocusHighlightEnabled = True
        Me.TextBoxT1.Location = New System.Drawing.Point(178, 24)
        Me.TextBoxT1.Name = "TextBoxT1"
        Me.TextBoxT1.Size = New System.Drawing.Size(49, 21)
        Me.TextBoxT1.TabIndex = 5
        Me.TextBoxT1.WatermarkColor = System.Drawing.SystemColors.Control
        '
        'TextBoxT2
        '
        Me.TextBoxT2.Border.Class = "TextBoxBorder"
        Me.TextBoxT2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT2.FocusHighlightEnabled = True
        Me.TextBoxT2.Location = New System.Drawing.Point(87, 24)
        Me.TextBoxT2.Name = "TextBoxT2"
        Me.TextBoxT2.Size = New System.Drawing.Size(49, 21)
        Me.TextBoxT2.TabIndex = 4
        Me.TextBoxT2.WatermarkColor = System.Drawing.SystemColors.Control
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(230, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "分钟内不收费"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(139, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "分钟，"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "起租时间为"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(146, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(329, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "对于库存项目，如有库存单据生成请勿更改编号、名称、单位"
        '
        'TextBoxX9
        '
        Me.TextBoxX9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxX9.Border.Class = "TextBoxBorder"
        Me.TextBoxX9.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX9.FocusHighlightEnabled = True
        Me.TextBoxX9.Location = New System.Drawing.Point(145, 141)
        Me.TextBoxX9.Name = "TextBoxX9"
        Me.TextBoxX9.ReadOnly = True
        Me.TextBoxX9.Size = New System.Drawing.Size(173, 21)
        Me.TextBoxX9.TabIndex = 19
        Me.TextBoxX9.WatermarkColor = System.Drawing.SystemColors.Control
        Me.TextBoxX9.WatermarkText = "库存平均价格"
        '
        'ComboBoxEx2
        '
        Me.ComboBoxEx2.DisplayMember = "Text"
        Me.ComboBoxEx2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx2.FormattingEnabled = True
        Me.ComboBoxEx2.ItemHeight = 15
        Me.ComboBoxEx2.Location = New System.Drawing.Point(64, 109)
        Me.ComboBoxEx2.Name = "ComboBoxEx2"
        Me.ComboBoxEx2.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxEx2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ComboBoxEx2.TabIndex = 3
        Me.ComboBoxEx2.WatermarkColor = System.Drawing.Color.LightGray
        Me.ComboBoxEx2.WatermarkText = "计量单位"
        '
        'ComboBoxEx1
        '
        Me.ComboBoxEx1.DisplayMember = "Text"
        Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx1.Enabled = False
        Me.ComboBoxEx1.FormattingEnabled = True
        Me.ComboBoxEx1.ItemHeight = 15
        Me.ComboBoxEx1.Location = New System.Drawing.Point(64, 306)
        Me.ComboBoxEx1.Name = "ComboBoxEx1"
        Me.ComboBoxEx1.Size = New System.Drawing.Size(190, 21)
        Me.ComboBoxEx1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ComboBoxEx1.TabIndex = 18
        Me.ComboBoxEx1.WatermarkColor = System.Drawing.Color.LightGray
        Me.ComboBoxEx1.WatermarkText = "所属类型"
        '
        'TextBoxX8
        '
        Me.TextBoxX8.Border.Class = "TextBoxBorder"
        Me.TextBoxX8.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX8.FocusHighlightEnabled = True
        Me.TextBoxX8.Location = New System.Drawing.Point(64, 371)
        Me.TextBoxX8.Name = "TextBoxX8"
        Me.TextBoxX8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxX8.Size = New System.Drawing.Size(254, 21)
        Me.TextBoxX8.TabIndex = 8
        Me.TextBoxX8.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX8.WatermarkText = "项目备注描述"
        '
        'TextBoxX7
        '
        Me.TextBoxX7.Border.Class = "TextBoxBorder"
        Me.TextBoxX7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX7.FocusHighlightEnabled = True
        Me.TextBoxX7.Location = New System.Drawing.Point(64, 207)
        Me.TextBoxX7.Name = "TextBoxX7"
        Me.TextBoxX7.Size = New System.Drawing.Size(78, 21)
        Me.TextBoxX7.TabIndex = 5
        Me.TextBoxX7.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX7.WatermarkText = "项目成本"
        '
        'TextBoxX6
        '
        Me.TextBoxX6.Border.Class = "TextBoxBorder"
        Me.TextBoxX6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX6.FocusHighlightEnabled = True
        Me.TextBoxX6.Location = New System.Drawing.Point(64, 141)
        Me.TextBoxX6.Name = "TextBoxX6"
        Me.TextBoxX6.Size = New System.Drawing.Size(78, 21)
        Me.TextBoxX6.TabIndex = 4
        Me.TextBoxX6.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX6.WatermarkText = "销售单价"
        '
        'TextBoxX5
        '
        Me.TextBoxX5.Border.Class = "TextBoxBorder"
        Me.TextBoxX5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX5.FocusHighlightEnabled = True
        Me.TextBoxX5.Location = New System.Drawing.Point(64, 273)
        Me.TextBoxX5.Name = "TextBoxX5"
        Me.TextBoxX5.Size = New System.Drawing.Size(190, 21)
        Me.TextBoxX5.TabIndex = 7
        Me.TextBoxX5.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX5.WatermarkText = "条形码"
        '
        'TextBoxX4
        '
        Me.TextBoxX4.Border.Class = "TextBoxBorder"
        Me.TextBoxX4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX4.FocusHighlightEnabled = True
        Me.TextBoxX4.Location = New System.Drawing.Point(64, 240)
        Me.TextBoxX4.Name = "TextBoxX4"
        Me.TextBoxX4.Size = New System.Drawing.Size(190, 21)
        Me.TextBoxX4.TabIndex = 6
        Me.TextBoxX4.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX4.WatermarkText = "规格型号"
        '
        'TextBoxX3
        '
        Me.TextBoxX3.BackColor = System.Drawing.Color.White
        Me.TextBoxX3.Border.Class = "TextBoxBorder"
        Me.TextBoxX3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX3.Enabled = False
        Me.TextBoxX3.FocusHighlightEnabled = True
        Me.TextBoxX3.Location = New System.Drawing.Point(64, 77)
        Me.TextBoxX3.Name = "TextBoxX3"
        Me.TextBoxX3.Size = New System.Drawing.Size(149, 21)
        Me.TextBoxX3.TabIndex = 12
        Me.TextBoxX3.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX3.WatermarkText = "拼音简码"
        '
        'TextBoxX2
        '
        Me.TextBoxX2.Border.Class = "TextBoxBorder"
        Me.TextBoxX2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX2.FocusHighlightEnabled = True
        Me.TextBoxX2.Location = New System.Drawing.Point(64, 45)
        Me.TextBoxX2.Name = "TextBoxX2"
        Me.TextBoxX2.Size = New System.Drawing.Size(190, 21)
        Me.TextBoxX2.TabIndex = 2
        Me.TextBoxX2.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX2.WatermarkText = "项目名称"
        '
        'TextBoxX1
        '
        Me.TextBoxX1.Border.Class = "TextBoxBorder"
        Me.TextBoxX1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX1.FocusHighlightEnabled = True
        Me.TextBoxX1.Location = New System.Drawing.Point(64, 13)
        Me.TextBoxX1.Name = "TextBoxX1"
        Me.TextBoxX1.Size = New System.Drawing.Size(78, 21)
        Me.TextBoxX1.TabIndex = 1
        Me.TextBoxX1.WatermarkColor = System.Drawing.Color.LightGray
        Me.TextBoxX1.WatermarkText = "项目编号"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(26, 375)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "描述:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 310)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "类型:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 277)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "条码:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "规格:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "成本:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "名称:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "单价:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "单位:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "简码:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "编号:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(196, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "销售提成:"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel2
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 22)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.ButtonX2.Location = New System.Drawing.Point(212, 77)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX2.Size = New System.Drawing.Size(42, 21)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX2.TabIndex = 31
        Me.ButtonX2.Text = "修改"
        '
        'frmItemListEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 564)
        Me.Controls.Add(Me.ItemPanel3)
        Me.Controls.Add(Me.ItemPanel5)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemListEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑消费项目信息"
        Me.Panel1.ResumeLayout(False)
        Me.ItemPanel5.ResumeLayout(False)
        Me.ItemPanel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox3 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox4 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox5 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox6 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox7 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemPanel3 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TextBoxX8 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxX9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBoxT1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxT2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBoxT4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxT3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents CheckBox8 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox9 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents TextBoxX10 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CheckBox10 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents CheckBox11 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxX11 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox12 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents TextBoxP4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxP3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxP2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxP1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
End Class
