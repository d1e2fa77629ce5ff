<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BillItemEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.Button1 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5 = New DevComponents.DotNetBar.ButtonX()
        Me.Button4 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button7 = New DevComponents.DotNetBar.ButtonX()
        Me.Button6 = New DevComponents.DotNetBar.ButtonX()
        Me.Button2 = New DevComponents.DotNetBar.ButtonX()
        Me.Button3 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LabelT2 = New System.Windows.Forms.Label()
        Me.LabelT1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ButtonM4 = New DevComponents.DotNetBar.ButtonX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxT1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBoxT2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonM1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonM2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonM3 = New DevComponents.DotNetBar.ButtonX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxT3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelT4 = New System.Windows.Forms.Label()
        Me.LabelT3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonM5 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelT5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButtonM6 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelP1 = New System.Windows.Forms.Label()
        Me.Button8 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.CausesValidation = False
        Me.Button1.FocusCuesEnabled = False
        Me.Button1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button1.Location = New System.Drawing.Point(334, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button1.Size = New System.Drawing.Size(65, 65)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button1.Symbol = ChrW(&HF00D)
        Me.Button1.TabIndex = 0
        Me.Button1.TabStop = False
        Me.Button1.Text = "关闭"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 565)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1068, 85)
        Me.Panel1.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5.CausesValidation = False
        Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button5.FocusCuesEnabled = False
        Me.Button5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button5.Location = New System.Drawing.Point(91, 10)
        Me.Button5.Name = "Button5"
        Me.Button5.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button5.Size = New System.Drawing.Size(65, 65)
        Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button5.Symbol = ChrW(&HF058)
        Me.Button5.TabIndex = 6
        Me.Button5.TabStop = False
        Me.Button5.Text = "叫起"
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.CausesValidation = False
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button4.FocusCuesEnabled = False
        Me.Button4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button4.Location = New System.Drawing.Point(12, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button4.Size = New System.Drawing.Size(65, 65)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button4.Symbol = ChrW(&HF05E)
        Me.Button4.TabIndex = 5
        Me.Button4.TabStop = False
        Me.Button4.Text = "缓菜"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(653, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(415, 84)
        Me.Panel3.TabIndex = 3
        '
        'Button7
        '
        Me.Button7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button7.CausesValidation = False
        Me.Button7.FocusCuesEnabled = False
        Me.Button7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button7.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button7.Location = New System.Drawing.Point(6, 9)
        Me.Button7.Name = "Button7"
        Me.Button7.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button7.Size = New System.Drawing.Size(65, 65)
        Me.Button7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button7.Symbol = ChrW(&HF0A1)
        Me.Button7.TabIndex = 4
        Me.Button7.TabStop = False
        Me.Button7.Text = "整单说明"
        '
        'Button6
        '
        Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6.CausesValidation = False
        Me.Button6.FocusCuesEnabled = False
        Me.Button6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button6.Location = New System.Drawing.Point(252, 9)
        Me.Button6.Name = "Button6"
        Me.Button6.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button6.Size = New System.Drawing.Size(65, 65)
        Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button6.Symbol = ChrW(&HF0C7)
        Me.Button6.TabIndex = 3
        Me.Button6.TabStop = False
        Me.Button6.Text = "保存"
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.CausesValidation = False
        Me.Button2.FocusCuesEnabled = False
        Me.Button2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button2.Location = New System.Drawing.Point(88, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button2.Size = New System.Drawing.Size(65, 65)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button2.Symbol = ChrW(&HF017)
        Me.Button2.TabIndex = 2
        Me.Button2.TabStop = False
        Me.Button2.Text = "催菜"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.CausesValidation = False
        Me.Button3.FocusCuesEnabled = False
        Me.Button3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button3.Location = New System.Drawing.Point(170, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button3.Size = New System.Drawing.Size(65, 65)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button3.Symbol = ChrW(&HF014)
        Me.Button3.TabIndex = 1
        Me.Button3.TabStop = False
        Me.Button3.Text = "退菜"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1068, 1)
        Me.Panel2.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.LabelT1)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1068, 46)
        Me.Panel4.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.LabelT2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(901, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(167, 45)
        Me.Panel6.TabIndex = 6
        '
        'LabelT2
        '
        Me.LabelT2.AutoSize = True
        Me.LabelT2.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT2.ForeColor = System.Drawing.Color.Red
        Me.LabelT2.Location = New System.Drawing.Point(15, 14)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(95, 26)
        Me.LabelT2.TabIndex = 5
        Me.LabelT2.Text = "256元/份"
        '
        'LabelT1
        '
        Me.LabelT1.AutoSize = True
        Me.LabelT1.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(7, 14)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(140, 26)
        Me.LabelT1.TabIndex = 4
        Me.LabelT1.Text = "鱼香肉丝套餐A"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 45)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1068, 1)
        Me.Panel5.TabIndex = 3
        '
        'ButtonM4
        '
        Me.ButtonM4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM4.CausesValidation = False
        Me.ButtonM4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM4.FocusCuesEnabled = False
        Me.ButtonM4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM4.Location = New System.Drawing.Point(375, 161)
        Me.ButtonM4.Name = "ButtonM4"
        Me.ButtonM4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM4.Size = New System.Drawing.Size(96, 32)
        Me.ButtonM4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM4.Symbol = ChrW(&HF019)
        Me.ButtonM4.SymbolSize = 13.0!
        Me.ButtonM4.TabIndex = 4
        Me.ButtonM4.TabStop = False
        Me.ButtonM4.Text = "重量确认"
        Me.ButtonM4.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 21)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "单价："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 165)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "数量："
        '
        'TextBoxT1
        '
        '
        '
        '
        Me.TextBoxT1.Border.Class = "TextBoxBorder"
        Me.TextBoxT1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT1.FocusHighlightEnabled = True
        Me.TextBoxT1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxT1.Location = New System.Drawing.Point(80, 111)
        Me.TextBoxT1.Name = "TextBoxT1"
        Me.TextBoxT1.PreventEnterBeep = True
        Me.TextBoxT1.Size = New System.Drawing.Size(97, 29)
        Me.TextBoxT1.TabIndex = 7
        Me.TextBoxT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxT2
        '
        '
        '
        '
        Me.TextBoxT2.Border.Class = "TextBoxBorder"
        Me.TextBoxT2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT2.FocusHighlightEnabled = True
        Me.TextBoxT2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxT2.Location = New System.Drawing.Point(80, 162)
        Me.TextBoxT2.Name = "TextBoxT2"
        Me.TextBoxT2.PreventEnterBeep = True
        Me.TextBoxT2.Size = New System.Drawing.Size(97, 29)
        Me.TextBoxT2.TabIndex = 8
        Me.TextBoxT2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonM1
        '
        Me.ButtonM1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM1.CausesValidation = False
        Me.ButtonM1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM1.FocusCuesEnabled = False
        Me.ButtonM1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM1.Location = New System.Drawing.Point(190, 109)
        Me.ButtonM1.Name = "ButtonM1"
        Me.ButtonM1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM1.Size = New System.Drawing.Size(77, 32)
        Me.ButtonM1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM1.Symbol = ChrW(&HF02B)
        Me.ButtonM1.SymbolSize = 13.0!
        Me.ButtonM1.TabIndex = 9
        Me.ButtonM1.TabStop = False
        Me.ButtonM1.Text = "免单"
        '
        'ButtonM2
        '
        Me.ButtonM2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM2.CausesValidation = False
        Me.ButtonM2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM2.FocusCuesEnabled = False
        Me.ButtonM2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM2.Location = New System.Drawing.Point(190, 161)
        Me.ButtonM2.Name = "ButtonM2"
        Me.ButtonM2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM2.Size = New System.Drawing.Size(77, 32)
        Me.ButtonM2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM2.Symbol = ChrW(&HF067)
        Me.ButtonM2.SymbolSize = 13.0!
        Me.ButtonM2.TabIndex = 10
        Me.ButtonM2.TabStop = False
        '
        'ButtonM3
        '
        Me.ButtonM3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM3.CausesValidation = False
        Me.ButtonM3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM3.FocusCuesEnabled = False
        Me.ButtonM3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM3.Location = New System.Drawing.Point(282, 161)
        Me.ButtonM3.Name = "ButtonM3"
        Me.ButtonM3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM3.Size = New System.Drawing.Size(77, 32)
        Me.ButtonM3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM3.Symbol = ChrW(&HF068)
        Me.ButtonM3.SymbolSize = 13.0!
        Me.ButtonM3.TabIndex = 11
        Me.ButtonM3.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 21)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "说明："
        '
        'TextBoxT3
        '
        '
        '
        '
        Me.TextBoxT3.Border.Class = "TextBoxBorder"
        Me.TextBoxT3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxT3.FocusHighlightEnabled = True
        Me.TextBoxT3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxT3.Location = New System.Drawing.Point(80, 215)
        Me.TextBoxT3.Name = "TextBoxT3"
        Me.TextBoxT3.PreventEnterBeep = True
        Me.TextBoxT3.Size = New System.Drawing.Size(391, 29)
        Me.TextBoxT3.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 305)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 21)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "点单："
        '
        'LabelT4
        '
        Me.LabelT4.AutoSize = True
        Me.LabelT4.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT4.Location = New System.Drawing.Point(78, 305)
        Me.LabelT4.Name = "LabelT4"
        Me.LabelT4.Size = New System.Drawing.Size(278, 21)
        Me.LabelT4.TabIndex = 14
        Me.LabelT4.Text = "2017-07-07 15:36     历时 1小时32分"
        '
        'LabelT3
        '
        Me.LabelT3.AutoSize = True
        Me.LabelT3.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT3.ForeColor = System.Drawing.Color.Red
        Me.LabelT3.Location = New System.Drawing.Point(78, 268)
        Me.LabelT3.Name = "LabelT3"
        Me.LabelT3.Size = New System.Drawing.Size(74, 21)
        Me.LabelT3.TabIndex = 13
        Me.LabelT3.Text = "临时点单"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(26, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 21)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "状态："
        '
        'ButtonM5
        '
        Me.ButtonM5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM5.CausesValidation = False
        Me.ButtonM5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM5.FocusCuesEnabled = False
        Me.ButtonM5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM5.Location = New System.Drawing.Point(81, 335)
        Me.ButtonM5.Name = "ButtonM5"
        Me.ButtonM5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM5.Size = New System.Drawing.Size(100, 32)
        Me.ButtonM5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM5.Symbol = ChrW(&HF1DA)
        Me.ButtonM5.SymbolSize = 13.0!
        Me.ButtonM5.TabIndex = 16
        Me.ButtonM5.TabStop = False
        Me.ButtonM5.Text = "结束计时"
        '
        'LabelT5
        '
        Me.LabelT5.AutoSize = True
        Me.LabelT5.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT5.Location = New System.Drawing.Point(84, 71)
        Me.LabelT5.Name = "LabelT5"
        Me.LabelT5.Size = New System.Drawing.Size(58, 21)
        Me.LabelT5.TabIndex = 17
        Me.LabelT5.Text = "单价："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(26, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 21)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "类型："
        '
        'ButtonM6
        '
        Me.ButtonM6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM6.CausesValidation = False
        Me.ButtonM6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM6.FocusCuesEnabled = False
        Me.ButtonM6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM6.Location = New System.Drawing.Point(477, 213)
        Me.ButtonM6.Name = "ButtonM6"
        Me.ButtonM6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonM6.Size = New System.Drawing.Size(77, 32)
        Me.ButtonM6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonM6.Symbol = ChrW(&HF0E5)
        Me.ButtonM6.SymbolSize = 13.0!
        Me.ButtonM6.TabIndex = 19
        Me.ButtonM6.TabStop = False
        Me.ButtonM6.Text = "做法"
        '
        'LabelP1
        '
        Me.LabelP1.AutoSize = True
        Me.LabelP1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelP1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelP1.Location = New System.Drawing.Point(371, 71)
        Me.LabelP1.Name = "LabelP1"
        Me.LabelP1.Size = New System.Drawing.Size(90, 21)
        Me.LabelP1.TabIndex = 20
        Me.LabelP1.Text = "套餐内项目"
        '
        'Button8
        '
        Me.Button8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button8.CausesValidation = False
        Me.Button8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button8.FocusCuesEnabled = False
        Me.Button8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button8.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button8.Location = New System.Drawing.Point(169, 10)
        Me.Button8.Name = "Button8"
        Me.Button8.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.Button8.Size = New System.Drawing.Size(65, 65)
        Me.Button8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button8.Symbol = ChrW(&HF014)
        Me.Button8.TabIndex = 7
        Me.Button8.TabStop = False
        Me.Button8.Text = "整桌退菜"
        '
        'BillItemEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LabelP1)
        Me.Controls.Add(Me.ButtonM6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelT5)
        Me.Controls.Add(Me.ButtonM5)
        Me.Controls.Add(Me.LabelT3)
        Me.Controls.Add(Me.LabelT4)
        Me.Controls.Add(Me.TextBoxT3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonM3)
        Me.Controls.Add(Me.ButtonM2)
        Me.Controls.Add(Me.ButtonM1)
        Me.Controls.Add(Me.ButtonM4)
        Me.Controls.Add(Me.TextBoxT2)
        Me.Controls.Add(Me.TextBoxT1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Name = "BillItemEdit"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(1076, 654)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LabelT2 As System.Windows.Forms.Label
    Friend WithEvents LabelT1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxT1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxT2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonM1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxT3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelT4 As System.Windows.Forms.Label
    Friend WithEvents LabelT3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonM5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents Button7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonM6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelP1 As System.Windows.Forms.Label
    Friend WithEvents Button8 As DevComponents.DotNetBar.ButtonX

End Class
