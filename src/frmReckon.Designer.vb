<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReckon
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
        Me.components = New System.ComponentModel.Container
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.TextBoxP2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Button5 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxP1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Button4 = New DevComponents.DotNetBar.ButtonX
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button3 = New DevComponents.DotNetBar.ButtonX
        Me.Button2 = New DevComponents.DotNetBar.ButtonX
        Me.Button1 = New DevComponents.DotNetBar.ButtonX
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.B7 = New DevComponents.DotNetBar.ButtonX
        Me.B4 = New DevComponents.DotNetBar.ButtonX
        Me.BC = New DevComponents.DotNetBar.ButtonX
        Me.B0 = New DevComponents.DotNetBar.ButtonX
        Me.B9 = New DevComponents.DotNetBar.ButtonX
        Me.BP = New DevComponents.DotNetBar.ButtonX
        Me.B3 = New DevComponents.DotNetBar.ButtonX
        Me.B5 = New DevComponents.DotNetBar.ButtonX
        Me.B6 = New DevComponents.DotNetBar.ButtonX
        Me.BS = New DevComponents.DotNetBar.ButtonX
        Me.B2 = New DevComponents.DotNetBar.ButtonX
        Me.B1 = New DevComponents.DotNetBar.ButtonX
        Me.B8 = New DevComponents.DotNetBar.ButtonX
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TextBoxV1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label6 = New System.Windows.Forms.Label
        Me.ListView2 = New TDepartPos.ListViewDoubleBuffered
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button6 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxD1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonT3 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonT2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX
        Me.TextBoxR = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.ListView1 = New TDepartPos.ListViewDoubleBuffered
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TextBox3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label9 = New System.Windows.Forms.Label
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ItemPanel1 = New DevComponents.DotNetBar.ItemPanel
        Me.ControlContainerItem1 = New DevComponents.DotNetBar.ControlContainerItem
        Me.ItemPanel2 = New DevComponents.DotNetBar.ItemPanel
        Me.ControlContainerItem2 = New DevComponents.DotNetBar.ControlContainerItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button7 = New DevComponents.DotNetBar.ButtonX
        Me.Panel13.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ItemPanel1.SuspendLayout()
        Me.ItemPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.Controls.Add(Me.Button7)
        Me.Panel13.Controls.Add(Me.TextBoxP2)
        Me.Panel13.Controls.Add(Me.Button5)
        Me.Panel13.Controls.Add(Me.TextBoxP1)
        Me.Panel13.Controls.Add(Me.Button4)
        Me.Panel13.Controls.Add(Me.Label2)
        Me.Panel13.Controls.Add(Me.Label4)
        Me.Panel13.Controls.Add(Me.Button3)
        Me.Panel13.Controls.Add(Me.Button2)
        Me.Panel13.Controls.Add(Me.Button1)
        Me.Panel13.Controls.Add(Me.Panel1)
        Me.Panel13.Location = New System.Drawing.Point(3, 2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(218, 664)
        Me.Panel13.TabIndex = 13
        '
        'TextBoxP2
        '
        Me.TextBoxP2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxP2.Border.Class = "TextBoxBorder"
        Me.TextBoxP2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP2.Enabled = False
        Me.TextBoxP2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxP2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxP2.Location = New System.Drawing.Point(146, 311)
        Me.TextBoxP2.Name = "TextBoxP2"
        Me.TextBoxP2.ReadOnly = True
        Me.TextBoxP2.Size = New System.Drawing.Size(65, 29)
        Me.TextBoxP2.TabIndex = 111
        '
        'Button5
        '
        Me.Button5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button5.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button5.Location = New System.Drawing.Point(59, 207)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 34)
        Me.Button5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button5.TabIndex = 47
        Me.Button5.Text = "电子券"
        Me.Button5.TextColor = System.Drawing.Color.Blue
        '
        'TextBoxP1
        '
        Me.TextBoxP1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxP1.Border.Class = "TextBoxBorder"
        Me.TextBoxP1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxP1.FocusHighlightEnabled = True
        Me.TextBoxP1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxP1.ForeColor = System.Drawing.Color.Black
        Me.TextBoxP1.Location = New System.Drawing.Point(45, 311)
        Me.TextBoxP1.Name = "TextBoxP1"
        Me.TextBoxP1.Size = New System.Drawing.Size(65, 29)
        Me.TextBoxP1.TabIndex = 109
        '
        'Button4
        '
        Me.Button4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button4.Location = New System.Drawing.Point(59, 159)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 34)
        Me.Button4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "客房签单"
        Me.Button4.TextColor = System.Drawing.Color.Red
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 311)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 29)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "现付："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(109, 311)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 29)
        Me.Label4.TabIndex = 110
        Me.Label4.Text = "找零："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button3.Location = New System.Drawing.Point(59, 111)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 34)
        Me.Button3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "扫码支付"
        Me.Button3.TextColor = System.Drawing.Color.Red
        '
        'Button2
        '
        Me.Button2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button2.Location = New System.Drawing.Point(59, 15)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 34)
        Me.Button2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "取消 ESC"
        '
        'Button1
        '
        Me.Button1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button1.Location = New System.Drawing.Point(59, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 34)
        Me.Button1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "确定 F1"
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
        Me.Panel1.Location = New System.Drawing.Point(7, 361)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(206, 275)
        Me.Panel1.TabIndex = 42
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
        Me.B7.Size = New System.Drawing.Size(59, 49)
        Me.B7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B4.Size = New System.Drawing.Size(59, 49)
        Me.B4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.BC.Size = New System.Drawing.Size(197, 42)
        Me.BC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B0.Size = New System.Drawing.Size(59, 49)
        Me.B0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B9.Location = New System.Drawing.Point(141, 3)
        Me.B9.Name = "B9"
        Me.B9.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B9.Size = New System.Drawing.Size(59, 49)
        Me.B9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.BP.Location = New System.Drawing.Point(72, 174)
        Me.BP.Name = "BP"
        Me.BP.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.BP.Size = New System.Drawing.Size(59, 49)
        Me.BP.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B3.Location = New System.Drawing.Point(141, 117)
        Me.B3.Name = "B3"
        Me.B3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B3.Size = New System.Drawing.Size(59, 49)
        Me.B3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B5.Location = New System.Drawing.Point(72, 60)
        Me.B5.Name = "B5"
        Me.B5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B5.Size = New System.Drawing.Size(59, 49)
        Me.B5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B6.Location = New System.Drawing.Point(141, 60)
        Me.B6.Name = "B6"
        Me.B6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B6.Size = New System.Drawing.Size(59, 49)
        Me.B6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.BS.Location = New System.Drawing.Point(141, 174)
        Me.BS.Name = "BS"
        Me.BS.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.BS.Size = New System.Drawing.Size(59, 49)
        Me.BS.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B2.Location = New System.Drawing.Point(72, 117)
        Me.B2.Name = "B2"
        Me.B2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B2.Size = New System.Drawing.Size(59, 49)
        Me.B2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B1.Size = New System.Drawing.Size(59, 49)
        Me.B1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.B8.Location = New System.Drawing.Point(72, 3)
        Me.B8.Name = "B8"
        Me.B8.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(4)
        Me.B8.Size = New System.Drawing.Size(59, 49)
        Me.B8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.B8.TabIndex = 38
        Me.B8.TabStop = False
        Me.B8.Text = "8"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(633, 665)
        Me.Panel2.TabIndex = 15
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SeaShell
        Me.Panel4.Controls.Add(Me.TextBoxV1)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.ListView2)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.TextBoxD1)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(11, 617)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(612, 43)
        Me.Panel4.TabIndex = 17
        '
        'TextBoxV1
        '
        Me.TextBoxV1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxV1.Border.Class = "TextBoxBorder"
        Me.TextBoxV1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxV1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxV1.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxV1.Location = New System.Drawing.Point(492, 7)
        Me.TextBoxV1.Name = "TextBoxV1"
        Me.TextBoxV1.Size = New System.Drawing.Size(97, 29)
        Me.TextBoxV1.TabIndex = 111
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(409, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 14)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "已开票金额:"
        '
        'ListView2
        '
        Me.ListView2.AllowColumnReorder = True
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.ListView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(272, 10)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(55, 26)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 109
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.ListView2.Visible = False
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "券号"
        Me.ColumnHeader17.Width = 120
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "面额"
        Me.ColumnHeader18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader18.Width = 90
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(1, 36)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Button6
        '
        Me.Button6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button6.Checked = True
        Me.Button6.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button6.Location = New System.Drawing.Point(193, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(73, 29)
        Me.Button6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button6.TabIndex = 108
        Me.Button6.Text = "清空"
        '
        'TextBoxD1
        '
        Me.TextBoxD1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBoxD1.Border.Class = "TextBoxBorder"
        Me.TextBoxD1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxD1.Enabled = False
        Me.TextBoxD1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxD1.ForeColor = System.Drawing.Color.Black
        Me.TextBoxD1.Location = New System.Drawing.Point(92, 7)
        Me.TextBoxD1.Name = "TextBoxD1"
        Me.TextBoxD1.Size = New System.Drawing.Size(97, 29)
        Me.TextBoxD1.TabIndex = 105
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(9, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 14)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "电子券金额:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ButtonT3)
        Me.GroupBox1.Controls.Add(Me.ButtonT2)
        Me.GroupBox1.Controls.Add(Me.ButtonT1)
        Me.GroupBox1.Controls.Add(Me.TextBoxR)
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(612, 564)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'ButtonT3
        '
        Me.ButtonT3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT3.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonT3.Location = New System.Drawing.Point(376, 10)
        Me.ButtonT3.Name = "ButtonT3"
        Me.ButtonT3.Size = New System.Drawing.Size(93, 31)
        Me.ButtonT3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT3.TabIndex = 109
        Me.ButtonT3.Text = "全额"
        Me.ButtonT3.Visible = False
        '
        'ButtonT2
        '
        Me.ButtonT2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT2.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonT2.Location = New System.Drawing.Point(476, 10)
        Me.ButtonT2.Name = "ButtonT2"
        Me.ButtonT2.Size = New System.Drawing.Size(93, 31)
        Me.ButtonT2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT2.TabIndex = 107
        Me.ButtonT2.Text = "清除"
        Me.ButtonT2.Visible = False
        '
        'ButtonT1
        '
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonT1.Location = New System.Drawing.Point(276, 10)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Size = New System.Drawing.Size(93, 31)
        Me.ButtonT1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonT1.TabIndex = 15
        Me.ButtonT1.Text = "计算"
        Me.ButtonT1.Visible = False
        '
        'TextBoxR
        '
        '
        '
        '
        Me.TextBoxR.Border.Class = "TextBoxBorder"
        Me.TextBoxR.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBoxR.FocusHighlightEnabled = True
        Me.TextBoxR.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxR.Location = New System.Drawing.Point(124, 11)
        Me.TextBoxR.Name = "TextBoxR"
        Me.TextBoxR.Size = New System.Drawing.Size(116, 29)
        Me.TextBoxR.TabIndex = 106
        Me.TextBoxR.Text = "235"
        Me.TextBoxR.Visible = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16, Me.ColumnHeader13, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(2, 8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(608, 556)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 108
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "编号"
        Me.ColumnHeader16.Width = 120
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "项目名称"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "单位"
        Me.ColumnHeader11.Width = 30
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 100
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = ""
        Me.ColumnHeader14.Width = 100
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Width = 100
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(10, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(613, 43)
        Me.Panel3.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox3.Border.Class = "TextBoxBorder"
        Me.TextBox3.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(266, 7)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(88, 29)
        Me.TextBox3.TabIndex = 109
        Me.TextBox3.Text = "235"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(194, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "已付金额:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(406, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 14)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "未分配金额:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox2.Border.Class = "TextBoxBorder"
        Me.TextBox2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(493, 7)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(83, 29)
        Me.TextBox2.TabIndex = 106
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(76, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(88, 29)
        Me.TextBox1.TabIndex = 105
        Me.TextBox1.Text = "235"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "应收金额:"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "付款方式"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "已付金额"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "启用"
        Me.ColumnHeader5.Width = 30
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        '
        'ColumnHeader7
        '
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "付款方式"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "已付金额"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "启用"
        Me.ColumnHeader8.Width = 30
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        '
        'ColumnHeader10
        '
        '
        'ItemPanel1
        '
        '
        '
        '
        Me.ItemPanel1.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.ItemPanel1.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel1.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemPanel1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel1.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel1.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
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
        Me.ItemPanel1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem1})
        Me.ItemPanel1.Location = New System.Drawing.Point(2, 2)
        Me.ItemPanel1.Name = "ItemPanel1"
        Me.ItemPanel1.Size = New System.Drawing.Size(640, 675)
        Me.ItemPanel1.TabIndex = 16
        Me.ItemPanel1.Text = "ItemPanel1"
        '
        'ControlContainerItem1
        '
        Me.ControlContainerItem1.AllowItemResize = False
        Me.ControlContainerItem1.Control = Me.Panel2
        Me.ControlContainerItem1.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem1.Name = "ControlContainerItem1"
        '
        'ItemPanel2
        '
        '
        '
        '
        Me.ItemPanel2.BackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.ItemPanel2.BackgroundStyle.BackColorGradientAngle = 90
        Me.ItemPanel2.BackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.ItemPanel2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderBottomWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ItemPanel2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderLeftWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderRightWidth = 1
        Me.ItemPanel2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ItemPanel2.BackgroundStyle.BorderTopWidth = 1
        Me.ItemPanel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemPanel2.ContainerControlProcessDialogKey = True
        Me.ItemPanel2.Controls.Add(Me.Panel13)
        Me.ItemPanel2.DragDropSupport = True
        Me.ItemPanel2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ControlContainerItem2})
        Me.ItemPanel2.Location = New System.Drawing.Point(647, 2)
        Me.ItemPanel2.Name = "ItemPanel2"
        Me.ItemPanel2.Size = New System.Drawing.Size(227, 675)
        Me.ItemPanel2.TabIndex = 17
        Me.ItemPanel2.Text = "ItemPanel2"
        '
        'ControlContainerItem2
        '
        Me.ControlContainerItem2.AllowItemResize = False
        Me.ControlContainerItem2.Control = Me.Panel13
        Me.ControlContainerItem2.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ControlContainerItem2.Name = "ControlContainerItem2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'Button7
        '
        Me.Button7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button7.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button7.Location = New System.Drawing.Point(59, 255)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(97, 34)
        Me.Button7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button7.TabIndex = 112
        Me.Button7.Text = "+ 暂挂 +"
        Me.Button7.TextColor = System.Drawing.Color.Red
        '
        'frmReckon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 679)
        Me.Controls.Add(Me.ItemPanel2)
        Me.Controls.Add(Me.ItemPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReckon"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "收银结账"
        Me.Panel13.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ItemPanel1.ResumeLayout(False)
        Me.ItemPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents BC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BS As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BP As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents B4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonT2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonT1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBoxR As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ItemPanel1 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem1 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ItemPanel2 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Button2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonT3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxD1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ListView2 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxP1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxP2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxV1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button7 As DevComponents.DotNetBar.ButtonX
End Class
