' Builds a bill-flow report from TCP_Bill_Inform joined to TCP_Depart_Inform. Bills are grouped by
' hour, weekday, day or month column over a date range, and each group shows counts, summed
' amounts and per-person and per-bill averages in ListView1, with a totals row last. Load sets the
' default dates and fills the combos, then calls RefreshReport, which ends by calling
' RefreshChartDisplay. That in turn calls GetRandomDataPoints, which copies one chosen ListView1
' column into ListView2 and into m_points/m_pointsT before plotting them in Chart1.
' m_blnIsFristRefresh stays True until Load finishes, so combo change events raised during setup
' do not redraw the chart. Most routines trap errors with On Error and discard them with
' Err.Clear.
Imports TDepartPos.mdlPublic
Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlBillInform

Public Class frmReportFlow
    ''' <summary>
    ''' True only while Load runs; both chart combo handlers return early while it is set, because
    ''' RefreshReport already draws the chart once during Load.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Y values for the chart series, index-aligned with m_pointsT; both lists are replaced as a
    ''' pair by GetRandomDataPoints.
    ''' </summary>
    Private m_points As New List(Of Double)
    ''' <summary>
    ''' X labels (the row names of ListView1) that match m_points entry for entry.
    ''' </summary>
    Private m_pointsT As New List(Of String)

    Private Sub frmReportFlow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo errProc

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmReportFlow_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        On Error GoTo errProc

        ' Escape closes the form through the same handler as ButtonX3, but only while that button
        ' is enabled.
        If e.KeyCode = Keys.Escape AndAlso Me.ButtonX3.Enabled Then ButtonX3_Click(sender, e)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The item order matters: RefreshReport formats row labels by SelectedIndex 0 to 3 but picks
    ''' the SQL group column by the item text, so the text and its position must stay in step.
    ''' </summary>
    Private Sub InitReportType()
        On Error GoTo errProc

        Me.ComboBox3.Items.Clear()
        Me.ComboBox3.Items.Add("时段统计")
        Me.ComboBox3.Items.Add("星期统计")
        Me.ComboBox3.Items.Add("月度统计")
        Me.ComboBox3.Items.Add("年度统计")
        Me.ComboBox3.Text = "时段统计"
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    Private Sub frmReportFlow_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc

        Dim p_strDate As String

        ' The start date is two days before today, rebuilt from a yyyy-MM-dd string so it has no
        ' time part. The end date is today plus 23.9999 hours, about 23:59:59.64. The query only
        ' uses the date part of each value.
        p_strDate = Today.AddDays(-2).ToString("yyyy-MM-dd")
        Me.DateTime1.Value = StringToDate(p_strDate)
        Me.DateTime2.Value = Today.Date.AddHours(23.9999)

        LoadDepartCombox(ComboDepart, False)

        ' Both combos must be filled before RefreshReport, because it reads ComboBox3 for
        ' grouping, and the chart it draws reads ComboBox1 and ComboBox2.
        InitReportType()
        InitChartType()
        RefreshReport()

        ' Column headers become clickable, and so sortable through ListView1_ColumnClick, only
        ' when ReadReportConfigSub returns True.
        If ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Cleared last, so combo changes made by the user from now on rebuild or restyle the
        ' chart.
        m_blnIsFristRefresh = False


        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProc

        ' The sorter is built for the clicked column; its bAscending is taken from the current
        ' Sorting, and then Sorting is flipped for the next click.
        Dim clsSort As New clsListViewSort(e.Column)

        ' Worked case: on the first click Sorting is None, so bAscending is False and Sorting
        ' becomes Ascending. On the next click bAscending is True and Sorting becomes Descending.
        clsSort.bAscending = IIf(Me.ListView1.Sorting = SortOrder.Ascending, True, False)

        If clsSort.bAscending = True Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning the sorter makes the ListView sort at once. Clearing it right after keeps the
        ' sorter from acting on later inserts.
        Me.ListView1.ListViewItemSorter = clsSort
        Me.ListView1.ListViewItemSorter = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errProc
        ' Stretches the filter group box and the tab control to the right and bottom client edges;
        ' their left and top positions stay fixed.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(sender As Object, e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo errProc

        ' Fills the first tab page with its group box, and the report list is inset a few pixels
        ' inside that box.
        GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(sender As Object, e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo errProc

        ' On the chart tab, both group boxes stretch to the right edge. The list box beside the
        ' chart takes the chart box's height, and the chart keeps fixed margins inside its box.
        GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB2.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        GroupBoxB2.Height = Me.TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2

        GroupBoxB3.Height = GroupBoxB2.Height

        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20

        ListView2.Height = GroupBoxB3.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmReportFlow_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo errProc

        ' Seven running totals for the totals row. Slots 0 to 3 sum the four money columns; slots
        ' 4 to 6 sum each row's rounded per-person, per-bill and persons-per-bill ratios, so those
        ' totals are sums of ratios, not ratios of totals.
        Dim p_intDumpCount(6) As Double

        Dim p_objList As ListViewItem

        Dim p_sngBefVal As Double
        Dim p_sngFactVal As Double

        Dim p_intManCount As Long
        Dim p_intBillCount As Long

        Dim p_intIndex As Integer

        Dim p_intRow As Integer

        Dim p_strItemName As String

        Dim p_intCount As Integer

        Dim p_strDepart As String

        Dim p_intReportType As Integer

        Dim p_intSumBill As Long
        Dim p_intSumMan As Long

        Dim p_varColumn As String

        ' The index drives only label formatting below; the SQL group column is chosen from the
        ' combo text.
        p_intReportType = Me.ComboBox3.SelectedIndex

        For p_intCount = 0 To 6
            p_intDumpCount(p_intCount) = 0
        Next

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        p_intIndex = 0

        ' Remembers the selected row index so the same position can be selected again after the
        ' list is rebuilt.
        If Me.ListView1.SelectedItems.Count > 0 Then
            p_intIndex = Me.ListView1.SelectedItems(0).Index
        End If

        ' Sorting is reset to None so rows stay in query order and the totals row is added last,
        ' which GetRandomDataPoints depends on.
        Me.ListView1.Sorting = SortOrder.None
        Me.ListView1.Items.Clear()

        ' With the department combo disabled, the preselected department from the shared selection
        ' is used; otherwise the typed name is looked up. A result of "0" means the whole chain.
        If Me.ComboDepart.Enabled = False Then
            p_strDepart = m_SelDepartName.m_strSelDepartListNo
        Else
            p_strDepart = GetDepartListNo(Trim(Me.ComboDepart.Text))
        End If

        p_varColumn = "a.BillHour"

        Select Case Trim(Me.ComboBox3.Text)
            Case "时段统计"
                p_varColumn = "a.BillHour"
            Case "星期统计"
                p_varColumn = "a.BillWeek"
            Case "月度统计"
                p_varColumn = "a.BillDay"
            Case "年度统计"
                p_varColumn = "a.BillMonth"
        End Select

        ' One row per group: bill count, persons, and sums of the item, should-pay, rate and fact
        ' value columns. The values land in the shared sqlstr.
        sqlstr = "SELECT " & p_varColumn & " AS ItemName" & _
                 ",COUNT(a.Bill_No)AS BillCount" & _
                 ",SUM(a.ManCount)AS ManCount" & _
                 ",Sum(a.ItemValue)AS BefValue" & _
                 ",Sum(a.ShouldValue)AS OftValue" & _
                 ",Sum(a.AllBillRate)AS SumAllRate" & _
                 ",Sum(a.FactValue)AS FactVal"

        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b"

        ' Only bills with BillState 2 are counted. The range runs from midnight of the start date
        ' to 23:59:59 of the end date, both ends inclusive.
        sqlstr = sqlstr & " Where a.DListNo=b.ListNo And a.BillState=2" & _
                          " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'" & _
                          " And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"

        ' The chain number is quoted with single quotes doubled; a department is matched by its
        ' numeric ListNo through Val, so "12" gives 12 and non-numeric text gives 0.
        If p_strDepart = "0" Then
            sqlstr = sqlstr + " AND b.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr + " AND b.ListNo=" & Val(p_strDepart)
        End If

        ' When the shared report flag is set, only rows with CheckFlag below 1 are included.
        If m_blnUsedReportCalcFlag = True Then
            sqlstr = sqlstr & " And a.CheckFlag<1"
        End If

        sqlstr = sqlstr + " Group By " & p_varColumn & " Order By " & p_varColumn & " ASC"

        ' The result is held in the shared mds dataset; a Nothing result or an empty table leaves
        ' the list empty.
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                p_intCount = mds.Tables(0).Rows.Count
                If p_intCount > 0 Then
                    p_intCount = p_intCount - 1

                    For p_intRow = 0 To p_intCount
                        p_objList = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("ItemName")) Then
                            p_strItemName = Trim(mds.Tables(0).Rows(p_intRow).Item("ItemName").ToString)
                        Else
                            p_strItemName = ""
                        End If
                        ' Label formats by report type: hour 9 gives "09点钟", and day 5 gives
                        ' "月05天". Month 3 gives "03月", and weekday numbers go through
                        ' GetWeekDayName. Single digits are zero-padded so labels sort and line up
                        ' as text.
                        Select Case p_intReportType
                            Case 0
                                If Trim(p_strItemName).Length = 1 Then
                                    p_strItemName = "0" & Trim(p_strItemName)
                                End If
                                p_strItemName = CStr(p_strItemName & "点钟")
                            Case 1
                                p_strItemName = GetWeekDayName(StringToLong(p_strItemName))
                            Case 2
                                If Trim(p_strItemName).Length = 1 Then
                                    p_strItemName = "0" & Trim(p_strItemName)
                                End If
                                p_strItemName = CStr("月" & p_strItemName & "天")
                            Case 3
                                If Trim(p_strItemName).Length = 1 Then
                                    p_strItemName = "0" & Trim(p_strItemName)
                                End If
                                p_strItemName = CStr(p_strItemName & "月")
                        End Select

                        p_objList.Text = p_strItemName

                        ' The bill and person counts feed both the totals row and the ratio
                        ' columns computed after the money columns.
                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("BillCount")) Then
                            p_intBillCount = CLng(mds.Tables(0).Rows(p_intRow).Item("BillCount"))
                            p_intSumBill = p_intSumBill + p_intBillCount
                            p_objList.SubItems.Add(Trim(p_intBillCount.ToString))
                        Else
                            p_objList.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("ManCount")) Then
                            p_intManCount = CLng(mds.Tables(0).Rows(p_intRow).Item("ManCount"))
                            p_intSumMan = p_intSumMan + p_intManCount
                            p_objList.SubItems.Add(Trim(p_intManCount.ToString))
                        Else
                            ' A null person count is forced to 0 so the per-person ratio below
                            ' falls back to 0.
                            p_intManCount = 0
                            p_objList.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("BefValue")) Then
                            p_sngBefVal = CDbl(mds.Tables(0).Rows(p_intRow).Item("BefValue"))
                            p_intDumpCount(0) = p_intDumpCount(0) + p_sngBefVal
                            p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        Else
                            p_objList.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("OftValue")) Then
                            ' p_sngBefVal is reused as scratch for each money column before the
                            ' ratios overwrite it.
                            p_sngBefVal = mds.Tables(0).Rows(p_intRow).Item("OftValue")
                            p_intDumpCount(1) = p_intDumpCount(1) + p_sngBefVal
                            p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        Else
                            p_objList.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("SumAllRate")) Then
                            p_sngBefVal = mds.Tables(0).Rows(p_intRow).Item("SumAllRate")
                            p_intDumpCount(2) = p_intDumpCount(2) + p_sngBefVal
                            p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        Else
                            p_objList.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(p_intRow).Item("FactVal")) Then
                            p_sngFactVal = mds.Tables(0).Rows(p_intRow).Item("FactVal")
                            p_intDumpCount(3) = p_intDumpCount(3) + p_sngFactVal
                            p_objList.SubItems.Add(Trim(p_sngFactVal.ToString))
                        Else
                            ' A null fact value counts as 0, so both per-person and per-bill
                            ' ratios become 0 for this row.
                            p_sngFactVal = 0.0
                            p_objList.SubItems.Add("0")
                        End If

                        ' Derived columns, each rounded to two places with a zero divisor giving
                        ' 0. For example, FactVal 300, ManCount 8 and BillCount 3 give 37.5 per
                        ' person, 100 per bill and 2.67 persons per bill.
                        If p_intManCount > 0 Then
                            p_sngBefVal = Math.Round(p_sngFactVal / p_intManCount, 2)
                        Else
                            p_sngBefVal = 0.0
                        End If

                        p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        p_intDumpCount(4) = p_intDumpCount(4) + p_sngBefVal

                        If p_intBillCount > 0 Then
                            p_sngBefVal = Math.Round(p_sngFactVal / p_intBillCount, 2)
                        Else
                            p_sngBefVal = 0.0
                        End If

                        p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        p_intDumpCount(5) = p_intDumpCount(5) + p_sngBefVal

                        If p_intBillCount > 0 Then
                            p_sngBefVal = Math.Round(CDbl(p_intManCount) / CDbl(p_intBillCount), 2)
                        Else
                            p_sngBefVal = 0.0
                        End If

                        p_objList.SubItems.Add(Trim(p_sngBefVal.ToString))
                        p_intDumpCount(6) = p_intDumpCount(6) + p_sngBefVal

                        Me.ListView1.Items.Add(p_objList)
                    Next

                    ' The totals row is always appended after the data rows and tinted; it is only
                    ' built when at least one group was returned.
                    p_objList = New ListViewItem
                    p_objList.Text = "合计:"

                    p_objList.SubItems.Add(Trim(p_intSumBill.ToString))
                    p_objList.SubItems.Add(Trim(p_intSumMan.ToString))

                    p_objList.SubItems.Add(Trim(p_intDumpCount(0).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(1).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(2).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(3).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(4).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(5).ToString))
                    p_objList.SubItems.Add(Trim(p_intDumpCount(6).ToString))

                    ' Makes the row's BackColor apply across all its subitems.
                    p_objList.UseItemStyleForSubItems = True

                    p_objList.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(p_objList)

                End If
            End If

            ' Empties the shared dataset's tables once the rows have been copied into the list.
            mds.Clear()
        End If

        ' Selects the same position as before when the new list is long enough; otherwise nothing
        ' is selected.
        If Me.ListView1.Items.Count > p_intIndex Then
            Me.ListView1.Items.Item(p_intIndex).Selected = True
        End If

        ' The chart is rebuilt from the new list on every refresh. The wait indicator is closed on
        ' both the normal and the error path.
        Me.RefreshChartDisplay()

        Me.UcWaiterFor1.CloseWaitFor()

        Exit Sub
