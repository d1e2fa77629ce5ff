' Builds four sales-item reports from bill items, their bills and departments: a per-department
' item-type summary, a per-item summary with type subtotals, a line-by-line detail list and a
' top-100 ranking by quantity. Load fills the filter controls and starts TimerRF. The first tick
' of TimerRF builds the first report and clears m_blnIsFristRefresh; until then, the tab and combo
' change handlers return early. Each RefreshReport method reads the same filter controls into the
' shared sqlstr, runs it through GetDateSet into the shared mds, and writes data rows plus a
' coloured totals row into its own ListView. A tab's Tag is "1" once its list is built and ""
' after a new search, so tabs reload only when they are shown while stale.
Imports DevComponents.DotNetBar

Public Class frmReportItemTJ
    ''' <summary>
    ''' Stays True from form creation until the first timer-driven refresh has run. The tab-change,
    ''' settle-state and department handlers test it, so control values set during Load trigger no
    ''' queries and no reloads.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmReportItemTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error raised here jumps to PROC_ERR and is cleared, so this handler never cancels
        ' the close. The same On Error GoTo PROC_ERR / Err.Clear pattern in the other methods ends
        ' them silently on failure, without any message to the user.
        On Error GoTo PROC_ERR
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '按键事件处理*****************************************************************************
    Private Sub frmReportItemTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo PROC_ERR
        ' Escape closes the form by reusing the close button's handler, but only while that button
        ' is enabled, so disabling Button6 also disables the shortcut.
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled Then Button6_Click(sender, e)
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '窗体Load******************************************************************************
    Private Sub frmReportItemTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range is the whole current day. Today() is midnight, and adding 23.9999
        ' hours gives 23:59:59.64; the report queries format this as 23:59:59 for the inclusive
        ' end bound.
        DateTime1.Value = Today()
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' An empty search box means the first report applies no item-text filter.
        TextBox1.Text = ""

        '初始化信息**************************************************************************
        InitBasic()

        '读取部门信息*************************************************************************
        LoadDepartCombox(ComboDepart, False)

        '读取类别信息*************************************************************************
        LoadItemTypeCombox(ComboBoxType, main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        '设置定时器待刷新界面
        TimerRF.Enabled = True

        '设置列按栏目排序
        If ReadReportConfigSub(ListView1) Then
            ' A True result from ReadReportConfigSub makes the header clickable, which is what
            ' lets the ColumnClick handlers sort this list. Any other result leaves the header
            ' fixed. The same test is repeated for each of the four lists and again after
            ' printing.
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Same header rule for the per-item summary list.
        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Same header rule for the detail list.
        If ReadReportConfigSub(ListView3) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Same header rule for the ranking list.
        If ReadReportConfigSub(ListView4) Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    '定时器*************************************************************************
    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo PROC_ERR
        ' Disabling the timer first makes it one-shot, so the initial report is built exactly
        ' once, after Load has finished. RefreshReportA swallows its own errors, so the flag below
        ' is cleared even when that first query fails.
        TimerRF.Enabled = False

        '刷新报表******************************************************************
        RefreshReportA()

        '更新刷新标志*************************************************************
        m_blnIsFristRefresh = False
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置控件大小随窗体变化*********************************************************
    Private Sub ReSizeForm()
        '---------------------------------------------------------------------------
        '功能：设置控件大小随窗体变化
        '-------------------------------------------------------------------------
        On Error GoTo PROC_ERR
        ' Stretches the filter group box and the tab control to the form's right and bottom edges
        ' while keeping their left and top positions. Only these outer controls are sized here;
        ' the lists inside the tabs are sized by the panel Resize handlers.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置控件大小随窗体变化**********************************************************
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo PROC_ERR
        ' The group box fills the panel to the right of and below its own position, less a 2-pixel
        ' bottom margin. The list sits 4 pixels narrower and 10 pixels shorter inside it. Example:
        ' in an 800 by 500 panel with the box at Left 3, Top 3, the box becomes 797 by 495 and
        ' ListView1 becomes 793 by 485.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置控件大小随窗体变化***********************************************************
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo PROC_ERR
        ' Same layout rule as the first panel, applied to the second tab's group box and
        ' ListView2.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置控件大小随窗体变化***********************************************************
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo PROC_ERR
        ' Same layout rule, applied to the third tab's group box and ListView3.
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2
        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置控件大小随窗体变化***********************************************************
    Private Sub TabControlPanel4_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo PROC_ERR
        ' Same layout rule, applied to the fourth tab's group box and ListView4.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2
        ListView4.Width = GroupBoxD1.Width - 4
        ListView4.Height = GroupBoxD1.Height - 10
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '窗体Resize**************************************************************************
    Private Sub frmReportItemTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Delegates to ReSizeForm, which adjusts only the outer controls.
        ReSizeForm()
    End Sub

    '初始化信息**********************************************************************
    Private Sub InitBasic()
        ' Fills the shift and operator filter combos from one remote query and sets the default
        ' filter values.
        On Error GoTo PROC_ERR
        '读取报表班次信息
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' Both lists start with the "<所有>" entry. The report methods treat that entry as no filter
        ' on shift or operator.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        sqlstr = ""
        ' One UNION query returns two kinds of rows, each tagged by the literal in Item_Type. One
        ' kind is shift names for the currently selected department. The other is operator names
        ' whose user group belongs to the current chain or to the "<所有>" chain. Sorting by
        ' Item_Type and then Item_Name keeps each kind together and in alphabetical order.
        sqlstr = sqlstr & "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' A Nothing result or an empty table leaves only the "<所有>" entries, so the filters still
        ' work without any shift or operator names.
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim m_lngRecordCount As Long = mds.Tables(0).Rows.Count
                If m_lngRecordCount > 0 Then
                    ' The count is turned into the last row index so the For loop can run from 0
                    ' to that index. With 3 rows, the loop covers 0, 1 and 2.
                    m_lngRecordCount = m_lngRecordCount - 1
                    For m_lngLoop As Long = 0 To m_lngRecordCount
                        Dim m_strTopType, m_strTypeName As String
                        ' Null columns become empty strings, so Trim is never given DBNull.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Item_Type")) Then
                            m_strTopType = Trim(mds.Tables(0).Rows(m_lngLoop).Item("Item_Type"))
                        Else
                            m_strTopType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Item_Name")) Then
                            m_strTypeName = Trim(mds.Tables(0).Rows(m_lngLoop).Item("Item_Name"))
                        Else
                            m_strTypeName = ""
                        End If
                        ' The tag decides the target list: shift rows go to ComboBox1 and operator
                        ' rows go to ComboBox2. Rows with any other tag, or an empty one, are
                        ' dropped.
                        Select Case m_strTopType
                            Case "班次"
                                ComboBox1.Items.Add(m_strTypeName)
                            Case "操作员"
                                ComboBox2.Items.Add(m_strTypeName)
                        End Select
                    Next
                End If
            End If
            ' Empties the shared data set's tables so the next user of mds does not see these
            ' rows.
            mds.Clear()
        End If

        ' The defaults select all shifts, all operators and the settled-bills state. Any change
        ' event raised by setting ComboBox0 here returns early, because m_blnIsFristRefresh is
        ' still True.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox0.Text = "已结账"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
PROC_ERR:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '各个选项卡切换************************************************************************
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo PROC_ERR
        ' Before the first timer refresh, tab changes are ignored, so only tab 0 is loaded at
        ' startup.
        If m_blnIsFristRefresh Then Exit Sub
        ' Each tab refreshes only when its Tag is empty, meaning it has never been built or a new
        ' search has run since. Switching back to a tab already built with the current filters
        ' keeps its rows and runs no query.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then RefreshReportA()
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then RefreshReportB()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then RefreshReportC()
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then RefreshReportD()
        End Select
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '刷新报表***************************************************************************
    Private Sub RefreshReportA()
        On Error GoTo PROC_ERR
        Dim m_lngRecordCount, m_lngLoop As Long
        Dim m_dblSumValue(3) As Double
        Dim m_dblRealValue, m_dblRate, m_dblValue As Double
        Dim m_dblSelectItemIndex As Integer
        Dim objItem As ListViewItem

        Dim blnIsSelDepartListNo As String
        Dim strTypeListNoA, strItemSeach As String

        '获取查找条件部门
        If ComboDepart.Enabled = False Then
            ' With the department combo disabled, the report is fixed to the preselected
            ' department. Otherwise the combo text is mapped to a department list number, where
            ' "0" later selects every department of the selected chain.
            blnIsSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            blnIsSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        '获取选择项目下标****************************************************************************
        m_dblSelectItemIndex = 0
        ' The selected row index is remembered before the list is cleared, so the same position
        ' can be reselected after the refresh.
        If ListView1.SelectedItems.Count > 0 Then
            m_dblSelectItemIndex = ListView1.SelectedItems(0).Index
        End If

        '刷新报表************************************************************************************
        ListView1.Items.Clear()

        ' Total slots: 0 is quantity, 1 is gross value, 2 is net value, and 3 is the summed
        ' ItemValue shown in the last column.
        For m_lngLoop = 0 To 3
            m_dblSumValue(m_lngLoop) = 0
        Next

        ' The tab is marked as built before the query runs, so a failed query also leaves Tag at
        ' "1" until Button1 clears the Tags again.
        TabControl1.Tabs(0).Tag = "1"

        sqlstr = ""
        ' Groups bill items by department and item type. It sums quantity, gross value (price
        ' times quantity, rounded to 2 decimals) and ItemValue.
        sqlstr = sqlstr & "SELECT c.DepartName,a.ItemType,"
        sqlstr = sqlstr & "Sum(a.ItemCount)As SumCount,"
        sqlstr = sqlstr & "Round(Sum(a.ItemPrice * a.ItemCount),2) AS SumValue,"
        sqlstr = sqlstr & "Sum(a.ItemValue)AS SumRateVal"
        ' Unsettled mode takes bills in state 1 or 9 with no date limit. Settled mode takes state
        ' 2 bills whose ReckonTime lies in the picker range; the start is formatted to the minute
        ' and the end to the second.
        If Trim(ComboBox0.Text) = "未结账" Then
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And (b.BillState=1 OR b.BillState=9) And b.DListNo=c.ListNo"
        Else
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        ' Shift and operator filters are added only when a specific name is chosen. Single quotes
        ' in the name are doubled before it goes into the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If

        ' A department number of "0" widens the filter to all departments of the selected chain.
        ' Any other value is inserted unquoted as the numeric ListNo.
        If blnIsSelDepartListNo = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & blnIsSelDepartListNo
        End If

        ' A type list number of "0" means no item-type filter.
        strTypeListNoA = GetItemTypeListNo(ComboBoxType.Text)
        If strTypeListNoA <> "0" Then
            sqlstr = sqlstr & " And a.TypeListNo=" & strTypeListNoA
        End If
        ' In this summary, the search text must equal the item type exactly; the other tabs also
        ' match names and codes.
        strItemSeach = Trim(TextBox1.Text).Replace("'", "''")
        If strItemSeach.Length > 0 Then
            sqlstr = sqlstr & " And (a.ItemType='" & strItemSeach & "')"
        End If
        ' When report calculation is switched on, only bills with CheckFlag below 1 are counted.
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        ' The grouping columns match the non-aggregated select columns, and the order puts each
        ' department's types in alphabetical order.
        sqlstr = sqlstr & " Group By c.DepartName,a.ItemType Order By c.DepartName,a.ItemType ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngRecordCount = mds.Tables(0).Rows.Count
                If m_lngRecordCount > 0 Then
                    m_lngRecordCount = m_lngRecordCount - 1
                    ' Each result row becomes one ListView row in the column order department,
                    ' type, quantity, gross value, net value and ItemValue.
                    For m_lngLoop = 0 To m_lngRecordCount
                        objItem = New ListViewItem
                        ' Null text columns are shown as a single space, so every row keeps the
                        ' same number of subitems as the header.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(m_lngLoop).Item("DepartName"))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumCount")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("SumCount")
                            ' Each running total is rounded to 2 decimals after every addition, so
                            ' the totals row is a sum of already rounded figures.
                            m_dblSumValue(0) = Math.Round(m_dblSumValue(0) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumValue")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("SumValue")
                            m_dblSumValue(1) = Math.Round(m_dblSumValue(1) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumRateVal")) Then
                            ' A null ItemValue counts as 0, so the net value equals the gross
                            ' value for that row.
                            m_dblRate = mds.Tables(0).Rows(m_lngLoop).Item("SumRateVal")
                            m_dblSumValue(3) = Math.Round(m_dblSumValue(3) + m_dblRate, 2)
                        Else
                            m_dblRate = 0
                        End If
                        ' Net value is gross value minus the ItemValue sum. For example, SumValue
                        ' 120.50 with SumRateVal 20.25 gives 100.25, which is added to slot 2,
                        ' while 20.25 goes to slot 3.
                        m_dblRealValue = Math.Round(m_dblValue - m_dblRate, 2)
                        m_dblSumValue(2) = Math.Round(m_dblSumValue(2) + m_dblRealValue, 2)
                        objItem.SubItems.Add(m_dblRealValue.ToString)
                        objItem.SubItems.Add(m_dblRate.ToString)
                        ListView1.Items.Add(objItem)
                    Next
                    '插入合计
                    objItem = New ListViewItem
                    ' The totals row is added only when data rows exist. Its count is the last
                    ' index plus one, so 3 data rows show 3. The blank subitem keeps the totals
                    ' under the quantity, gross, net and ItemValue columns.
                    objItem.Text = "合计: " & Trim((m_lngRecordCount + 1).ToString) & " 条"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(m_dblSumValue(0).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(1).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(2).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(3).ToString))
                    ' UseItemStyleForSubItems spreads the Linen background across the whole row,
                    ' setting the totals apart from the data rows.
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the saved position if the new list is long enough. With nothing selected
        ' before, index 0 selects the first row whenever any rows exist. Example: a saved index of
        ' 5 with only 4 new rows selects nothing.
        If ListView1.Items.Count > m_dblSelectItemIndex Then
            ListView1.Items(m_dblSelectItemIndex).Selected = True
        End If
        objItem = Nothing
        Exit Sub
PROC_ERR:
        objItem = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the per-item summary in ListView2. Rows are grouped by department, type, name and
    ''' unit, with a WhiteSmoke subtotal row each time the item type changes and a Linen grand total
    ''' at the end.
    ''' </summary>
    Private Sub RefreshReportB()
        '--------------------------------------------------------------------------
        '功能：营业项目统计表
        '--------------------------------------------------------------------------
        On Error GoTo PROC_ERR
        Dim m_lngRecordCount, m_lngLoop As Long
        Dim m_dblSumValue(3) As Double
        Dim m_dblRealValue, m_dblRate, m_dblValue As Double
        Dim m_strPreName, m_strCurName As String
        ' Per-type subtotals with the same slot layout as m_dblSumValue; they are reset after each
        ' subtotal row is written.
        Dim m_dblSumValueNR(3) As Double
        ' Number of detail rows in the current type group, shown in the subtotal label.
        Dim m_intRecordCount As Integer
        Dim m_dblSelectItemIndex As Integer
        Dim objItem As ListViewItem

        '获取查找条件部门
        Dim blnIsSelDepartListNo As String
        Dim strTypeListNoA, strItemSeach As String

        If ComboDepart.Enabled = False Then
            blnIsSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            blnIsSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        '获取选择项目下标**************************************************************
        m_dblSelectItemIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            m_dblSelectItemIndex = ListView2.SelectedItems(0).Index
        End If

        '刷新报表**********************************************************************
        ListView2.Items.Clear()
        For m_lngLoop = 0 To 3
            m_dblSumValue(m_lngLoop) = 0
        Next

        ' Marks this tab as built with the current filters, as in the first report.
        TabControl1.Tabs(1).Tag = "1"

        sqlstr = ""
        sqlstr = sqlstr & "SELECT c.DepartName,a.ItemType,a.ItemName,a.ItemUnite,"
        sqlstr = sqlstr & "Sum(a.ItemCount)As SumCount,"
        sqlstr = sqlstr & "Round(Sum(a.ItemPrice * a.ItemCount),2)AS SumValue,"
        sqlstr = sqlstr & "Sum(a.ItemValue)AS SumRateVal"
        If Trim(ComboBox0.Text) = "未结账" Then
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And (b.BillState=1 OR b.BillState=9) And b.DListNo=c.ListNo"
        Else
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If

        If blnIsSelDepartListNo = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & blnIsSelDepartListNo
        End If

        strTypeListNoA = GetItemTypeListNo(ComboBoxType.Text)
        If strTypeListNoA <> "0" Then
            sqlstr = sqlstr & " And a.TypeListNo=" & strTypeListNoA
        End If

        strItemSeach = Trim(TextBox1.Text).Replace("'", "''")
        If strItemSeach.Length > 0 Then
            ' The search matches the exact item type or any part of the item name or the ItemSpell
            ' field.
            sqlstr = sqlstr & " And (a.ItemType='" & strItemSeach & "' Or a.ItemName Like '%" & strItemSeach & "%' Or a.ItemSpell Like '%" & strItemSeach & "%')"
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        ' Ordering by department first, then by type, keeps the rows of one type together within a
        ' department. The subtotal logic below relies on this order: it closes a group whenever
        ' the type differs between consecutive rows, so one type spread over two departments gets
        ' two subtotals.
        sqlstr = sqlstr & " Group By c.DepartName,a.ItemType,a.ItemName,a.ItemUnite Order By c.DepartName,a.ItemType,a.ItemName,a.ItemUnite ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngRecordCount = mds.Tables(0).Rows.Count
                If m_lngRecordCount > 0 Then
                    m_lngRecordCount = m_lngRecordCount - 1
                    m_strPreName = ""
                    m_strCurName = ""
                    For m_lngLoop = 0 To 3
                        m_dblSumValueNR(m_lngLoop) = 0
                    Next
                    m_intRecordCount = 0

                    ' The first row's type seeds m_strPreName, so no subtotal is written before
                    ' the first group.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemType")) Then
                        m_strPreName = Trim(mds.Tables(0).Rows(0).Item("ItemType"))
                    Else
                        m_strPreName = ""
                    End If
                    m_strCurName = m_strPreName
                    For m_lngLoop = 0 To m_lngRecordCount
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")) Then
                            m_strCurName = Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemType"))
                        Else
                            m_strCurName = ""
                        End If
                        ' A type change closes the previous group. Its subtotal row is written
                        ' with the previous type name and counts, and then the group totals and
                        ' count restart for the new type. Example: types A, A, B produce two A
                        ' rows, an A subtotal of 2 rows, and then the B row.
                        If m_strPreName <> m_strCurName Then
                            '插入小计
                            objItem = New ListViewItem
                            ' The subtotal label sits in the first column and the group's type
                            ' name in the third, under the type column of the detail rows.
                            objItem.Text = "小计: " & Trim(m_intRecordCount.ToString) & " 条"
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(m_strPreName)
                            objItem.SubItems.Add(" ")
                            objItem.SubItems.Add(Trim(m_dblSumValueNR(0).ToString))
                            objItem.SubItems.Add(Trim(m_dblSumValueNR(1).ToString))
                            objItem.SubItems.Add(Trim(m_dblSumValueNR(2).ToString))
                            objItem.SubItems.Add(Trim(m_dblSumValueNR(3).ToString))
                            objItem.BackColor = Color.WhiteSmoke
                            objItem.UseItemStyleForSubItems = True
                            ListView2.Items.Add(objItem)
                            m_strPreName = m_strCurName
                            m_dblSumValueNR(0) = 0
                            m_dblSumValueNR(1) = 0
                            m_dblSumValueNR(2) = 0
                            m_dblSumValueNR(3) = 0
                            m_intRecordCount = 0
                        End If

                        objItem = New ListViewItem
                        ' The count is incremented after any subtotal has been written, so the
                        ' current row belongs to the new group.
                        m_intRecordCount = m_intRecordCount + 1
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(m_lngLoop).Item("DepartName"))
                        Else
                            objItem.Text = " "
                        End If
                        ' The ListView column order differs from the query: item name comes before
                        ' item type.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumCount")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("SumCount")
                            m_dblSumValue(0) = Math.Round(m_dblSumValue(0) + m_dblValue, 2)
                            ' Each value goes to both the grand total and the current group's
                            ' subtotal.
                            m_dblSumValueNR(0) = Math.Round(m_dblSumValueNR(0) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumValue")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("SumValue")
                            m_dblSumValue(1) = Math.Round(m_dblSumValue(1) + m_dblValue, 2)
                            m_dblSumValueNR(1) = Math.Round(m_dblSumValueNR(1) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("SumRateVal")) Then
                            m_dblRate = mds.Tables(0).Rows(m_lngLoop).Item("SumRateVal")
                            m_dblSumValue(3) = Math.Round(m_dblSumValue(3) + m_dblRate, 2)
                            m_dblSumValueNR(3) = Math.Round(m_dblSumValueNR(3) + m_dblRate, 2)
                        Else
                            m_dblRate = 0
                        End If
                        ' Net value is the row's gross value minus its ItemValue sum, added to
                        ' both the grand total and the group subtotal in slot 2.
                        m_dblRealValue = Math.Round(m_dblValue - m_dblRate, 2)
                        m_dblSumValue(2) = Math.Round(m_dblSumValue(2) + m_dblRealValue, 2)
                        m_dblSumValueNR(2) = Math.Round(m_dblSumValueNR(2) + m_dblRealValue, 2)
                        objItem.SubItems.Add(m_dblRealValue.ToString)
                        objItem.SubItems.Add(m_dblRate.ToString)
                        ListView2.Items.Add(objItem)
                    Next

                    ' After the loop, the last group is still open. When data exists it holds at
                    ' least one row, so its subtotal is written here.
                    If m_intRecordCount > 0 Then
                        '插入小计
                        objItem = New ListViewItem
                        objItem.Text = "小计: " & Trim(m_intRecordCount.ToString) & " 条"
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(m_strPreName)
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(Trim(m_dblSumValueNR(0).ToString))
                        objItem.SubItems.Add(Trim(m_dblSumValueNR(1).ToString))
                        objItem.SubItems.Add(Trim(m_dblSumValueNR(2).ToString))
                        objItem.SubItems.Add(Trim(m_dblSumValueNR(3).ToString))
                        objItem.BackColor = Color.WhiteSmoke
                        objItem.UseItemStyleForSubItems = True
                        ListView2.Items.Add(objItem)
                        m_strPreName = m_strCurName
                        m_dblSumValueNR(0) = 0
                        m_dblSumValueNR(1) = 0
                        m_dblSumValueNR(2) = 0
                        m_dblSumValueNR(3) = 0
                        m_intRecordCount = 0
                    End If

                    '插入合计
                    objItem = New ListViewItem
                    ' The grand total count is the number of data rows only; subtotal rows are not
                    ' counted. The three blank subitems place the totals under the quantity
                    ' column.
                    objItem.Text = "合计: " & Trim((m_lngRecordCount + 1).ToString) & " 条"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(m_dblSumValue(0).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(1).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(2).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(3).ToString))
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection index. Because subtotal rows sit between data rows, the
        ' same index can land on a different kind of row after a new search.
        If ListView2.Items.Count > m_dblSelectItemIndex Then
            ListView2.Items(m_dblSelectItemIndex).Selected = True
        End If
        objItem = Nothing
        Exit Sub
PROC_ERR:
        objItem = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the detail list in ListView3: one row per bill item with price, quantity, value,
    ''' bill, table, trade time, operator and department, followed by a totals row.
    ''' </summary>
    Private Sub RefreshReportC()
        On Error GoTo PROC_ERR
        Dim m_lngRecordCount, m_lngLoop As Long
        Dim m_dtmDateTime As DateTime
        Dim m_dblSumValue(3) As Double
        Dim m_dblRealValue, m_dblRate, m_dblValue As Double
        Dim m_dblSelectItemIndex As Integer
        Dim objItem As ListViewItem

        '获取查找条件部门
        Dim blnIsSelDepartListNo As String
        Dim strTypeListNoA, strItemSeach As String

        If ComboDepart.Enabled = False Then
            blnIsSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            blnIsSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        '获取选择项目下标****************************************************************************
        m_dblSelectItemIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            m_dblSelectItemIndex = ListView3.SelectedItems(0).Index
        End If

        '刷新报表************************************************************************************
        ListView3.Items.Clear()

        For m_lngLoop = 0 To 3
            m_dblSumValue(m_lngLoop) = 0
        Next

        ' Marks this tab as built with the current filters.
        TabControl1.Tabs(2).Tag = "1"

        sqlstr = ""
        ' No grouping here. ScoreValue is price times quantity for a single item and is not
        ' rounded in SQL.
        sqlstr = sqlstr & "SELECT c.DepartName,a.ItemType,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,a.ItemCount,(a.ItemPrice * a.ItemCount)AS ScoreValue,a.ItemValue,b.Bill_No,b.TableNo,a.TradeTime,a.TradeMan"
        If Trim(ComboBox0.Text) = "未结账" Then
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And (b.BillState=1 OR b.BillState=9) And b.DListNo=c.ListNo"
        Else
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If

        If blnIsSelDepartListNo = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & blnIsSelDepartListNo
        End If
        strTypeListNoA = GetItemTypeListNo(ComboBoxType.Text)
        If strTypeListNoA <> "0" Then
            sqlstr = sqlstr & " And a.TypeListNo=" & strTypeListNoA
        End If
        strItemSeach = Trim(TextBox1.Text).Replace("'", "''")
        If strItemSeach.Length > 0 Then
            ' The search text matches type, item number, bill number or table number exactly, or
            ' any part of the item name or ItemSpell.
            sqlstr = sqlstr & " And (a.ItemType='" & strItemSeach & "' Or a.ItemNo='" & strItemSeach & "' Or b.Bill_No='" & strItemSeach & "' Or b.TableNo='" & strItemSeach & "' Or a.ItemName Like '%" & strItemSeach & "%' Or a.ItemSpell Like '%" & strItemSeach & "%')"
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        ' Rows are ordered by department, then by bill, so all items of one bill appear together.
        sqlstr = sqlstr & "Order By c.DepartName,b.Bill_No,a.ItemType,a.ItemNo,a.ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngRecordCount = mds.Tables(0).Rows.Count
                If m_lngRecordCount > 0 Then
                    m_lngRecordCount = m_lngRecordCount - 1
                    For m_lngLoop = 0 To m_lngRecordCount
                        objItem = New ListViewItem
                        ' This list starts with the item number rather than the department, which
                        ' moves to the last column.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo"))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemPrice")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ItemPrice")
                            ' The price is shown but not totalled. m_dblValue is then overwritten
                            ' by the quantity and by ScoreValue, so when ScoreValue is present the
                            ' net value below is ScoreValue minus ItemValue.
                            objItem.SubItems.Add(Trim(m_dblValue))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemCount")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ItemCount")
                            ' Quantities are totalled with 2-decimal rounding after each addition,
                            ' as in the summaries.
                            m_dblSumValue(0) = Math.Round(m_dblSumValue(0) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ScoreValue")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ScoreValue")
                            m_dblSumValue(1) = Math.Round(m_dblSumValue(1) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemValue")) Then
                            m_dblRate = mds.Tables(0).Rows(m_lngLoop).Item("ItemValue")
                            m_dblSumValue(3) = Math.Round(m_dblSumValue(3) + m_dblRate, 2)
                        Else
                            m_dblRate = 0
                        End If
                        ' Per-item net value, e.g. ScoreValue 36 with ItemValue 6 gives 30.
                        m_dblRealValue = Math.Round(m_dblValue - m_dblRate, 2)
                        m_dblSumValue(2) = Math.Round(m_dblSumValue(2) + m_dblRealValue, 2)
                        objItem.SubItems.Add(m_dblRealValue.ToString)
                        objItem.SubItems.Add(m_dblRate.ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("Bill_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("Bill_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("TableNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("TableNo")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("TradeTime")) Then
                            ' TradeTime is read as a DateTime and shown to the minute.
                            m_dtmDateTime = mds.Tables(0).Rows(m_lngLoop).Item("TradeTime")
                            objItem.SubItems.Add(m_dtmDateTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("TradeMan")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("TradeMan")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView3.Items.Add(objItem)
                    Next
                    '插入合计
                    objItem = New ListViewItem
                    ' Here the label and the row count are split across the first two columns. The
                    ' blanks keep the totals under quantity, value, net and ItemValue, and five
                    ' trailing blanks fill bill, table, time, operator and department.
                    objItem.Text = "合计: "
                    objItem.SubItems.Add(Trim((m_lngRecordCount + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(m_dblSumValue(0).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(1).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(2).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(3).ToString))
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection position when the new list is long enough.
        If ListView3.Items.Count > m_dblSelectItemIndex Then
            ListView3.Items(m_dblSelectItemIndex).Selected = True
        End If
        objItem = Nothing
        Exit Sub
PROC_ERR:
        objItem = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the ranking in ListView4: the 100 item groups with the highest summed quantity.
    ''' </summary>
    Private Sub RefreshReportD()
        '--------------------------------------------------------------------------
        '功能：营业项目排行榜
        '--------------------------------------------------------------------------
        On Error GoTo PROC_ERR
        Dim m_lngRecordCount, m_lngLoop As Long
        Dim m_dblSumValue(3) As Double
        Dim m_dblRealValue, m_dblRate, m_dblValue As Double
        Dim m_dblSelectItemIndex As Integer
        Dim objItem As ListViewItem
        '获取查找条件部门
        Dim blnIsSelDepartListNo As String

        Dim strTypeListNoA, strItemSeach As String

        If ComboDepart.Enabled = False Then
            blnIsSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            blnIsSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        '获取选择项目下标********************************************************************
        m_dblSelectItemIndex = 0
        If ListView4.SelectedItems.Count > 0 Then
            m_dblSelectItemIndex = ListView4.SelectedItems(0).Index
        End If
        '刷新报表****************************************************************************
        ListView4.Items.Clear()

        For m_lngLoop = 0 To 3
            m_dblSumValue(m_lngLoop) = 0
        Next

        ' Marks this tab as built with the current filters.
        TabControl1.Tabs(3).Tag = "1"

        sqlstr = ""
        ' TOP 100 together with Order By Sum(a.ItemCount) DESC keeps the hundred largest
        ' quantities. Unit price is part of the grouping, so one item sold at two prices appears
        ' as two ranked rows.
        sqlstr = sqlstr & "SELECT TOP 100 c.DepartName,a.ItemType,a.ItemNo,a.ItemName,"
        sqlstr = sqlstr & "a.ItemUnite,a.ItemPrice,"
        sqlstr = sqlstr & "Sum(a.ItemCount)AS ItemCount,"
        sqlstr = sqlstr & "Sum(a.ItemPrice * a.ItemCount)AS ScoreValue,"
        sqlstr = sqlstr & "Sum(a.ItemValue)AS ItemValue"
        If Trim(ComboBox0.Text) = "未结账" Then
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And (b.BillState=1 OR b.BillState=9) And b.DListNo=c.ListNo"
        Else
            sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.TradeMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If

        If blnIsSelDepartListNo = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & blnIsSelDepartListNo
        End If

        strTypeListNoA = GetItemTypeListNo(ComboBoxType.Text)
        If strTypeListNoA <> "0" Then
            sqlstr = sqlstr & " And a.TypeListNo=" & strTypeListNoA
        End If
        strItemSeach = Trim(TextBox1.Text).Replace("'", "''")
        If strItemSeach.Length > 0 Then
            ' The search matches the exact type or item number, or any part of the name or
            ' ItemSpell. Bill and table numbers are not searched, since rows here span many bills.
            sqlstr = sqlstr & " And (a.ItemType='" & strItemSeach & "' Or a.ItemNo='" & strItemSeach & "' Or a.ItemName Like '%" & strItemSeach & "%' Or a.ItemSpell Like '%" & strItemSeach & "%')"
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        ' Rows arrive already ranked, so the loop below adds them in order without sorting.
        sqlstr = sqlstr & " Group by c.DepartName,a.ItemType,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice Order By Sum(a.ItemCount) DESC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngRecordCount = mds.Tables(0).Rows.Count
                If m_lngRecordCount > 0 Then
                    m_lngRecordCount = m_lngRecordCount - 1
                    For m_lngLoop = 0 To m_lngRecordCount
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemNo"))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemType")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("ItemUnite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemPrice")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ItemPrice")
                            ' The price is displayed but not totalled; m_dblValue is reused for
                            ' the quantity and then for ScoreValue.
                            objItem.SubItems.Add(Trim(m_dblValue))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemCount")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ItemCount")
                            m_dblSumValue(0) = Math.Round(m_dblSumValue(0) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ScoreValue")) Then
                            m_dblValue = mds.Tables(0).Rows(m_lngLoop).Item("ScoreValue")
                            m_dblSumValue(1) = Math.Round(m_dblSumValue(1) + m_dblValue, 2)
                            objItem.SubItems.Add(m_dblValue.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("ItemValue")) Then
                            m_dblRate = mds.Tables(0).Rows(m_lngLoop).Item("ItemValue")
                            m_dblSumValue(3) = Math.Round(m_dblSumValue(3) + m_dblRate, 2)
                        Else
                            m_dblRate = 0
                        End If
                        ' Net value for the ranked group is its summed ScoreValue minus its summed
                        ' ItemValue, when both are present.
                        m_dblRealValue = Math.Round(m_dblValue - m_dblRate, 2)
                        m_dblSumValue(2) = Math.Round(m_dblSumValue(2) + m_dblRealValue, 2)
                        objItem.SubItems.Add(m_dblRealValue.ToString)
                        objItem.SubItems.Add(m_dblRate.ToString)
                        ' The department goes last in this list, matching the detail report's
                        ' layout.
                        If Not IsDBNull(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(m_lngLoop).Item("DepartName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView4.Items.Add(objItem)
                    Next
                    '插入合计
                    objItem = New ListViewItem
                    objItem.Text = "合计: "
                    ' The count goes in the second column, after the label, and the trailing blank
                    ' fills the department column.
                    objItem.SubItems.Add(Trim((m_lngRecordCount + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(Trim(m_dblSumValue(0).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(1).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(2).ToString))
                    objItem.SubItems.Add(Trim(m_dblSumValue(3).ToString))
                    objItem.SubItems.Add(" ")
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView4.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection position when the new list is long enough.
        If ListView4.Items.Count > m_dblSelectItemIndex Then
            ListView4.Items(m_dblSelectItemIndex).Selected = True
        End If
        objItem = Nothing
        Exit Sub
PROC_ERR:
        objItem = Nothing
        Err.Clear()
    End Sub

    '列头排序****************************************************************************
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo PROC_ERR
        ' Sorting is delegated to ListViewSetOrder with the clicked column index. The header is
        ' clickable only when the report configuration allowed it, at load or after printing.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo PROC_ERR
        ' Same sorting delegation for the per-item summary.
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo PROC_ERR
        ' Same sorting delegation for the detail list.
        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo PROC_ERR
        ' Same sorting delegation for the ranking list.
        ListViewSetOrder(ListView4, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '打印**********************************************************************************
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo PROC_ERR
        ' A new print-settings dialog is created for each print and disposed after use.
        Dim objfrmListViewPrintSet As New frmListViewPrintSet
        ' The subtitle records the date range, the item type, the printing user and the current
        ' time.
        objfrmListViewPrintSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",类型:" & Trim(ComboBoxType.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        ' With all shifts selected, the title names the whole day ("全天"); otherwise it names the
        ' chosen shift. The department combo text and the active tab's caption are part of the
        ' title too.
        If Trim(ComboBox1.Text) = "<所有>" Then
            objfrmListViewPrintSet.m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text & "(" & ComboDepart.Text & "——全天)"
        Else
            objfrmListViewPrintSet.m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text & "(" & ComboDepart.Text & "——" & Trim(ComboBox1.Text) & ")"
        End If
        ' The list of the active tab is handed to the print dialog; an index outside 0 to 3 leaves
        ' without showing it.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objfrmListViewPrintSet.m_objListView = ListView1
            Case 1
                objfrmListViewPrintSet.m_objListView = ListView2
            Case 2
                objfrmListViewPrintSet.m_objListView = ListView3
            Case 3
                objfrmListViewPrintSet.m_objListView = ListView4
            Case Else
                Exit Sub
        End Select
        ' Shown modally, so the code below runs only after the user closes the dialog.
        objfrmListViewPrintSet.ShowDialog()
        ' If the dialog saved a new layout, the list's configuration is read again, so its header
        ' clickability matches the new settings.
        If objfrmListViewPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(objfrmListViewPrintSet.m_objListView) Then
                objfrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objfrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objfrmListViewPrintSet.Dispose()
        objfrmListViewPrintSet = Nothing

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '关闭报表***********************************************************************************
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Closing here also serves the Escape key through the form's KeyDown handler.
        Me.Close()
    End Sub

    '按查询按钮 刷新*************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo PROC_ERR
        ' Clearing all four Tags marks every tab as stale. The current tab refreshes now, and each
        ' other tab refreshes with the current filters the next time it is selected.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""

        ' Since the Tags were just cleared, each If below is always true, and the Select only
        ' picks which report to build.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then RefreshReportA()
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then RefreshReportB()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then RefreshReportC()
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then RefreshReportD()
        End Select
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '文本框回车处理**********************************************************************
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same search as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    '修改起始日期*************************************************************************
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo PROC_ERR
        ' Unless long-range lookup is allowed, a start date earlier than the server's report day
        ' is moved onto that day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The server day's date and the picker's own time of day are joined as text and
                ' converted back into the picker value, so only the date part changes.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '选择 已结账/未结账**************************************************************
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        On Error GoTo PROC_ERR
        ' Ignored before the first refresh, so the default set in InitBasic does not trigger a
        ' query.
        If m_blnIsFristRefresh Then Exit Sub
        ' Unsettled bills are queried without a date range, so the pickers are disabled to match;
        ' settled mode enables them again.
        If Trim(ComboBox0.Text) = "未结账" Then
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        Else
            DateTime1.Enabled = True
            DateTime2.Enabled = True
        End If

        ' A settle-state change re-runs the search at once, marking all tabs stale.
        Button1_Click(sender, e)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '选择部门，更新项目类别************************************************************
    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        ' Ignored before the first refresh, so filling the department combo during Load does not
        ' reload the type list.
        If m_blnIsFristRefresh Then Exit Sub

        ' Only the item-type list is reloaded for the new department; the reports are not
        ' refreshed until the next search.
        Dim m_lngDepartListNo As String = GetDepartListNo(Trim(ComboDepart.Text))
        LoadItemTypeCombox(ComboBoxType, m_lngDepartListNo)
    End Sub
End Class
