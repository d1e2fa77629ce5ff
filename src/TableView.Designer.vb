<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableView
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelType = New System.Windows.Forms.Panel()
        Me.ButtonT1 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonA1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonA2 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ViewPanel = New System.Windows.Forms.Panel()
        Me.TableSuit1 = New TDepartPos.TableSuit()
        Me.Panel1.SuspendLayout()
        Me.PanelType.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ViewPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PanelType)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 470)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(937, 80)
        Me.Panel1.TabIndex = 2
        '
        'PanelType
        '
        Me.PanelType.Controls.Add(Me.ButtonT1)
        Me.PanelType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelType.Location = New System.Drawing.Point(0, 1)
        Me.PanelType.Name = "PanelType"
        Me.PanelType.Size = New System.Drawing.Size(677, 79)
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
        Me.ButtonT1.Location = New System.Drawing.Point(9, 15)
        Me.ButtonT1.Name = "ButtonT1"
        Me.ButtonT1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.ButtonT1.Size = New System.Drawing.Size(96, 45)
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
        Me.Panel2.Location = New System.Drawing.Point(677, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 79)
        Me.Panel2.TabIndex = 2
        '
        'ButtonA1
        '
        Me.ButtonA1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonA1.CausesValidation = False
        Me.ButtonA1.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonA1.FocusCuesEnabled = False
        Me.ButtonA1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonA1.Location = New System.Drawing.Point(12, 15)
        Me.ButtonA1.Name = "ButtonA1"
        Me.ButtonA1.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(20, 2, 20, 2)
        Me.ButtonA1.Size = New System.Drawing.Size(100, 45)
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
        Me.ButtonA2.Location = New System.Drawing.Point(132, 15)
        Me.ButtonA2.Name = "ButtonA2"
        Me.ButtonA2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2, 20, 2, 20)
        Me.ButtonA2.Size = New System.Drawing.Size(100, 45)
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
        Me.Panel3.Size = New System.Drawing.Size(937, 1)
        Me.Panel3.TabIndex = 3
        '
        'ViewPanel
        '
        Me.ViewPanel.BackColor = System.Drawing.Color.Transparent
        Me.ViewPanel.Controls.Add(Me.TableSuit1)
        Me.ViewPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ViewPanel.Location = New System.Drawing.Point(0, 0)
        Me.ViewPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ViewPanel.Name = "ViewPanel"
        Me.ViewPanel.Size = New System.Drawing.Size(937, 470)
        Me.ViewPanel.TabIndex = 1
        '
        'TableSuit1
        '
        Me.TableSuit1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.TableSuit1.Location = New System.Drawing.Point(1, 1)
        Me.TableSuit1.Name = "TableSuit1"
        Me.TableSuit1.Size = New System.Drawing.Size(103, 86)
        Me.TableSuit1.TabIndex = 0
        Me.TableSuit1.Visible = False
        '
        'TableView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Tan
        Me.Controls.Add(Me.ViewPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "TableView"
        Me.Size = New System.Drawing.Size(937, 550)
        Me.Panel1.ResumeLayout(False)
        Me.PanelType.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ViewPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableSuit1 As TDepartPos.TableSuit
    Friend WithEvents ViewPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonA2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelType As System.Windows.Forms.Panel
    Friend WithEvents ButtonT1 As DevComponents.DotNetBar.ButtonX

End Class
