' Shows settled-bill totals grouped by calendar month over a chosen date range, as a grid and as a
' chart of one chosen column. RefreshReport queries the database, fills ListView1 with one row per
' month plus a totals row, and then calls RefreshChartDisplay. RefreshChartDisplay calls
' GetRandomDataPoints, which copies the column picked in ComboBox1 from every month row into
' m_points/m_pointsT and ListView2; the chart is then rebuilt from those lists. ComboBox2 picks
' the chart type. Every handler swallows its own errors through On Error, so a failure leaves the
' screen partly filled rather than raising.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms.DataVisualization
Public Class frmReportYear

    ''' <summary>
    ''' Stays True until Load finishes, so the combo handlers ignore the selection changes that
    ''' InitChartType makes before any data exists.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Y values of the chart, filled by GetRandomDataPoints and index-aligned with m_pointsT.
    ''' </summary>
    Private m_points As Generic.List(Of Double) = New Generic.List(Of Double)
    ''' <summary>
    ''' X labels (month text) for the chart, one per entry in m_points.
    ''' </summary>
    Private m_pointsT As Generic.List(Of String) = New Generic.List(Of String)
    Private Sub frmReportYear_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrHand

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape closes the form through the close button's handler, but only while that button is
    ''' enabled.
    ''' </summary>
    Private Sub frmReportYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrHand

        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then
                ButtonX3_Click(sender, e)
            End If

            Exit Sub
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Control order matters here: the date range and department list are set up before the first
    ''' query, and InitChartType fills ComboBox1 before RefreshReport, so the chart already has a
    ''' column to plot.
    ''' </summary>
    Private Sub frmReportYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sDate1 As String
        On Error GoTo ErrHand

        ' Going through a yyyy-MM-dd string drops the time part, so the range starts at midnight
        ' two days before today.
        sDate1 = Today.AddDays(-2).ToString("yyyy-MM-dd")
        DateTime1.Value = main_ParamList.StringToDate(sDate1)
        ' Adding 23.9999 hours puts the end at about 23:59:59.64 today; the query only uses its
        ' date part anyway.
        DateTime2.Value = Today.Date.AddHours(23.9999)

        Call LoadDepartCombox(ComboDepart, False)
        Call InitChartType()

        Call RefreshReport()

        ' The Boolean from ReadReportConfigSub decides whether column headers can be clicked for
        ' sorting.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Only from here on do ComboBox1/ComboBox2 changes redraw the chart.
        m_blnIsFristRefresh = False
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggles sort direction on each header click for the clicked column.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHand

        Dim objSort As clsListViewSort

        objSort = New clsListViewSort(e.Column)
        ' The sorter takes its direction from the current Sorting state, and Sorting is then
        ' flipped, so the next click on a header sorts the other way.
        objSort.bAscending = ListView1.Sorting = SortOrder.Ascending
        If objSort.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items; clearing it right after keeps that order without
        ' re-sorting items added later.
        ListView1.ListViewItemSorter = objSort
        ListView1.ListViewItemSorter = Nothing

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the top group box and the tab control to the form's right and bottom edges,
    ''' keeping their current left and top offsets.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrHand

        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        TabControl1.Width = ClientSize.Width - TabControl1.Left
        TabControl1.Height = ClientSize.Height - TabControl1.Top
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ErrHand

        ' Fills the grid tab with GroupBoxA1, two pixels short of the bottom, and sizes ListView1
        ' inside it.
        Me.GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
        Me.GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2

        Me.ListView1.Width = Me.GroupBoxA1.Width - 4

        Me.ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ErrHand

        ' On the chart tab, both group boxes stretch to the right edge, GroupBoxB3 takes
        ' GroupBoxB2's height, and the chart and ListView2 follow with fixed margins.
        Me.GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left

        Me.GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - Me.GroupBoxB2.Left
        Me.GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - Me.GroupBoxB2.Top - 2
        Me.GroupBoxB3.Height = Me.GroupBoxB2.Height

        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20
        Me.ListView2.Height = Me.GroupBoxB3.Height - 10
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmReportYear_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database for the chosen department and date range, then redraws
    ''' the chart.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo ErrHand

        Dim i, intOp, intCount1 As Integer
        Dim intBillCount, intManCount, intSumBill, intSumMan As Long
        Dim sumMoney(6), oneMoney, sumFact As Double
        Dim sDateTemp As String
        Dim strTemp As String
        Dim itmX As ListViewItem


        For i = 0 To 6
            sumMoney(i) = 0
        Next i
        ' The wait panel is closed on both the normal path and the error path below.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Remembers the selected row index so the same position can be reselected after the
        ' reload.
        intOp = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intOp = Me.ListView1.SelectedItems(0).Index
        End If

        ' Sorting is turned off before refilling so the totals row stays last, where
        ' GetRandomDataPoints expects it.
        Me.ListView1.Sorting = SortOrder.None
        Me.ListView1.Items.Clear()

        ' With the department combo disabled, the department preselected in main_ParamList is
        ' used; otherwise the name typed or picked is looked up.
        If ComboDepart.Enabled = False Then
            strTemp = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strTemp = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        sqlstr = "SELECT t.DayTemp,COUNT(Bill_No)AS BillCount,SUM(ManCount)AS ManCount,Sum(ItemValue)AS BefValue,Sum(ShouldValue)AS OftValue,Sum(AllBillRate)AS SumAllRate,Sum(FactValue)AS FactVal"
        ' The inner query turns ReckonTime into a yyyy-MM key (first 7 characters of the
        ' yyyy-MM-dd style 23 text), so the outer GROUP BY gives one row per month, ordered oldest
        ' first.
        sqlstr = sqlstr & " FROM(SELECT LEFT(CONVERT(varchar(10), ReckonTime, 23),7)AS DayTemp,a.Bill_No,a.ManCount,a.ItemValue,a.ShouldValue,a.AllBillRate,a.FactValue"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        ' The end bound runs to 23:59:59 of DateTime2's date, so the whole last day is included;
        ' only bills with BillState=2 are counted.
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' A department value of "0" widens the filter to every department of the selected chain;
        ' any other value is placed unquoted as a ListNo.
        If strTemp = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo=" & strTemp
        End If

        ' When the report-calc flag is set, bills with CheckFlag of 1 or more are left out.
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr = sqlstr & " And a.CheckFlag<1"
        End If

        sqlstr = sqlstr & ") t Group By t.DayTemp Order By t.DayTemp ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount1 = mds.Tables(0).Rows.Count
                If intCount1 > 0 Then
                    intCount1 = intCount1 - 1

                    ' Each row gives nine subitems after the month text: bill count, people, item
                    ' value, should value, bill rate, fact value, then three derived averages.
                    ' GetRandomDataPoints reads these by column index.
                    For i = 0 To intCount1
                        itmX = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("DayTemp")) = False Then
                            sDateTemp = Trim(mds.Tables(0).Rows(i).Item("DayTemp").ToString)
                        Else
                            sDateTemp = ""
                        End If
                        ' The month key gets the 月 suffix; a null key still yields a row labelled
                        ' with the suffix alone.
                        sDateTemp = sDateTemp & "月"

                        itmX.Text = sDateTemp

                        If IsDBNull(mds.Tables(0).Rows(i).Item("BillCount")) = False Then
                            intBillCount = CLng(mds.Tables(0).Rows(i).Item("BillCount"))
                            intSumBill = intSumBill + intBillCount
                            itmX.SubItems.Add(Trim(intBillCount.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ManCount")) = False Then
                            intManCount = CLng(mds.Tables(0).Rows(i).Item("ManCount"))
                            intSumMan = intSumMan + intManCount
                            itmX.SubItems.Add(Trim(intManCount.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("BefValue")) = False Then
                            oneMoney = CDbl(mds.Tables(0).Rows(i).Item("BefValue"))
                            sumMoney(0) = sumMoney(0) + oneMoney
                            itmX.SubItems.Add(Trim(oneMoney.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("OftValue")) = False Then
                            oneMoney = CDbl(mds.Tables(0).Rows(i).Item("OftValue"))
                            sumMoney(1) = sumMoney(1) + oneMoney
                            itmX.SubItems.Add(Trim(oneMoney.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumAllRate")) = False Then
                            oneMoney = CDbl(mds.Tables(0).Rows(i).Item("SumAllRate"))
                            sumMoney(2) = sumMoney(2) + oneMoney
                            itmX.SubItems.Add(Trim(oneMoney.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("FactVal")) = False Then
                            sumFact = CDbl(mds.Tables(0).Rows(i).Item("FactVal"))
                            sumMoney(3) = sumMoney(3) + sumFact
                            itmX.SubItems.Add(Trim(sumFact.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If

                        ' Per-person average is fact value over people, rounded to 2 places; e.g.
                        ' fact 1000 with 40 people gives 25. Zero people gives 0 instead of
                        ' dividing.
                        If intManCount > 0 Then
                            oneMoney = Math.Round(sumFact / intManCount, 2)
                        Else
                            oneMoney = 0
                        End If
                        itmX.SubItems.Add(Trim(oneMoney.ToString))
                        sumMoney(4) = sumMoney(4) + oneMoney

                        ' Per-bill average: with fact 1000 and 8 bills this is 125; zero bills
                        ' gives 0.
                        If intBillCount > 0 Then
                            oneMoney = Math.Round(sumFact / intBillCount, 2)
                        Else
                            oneMoney = 0
                        End If
                        itmX.SubItems.Add(Trim(oneMoney.ToString))
                        sumMoney(5) = sumMoney(5) + oneMoney

                        ' People per bill: 40 people over 8 bills gives 5.
                        If intBillCount > 0 Then
                            oneMoney = Math.Round(intManCount / intBillCount, 2)
                        Else
                            oneMoney = 0
                        End If
                        itmX.SubItems.Add(Trim(oneMoney.ToString))
                        sumMoney(6) = sumMoney(6) + oneMoney

                        Me.ListView1.Items.Add(itmX)
                    Next i

                    ' The totals row adds up each column, including the three averages, so its
                    ' last three cells are sums of the monthly averages, not averages over the
                    ' whole range.
                    itmX = New ListViewItem
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(Trim(intSumBill.ToString))
                    itmX.SubItems.Add(Trim(intSumMan.ToString))
                    itmX.SubItems.Add(Trim(sumMoney(0).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(1).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(2).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(3).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(4).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(5).ToString))
                    itmX.SubItems.Add(Trim(sumMoney(6).ToString))
                    itmX.UseItemStyleForSubItems = True
                    ' The tinted background marks the totals row; GetRandomDataPoints relies on it
                    ' being the last item and skips it.
                    itmX.BackColor = Color.MistyRose
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the previous position only if the new list is long enough to have that index.
        If ListView1.Items.Count > intOp Then
            ListView1.Items(intOp).Selected = True
        End If

        ' Redrawing the chart here keeps it in step with every reload of the grid.
        Call RefreshChartDisplay()
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrHand:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Maps 2 to 7 onto Monday to Saturday; 1 and any other value give Sunday (星期日).
    ''' </summary>
    Private Function GetWeekDayName(ByVal p_intWeekDay As Integer) As String
        Dim strWeek As String
        On Error GoTo ErrHand

        strWeek = "星期日"
        Select Case p_intWeekDay
            Case 2
                strWeek = "星期一"
            Case 3
                strWeek = "星期二"
            Case 4
                strWeek = "星期三"
            Case 5
                strWeek = "星期四"
            Case 6
                strWeek = "星期五"
            Case 7
                strWeek = "星期六"
        End Select
        Return strWeek
ErrHand:
        Err.Clear()
        Return strWeek
    End Function

    ''' <summary>
    ''' Opens the print setup for ListView1 with a subtitle holding the date range, the current user
    ''' and the print time.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim objPSet As frmListViewPrintSet
        On Error GoTo ErrHand

        objPSet = New frmListViewPrintSet
        objPSet.m_objListView = Me.ListView1
        objPSet.m_strReportTitle = Me.Text
        objPSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        objPSet.ShowDialog()

        ' If the dialog saved a column layout, the layout is reapplied and header clickability
        ' reset from the result.
        If objPSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objPSet.Dispose()
        objPSet = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrHand

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonX4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Unless long date ranges are allowed, a start date earlier than m_datReportServerDay is moved
    ''' up to that day with the time of day kept; e.g. a 08:00 start two months back becomes 08:00
    ''' on that day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrHand

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

#Region "图表显示"

    ''' <summary>
    ''' Rebuilds the chart from scratch: fresh data from the grid, one area and one series named
    ''' after the plotted column.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo ErrHand

        Dim intI, intIndex As Integer
        Dim strValue As String

        GetRandomDataPoints()

        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")

        Me.Chart1.Series.Clear()
        Me.Chart1.Series.Add(ListView2.Columns(1).Text)
        Me.Chart1.Series(0).IsValueShownAsLabel = True
        strValue = Trim(ComboBox2.Text)
        ' Maps the chart-type names that InitChartType lists onto chart types; any other text
        ' leaves the series at its default type.
        If strValue = "柱状图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Column
        ElseIf strValue = "条状图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Bar
        ElseIf strValue = "折线图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Line
        ElseIf strValue = "曲线图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Spline
        ElseIf strValue = "区域图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Area
        ElseIf strValue = "饼状图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Pie
        ElseIf strValue = "圆环图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Doughnut
        ElseIf strValue = "漏斗图" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Funnel
        ElseIf strValue = "金字塔" Then
            Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Pyramid
        End If

        Me.Chart1.ChartAreas(0).ShadowColor = Color.Transparent

        Me.Chart1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        Me.Chart1.ChartAreas(0).BackGradientStyle = Charting.GradientStyle.TopBottom
        Me.Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        Me.Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)


        ' X-axis interval and MM-dd format are set on a day basis, while the X values added below
        ' are the month text strings.
        Me.Chart1.ChartAreas(0).AxisX.Interval = 1
        Me.Chart1.ChartAreas(0).AxisX.IntervalType = Charting.DateTimeIntervalType.Days
        Me.Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Me.Chart1.ChartAreas(0).AxisX.IntervalOffsetType = Charting.DateTimeIntervalType.Days

        Me.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        ' One point per entry in m_points, labelled with the month text in m_pointsT at the same
        ' index.
        intIndex = m_points.Count
        For intI = 0 To intIndex - 1
            Me.Chart1.Series(0).Points.AddXY(m_pointsT(intI), m_points(intI))
        Next intI
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Despite its name, copies real data: the column picked in ComboBox1 from each month row into
    ''' the chart lists and ListView2. Returns -1 when it refills, 0 when nothing is picked or an
    ''' error occurs.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        Dim intI, i, intIndex, intValue As Integer
        Dim dblValue, intCount, dblSum As Double
        Dim strValue As String
        Dim x, xx As ListViewItem
        Dim randomPoints As Generic.List(Of Double) = New Generic.List(Of Double)
        Dim randomPointsT As Generic.List(Of String) = New Generic.List(Of String)

        On Error GoTo ErrHand

        intCount = 0
        dblSum = 0

        ' Because ComboBox1 lists ListView1's columns starting at column 1, SelectedIndex + 1 is
        ' the matching subitem index; e.g. the first entry, index 0, reads subitem 1, the bill
        ' count.
        intValue = Me.ComboBox1.SelectedIndex + 1
        strValue = Trim(Me.ComboBox1.Text)
        ' With nothing picked it returns at once, leaving ListView2 and the previous points
        ' unchanged, so the chart is redrawn with the old data.
        If intValue < 1 Then
            Return intCount
        End If

        ListView2.Items.Clear()

        ListView2.Columns(1).Text = strValue

        i = Me.ListView1.Items.Count
        ' With no rows, or only one row, a single zero point with an empty label is plotted so the
        ' series is never empty.
        If i < 2 Then
            randomPoints.Add(dblSum)
            randomPointsT.Add("")
        Else
            ' Stops at Count - 2 to skip the totals row at the end; e.g. 12 months plus totals
            ' gives 13 items and plots items 0 to 11.
            For intIndex = 0 To i - 2
                dblSum = main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(intValue).Text)

                randomPoints.Add(dblSum)
                randomPointsT.Add(Trim(Me.ListView1.Items(intIndex).Text))

                xx = New ListViewItem
                xx.Text = Me.ListView1.Items(intIndex).Text
                xx.SubItems.Add(Trim(dblSum.ToString))
                ListView2.Items.Add(xx)
            Next intIndex
        End If

        If m_points IsNot Nothing Then
            m_points.Clear()
        End If

        If m_pointsT IsNot Nothing Then
            m_pointsT.Clear()
        End If

        ' The new lists replace the fields only after being fully built, so on an error above the
        ' old points stay in place.
        m_points = randomPoints
        m_pointsT = randomPointsT

        Return -1
ErrHand:
        Err.Clear()
        Return intCount
    End Function
    ''' <summary>
    ''' Fills both chart combos; it runs during Load while m_blnIsFristRefresh is still True, so the
    ''' selection changes made here do not redraw.
    ''' </summary>
    Private Sub InitChartType()
        Dim i, intEndIndex As Integer

        On Error GoTo ErrHand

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
        intEndIndex = Me.ListView1.Columns.Count
        ' Column 0 (the month) is left out, which is why GetRandomDataPoints adds 1 to the
        ' selected index.
        For i = 1 To intEndIndex - 1
            Me.ComboBox1.Items.Add(Trim(Me.ListView1.Columns(i).Text))
        Next i

        ' Preselects the column whose header reads 实收金额, if one exists, as the default plotted
        ' value.
        Me.ComboBox1.Text = "实收金额"

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Changing the plotted column needs a full redraw, since the data points themselves change.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrHand

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        RefreshChartDisplay()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Changing the chart type only needs the existing series retyped, not a data reload.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrHand

        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        Call ReSetChartType()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies the ComboBox2 type to the first series in place; does nothing if no series has been
    ''' built yet.
    ''' </summary>
    Private Sub ReSetChartType()
        Dim strValue As String
        On Error GoTo ErrHand

        If Chart1.Series.Count > 0 Then
            strValue = Trim(ComboBox2.Text)
            If strValue = "柱状图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Column
            ElseIf strValue = "条状图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Bar
            ElseIf strValue = "折线图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Line
            ElseIf strValue = "曲线图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Spline
            ElseIf strValue = "区域图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Area
            ElseIf strValue = "饼状图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Pie
            ElseIf strValue = "圆环图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Doughnut
            ElseIf strValue = "漏斗图" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Funnel
            ElseIf strValue = "金字塔" Then
                Me.Chart1.Series(0).ChartType = Charting.SeriesChartType.Pyramid
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
