<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainBk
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.居中显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.平铺显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.缩放显示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.按比例缩放ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.居中显示ToolStripMenuItem, Me.ToolStripMenuItem1, Me.平铺显示ToolStripMenuItem, Me.ToolStripMenuItem2, Me.缩放显示ToolStripMenuItem, Me.按比例缩放ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 126)
        '
        '居中显示ToolStripMenuItem
        '
        Me.居中显示ToolStripMenuItem.Name = "居中显示ToolStripMenuItem"
        Me.居中显示ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.居中显示ToolStripMenuItem.Text = "居中显示"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        '
        '平铺显示ToolStripMenuItem
        '
        Me.平铺显示ToolStripMenuItem.Name = "平铺显示ToolStripMenuItem"
        Me.平铺显示ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.平铺显示ToolStripMenuItem.Text = "平铺显示"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(133, 6)
        '
        '缩放显示ToolStripMenuItem
        '
        Me.缩放显示ToolStripMenuItem.Name = "缩放显示ToolStripMenuItem"
        Me.缩放显示ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.缩放显示ToolStripMenuItem.Text = "缩放显示"
        '
        '按比例缩放ToolStripMenuItem
        '
        Me.按比例缩放ToolStripMenuItem.Name = "按比例缩放ToolStripMenuItem"
        Me.按比例缩放ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.按比例缩放ToolStripMenuItem.Text = "按比例缩放"
        '
        'frmMainBk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(585, 410)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMainBk"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "首页"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 居中显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 平铺显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 缩放显示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 按比例缩放ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
