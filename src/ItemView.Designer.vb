<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemView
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
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonK = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonP = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonL = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelType = New System.Windows.Forms.Panel()
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ViewPanel = New System.Windows.Forms.Panel()
        Me.ItemSuit1 = New TDepartPos.ItemSuit()
        Me.PanelTop.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelType.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ViewPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Transparent
        Me.PanelTop.Controls.Add(Me.Label1)
        Me.PanelTop.Controls.Add(Me.TextBox1)
        Me.PanelTop.Controls.Add(Me.ButtonK)
        Me.PanelTop.Controls.Add(Me.ButtonP)
        Me.PanelTop.Controls.Add(Me.ButtonL)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(428, 44)
        Me.PanelTop.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "编码:"
        '
        'TextBox1
        '
        Me.TextBox1.Border.Class = "TextBoxBorder"
        Me.TextBox1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(46, 11)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(128, 23)
        Me.TextBox1.TabIndex = 1
        '
        'ButtonK
        '
        Me.ButtonK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonK.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonK.FocusCuesEnabled = False
        Me.ButtonK.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonK.Location = New System.Drawing.Point(180, 6)
        Me.ButtonK.Name = "ButtonK"
        Me.ButtonK.Size = New System.Drawing.Size(74, 32)
        Me.ButtonK.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonK.TabIndex = 2
        Me.ButtonK.TabStop = False
        Me.ButtonK.Text = "键盘"
        '
        'ButtonP
        '
        Me.ButtonP.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonP.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonP.FocusCuesEnabled = False
        Me.ButtonP.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonP.Location = New System.Drawing.Point(258, 6)
        Me.ButtonP.Name = "ButtonP"
        Me.ButtonP.Size = New System.Drawing.Size(80, 32)
        Me.ButtonP.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonP.TabIndex = 3
        Me.ButtonP.TabStop = False
        Me.ButtonP.Text = "套餐"
        '
        'ButtonL
        '
        Me.ButtonL.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonL.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonL.FocusCuesEnabled = False
        Me.ButtonL.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonL.Location = New System.Drawing.Point(342, 6)
        Me.ButtonL.Name = "ButtonL"
        Me.ButtonL.Size = New System.Drawing.Size(80, 32)
        Me.ButtonL.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonL.TabIndex = 4
        Me.ButtonL.TabStop = False
        Me.ButtonL.Text = "临时菜"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PanelType)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 613)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 96)
        Me.Panel1.TabIndex = 2
        '
        'PanelType
        '
        Me.PanelType.Controls.Add(Me.ButtonT1)
        Me.PanelType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelType.Location = New System.Drawing.Point(0, 1)
        Me.PanelType.Name = "PanelType"
        Me.PanelType.Size = New System.Drawing.Size(338, 95)
        Me.PanelType.TabIndex = 4
        '
        'ButtonT1
        '
        Me.ButtonT1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonT1.CausesValidation = False
        Me.ButtonT1.Checked = True
        Me.ButtonT1.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonT1.FocusCuesEnabled = False
        Me.ButtonT1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonT1.Location = New System.Drawing.Point(5, 5)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.ButtonT1.Size = New System.Drawing.Size(78, 40)
        Me.ButtonT1.Style = CType(5, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonT1.TabIndex = 1
        Me.ButtonT1.TabStop = False
        Me.ButtonT1.Text = "所有类型"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonA1)
        Me.Panel2.Controls.Add(Me.ButtonA2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(338, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(90, 95)
        Me.Panel2.TabIndex = 2
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.CausesValidation = False
        Me.ButtonA1.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonA1.FocusCuesEnabled = False
        Me.ButtonA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA1.Location = New System.Drawing.Point(5, 5)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.ButtonA1.Size = New System.Drawing.Size(80, 40)
        Me.ButtonA1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonA1.TabIndex = 0
        Me.ButtonA1.TabStop = False
        Me.ButtonA1.Text = "上一页"
        '
        'ButtonA2
        '
        Me.ButtonA2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA2.CausesValidation = False
        Me.ButtonA2.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonA2.FocusCuesEnabled = False
        Me.ButtonA2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA2.Location = New System.Drawing.Point(5, 50)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.ButtonA2.Size = New System.Drawing.Size(80, 40)
        Me.ButtonA2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonA2.TabIndex = 1
        Me.ButtonA2.TabStop = False
        Me.ButtonA2.Text = "下一页"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Brown
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(428, 1)
        Me.Panel3.TabIndex = 3
        '
        'ViewPanel
        '
        Me.ViewPanel.BackColor = System.Drawing.Color.Transparent
        Me.ViewPanel.Controls.Add(Me.ItemSuit1)
        Me.ViewPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewPanel.Location = New System.Drawing.Point(0, 44)
        Me.ViewPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ViewPanel.Name = "ViewPanel"
        Me.ViewPanel.Size = New System.Drawing.Size(428, 569)
        Me.ViewPanel.TabIndex = 1
        '
        'ItemSuit1
        '
        Me.ItemSuit1.Location = New System.Drawing.Point(5, 5)
        Me.ItemSuit1.Name = "ItemSuit1"
        Me.ItemSuit1.Size = New System.Drawing.Size(121, 58)
        Me.ItemSuit1.TabIndex = 0
        Me.ItemSuit1.Visible = False
        '
        'ItemView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.Controls.Add(Me.ViewPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "ItemView"
        Me.Size = New System.Drawing.Size(428, 709)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelType.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ViewPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemSuit1 As TDepartPos.ItemSuit
    Friend WithEvents ViewPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelType As System.Windows.Forms.Panel
    Friend WithEvents ButtonT1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonP As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonL As DevComponents.DotNetBar.ButtonX

End Class
