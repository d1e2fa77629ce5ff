' Shows three print-queue lists for one time range in tabbed ListViews. The first tab lists
' per-item rows from TCP_Product_Print_List, with product and printer names. The other two list
' TCP_All_Item_List rows, split by b.PrinterType 0 and 1. Each refresh builds a SQL string from
' the shared filters (start and end time, department, print state, search text), loads it through
' GetDateSet into mds, and fills its ListView row by row. A tab's Tag is "1" once loaded and ""
' when stale; Button1 clears all three tags, and switching tabs reloads only a tab whose Tag is
' empty.
Imports VB = Microsoft.VisualBasic
Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Win32.SafeHandles
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports AppIdentityID.cIdentity
Imports DevComponents.Editors

''' <summary>
''' Most handlers trap errors with On Error GoTo and clear them, so a failure ends that handler
''' silently. Load, Button6_Click, TextBox1_KeyDown and the form Resize handler set no trap of their
''' own.
''' </summary>
Public Class frmItemPrintList

    ''' <summary>
    ''' Stays True until the last step of Load. TabControl1_SelectedTabChanged returns at once while
    ''' it is set, so a tab change raised during Load runs no query.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' Escape closes the form by going through Button6_Click, so disabling Button6 also disables
    ''' Escape.
    ''' </summary>
    Private Sub frmItemPrintList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_Renamed
        '退出
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled = True Then
                Call Button6_Click(sender, e)
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets the default filters and starts the one-shot timer that loads the first tab. Department
    ''' and print-state defaults must be in place before that timer fires, because RefreshReport
    ''' reads them from the controls.
    ''' </summary>
    Private Sub frmItemPrintList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting DateTime1 raises DateTime1_ValueChanged, which may move the start onto the
        ' report server day. The end below is derived from the value left after that, so both
        ' bounds fall on the same day.
        DateTime1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the end stays on the same day. The queries
        ' take the end bound to the close of its minute, so the whole of 23:59 is included.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TextBox1.Text = ""

        Call LoadDepartCombox(ComboDepart, False)
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未打印")
        ComboBox1.Items.Add("已打印")
        ' The default view shows only rows with PrintState=0; the "<所有>" entry adds no state
        ' condition at all.
        ComboBox1.Text = "未打印"
        ' The first query runs from the timer rather than directly here, so Load returns before
        ' any data is fetched.
        TimerRF.Enabled = True

        ' Only ListView1's header clickability comes from the saved report config here. ListView2
        ' and ListView3 keep their header style until a print setup for their tab is saved in
        ' Button5_Click.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Cleared last, so tab changes made after Load can trigger refreshes.
        m_blnIsFristRefresh = False
    End Sub
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo err_Renamed
        ' Disabled before the refresh, so the tick fires once and gives a single deferred load of
        ' the item tab.
        TimerRF.Enabled = False
        Call RefreshReport()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 across the form and makes TabControl1 fill everything right of and below
    ''' its own top-left corner.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        GroupBox1.Width = Me.ClientSize.Width
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The group box fills the panel from its own position, less a 2-pixel bottom margin, and the
    ''' list sits inside it. For a panel client size of 800x500 with GroupBox2 at left 3, top 3, the
    ''' box becomes 797x495 and ListView1 793x485.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo err_Renamed

        GroupBox2.Width = Me.TabControlPanel1.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.TabControlPanel1.ClientSize.Height - GroupBox2.Top - 2

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same layout rule as TabControlPanel1_Resize, applied to GroupBox3 and ListView2.
    ''' </summary>
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo err_Renamed

        GroupBox3.Width = Me.TabControlPanel2.ClientSize.Width - GroupBox3.Left
        GroupBox3.Height = Me.TabControlPanel2.ClientSize.Height - GroupBox3.Top - 2

        ListView2.Width = GroupBox3.Width - 4
        ListView2.Height = GroupBox3.Height - 10

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same layout rule as TabControlPanel1_Resize, applied to GroupBox4 and ListView3.
    ''' </summary>
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo err_Renamed

        GroupBox4.Width = Me.TabControlPanel3.ClientSize.Width - GroupBox4.Left
        GroupBox4.Height = Me.TabControlPanel3.ClientSize.Height - GroupBox4.Top - 2

        ListView3.Width = GroupBox4.Width - 4
        ListView3.Height = GroupBox4.Height - 10

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmItemPrintList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Loads a tab lazily the first time it is shown after its Tag was cleared. A tab whose Tag is
    ''' "1" keeps its old rows even if the filters have changed since.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo err_Renamed

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        ' Tab index 0, 1 and 2 map to RefreshReport, RefreshReportB and RefreshReportC; each of
        ' them sets its own tab's Tag back to "1".
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReport()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportB()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshReportC()
                End If
        End Select
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one row per item print record. The columns are added in a fixed order
    ''' that must match ListView1's column layout: trade time, state, print time, whole/split, bill,
    ''' table, item number, name, unit, count, price, remarks, product, printer, bill remarks.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo err_Renamed
        '
        Dim strDepartTemp As String
        Dim dat1 As Date
        Dim dou1 As Double
        Dim int1 As Integer
        Dim int2 As Integer
        Dim objnewrow As ListViewItem
        Dim i As Long
        Dim J As Long
        Dim strFindField As String
        Dim strFindFieldContent As String
        Dim strSQLTemp As String

        '
        If ComboDepart.Enabled = False Then
            '固定部门
            strDepartTemp = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartTemp = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' The wait indicator is shown before the tab is marked loaded. The Tag is set before the
        ' query runs, so even a failed load counts as loaded until Button1 clears it.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        TabControl1.Tabs(0).Tag = "1"
        ' Remembers the position of the selected row, not its content, so that the same position
        ' can be reselected after the list is refilled.
        int1 = 0
        If ListView1.SelectedItems.Count > 0 Then
            int1 = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Items are joined to their product row (b) for product and printer names, and to the
        ' department table (c) so that the chain filter below can apply.
        sqlstr = "SELECT a.TradeTime,a.PrintTime,a.Bill_No,a.TableNo,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemCount,a.ItemPrice,a.Remarks,a.PrintState,b.ProductName,b.PrinterName,b.AllPrint,a.BillRemarks"
        ' The start bound is cut to the minute and is inclusive: a start of 08:30:45 becomes
        ' '08:30', so rows from 08:30:00 onward match.
        sqlstr = sqlstr & " FROM TCP_Product_Print_List a,TCP_Product_List b,TCP_Depart_Inform c WHERE a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'"
        ' For an end of 18:45:20, adding a minute gives 18:46:20, which formats as '18:46'. The
        ' strict less-than then keeps rows up to 18:45:59.
        sqlstr = sqlstr & " And a.TradeTime<'" & DateTime2.Value.AddMinutes(1).ToString("yyyy-MM-dd HH:mm") & "' And a.DListNo=c.ListNo And a.PListNo=b.ListNo"
        ' "0" filters by the chain number of the item's department; any other value is appended
        ' unquoted as the department list number.
        If strDepartTemp = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strDepartTemp
        End If
        ' Rows with PrintState 9 appear only under "<所有>". A NULL PrintState matches neither =0
        ' nor =1 in SQL, so such rows appear only under "<所有>" as well, even though the grid shows
        ' them as unprinted.
        If Trim(ComboBox1.Text) = "未打印" Then
            sqlstr = sqlstr & " And a.PrintState=0"
        ElseIf Trim(ComboBox1.Text) = "已打印" Then
            sqlstr = sqlstr & " And a.PrintState=1"
        End If

        ' Single quotes are doubled before the text goes into the SQL literals, so a search for
        ' a'b is sent as 'a''b'.
        strFindFieldContent = Trim(TextBox1.Text)
        If strFindFieldContent.Length > 0 Then
            strFindFieldContent = Replace(strFindFieldContent, "'", "''")
            ' Bill, table, item number, product and printer must match exactly. Item name,
            ' ItemSpell and remarks match anywhere inside by LIKE with % on both sides.
            sqlstr = sqlstr & " And (a.Bill_No='" & Trim(strFindFieldContent) & "' Or a.TableNo='" & strFindFieldContent & "' Or a.ItemNo= '" & strFindFieldContent & "' Or a.ItemName Like '%" & strFindFieldContent & "%' Or a.ItemSpell Like '%" & strFindFieldContent & "%' Or b.ProductName='" & strFindFieldContent & "' Or b.PrinterName='" & strFindFieldContent & "' Or a.Remarks Like '%" & strFindFieldContent & "%')"
        End If
        sqlstr = sqlstr & " Order By a.ListNo ASC"
        ' If mds is Nothing or holds no tables, the list stays empty and the selection step below
        ' finds nothing to select.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                J = mds.Tables(0).Rows.Count
                If J > 0 Then
                    J = J - 1
                    ' Rows are read by index from the first table, in the ListNo order the query
                    ' asked for.
                    For i = 0 To J
                        objnewrow = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            dat1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objnewrow.Text = dat1.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            objnewrow.Text = " "
                        End If

                        '状态
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrintState")) = False Then
                            int2 = CInt(mds.Tables(0).Rows(i).Item("PrintState"))
                        Else
                            int2 = 0
                        End If
                        If int2 = 1 Then
                            objnewrow.SubItems.Add("已打印")
                            If IsDBNull(mds.Tables(0).Rows(i).Item("PrintTime")) = False Then
                                dat1 = CDate(mds.Tables(0).Rows(i).Item("PrintTime"))
                                objnewrow.SubItems.Add(dat1.ToString("yyyy-MM-dd HH:mm:ss"))
                            Else
                                objnewrow.SubItems.Add(" ")
                            End If
                        ElseIf int2 = 9 Then
                            objnewrow.SubItems.Add("打印中")
                            objnewrow.SubItems.Add("---")
                        Else
                            objnewrow.SubItems.Add("未打印")
                            objnewrow.SubItems.Add(" ")
                        End If
                        '是否中台打印
                        If IsDBNull(mds.Tables(0).Rows(i).Item("AllPrint")) = False Then
                            int2 = CInt(mds.Tables(0).Rows(i).Item("AllPrint"))
                        Else
                            int2 = 0
                        End If
                        If int2 = 1 Then
                            objnewrow.SubItems.Add("整单")
                        Else
                            objnewrow.SubItems.Add("分单")
                        End If

                        '单号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Bill_No"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '桌号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TableNo"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '项目编号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("ItemNo"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '项目名称
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("ItemName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '单位
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) = False Then
                            objnewrow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '数量
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) = False Then
                            ' The count goes through a Double before display, so it is shown with
                            ' Double's default formatting: 3 shows as "3" and 2.5 as "2.5", in the
                            ' current culture.
                            dou1 = mds.Tables(0).Rows(i).Item("ItemCount")
                            objnewrow.SubItems.Add(Trim(dou1.ToString))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '单价
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) = False Then
                            ' The price goes through the same Double conversion and formatting as
                            ' the count.
                            dou1 = mds.Tables(0).Rows(i).Item("ItemPrice")
                            objnewrow.SubItems.Add(Trim(dou1.ToString))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '说明
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objnewrow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If


                        '出品名称
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ProductName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("ProductName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '打印机
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrinterName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("PrinterName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '整单说明
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BillRemarks")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("BillRemarks"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '
                        ListView1.Items.Add(objnewrow)
                    Next
                End If
            End If
            ' mds is reused by all three refreshes and is emptied here once its rows have been
            ' copied into the list.
            mds.Clear()
        End If
        ' Reselects by the old index only if the new list is long enough. With 3 new rows and an
        ' old index of 5, nothing is selected; with no earlier selection the index is 0, so the
        ' first row is selected whenever any rows exist.
        If ListView1.Items.Count > int1 Then
            ListView1.Items(int1).Selected = True
        End If
        objnewrow = Nothing

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On failure, the rows added before the error stay in the list, the wait indicator is closed, and
' the error is discarded.
err_Renamed:
        objnewrow = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView2 from TCP_All_Item_List for printers of PrinterType 0. It adds an operator
    ''' column and has no per-item columns. It follows the same filter, selection-restore and error
    ''' steps as RefreshReport.
    ''' </summary>
    Private Sub RefreshReportB()
        On Error GoTo err_Renamed
        '
        Dim strDepartTemp As String
        Dim dat1 As Date
        Dim int1 As Integer
        Dim int2 As Integer

        Dim objnewrow As ListViewItem
        Dim i As Long
        Dim J As Long
        Dim strFindField As String
        Dim strFindFieldContent As String
        Dim strSQLTemp As String
        '
        If ComboDepart.Enabled = False Then
            '固定部门
            strDepartTemp = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartTemp = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' Here the Tag is set before the wait indicator is shown; either way, the tab counts as
        ' loaded once this method has started.
        TabControl1.Tabs(1).Tag = "1"

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        int1 = 0
        If ListView2.SelectedItems.Count > 0 Then
            int1 = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()

        sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeMan,a.PrintState,a.PrintTime,a.Bill_No,a.TableNo,a.Remarks,b.PrinterName"
        ' The department comes from the printer row (b.DListNo), not from the list row, so records
        ' are grouped by where their printer belongs.
        sqlstr = sqlstr & " FROM TCP_All_Item_List a,TCP_All_Printer b,TCP_Depart_Inform c Where a.AListNo=b.ListNo And b.PrinterType=0 And b.DListNo=c.ListNo" _
                    & " And a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'" _
                    & " And a.TradeTime<'" & DateTime2.Value.AddMinutes(1).ToString("yyyy-MM-dd HH:mm") & "'"

        If strDepartTemp = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            ' A specific department is matched on the printer's department list number, the same
            ' column that links to c in the join.
            sqlstr = sqlstr & " AND b.DListNo=" & strDepartTemp
        End If
        If Trim(ComboBox1.Text) = "未打印" Then
            sqlstr = sqlstr & " And a.PrintState=0"
        ElseIf Trim(ComboBox1.Text) = "已打印" Then
            sqlstr = sqlstr & " And a.PrintState=1"
        End If

        strFindFieldContent = Trim(TextBox1.Text)
        If strFindFieldContent.Length > 0 Then
            strFindFieldContent = Replace(strFindFieldContent, "'", "''")
            ' The search covers fewer fields than on the item tab: exact bill, table or printer
            ' name, or remarks containing the text.
            sqlstr = sqlstr & " And (a.Bill_No='" & Trim(strFindFieldContent) & "' Or a.TableNo='" & strFindFieldContent & "' Or b.PrinterName='" & strFindFieldContent & "' Or a.Remarks Like '%" & strFindFieldContent & "%')"
        End If

        sqlstr = sqlstr & " Order By a.ListNo ASC"
        '
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                J = mds.Tables(0).Rows.Count
                If J > 0 Then
                    J = J - 1
                    For i = 0 To J
                        objnewrow = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            dat1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objnewrow.Text = dat1.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            objnewrow.Text = " "
                        End If
                        '操作员
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TradeMan"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '状态
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrintState")) = False Then
                            int2 = CInt(mds.Tables(0).Rows(i).Item("PrintState"))
                        Else
                            int2 = 0
                        End If
                        ' Uses the same state mapping as the item tab, again with two sub-items in
                        ' every branch.
                        If int2 = 1 Then
                            objnewrow.SubItems.Add("已打印")
                            If IsDBNull(mds.Tables(0).Rows(i).Item("PrintTime")) = False Then
                                dat1 = CDate(mds.Tables(0).Rows(i).Item("PrintTime"))
                                objnewrow.SubItems.Add(dat1.ToString("yyyy-MM-dd HH:mm:ss"))
                            Else
                                objnewrow.SubItems.Add(" ")
                            End If
                        ElseIf int2 = 9 Then
                            objnewrow.SubItems.Add("打印中")
                            objnewrow.SubItems.Add("---")
                        Else
                            objnewrow.SubItems.Add("未打印")
                            objnewrow.SubItems.Add(" ")
                        End If

                        '单号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Bill_No"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '桌号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TableNo"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '说明
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '打印机
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrinterName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("PrinterName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '
                        ListView2.Items.Add(objnewrow)
                    Next
                End If
            End If
            ' Empties the shared mds after its rows have been copied into ListView2.
            mds.Clear()
        End If
        ' Restores the selection by index, using the same rule as in RefreshReport.
        If ListView2.Items.Count > int1 Then
            ListView2.Items(int1).Selected = True
        End If
        objnewrow = Nothing

        Call UcWaiterFor1.CloseWaitFor()
        '
        Exit Sub
err_Renamed:
        objnewrow = Nothing

        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView3 from TCP_All_Item_List for printers of PrinterType 1. It has the operator
    ''' column plus item number, name, unit and count, but no price. The filters, department rule,
    ''' search fields and error handling match RefreshReportB.
    ''' </summary>
    Private Sub RefreshReportC()
        On Error GoTo err_Renamed
        '
        Dim strDepartTemp As String
        Dim dat1 As Date
        Dim dou1 As Double
        Dim int1 As Integer
        Dim int2 As Integer
        Dim objnewrow As ListViewItem
        Dim i As Long
        Dim J As Long
        Dim strFindField As String
        Dim strFindFieldContent As String
        Dim strSQLTemp As String
        '
        If ComboDepart.Enabled = False Then
            '固定部门
            strDepartTemp = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartTemp = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        TabControl1.Tabs(2).Tag = "1"
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        int1 = 0
        If ListView3.SelectedItems.Count > 0 Then
            int1 = ListView3.SelectedItems(0).Index
        End If

        ListView3.Items.Clear()

        sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeMan,a.PrintState,a.PrintTime,a.Bill_No,a.TableNo,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemCount,a.Remarks,b.PrinterName"
        ' Identical to the RefreshReportB query apart from the extra item columns and
        ' b.PrinterType=1.
        sqlstr = sqlstr & " FROM TCP_All_Item_List a,TCP_All_Printer b,TCP_Depart_Inform c Where a.AListNo=b.ListNo And b.PrinterType=1 And b.DListNo=c.ListNo" _
                & " And a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'" _
                & " And a.TradeTime<'" & DateTime2.Value.AddMinutes(1).ToString("yyyy-MM-dd HH:mm") & "'"

        If strDepartTemp = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            ' As in RefreshReportB, a specific department is matched on the printer's department,
            ' not on the list row's.
            sqlstr = sqlstr & " AND b.DListNo=" & strDepartTemp
        End If
        If Trim(ComboBox1.Text) = "未打印" Then
            sqlstr = sqlstr & " And a.PrintState=0"
        ElseIf Trim(ComboBox1.Text) = "已打印" Then
            sqlstr = sqlstr & " And a.PrintState=1"
        End If

        strFindFieldContent = Trim(TextBox1.Text)
        If strFindFieldContent.Length > 0 Then
            strFindFieldContent = Replace(strFindFieldContent, "'", "''")
            ' Searches the same four fields as RefreshReportB. Item number and name are displayed
            ' but are not searched on this tab.
            sqlstr = sqlstr & " And (a.Bill_No='" & Trim(strFindFieldContent) & "' Or a.TableNo='" & strFindFieldContent & "' Or b.PrinterName='" & strFindFieldContent & "' Or a.Remarks Like '%" & strFindFieldContent & "%')"
        End If

        sqlstr = sqlstr & " Order By a.ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                J = mds.Tables(0).Rows.Count
                If J > 0 Then
                    J = J - 1
                    For i = 0 To J
                        objnewrow = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            dat1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objnewrow.Text = dat1.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            objnewrow.Text = " "
                        End If
                        '操作员
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TradeMan"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '状态
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrintState")) = False Then
                            ' A NULL state becomes 0 and shows as unprinted. Each branch adds two
                            ' sub-items, which keeps the item columns that follow aligned.
                            int2 = CInt(mds.Tables(0).Rows(i).Item("PrintState"))
                        Else
                            int2 = 0
                        End If
                        If int2 = 1 Then
                            objnewrow.SubItems.Add("已打印")
                            If IsDBNull(mds.Tables(0).Rows(i).Item("PrintTime")) = False Then
                                dat1 = CDate(mds.Tables(0).Rows(i).Item("PrintTime"))
                                objnewrow.SubItems.Add(dat1.ToString("yyyy-MM-dd HH:mm:ss"))
                            Else
                                objnewrow.SubItems.Add(" ")
                            End If
                        ElseIf int2 = 9 Then
                            objnewrow.SubItems.Add("打印中")
                            objnewrow.SubItems.Add("---")
                        Else
                            objnewrow.SubItems.Add("未打印")
                            objnewrow.SubItems.Add(" ")
                        End If

                        '单号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Bill_No"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '桌号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TableNo"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '项目编号
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("ItemNo"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '项目名称
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("ItemName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '单位
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) = False Then
                            objnewrow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '数量
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) = False Then
                            ' Formats the count through a Double, as on the item tab.
                            dou1 = mds.Tables(0).Rows(i).Item("ItemCount")
                            objnewrow.SubItems.Add(Trim(dou1.ToString))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If

                        '说明
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objnewrow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '打印机
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrinterName")) = False Then
                            objnewrow.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("PrinterName"))))
                        Else
                            objnewrow.SubItems.Add(" ")
                        End If
                        '
                        ListView3.Items.Add(objnewrow)
                    Next
                End If
            End If
            ' Empties the shared mds after its rows have been copied into ListView3.
            mds.Clear()
        End If
        ' Restores the selection by index, using the same rule as in RefreshReport.
        If ListView3.Items.Count > int1 Then
            ListView3.Items(int1).Selected = True
        End If
        objnewrow = Nothing

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        objnewrow = Nothing

        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each click flips ListView1's Sorting between ascending and descending, and the comparer is
    ''' told the state from before the flip.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' 设置按单击的列排序
        Dim lvwColumnSorter As New clsListViewSort(e.Column)
        ' 通过当前排序状态确定升序 / 降序
        lvwColumnSorter.bAscending = (Me.ListView1.Sorting = SortOrder.Ascending)
        ' 然后执行排序
        If lvwColumnSorter.bAscending Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If
        '
        ListView1.ListViewItemSorter = lvwColumnSorter

        ' Assigning the comparer just above makes the ListView re-sort with it. Clearing it here
        ' keeps that column comparer from being applied again when the list is refilled.
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print setup dialog for the list on the visible tab. If that dialog reports a saved
    ''' configuration, the header clickability of that list is reread.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo err_Renamed

        Dim frmPrint As New frmListViewPrintSet
        Dim objListView As ListViewDoubleBuffered
        '
        frmPrint.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(ComboBox1.Text) & ",部门:" & Trim(ComboDepart.Text) & ", 查询内容:" & Trim(TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & VB.Now
        ' The subtitle records the filters as they are shown in the controls, plus the user and
        ' the current time. The title joins the form caption with the visible tab's text.
        frmPrint.m_strReportTitle = Me.Text + "——" + TabControl1.SelectedTab.Text

        ' Only tab indexes 0 to 2 have a list; any other index returns before the dialog is shown.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objListView = ListView1
            Case 1
                objListView = ListView2
            Case 2
                objListView = ListView3
            Case Else
                Exit Sub
        End Select

        frmPrint.m_objListView = objListView
        frmPrint.ShowDialog()
        ' The same ReadReportConfigSub rule as in Load decides between a clickable and a
        ' non-clickable header, now for whichever list was printed.
        If frmPrint.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(frmPrint.m_objListView) = True Then
                frmPrint.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmPrint.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        '
        frmPrint.Dispose()
        frmPrint = Nothing

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closing the form is also reached by pressing Escape, through frmItemPrintList_KeyDown.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks all three tabs stale, then reloads only the visible one; the others reload with the
    ''' new filters when they are next selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Renamed
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        ' Right after the clearing the Tag checks always pass, so this always refreshes the
        ' selected tab.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReport()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportB()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshReportC()
                End If
        End Select
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same search as Button1, which marks every tab stale.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Unless long-range lookups are allowed, keeps the start from falling before the report server
    ''' day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_Renamed

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Moves the date to the server day but keeps the time of day, so a start of
                ' 08:30:00 on an earlier day becomes the server day at 08:30:00. The assignment
                ' raises this handler again, and that second pass finds the value in range and
                ' stops.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
End Class
