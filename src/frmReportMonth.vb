''' <summary>
''' Shows day-by-day totals of bills with state 2 between two chosen dates, for one department or a
''' whole chain, in ListView1, with a totals row at the end. A second tab charts one chosen
''' ListView1 column in Chart1 and lists the same values in ListView2. Load sets default dates and
''' fills the combo boxes, then RefreshReport runs the query and fills the list. RefreshReport calls
''' RefreshChartDisplay, which calls GetRandomDataPoints to copy the chosen column into m_points and
''' m_pointsT before plotting. The flag m_blnIsFristRefresh keeps both combo handlers idle until
''' Load has finished. Most methods trap runtime errors and clear them, so a failure leaves the form
''' partly filled with no message.
''' </summary>
Public Class frmReportMonth

    ''' <summary>
    ''' True until Load ends. Setting the combo defaults in InitChartType can raise
    ''' SelectedIndexChanged, and this flag stops those handlers from drawing the chart before
    ''' ListView1 has data.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Replaced as a whole on each GetRandomDataPoints call and read by index together with
    ''' m_pointsT, so the two lists must stay the same length.
    ''' </summary>
    Private m_points As New List(Of Double) '统计图表的数据
    ''' <summary>
    ''' Holds the day text for each point, at the same index as its value in m_points.
    ''' </summary>
    Private m_pointsT As New List(Of String) '统计图表的标签
    Private Sub frmReportFlow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportFlow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_
        ' Escape acts like the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            ' A disabled close button also blocks closing by keyboard.
            If ButtonX3.Enabled = False Then
                Exit Sub
            End If
            ButtonX3_Click(sender, e)
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportFlow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_
        Dim strDateTemp As String
        ' The start date is two days before today, written as a date-only string before it is
        ' converted, so no time of day is carried over.
        strDateTemp = (DateAndTime.Today.AddDays(-2)).ToString("yyyy-MM-dd")
        DateTime1.Value = main_ParamList.StringToDate(strDateTemp)
        ' 23.9999 hours ends at about 23:59:59.6 today. The query uses only the date part and adds
        ' 23:59:59 itself.
        DateTime2.Value = DateAndTime.Today.Date.AddHours(23.9999)
        LoadDepartCombox(ComboDepart, False)

        ' Must run before RefreshReport, because RefreshChartDisplay reads ComboBox1's selected
        ' index and ComboBox2's text.
        InitChartType()

        RefreshReport()

        '显示listview1的排序功能
        If ReadReportConfigSub(Me.ListView1) Then
            ' Column headers are clickable only when ReadReportConfigSub returns true.
            ' ButtonX2_Click repeats this check after the print settings are saved.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' From here on, combo changes redraw the chart.
        m_blnIsFristRefresh = False
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_
        ' The sorter compares the clicked column.
        Dim m As New clsListViewSort(e.Column)
        ' bAscending records whether the list was ascending before this click, and Sorting is then
        ' flipped, so repeated clicks alternate. Starting from None, which RefreshReport sets, the
        ' first click sets Ascending.
        m.bAscending = (Me.ListView1.Sorting = SortOrder.Ascending)

        If m.bAscending = True Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning a comparer makes the ListView sort its items at once.
        Me.ListView1.ListViewItemSorter = m
        ' Detaching the comparer right after the sort means it is not kept on the control for
        ' later changes.
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo Err_
        ' Stretches the filter group and the tabs to the right and bottom edges of the client area
        ' while keeping their left and top positions.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left

        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo Err_
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        ' Leaves a 2-pixel margin at the bottom, and the list sits inside the group box with small
        ' insets.
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        Me.ListView1.Width = GroupBoxA1.Width - 4
        Me.ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo Err_
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB2.Width = TabControlPanel2.ClientSize.Width - GroupBoxB2.Left
        GroupBoxB2.Height = TabControlPanel2.ClientSize.Height - GroupBoxB2.Top - 2
        ' The value list's group box follows the chart group's height. The chart keeps a 15 by 20
        ' pixel margin inside its group box.
        GroupBoxB3.Height = GroupBoxB2.Height
        Chart1.Width = GroupBoxB2.Width - Chart1.Left - 15
        Chart1.Height = GroupBoxB2.Height - Chart1.Top - 20
        Me.ListView2.Height = GroupBoxB3.Height - 10
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub frmReportFlow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database and then redraws the chart. Slots 0 to 6 of mvarSumVal
    ''' total the four summed columns followed by the three per-day ratios, in column order.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo Err_
        Dim mvarCusVal As Double
        Dim mvarCusCount As Long
        Dim mvarManVal As Double
        Dim mvarManCount As Long
        Dim mvarSumVal(6) As Double
        Dim mvarLng As Integer
        Dim m_Item As System.Windows.Forms.ListViewItem
        Dim m_SelIndex As Integer
        Dim i As Integer
        Dim mvarSumCusCount As Long
        Dim mvarSumManCount As Long
        Dim mstrDepartListNo As String
        Dim strPeriodTemp As String

        For i = 0 To 6
            mvarSumVal(i) = 0
        Next
        ' The wait indicator is closed on both the normal exit and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Keeps the selected row's index so the same position can be selected again after the list
        ' is rebuilt.
        m_SelIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            m_SelIndex = Me.ListView1.SelectedItems(0).Index
        End If

        ' Resetting Sorting before the refill keeps rows in the query's date order and the totals
        ' row last. GetRandomDataPoints relies on the totals row being last.
        Me.ListView1.Sorting = SortOrder.None
        Me.ListView1.Items.Clear()
        ' With the combo disabled, the preselected department in main_ParamList is used; otherwise
        ' the typed department name is looked up. A list number of "0" widens the filter to the
        ' whole chain.
        If ComboDepart.Enabled = False Then
            mstrDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            mstrDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        ' The inner query turns ReckonTime into a yyyy-mm-dd day string (style 23), and the outer
        ' query groups on that string. It counts bills and sums persons, item value, should-pay
        ' value, the rate column and fact value for each day.
        sqlstr = "SELECT t.DayTemp,COUNT(Bill_No)AS BillCount,SUM(ManCount)AS ManCount,Sum(ItemValue)AS BefValue,Sum(ShouldValue)AS OftValue,Sum(AllBillRate)AS SumAllRate,Sum(FactValue)AS FactVal"
        sqlstr = sqlstr & " FROM(SELECT CONVERT(varchar(10), ReckonTime, 23)AS DayTemp,a.Bill_No,a.ManCount,a.ItemValue,a.ShouldValue,a.AllBillRate,a.FactValue"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        ' Only the date parts of the pickers are used. The end bound gets 23:59:59 added, so the
        ' whole end day is included.
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' Text values are placed in the SQL with single quotes doubled.
        If mstrDepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo='" & Replace(mstrDepartListNo, "'", "''") & "'"
        End If
        ' When this setting is on, only rows whose CheckFlag is below 1 are counted.
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And a.CheckFlag<1"
        End If
        sqlstr = sqlstr & ") t Group By t.DayTemp Order By t.DayTemp ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then
        Else
            If mds.Tables.Count > 0 Then
                mvarLng = mds.Tables(0).Rows.Count
                If mvarLng > 0 Then
                    '逐行
                    mvarLng = mvarLng - 1
                    ' Loops over indexes 0 to rows-1, because mvarLng was just lowered by one.
                    For i = 0 To mvarLng
                        m_Item = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DayTemp")) Then
                            strPeriodTemp = Trim(mds.Tables(0).Rows(i).Item("DayTemp").ToString)
                        Else
                            strPeriodTemp = ""
                        End If
                        m_Item.Text = strPeriodTemp
                        ' A NULL column shows "0" and adds nothing to its total.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BillCount")) Then
                            mvarCusCount = CLng(mds.Tables(0).Rows(i).Item("BillCount"))
                            mvarSumCusCount = mvarSumCusCount + mvarCusCount
                            m_Item.SubItems.Add(Trim(mvarCusCount.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ManCount")) Then
                            mvarManCount = CLng(mds.Tables(0).Rows(i).Item("ManCount"))
                            mvarSumManCount = mvarSumManCount + mvarManCount
                            m_Item.SubItems.Add(Trim(mvarManCount.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BefValue")) Then
                            mvarCusVal = CDbl(mds.Tables(0).Rows(i).Item("BefValue"))
                            mvarSumVal(0) = mvarSumVal(0) + mvarCusVal
                            m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OftValue")) Then
                            mvarCusVal = CDbl(mds.Tables(0).Rows(i).Item("OftValue"))
                            mvarSumVal(1) = mvarSumVal(1) + mvarCusVal
                            m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumAllRate")) Then
                            mvarCusVal = CDbl(mds.Tables(0).Rows(i).Item("SumAllRate"))
                            mvarSumVal(2) = mvarSumVal(2) + mvarCusVal
                            m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("FactVal")) Then
                            mvarManVal = CDbl(mds.Tables(0).Rows(i).Item("FactVal"))
                            mvarSumVal(3) = mvarSumVal(3) + mvarManVal
                            m_Item.SubItems.Add(Trim(mvarManVal.ToString))
                        Else
                            m_Item.SubItems.Add("0")
                        End If

                        ' Three derived columns: fact value per person, fact value per bill, and
                        ' persons per bill, each rounded to 2 places and set to 0 when the divisor
                        ' is 0. Example: FactVal 1000, ManCount 30 and BillCount 8 give 33.33, 125
                        ' and 3.75.
                        If mvarManCount > 0 Then
                            mvarCusVal = Math.Round(mvarManVal / mvarManCount, 2)
                        Else
                            mvarCusVal = 0
                        End If
                        m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        ' Totals for the derived columns are sums of the daily rounded values, not
                        ' ratios of the totals. Two days at 125 and 100 give 225.
                        mvarSumVal(4) = mvarSumVal(4) + mvarCusVal
                        If mvarCusCount > 0 Then
                            mvarCusVal = Math.Round(mvarManVal / mvarCusCount, 2)
                        Else
                            mvarCusVal = 0
                        End If
                        m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        mvarSumVal(5) = mvarSumVal(5) + mvarCusVal

                        If mvarCusCount > 0 Then
                            mvarCusVal = Math.Round(mvarManCount / mvarCusCount, 2)
                        Else
                            mvarCusVal = 0
                        End If
                        m_Item.SubItems.Add(Trim(mvarCusVal.ToString))
                        mvarSumVal(6) = mvarSumVal(6) + mvarCusVal

                        ListView1.Items.Add(m_Item)
                    Next i

                    '添加统计行
                    m_Item = New System.Windows.Forms.ListViewItem
                    ' The totals row is added only when the query returned at least one day, and
                    ' it goes after all day rows.
                    m_Item.Text = "合计:"
                    m_Item.SubItems.Add(Trim(mvarSumCusCount.ToString))
                    m_Item.SubItems.Add(Trim(mvarSumManCount.ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(0).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(1).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(2).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(3).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(4).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(5).ToString))
                    m_Item.SubItems.Add(Trim(mvarSumVal(6).ToString))
                    ' Because the row uses its own style for every subitem, the MistyRose
                    ' background covers the whole row.
                    m_Item.UseItemStyleForSubItems = True
                    m_Item.BackColor = Color.MistyRose
                    ListView1.Items.Add(m_Item)
                End If
            End If
            ' Empties the dataset's tables once their rows have been copied into the list.
            mds.Clear()
        End If

        '定位上一次的位置
        If ListView1.Items.Count > m_SelIndex Then
            ' The old index is reselected only if the rebuilt list is long enough. An empty result
            ' selects nothing.
            ListView1.Items.Item(m_SelIndex).Selected = True
        End If
        '连接统计图表
        RefreshChartDisplay()
        ' Closed only after the chart is redrawn, so the indicator covers both steps.
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Function GetWeekDayName(ByVal p_intWeekDay As Integer) As String
        On Error GoTo Err_
        ' Values 2 to 7 map to the Monday to Saturday names. Every other value, including 1, maps
        ' to the Sunday name, which matches Sunday-first weekday numbering.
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
            Case Else
                GetWeekDayName = "星期日"
        End Select
        Exit Function
Err_:
        Err.Clear()
        GetWeekDayName = "星期日"
    End Function

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_
        Dim m_Form As New frmListViewPrintSet
        m_Form.m_objListView = ListView1
        m_Form.m_strReportTitle = Me.Text
        ' The subtitle holds the picker date range, the current user and the time of printing.
        m_Form.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        m_Form.ShowDialog()
        ' If the print dialog saved new settings, the header clickability is read again.
        If m_Form.m_blnSaveConfitFlag Then
            '重新配置了排序信息
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        m_Form.Dispose()
        m_Form = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    '查询
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub


    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ButtonX4_Click(sender, e)
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_
        ' Unless long ranges are allowed, the start date cannot be earlier than
        ' m_datReportServerDay.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Clamps the start to that day while keeping its time of day. The reassignment
                ' raises ValueChanged again, but the new value is no longer earlier, so it does
                ' not repeat.
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch on each call: it refreshes the data lists, recreates one
    ''' area and one series, applies the chosen type and styling, then adds the points.
    ''' </summary>
    Private Sub RefreshChartDisplay()
        On Error GoTo Err_
        '连接数据
        GetRandomDataPoints()

        '连接统计图表
        Chart1.ChartAreas.Clear()
        Chart1.ChartAreas.Add("Area1")
        Chart1.Series.Clear()
        ' The series takes its name from ListView2's second header, which GetRandomDataPoints has
        ' just set to the chosen column's name. This is why the data step runs first.
        Chart1.Series.Add(ListView2.Columns(1).Text)
        Chart1.Series(0).IsValueShownAsLabel = True

        ' Same mapping as in ReSetChartType and the same names as InitChartType adds, so all three
        ' must change together. Text that matches none of them leaves the series at its default
        ' type.
        Dim valueType As String = Trim(Me.ComboBox2.Text)
        If valueType = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf valueType = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf valueType = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf valueType = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf valueType = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf valueType = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf valueType = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf valueType = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf valueType = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If

        Chart1.ChartAreas(0).ShadowColor = Color.Transparent
        '设置背景色
        Chart1.ChartAreas(0).BackColor = Color.FromArgb(209, 237, 254)
        Chart1.ChartAreas(0).BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom
        Chart1.ChartAreas(0).BackSecondaryColor = Color.White
        '设置坐标轴颜色
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.FromArgb(64, 64, 64, 64)

        '设置标签间隔,防止出现叠加情况
        Chart1.ChartAreas(0).AxisX.Interval = 1
        ' Sets one label for each day step so the labels do not overlap.
        Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Days
        Chart1.ChartAreas(0).AxisX.IntervalOffset = 0
        Chart1.ChartAreas(0).AxisX.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Days
        '设置时间format
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "MM-dd"

        Dim i As Integer
        Dim Intsum As Integer
        '添加坐标点
        Intsum = m_points.Count
        ' Pairs each value with the label at the same index, so m_pointsT must be at least as long
        ' as m_points.
        For i = 0 To Intsum - 1 Step 1
            Chart1.Series(0).Points.AddXY(m_pointsT.Item(i), m_points.Item(i))
        Next
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns -1 after the point lists are replaced, and 0 when no column is chosen or an error is
    ''' trapped. In both of those cases m_points keeps its previous contents.
    ''' </summary>
    Private Function GetRandomDataPoints() As Double
        On Error GoTo Err_

        Dim mvardatSumValue As Double
        Dim mvardatValue As Double
        Dim mvarSumDay As Integer '总共天数
        Dim i As Integer
        Dim mvarValue As Double
        Dim mvarListSum As Integer
        Dim mvarTempList As System.Windows.Forms.ListViewItem
        Dim List As New List(Of Double)
        Dim ListT As New List(Of String)

        mvardatSumValue = 0
        mvardatValue = 0
        mvarSumDay = 0
        GetRandomDataPoints = 0

        '获取数值
        Dim iColumn As Integer = Me.ComboBox1.SelectedIndex + 1
        Dim List1 As String = Trim(ComboBox1.Text)
        ' ComboBox1 lists ListView1 columns from 1 onward, so index k reads column k+1. With
        ' nothing selected, the index is -1, this value is 0, and the function exits.
        If iColumn < 1 Then
            Exit Function
        End If

        ' ListView2 is cleared and renamed before the row count is checked, so with no data it
        ' stays empty.
        ListView2.Items.Clear()
        ListView2.Columns(1).Text = List1
        '获取一共记录点
        mvarListSum = ListView1.Items.Count
        ' No rows means the query returned nothing, since a totals row exists only with data. The
        ' chart then gets one zero point with an empty label.
        If mvarListSum < 2 Then
            List.Add(mvardatSumValue)
            ListT.Add("")
        Else
            ' Stops at Count-2 so the totals row is left out of the chart.
            For i = 0 To mvarListSum - 2
                ' The value is parsed back from the list's display text, so it carries the same
                ' rounding as the list.
                mvardatSumValue = main_ParamList.StringToDouble(ListView1.Items.Item(i).SubItems.Item(iColumn).Text)
                List.Add(mvardatSumValue)
                ListT.Add(Trim(ListView1.Items.Item(i).Text))

                mvarTempList = New System.Windows.Forms.ListViewItem
                mvarTempList.Text = ListView1.Items.Item(i).Text
                mvarTempList.SubItems.Add(Trim(mvardatSumValue.ToString))
                ListView2.Items.Add(mvarTempList)
            Next i
        End If

        '获取到统计的数值赋值给list
        If m_points IsNot Nothing Then
            ' The old lists are emptied and then swapped for the newly built ones.
            m_points.Clear()
        End If
        If m_pointsT IsNot Nothing Then
            m_pointsT.Clear()
        End If
        m_points = List
        m_pointsT = ListT

        ' -1 signals that new points were loaded.
        GetRandomDataPoints = -1
        Exit Function
Err_:
        Err.Clear()
    End Function

    Private Sub InitChartType()
        On Error GoTo Err_
        '添加Item数据
        ComboBox2.Items.Clear()
        ' These names are the only texts that RefreshChartDisplay and ReSetChartType recognise.
        ' The column chart is set as the default.
        ComboBox2.Items.Add("柱状图")
        ComboBox2.Items.Add("条状图")
        ComboBox2.Items.Add("折线图")
        ComboBox2.Items.Add("曲线图")
        ComboBox2.Items.Add("区域图")
        ComboBox2.Items.Add("饼状图")
        ComboBox2.Items.Add("圆环图")
        ComboBox2.Items.Add("漏斗图")
        ComboBox2.Items.Add("金字塔")
        '缺省
        ComboBox2.Text = "柱状图"

        '数据列表
        Dim i As Integer
        Dim col As Integer '总共列数
        ' Built from ListView1's design-time headers, skipping the date column. Setting Text
        ' afterwards selects the header whose text matches the default exactly. If no header
        ' matches, SelectedIndex stays -1 and the chart gets no data.
        Me.ComboBox1.Items.Clear()
        col = ListView1.Columns.Count
        For i = 1 To col - 1
            Me.ComboBox1.Items.Add(Trim(ListView1.Columns(i).Text))
        Next
        '缺省
        ComboBox1.Text = "实收金额"
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Err_
        ' Changing the value column re-reads ListView1 and rebuilds the whole chart.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        RefreshChartDisplay()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo Err_
        ' Changing the chart type only retypes the existing series. No data is re-read.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        ReSetChartType()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ReSetChartType()
        On Error GoTo Err_
        ' Before the first chart build there is no series to change.
        If Chart1.Series.Count <= 0 Then Exit Sub
        Dim valueType As String = Trim(Me.ComboBox2.Text)
        If valueType = "柱状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ElseIf valueType = "条状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bar
        ElseIf valueType = "折线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        ElseIf valueType = "曲线图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        ElseIf valueType = "区域图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf valueType = "饼状图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf valueType = "圆环图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf valueType = "漏斗图" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Funnel
        ElseIf valueType = "金字塔" Then
            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
