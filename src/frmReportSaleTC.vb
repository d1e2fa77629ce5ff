' A sales report form for the selected department, with four tabs, each holding its own ListView.
' On load it sets the date range to today and fills the shift and waiter filters (InitBasic) and
' the department and item-type combos. It then reads each list's report configuration and starts
' TimerRF, whose single tick fills the first tab with RefreshReportA and clears
' m_blnIsFristRefresh. Later tab switches fill a tab only while its Tag is empty, and the resize
' handlers keep the group boxes and lists filling their panels. Most handlers trap runtime errors
' and clear them silently.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar

Partial Public Class frmReportSaleTC
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents GroupBoxB1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxC1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboDepart As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboBox2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Button6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents DateTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Wait indicator shown by InitBasic while the shift and waiter query runs.
    ''' </summary>
    Friend WithEvents UcWaiterFor1 As TDepartPos.ucWaiterFor
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxA1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView1 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents GroupBoxD1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One-shot timer that is enabled at the end of Load, so the first report refresh runs on a
    ''' later tick instead of inside Load.
    ''' </summary>
    Friend WithEvents TimerRF As System.Windows.Forms.Timer
    Friend WithEvents ListView2 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents ListView3 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView4 As TDepartPos.ListViewDoubleBuffered
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBoxType As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label

    ''' <summary>
    ''' Stays True until the first timer tick has called RefreshReportA, and while it is True
    ''' TabControl1_SelectedTabChanged returns at once, so tab changes during setup trigger no
    ''' refresh.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

#Region "   窗体初始设置 "

    ''' <summary>
    ''' 窗体关闭
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmReportItemTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo oExit

        Exit Sub
oExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 窗体按键 Esc
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmReportItemTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo oExit
        ' Esc is routed to Button6_Click only while Button6 is enabled, so a disabled button
        ' cannot be triggered from the keyboard.
        If e.KeyCode = Keys.Escape AndAlso Button6.Enabled = True Then
            Call Button6_Click(sender, e)
        End If
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 窗体加载
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmReportItemTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTime1.Value = Today
        ' The end time is midnight plus 23.9999 hours, which AddHours takes as 86,399,640 ms, so
        ' the range runs from 00:00:00 to 23:59:59.640 today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TextBox1.Text = ""
        ' InitBasic and LoadItemTypeCombox both filter on the selected department number held in
        ' main_ParamList.
        Call InitBasic()
        Call LoadDepartCombox(ComboDepart, False)
        Call LoadItemTypeCombox(ComboBoxType, main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        TimerRF.Enabled = True
        ' ReadReportConfigSub is applied to each ListView, and its result decides whether that
        ' list's column headers are clickable (True) or not (False).
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(ListView3) = True Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(ListView4) = True Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

    End Sub

    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo oExit
        TimerRF.Enabled = False
        Call RefreshReportA()
        m_blnIsFristRefresh = False
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo oExit
        ' Stretches GroupBox1 to the right edge and TabControl1 to the right and bottom edges,
        ' keeping their current Left and Top.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo oExit
        ' The group box fills the panel less a 2-pixel bottom margin, and the list is inset 4 wide
        ' and 10 tall. Example: an 800×500 client area with the box at (0,0) gives an 800×498 box
        ' and a 796×488 list.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo oExit
        ' Same sizing rule as the first panel, applied to GroupBoxB1 and ListView2.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo oExit
        ' Same sizing rule, applied to GroupBoxC1 and ListView3.
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2
        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10
        Exit Sub
oExit:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo oExit
        ' Same sizing rule, applied to GroupBoxD1 and ListView4.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2
        ListView4.Width = GroupBoxD1.Width - 4
        ListView4.Height = GroupBoxD1.Height - 10
        Exit Sub
oExit:
        Err.Clear()
    End Sub
    Private Sub frmReportItemTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Form-level resizing is delegated to ReSizeForm. Each tab panel's own Resize event then
        ' sizes its contents.
        Call ReSizeForm()
    End Sub
#End Region


    Private Sub InitBasic()
        On Error GoTo oExit
        Dim iCountRecord, nCount As Long
        Dim strItemType, strRunName As String

        ' Shown before the query and closed on both the normal and the error path, so the
        ' indicator is not left on screen.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Both lists are cleared and given the "<所有>" entry first, so the entry stays at the top
        ' ahead of the sorted names.
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' A single UNION query returns shifts and waiters together, each row tagged by a literal
        ' Item_Type, so one round trip fills both combos. The trimmed department number is placed
        ' unquoted into the SQL text for both halves.
        sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & _
            Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        sqlstr = sqlstr & " UNION SELECT 'T服务员' AS Item_Type,UserName AS Item_Name " & _
            "FROM TCP_Waiter_List  Where DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)


        ' Ordering by Item_Type first keeps each group together, and each combo receives its names
        ' in ascending order.
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' If no dataset or no table comes back, both combos keep only "<所有>".
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCountRecord = mds.Tables(0).Rows.Count
                If iCountRecord > 0 Then
                    For nCount = 0 To iCountRecord - 1
                        ' A DBNull type becomes "", which matches neither case below, so that row
                        ' is dropped. A DBNull name becomes "" and is still added as a blank item.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(nCount))("Item_Type")) Then
                            strItemType = Trim$(CStr(mds.Tables(0).Rows(CInt(nCount))("Item_Type")))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(nCount))("Item_Name")) Then
                            strRunName = Trim$(CStr(mds.Tables(0).Rows(CInt(nCount))("Item_Name")))
                        Else
                            strRunName = ""
                        End If
                        ' These cases must match the literal tags written into the query exactly,
                        ' so renaming a tag in the SQL means changing it here too.
                        Select Case strItemType
                            Case "班次"
                                ComboBox1.Items.Add(strRunName)
                            Case "T服务员"
                                ComboBox2.Items.Add(strRunName)
                        End Select
                    Next
                End If
            End If
            ' Empties the shared mds dataset once both combos are filled.
            mds.Clear()
        End If


        ' Selects the "<所有>" entry as the default for both filters.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
oExit:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo oExit
        ' Tab switches are ignored until the timer's first refresh has finished.
        If m_blnIsFristRefresh = True Then Exit Sub
        ' A tab is refreshed here only while its Tag compares equal to "", and a Tag of Nothing
        ' also compares equal under VB string comparison. ComboBoxType is enabled on tabs 0 and 1
        ' and disabled on tabs 2 and 3. On tabs 2 and 3 it is disabled before the refresh runs,
        ' while on tabs 0 and 1 it is enabled after.
        Select Case TabControl1.SelectedTabIndex
            Case 0 ''销售汇总
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReportA()
                End If
                ComboBoxType.Enabled = True
            Case 1 ''按商品汇总
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportB()
                End If
                ComboBoxType.Enabled = True
            Case 2 ''按商品分类汇总
                ComboBoxType.Enabled = False
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshReportC()
                End If
            Case 3 ''按市别汇总
                ComboBoxType.Enabled = False
                If TabControl1.Tabs(3).Tag = "" Then
                    Call RefreshReportD()
                End If
        End Select
        Exit Sub
oExit:
        Err.Clear()
    End Sub

End Class
