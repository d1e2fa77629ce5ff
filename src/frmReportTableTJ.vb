' Builds a per-table sales summary in a list view and adds a totals row at the end. Load fills the
' shift and operator filters from one query, then enables a timer whose first tick switches itself
' off and runs the report, so the first query happens only after Load returns. After that, the
' query button or Enter in the table box reruns the report. Each run reads the combo texts and the
' date pickers as filters. Each run picks one of two SQL statements, settled bills by date range
' or open bills regardless of date, and derives discount, rounding and per-person amounts from the
' returned sums. Both queries reuse the shared sqlstr and mds.
Option Explicit On
Option Strict Off
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Keyboard
Imports DevComponents.DotNetBar.Controls


Public Class frmReportTableTJ


    ''' <summary>
    ''' Escape closes the form only by calling Button6's handler, so disabling Button6 also disables
    ''' the Escape shortcut; any error is cleared and ignored.
    ''' </summary>
    Private Sub frmReckonList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyDown
        On Error GoTo handleerror

        If e.KeyCode = Keys.Escape Then
            '退出
            If Button6.Enabled Then
                Call Button6_Click(sender, e)
            End If

        End If

        Exit Sub
handleerror:
        Err.Clear()
    End Sub
    Private Sub frmReckonList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '初始化时间范围
        DateTime1.Value = Today()
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the end picker starts at the last moment of
        ' today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        TextBox1.Text = ""
        '账单查询
        Call InitBasic()
        Call LoadDepartCombox(ComboDepart, False)

        ' The report is not built here; the timer's first tick does it once, because the tick
        ' handler disables the timer before refreshing.
        TimerRF.Enabled = True
        ' The header is clickable only when ReadReportConfigSub returns True, and
        ' ListView1_ColumnClick fires only for a clickable header, so column sorting depends on
        ' this result.
        If ReadReportConfigSub(ListView1) Then
            '启用栏目点击事件
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            '禁用栏目点击事件
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TimerRF.Tick
        On Error GoTo handleerror

        TimerRF.Enabled = False

        '显示明细报表
        Call RefreshReport()
        Exit Sub
