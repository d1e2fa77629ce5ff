' A Windows Forms form for a bill, holding public fields that describe the bill and its table plus
' private flags for the editing session. Its Dispose override releases the designer components
' container and then the base form.
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips the container when it was never created, and only the disposing-true
            ' path touches managed components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Public m_blnUpdateFlag As Boolean

    Public m_strBillNo As String
    Public m_strTableNo As String
    Public m_strTableName As String
    Public m_blnReadOnly As Boolean   '账单权限
    Public m_blnIsNewFlag As Boolean ' '标记一开始进入是开台还是重开
    ''' <summary>
    ''' This is the only private flag initialised to True; the other initialised flags start False.
    ''' </summary>
    Private m_blnIsFristFlag As Boolean = True   '是否是第一次 打开
    Private m_blnIsTempModle As Boolean = False  '是否是临时加菜
    Private m_datServerTime As Date
    Private m_intBillState As Integer

    '2017.10.24 新增字段记录账单是否有未保存的信息
    Private m_blnHaveNoSaveFlag As Boolean = False

    '2018.08.09 添加
    Private m_blnHaveTimeFlag As Boolean = False
    Private m_blnCanReckonFlag As Boolean = False
    '2018-12-15
    Private m_blnCanRateFlag As Boolean = False
    Private m_blnCanDelItemFlag As Boolean = False
    Private m_blnCanFreeItemFlag As Boolean = False
    '2019.01.06
    Private m_blnHadBookTaoCanFlag As Boolean = False
    '2020.02.27 in是否有按账单折扣修改了账单所有价格
    Private m_blnHaveFixAllBillRateVal As Boolean = False
    '2020.09.15 是否已经送厨
    Private m_blnHaveSendToPrinter As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first, so the form's controls exist before anything else in the
    ''' constructor runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
