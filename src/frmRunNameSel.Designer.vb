<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRunNameSel
    Inherits System.Windows.Forms.Form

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PView = New System.Windows.Forms.Panel()
        Me.RunItem6 = New TDepartPos.RunItem()
        Me.RunItem5 = New TDepartPos.RunItem()
        Me.RunItem4 = New TDepartPos.RunItem()
        Me.RunItem3 = New TDepartPos.RunItem()
        Me.RunItem2 = New TDepartPos.RunItem()
        Me.RunItem1 = New TDepartPos.RunItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.PView.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.Panel1.CausesValidation = False
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(362, 36)
        Me.Panel1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.CausesValidation = False
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(131, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 25)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "班次选择"
        '
        'PView
        '
        Me.PView.BackColor = System.Drawing.Color.Linen
        Me.PView.CausesValidation = False
        Me.PView.Controls.Add(Me.RunItem6)
        Me.PView.Controls.Add(Me.RunItem5)
        Me.PView.Controls.Add(Me.RunItem4)
        Me.PView.Controls.Add(Me.RunItem3)
        Me.PView.Controls.Add(Me.RunItem2)
        Me.PView.Controls.Add(Me.RunItem1)
        Me.PView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PView.Location = New System.Drawing.Point(1, 37)
        Me.PView.Name = "PView"
        Me.PView.Size = New System.Drawing.Size(362, 281)
        Me.PView.TabIndex = 13
        '
        'RunItem6
        '
        Me.RunItem6.Enabled = False
        Me.RunItem6.Location = New System.Drawing.Point(2, 232)
        Me.RunItem6.Name = "RunItem6"
        Me.RunItem6.Size = New System.Drawing.Size(358, 44)
        Me.RunItem6.TabIndex = 5
        Me.RunItem6.Visible = False
        '
        'RunItem5
        '
        Me.RunItem5.Enabled = False
        Me.RunItem5.Location = New System.Drawing.Point(2, 186)
        Me.RunItem5.Name = "RunItem5"
        Me.RunItem5.Size = New System.Drawing.Size(358, 44)
        Me.RunItem5.TabIndex = 4
        Me.RunItem5.Visible = False
        '
        'RunItem4
        '
        Me.RunItem4.Enabled = False
        Me.RunItem4.Location = New System.Drawing.Point(2, 140)
        Me.RunItem4.Name = "RunItem4"
        Me.RunItem4.Size = New System.Drawing.Size(358, 44)
        Me.RunItem4.TabIndex = 3
        Me.RunItem4.Visible = False
        '
        'RunItem3
        '
        Me.RunItem3.Enabled = False
        Me.RunItem3.Location = New System.Drawing.Point(2, 94)
        Me.RunItem3.Name = "RunItem3"
        Me.RunItem3.Size = New System.Drawing.Size(358, 44)
        Me.RunItem3.TabIndex = 2
        Me.RunItem3.Visible = False
        '
        'RunItem2
        '
        Me.RunItem2.Enabled = False
        Me.RunItem2.Location = New System.Drawing.Point(2, 48)
        Me.RunItem2.Name = "RunItem2"
        Me.RunItem2.Size = New System.Drawing.Size(358, 44)
        Me.RunItem2.TabIndex = 1
        Me.RunItem2.Visible = False
        '
        'RunItem1
        '
        Me.RunItem1.Enabled = False
        Me.RunItem1.Location = New System.Drawing.Point(2, 2)
        Me.RunItem1.Name = "RunItem1"
        Me.RunItem1.Size = New System.Drawing.Size(358, 44)
        Me.RunItem1.TabIndex = 0
        Me.RunItem1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30
        '
        'frmRunNameSel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.ClientSize = New System.Drawing.Size(364, 319)
        Me.Controls.Add(Me.PView)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRunNameSel"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "营业班次选择"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PView As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RunItem1 As TDepartPos.RunItem
    Friend WithEvents RunItem5 As TDepartPos.RunItem
    Friend WithEvents RunItem4 As TDepartPos.RunItem
    Friend WithEvents RunItem3 As TDepartPos.RunItem
    Friend WithEvents RunItem2 As TDepartPos.RunItem
    Friend WithEvents RunItem6 As TDepartPos.RunItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
