<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllBillRate
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.B7 = New DevComponents.DotNetBar.ButtonX()
        Me.B4 = New DevComponents.DotNetBar.ButtonX()
        Me.BC = New DevComponents.DotNetBar.ButtonX()
        Me.B0 = New DevComponents.DotNetBar.ButtonX()
        Me.B9 = New DevComponents.DotNetBar.ButtonX()
        Me.BP = New DevComponents.DotNetBar.ButtonX()
        Me.B3 = New DevComponents.DotNetBar.ButtonX()
        Me.B5 = New DevComponents.DotNetBar.ButtonX()
        Me.B6 = New DevComponents.DotNetBar.ButtonX()
        Me.BS = New DevComponents.DotNetBar.ButtonX()
        Me.B2 = New DevComponents.DotNetBar.ButtonX()
        Me.B1 = New DevComponents.DotNetBar.ButtonX()
        Me.B8 = New DevComponents.DotNetBar.ButtonX()
        Me.TextBoxR = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ItemPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.B7)
        Me.Panel1.Controls.Add(Me.B4)
        Me.Panel1.Controls.Add(Me.BC)
        Me.Panel1.Controls.Add(Me.B0)
        Me.Panel1.Controls.Add(Me.B9)
        Me.Panel1.Controls.Add(Me.BP)
        Me.Panel1.Controls.Add(Me.B3)
        Me.Panel1.Controls.Add(Me.B5)
        Me.Panel1.Controls.Add(Me.B6)
        Me.Panel1.Controls.Add(Me.BS)
        Me.Panel1.Controls.Add(Me.B2)
        Me.Panel1.Controls.Add(Me.B1)
        Me.Panel1.Controls.Add(Me.B8)
        Me.Panel1.Location = New System.Drawing.Point(32, 105)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 275)
        Me.Panel1.TabIndex = 43
        '
        'B7
        '
        Me.B7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B7.CausesValidation = False
        Me.B7.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B7.FocusCuesEnabled = False
        Me.B7.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B7.Location = New System.Drawing.Point(3, 3)
        Me.B7.Name = "B7"
        Me.B7.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B7.Size = New System.Drawing.Size(67, 49)
        Me.B7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B7.TabIndex = 37
        Me.B7.TabStop = False
        Me.B7.Text = "7"
        '
        'B4
        '
        Me.B4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B4.CausesValidation = False
        Me.B4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B4.FocusCuesEnabled = False
        Me.B4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B4.Location = New System.Drawing.Point(3, 60)
        Me.B4.Name = "B4"
        Me.B4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B4.Size = New System.Drawing.Size(67, 49)
        Me.B4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B4.TabIndex = 37
        Me.B4.TabStop = False
        Me.B4.Text = "4"
        '
        'BC
        '
        Me.BC.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BC.CausesValidation = False
        Me.BC.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BC.FocusCuesEnabled = False
        Me.BC.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BC.Location = New System.Drawing.Point(3, 231)
        Me.BC.Name = "BC"
        Me.BC.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.BC.Size = New System.Drawing.Size(213, 42)
        Me.BC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.BC.TabIndex = 40
        Me.BC.TabStop = False
        Me.BC.Text = "清空"
        '
        'B0
        '
        Me.B0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B0.CausesValidation = False
        Me.B0.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B0.FocusCuesEnabled = False
        Me.B0.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B0.Location = New System.Drawing.Point(3, 174)
        Me.B0.Name = "B0"
        Me.B0.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B0.Size = New System.Drawing.Size(67, 49)
        Me.B0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B0.TabIndex = 31
        Me.B0.TabStop = False
        Me.B0.Text = "0"
        '
        'B9
        '
        Me.B9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B9.CausesValidation = False
        Me.B9.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B9.FocusCuesEnabled = False
        Me.B9.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B9.Location = New System.Drawing.Point(149, 3)
        Me.B9.Name = "B9"
        Me.B9.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B9.Size = New System.Drawing.Size(67, 49)
        Me.B9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B9.TabIndex = 39
        Me.B9.TabStop = False
        Me.B9.Text = "9"
        '
        'BP
        '
        Me.BP.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BP.CausesValidation = False
        Me.BP.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BP.FocusCuesEnabled = False
        Me.BP.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BP.Location = New System.Drawing.Point(76, 174)
        Me.BP.Name = "BP"
        Me.BP.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.BP.Size = New System.Drawing.Size(67, 49)
        Me.BP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.BP.TabIndex = 32
        Me.BP.TabStop = False
        Me.BP.Text = "."
        '
        'B3
        '
        Me.B3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B3.CausesValidation = False
        Me.B3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B3.FocusCuesEnabled = False
        Me.B3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B3.Location = New System.Drawing.Point(149, 117)
        Me.B3.Name = "B3"
        Me.B3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B3.Size = New System.Drawing.Size(67, 49)
        Me.B3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B3.TabIndex = 36
        Me.B3.TabStop = False
        Me.B3.Text = "3"
        '
        'B5
        '
        Me.B5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B5.CausesValidation = False
        Me.B5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B5.FocusCuesEnabled = False
        Me.B5.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B5.Location = New System.Drawing.Point(76, 60)
        Me.B5.Name = "B5"
        Me.B5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B5.Size = New System.Drawing.Size(67, 49)
        Me.B5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B5.TabIndex = 38
        Me.B5.TabStop = False
        Me.B5.Text = "5"
        '
        'B6
        '
        Me.B6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B6.CausesValidation = False
        Me.B6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B6.FocusCuesEnabled = False
        Me.B6.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B6.Location = New System.Drawing.Point(149, 60)
        Me.B6.Name = "B6"
        Me.B6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B6.Size = New System.Drawing.Size(67, 49)
        Me.B6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B6.TabIndex = 39
        Me.B6.TabStop = False
        Me.B6.Text = "6"
        '
        'BS
        '
        Me.BS.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BS.CausesValidation = False
        Me.BS.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.BS.FocusCuesEnabled = False
        Me.BS.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BS.Location = New System.Drawing.Point(149, 174)
        Me.BS.Name = "BS"
        Me.BS.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.BS.Size = New System.Drawing.Size(67, 49)
        Me.BS.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.BS.Symbol = ChrW(&HF060)
        Me.BS.TabIndex = 33
        Me.BS.TabStop = False
        '
        'B2
        '
        Me.B2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B2.CausesValidation = False
        Me.B2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B2.FocusCuesEnabled = False
        Me.B2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B2.Location = New System.Drawing.Point(76, 117)
        Me.B2.Name = "B2"
        Me.B2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B2.Size = New System.Drawing.Size(67, 49)
        Me.B2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B2.TabIndex = 35
        Me.B2.TabStop = False
        Me.B2.Text = "2"
        '
        'B1
        '
        Me.B1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B1.CausesValidation = False
        Me.B1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B1.FocusCuesEnabled = False
        Me.B1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B1.Location = New System.Drawing.Point(3, 117)
        Me.B1.Name = "B1"
        Me.B1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B1.Size = New System.Drawing.Size(67, 49)
        Me.B1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B1.TabIndex = 34
        Me.B1.TabStop = False
        Me.B1.Text = "1"
        '
        'B8
        '
        Me.B8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.B8.CausesValidation = False
        Me.B8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.B8.FocusCuesEnabled = False
        Me.B8.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.B8.Location = New System.Drawing.Point(76, 3)
        Me.B8.Name = "B8"
        Me.B8.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B8.Size = New System.Drawing.Size(67, 49)
        Me.B8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.B8.TabIndex = 38
        Me.B8.TabStop = False
        Me.B8.Text = "8"
        '
        'TextBoxR
        '
        '
        '
        '
        Me.TextBoxR.Border.Class = "TextBoxBorder"
        Me.TextBoxR.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxR.FocusHighlightEnabled = True
        Me.TextBoxR.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxR.Location = New System.Drawing.Point(109, 56)
        Me.TextBoxR.Name = "TextBoxR"
        Me.TextBoxR.PreventEnterBeep = True
        Me.TextBoxR.Size = New System.Drawing.Size(139, 29)
        Me.TextBoxR.TabIndex = 44
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2.Location = New System.Drawing.Point(22, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 36)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "取消 ESC"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1.Location = New System.Drawing.Point(22, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 36)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button1.TabIndex = 46
        Me.Button1.Text = "确定 F1"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ItemPanel1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.Controls.Add(Me.Panel2)
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel1.Location = New System.Drawing.Point(9, 9)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(294, 403)
        Me.ItemPanel1.TabIndex = 47
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabelT1)
        Me.Panel2.Controls.Add(Me.TextBoxR)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(286, 398)
        Me.Panel2.TabIndex = 49
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "实收金额："
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel2
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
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
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Controls.Add(Me.Panel3)
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel2.Location = New System.Drawing.Point(312, 9)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(144, 403)
        Me.ItemPanel2.TabIndex = 48
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Location = New System.Drawing.Point(3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 398)
        Me.Panel3.TabIndex = 50
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel3
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(25, 16)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(90, 21)
        Me.LabelT1.TabIndex = 50
        Me.LabelT1.Text = "实收金额："
        '
        'frmAllBillRate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 420)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAllBillRate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "整单抹零"
        Me.Panel1.ResumeLayout(False)
        Me.ItemPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ItemPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents B7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BP As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BS As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxR As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
End Class
