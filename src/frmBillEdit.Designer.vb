Partial Class frmBillEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim FlatStyleRenderer1 As DevComponents.DotNetBar.Keyboard.FlatStyleRenderer
        Dim VirtualKeyboardColorTable1 As DevComponents.DotNetBar.Keyboard.VirtualKeyboardColorTable = New DevComponents.DotNetBar.Keyboard.VirtualKeyboardColorTable

        FlatStyleRenderer1 = New DevComponents.DotNetBar.Keyboard.FlatStyleRenderer

        Me.PLeft = New System.Windows.Forms.Panel
        Me.PBillA = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label21 = New System.Windows.Forms.Label
        Me.ButtonBM1 = New DevComponents.DotNetBar.ButtonX
        Me.DateTimePicker1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxA4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxA3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ButtonA3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBoxA2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label1 = New System.Windows.Forms.Label
        Me.IntegerInput1 = New DevComponents.Editors.IntegerInput
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.PBillB = New System.Windows.Forms.Panel
        Me.PBillItem = New System.Windows.Forms.Panel
        Me.ButtonC1 = New DevComponents.DotNetBar.ButtonX
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelB8 = New System.Windows.Forms.Label
        Me.ButtonD1 = New DevComponents.DotNetBar.ButtonX
        Me.LabelB7 = New System.Windows.Forms.Label
        Me.LabelB4 = New System.Windows.Forms.Label
        Me.LabelB2 = New System.Windows.Forms.Label
        Me.LabelB3 = New System.Windows.Forms.Label
        Me.LabelB1 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ButtonB2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonM1 = New DevComponents.DotNetBar.ButtonX
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PRight = New System.Windows.Forms.Panel
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxC7 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label20 = New System.Windows.Forms.Label
        Me.ButtonB7 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB6 = New DevComponents.DotNetBar.ButtonX
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ButtonB5 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB4 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxX17 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxX16 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.TextBoxC6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxC1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxC5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxC4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxC3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBoxC2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.PItem = New System.Windows.Forms.Panel
        Me.Keyboard1 = New DevComponents.DotNetBar.Keyboard.KeyboardControl
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.TimerT = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonPB = New DevComponents.DotNetBar.ButtonX
        Me.PBottom = New System.Windows.Forms.Panel
        Me.LabelBT3 = New System.Windows.Forms.Label
        Me.LabelBT2 = New System.Windows.Forms.Label
        Me.LabelBT1 = New System.Windows.Forms.Label
        Me.LabelBT4 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PTop = New System.Windows.Forms.Panel
        Me.BillItemEdit1 = New TDepartPos.BillItemEdit
        Me.ItemView1 = New TDepartPos.ItemView
        Me.ListView1 = New TDepartPos.ListViewDoubleBuffered
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.BillView1 = New TDepartPos.BillView
        Me.PLeft.SuspendLayout()
        Me.PBillA.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DateTimePicker1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.PBillB.SuspendLayout()
        Me.PBillItem.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PRight.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PItem.SuspendLayout()
        Me.PBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'PLeft
        '
        Me.PLeft.Controls.Add(Me.PBillA)
        Me.PLeft.Controls.Add(Me.PBillB)
        Me.PLeft.Controls.Add(Me.Panel5)
        Me.PLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PLeft.Location = New System.Drawing.Point(0, 15)
        Me.PLeft.Name = "PLeft"
        Me.PLeft.Size = New System.Drawing.Size(393, 717)
        Me.PLeft.TabIndex = 1
        '
        'PBillA
        '
        Me.PBillA.BackColor = System.Drawing.Color.OliveDrab
        Me.PBillA.Controls.Add(Me.Panel1)
        Me.PBillA.Controls.Add(Me.Panel4)
        Me.PBillA.Location = New System.Drawing.Point(7, 8)
        Me.PBillA.Name = "PBillA"
        Me.PBillA.Padding = New System.Windows.Forms.Padding(1)
        Me.PBillA.Size = New System.Drawing.Size(379, 54)
        Me.PBillA.TabIndex = 15
        Me.PBillA.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.ButtonBM1)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBoxA4)
        Me.Panel1.Controls.Add(Me.TextBoxA3)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBoxA2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.IntegerInput1)
        Me.Panel1.Controls.Add(Me.TextBoxA1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(377, 12)
        Me.Panel1.TabIndex = 16
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "Text"
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.ItemHeight = 17
        Me.ComboBox2.Location = New System.Drawing.Point(253, 56)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ComboBox2.TabIndex = 117
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(194, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(63, 14)
        Me.Label21.TabIndex = 116
        Me.Label21.Text = "营销员："
        '
        'ButtonBM1
        '
        Me.ButtonBM1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonBM1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonBM1.Location = New System.Drawing.Point(274, 133)
        Me.ButtonBM1.Name = "ButtonBM1"
        Me.ButtonBM1.Size = New System.Drawing.Size(70, 26)
        Me.ButtonBM1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonBM1.TabIndex = 115
        Me.ButtonBM1.Text = "选择协议"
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
        Me.DateTimePicker1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTimePicker1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTimePicker1.IsInputReadOnly = True
        Me.DateTimePicker1.IsPopupCalendarOpen = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(60, 217)
        '
        '
        '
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
        Me.DateTimePicker1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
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
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 23)
        Me.DateTimePicker1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.DateTimePicker1.TabIndex = 114
        Me.DateTimePicker1.Value = New Date(2001, 1, 1, 12, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 221)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 14)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "预到："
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
        Me.ComboBox1.Location = New System.Drawing.Point(253, 15)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(103, 23)
        Me.ComboBox1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ComboBox1.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(194, 20)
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
        Me.TextBoxA4.Location = New System.Drawing.Point(60, 175)
        Me.TextBoxA4.Name = "TextBoxA4"
        Me.TextBoxA4.PreventEnterBeep = True
        Me.TextBoxA4.Size = New System.Drawing.Size(296, 23)
        Me.TextBoxA4.TabIndex = 33
        '
        'TextBoxA3
        '
        '
        '
        '
        Me.TextBoxA3.Border.Class = "TextBoxBorder"
        Me.TextBoxA3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA3.Enabled = False
        Me.TextBoxA3.FocusHighlightEnabled = True
        Me.TextBoxA3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA3.Location = New System.Drawing.Point(60, 135)
        Me.TextBoxA3.Name = "TextBoxA3"
        Me.TextBoxA3.PreventEnterBeep = True
        Me.TextBoxA3.Size = New System.Drawing.Size(208, 23)
        Me.TextBoxA3.TabIndex = 32
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.ButtonA3)
        Me.Panel10.Controls.Add(Me.ButtonA2)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.ButtonA1)
        Me.Panel10.Location = New System.Drawing.Point(0, 272)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(377, 120)
        Me.Panel10.TabIndex = 34
        '
        'ButtonA3
        '
        Me.ButtonA3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA3.CausesValidation = False
        Me.ButtonA3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA3.FocusCuesEnabled = False
        Me.ButtonA3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA3.Location = New System.Drawing.Point(145, 22)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA3.Size = New System.Drawing.Size(59, 59)
        Me.ButtonA3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonA3.Symbol = ChrW(&HF095)
        Me.ButtonA3.SymbolSize = 15.0!
        Me.ButtonA3.TabIndex = 34
        Me.ButtonA3.TabStop = False
        Me.ButtonA3.Text = "预订单"
        Me.ButtonA3.TextColor = System.Drawing.Color.Blue
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.CausesValidation = False
        Me.ButtonA2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA2.FocusCuesEnabled = False
        Me.ButtonA2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA2.Location = New System.Drawing.Point(239, 24)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA2.Size = New System.Drawing.Size(59, 59)
        Me.ButtonA2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonA2.Symbol = ChrW(&HF044)
        Me.ButtonA2.SymbolSize = 15.0!
        Me.ButtonA2.TabIndex = 33
        Me.ButtonA2.TabStop = False
        Me.ButtonA2.Text = "点单"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(377, 1)
        Me.Panel11.TabIndex = 8
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.CausesValidation = False
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonA1.FocusCuesEnabled = False
        Me.ButtonA1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonA1.Location = New System.Drawing.Point(51, 24)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonA1.Size = New System.Drawing.Size(59, 59)
        Me.ButtonA1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonA1.Symbol = ChrW(&HF0C7)
        Me.ButtonA1.SymbolSize = 15.0!
        Me.ButtonA1.TabIndex = 30
        Me.ButtonA1.TabStop = False
        Me.ButtonA1.Text = "保存"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 14)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "协议："
        '
        'TextBoxA2
        '
        '
        '
        '
        Me.TextBoxA2.Border.Class = "TextBoxBorder"
        Me.TextBoxA2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA2.Enabled = False
        Me.TextBoxA2.FocusHighlightEnabled = True
        Me.TextBoxA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA2.Location = New System.Drawing.Point(60, 96)
        Me.TextBoxA2.Name = "TextBoxA2"
        Me.TextBoxA2.PreventEnterBeep = True
        Me.TextBoxA2.Size = New System.Drawing.Size(208, 23)
        Me.TextBoxA2.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "会员："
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
        Me.IntegerInput1.Location = New System.Drawing.Point(60, 16)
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
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.FocusHighlightEnabled = True
        Me.TextBoxA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA1.Location = New System.Drawing.Point(60, 56)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.PreventEnterBeep = True
        Me.TextBoxA1.Size = New System.Drawing.Size(128, 23)
        Me.TextBoxA1.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(14, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 14)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "备注："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "人数："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "宾客："
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(1, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.Panel4.Size = New System.Drawing.Size(377, 40)
        Me.Panel4.TabIndex = 36
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 38)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(377, 1)
        Me.Panel8.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(125, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 25)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "客单信息"
        '
        'PBillB
        '
        Me.PBillB.BackColor = System.Drawing.Color.OliveDrab
        Me.PBillB.Controls.Add(Me.PBillItem)
        Me.PBillB.Controls.Add(Me.Panel3)
        Me.PBillB.Location = New System.Drawing.Point(6, 69)
        Me.PBillB.Name = "PBillB"
        Me.PBillB.Padding = New System.Windows.Forms.Padding(1)
        Me.PBillB.Size = New System.Drawing.Size(380, 611)
        Me.PBillB.TabIndex = 5
        Me.PBillB.Visible = False
        '
        'PBillItem
        '
        Me.PBillItem.BackColor = System.Drawing.Color.White
        Me.PBillItem.Controls.Add(Me.ButtonC1)
        Me.PBillItem.Controls.Add(Me.ListView1)
        Me.PBillItem.Controls.Add(Me.BillView1)
        Me.PBillItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBillItem.Location = New System.Drawing.Point(1, 100)
        Me.PBillItem.Name = "PBillItem"
        Me.PBillItem.Padding = New System.Windows.Forms.Padding(1)
        Me.PBillItem.Size = New System.Drawing.Size(378, 510)
        Me.PBillItem.TabIndex = 6
        '
        'ButtonC1
        '
        Me.ButtonC1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonC1.BackColor = System.Drawing.Color.White
        Me.ButtonC1.CausesValidation = False
        Me.ButtonC1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonC1.FocusCuesEnabled = False
        Me.ButtonC1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonC1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonC1.Location = New System.Drawing.Point(131, 196)
        Me.ButtonC1.Name = "ButtonC1"
        Me.ButtonC1.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor
        Me.ButtonC1.Size = New System.Drawing.Size(90, 80)
        Me.ButtonC1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonC1.Symbol = ChrW(&HF00D)
        Me.ButtonC1.SymbolColor = System.Drawing.Color.DarkGoldenrod
        Me.ButtonC1.TabIndex = 34
        Me.ButtonC1.TabStop = False
        Me.ButtonC1.Text = "清台"
        Me.ButtonC1.Tooltip = "取消单据清除台号点单"
        Me.ButtonC1.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.ButtonPB)
        Me.Panel3.Controls.Add(Me.LabelB8)
        Me.Panel3.Controls.Add(Me.ButtonD1)
        Me.Panel3.Controls.Add(Me.LabelB7)
        Me.Panel3.Controls.Add(Me.LabelB4)
        Me.Panel3.Controls.Add(Me.LabelB2)
        Me.Panel3.Controls.Add(Me.LabelB3)
        Me.Panel3.Controls.Add(Me.LabelB1)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(1, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(378, 99)
        Me.Panel3.TabIndex = 33
        '
        'LabelB8
        '
        Me.LabelB8.AutoSize = True
        Me.LabelB8.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB8.Location = New System.Drawing.Point(4, 78)
        Me.LabelB8.Name = "LabelB8"
        Me.LabelB8.Size = New System.Drawing.Size(77, 14)
        Me.LabelB8.TabIndex = 42
        Me.LabelB8.Text = "宾客：早餐"
        '
        'ButtonD1
        '
        Me.ButtonD1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonD1.CausesValidation = False
        Me.ButtonD1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonD1.Enabled = False
        Me.ButtonD1.FocusCuesEnabled = False
        Me.ButtonD1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonD1.Location = New System.Drawing.Point(5, 4)
        Me.ButtonD1.Name = "ButtonD1"
        Me.ButtonD1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonD1.Size = New System.Drawing.Size(83, 26)
        Me.ButtonD1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonD1.SymbolSize = 12.0!
        Me.ButtonD1.TabIndex = 41
        Me.ButtonD1.TabStop = False
        Me.ButtonD1.Text = "1 复制菜单"
        '
        'LabelB7
        '
        Me.LabelB7.AutoSize = True
        Me.LabelB7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB7.Location = New System.Drawing.Point(211, 60)
        Me.LabelB7.Name = "LabelB7"
        Me.LabelB7.Size = New System.Drawing.Size(77, 14)
        Me.LabelB7.TabIndex = 39
        Me.LabelB7.Text = "班次：早餐"
        '
        'LabelB4
        '
        Me.LabelB4.AutoSize = True
        Me.LabelB4.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB4.Location = New System.Drawing.Point(44, 34)
        Me.LabelB4.Name = "LabelB4"
        Me.LabelB4.Size = New System.Drawing.Size(53, 19)
        Me.LabelB4.TabIndex = 36
        Me.LabelB4.Text = "8202"
        '
        'LabelB2
        '
        Me.LabelB2.AutoSize = True
        Me.LabelB2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB2.Location = New System.Drawing.Point(4, 58)
        Me.LabelB2.Name = "LabelB2"
        Me.LabelB2.Size = New System.Drawing.Size(77, 14)
        Me.LabelB2.TabIndex = 35
        Me.LabelB2.Text = "班次：早餐"
        '
        'LabelB3
        '
        Me.LabelB3.AutoSize = True
        Me.LabelB3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelB3.Location = New System.Drawing.Point(213, 39)
        Me.LabelB3.Name = "LabelB3"
        Me.LabelB3.Size = New System.Drawing.Size(161, 14)
        Me.LabelB3.TabIndex = 34
        Me.LabelB3.Text = "开单：2017-07-02 12:25"
        '
        'LabelB1
        '
        Me.LabelB1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelB1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelB1.Location = New System.Drawing.Point(217, 17)
        Me.LabelB1.Name = "LabelB1"
        Me.LabelB1.Size = New System.Drawing.Size(158, 14)
        Me.LabelB1.TabIndex = 33
        Me.LabelB1.Text = "No.TY01A1707020001"
        Me.LabelB1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 98)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(378, 1)
        Me.Panel7.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 25)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "账单明细"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(4, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "桌台："
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gray
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(392, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 717)
        Me.Panel5.TabIndex = 0
        '
        'ButtonB2
        '
        Me.ButtonB2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB2.CausesValidation = False
        Me.ButtonB2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB2.Enabled = False
        Me.ButtonB2.FocusCuesEnabled = False
        Me.ButtonB2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB2.Location = New System.Drawing.Point(32, 464)
        Me.ButtonB2.Name = "ButtonB2"
        Me.ButtonB2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB2.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB2.Symbol = ChrW(&HF044)
        Me.ButtonB2.TabIndex = 32
        Me.ButtonB2.TabStop = False
        Me.ButtonB2.Text = "改 抬 头"
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.CausesValidation = False
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB1.Enabled = False
        Me.ButtonB1.FocusCuesEnabled = False
        Me.ButtonB1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB1.Location = New System.Drawing.Point(32, 560)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB1.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB1.Symbol = ChrW(&HF0C7)
        Me.ButtonB1.TabIndex = 31
        Me.ButtonB1.TabStop = False
        Me.ButtonB1.Text = "保存点单"
        '
        'ButtonB3
        '
        Me.ButtonB3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB3.CausesValidation = False
        Me.ButtonB3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB3.Enabled = False
        Me.ButtonB3.FocusCuesEnabled = False
        Me.ButtonB3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB3.Location = New System.Drawing.Point(32, 416)
        Me.ButtonB3.Name = "ButtonB3"
        Me.ButtonB3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB3.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB3.Symbol = ChrW(&HF02F)
        Me.ButtonB3.TabIndex = 33
        Me.ButtonB3.TabStop = False
        Me.ButtonB3.Text = "打印账单"
        '
        'ButtonM1
        '
        Me.ButtonM1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonM1.CausesValidation = False
        Me.ButtonM1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonM1.FocusCuesEnabled = False
        Me.ButtonM1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonM1.Location = New System.Drawing.Point(32, 3)
        Me.ButtonM1.Name = "ButtonM1"
        Me.ButtonM1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonM1.Size = New System.Drawing.Size(110, 36)
        Me.ButtonM1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonM1.TabIndex = 34
        Me.ButtonM1.TabStop = False
        Me.ButtonM1.Text = "退出 ESC"
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'PRight
        '
        Me.PRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PRight.Controls.Add(Me.LabelX7)
        Me.PRight.Controls.Add(Me.LabelX6)
        Me.PRight.Controls.Add(Me.LabelX5)
        Me.PRight.Controls.Add(Me.LabelX4)
        Me.PRight.Controls.Add(Me.LabelX3)
        Me.PRight.Controls.Add(Me.LabelX2)
        Me.PRight.Controls.Add(Me.LabelX1)
        Me.PRight.Controls.Add(Me.TextBoxC7)
        Me.PRight.Controls.Add(Me.Label20)
        Me.PRight.Controls.Add(Me.ButtonB7)
        Me.PRight.Controls.Add(Me.ButtonB6)
        Me.PRight.Controls.Add(Me.Panel6)
        Me.PRight.Controls.Add(Me.ButtonB2)
        Me.PRight.Controls.Add(Me.ButtonB3)
        Me.PRight.Controls.Add(Me.ButtonB1)
        Me.PRight.Controls.Add(Me.Panel12)
        Me.PRight.Controls.Add(Me.ButtonB5)
        Me.PRight.Controls.Add(Me.ButtonB4)
        Me.PRight.Controls.Add(Me.TextBoxX17)
        Me.PRight.Controls.Add(Me.TextBoxX16)
        Me.PRight.Controls.Add(Me.Panel15)
        Me.PRight.Controls.Add(Me.Panel14)
        Me.PRight.Controls.Add(Me.TextBoxC6)
        Me.PRight.Controls.Add(Me.TextBoxC1)
        Me.PRight.Controls.Add(Me.TextBoxC5)
        Me.PRight.Controls.Add(Me.TextBoxC4)
        Me.PRight.Controls.Add(Me.TextBoxC3)
        Me.PRight.Controls.Add(Me.TextBoxC2)
        Me.PRight.Controls.Add(Me.Label12)
        Me.PRight.Controls.Add(Me.Label13)
        Me.PRight.Controls.Add(Me.Label14)
        Me.PRight.Controls.Add(Me.Label15)
        Me.PRight.Controls.Add(Me.Label16)
        Me.PRight.Controls.Add(Me.Label17)
        Me.PRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PRight.Location = New System.Drawing.Point(829, 15)
        Me.PRight.Name = "PRight"
        Me.PRight.Size = New System.Drawing.Size(195, 717)
        Me.PRight.TabIndex = 5
        '
        'LabelX7
        '
        Me.LabelX7.AutoSize = True
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.White
        Me.LabelX7.Location = New System.Drawing.Point(147, 562)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(35, 32)
        Me.LabelX7.TabIndex = 46
        Me.LabelX7.Text = "+6"
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.White
        Me.LabelX6.Location = New System.Drawing.Point(147, 514)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(35, 32)
        Me.LabelX6.TabIndex = 45
        Me.LabelX6.Text = "+5"
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.White
        Me.LabelX5.Location = New System.Drawing.Point(147, 466)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(35, 32)
        Me.LabelX5.TabIndex = 44
        Me.LabelX5.Text = "+4"
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.White
        Me.LabelX4.Location = New System.Drawing.Point(147, 418)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(35, 32)
        Me.LabelX4.TabIndex = 43
        Me.LabelX4.Text = "+3"
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.White
        Me.LabelX3.Location = New System.Drawing.Point(147, 371)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(45, 32)
        Me.LabelX3.TabIndex = 42
        Me.LabelX3.Text = "+2 "
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.White
        Me.LabelX2.Location = New System.Drawing.Point(147, 322)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(35, 32)
        Me.LabelX2.TabIndex = 41
        Me.LabelX2.Text = "+1"
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.Location = New System.Drawing.Point(147, 274)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(35, 32)
        Me.LabelX1.TabIndex = 40
        Me.LabelX1.Text = "+0"
        '
        'TextBoxC7
        '
        Me.TextBoxC7.BackColor = System.Drawing.Color.Purple
        '
        '
        '
        Me.TextBoxC7.Border.Class = "TextBoxBorder"
        Me.TextBoxC7.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC7.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC7.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC7.ForeColor = System.Drawing.Color.White
        Me.TextBoxC7.Location = New System.Drawing.Point(88, 6)
        Me.TextBoxC7.Name = "TextBoxC7"
        Me.TextBoxC7.PreventEnterBeep = True
        Me.TextBoxC7.ReadOnly = True
        Me.TextBoxC7.Size = New System.Drawing.Size(86, 26)
        Me.TextBoxC7.TabIndex = 39
        Me.TextBoxC7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(16, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 14)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "已付金额："
        '
        'ButtonB7
        '
        Me.ButtonB7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB7.CausesValidation = False
        Me.ButtonB7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB7.Enabled = False
        Me.ButtonB7.FocusCuesEnabled = False
        Me.ButtonB7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB7.Location = New System.Drawing.Point(32, 368)
        Me.ButtonB7.Name = "ButtonB7"
        Me.ButtonB7.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB7.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB7.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB7.Symbol = ChrW(&HF09D)
        Me.ButtonB7.SymbolColor = System.Drawing.Color.DarkGoldenrod
        Me.ButtonB7.SymbolSize = 15.0!
        Me.ButtonB7.TabIndex = 37
        Me.ButtonB7.TabStop = False
        Me.ButtonB7.Text = "会员卡"
        '
        'ButtonB6
        '
        Me.ButtonB6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB6.CausesValidation = False
        Me.ButtonB6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB6.Enabled = False
        Me.ButtonB6.FocusCuesEnabled = False
        Me.ButtonB6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB6.Location = New System.Drawing.Point(32, 512)
        Me.ButtonB6.Name = "ButtonB6"
        Me.ButtonB6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB6.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB6.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB6.Symbol = ChrW(&HF0F8)
        Me.ButtonB6.TabIndex = 36
        Me.ButtonB6.TabStop = False
        Me.ButtonB6.Text = "出品打印"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.LabelX8)
        Me.Panel6.Controls.Add(Me.ButtonM1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 606)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(195, 60)
        Me.Panel6.TabIndex = 35
        '
        'LabelX8
        '
        Me.LabelX8.AutoSize = True
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelX8.ForeColor = System.Drawing.Color.White
        Me.LabelX8.Location = New System.Drawing.Point(147, 5)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(35, 32)
        Me.LabelX8.TabIndex = 41
        Me.LabelX8.Text = "+7"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Panel2)
        Me.Panel12.Controls.Add(Me.CheckBox1)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel12.Location = New System.Drawing.Point(0, 666)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(195, 50)
        Me.Panel12.TabIndex = 34
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(195, 1)
        Me.Panel2.TabIndex = 36
        '
        'CheckBox1
        '
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.CausesValidation = False
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.FocusCuesEnabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(50, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(105, 23)
        Me.CheckBox1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "零售模式"
        Me.CheckBox1.TextColor = System.Drawing.Color.White
        '
        'ButtonB5
        '
        Me.ButtonB5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB5.CausesValidation = False
        Me.ButtonB5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB5.Enabled = False
        Me.ButtonB5.FocusCuesEnabled = False
        Me.ButtonB5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB5.Location = New System.Drawing.Point(32, 320)
        Me.ButtonB5.Name = "ButtonB5"
        Me.ButtonB5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB5.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB5.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB5.Symbol = ChrW(&HF0CC)
        Me.ButtonB5.SymbolColor = System.Drawing.Color.DarkGoldenrod
        Me.ButtonB5.TabIndex = 33
        Me.ButtonB5.TabStop = False
        Me.ButtonB5.Text = "结 账 "
        '
        'ButtonB4
        '
        Me.ButtonB4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB4.CausesValidation = False
        Me.ButtonB4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonB4.Enabled = False
        Me.ButtonB4.FocusCuesEnabled = False
        Me.ButtonB4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB4.Location = New System.Drawing.Point(32, 272)
        Me.ButtonB4.Name = "ButtonB4"
        Me.ButtonB4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.ButtonB4.Size = New System.Drawing.Size(110, 36)
        Me.ButtonB4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonB4.Symbol = ChrW(&HF06B)
        Me.ButtonB4.SymbolColor = System.Drawing.Color.DarkGoldenrod
        Me.ButtonB4.TabIndex = 32
        Me.ButtonB4.TabStop = False
        Me.ButtonB4.Text = "折 扣"
        '
        'TextBoxX17
        '
        Me.TextBoxX17.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxX17.Border.Class = "TextBoxBorder"
        Me.TextBoxX17.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX17.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxX17.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxX17.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX17.ForeColor = System.Drawing.Color.White
        Me.TextBoxX17.Location = New System.Drawing.Point(146, 116)
        Me.TextBoxX17.Name = "TextBoxX17"
        Me.TextBoxX17.PreventEnterBeep = True
        Me.TextBoxX17.ReadOnly = True
        Me.TextBoxX17.Size = New System.Drawing.Size(28, 26)
        Me.TextBoxX17.TabIndex = 31
        Me.TextBoxX17.Text = "%"
        Me.TextBoxX17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxX16
        '
        Me.TextBoxX16.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxX16.Border.Class = "TextBoxBorder"
        Me.TextBoxX16.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxX16.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxX16.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxX16.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxX16.ForeColor = System.Drawing.Color.White
        Me.TextBoxX16.Location = New System.Drawing.Point(146, 42)
        Me.TextBoxX16.Name = "TextBoxX16"
        Me.TextBoxX16.PreventEnterBeep = True
        Me.TextBoxX16.ReadOnly = True
        Me.TextBoxX16.Size = New System.Drawing.Size(28, 26)
        Me.TextBoxX16.TabIndex = 30
        Me.TextBoxX16.Text = "项"
        Me.TextBoxX16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Gray
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel15.Location = New System.Drawing.Point(0, 716)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(195, 1)
        Me.Panel15.TabIndex = 29
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Gray
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(195, 1)
        Me.Panel14.TabIndex = 28
        '
        'TextBoxC6
        '
        Me.TextBoxC6.BackColor = System.Drawing.Color.Purple
        '
        '
        '
        Me.TextBoxC6.Border.Class = "TextBoxBorder"
        Me.TextBoxC6.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC6.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC6.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC6.ForeColor = System.Drawing.Color.White
        Me.TextBoxC6.Location = New System.Drawing.Point(88, 227)
        Me.TextBoxC6.Name = "TextBoxC6"
        Me.TextBoxC6.PreventEnterBeep = True
        Me.TextBoxC6.ReadOnly = True
        Me.TextBoxC6.Size = New System.Drawing.Size(86, 26)
        Me.TextBoxC6.TabIndex = 27
        Me.TextBoxC6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxC1
        '
        Me.TextBoxC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxC1.Border.Class = "TextBoxBorder"
        Me.TextBoxC1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC1.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC1.ForeColor = System.Drawing.Color.White
        Me.TextBoxC1.Location = New System.Drawing.Point(88, 42)
        Me.TextBoxC1.Name = "TextBoxC1"
        Me.TextBoxC1.PreventEnterBeep = True
        Me.TextBoxC1.ReadOnly = True
        Me.TextBoxC1.Size = New System.Drawing.Size(59, 26)
        Me.TextBoxC1.TabIndex = 22
        Me.TextBoxC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxC5
        '
        Me.TextBoxC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxC5.Border.Class = "TextBoxBorder"
        Me.TextBoxC5.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC5.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC5.ForeColor = System.Drawing.Color.White
        Me.TextBoxC5.Location = New System.Drawing.Point(88, 190)
        Me.TextBoxC5.Name = "TextBoxC5"
        Me.TextBoxC5.PreventEnterBeep = True
        Me.TextBoxC5.ReadOnly = True
        Me.TextBoxC5.Size = New System.Drawing.Size(86, 26)
        Me.TextBoxC5.TabIndex = 26
        Me.TextBoxC5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxC4
        '
        Me.TextBoxC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxC4.Border.Class = "TextBoxBorder"
        Me.TextBoxC4.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC4.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC4.ForeColor = System.Drawing.Color.White
        Me.TextBoxC4.Location = New System.Drawing.Point(88, 153)
        Me.TextBoxC4.Name = "TextBoxC4"
        Me.TextBoxC4.PreventEnterBeep = True
        Me.TextBoxC4.ReadOnly = True
        Me.TextBoxC4.Size = New System.Drawing.Size(86, 26)
        Me.TextBoxC4.TabIndex = 25
        Me.TextBoxC4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxC3
        '
        Me.TextBoxC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxC3.Border.Class = "TextBoxBorder"
        Me.TextBoxC3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC3.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC3.ForeColor = System.Drawing.Color.White
        Me.TextBoxC3.Location = New System.Drawing.Point(88, 116)
        Me.TextBoxC3.Name = "TextBoxC3"
        Me.TextBoxC3.PreventEnterBeep = True
        Me.TextBoxC3.ReadOnly = True
        Me.TextBoxC3.Size = New System.Drawing.Size(59, 26)
        Me.TextBoxC3.TabIndex = 24
        Me.TextBoxC3.Text = "100"
        Me.TextBoxC3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxC2
        '
        Me.TextBoxC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.TextBoxC2.Border.Class = "TextBoxBorder"
        Me.TextBoxC2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxC2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBoxC2.FocusHighlightColor = System.Drawing.Color.DarkSlateBlue
        Me.TextBoxC2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxC2.ForeColor = System.Drawing.Color.White
        Me.TextBoxC2.Location = New System.Drawing.Point(88, 79)
        Me.TextBoxC2.Name = "TextBoxC2"
        Me.TextBoxC2.PreventEnterBeep = True
        Me.TextBoxC2.ReadOnly = True
        Me.TextBoxC2.Size = New System.Drawing.Size(86, 26)
        Me.TextBoxC2.TabIndex = 23
        Me.TextBoxC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(16, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 14)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "合计数量："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(16, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 14)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "合计金额："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(16, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 14)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "折扣率 %："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(16, 159)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 14)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "应收金额："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(16, 233)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 14)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "实收金额："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(16, 196)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 14)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "整单抹零："
        '
        'PItem
        '
        Me.PItem.Controls.Add(Me.BillItemEdit1)
        Me.PItem.Controls.Add(Me.ItemView1)
        Me.PItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PItem.Location = New System.Drawing.Point(393, 15)
        Me.PItem.Name = "PItem"
        Me.PItem.Padding = New System.Windows.Forms.Padding(4)
        Me.PItem.Size = New System.Drawing.Size(436, 717)
        Me.PItem.TabIndex = 6
        '
        'Keyboard1
        '
        VirtualKeyboardColorTable1.BackgroundColor = System.Drawing.Color.Black
        VirtualKeyboardColorTable1.DarkKeysColor = System.Drawing.Color.FromArgb(CType(CType(29, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(33, Byte), Integer))
        VirtualKeyboardColorTable1.DownKeysColor = System.Drawing.Color.White
        VirtualKeyboardColorTable1.DownTextColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        VirtualKeyboardColorTable1.KeysColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(55, Byte), Integer))
        VirtualKeyboardColorTable1.LightKeysColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer))
        VirtualKeyboardColorTable1.PressedKeysColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(81, Byte), Integer))
        VirtualKeyboardColorTable1.TextColor = System.Drawing.Color.White
        VirtualKeyboardColorTable1.ToggleTextColor = System.Drawing.Color.Green
        VirtualKeyboardColorTable1.TopBarTextColor = System.Drawing.Color.White
        Me.Keyboard1.ColorTable = VirtualKeyboardColorTable1
        Me.Keyboard1.IsTopBarVisible = False
        Me.Keyboard1.Location = New System.Drawing.Point(171, 446)
        Me.Keyboard1.Name = "Keyboard1"
        FlatStyleRenderer1.ColorTable = VirtualKeyboardColorTable1
        FlatStyleRenderer1.ForceAntiAlias = False
        Me.Keyboard1.Renderer = FlatStyleRenderer1
        Me.Keyboard1.Size = New System.Drawing.Size(62, 33)
        Me.Keyboard1.TabIndex = 7
        Me.Keyboard1.Text = "KeyboardControl1"
        Me.Keyboard1.Visible = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Location = New System.Drawing.Point(3, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(37, 38)
        Me.Panel9.TabIndex = 11
        '
        'TimerT
        '
        Me.TimerT.Interval = 1000
        '
        'ButtonPB
        '
        Me.ButtonPB.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonPB.CausesValidation = False
        Me.ButtonPB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonPB.FocusCuesEnabled = False
        Me.ButtonPB.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonPB.Location = New System.Drawing.Point(325, 66)
        Me.ButtonPB.Name = "ButtonPB"
        Me.ButtonPB.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.ButtonPB.Size = New System.Drawing.Size(50, 26)
        Me.ButtonPB.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonPB.SymbolSize = 12.0!
        Me.ButtonPB.TabIndex = 43
        Me.ButtonPB.TabStop = False
        Me.ButtonPB.Text = "补打"
        Me.ButtonPB.Visible = False
        '
        'PBottom
        '
        Me.PBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PBottom.BackgroundImage = My.Resources.Resources.bottombk
        Me.PBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PBottom.Controls.Add(Me.LabelBT3)
        Me.PBottom.Controls.Add(Me.LabelBT2)
        Me.PBottom.Controls.Add(Me.LabelBT1)
        Me.PBottom.Controls.Add(Me.LabelBT4)
        Me.PBottom.Controls.Add(Me.Label19)
        Me.PBottom.Controls.Add(Me.Label18)
        Me.PBottom.Controls.Add(Me.Label9)
        Me.PBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBottom.Location = New System.Drawing.Point(0, 732)
        Me.PBottom.Name = "PBottom"
        Me.PBottom.Size = New System.Drawing.Size(1024, 36)
        Me.PBottom.TabIndex = 3
        '
        'LabelBT3
        '
        Me.LabelBT3.AutoSize = True
        Me.LabelBT3.BackColor = System.Drawing.Color.Transparent
        Me.LabelBT3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBT3.ForeColor = System.Drawing.Color.White
        Me.LabelBT3.Location = New System.Drawing.Point(397, 9)
        Me.LabelBT3.Name = "LabelBT3"
        Me.LabelBT3.Size = New System.Drawing.Size(49, 14)
        Me.LabelBT3.TabIndex = 15
        Me.LabelBT3.Text = "台号："
        '
        'LabelBT2
        '
        Me.LabelBT2.AutoSize = True
        Me.LabelBT2.BackColor = System.Drawing.Color.Transparent
        Me.LabelBT2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBT2.ForeColor = System.Drawing.Color.White
        Me.LabelBT2.Location = New System.Drawing.Point(241, 9)
        Me.LabelBT2.Name = "LabelBT2"
        Me.LabelBT2.Size = New System.Drawing.Size(63, 14)
        Me.LabelBT2.TabIndex = 14
        Me.LabelBT2.Text = "12:56:56"
        '
        'LabelBT1
        '
        Me.LabelBT1.AutoSize = True
        Me.LabelBT1.BackColor = System.Drawing.Color.Transparent
        Me.LabelBT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBT1.ForeColor = System.Drawing.Color.White
        Me.LabelBT1.Location = New System.Drawing.Point(65, 9)
        Me.LabelBT1.Name = "LabelBT1"
        Me.LabelBT1.Size = New System.Drawing.Size(63, 14)
        Me.LabelBT1.TabIndex = 13
        Me.LabelBT1.Text = "操作员："
        '
        'LabelBT4
        '
        Me.LabelBT4.BackColor = System.Drawing.Color.Transparent
        Me.LabelBT4.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelBT4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelBT4.ForeColor = System.Drawing.Color.White
        Me.LabelBT4.Location = New System.Drawing.Point(779, 0)
        Me.LabelBT4.Name = "LabelBT4"
        Me.LabelBT4.Size = New System.Drawing.Size(245, 36)
        Me.LabelBT4.TabIndex = 12
        Me.LabelBT4.Text = "当前时间：2017-12-15 23:59:45   "
        Me.LabelBT4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(355, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 14)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "台号："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(170, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 14)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "点单时间："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(7, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 14)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "操作员："
        '
        'PTop
        '
        Me.PTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PTop.BackgroundImage = My.Resources.Resources.bottombk
        Me.PTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PTop.Location = New System.Drawing.Point(0, 0)
        Me.PTop.Name = "PTop"
        Me.PTop.Size = New System.Drawing.Size(1024, 15)
        Me.PTop.TabIndex = 0
        '
        'BillItemEdit1
        '
        Me.BillItemEdit1.BackColor = System.Drawing.Color.White
        Me.BillItemEdit1.Location = New System.Drawing.Point(7, 554)
        Me.BillItemEdit1.Name = "BillItemEdit1"
        Me.BillItemEdit1.Padding = New System.Windows.Forms.Padding(4)
        Me.BillItemEdit1.Size = New System.Drawing.Size(273, 102)
        Me.BillItemEdit1.TabIndex = 1
        Me.BillItemEdit1.Visible = False
        '
        'ItemView1
        '
        Me.ItemView1.BackColor = System.Drawing.Color.Tan
        Me.ItemView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemView1.Location = New System.Drawing.Point(4, 4)
        Me.ItemView1.MyPopupMenu = Nothing
        Me.ItemView1.Name = "ItemView1"
        Me.ItemView1.Size = New System.Drawing.Size(428, 709)
        Me.ItemView1.TabIndex = 0
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader13, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(7, 206)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(101, 47)
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "编号"
        Me.ColumnHeader16.Width = 50
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "项目名称"
        Me.ColumnHeader13.Width = 70
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "单位"
        Me.ColumnHeader1.Width = 38
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "价格"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 45
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "数量"
        Me.ColumnHeader3.Width = 42
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "金额"
        Me.ColumnHeader4.Width = 45
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "类型"
        Me.ColumnHeader5.Width = 42
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "点单说明"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "简码"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "临时菜免单"
        '
        'BillView1
        '
        Me.BillView1.BackColor = System.Drawing.Color.White
        Me.BillView1.CausesValidation = False
        Me.BillView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BillView1.Location = New System.Drawing.Point(1, 1)
        Me.BillView1.Name = "BillView1"
        Me.BillView1.Size = New System.Drawing.Size(376, 508)
        Me.BillView1.TabIndex = 0
        '
        'frmBillEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Keyboard1)
        Me.Controls.Add(Me.PItem)
        Me.Controls.Add(Me.PRight)
        Me.Controls.Add(Me.PLeft)
        Me.Controls.Add(Me.PBottom)
        Me.Controls.Add(Me.PTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBillEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmBillEdit"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PLeft.ResumeLayout(False)
        Me.PBillA.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DateTimePicker1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        CType(Me.IntegerInput1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PBillB.ResumeLayout(False)
        Me.PBillItem.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PRight.ResumeLayout(False)
        Me.PRight.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.PItem.ResumeLayout(False)
        Me.PBottom.ResumeLayout(False)
        Me.PBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
