''' <summary>
''' Builds an item sales and cost report for bills with BillState 2 whose ReckonTime lies between
''' DateTime1 and DateTime2, in two tabs: ListView1 lists each item with a subtotal row per item
''' type and a grand total, and ListView2 lists one row per item type with a grand total. Load sets
''' the defaults and fills the department and type combos, then starts TimerRF, whose single tick
''' builds the first tab and clears m_blnIsFristRefresh. Until that tick has run, the tab-change and
''' department-change handlers return at once. Each tab's Tag works as a loaded flag: a refresh sets
''' it to "1", and Button1 clears both so a tab is queried again only when it is refreshed or next
''' selected.
''' </summary>
Public Class frmReportItemCost
    ''' <summary>
    ''' True from form creation until the first TimerRF tick has built tab 0; while it is True,
    ''' TabControl1_SelectedTabChanged and ComboDepart_SelectedIndexChanged return without querying
    ''' or reloading the type combo.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmReportItemCost_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Errdone
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub frmReportItemCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Errdone
        ' A form-level KeyDown handler only sees keys pressed inside child controls when the
        ' form's KeyPreview is on; Escape is routed through Button6 so it closes the form only
        ' while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled = True Then
                Button6_Click(sender, e)
            End If
        End If
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub frmReportItemCost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '计算缺省时间
        DateTime1.Value = Today
        ' 23.9999 hours is about 23:59:59 of the same day. The queries format the upper bound as
        ' "yyyy-MM-dd HH:mm:ss", so the upper bound sent is 23:59:59 of today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' An empty search box means the first query adds no item number, name or type text filter.
        TextBox1.Text = ""
        '查询一遍统计结果
        m_blnIsFristRefresh = True
        '装入部门、类型
        LoadDepartCombox(ComboDepart, False)
        ' The type list is loaded for the department list number held in main_ParamList, not for
        ' the text now shown in ComboDepart; a later department change reloads it from the combo
        ' text.
        LoadItemTypeCombox(ComboBoxType, main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' The first query runs on the timer's first tick, after Load has returned, rather than
        ' inside Load itself.
        TimerRF.Enabled = True
        '设置ListView的标题点击功能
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
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo Errdone
        ' Disabling the timer before the refresh makes it fire only once; only tab 0 is built
        ' here, and tab 1 waits until it is selected.
        TimerRF.Enabled = False
        Call RefreshReportA()
        ' RefreshReportA handles its own errors, so this line is reached even when the query
        ' fails, and tab switching becomes active either way.
        m_blnIsFristRefresh = False
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 and TabControl1 to the right and bottom client edges while keeping their
    ''' left and top positions; any error from the resize is cleared and ignored.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Errdone
        'GroupBox1
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        'TabControl1
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub

Errdone:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo Errdone
        ' The group box ends 2 px above the panel's bottom, and the list view is 4 px narrower and
        ' 10 px shorter than the group box; e.g. panel client height 400 and GroupBoxA1.Top 20
        ' give a box height of 378 and a list height of 368.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
Errdone:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo Errdone
        ' Same layout rule as TabControlPanel1_Resize, applied to the second tab's group box and
        ' ListView2.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
Errdone:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub frmReportItemCost_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo Errdone
        ' During the initial timer-driven load the tab may change without a query being run.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        ' A tab is queried only while its Tag is empty, meaning it has not been built since load
        ' or since the last Button1 click; e.g. after the timer builds tab 0, selecting tab 1 runs
        ' RefreshReportB, but switching back to tab 0 reuses the rows already shown.
        Select Case TabControl1.SelectedTabIndex
            Case 0 '项目明细统计
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReportA()
                End If
            Case 1 '项目类型统计
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportB()
                End If
            Case Else
        End Select
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds ListView1 from one query that groups bill lines per item and orders them by type. A
    ''' subtotal row is inserted each time the type changes, then one after the last type and a
    ''' grand total row. The value columns are count, pre-rate amount, rate difference, post-rate
    ''' amount, cost, profit and margin percent.
    ''' </summary>
    Private Sub RefreshReportA()
        On Error GoTo Errdone

        ' Both arrays have six slots, 0 to 5: count, SumValue1, SumValue1 minus SumValue2,
        ' SumValue2, SumCost and profit; dblSumValue holds grand totals and dblSum holds the
        ' running subtotal of the current type.
        Dim dblSumValue(5), dblSum(5) As Double
        Dim dblIncome, dblCost, dblValue As Double
        Dim intItemIndex As Integer
        Dim objList As System.Windows.Forms.ListViewItem
        Dim lngRecNum, j As Long
        Dim strSelDepartListNo, strSelItemTypeListNo, strFindText As String

        ' A disabled department combo means the preselected department from main_ParamList is
        ' used; otherwise the list number is resolved from the combo text, and "0" selects the
        ' whole chain.
        If ComboDepart.Enabled = False Then
            strSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        ' The wait indicator is closed on both the normal exit path and the error path.
        Call UcWaiterFor1.ShowWaitFor("正在获取数据,请稍后....", 0)
        intItemIndex = 0
        ' The selected row is remembered by position only, so after a change of filter the row
        ' reselected at that index may be a different item.
        If ListView1.SelectedItems.Count > 0 Then
            intItemIndex = ListView1.SelectedItems(0).Index
        End If
        '맺뀐듐澗
        ListView1.Items.Clear()
        For j = 0 To 5
            dblSumValue(j) = 0
            dblSum(j) = 0
        Next

        ' The tab is marked as loaded before the query runs, so a failed query is not retried by
        ' switching tabs; only Button1 clears the mark.
        TabControl1.Tabs(0).Tag = "1"
        ' Each line is rounded to 2 decimals before summing, and ItemRate is applied as a
        ' percentage; e.g. count 3, price 10.00 and rate 80 give SumValue1 30.00 and SumValue2
        ' 24.00.
        sqlstr = "SELECT a.ItemNo,a.ItemName,a.ItemType,a.ItemUnite,Sum(a.ItemCount)AS SumCount,Sum(Round(a.ItemCount * a.ItemPrice,2))As SumValue1,Sum(Round(a.ItemCount * a.ItemPrice * a.ItemRate * 0.01,2))As SumValue2"
        sqlstr = sqlstr + ",Sum(Round(a.ItemCount * a.ItemCost,2))As SumCost FROM TCP_Bill_Item a,TCP_Bill_Inform b Where a.Bill_No=b.Bill_No And b.BillState=2"
        ' The lower bound is formatted to the minute and the upper bound to the second; both go
        ' into the SQL as quoted text.
        sqlstr = sqlstr + " And b.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd HH:mm") + "' And b.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        ' List number "0" filters by the selected chain number instead of a single department.
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr + " And b.Chain_No='" + Trim(main_ParamList.m_strSelChainNo) + "'"
        Else
            sqlstr = sqlstr + " And b.DListNo=" + strSelDepartListNo
        End If
        '맺귑사窟데혤槨헌작鑒앴
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            ' When the flag in main_ParamList is set, only bills with CheckFlag below 1 are
            ' counted.
            sqlstr = sqlstr + " And b.CheckFlag<1"
        End If
        '속죄葵累
        strSelItemTypeListNo = GetItemTypeListNo(ComboBoxType.Text)
        ' Type list number "0" means no item type filter.
        If strSelItemTypeListNo <> "0" Then
            sqlstr = sqlstr + " And a.TypeListNo=" + strSelItemTypeListNo
        End If
        '속죄꽝鑒：닸뇨
        strFindText = Trim(TextBox1.Text)
        If strFindText.Length > 0 Then
            ' Single quotes are doubled so the search text is embedded as one SQL string literal;
            ' the same text then matches an exact item number, part of an item name, or an exact
            ' item type.
            strFindText = Replace(strFindText, "'", "''")
            sqlstr = sqlstr + " And (a.ItemNo='" + strFindText + "'"
            sqlstr = sqlstr + " OR a.ItemName Like '%" + strFindText + "%'"
            sqlstr = sqlstr + " Or a.ItemType='" + strFindText + "')"
        End If
        ' Subtotal rows depend on this ordering, because the loop detects a new group only when a
        ' row's type differs from the previous row's type; unsorted rows would split one type into
        ' several subtotal blocks.
        sqlstr = sqlstr + " Group By a.ItemNo,a.ItemName,a.ItemType,a.ItemUnite ORDER BY a.ItemType ASC,a.ItemNo ASC"
        ' sqlstr and mds are not locals here; RefreshReportB reuses the same two variables.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngRecNum = mds.Tables(0).Rows.Count
                If lngRecNum > 0 Then
                    ' lngRecNum becomes the last row index; the grand total row shows lngRecNum +
                    ' 1, which counts the item rows returned and not the subtotal rows.
                    lngRecNum = lngRecNum - 1
                    Dim strOldItemType, strItemType As String
                    strOldItemType = ""
                    strItemType = ""
                    ' Seeding the previous type from the first row keeps an empty subtotal row
                    ' from being emitted before the first group; a null type is treated as an
                    ' empty string.
                    If IsDBNull(mds.Tables(0).Rows(0)("ItemType")) = False Then
                        strOldItemType = Trim(mds.Tables(0).Rows(0)("ItemType"))
                    Else
                        strOldItemType = ""
                    End If
                    For j = 0 To lngRecNum
                        If IsDBNull(mds.Tables(0).Rows(j)("ItemType")) = False Then
                            strItemType = Trim(mds.Tables(0).Rows(j)("ItemType"))
                        Else
                            strItemType = ""
                        End If
                        ' Types are compared after trimming, so null, blank and padded types fall
                        ' into the same group; the subtotal of the finished type is written and
                        ' dblSum is reset before the current row is added.
                        If strItemType <> strOldItemType Then
                            objList = New System.Windows.Forms.ListViewItem
                            objList.Text = "∑小计"
                            objList.SubItems.Add(" ")
                            objList.SubItems.Add(strOldItemType)
                            objList.SubItems.Add(" ")
                            '구속목駱셕
                            objList.SubItems.Add(Trim(dblSum(0).ToString))
                            objList.SubItems.Add(Trim(dblSum(1).ToString))
                            objList.SubItems.Add(Trim(dblSum(2).ToString))
                            objList.SubItems.Add(Trim(dblSum(3).ToString))
                            objList.SubItems.Add(Trim(dblSum(4).ToString))
                            objList.SubItems.Add(Trim(dblSum(5).ToString))
                            ' Subtotal margin is the profit subtotal times 100 divided by the
                            ' post-rate subtotal; e.g. profit 6 and value 24 give 25%, and a zero
                            ' or negative value shows 0%.
                            dblIncome = dblSum(5)
                            dblValue = dblSum(3)
                            If dblValue > 0 Then
                                dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                            Else
                                dblCost = 0
                            End If
                            objList.SubItems.Add(dblCost.ToString + "%")
                            '譚긍陋겼잿係숭
                            objList.BackColor = Color.WhiteSmoke
                            ' The background colour applies to the whole row only while
                            ' UseItemStyleForSubItems is True.
                            objList.UseItemStyleForSubItems = True
                            ListView1.Items.Add(objList)
                            strOldItemType = strItemType
                            dblSum(0) = 0
                            dblSum(1) = 0
                            dblSum(2) = 0
                            dblSum(3) = 0
                            dblSum(4) = 0
                            dblSum(5) = 0
                        End If

                        '崎목
                        objList = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(j)("ItemNo")) = False Then
                            objList.Text = Trim(mds.Tables(0).Rows(j)("ItemNo"))
                        Else
                            objList.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("ItemName")) = False Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(j)("ItemName")))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        objList.SubItems.Add(strItemType)
                        If IsDBNull(mds.Tables(0).Rows(j)("ItemUnite")) = False Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(j)("ItemUnite")))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        '헌작鑒
                        If IsDBNull(mds.Tables(0).Rows(j)("SumCount")) = False Then
                            ' dblCost serves as a scratch variable for several columns in turn;
                            ' after the SumValue1 step it holds the pre-rate amount used by the
                            ' difference below.
                            dblCost = mds.Tables(0).Rows(j)("SumCount")
                            dblSumValue(0) = dblSumValue(0) + dblCost
                            dblSum(0) = dblSum(0) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        '折前金額
                        If IsDBNull(mds.Tables(0).Rows(j)("SumValue1")) = False Then
                            dblCost = mds.Tables(0).Rows(j)("SumValue1")
                            dblSumValue(1) = dblSumValue(1) + dblCost
                            dblSum(1) = dblSum(1) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        ' A null SumValue2 is shown and computed as 0 and is left out of the
                        ' totals.
                        If IsDBNull(mds.Tables(0).Rows(j)("SumValue2")) = False Then
                            dblValue = mds.Tables(0).Rows(j)("SumValue2")
                            dblSumValue(3) = dblSumValue(3) + dblValue
                            dblSum(3) = dblSum(3) + dblValue
                        Else
                            dblValue = 0
                        End If
                        ' The third value column is the pre-rate amount minus the post-rate
                        ' amount; e.g. 30.00 minus 24.00 gives 6.00.
                        dblIncome = Math.Round(dblCost - dblValue, 2)
                        dblSumValue(2) = dblSumValue(2) + dblIncome
                        dblSum(2) = dblSum(2) + dblIncome
                        objList.SubItems.Add(dblIncome.ToString)
                        objList.SubItems.Add(dblValue.ToString)
                        '成本金額
                        If IsDBNull(mds.Tables(0).Rows(j)("SumCost")) = False Then
                            dblCost = mds.Tables(0).Rows(j)("SumCost")
                            dblSumValue(4) = dblSumValue(4) + dblCost
                            dblSum(4) = dblSum(4) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        '렷쾀
                        dblIncome = Math.Round(dblValue - dblCost, 2)
                        dblSumValue(5) = dblSumValue(5) + dblIncome
                        dblSum(5) = dblSum(5) + dblIncome
                        objList.SubItems.Add(dblIncome.ToString)
                        If dblValue > 0 Then
                            dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                        Else
                            dblCost = 0
                        End If
                        objList.SubItems.Add(dblCost.ToString + "%")
                        ListView1.Items.Add(objList)
                    Next
                    '宅찮供冷셕鑒供냥목駱셕鑒
                    objList = New System.Windows.Forms.ListViewItem
                    ' The loop writes a subtotal only when the type changes, so the last type's
                    ' subtotal has to be written here.
                    objList.Text = "∑小计"
                    objList.SubItems.Add(" ")
                    objList.SubItems.Add(strOldItemType)
                    objList.SubItems.Add(" ")
                    '구속목駱셕
                    objList.SubItems.Add(Trim(dblSum(0).ToString))
                    objList.SubItems.Add(Trim(dblSum(1).ToString))
                    objList.SubItems.Add(Trim(dblSum(2).ToString))
                    objList.SubItems.Add(Trim(dblSum(3).ToString))
                    objList.SubItems.Add(Trim(dblSum(4).ToString))
                    objList.SubItems.Add(Trim(dblSum(5).ToString))
                    dblIncome = dblSum(5)
                    dblValue = dblSum(3)
                    If dblValue > 0 Then
                        dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                    Else
                        dblCost = 0
                    End If
                    objList.SubItems.Add(dblCost.ToString + "%")
                    '譚긍陋겼잿係숭
                    objList.BackColor = Color.WhiteSmoke
                    objList.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objList)

                    '셩몽係숭
                    objList = New System.Windows.Forms.ListViewItem
                    ' The grand total row uses Linen instead of WhiteSmoke, which marks it apart
                    ' from the subtotal rows; its margin is computed from the grand totals with
                    ' the same formula.
                    objList.Text = "合计:"
                    objList.SubItems.Add(Trim((lngRecNum + 1).ToString) + " 条")
                    objList.SubItems.Add(" ")
                    objList.SubItems.Add(" ")
                    '구속목駱셕
                    objList.SubItems.Add(Trim(dblSumValue(0).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(1).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(2).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(3).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(4).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(5).ToString))
                    dblIncome = dblSumValue(5)
                    dblValue = dblSumValue(3)
                    If dblValue > 0 Then
                        dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                    Else
                        dblCost = 0
                    End If
                    objList.SubItems.Add(dblCost.ToString + "%")
                    '譚긍陋겼잿係숭
                    objList.BackColor = Color.Linen
                    objList.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objList)
                End If
            End If
            ' Clearing the shared data set empties its tables once their rows have been copied
            ' into the list.
            mds.Clear()
        End If
        ' An empty result leaves nothing selected, because Count 0 is not greater than index 0.
        If ListView1.Items.Count > intItemIndex Then
            ListView1.Items(intItemIndex).Selected = True
        End If
        objList = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
Errdone:
        ' On error, any rows added before the failure stay in the list, and the tab stays marked
        ' as loaded.
        Call UcWaiterFor1.CloseWaitFor()
        objList = Nothing
        Err.Clear()
    End Sub


   ''' <summary>
   ''' Runs the same filters as RefreshReportA but groups only by item type, giving one row per type
   ''' and a grand total with no subtotal rows. Its seven value columns are computed the same way.
   ''' </summary>
   Private Sub RefreshReportB()
        On Error GoTo Errdone

        Dim dblIncome, dblCost, dblValue As Double
        Dim dblSumValue(5) As Double
        Dim intItemIndex As Integer
        Dim objList As System.Windows.Forms.ListViewItem
        Dim lngRecNum As Long
        Dim j As Long
        Dim strSelDepartListNo, strSelItemTypeListNo, strFindText As String

        If ComboDepart.Enabled = False Then
            strSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        Call UcWaiterFor1.ShowWaitFor("正在获取数据,请稍后....", 0)
        intItemIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intItemIndex = ListView2.SelectedItems(0).Index
        End If
        '맺뀐듐澗
        ListView2.Items.Clear()
        For j = 0 To 5
            dblSumValue(j) = 0
        Next

        ' As in RefreshReportA, the tab is marked as loaded before its query runs.
        TabControl1.Tabs(1).Tag = "1"
        sqlstr = "SELECT a.ItemType,Sum(a.ItemCount)AS SumCount,Sum(Round(a.ItemCount * a.ItemPrice,2))As SumValue1,Sum(Round(a.ItemCount * a.ItemPrice * a.ItemRate * 0.01,2))As SumValue2"
        sqlstr = sqlstr + ",Sum(Round(a.ItemCount * a.ItemCost,2))As SumCost FROM TCP_Bill_Item a,TCP_Bill_Inform b Where a.Bill_No=b.Bill_No And b.BillState=2"
        sqlstr = sqlstr + " And b.ReckonTime>='" + DateTime1.Value.ToString("yyyy-MM-dd HH:mm") + "' And b.ReckonTime<='" + DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr + " And b.Chain_No='" + Trim(main_ParamList.m_strSelChainNo) + "'"
        Else
            sqlstr = sqlstr + " And b.DListNo=" + strSelDepartListNo
        End If
        '맺귑사窟데혤槨헌작鑒앴
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr = sqlstr + " And b.CheckFlag<1"
        End If
        '속죄葵累
        strSelItemTypeListNo = GetItemTypeListNo(ComboBoxType.Text)
        If strSelItemTypeListNo <> "0" Then
            sqlstr = sqlstr + " And a.TypeListNo=" + strSelItemTypeListNo
        End If
        '속죄꽝鑒：닸뇨
        strFindText = Trim(TextBox1.Text)
        If strFindText.Length > 0 Then
            strFindText = Replace(strFindText, "'", "''")
            sqlstr = sqlstr + " And (a.ItemNo='" + strFindText + "'"
            sqlstr = sqlstr + " OR a.ItemName Like '%" + strFindText + "%'"
            sqlstr = sqlstr + " Or a.ItemType='" + strFindText + "')"
        End If
        ' The total row below counts these type rows, not the bill lines.
        sqlstr = sqlstr + " Group By a.ItemType ORDER BY a.ItemType ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngRecNum = mds.Tables(0).Rows.Count
                If lngRecNum > 0 Then
                    lngRecNum = lngRecNum - 1
                    ' The first column holds the type, so each row has one column fewer than
                    ' ListView1's item rows, and dblCost is reused as scratch in the same order as
                    ' there.
                    For j = 0 To lngRecNum
                        '崎목
                        objList = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(j)("ItemType")) = False Then
                            objList.Text = Trim(mds.Tables(0).Rows(j)("ItemType"))
                        Else
                            objList.Text = " "
                        End If
                        '헌작鑒
                        If IsDBNull(mds.Tables(0).Rows(j)("SumCount")) = False Then
                            dblCost = mds.Tables(0).Rows(j)("SumCount")
                            dblSumValue(0) = dblSumValue(0) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        '折前金額
                        If IsDBNull(mds.Tables(0).Rows(j)("SumValue1")) = False Then
                            dblCost = mds.Tables(0).Rows(j)("SumValue1")
                            dblSumValue(1) = dblSumValue(1) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j)("SumValue2")) = False Then
                            dblValue = mds.Tables(0).Rows(j)("SumValue2")
                            dblSumValue(3) = dblSumValue(3) + dblValue
                        Else
                            dblValue = 0
                        End If
                        dblIncome = Math.Round(dblCost - dblValue, 2)
                        dblSumValue(2) = dblSumValue(2) + dblIncome
                        objList.SubItems.Add(dblIncome.ToString)
                        objList.SubItems.Add(dblValue.ToString)
                        '成本金額
                        If IsDBNull(mds.Tables(0).Rows(j)("SumCost")) = False Then
                            dblCost = mds.Tables(0).Rows(j)("SumCost")
                            dblSumValue(4) = dblSumValue(4) + dblCost
                            objList.SubItems.Add(dblCost.ToString)
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        '렷쾀
                        dblIncome = Math.Round(dblValue - dblCost, 2)
                        dblSumValue(5) = dblSumValue(5) + dblIncome
                        objList.SubItems.Add(dblIncome.ToString)
                        If dblValue > 0 Then
                            dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                        Else
                            dblCost = 0
                        End If
                        objList.SubItems.Add(dblCost.ToString + "%")
                        ListView2.Items.Add(objList)
                    Next
                    '넹黨쌈랬鑒
                    objList = New System.Windows.Forms.ListViewItem
                    ' Without item number or name columns, the label and the row count share the
                    ' first column.
                    objList.Text = "合计: " + Trim((lngRecNum + 1).ToString) + " 条"
                    objList.SubItems.Add(Trim(dblSumValue(0).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(1).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(2).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(3).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(4).ToString))
                    objList.SubItems.Add(Trim(dblSumValue(5).ToString))
                    dblIncome = dblSumValue(5)
                    dblValue = dblSumValue(3)
                    If dblValue > 0 Then
                        dblCost = Math.Round(dblIncome * 100 / dblValue, 2)
                    Else
                        dblCost = 0
                    End If
                    objList.SubItems.Add(dblCost.ToString + "%")
                    '譚긍陋겼잿係숭
                    objList.BackColor = Color.Linen
                    objList.UseItemStyleForSubItems = True
                    ListView2.Items.Add(objList)
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > intItemIndex Then
            ListView2.Items(intItemIndex).Selected = True
        End If
        objList = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
Errdone:
        ' Error path: the wait indicator is closed and the rows added so far remain.
        objList = Nothing
        Err.Clear()
        Call UcWaiterFor1.CloseWaitFor()
   End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Errdone
        ' A ColumnClick event only arrives while the header style set in Load or Button5 is
        ' Clickable; the clicked column index goes to ListViewSetOrder.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo Errdone
        Call ListViewSetOrder(ListView2, e.Column)
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Errdone
        Dim fmSet As New frmListViewPrintSet()
        ' The subtitle shows both ends of the range to the minute, the trimmed search text, the
        ' current user and the current time; the title joins the form caption and the selected
        ' tab's text.
        fmSet.m_strReportSubTitle = "日期:" + DateTime1.Value.ToString("yyyy-MM-dd HH:mm") + "至" + DateTime2.Value.ToString("yyyy-MM-dd HH:mm") + _
            ", 查询内容:" + Trim(TextBox1.Text) + ",打印:" + Trim(main_ParamList.m_strUserName) + ",时间:" + CStr(Now)
        fmSet.m_strReportTitle = Me.Text + "——" + TabControl1.SelectedTab.Text
        Select Case TabControl1.SelectedTabIndex
            Case 0 '淃槨
                fmSet.m_objListView = ListView1
            Case 1 '淃槨
                fmSet.m_objListView = ListView2
            Case Else
                Exit Sub
        End Select
        Call fmSet.ShowDialog()
        ' Only when the dialog reports saved settings is header clickability re-read for the
        ' printed list view.
        If fmSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(fmSet.m_objListView) = True Then
                fmSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                fmSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        fmSet.Dispose()
        fmSet = Nothing
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '밑균눗왯
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Errdone
        '鑒앴봬밑
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        Select Case TabControl1.SelectedTabIndex
            Case 0 '淃槨
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReportA()
                End If
            Case 1 '淃槨
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportB()
                End If
            Case Else
        End Select
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Errdone
        '뿟릿槨藁놔離댕역迦눔럿쀼
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Setting Value raises ValueChanged again, but the new value is no longer earlier
                ' than that day, so the second pass changes nothing; DateTime2 is not limited by
                ' this rule.
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") + " " + DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Errdone:
        Err.Clear()
    End Sub

    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        ' During the initial load, changes made while the combos are being filled are ignored.
        If m_blnIsFristRefresh = True Then Exit Sub
        'ÖŘÐÂ×°Čë˛úĆ·ŔŕĐÍĘýľÝ
        Dim strSelDepartListNo As String
        ' Only the type list is reloaded for the chosen department; the report itself is queried
        ' again only through Button1, Enter in the search box, or the first selection of a tab
        ' whose Tag is empty.
        strSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        '×°Čë˛úĆ·ŔŕĐÍ
        LoadItemTypeCombox(ComboBoxType, strSelDepartListNo)
    End Sub
End Class