errProc:
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Maps 2 to 7 to the names for Monday through Saturday; 1, and any other value, gives the
    ''' Sunday name.
    ''' </summary>
    Private Function GetWeekDayName(p_intWeekDay As Integer) As String
        On Error GoTo errProc

        GetWeekDayName = "星期日"

        Select Case p_intWeekDay
            Case 2
                GetWeekDayName = "星期一"
            Case 3
                GetWeekDayName = "星期二"
            Case 4
                GetWeekDayName = "星期三"
            Case 5
                GetWeekDayName = "星期四"
            Case 6
                GetWeekDayName = "星期五"
            Case 7
                GetWeekDayName = "星期六"
        End Select
        Exit Function
errProc:
        Err.Clear()
        GetWeekDayName = "星期日"
    End Function

    Private Sub ButtonX2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo errProc

        ' The print setup form receives the list, the form title and a subtitle with the date
        ' range, current user name and print time.
        Dim fListPrint As New frmListViewPrintSet

        fListPrint.m_objListView = Me.ListView1
        fListPrint.m_strReportTitle = Me.Text
        fListPrint.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & _
                                          DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(m_strUserName) & "," & _
                                          "时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        fListPrint.ShowDialog()

        ' When the print dialog saved a column configuration, it is re-read so the header
        ' clickability matches it.
        If fListPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        fListPrint.Dispose()
        fListPrint = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    Private Sub ButtonX4_Click(sender As System.Object, e As System.EventArgs)
        On Error GoTo errProc

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListView1.DoubleClick
        ButtonX4_Click(sender, e)
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProc

        ' Unless long-range lookups are allowed, a start date before the shared server report day
        ' is moved up to that day while its time of day is kept. The assignment raises this event
        ' again, but the new value is no longer earlier, so it stops there.
        If m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < m_datReportServerDay Then
                Me.DateTime1.Value = CStr(m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub RefreshChartDisplay()
        On Error GoTo errProc

        Dim p_intCount As Integer
        Dim p_intIndex As Integer

        ' Must run first: it refreshes m_points/m_pointsT and renames ListView2's value column,
        ' and that name becomes the series name just below.
        GetRandomDataPoints()

        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")

        ' The area and series are recreated on each call, so there is always exactly one series at
        ' index 0 that the styling and ReSetChartType work on.
        Chart1.Series.Clear()
        Chart1.Series.Add(Me.ListView2.Columns(1).Text)
        Chart1.Series.Item(0).IsValueShownAsLabel = True

        ' Uses the same text-to-type mapping as ReSetChartType; unknown text leaves the series at
        ' its default type.
        Select Case Trim(Me.ComboBox2.Text)
            Case "柱状图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Case "条状图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
            Case "折线图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Case "曲线图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
            Case "区域图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
            Case "饼状图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Case "圆环图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            Case "漏斗图"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
            Case "金字塔"
                Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End Select

        Me.Chart1.ChartAreas.Item(0).ShadowColor = Color.Transparent
        Me.Chart1.ChartAreas.Item(0).BackColor = Color.FromArgb(209, 237, 254)
        Me.Chart1.ChartAreas.Item(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Me.Chart1.ChartAreas.Item(0).BackSecondaryColor = Color.White

        Me.Chart1.ChartAreas.Item(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas.Item(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas.Item(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas.Item(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)

        ' An interval of 1 puts a label under every point, so each hour, day or month shows its
        ' name.
        Me.Chart1.ChartAreas.Item(0).AxisX.Interval = 1
        Me.Chart1.ChartAreas.Item(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Me.Chart1.ChartAreas.Item(0).AxisX.IntervalOffset = 0
        Me.Chart1.ChartAreas.Item(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days

        Me.Chart1.ChartAreas.Item(0).AxisX.LabelStyle.Format = "MM-dd"

        p_intCount = m_points.Count

        ' Points are added with the row label as X and the chosen column value as Y, in list
        ' order.
        For p_intIndex = 0 To p_intCount - 1
            Chart1.Series.Item(0).Points.AddXY(m_pointsT(p_intIndex), m_points(p_intIndex))
        Next

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Function GetRandomDataPoints() As Double
        On Error GoTo errProc

        Dim p_sngSumValue As Double
        Dim p_sngValue As Double

        Dim p_lngIndex As Integer

        Dim p_intSelIndex As Integer
        Dim p_intCount As Integer

        Dim p_Value As List(Of Double)
        Dim p_ValueT As List(Of String)

        Dim p_strColumnName As String

        Dim p_objList As ListViewItem

        p_sngSumValue = 0
        p_sngValue = 0

        p_Value = New List(Of Double)
        p_ValueT = New List(Of String)

        ' ComboBox1 lists ListView1 headers from column 1 onward, so combo index k maps to subitem
        ' k+1; index 5, for example, reads subitem 6. No selection gives 0, and the function
        ' returns 0 without touching the chart data.
        p_intSelIndex = ComboBox1.SelectedIndex + 1
        p_strColumnName = Trim(ComboBox1.Text)

        If p_intSelIndex < 1 Then
            GetRandomDataPoints = p_sngSumValue
            Exit Function
        End If

        Me.ListView2.Items.Clear()
        Me.ListView2.Columns(1).Text = p_strColumnName

        p_intCount = Me.ListView1.Items.Count

        ' With fewer than two rows there is no data row besides a possible totals row, so a single
        ' zero point with an empty label is plotted.
        If p_intCount < 2 Then
            p_Value.Add(p_sngValue)
            p_ValueT.Add("")
        Else

            ' Stops at Count-2 so the totals row, always last, is not charted.
            For p_lngIndex = 0 To p_intCount - 2
                p_sngValue = StringToDouble(Me.ListView1.Items(p_lngIndex).SubItems(p_intSelIndex).Text)

                p_Value.Add(p_sngValue)
                p_ValueT.Add(Trim(Me.ListView1.Items(p_lngIndex).Text))

                p_objList = New ListViewItem

                p_objList.Text = Me.ListView1.Items(p_lngIndex).Text
                p_objList.SubItems.Add(Trim(p_sngValue.ToString))

                ListView2.Items.Add(p_objList)
            Next

        End If

        If Not m_points Is Nothing Then
            m_points.Clear()
        End If

        If Not Me.m_pointsT Is Nothing Then
            m_pointsT.Clear()
        End If

        ' The new lists replace the fields, so the chart only sees a complete set. The return
        ' value is -1 here and 0 on early exit or error; RefreshChartDisplay ignores it.
        m_points = p_Value
        m_pointsT = p_ValueT

        Return -1
errProc:
        Err.Clear()
        GetRandomDataPoints = p_sngSumValue
    End Function

    Private Sub InitChartType()
        On Error GoTo errProc

        ' Item texts must match the cases in RefreshChartDisplay and ReSetChartType for a chart
        ' type to take effect.
        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Items.Add("柱状图")
        Me.ComboBox2.Items.Add("条状图")
        Me.ComboBox2.Items.Add("折线图")
        Me.ComboBox2.Items.Add("曲线图")
        Me.ComboBox2.Items.Add("区域图")
        Me.ComboBox2.Items.Add("饼状图")
        Me.ComboBox2.Items.Add("圆环图")
        Me.ComboBox2.Items.Add("漏斗图")
        Me.ComboBox2.Items.Add("金字塔")
        Me.ComboBox2.Text = "柱状图"

        Me.ComboBox1.Items.Clear()

        Dim p_intCount As Integer
        Dim p_intIndex As Integer

        ' The chart column choices are the report list headers after the first, label column,
        ' which is what GetRandomDataPoints' index+1 mapping relies on.
        p_intCount = Me.ListView1.Columns.Count

        For p_intIndex = 1 To p_intCount - 1
            Me.ComboBox1.Items.Add(Trim(Me.ListView1.Columns(p_intIndex).Text))
        Next

        ' Sets the default charted column by header text.
        Me.ComboBox1.Text = "实收金额"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo errProc

        ' A column change rebuilds the whole chart, since points and series name both change.
        If m_blnIsFristRefresh Then Exit Sub
        RefreshChartDisplay()

        Exit Sub
errProc:
        Err.Clear()

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo errProc

        ' A type change only restyles the existing series and keeps its points.
        If m_blnIsFristRefresh Then Exit Sub
        ReSetChartType()

        Exit Sub
errProc:
        Err.Clear()

    End Sub

    Private Sub ReSetChartType()
        On Error GoTo errProc

        ' The guard is needed because a series exists only after RefreshChartDisplay has run at
        ' least once.
        If Chart1.Series.Count > 0 Then
            Select Case Trim(Me.ComboBox2.Text)
                Case "柱状图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
                Case "条状图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
                Case "折线图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Case "曲线图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
                Case "区域图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
                Case "饼状图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                Case "圆环图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
                Case "漏斗图"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
                Case "金字塔"
                    Me.Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
            End Select
        End If

        Exit Sub
errProc:
        Err.Clear()

    End Sub

End Class
