<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.CheckBoxA5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckRD2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxA4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxA3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonS1 = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxA1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBoxA2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckBox1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SuperTabItem1 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.IPServer = New DevComponents.DotNetBar.ItemPanel()
        Me.IPServer1 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer2 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer3 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer4 = New DevComponents.DotNetBar.LabelItem()
        Me.IPServer5 = New DevComponents.DotNetBar.LabelItem()
        Me.SuperTabItem2 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxRT2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxRT1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel()
        Me.ColorPickerDropDown1 = New DevComponents.DotNetBar.ColorPickerDropDown()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.IPLock = New DevComponents.DotNetBar.ItemPanel()
        Me.IPLock1 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock2 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock3 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock4 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock5 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock6 = New DevComponents.DotNetBar.TextBoxItem()
        Me.IPLock7 = New DevComponents.DotNetBar.TextBoxItem()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.IPLockCheck1 = New DevComponents.DotNetBar.CheckBoxItem()
        Me.IPManCard = New DevComponents.DotNetBar.ItemPanel()
        Me.IPManCard1 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.IPManCard2 = New DevComponents.DotNetBar.ComboBoxItem()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RButton6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton5 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton4 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RButton1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBoxD1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.CheckR3 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckR2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.CheckR1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.CheckBoxA6 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SuperTabControl1
        '
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.FixedTabSize = New System.Drawing.Size(100, 30)
        Me.SuperTabControl1.Location = New System.Drawing.Point(3, 43)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(794, 404)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem1, Me.SuperTabItem2, Me.SuperTabItem4, Me.SuperTabItem5})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA6)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA5)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckRD2)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA4)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA3)
        Me.SuperTabControlPanel1.Controls.Add(Me.ButtonX3)
        Me.SuperTabControlPanel1.Controls.Add(Me.ButtonS1)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA1)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBoxA2)
        Me.SuperTabControlPanel1.Controls.Add(Me.CheckBox1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(692, 404)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.SuperTabItem1
        '
        'CheckBoxA5
        '
        Me.CheckBoxA5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA5.Location = New System.Drawing.Point(33, 334)
        Me.CheckBoxA5.Name = "CheckBoxA5"
        Me.CheckBoxA5.Size = New System.Drawing.Size(137, 20)
        Me.CheckBoxA5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA5.TabIndex = 48
        Me.CheckBoxA5.Text = "无权限的菜单不显示"
        '
        'CheckRD2
        '
        Me.CheckRD2.AutoSize = True
        Me.CheckRD2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckRD2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckRD2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckRD2.Location = New System.Drawing.Point(33, 155)
        Me.CheckRD2.Name = "CheckRD2"
        Me.CheckRD2.Size = New System.Drawing.Size(255, 18)
        Me.CheckRD2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckRD2.TabIndex = 19
        Me.CheckRD2.Text = "单据打印使用打印机默认纸张大小typaper"
        '
        'CheckBoxA4
        '
        Me.CheckBoxA4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA4.Location = New System.Drawing.Point(33, 360)
        Me.CheckBoxA4.Name = "CheckBoxA4"
        Me.CheckBoxA4.Size = New System.Drawing.Size(128, 23)
        Me.CheckBoxA4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA4.TabIndex = 18
        Me.CheckBoxA4.Text = "启用统计计算模式"
        '
        'CheckBoxA3
        '
        Me.CheckBoxA3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA3.Location = New System.Drawing.Point(33, 119)
        Me.CheckBoxA3.Name = "CheckBoxA3"
        Me.CheckBoxA3.Size = New System.Drawing.Size(199, 23)
        Me.CheckBoxA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA3.TabIndex = 17
        Me.CheckBoxA3.Text = "收银主界面允许最小化和最大化"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX3.Location = New System.Drawing.Point(401, 103)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(275, 30)
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX3.TabIndex = 15
        Me.ButtonX3.Text = "库存项目单位和类型变更扫描调整"
        Me.ButtonX3.TextColor = System.Drawing.Color.Red
        '
        'ButtonS1
        '
        Me.ButtonS1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonS1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonS1.Location = New System.Drawing.Point(401, 14)
        Me.ButtonS1.Name = "ButtonS1"
        Me.ButtonS1.Size = New System.Drawing.Size(275, 30)
        Me.ButtonS1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonS1.TabIndex = 14
        Me.ButtonS1.Text = "清空库存营业数据"
        Me.ButtonS1.TextColor = System.Drawing.Color.Red
        '
        'CheckBoxA1
        '
        Me.CheckBoxA1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA1.Location = New System.Drawing.Point(33, 54)
        Me.CheckBoxA1.Name = "CheckBoxA1"
        Me.CheckBoxA1.Size = New System.Drawing.Size(162, 23)
        Me.CheckBoxA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA1.TabIndex = 10
        Me.CheckBoxA1.Text = "总台交班后自动切换工号"
        '
        'CheckBoxA2
        '
        Me.CheckBoxA2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA2.Location = New System.Drawing.Point(33, 88)
        Me.CheckBoxA2.Name = "CheckBoxA2"
        Me.CheckBoxA2.Size = New System.Drawing.Size(187, 20)
        Me.CheckBoxA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA2.TabIndex = 11
        Me.CheckBoxA2.Text = "库存单据允许不输入原始单号"
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBox1.Location = New System.Drawing.Point(33, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "退出系统出现消息提示"
        '
        'SuperTabItem1
        '
        Me.SuperTabItem1.AttachedControl = Me.SuperTabControlPanel1
        Me.SuperTabItem1.GlobalItem = False
        Me.SuperTabItem1.Name = "SuperTabItem1"
        Me.SuperTabItem1.Text = "营业参数设置"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.IPServer)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(692, 404)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.SuperTabItem2
        '
        'IPServer
        '
        '
        '
        '
        Me.IPServer.BackgroundStyle.Class = "ItemPanel"
        Me.IPServer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPServer.BackgroundStyle.PaddingBottom = 10
        Me.IPServer.BackgroundStyle.PaddingLeft = 10
        Me.IPServer.BackgroundStyle.PaddingRight = 10
        Me.IPServer.BackgroundStyle.PaddingTop = 10
        Me.IPServer.ContainerControlProcessDialogKey = True
        Me.IPServer.DragDropSupport = True
        Me.IPServer.Enabled = False
        Me.IPServer.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPServer1, Me.IPServer2, Me.IPServer3, Me.IPServer4, Me.IPServer5})
        Me.IPServer.ItemSpacing = 10
        Me.IPServer.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPServer.Location = New System.Drawing.Point(23, 21)
        Me.IPServer.Name = "IPServer"
        Me.IPServer.Size = New System.Drawing.Size(406, 142)
        Me.IPServer.TabIndex = 4
        Me.IPServer.Text = "ItemPanel1"
        '
        'IPServer1
        '
        Me.IPServer1.Name = "IPServer1"
        Me.IPServer1.Text = "分店名称:"
        '
        'IPServer2
        '
        Me.IPServer2.Name = "IPServer2"
        Me.IPServer2.Text = "服务器IP:"
        '
        'IPServer3
        '
        Me.IPServer3.Name = "IPServer3"
        Me.IPServer3.Text = "服务地址:"
        '
        'IPServer4
        '
        Me.IPServer4.Name = "IPServer4"
        Me.IPServer4.Text = "连接方式:"
        '
        'IPServer5
        '
        Me.IPServer5.Name = "IPServer5"
        Me.IPServer5.Text = "当前部门:"
        '
        'SuperTabItem2
        '
        Me.SuperTabItem2.AttachedControl = Me.SuperTabControlPanel2
        Me.SuperTabItem2.GlobalItem = False
        Me.SuperTabItem2.Name = "SuperTabItem2"
        Me.SuperTabItem2.Text = "数据服务参数"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.Label4)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label5)
        Me.SuperTabControlPanel5.Controls.Add(Me.TextBoxRT2)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label3)
        Me.SuperTabControlPanel5.Controls.Add(Me.TextBoxRT1)
        Me.SuperTabControlPanel5.Controls.Add(Me.Label2)
        Me.SuperTabControlPanel5.Controls.Add(Me.ItemPanel1)
        Me.SuperTabControlPanel5.Controls.Add(Me.DataGridView1)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(692, 404)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(236, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "PIX"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(236, 322)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "PIX"
        '
        'TextBoxRT2
        '
        '
        '
        '
        Me.TextBoxRT2.Border.Class = "TextBoxBorder"
        Me.TextBoxRT2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxRT2.Location = New System.Drawing.Point(159, 351)
        Me.TextBoxRT2.Name = "TextBoxRT2"
        Me.TextBoxRT2.Size = New System.Drawing.Size(73, 21)
        Me.TextBoxRT2.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(28, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "桌台状态图单元格宽度:"
        '
        'TextBoxRT1
        '
        '
        '
        '
        Me.TextBoxRT1.Border.Class = "TextBoxBorder"
        Me.TextBoxRT1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxRT1.Location = New System.Drawing.Point(159, 317)
        Me.TextBoxRT1.Name = "TextBoxRT1"
        Me.TextBoxRT1.Size = New System.Drawing.Size(73, 21)
        Me.TextBoxRT1.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(28, 320)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "桌台状态图单元格高度:"
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.Class = "ItemPanel"
        Me.ItemPanel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel1.ContainerControlProcessDialogKey = True
        Me.ItemPanel1.DragDropSupport = True
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ColorPickerDropDown1})
        Me.ItemPanel1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemPanel1.Location = New System.Drawing.Point(18, 44)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(82, 27)
        Me.ItemPanel1.TabIndex = 3
        Me.ItemPanel1.Text = "ItemPanel1"
        Me.ItemPanel1.Visible = False
        '
        'ColorPickerDropDown1
        '
        Me.ColorPickerDropDown1.Name = "ColorPickerDropDown1"
        Me.ColorPickerDropDown1.SubItemsExpandWidth = 20
        Me.ColorPickerDropDown1.Text = "设置颜色"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeight = 22
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3})
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.OldLace
        Me.DataGridView1.Location = New System.Drawing.Point(104, 17)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 70
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(455, 239)
        Me.DataGridView1.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "状态名称"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "备注说明"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 300
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "房态颜色设置"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.IPLock)
        Me.SuperTabControlPanel4.Controls.Add(Me.IPManCard)
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBox7)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label37)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label36)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label35)
        Me.SuperTabControlPanel4.Controls.Add(Me.TextBoxD1)
        Me.SuperTabControlPanel4.Controls.Add(Me.Label34)
        Me.SuperTabControlPanel4.Controls.Add(Me.GroupBox10)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(102, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(692, 404)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
        '
        'IPLock
        '
        '
        '
        '
        Me.IPLock.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IPLock.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderBottomWidth = 1
        Me.IPLock.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.IPLock.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderLeftWidth = 1
        Me.IPLock.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderRightWidth = 1
        Me.IPLock.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPLock.BackgroundStyle.BorderTopWidth = 1
        Me.IPLock.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPLock.BackgroundStyle.PaddingBottom = 10
        Me.IPLock.BackgroundStyle.PaddingLeft = 10
        Me.IPLock.BackgroundStyle.PaddingRight = 20
        Me.IPLock.BackgroundStyle.PaddingTop = 10
        Me.IPLock.ContainerControlProcessDialogKey = True
        Me.IPLock.DragDropSupport = True
        Me.IPLock.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPLock1, Me.IPLock2, Me.IPLock3, Me.IPLock4, Me.IPLock5, Me.IPLock6, Me.IPLock7, Me.LabelItem1, Me.IPLockCheck1})
        Me.IPLock.ItemSpacing = 6
        Me.IPLock.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPLock.Location = New System.Drawing.Point(13, 90)
        Me.IPLock.Name = "IPLock"
        Me.IPLock.Size = New System.Drawing.Size(376, 252)
        Me.IPLock.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.IPLock.TabIndex = 22
        '
        'IPLock1
        '
        Me.IPLock1.AlwaysShowCaption = True
        Me.IPLock1.Caption = "[1]门锁接口参数1:"
        Me.IPLock1.Name = "IPLock1"
        Me.IPLock1.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock1.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock2
        '
        Me.IPLock2.AlwaysShowCaption = True
        Me.IPLock2.Caption = "[2]门锁接口参数2:"
        Me.IPLock2.Name = "IPLock2"
        Me.IPLock2.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock2.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock3
        '
        Me.IPLock3.AlwaysShowCaption = True
        Me.IPLock3.Caption = "[3]门锁接口参数3:"
        Me.IPLock3.Name = "IPLock3"
        Me.IPLock3.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock3.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock4
        '
        Me.IPLock4.AlwaysShowCaption = True
        Me.IPLock4.Caption = "[4]门锁接口参数4:"
        Me.IPLock4.Name = "IPLock4"
        Me.IPLock4.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock4.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock5
        '
        Me.IPLock5.AlwaysShowCaption = True
        Me.IPLock5.Caption = "[5]门锁接口参数5:"
        Me.IPLock5.Name = "IPLock5"
        Me.IPLock5.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock5.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock6
        '
        Me.IPLock6.AlwaysShowCaption = True
        Me.IPLock6.Caption = "[6]门锁接口参数6:"
        Me.IPLock6.Name = "IPLock6"
        Me.IPLock6.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock6.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'IPLock7
        '
        Me.IPLock7.AlwaysShowCaption = True
        Me.IPLock7.Caption = "[7]门锁接口参数7:"
        Me.IPLock7.Name = "IPLock7"
        Me.IPLock7.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.IPLock7.WatermarkColor = System.Drawing.SystemColors.GrayText
        '
        'LabelItem1
        '
        Me.LabelItem1.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = "  注：对应门锁接口中""酒店测试.exe""中的行号栏目"
        '
        'IPLockCheck1
        '
        Me.IPLockCheck1.Name = "IPLockCheck1"
        Me.IPLockCheck1.Text = "已对接门锁接口参数（""门锁接口参数5""为3表示为演示操作）"
        '
        'IPManCard
        '
        '
        '
        '
        Me.IPManCard.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.IPManCard.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderBottomWidth = 1
        Me.IPManCard.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.IPManCard.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderLeftWidth = 1
        Me.IPManCard.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderRightWidth = 1
        Me.IPManCard.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.IPManCard.BackgroundStyle.BorderTopWidth = 1
        Me.IPManCard.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IPManCard.BackgroundStyle.PaddingBottom = 10
        Me.IPManCard.BackgroundStyle.PaddingLeft = 10
        Me.IPManCard.BackgroundStyle.PaddingRight = 20
        Me.IPManCard.BackgroundStyle.PaddingTop = 10
        Me.IPManCard.ContainerControlProcessDialogKey = True
        Me.IPManCard.DragDropSupport = True
        Me.IPManCard.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.IPManCard1, Me.IPManCard2})
        Me.IPManCard.ItemSpacing = 3
        Me.IPManCard.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.IPManCard.Location = New System.Drawing.Point(13, 8)
        Me.IPManCard.Name = "IPManCard"
        Me.IPManCard.Size = New System.Drawing.Size(376, 72)
        Me.IPManCard.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.IPManCard.TabIndex = 21
        '
        'IPManCard1
        '
        Me.IPManCard1.AlwaysShowCaption = True
        Me.IPManCard1.Caption = "二代身份证阅读器:"
        Me.IPManCard1.DropDownHeight = 106
        Me.IPManCard1.ItemHeight = 16
        Me.IPManCard1.Name = "IPManCard1"
        '
        'IPManCard2
        '
        Me.IPManCard2.AlwaysShowCaption = True
        Me.IPManCard2.Caption = "二代身份证端口号:"
        Me.IPManCard2.DropDownHeight = 106
        Me.IPManCard2.ItemHeight = 16
        Me.IPManCard2.Name = "IPManCard2"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.RButton6)
        Me.GroupBox7.Controls.Add(Me.RButton5)
        Me.GroupBox7.Controls.Add(Me.RButton4)
        Me.GroupBox7.Controls.Add(Me.RButton3)
        Me.GroupBox7.Controls.Add(Me.RButton2)
        Me.GroupBox7.Controls.Add(Me.RButton1)
        Me.GroupBox7.Controls.Add(Me.ButtonX7)
        Me.GroupBox7.Enabled = False
        Me.GroupBox7.Location = New System.Drawing.Point(416, 1)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(258, 139)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        '
        'RButton6
        '
        '
        '
        '
        Me.RButton6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton6.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton6.Location = New System.Drawing.Point(129, 73)
        Me.RButton6.Name = "RButton6"
        Me.RButton6.Size = New System.Drawing.Size(118, 23)
        Me.RButton6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton6.TabIndex = 5
        Me.RButton6.Text = "明泰URF-R300-R"
        '
        'RButton5
        '
        '
        '
        '
        Me.RButton5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton5.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton5.Location = New System.Drawing.Point(129, 44)
        Me.RButton5.Name = "RButton5"
        Me.RButton5.Size = New System.Drawing.Size(70, 23)
        Me.RButton5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton5.TabIndex = 4
        Me.RButton5.Text = "门锁卡"
        '
        'RButton4
        '
        '
        '
        '
        Me.RButton4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton4.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton4.Location = New System.Drawing.Point(11, 73)
        Me.RButton4.Name = "RButton4"
        Me.RButton4.Size = New System.Drawing.Size(103, 23)
        Me.RButton4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton4.TabIndex = 3
        Me.RButton4.Text = "RFM1卡(联盟)"
        '
        'RButton3
        '
        '
        '
        '
        Me.RButton3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton3.Location = New System.Drawing.Point(11, 44)
        Me.RButton3.Name = "RButton3"
        Me.RButton3.Size = New System.Drawing.Size(67, 23)
        Me.RButton3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton3.TabIndex = 2
        Me.RButton3.Text = "RFID卡"
        '
        'RButton2
        '
        '
        '
        '
        Me.RButton2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton2.Location = New System.Drawing.Point(129, 15)
        Me.RButton2.Name = "RButton2"
        Me.RButton2.Size = New System.Drawing.Size(68, 23)
        Me.RButton2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton2.TabIndex = 1
        Me.RButton2.Text = "磁条卡"
        '
        'RButton1
        '
        '
        '
        '
        Me.RButton1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RButton1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RButton1.Location = New System.Drawing.Point(11, 15)
        Me.RButton1.Name = "RButton1"
        Me.RButton1.Size = New System.Drawing.Size(68, 23)
        Me.RButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RButton1.TabIndex = 0
        Me.RButton1.Text = "标签卡"
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX7.Location = New System.Drawing.Point(12, 106)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(187, 25)
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX7.TabIndex = 6
        Me.ButtonX7.Text = "会员读卡参数(门锁接口方式)"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label37.Location = New System.Drawing.Point(394, 359)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 12)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "必须以""/""符号结尾"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label36.Location = New System.Drawing.Point(260, 381)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(257, 12)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "微信退款证书必须采用绝对路径(WxPay.Config)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label35.Location = New System.Drawing.Point(21, 380)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(221, 12)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "格式：http://www.shop.example/weixin/"
        '
        'TextBoxD1
        '
        '
        '
        '
        Me.TextBoxD1.Border.Class = "TextBoxBorder"
        Me.TextBoxD1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxD1.Location = New System.Drawing.Point(97, 353)
        Me.TextBoxD1.Name = "TextBoxD1"
        Me.TextBoxD1.Size = New System.Drawing.Size(292, 21)
        Me.TextBoxD1.TabIndex = 17
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(21, 356)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "微信应用URL:"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.CheckR3)
        Me.GroupBox10.Controls.Add(Me.CheckR2)
        Me.GroupBox10.Controls.Add(Me.CheckR1)
        Me.GroupBox10.Location = New System.Drawing.Point(416, 151)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(144, 107)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        '
        'CheckR3
        '
        Me.CheckR3.AutoSize = True
        '
        '
        '
        Me.CheckR3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR3.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR3.Location = New System.Drawing.Point(14, 75)
        Me.CheckR3.Name = "CheckR3"
        Me.CheckR3.Size = New System.Drawing.Size(113, 18)
        Me.CheckR3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR3.TabIndex = 2
        Me.CheckR3.Text = "双路来电接收器"
        '
        'CheckR2
        '
        Me.CheckR2.AutoSize = True
        '
        '
        '
        Me.CheckR2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR2.Location = New System.Drawing.Point(14, 48)
        Me.CheckR2.Name = "CheckR2"
        Me.CheckR2.Size = New System.Drawing.Size(113, 18)
        Me.CheckR2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR2.TabIndex = 1
        Me.CheckR2.Text = "单路来电接收器"
        '
        'CheckR1
        '
        Me.CheckR1.AutoSize = True
        '
        '
        '
        Me.CheckR1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckR1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.CheckR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckR1.Location = New System.Drawing.Point(14, 20)
        Me.CheckR1.Name = "CheckR1"
        Me.CheckR1.Size = New System.Drawing.Size(113, 18)
        Me.CheckR1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckR1.TabIndex = 0
        Me.CheckR1.Text = "未启用来电接收"
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "接口参数设置"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "分店参数设置"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX1.Location = New System.Drawing.Point(611, 7)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(75, 25)
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX1.TabIndex = 1
        Me.ButtonX1.Text = "保存 F1"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX2.Location = New System.Drawing.Point(699, 7)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(79, 25)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX2.TabIndex = 2
        Me.ButtonX2.Text = "取消 ESC"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LavenderBlush
        Me.Panel1.Controls.Add(Me.ButtonX8)
        Me.Panel1.Controls.Add(Me.ButtonX6)
        Me.Panel1.Controls.Add(Me.ButtonX5)
        Me.Panel1.Controls.Add(Me.ButtonX4)
        Me.Panel1.Controls.Add(Me.ButtonX2)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(794, 39)
        Me.Panel1.TabIndex = 1
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX8.Location = New System.Drawing.Point(115, 7)
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Size = New System.Drawing.Size(107, 25)
        Me.ButtonX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX8.TabIndex = 14
        Me.ButtonX8.Text = "初始化为默认参数"
        Me.ButtonX8.TextColor = System.Drawing.Color.Red
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX6.Location = New System.Drawing.Point(235, 7)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(99, 25)
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX6.TabIndex = 13
        Me.ButtonX6.Text = "清空营业数据"
        Me.ButtonX6.TextColor = System.Drawing.Color.Red
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX5.Location = New System.Drawing.Point(347, 7)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(99, 25)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX5.TabIndex = 12
        Me.ButtonX5.Text = "保存所有参数"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.ButtonX4.Location = New System.Drawing.Point(492, 7)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(106, 25)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.ButtonX4.TabIndex = 6
        Me.ButtonX4.Text = "设置系统版本号"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 448)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(797, 17)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 3
        '
        'CheckBoxA6
        '
        Me.CheckBoxA6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CheckBoxA6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CheckBoxA6.Location = New System.Drawing.Point(207, 20)
        Me.CheckBoxA6.Name = "CheckBoxA6"
        Me.CheckBoxA6.Size = New System.Drawing.Size(152, 23)
        Me.CheckBoxA6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CheckBoxA6.TabIndex = 49
        Me.CheckBoxA6.Text = "登录允许选择用户信息"
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 467)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统参数配置——首次创建分店请先点""保存所有参数""按钮"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.SuperTabControlPanel1.PerformLayout()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.SuperTabControlPanel5.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.SuperTabControlPanel4.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem1 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem2 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents IPServer As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents IPServer1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents IPServer2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents IPServer3 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents IPServer4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ColorPickerDropDown1 As DevComponents.DotNetBar.ColorPickerDropDown
    Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RButton1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RButton5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RButton4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RButton3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RButton2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxA2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckR3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckR2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckR1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxA1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RButton6 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBoxD1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents IPManCard As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents IPManCard1 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents IPManCard2 As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents IPLock As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents IPLock1 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock2 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock3 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock4 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock5 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock6 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents IPLock7 As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents IPLockCheck1 As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents TextBoxRT2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRT1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonS1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents IPServer5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxA3 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxA4 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckRD2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxA5 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CheckBoxA6 As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
