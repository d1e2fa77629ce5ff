<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBillEditBook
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxA4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ButtonA4 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.Label1 = New System.Windows.Forms.Label
        Me.IntegerInput1 = New DevComponents.Editors.IntegerInput
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LabelB7 = New System.Windows.Forms.Label
        Me.LabelB4 = New System.Windows.Forms.Label
        Me.LabelB2 = New System.Windows.Forms.Label
        Me.LabelB3 = New System.Windows.Forms.Label
        Me.LabelB1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Panel1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTimePicker1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.LabelB7)
        Me.Panel1.Controls.Add(Me.LabelB4)
        Me.Panel1.Controls.Add(Me.LabelB2)
        Me.Panel1.Controls.Add(Me.LabelB3)
        Me.Panel1.Controls.Add(Me.LabelB1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBoxA4)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.IntegerInput1)
        Me.Panel1.Controls.Add(Me.TextBoxA1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(494, 458)
        Me.Panel1.TabIndex = 17
        '
        'ComboBox1
        '
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 17
        Me.ComboBox1.Location = New System.Drawing.Point(96, 149)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(137, 23)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox1.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 14)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "服务员："
        '
        'TextBoxA4
        '
        '
        '
        '
        Me.TextBoxA4.Border.Class = "TextBoxBorder"
        Me.TextBoxA4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA4.FocusHighlightEnabled = True
        Me.TextBoxA4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA4.Location = New System.Drawing.Point(96, 276)
        Me.TextBoxA4.Name = "TextBoxA4"
        Me.TextBoxA4.PreventEnterBeep = True
        Me.TextBoxA4.Size = New System.Drawing.Size(296, 23)
        Me.TextBoxA4.TabIndex = 33
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.ButtonA4)
        Me.Panel10.Controls.Add(Me.ButtonA3)
        Me.Panel10.Controls.Add(Me.ButtonA2)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.ButtonA1)
        Me.Panel10.Location = New System.Drawing.Point(45, 323)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(424, 107)
        Me.Panel10.TabIndex = 34
        '
        'ButtonA4
        '
        Me.ButtonA4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA4.CausesValidation = False
        Me.ButtonA4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA4.FocusCuesEnabled = False
        Me.ButtonA4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA4.Location = New System.Drawing.Point(333, 20)
        Me.ButtonA4.Name = "ButtonA4"
        Me.ButtonA4.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA4.Size = New System.Drawing.Size(70, 70)
        Me.ButtonA4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA4.Symbol = ChrW(&HF045)
        Me.ButtonA4.SymbolSize = 15.0!
        Me.ButtonA4.TabIndex = 35
        Me.ButtonA4.TabStop = False
        Me.ButtonA4.Text = "关闭"
        '
        'ButtonA3
        '
        Me.ButtonA3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA3.CausesValidation = False
        Me.ButtonA3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA3.FocusCuesEnabled = False
        Me.ButtonA3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA3.Location = New System.Drawing.Point(229, 20)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA3.Size = New System.Drawing.Size(70, 70)
        Me.ButtonA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA3.Symbol = ChrW(&HF00D)
        Me.ButtonA3.SymbolSize = 15.0!
        Me.ButtonA3.TabIndex = 34
        Me.ButtonA3.TabStop = False
        Me.ButtonA3.Text = "取消预订"
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.CausesValidation = False
        Me.ButtonA2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA2.FocusCuesEnabled = False
        Me.ButtonA2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA2.Location = New System.Drawing.Point(125, 20)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA2.Size = New System.Drawing.Size(70, 70)
        Me.ButtonA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA2.Symbol = ChrW(&HF044)
        Me.ButtonA2.SymbolSize = 15.0!
        Me.ButtonA2.TabIndex = 33
        Me.ButtonA2.TabStop = False
        Me.ButtonA2.Text = "接待"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(424, 1)
        Me.Panel11.TabIndex = 8
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.CausesValidation = False
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonA1.FocusCuesEnabled = False
        Me.ButtonA1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA1.Location = New System.Drawing.Point(21, 20)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA1.Size = New System.Drawing.Size(70, 70)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA1.Symbol = ChrW(&HF0C7)
        Me.ButtonA1.SymbolSize = 15.0!
        Me.ButtonA1.TabIndex = 30
        Me.ButtonA1.TabStop = False
        Me.ButtonA1.Text = "保存"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 233)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "预到时间："
        '
        'IntegerInput1
        '
        '
        '
        '
        Me.IntegerInput1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.IntegerInput1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IntegerInput1.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.IntegerInput1.FocusHighlightEnabled = True
        Me.IntegerInput1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.IntegerInput1.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Right
        Me.IntegerInput1.Location = New System.Drawing.Point(96, 110)
        Me.IntegerInput1.MaxValue = 1000
        Me.IntegerInput1.MinValue = 0
        Me.IntegerInput1.Name = "IntegerInput1"
        Me.IntegerInput1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IntegerInput1.ShowUpDown = True
        Me.IntegerInput1.Size = New System.Drawing.Size(63, 23)
        Me.IntegerInput1.TabIndex = 5
        Me.IntegerInput1.Value = 1
        '
        'TextBoxA1
        '
        '
        '
        '
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.FocusHighlightEnabled = True
        Me.TextBoxA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA1.Location = New System.Drawing.Point(96, 187)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.PreventEnterBeep = True
        Me.TextBoxA1.Size = New System.Drawing.Size(208, 23)
        Me.TextBoxA1.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(50, 280)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "备注："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(50, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "人数："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(50, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "宾客："
        '
        'LabelB7
        '
        Me.LabelB7.AutoSize = True
        Me.LabelB7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB7.Location = New System.Drawing.Point(285, 69)
        Me.LabelB7.Name = "LabelB7"
        Me.LabelB7.Size = New System.Drawing.Size(77, 14)
        Me.LabelB7.TabIndex = 46
        Me.LabelB7.Text = "班次：早餐"
        '
        'LabelB4
        '
        Me.LabelB4.AutoSize = True
        Me.LabelB4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB4.Location = New System.Drawing.Point(92, 43)
        Me.LabelB4.Name = "LabelB4"
        Me.LabelB4.Size = New System.Drawing.Size(53, 19)
        Me.LabelB4.TabIndex = 45
        Me.LabelB4.Text = "8202"
        '
        'LabelB2
        '
        Me.LabelB2.AutoSize = True
        Me.LabelB2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB2.Location = New System.Drawing.Point(50, 69)
        Me.LabelB2.Name = "LabelB2"
        Me.LabelB2.Size = New System.Drawing.Size(77, 14)
        Me.LabelB2.TabIndex = 44
        Me.LabelB2.Text = "班次：早餐"
        '
        'LabelB3
        '
        Me.LabelB3.AutoSize = True
        Me.LabelB3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB3.Location = New System.Drawing.Point(287, 48)
        Me.LabelB3.Name = "LabelB3"
        Me.LabelB3.Size = New System.Drawing.Size(161, 14)
        Me.LabelB3.TabIndex = 43
        Me.LabelB3.Text = "开单：2017-07-02 12:25"
        '
        'LabelB1
        '
        Me.LabelB1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB1.Location = New System.Drawing.Point(268, 21)
        Me.LabelB1.Name = "LabelB1"
        Me.LabelB1.Size = New System.Drawing.Size(158, 14)
        Me.LabelB1.TabIndex = 42
        Me.LabelB1.Text = "No.TY01A1707020001"
        Me.LabelB1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(150, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 25)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "预订信息"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(50, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "桌台："
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel2.Location = New System.Drawing.Point(36, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 1)
        Me.Panel2.TabIndex = 48
        '
        'DateTimePicker1
        '
        '
        '
        '
        Me.DateTimePicker1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTimePicker1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimePicker1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTimePicker1.ButtonDropDown.Visible = True
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTimePicker1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimePicker1.IsPopupCalendarOpen = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(96, 228)
        '
        '
        '
        Me.DateTimePicker1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimePicker1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimePicker1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTimePicker1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTimePicker1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimePicker1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTimePicker1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTimePicker1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTimePicker1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTimePicker1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTimePicker1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTimePicker1.MonthCalendar.TodayButtonVisible = True
        Me.DateTimePicker1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(208, 26)
        Me.DateTimePicker1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTimePicker1.TabIndex = 112
        Me.DateTimePicker1.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'frmBillEditBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 458)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBillEditBook"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预订信息"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTimePicker1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxA4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonA2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IntegerInput1 As DevComponents.Editors.IntegerInput
    Friend WithEvents TextBoxA1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelB7 As System.Windows.Forms.Label
    Friend WithEvents LabelB4 As System.Windows.Forms.Label
    Friend WithEvents LabelB2 As System.Windows.Forms.Label
    Friend WithEvents LabelB3 As System.Windows.Forms.Label
    Friend WithEvents LabelB1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
End Class
