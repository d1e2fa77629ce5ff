<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillView
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PTop = New System.Windows.Forms.Panel
        Me.PBottom = New System.Windows.Forms.Panel
        Me.LabelD = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.PMain = New System.Windows.Forms.Panel
        Me.PView4 = New System.Windows.Forms.Panel
        Me.ListViewB1 = New ListViewDoubleBuffered
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonB3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonB1 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxB1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label7 = New System.Windows.Forms.Label
        Me.PView3 = New System.Windows.Forms.Panel
        Me.ListViewA1 = New ListViewDoubleBuffered
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ButtonA3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxA1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label6 = New System.Windows.Forms.Label
        Me.PView2 = New System.Windows.Forms.Panel
        Me.ListView1 = New ListViewDoubleBuffered
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ComboBox2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ComboBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.Button4 = New DevComponents.DotNetBar.ButtonX
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.DateTime1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateTime2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TableView1 = New TableView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PLeft = New System.Windows.Forms.Panel
        Me.ButtomMA4 = New ButtomMA
        Me.ButtomMA3 = New ButtomMA
        Me.PanelTT = New System.Windows.Forms.Panel
        Me.LabelD0 = New System.Windows.Forms.Label
        Me.LabelD2 = New System.Windows.Forms.Label
        Me.LabelD1 = New System.Windows.Forms.Label
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.Button0 = New DevComponents.DotNetBar.ButtonX
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabelT2 = New DevComponents.DotNetBar.LabelX
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.LabelT1 = New System.Windows.Forms.Label
        Me.ButtomMA2 = New ButtomMA
        Me.ButtomMA1 = New ButtomMA
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TimerM = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PBottom.SuspendLayout()
        Me.PMain.SuspendLayout()
        Me.PView4.SuspendLayout()
        Me.PView3.SuspendLayout()
        Me.PView2.SuspendLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PLeft.SuspendLayout()
        Me.PanelTT.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PTop
        '
        Me.PTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PTop.BackgroundImage = My.Resources.Resources.bottombk
        Me.PTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PTop.Location = New System.Drawing.Point(0, 0)
        Me.PTop.Name = "PTop"
        Me.PTop.Size = New System.Drawing.Size(1274, 15)
        Me.PTop.TabIndex = 2
        '
        'PBottom
        '
        Me.PBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PBottom.BackgroundImage = My.Resources.Resources.bottombk
        Me.PBottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PBottom.Controls.Add(Me.LabelD)
        Me.PBottom.Controls.Add(Me.LabelT)
        Me.PBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBottom.Location = New System.Drawing.Point(0, 740)
        Me.PBottom.Name = "PBottom"
        Me.PBottom.Size = New System.Drawing.Size(1274, 28)
        Me.PBottom.TabIndex = 3
        '
        'LabelD
        '
        Me.LabelD.BackColor = System.Drawing.Color.Transparent
        Me.LabelD.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelD.ForeColor = System.Drawing.Color.White
        Me.LabelD.Location = New System.Drawing.Point(0, 0)
        Me.LabelD.Name = "LabelD"
        Me.LabelD.Size = New System.Drawing.Size(193, 28)
        Me.LabelD.TabIndex = 1
        Me.LabelD.Text = "日期"
        Me.LabelD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelT
        '
        Me.LabelT.BackColor = System.Drawing.Color.Transparent
        Me.LabelT.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelT.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT.ForeColor = System.Drawing.Color.White
        Me.LabelT.Location = New System.Drawing.Point(1120, 0)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(154, 28)
        Me.LabelT.TabIndex = 0
        Me.LabelT.Text = "日期"
        Me.LabelT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PMain
        '
        Me.PMain.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PMain.Controls.Add(Me.PView4)
        Me.PMain.Controls.Add(Me.PView3)
        Me.PMain.Controls.Add(Me.PView2)
        Me.PMain.Controls.Add(Me.TableView1)
        Me.PMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMain.Location = New System.Drawing.Point(126, 15)
        Me.PMain.Name = "PMain"
        Me.PMain.Padding = New System.Windows.Forms.Padding(5)
        Me.PMain.Size = New System.Drawing.Size(1148, 725)
        Me.PMain.TabIndex = 4
        '
        'PView4
        '
        Me.PView4.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PView4.Controls.Add(Me.ListViewB1)
        Me.PView4.Controls.Add(Me.ButtonB3)
        Me.PView4.Controls.Add(Me.ButtonB2)
        Me.PView4.Controls.Add(Me.ButtonB1)
        Me.PView4.Controls.Add(Me.TextBoxB1)
        Me.PView4.Controls.Add(Me.Label7)
        Me.PView4.Location = New System.Drawing.Point(28, 441)
        Me.PView4.Name = "PView4"
        Me.PView4.Size = New System.Drawing.Size(1100, 169)
        Me.PView4.TabIndex = 3
        Me.PView4.Visible = False
        '
        'ListViewB1
        '
        Me.ListViewB1.BackColor = System.Drawing.Color.White
        Me.ListViewB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewB1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader38, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45, Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55})
        Me.ListViewB1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewB1.FullRowSelect = True
        Me.ListViewB1.GridLines = True
        Me.ListViewB1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewB1.HideSelection = False
        Me.ListViewB1.Location = New System.Drawing.Point(9, 59)
        Me.ListViewB1.MultiSelect = False
        Me.ListViewB1.Name = "ListViewB1"
        Me.ListViewB1.Size = New System.Drawing.Size(988, 90)
        Me.ListViewB1.SmallImageList = Me.ImageList1
        Me.ListViewB1.TabIndex = 10
        Me.ListViewB1.UseCompatibleStateImageBehavior = False
        Me.ListViewB1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "单号"
        Me.ColumnHeader36.Width = 105
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "桌台"
        Me.ColumnHeader37.Width = 50
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "桌台名称"
        Me.ColumnHeader38.Width = 80
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "开单时间"
        Me.ColumnHeader42.Width = 110
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "开单人"
        Me.ColumnHeader43.Width = 73
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "班次"
        Me.ColumnHeader44.Width = 50
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "宾客名称"
        Me.ColumnHeader45.Width = 90
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "人数"
        Me.ColumnHeader46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader46.Width = 40
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "折扣率"
        Me.ColumnHeader47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader47.Width = 50
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "项目数量"
        Me.ColumnHeader48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader48.Width = 65
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "消费金额"
        Me.ColumnHeader49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader49.Width = 70
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "折后金额"
        Me.ColumnHeader50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader50.Width = 70
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "协议编号"
        Me.ColumnHeader53.Width = 70
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "会员号"
        Me.ColumnHeader54.Width = 70
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "单据备注"
        Me.ColumnHeader55.Width = 200
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 26)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ButtonB3
        '
        Me.ButtonB3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB3.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonB3.Location = New System.Drawing.Point(402, 13)
        Me.ButtonB3.Name = "ButtonB3"
        Me.ButtonB3.Size = New System.Drawing.Size(74, 33)
        Me.ButtonB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB3.TabIndex = 33
        Me.ButtonB3.Text = "打印账单"
        '
        'ButtonB2
        '
        Me.ButtonB2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonB2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB2.Location = New System.Drawing.Point(314, 13)
        Me.ButtonB2.Name = "ButtonB2"
        Me.ButtonB2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonB2.Size = New System.Drawing.Size(78, 33)
        Me.ButtonB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB2.TabIndex = 29
        Me.ButtonB2.Text = "结 账"
        '
        'ButtonB1
        '
        Me.ButtonB1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonB1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonB1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonB1.Location = New System.Drawing.Point(226, 13)
        Me.ButtonB1.Name = "ButtonB1"
        Me.ButtonB1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonB1.Size = New System.Drawing.Size(78, 33)
        Me.ButtonB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonB1.TabIndex = 28
        Me.ButtonB1.Text = "查 询"
        '
        'TextBoxB1
        '
        '
        '
        '
        Me.TextBoxB1.Border.Class = "TextBoxBorder"
        Me.TextBoxB1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxB1.FocusHighlightEnabled = True
        Me.TextBoxB1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxB1.Location = New System.Drawing.Point(52, 16)
        Me.TextBoxB1.Name = "TextBoxB1"
        Me.TextBoxB1.PreventEnterBeep = True
        Me.TextBoxB1.Size = New System.Drawing.Size(168, 26)
        Me.TextBoxB1.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 14)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "查找："
        '
        'PView3
        '
        Me.PView3.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PView3.Controls.Add(Me.ListViewA1)
        Me.PView3.Controls.Add(Me.ButtonA3)
        Me.PView3.Controls.Add(Me.ButtonA2)
        Me.PView3.Controls.Add(Me.ButtonA1)
        Me.PView3.Controls.Add(Me.TextBoxA1)
        Me.PView3.Controls.Add(Me.Label6)
        Me.PView3.Location = New System.Drawing.Point(28, 258)
        Me.PView3.Name = "PView3"
        Me.PView3.Size = New System.Drawing.Size(1100, 169)
        Me.PView3.TabIndex = 2
        Me.PView3.Visible = False
        '
        'ListViewA1
        '
        Me.ListViewA1.BackColor = System.Drawing.Color.White
        Me.ListViewA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewA1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30, Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader39, Me.ColumnHeader40, Me.ColumnHeader41})
        Me.ListViewA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListViewA1.FullRowSelect = True
        Me.ListViewA1.GridLines = True
        Me.ListViewA1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewA1.HideSelection = False
        Me.ListViewA1.Location = New System.Drawing.Point(9, 65)
        Me.ListViewA1.MultiSelect = False
        Me.ListViewA1.Name = "ListViewA1"
        Me.ListViewA1.Size = New System.Drawing.Size(1017, 90)
        Me.ListViewA1.SmallImageList = Me.ImageList1
        Me.ListViewA1.TabIndex = 10
        Me.ListViewA1.UseCompatibleStateImageBehavior = False
        Me.ListViewA1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "单号"
        Me.ColumnHeader22.Width = 105
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "桌台"
        Me.ColumnHeader23.Width = 50
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "桌台名称"
        Me.ColumnHeader24.Width = 80
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "开单时间"
        Me.ColumnHeader25.Width = 110
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "开单人"
        Me.ColumnHeader26.Width = 73
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "班次"
        Me.ColumnHeader27.Width = 50
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "宾客名称"
        Me.ColumnHeader28.Width = 90
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "人数"
        Me.ColumnHeader29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader29.Width = 40
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "折扣率"
        Me.ColumnHeader30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader30.Width = 50
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "项目数量"
        Me.ColumnHeader31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader31.Width = 65
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "消费金额"
        Me.ColumnHeader32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader32.Width = 70
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "折后金额"
        Me.ColumnHeader33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader33.Width = 70
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "整单抹零"
        Me.ColumnHeader34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader34.Width = 70
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "实收金额"
        Me.ColumnHeader35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader35.Width = 70
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "协议编号"
        Me.ColumnHeader39.Width = 70
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "会员号"
        Me.ColumnHeader40.Width = 70
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "单据备注"
        Me.ColumnHeader41.Width = 200
        '
        'ButtonA3
        '
        Me.ButtonA3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA3.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonA3.Location = New System.Drawing.Point(402, 13)
        Me.ButtonA3.Name = "ButtonA3"
        Me.ButtonA3.Size = New System.Drawing.Size(74, 33)
        Me.ButtonA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA3.TabIndex = 33
        Me.ButtonA3.Text = "打印账单"
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonA2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA2.Location = New System.Drawing.Point(314, 13)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonA2.Size = New System.Drawing.Size(78, 33)
        Me.ButtonA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA2.TabIndex = 29
        Me.ButtonA2.Text = "结 账"
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonA1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA1.Location = New System.Drawing.Point(226, 13)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.ButtonA1.Size = New System.Drawing.Size(78, 33)
        Me.ButtonA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonA1.TabIndex = 28
        Me.ButtonA1.Text = "查 询"
        '
        'TextBoxA1
        '
        '
        '
        '
        Me.TextBoxA1.Border.Class = "TextBoxBorder"
        Me.TextBoxA1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxA1.FocusHighlightEnabled = True
        Me.TextBoxA1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxA1.Location = New System.Drawing.Point(52, 16)
        Me.TextBoxA1.Name = "TextBoxA1"
        Me.TextBoxA1.PreventEnterBeep = True
        Me.TextBoxA1.Size = New System.Drawing.Size(168, 26)
        Me.TextBoxA1.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "查找："
        '
        'PView2
        '
        Me.PView2.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.PView2.Controls.Add(Me.ListView1)
        Me.PView2.Controls.Add(Me.ComboBox2)
        Me.PView2.Controls.Add(Me.ButtonX1)
        Me.PView2.Controls.Add(Me.ComboBox1)
        Me.PView2.Controls.Add(Me.Button4)
        Me.PView2.Controls.Add(Me.Button3)
        Me.PView2.Controls.Add(Me.TextBox1)
        Me.PView2.Controls.Add(Me.DateTime1)
        Me.PView2.Controls.Add(Me.Label4)
        Me.PView2.Controls.Add(Me.DateTime2)
        Me.PView2.Controls.Add(Me.Label2)
        Me.PView2.Controls.Add(Me.Label1)
        Me.PView2.Controls.Add(Me.Label3)
        Me.PView2.Controls.Add(Me.Label5)
        Me.PView2.Location = New System.Drawing.Point(28, 36)
        Me.PView2.Name = "PView2"
        Me.PView2.Size = New System.Drawing.Size(1108, 169)
        Me.PView2.TabIndex = 1
        Me.PView2.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader21, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader8, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(9, 59)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(988, 90)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 10
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "单号"
        Me.ColumnHeader1.Width = 105
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "桌台"
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "桌台名称"
        Me.ColumnHeader21.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "开单时间"
        Me.ColumnHeader3.Width = 110
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "开单人"
        Me.ColumnHeader4.Width = 73
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "班次"
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "宾客名称"
        Me.ColumnHeader8.Width = 90
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "人数"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "折扣率"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 50
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "项目数量"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 65
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "消费金额"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 70
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "折后金额"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 70
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "整单抹零"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 63
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "实收金额"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 70
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "结账时间"
        Me.ColumnHeader14.Width = 110
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "结账人"
        Me.ColumnHeader15.Width = 73
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "结账说明"
        Me.ColumnHeader16.Width = 300
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "协议编号"
        Me.ColumnHeader17.Width = 70
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "会员号"
        Me.ColumnHeader18.Width = 70
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "单据备注"
        Me.ColumnHeader19.Width = 200
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "开票金额"
        Me.ColumnHeader20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader20.Width = 70
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "Text"
        Me.ComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.ItemHeight = 20
        Me.ComboBox2.Location = New System.Drawing.Point(571, 17)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(116, 26)
        Me.ComboBox2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox2.TabIndex = 35
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX1.Location = New System.Drawing.Point(1051, 13)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(74, 33)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.TabIndex = 33
        Me.ButtonX1.Text = "打印账单"
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoItemHeight = False
        Me.ComboBox1.DisplayMember = "Text"
        Me.ComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox1.DropDownHeight = 200
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FocusHighlightEnabled = True
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Images = Me.ImageList1
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.ItemHeight = 20
        Me.ComboBox1.Location = New System.Drawing.Point(49, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(107, 26)
        Me.ComboBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBox1.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Button4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(966, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.Button4.Size = New System.Drawing.Size(78, 33)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "结账返单"
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.Button3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.Location = New System.Drawing.Point(881, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(3)
        Me.Button3.Size = New System.Drawing.Size(78, 33)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "查 询"
        '
        'TextBox1
        '
        '
        '
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.FocusHighlightEnabled = True
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(736, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PreventEnterBeep = True
        Me.TextBox1.Size = New System.Drawing.Size(141, 26)
        Me.TextBox1.TabIndex = 27
        '
        'DateTime1
        '
        '
        '
        '
        Me.DateTime1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.DateTime1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime1.ButtonDropDown.Visible = True
        Me.DateTime1.CustomFormat = "yyyy-MM-dd"
        Me.DateTime1.FocusHighlightEnabled = True
        Me.DateTime1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime1.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime1.IsPopupCalendarOpen = False
        Me.DateTime1.Location = New System.Drawing.Point(205, 16)
        '
        '
        '
        Me.DateTime1.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime1.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime1.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime1.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime1.MonthCalendar.TodayButtonVisible = True
        Me.DateTime1.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime1.Name = "DateTime1"
        Me.DateTime1.Size = New System.Drawing.Size(138, 26)
        Me.DateTime1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime1.TabIndex = 23
        Me.DateTime1.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(694, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "查找："
        '
        'DateTime2
        '
        '
        '
        '
        Me.DateTime2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DateTime2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.DateTime2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.DateTime2.ButtonDropDown.Visible = True
        Me.DateTime2.CustomFormat = "yyyy-MM-dd"
        Me.DateTime2.FocusHighlightEnabled = True
        Me.DateTime2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DateTime2.Format = DevComponents.Editors.eDateTimePickerFormat.Custom
        Me.DateTime2.IsPopupCalendarOpen = False
        Me.DateTime2.Location = New System.Drawing.Point(370, 16)
        '
        '
        '
        Me.DateTime2.MonthCalendar.AnnuallyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.DateTime2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.DateTime2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.DisplayMonth = New Date(2013, 9, 1, 0, 0, 0, 0)
        Me.DateTime2.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.DateTime2.MonthCalendar.MarkedDates = New Date(-1) {}
        Me.DateTime2.MonthCalendar.MonthlyMarkedDates = New Date(-1) {}
        '
        '
        '
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.DateTime2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DateTime2.MonthCalendar.TodayButtonVisible = True
        Me.DateTime2.MonthCalendar.WeeklyMarkedDays = New System.DayOfWeek(-1) {}
        Me.DateTime2.Name = "DateTime2"
        Me.DateTime2.Size = New System.Drawing.Size(138, 26)
        Me.DateTime2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DateTime2.TabIndex = 24
        Me.DateTime2.Value = New Date(2001, 1, 1, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(162, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "日期："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "班次："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(346, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 14)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "至"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(515, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 14)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "收银员:"
        '
        'TableView1
        '
        Me.TableView1.BackColor = System.Drawing.Color.Transparent
        Me.TableView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableView1.Location = New System.Drawing.Point(5, 5)
        Me.TableView1.MyPopupMenu = Nothing
        Me.TableView1.Name = "TableView1"
        Me.TableView1.Size = New System.Drawing.Size(1138, 715)
        Me.TableView1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'PLeft
        '
        Me.PLeft.BackColor = System.Drawing.Color.Transparent
        Me.PLeft.BackgroundImage = My.Resources.Resources.bkpic
        Me.PLeft.CausesValidation = False
        Me.PLeft.Controls.Add(Me.ButtomMA4)
        Me.PLeft.Controls.Add(Me.ButtomMA3)
        Me.PLeft.Controls.Add(Me.PanelTT)
        Me.PLeft.Controls.Add(Me.Button0)
        Me.PLeft.Controls.Add(Me.Panel6)
        Me.PLeft.Controls.Add(Me.Panel4)
        Me.PLeft.Controls.Add(Me.Panel3)
        Me.PLeft.Controls.Add(Me.Button2)
        Me.PLeft.Controls.Add(Me.Panel1)
        Me.PLeft.Controls.Add(Me.ButtomMA2)
        Me.PLeft.Controls.Add(Me.ButtomMA1)
        Me.PLeft.Controls.Add(Me.Panel2)
        Me.PLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PLeft.Location = New System.Drawing.Point(0, 15)
        Me.PLeft.Name = "PLeft"
        Me.PLeft.Size = New System.Drawing.Size(126, 725)
        Me.PLeft.TabIndex = 1
        '
        'ButtomMA4
        '
        Me.ButtomMA4.BackColor = System.Drawing.Color.Transparent
        Me.ButtomMA4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtomMA4.Location = New System.Drawing.Point(0, 299)
        Me.ButtomMA4.Name = "ButtomMA4"
        Me.ButtomMA4.Size = New System.Drawing.Size(125, 65)
        Me.ButtomMA4.TabIndex = 10
        '
        'ButtomMA3
        '
        Me.ButtomMA3.BackColor = System.Drawing.Color.Transparent
        Me.ButtomMA3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtomMA3.Location = New System.Drawing.Point(0, 235)
        Me.ButtomMA3.Name = "ButtomMA3"
        Me.ButtomMA3.Size = New System.Drawing.Size(125, 65)
        Me.ButtomMA3.TabIndex = 9
        '
        'PanelTT
        '
        Me.PanelTT.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelTT.Controls.Add(Me.LabelD0)
        Me.PanelTT.Controls.Add(Me.LabelD2)
        Me.PanelTT.Controls.Add(Me.LabelD1)
        Me.PanelTT.Controls.Add(Me.LabelX1)
        Me.PanelTT.Location = New System.Drawing.Point(10, 508)
        Me.PanelTT.Name = "PanelTT"
        Me.PanelTT.Size = New System.Drawing.Size(105, 141)
        Me.PanelTT.TabIndex = 2
        Me.PanelTT.Visible = False
        '
        'LabelD0
        '
        Me.LabelD0.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelD0.Location = New System.Drawing.Point(4, 109)
        Me.LabelD0.Name = "LabelD0"
        Me.LabelD0.Size = New System.Drawing.Size(97, 26)
        Me.LabelD0.TabIndex = 7
        Me.LabelD0.Text = "换台"
        Me.LabelD0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelD2
        '
        Me.LabelD2.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelD2.Location = New System.Drawing.Point(4, 78)
        Me.LabelD2.Name = "LabelD2"
        Me.LabelD2.Size = New System.Drawing.Size(97, 26)
        Me.LabelD2.TabIndex = 6
        Me.LabelD2.Text = "8501"
        Me.LabelD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelD1
        '
        Me.LabelD1.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelD1.Location = New System.Drawing.Point(4, 9)
        Me.LabelD1.Name = "LabelD1"
        Me.LabelD1.Size = New System.Drawing.Size(97, 26)
        Me.LabelD1.TabIndex = 5
        Me.LabelD1.Text = "8501"
        Me.LabelD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(34, 39)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(41, 35)
        Me.LabelX1.Symbol = ChrW(&HF063)
        Me.LabelX1.SymbolColor = System.Drawing.Color.Red
        Me.LabelX1.TabIndex = 2
        '
        'Button0
        '
        Me.Button0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button0.AutoCheckOnClick = True
        Me.Button0.CausesValidation = False
        Me.Button0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button0.FocusCuesEnabled = False
        Me.Button0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button0.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button0.ImageTextSpacing = 2
        Me.Button0.Location = New System.Drawing.Point(3, 368)
        Me.Button0.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(119, 57)
        Me.Button0.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button0.Symbol = ChrW(&HF074)
        Me.Button0.SymbolColor = System.Drawing.Color.DarkGreen
        Me.Button0.TabIndex = 8
        Me.Button0.TabStop = False
        Me.Button0.Text = "换/并台"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Brown
        Me.Panel6.Location = New System.Drawing.Point(1, 428)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(124, 1)
        Me.Panel6.TabIndex = 7
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.LabelT2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 639)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(124, 86)
        Me.Panel4.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Brown
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(124, 1)
        Me.Panel5.TabIndex = 3
        '
        'LabelT2
        '
        '
        '
        '
        Me.LabelT2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelT2.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.LabelT2.ImageTextSpacing = 1
        Me.LabelT2.Location = New System.Drawing.Point(3, 12)
        Me.LabelT2.Name = "LabelT2"
        Me.LabelT2.Size = New System.Drawing.Size(120, 55)
        Me.LabelT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.LabelT2.Symbol = ChrW(&HF0E8)
        Me.LabelT2.TabIndex = 2
        Me.LabelT2.Text = "部门名称"
        Me.LabelT2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Brown
        Me.Panel3.Location = New System.Drawing.Point(1, 492)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 1)
        Me.Panel3.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.CausesValidation = False
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button2.FocusCuesEnabled = False
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.Button2.ImageTextSpacing = 2
        Me.Button2.Location = New System.Drawing.Point(3, 432)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(119, 57)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button2.Symbol = ChrW(&HF0F6)
        Me.Button2.TabIndex = 6
        Me.Button2.TabStop = False
        Me.Button2.Text = "交接班"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.LabelT1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 106)
        Me.Panel1.TabIndex = 0
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.CausesValidation = False
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.FocusCuesEnabled = False
        Me.ButtonX2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonX2.Location = New System.Drawing.Point(4, 75)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(117, 29)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.Symbol = ChrW(&HF021)
        Me.ButtonX2.SymbolSize = 13.0!
        Me.ButtonX2.TabIndex = 5
        Me.ButtonX2.TabStop = False
        Me.ButtonX2.Text = "刷新 F5"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.CausesValidation = False
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(14, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 37)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button1.Symbol = ChrW(&HF007)
        Me.Button1.TabIndex = 0
        Me.Button1.TabStop = False
        Me.Button1.Text = "退 出"
        '
        'LabelT1
        '
        Me.LabelT1.BackColor = System.Drawing.Color.Transparent
        Me.LabelT1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelT1.Location = New System.Drawing.Point(4, 48)
        Me.LabelT1.Name = "LabelT1"
        Me.LabelT1.Size = New System.Drawing.Size(119, 22)
        Me.LabelT1.TabIndex = 4
        Me.LabelT1.Text = "管理员"
        Me.LabelT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtomMA2
        '
        Me.ButtomMA2.BackColor = System.Drawing.Color.Transparent
        Me.ButtomMA2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtomMA2.Location = New System.Drawing.Point(0, 171)
        Me.ButtomMA2.Name = "ButtomMA2"
        Me.ButtomMA2.Size = New System.Drawing.Size(125, 65)
        Me.ButtomMA2.TabIndex = 5
        '
        'ButtomMA1
        '
        Me.ButtomMA1.BackColor = System.Drawing.Color.Transparent
        Me.ButtomMA1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtomMA1.Location = New System.Drawing.Point(0, 107)
        Me.ButtomMA1.Name = "ButtomMA1"
        Me.ButtomMA1.Size = New System.Drawing.Size(125, 65)
        Me.ButtomMA1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Brown
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(124, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 725)
        Me.Panel2.TabIndex = 2
        '
        'TimerM
        '
        Me.TimerM.Interval = 8000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'frmBillView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.ForestGreen
        Me.ClientSize = New System.Drawing.Size(1274, 768)
        Me.Controls.Add(Me.PMain)
        Me.Controls.Add(Me.PLeft)
        Me.Controls.Add(Me.PTop)
        Me.Controls.Add(Me.PBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBillView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "营业收银"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PBottom.ResumeLayout(False)
        Me.PMain.ResumeLayout(False)
        Me.PView4.ResumeLayout(False)
        Me.PView4.PerformLayout()
        Me.PView3.ResumeLayout(False)
        Me.PView3.PerformLayout()
        Me.PView2.ResumeLayout(False)
        Me.PView2.PerformLayout()
        CType(Me.DateTime1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateTime2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLeft.ResumeLayout(False)
        Me.PanelTT.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ButtonA1, ButtonA2, ButtonA3, ButtonB1, ButtonB2, ButtonB3, ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label6, Label7 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader22, ColumnHeader23, ColumnHeader24, ColumnHeader25, ColumnHeader26, ColumnHeader27, ColumnHeader28, ColumnHeader29, ColumnHeader30, ColumnHeader31, ColumnHeader32, ColumnHeader33, ColumnHeader34, ColumnHeader35, ColumnHeader36, ColumnHeader37, ColumnHeader38, ColumnHeader39, ColumnHeader40, ColumnHeader41, ColumnHeader42, ColumnHeader43, ColumnHeader44, ColumnHeader45, ColumnHeader46, ColumnHeader47, ColumnHeader48, ColumnHeader49, ColumnHeader50, ColumnHeader53, ColumnHeader54, ColumnHeader55 As System.Windows.Forms.ColumnHeader
End Class
