' Builds a payment report for bills with BillState=2 settled inside a chosen time window, filtered
' by shift, operator, department or chain, and an optional report-calculation flag. On load the
' window is set to today and the two section checkboxes are restored from a config string in
' main_ParamList. The shift and operator filters are then filled, and a one-shot timer runs the
' first RefreshReport. RefreshReport runs up to four queries through the shared sqlstr and mds,
' each with the same filter clauses, and writes rows into ListView1: per-cashier payment lines
' with subtotals and a grand total, a bill summary block, and optional item-type and item-name
' sections. Printing copies ListView1 into ListViewP under a header block and passes it to
' frmPOSPrinter, and closing the form writes the checkbox states back to the config string.
Imports DevComponents.DotNetBar

Public Class frmReportPayFor


    ''' <summary>
    ''' Writes the checkbox states back into main_ParamList.m_strReportPayForConfig, so the read in
    ''' Load restores them the next time the form opens.
    ''' </summary>
    Private Sub frmReportPayFor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveOrReadConfig(True)
    End Sub

    Private Sub frmReportPayFor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning DateTime1 raises DateTime1_ValueChanged, which may move the date forward to
        ' m_datReportServerDay before the end time is derived from it.
        DateTime1.Value = Today()
        ' 23.9999 hours is 23:59:59.64, so the end falls just before the next midnight. After the
        ' "yyyy-MM-dd HH:mm:ss" formatting used in the queries it reads 23:59:59, which covers the
        ' whole day with the inclusive <= test.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' Must run before the first RefreshReport, because CheckBox1 and CheckBox2 decide whether
        ' the item-name and item-type sections are built.
        Call SaveOrReadConfig(False)
        Call InitBasic()
        Call LoadDepartCombox(ComboDepart, False)
        ' The first report is not built inside Load; it is left to the timer, which switches
        ' itself off on its first tick.
        TimerRF.Enabled = True
    End Sub

    ''' <summary>
    ''' The config string holds two characters: the first for CheckBox1 and the second for
    ''' CheckBox2, with "1" meaning checked. For example, CheckBox1 on and CheckBox2 off saves "10".
    ''' Any error in either direction is discarded by L0.
    ''' </summary>
    Private Sub SaveOrReadConfig(ByVal p_blnSaveFlag As Boolean)
        On Error GoTo L0
        If p_blnSaveFlag Then
            If CheckBox1.Checked Then
                main_ParamList.m_strReportPayForConfig = "1"
            Else
                main_ParamList.m_strReportPayForConfig = "0"
            End If
            If CheckBox2.Checked Then
                main_ParamList.m_strReportPayForConfig = main_ParamList.m_strReportPayForConfig & "1"
            Else
                main_ParamList.m_strReportPayForConfig = main_ParamList.m_strReportPayForConfig & "0"
            End If
        Else
            ' Mid$ returns an empty string when the position is past the end of the trimmed text.
            ' A short or empty config string therefore leaves the matching box unchecked instead
            ' of failing.
            If Mid$(Trim$(main_ParamList.m_strReportPayForConfig), 1, 1) = "1" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If Mid$(Trim$(main_ParamList.m_strReportPayForConfig), 2, 1) = "1" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo L0
        ' Disabled before refreshing so the tick fires only once; later refreshes come from
        ' Button1.
        TimerRF.Enabled = False
        Call RefreshReport()
        ' Focus is moved to the list after the rows are built, and an error in either step is
        ' swallowed.
        ListView1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' GroupBox1 spans the full client width, and GroupBox2 fills everything below its own Top. The
    ''' list sits inside GroupBox2 with 4 pixels of width and 10 of height trimmed off. Any error
    ''' raised while setting these sizes is discarded.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo L0
        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmReportPayFor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the shift filter (ComboBox1) and the operator filter (ComboBox2) from one UNION query
    ''' whose Item_Type column says which list each row belongs to. Both lists start with
    ''' "&lt;所有&gt;", which RefreshReport treats as no filter. The wait indicator is closed on both
    ''' the normal path and the error path.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' Shifts are limited to the selected department's DListNo, which is placed into the SQL
        ' without quotes as a number.
        sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' Operators come from groups tied to the current chain or to the "<所有>" chain marker.
        ' Single quotes in the chain number are doubled so they stay inside the SQL literal.
        sqlstr = sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        ' Sorting by Item_Type and then Item_Name makes each combo fill in sorted order.
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' i is turned into the last row index for the For loop; with zero rows the loop is
                ' skipped and only the "<所有>" entries remain.
                Dim i As Long = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    Dim j As Long
                    Dim str1 As String
                    Dim str2 As String
                    For j = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Type")) Then
                            str1 = Trim$(mds.Tables(0).Rows(j).Item("Item_Type"))
                        Else
                            str1 = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) Then
                            str2 = Trim$(mds.Tables(0).Rows(j).Item("Item_Name"))
                        Else
                            str2 = ""
                        End If
                        ' Rows with any other Item_Type are ignored. A NULL name is added as an
                        ' empty string.
                        Select Case str1
                            Case "班次"
                                ComboBox1.Items.Add(str2)
                            Case "操作员"
                                ComboBox2.Items.Add(str2)
                        End Select
                    Next j
                End If
            End If
            ' Clearing only empties the tables in mds; the DataSet object stays referenced for the
            ' next query.
            mds.Clear()
        End If
        ' Both filters start on "<所有>", so the first report is unfiltered.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from scratch on every call, using the current dates, combo texts and
    ''' checkboxes. Every query shares the same WHERE pieces, so a change to a filter rule must be
    ''' made in all four. The selected row index is remembered and selected again at the end. On an
    ''' error, L0 leaves the list holding whatever rows were already added.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim j As Integer
        Dim dblItemValue As Double
        Dim dblGroupSumValue As Double
        Dim dblTotalSumValue As Double
        Dim ListItem As ListViewItem
        Dim str_DepartListNo As String
        Dim strGroupName As String
        Dim strTempGroupName As String
        Dim strPrintGroupName As String

        ' With the department combo disabled, the department preselected in main_ParamList is
        ' used; otherwise the combo text is looked up with GetDepartListNo. A result of "0"
        ' switches every query to a chain filter.
        If Not (ComboDepart.Enabled) Then
            str_DepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            str_DepartListNo = GetDepartListNo(Trim$(ComboDepart.Text))
        End If
        ' Only the index is kept, so after the rebuild the same position is selected even if
        ' different data now sits there.
        j = 0
        If ListView1.SelectedItems.Count > 0 Then
            j = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        strGroupName = ""
        strTempGroupName = ""
        strPrintGroupName = ""
        dblGroupSumValue = 0
        dblTotalSumValue = 0
        ' Payments are joined to their bill by Bill_No and summed per cashier (ReckonMan) and
        ' payment type; only bills with BillState=2 are included.
        sqlstr = "SELECT b.ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        ' ReckonTime is compared with text in "yyyy-MM-dd HH:mm:ss" form, and both ends of the
        ' window are inclusive.
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim$(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim$(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim$(ComboBox2.Text), "'", "''") & "'"
        End If
        ' "0" selects every bill of the chain m_strSelChainNo; any other value filters on the
        ' single department DListNo.
        If str_DepartListNo = "0" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And b.DListNo=" & str_DepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            '0,1:参与报表计算
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        ' Ordering by ReckonMan is needed by the loop below, which writes a subtotal each time the
        ' cashier changes. Unordered rows would split one cashier into several groups.
        sqlstr = sqlstr & " Group By b.ReckonMan,a.PayForType Order By b.ReckonMan ASC,a.PayForType ASC "
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            '不为空
            If mds.Tables.Count > 0 Then
                '不为空
                Dim Count As Long = mds.Tables(0).Rows.Count
                If Count > 0 Then
                    Count -= 1
                    Dim k As Long
                    ' Seeding strGroupName with the first row's cashier keeps the loop from
                    ' writing an empty subtotal before the first group.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonMan")) Then
                        strGroupName = Trim$(mds.Tables(0).Rows(0).Item("ReckonMan"))
                    Else
                        strGroupName = ""
                    End If
                    ' strPrintGroupName carries the cashier name for only the first row of a
                    ' group; after that row it is blanked, so following rows show an empty first
                    ' column.
                    strPrintGroupName = strGroupName
                    For k = 0 To Count
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("ReckonMan")) Then
                            strTempGroupName = Trim$(mds.Tables(0).Rows(k).Item("ReckonMan"))
                        Else
                            strTempGroupName = ""
                        End If
                        ' For example, the rows (A,Cash,10), (A,Card,5), (B,Cash,7) produce:
                        ' A/Cash 10, blank/Card 5, subtotal 15, B/Cash 7, subtotal 7, total 22.
                        If strTempGroupName <> strGroupName Then
                            ListItem = New ListViewItem
                            ListItem.Text = "小计: "
                            ListItem.SubItems.Add(" ")
                            ' Amounts are shown with Double.ToString in the default format, so no
                            ' fixed number of decimals is applied.
                            ListItem.SubItems.Add(Trim$(dblGroupSumValue.ToString))
                            ListItem.BackColor = System.Drawing.Color.WhiteSmoke
                            ListItem.UseItemStyleForSubItems = True
                            ListView1.Items.Add(ListItem)
                            dblGroupSumValue = 0
                            strGroupName = strTempGroupName
                            strPrintGroupName = strGroupName
                        End If
                        ListItem = New ListViewItem
                        ListItem.Text = strPrintGroupName
                        If strPrintGroupName.Length > 0 Then
                            strPrintGroupName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("PayForType")) Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("PayForType")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        ' A NULL sum shows a blank cell and adds nothing to the subtotal or the
                        ' total.
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumPayFor")) Then
                            dblItemValue = mds.Tables(0).Rows(k).Item("SumPayFor")
                            dblGroupSumValue = dblGroupSumValue + dblItemValue
                            dblTotalSumValue = dblTotalSumValue + dblItemValue
                            ListItem.SubItems.Add(Trim$(dblItemValue.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(ListItem)
                    Next k
                    ' The last group gets no subtotal inside the loop, so it is written here,
                    ' followed by the grand total over all rows.
                    ListItem = New ListViewItem
                    ListItem.Text = "小计: "
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(Trim$(dblGroupSumValue.ToString))
                    ListItem.BackColor = System.Drawing.Color.WhiteSmoke
                    ListItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(ListItem)
                    ListItem = New ListViewItem
                    ListItem.Text = "合计: "
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                    ListItem.BackColor = System.Drawing.Color.Linen
                    ListItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If

        ' Bill-level totals come from TCP_Bill_Inform alone with the same filters, so each bill
        ' counts once no matter how many payments it has. An aggregate with no matching bills
        ' still returns one row, with a count of 0 and NULL sums; the DBNull checks below show
        ' those sums as 0.
        sqlstr = "SELECT COUNT(Bill_No)AS BillCount,Sum(ManCount)AS ManCount,Sum(ItemValue)AS SumValue,Sum(ShouldValue)AS SumRateVal,Sum(FactValue)AS SumFactVal,Sum(AllBillRate)AS SumAllBillVal FROM TCP_Bill_Inform"
        sqlstr = sqlstr & " Where BillState=2 And ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim$(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And RunName='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim$(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And ReckonMan='" & Replace(Trim$(ComboBox2.Text), "'", "''") & "'"
        End If
        If str_DepartListNo = "0" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And DListNo=" & str_DepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            '0,1:参与报表计算
            sqlstr = sqlstr & " And CheckFlag<1"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            '不为空
            If mds.Tables.Count > 0 Then
                '不为空
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A blank spacer row whose "--" Tag is carried into the print view by
                    ' RefreshPOSPrintView.
                    ListItem = New ListViewItem
                    ListItem.Text = " "
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.Tag = "--"
                    ListView1.Items.Add(ListItem)
                    ' dblItemValue and dblTotalSumValue are reused as scratch pairs here. Each
                    ' summary row shows a count-like figure in the first column and an amount in
                    ' the third.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                        dblItemValue = mds.Tables(0).Rows(0).Item("BillCount")
                    Else
                        dblItemValue = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                        dblTotalSumValue = mds.Tables(0).Rows(0).Item("SumValue")
                    Else
                        dblTotalSumValue = 0
                    End If
                    ListItem = New ListViewItem
                    ListItem.Text = "单据数：" & Trim$(dblItemValue.ToString)
                    ListItem.SubItems.Add("消费金额")
                    ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                    ListView1.Items.Add(ListItem)
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) Then
                        dblItemValue = mds.Tables(0).Rows(0).Item("ManCount")
                    Else
                        dblItemValue = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumRateVal")) Then
                        dblTotalSumValue = mds.Tables(0).Rows(0).Item("SumRateVal")
                    Else
                        dblTotalSumValue = 0
                    End If
                    ListItem = New ListViewItem
                    ' The second summary row pairs the head count (ManCount) with the
                    ' post-discount amount (ShouldValue).
                    ListItem.Text = "总人数：" & Trim$(dblItemValue.ToString)
                    ListItem.SubItems.Add("折后金额")
                    ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                    ListView1.Items.Add(ListItem)
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillVal")) Then
                        dblItemValue = mds.Tables(0).Rows(0).Item("SumAllBillVal")
                    Else
                        dblItemValue = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumFactVal")) Then
                        dblTotalSumValue = mds.Tables(0).Rows(0).Item("SumFactVal")
                    Else
                        dblTotalSumValue = 0
                    End If
                    ListItem = New ListViewItem
                    ' The third summary row pairs the rounding-off total (AllBillRate) with the
                    ' amount actually received (FactValue).
                    ListItem.Text = "抹零额：" & Trim$(dblItemValue.ToString)
                    ListItem.SubItems.Add("实收金额")
                    ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                    ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If
        ' In the item sections dblTotalSumValue sums amounts and dblGroupSumValue sums quantities;
        ' both are reset because the payment section left values in them.
        If CheckBox2.Checked Then
            '项目类型
            dblTotalSumValue = 0
            dblGroupSumValue = 0
            ' Item lines are joined to their bills and summed per ItemType, with the same bill
            ' filters as above.
            sqlstr = "SELECT a.ItemType,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If Trim$(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And b.RunName='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
            End If
            If Trim$(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim$(ComboBox2.Text), "'", "''") & "'"
            End If
            If str_DepartListNo = "0" Then
                sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
            Else
                sqlstr = sqlstr & " And b.DListNo=" & str_DepartListNo
            End If
            If main_ParamList.m_blnUsedReportCalcFlag Then
                '0,1:参与报表计算
                sqlstr = sqlstr & " And b.CheckFlag<1"
            End If
            sqlstr = sqlstr & " Group By a.ItemType Order By a.ItemType ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                '不为空
                If mds.Tables.Count > 0 Then
                    '不为空
                    Dim Count As Long = mds.Tables(0).Rows.Count
                    If Count > 0 Then
                        Count -= 1
                        ListItem = New ListViewItem
                        ListItem.Text = " "
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.Tag = "--"
                        ListView1.Items.Add(ListItem)
                        ' In this header the second column is the amount and the third is the
                        ' quantity, unlike the payment section where the second column holds the
                        ' payment type.
                        ListItem = New ListViewItem
                        ListItem.Text = "项目类型"
                        ListItem.SubItems.Add("项目金额")
                        ListItem.SubItems.Add("项目数量")
                        ListItem.Font = LabelT1.Font
                        ListItem.UseItemStyleForSubItems = True
                        ListView1.Items.Add(ListItem)
                        Dim k As Long
                        For k = 0 To Count
                            ListItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemType")) Then
                                ListItem.Text = Trim$(mds.Tables(0).Rows(k).Item("ItemType"))
                            Else
                                ListItem.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumValue")) Then
                                dblItemValue = mds.Tables(0).Rows(k).Item("SumValue")
                                dblTotalSumValue = dblTotalSumValue + dblItemValue
                                ListItem.SubItems.Add(Trim$(dblItemValue.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumCount")) Then
                                dblItemValue = mds.Tables(0).Rows(k).Item("SumCount")
                                dblGroupSumValue = dblGroupSumValue + dblItemValue
                                ListItem.SubItems.Add(Trim$(dblItemValue.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            ListView1.Items.Add(ListItem)
                        Next
                        ' The total row carries the summed amounts in the second column and the
                        ' summed quantities in the third.
                        ListItem = New ListViewItem
                        ListItem.Text = "合计: "
                        ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                        ListItem.SubItems.Add(Trim$(dblGroupSumValue.ToString))
                        ListItem.BackColor = System.Drawing.Color.Linen
                        ListItem.UseItemStyleForSubItems = True
                        ListView1.Items.Add(ListItem)
                    End If
                End If
                mds.Clear()
            End If
        End If
        If CheckBox1.Checked Then
            '项目名称
            dblTotalSumValue = 0
            dblGroupSumValue = 0
            ' Groups by both ItemType and ItemName but shows only ItemName. The same name under
            ' two types therefore appears as two separate rows, ordered by type first.
            sqlstr = "SELECT a.ItemType,a.ItemName,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
            sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If Trim$(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And b.RunName='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
            End If
            If Trim$(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim$(ComboBox2.Text), "'", "''") & "'"
            End If
            If str_DepartListNo = "0" Then
                sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
            Else
                sqlstr = sqlstr & " And b.DListNo=" & str_DepartListNo
            End If
            If main_ParamList.m_blnUsedReportCalcFlag Then
                '0,1:参与报表计算
                sqlstr = sqlstr & " And b.CheckFlag<1"
            End If
            sqlstr = sqlstr & " Group By a.ItemType,a.ItemName Order By a.ItemType ASC,a.ItemName ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                '不为空
                If mds.Tables.Count > 0 Then
                    '不为空
                    Dim Count As Long = mds.Tables(0).Rows.Count
                    If Count > 0 Then
                        Count -= 1
                        ListItem = New ListViewItem
                        ListItem.Text = " "
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.Tag = "--"
                        ListView1.Items.Add(ListItem)
                        ListItem = New ListViewItem
                        ListItem.Text = "项目名称"
                        ListItem.SubItems.Add("项目金额")
                        ListItem.SubItems.Add("项目数量")
                        ListItem.Font = LabelT1.Font
                        ListItem.UseItemStyleForSubItems = True
                        ListView1.Items.Add(ListItem)
                        Dim k As Long
                        For k = 0 To Count
                            ListItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemName")) Then
                                ListItem.Text = Trim$(mds.Tables(0).Rows(k).Item("ItemName"))
                            Else
                                ListItem.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumValue")) Then
                                dblItemValue = mds.Tables(0).Rows(k).Item("SumValue")
                                dblTotalSumValue = dblTotalSumValue + dblItemValue
                                ListItem.SubItems.Add(Trim$(dblItemValue.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumCount")) Then
                                dblItemValue = mds.Tables(0).Rows(k).Item("SumCount")
                                dblGroupSumValue = dblGroupSumValue + dblItemValue
                                ListItem.SubItems.Add(Trim$(dblItemValue.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            ListView1.Items.Add(ListItem)
                        Next
                        ListItem = New ListViewItem
                        ListItem.Text = "合计: "
                        ListItem.SubItems.Add(Trim$(dblTotalSumValue.ToString))
                        ListItem.SubItems.Add(Trim$(dblGroupSumValue.ToString))
                        ListItem.BackColor = System.Drawing.Color.Linen
                        ListItem.UseItemStyleForSubItems = True
                        ListView1.Items.Add(ListItem)
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Selects the saved position again only if the rebuilt list is long enough; otherwise
        ' nothing is selected.
        If ListView1.Items.Count > j Then
            ListView1.Items(j).Selected = True
        End If
        ListItem = Nothing
        Exit Sub
L0:
        ListItem = Nothing
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print view must be rebuilt first, because ListViewP is handed over as it is.
        Call RefreshPOSPrintView()
        Dim PosPrinter As New frmPOSPrinter
        PosPrinter.m_objListView = ListViewP
        PosPrinter.m_strReportTitle = Me.Text
        ' The printer form is shown modally, receives ListViewP and the form caption as its title,
        ' and is disposed once it closes.
        PosPrinter.ShowDialog()
        PosPrinter.Dispose()
        PosPrinter = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub


    ''' <summary>
    ''' When long-range lookup is off, a start earlier than m_datReportServerDay has its date
    ''' replaced by the server day while its time of day is kept. The new value is assigned as
    ''' "yyyy-MM-dd HH:mm:ss" text and converted implicitly. DateTime2 is not changed here.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        If Not (main_ParamList.m_blnReportFindLongDay) Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListViewP for printing: header rows with the filters, print time and printer user,
    ''' a spacer, a column header, then a copy of every ListView1 row. Each copied row keeps its
    ''' text, both subitems, Tag and Font.
    ''' </summary>
    Private Sub RefreshPOSPrintView()
        On Error GoTo L0
        ListViewP.Items.Clear()
        Dim i, j As Integer
        Dim ListItem As New ListViewItem
        ListItem.Text = "开始时间：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "结束时间：" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "所属部门：" & Trim$(ComboDepart.Text)
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "营业班次：" & Trim$(ComboBox1.Text)
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "收 银 员：" & Trim$(ComboBox2.Text)
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "打 印 人：" & Trim$(main_ParamList.m_strUserName)
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListViewP.Items.Add(ListItem)

        ListItem = New ListViewItem
        ListItem.Text = " "
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.Tag = "--"
        ListViewP.Items.Add(ListItem)

        ListItem = New ListViewItem
        ListItem.Text = "收银员"
        ListItem.SubItems.Add("付款方式")
        ListItem.SubItems.Add("金额")
        ListItem.Font = LabelT1.Font
        ListItem.UseItemStyleForSubItems = True
        ListViewP.Items.Add(ListItem)
        ' i is the last index of ListView1; for an empty report it is -1 and no rows are copied.
        i = ListView1.Items.Count - 1
        For j = 0 To i
            ListItem = New ListViewItem
            ListItem.Text = ListView1.Items(j).Text
            ' Relies on every ListView1 row having two subitems, which each row built in
            ' RefreshReport has. If a row lacks them, the copy stops at L0 with the rows copied so
            ' far.
            ListItem.SubItems.Add(ListView1.Items(j).SubItems(1).Text)
            ListItem.SubItems.Add(ListView1.Items(j).SubItems(2).Text)
            ListItem.Tag = ListView1.Items(j).Tag
            ListItem.Font = ListView1.Items(j).Font
            ListViewP.Items.Add(ListItem)
        Next j
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