handleerror:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client width and lets GroupBox2 fill the height below its
    ''' top, keeping the list view 4 px narrower and 10 px shorter than its box.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo handleerror

        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4

        ListView1.Height = GroupBox2.Height - 10


        Exit Sub
handleerror:
        Err.Clear()
    End Sub

    Private Sub frmReportTableTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Call ReSizeForm()

    End Sub

    ''' <summary>
    ''' One UNION query returns each name tagged as shift or operator, and the tag sends the name to
    ''' ComboBox1 or ComboBox2; a wait indicator stays up while the query runs.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo handleerror
        '初始化
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' "<所有>" is the no-filter choice; RefreshReport adds a condition only when the combo text
        ' differs from it.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("已结账")
        ComboBox3.Items.Add("未结账")
        sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' Operators are users whose group belongs to the current chain or whose group's chain is
        ' "<所有>".
        sqlstr = sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' Ordering by type first keeps each list's names sorted alphabetically as they are added.
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"

        mds = GetDateSet(sqlstr, True, False)
        Dim i As Long
        Dim intCount As Long
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' The row count becomes the last index for the For loop; with zero rows the
                    ' loop is skipped.
                    intCount -= 1
                    Dim strItemType As String
                    Dim strItemName As String
                    For i = 0 To intCount

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(i)("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            strItemName = Trim(mds.Tables(0).Rows(i)("Item_Name"))
                        Else
                            strItemName = ""
                        End If

                        ' Rows with any other or a null type are dropped; a null name is added as
                        ' an empty string.
                        Select Case strItemType
                            Case "班次"
                                ComboBox1.Items.Add(strItemName)
                            Case "操作员"
                                ComboBox2.Items.Add(strItemName)

                        End Select
                    Next

                End If
            End If
            mds.Clear()
        End If

        '帐单状态
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "已结账"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
' The wait indicator is closed on error as well, so a failed query does not leave it showing.
handleerror:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The totals array indexes 0 to 7 hold bills, people, items, pre-discount amount, discount,
    ''' post-discount amount, rounding and amount received. This is the same order as the numeric
    ''' columns after table number and name, which is why the totals row can write them in a loop.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo handleerror

        Dim strDepartListNo As String
        Dim dblSumCount(7) As Double
        Dim j As Integer
        Dim dblPeopleCount As Double
        Dim intSelectIndex As Integer
        Dim lvItem As ListViewItem
        Dim i As Long
        Dim intCount As Long

        ' A disabled department combo means the preset department is used; department number "0"
        ' makes the query filter by chain instead of department.
        If Not ComboDepart.Enabled Then
            strDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        '记录选中行的序号

        intSelectIndex = 0
        ' Only the row position is remembered and reselected at the end, so after a rebuild the
        ' same index is selected even if a different table now sits there.
        If ListView1.SelectedItems.Count > 0 Then intSelectIndex = ListView1.SelectedItems(0).Index

        ' Sorting is turned off before rows are added so they keep the query order: most bills
        ' first, then by table number.
        ListView1.Sorting = SortOrder.None
        ListView1.Items.Clear()
        For i = 0 To 7
            dblSumCount(i) = 0
        Next

        Dim strTableNo As String
        Dim dblShouldValue As Double
        Dim dblFactVal As Double
        Dim dblTmpCount As Double
        Dim dblTmpValue As Double

        ' Open bills need a nested query. The inner level joins bills to their item rows and
        ' groups per bill, taking Max(ManCount) so each bill's people count is counted once
        ' despite many item rows. The outer level sums per table. Amounts 2 and received come back
        ' as 0, so discount equals the full item value and rounding and per-person come out as 0.
        ' Dates are not used here.
        If Trim(ComboBox3.Text) = "未结账" Then

            sqlstr = "SELECT t.TableNo,t.TableName,Count(t.Bill_No)AS SumBillCount,Sum(t.SumManCount)AS SumManCount,Sum(t.SumCount)AS SumCount,Sum(t.SumValue1)AS SumValue1,0 AS SumValue2,0 AS SumFactVal FROM ("
            sqlstr = sqlstr & "SELECT a.TableNo,a.TableName,a.Bill_No,Max(a.ManCount)AS SumManCount,Sum(b.ItemCount)AS SumCount,Sum(b.ItemValue)AS SumValue1,0 AS SumValue2,0 AS SumFactVal"
            ' Bill states 1 and 9 both count as open, matching the open case of the settled
            ' branch.
            sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b WHERE b.Bill_No=a.Bill_No And (a.BillState=1 OR a.BillState=9)"

            If strDepartListNo = "0" Then
                sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
            Else
                sqlstr = sqlstr & " AND a.DListNo=" & strDepartListNo
            End If

            '添加操作类型
            If Trim(ComboBox1.Text) <> "<所有>" Then
                ' Quotes inside the chosen text are doubled so the value stays one SQL string
                ' literal.
                sqlstr = sqlstr & " And a.RunName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And a.ReckonMan='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            ' When the flag is set, only bills with CheckFlag below 1 are counted.
            If main_ParamList.m_blnUsedReportCalcFlag Then sqlstr = sqlstr & " And a.CheckFlag<1"

            ' A non-empty table box restricts the report to an exact table number match.
            strTableNo = Trim(TextBox1.Text)
            If strTableNo.Length > 0 Then
                sqlstr = sqlstr & " And (a.TableNo='" & Replace(strTableNo, "'", "''") & "')"
            End If
            sqlstr = sqlstr & " Group By a.TableNo,a.TableName,a.Bill_No"
            sqlstr = sqlstr & ") t  Group by t.TableNo,t.TableName"
            '排序
            sqlstr = sqlstr & " Order By SumBillCount DESC,t.TableNo ASC"

        Else
            ' Settled bills are summed straight from the bill header columns with no item join;
            ' every row is grouped by table number and name.
            sqlstr = "Select TableNo,TableName,Count(Bill_No)AS SumBillCount,Sum(ManCount)AS SumManCount,Sum(ItemCount)AS SumCount,Sum(ItemValue)AS SumValue1,Sum(ShouldValue)AS SumValue2,Sum(FactValue)AS SumFactVal"
            ' Only the date parts of the pickers are used, and the end bound is padded to
            ' 23:59:59. For example, an end picker set to 10:00 still includes bills settled at
            ' 22:00 that day.
            sqlstr = sqlstr & " From TCP_Bill_Inform Where ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " And ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"

            If strDepartListNo = "0" Then
                sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
            Else
                sqlstr = sqlstr & " AND DListNo=" & strDepartListNo
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And RunName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And ReckonMan='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            ' Any state text other than the two known ones adds no state condition.
            If Trim(ComboBox3.Text) = "已结账" Then
                sqlstr = sqlstr & " And BillState=2"
            ElseIf Trim(ComboBox3.Text) = "未结账" Then
                sqlstr = sqlstr & " And (BillState=1 OR BillState=9)"
            End If

            '判断是否逆审核
            If main_ParamList.m_blnUsedReportCalcFlag Then sqlstr = sqlstr & " And CheckFlag<1"
            strTableNo = Trim(TextBox1.Text)
            If strTableNo.Length > 0 Then
                sqlstr = sqlstr & " And (TableNo='" & Replace(strTableNo, "'", "''") & "')"
            End If

            '分组
            sqlstr = sqlstr & " Group By TableNo,TableName"
            '排序
            sqlstr = sqlstr & " Order By SumBillCount DESC,TableNo ASC"
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount -= 1

                    For i = 0 To intCount
                        lvItem = New ListViewItem

                        ' Null text cells are shown as a single space rather than left empty.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TableNo")) Then
                            lvItem.Text = Trim(mds.Tables(0).Rows(i)("TableNo"))
                        Else
                            lvItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TableName")) Then
                            lvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("TableName")))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumBillCount")) Then
                            dblTmpCount = CDbl(mds.Tables(0).Rows(i)("SumBillCount"))
                            dblSumCount(0) += dblTmpCount
                            lvItem.SubItems.Add(Trim(dblTmpCount.ToString))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        ' A null people count resets dblTmpCount to 0; otherwise the bill count
                        ' still held in it would be used as the per-person divisor.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumManCount")) Then
                            dblTmpCount = CDbl(mds.Tables(0).Rows(i)("SumManCount"))
                            dblSumCount(1) += dblTmpCount
                            lvItem.SubItems.Add(Trim(dblTmpCount.ToString))
                        Else
                            dblTmpCount = 0
                            lvItem.SubItems.Add(" ")
                        End If
                        dblPeopleCount = dblTmpCount

                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumCount")) Then
                            dblTmpCount = CDbl(mds.Tables(0).Rows(i)("SumCount"))
                            dblSumCount(2) += dblTmpCount
                            lvItem.SubItems.Add(Trim(dblTmpCount.ToString))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        '折前金额
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumValue1")) Then
                            dblTmpValue = CDbl(mds.Tables(0).Rows(i)("SumValue1"))
                            dblSumCount(3) += dblTmpValue
                        Else
                            dblTmpValue = 0
                        End If
                        lvItem.SubItems.Add(Trim(dblTmpValue.ToString))
                        '折后金额
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumValue2")) Then
                            dblShouldValue = CDbl(mds.Tables(0).Rows(i)("SumValue2"))
                            dblSumCount(5) += dblShouldValue
                        Else
                            dblShouldValue = 0
                        End If

                        '折扣额
                        dblTmpValue = System.Math.Round(dblTmpValue - dblShouldValue, 2)
                        dblSumCount(4) += dblTmpValue
                        lvItem.SubItems.Add(Trim(dblTmpValue.ToString))
                        lvItem.SubItems.Add(Trim(dblShouldValue.ToString))
                        '实收
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SumFactVal")) Then
                            dblTmpValue = CDbl(mds.Tables(0).Rows(i)("SumFactVal"))
                            dblSumCount(7) += dblTmpValue
                        Else
                            dblTmpValue = 0
                        End If
                        dblFactVal = dblTmpValue

                        '抹零
                        dblTmpValue = System.Math.Round(dblShouldValue - dblTmpValue, 2)

                        dblSumCount(6) += dblTmpValue
                        lvItem.SubItems.Add(Trim(dblTmpValue.ToString))
                        lvItem.SubItems.Add(Trim(dblFactVal.ToString))

                        ' Per-person is received divided by people, for example 108 / 4 = 27; with
                        ' no recorded people it shows 0 instead of an infinite result.
                        If dblPeopleCount > 0 Then
                            dblTmpValue = System.Math.Round(dblFactVal / dblPeopleCount, 2)
                        Else
                            dblTmpValue = 0
                        End If
                        lvItem.SubItems.Add(Trim(dblTmpValue.ToString))
                        '完成插入
                        ListView1.Items.Add(lvItem)
                    Next

                    '添加合计
                    lvItem = New ListViewItem
                    lvItem.Text = "合计:"
                    lvItem.SubItems.Add(" ")

                    ' Totals for discount and rounding are sums of the already-rounded row values,
                    ' not a recomputation from the summed amounts.
                    For j = 0 To 7
                        lvItem.SubItems.Add(Trim(dblSumCount(j).ToString))
                    Next
                    ' The total per-person figure is overall received divided by overall people,
                    ' not an average of the row values.
                    dblPeopleCount = dblSumCount(1)
                    dblFactVal = dblSumCount(7)
                    If dblPeopleCount > 0 Then
                        dblTmpValue = System.Math.Round(dblFactVal / dblPeopleCount, 2)
                    Else
                        dblTmpValue = 0
                    End If

                    lvItem.SubItems.Add(Trim(dblTmpValue.ToString))
                    ' Applying the item style to the subitems colours the whole totals row.
                    lvItem.BackColor = Color.Linen
                    lvItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(lvItem)

                End If
            End If
            mds.Clear()
        End If


        ' The remembered index is reselected only if the new list is long enough to contain it.
        If ListView1.Items.Count > intSelectIndex Then
            ListView1.Items(intSelectIndex).Selected = True
        End If

        lvItem = Nothing
        Exit Sub
