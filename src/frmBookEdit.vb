' Designer half of a DotNetBar OfficeForm dialog that declares its controls and a timer as
' WithEvents fields, so event handlers elsewhere in the partial class can attach with Handles
' clauses. It also holds public flags and a list number that other code can read or write, and
' private date, ID and status fields. The constructor creates all controls through
' InitializeComponent, and Dispose releases them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and rebinds those handlers
    ''' whenever a field is assigned a new control.
    ''' </summary>
    Friend WithEvents ComboBox2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonSMS2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonSMS1 As DevComponents.DotNetBar.ButtonX

    Public m_blnIsNewFlag As Boolean
    Public m_strListNo As String
    Public m_blnUpdateFlag As Boolean

    ' 数据库服务器时间
    Private m_datServerTime As DateTime
    '发车时间
    Private m_datBillDayOld As DateTime
    '班次ID
    Private m_strBillRunsOld As String

    Private m_intSMSSendState As Integer '短信发送总状态

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container can be Nothing, so it is disposed only when disposing
            ' explicitly and when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally guarantees the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