' On error the list keeps whatever rows were added before the failure.
handleerror:
        lvItem = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each click builds a new sorter for the clicked column and tells it whether the list was
    ''' ascending before the click, then flips Sorting. Assigning the sorter sorts the items, and
    ''' removing it afterwards stops later row additions from being re-sorted.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo handleerror

        Dim m_SortClass As clsListViewSort
        m_SortClass = New clsListViewSort(e.Column)
        m_SortClass.bAscending = ListView1.Sorting = SortOrder.Ascending
        If m_SortClass.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ListView1.ListViewItemSorter = m_SortClass
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
handleerror:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The print setup dialog receives the list view itself, the form title and a subtitle. If the
    ''' dialog reports that it saved configuration, the column setup is reread to decide again
    ''' whether headers are clickable.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmPrint As frmListViewPrintSet
        frmPrint = New frmListViewPrintSet
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = Me.Text
        ' The subtitle shows picker times to the minute and the operator combo text, even though
        ' the query uses whole days.
        frmPrint.m_strReportSubTitle = "营业时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(ComboBox2.Text)
        frmPrint.ShowDialog()
        If frmPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                '启用栏目点击事件
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else

                '禁用栏目点击事件
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        '退出
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '显示明细报表
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in the table number box reruns the report with the typed filter.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' When long-range searching is off, a start earlier than the server's report day takes that
    ''' day's date but keeps its own time of day. Setting Value here raises this event again, and
    ''' the second pass changes nothing because the new value is no longer earlier.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo handleerror

        If main_ParamList.m_blnReportFindLongDay = False Then
            '向前查
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
handleerror:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The open-bill query ignores dates, so both pickers are disabled while "未结账" is chosen.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error GoTo handleerror

        If ComboBox3.Text = "未结账" Then
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        Else

            DateTime1.Enabled = True
            DateTime2.Enabled = True
        End If
        Exit Sub
handleerror:
        Err.Clear()
    End Sub
End Class
