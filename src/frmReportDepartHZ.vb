''' <summary>
''' Builds a department sales summary for a chosen date range and shows it as rows in one
''' seven-column ListView, laid out as six titled sections plus a block of bill totals and averages.
''' On load the form defaults the range to today and fills the department list, then starts a
''' one-shot timer. The timer's tick runs RefreshReport, which builds the whole report.
''' RefreshReport clears the list and runs one SQL query per section through GetDateSet, reusing the
''' shared mds and sqlstr variables, and appends header, data, total and blank separator rows in a
''' fixed order. Every query is limited to settled bills (BillState=2) in the picked range and to
''' either one department or the whole chain. The remaining handlers reload on demand, open print
''' setup on the same ListView, close on Escape, and keep the start date from going earlier than a
''' server day.
''' </summary>
Public Class frmReportDepartHZ

    ''' <summary>
    ''' Pressing Escape does the same as clicking Button6, which closes the form, but only while
    ''' that button is enabled. Any error is cleared and ignored.
    ''' </summary>
    Private Sub frmReportDepartHZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error GoTo err_err
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled = True Then
                Call Button6_Click(sender, e)
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets the default range and the department list, then hands the first report build to TimerRF
    ''' instead of building it here during Load.
    ''' </summary>
    Private Sub frmReportDepartHZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Today has no time part, so the range starts at midnight.
        DateTime1.Value = Today
        ' 23.9999 hours is 86,399.64 seconds, so the end lands at about 23:59:59.64 of the same
        ' day. The queries that use only the date part still cut off at 23:59:59.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' ComboDepart must be filled before RefreshReport runs, because the department number is
        ' looked up from its text unless the combo is disabled.
        Call LoadDepartCombox(Me.ComboDepart, False)
        ' Starts the timer whose tick builds the first report.
        Me.TimerRF.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot handler: it builds the report once after Load, then puts focus on the list.
    ''' </summary>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick

        On Error GoTo err_Tick
        ' Disabled before the refresh so a slow query cannot let a second tick start another
        ' rebuild. Nothing in the code shown turns the timer back on.
        Me.TimerRF.Enabled = False
        Call RefreshReport()
        ' An exception in the refresh or focus call is cleared, so the form stays open showing
        ' whatever rows were already added.
        Call ListView1.Focus()
        Exit Sub
err_Tick:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client width and lets GroupBox2 fill the height below its
    ''' top edge. ListView1 is sized to fit inside GroupBox2. Any exception during layout is
    ''' discarded.
    ''' </summary>
    Private Sub ReSizeForm()

        On Error GoTo err_ReSizeForm

        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        ' GroupBox2 keeps its Top, so only its height follows the form. For example, a
        ' 600-pixel-high client area with GroupBox2.Top at 80 gives it a height of 520.
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ' The 4 and 10 pixel margins keep the list inside the group box frame. With the 520 height
        ' above, the list becomes 510 high.
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub

err_ReSizeForm:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Re-applies the layout on every resize, including the resize that happens when the form first
    ''' appears.
    ''' </summary>
    Private Sub frmReportDepartHZ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole report from scratch. It keeps the row selected before the rebuild and
    ''' reselects the same index at the end. The sections, in order, are: item types; overall bill
    ''' totals; payment types; shifts by RunName; a bill, head-count and average block; payments of
    ''' type '挂账'; payments of type '会员卡'. Each titled section has a header row, its data rows and a
    ''' ∑ row, and is followed by a blank row whose Tag is "NotAll". Every row has text plus exactly
    ''' six subitems, so all rows line up with the list's seven columns.
    ''' </summary>
    Private Sub RefreshReport()

        On Error GoTo err_refresh
        ' Holds the six column totals of the section being built. It is zeroed before each section
        ' so totals never carry over from one section to the next.
        Dim sngSumValue(5) As Double
        Dim sngBefValue As Double
        Dim sngOftValue As Double
        Dim sngSumBillRate As Double
        Dim sngFactValue As Double
        Dim sngAllBillVal As Double
        Dim lngBillCount As Long
        Dim lngManCount As Long
        Dim lngIndex As Integer
        Dim recLMT As ListViewItem
        Dim lngRec As Long
        Dim lngI As Long
        Dim lngTemp As Long
        Dim strValue As String
        Dim strSelDepartListNo As String

        ' A disabled ComboDepart means the department is fixed by the shared parameter object.
        ' Otherwise the number is looked up from the name typed or selected in the combo.
        If Me.ComboDepart.Enabled = False Then
            strSelDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strSelDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' The wait indicator is closed both at the normal end and in the error handler, so a
        ' failed query does not leave it showing.
        Call UcWaiterFor1.ShowWaitFor("正在获取数据,请稍后....", 0)

        '开始
        lngIndex = 0
        ' Only the index is kept, not the item, because every item is recreated below. A reselect
        ' happens only if the new list is long enough, as checked at the end.
        If Me.ListView1.SelectedItems.Count > 0 Then lngIndex = Me.ListView1.SelectedItems(0).Index

        ' Clears the list first, so each refresh replaces the report instead of appending to it.
        Me.ListView1.Items.Clear()
        ' Header rows use UseItemStyleForSubItems=True, so the single WhiteSmoke back colour
        ' covers all seven cells.
        recLMT = New ListViewItem
        recLMT.Text = "I 项目类型统计"
        recLMT.SubItems.Add("折扣前")
        recLMT.SubItems.Add("折扣后")
        recLMT.SubItems.Add("折扣金额")
        recLMT.SubItems.Add("项目数量")
        recLMT.SubItems.Add("免单金额")
        recLMT.SubItems.Add("免单数量")
        recLMT.UseItemStyleForSubItems = True
        recLMT.BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        For lngI = 0 To 5
            sngSumValue(lngI) = 0
        Next

        '项目类型
        sqlstr = "Select t.ItemType,Sum(BefValue)AS BefValue,Sum(OftValue) AS OftValue,Sum(SumCount)AS SumCount,Sum(FreeValue)AS FreeValue,Sum(FreeCount)As FreeCount FROM("
        ' The first branch sums, per item type, the before-discount value as count times price,
        ' rounded to one decimal per line. It also sums ItemValue, rounded the same way, as the
        ' after-discount value, plus the quantity. It writes zeros in the two free-item columns.
        ' For example, a line of 3 items at 4.35 adds Round(13.05,1) to BefValue.
        sqlstr = sqlstr & " SELECT b.ItemType,Sum(Round(b.ItemCount*b.ItemPrice,1))AS BefValue,Sum(Round(b.ItemValue,1))AS OftValue,Sum(b.ItemCount)AS SumCount,0 AS FreeValue,0 AS FreeCount"

        ' The three-table join ties each bill line to its bill and the bill to its department.
        ' Only settled bills (BillState=2) are counted.
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c Where b.Bill_No=a.Bill_No And a.BillState=2 And a.DListNo=c.ListNo"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        ' A department number of "0" widens the filter to every department in the selected chain.
        ' Any other value is placed unquoted as a numeric ListNo.
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & strSelDepartListNo
        End If
        ' When the shared report flag is set, bills with CheckFlag of 1 or more are left out. All
        ' later queries repeat the same filter.
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And a.CheckFlag<1"
        sqlstr = sqlstr & " GROUP BY b.ItemType"

        sqlstr = sqlstr & " UNION"

        ' The second branch counts only lines with a nonzero FreePrice. It fills just the free
        ' value and free quantity, and leaves zeros in the paid columns.
        sqlstr = sqlstr & " SELECT b.ItemType,0 As BefValue,0 As OftValue,0 As SumCount,Sum(Round(b.ItemCount*b.FreePrice,1))AS FreeValue,Sum(b.ItemCount)AS FreeCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c Where b.Bill_No=a.Bill_No And a.BillState=2 And a.DListNo=c.ListNo And b.FreePrice<>0"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & strSelDepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And a.CheckFlag<1"
        ' The outer GROUP BY adds the two branches together per ItemType, so each type gives one
        ' row that has both paid and free figures.
        sqlstr = sqlstr & " GROUP BY b.ItemType )t GROUP BY t.ItemType Order By t.ItemType ASC"

        ' mds and sqlstr are not locals, so each query here overwrites what the previous one left
        ' in them.
        mds = GetDateSet(sqlstr, True, False)
        ' The checks for Nothing, a table and at least one row mean an empty or failed fetch adds
        ' no data rows and no ∑ row for the section.
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    lngTemp -= 1
                    For lngRec = 0 To lngTemp
                        recLMT = New ListViewItem
                        ' The row text is the 1-based row number and the type, such as "
                        ' 2|<type>". If the type is null the label is a single space, but its
                        ' figures still go into the totals.
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("ItemType")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngRec).Item("ItemType"))
                            recLMT.Text = " " & Trim((lngRec + 1).ToString) & "|" & strValue
                        Else
                            recLMT.Text = " "
                        End If

                        ' A null sum shows as a blank cell and counts as 0 in the discount column
                        ' below.
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("BefValue")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("BefValue")
                            sngSumValue(0) = sngSumValue(0) + sngBefValue
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                        Else
                            sngBefValue = 0
                            recLMT.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("OftValue")) = False Then
                            sngOftValue = mds.Tables(0).Rows(lngRec).Item("OftValue")
                            sngSumValue(1) = sngSumValue(1) + sngOftValue
                            recLMT.SubItems.Add(Trim(sngOftValue.ToString))
                        Else
                            sngOftValue = 0
                            recLMT.SubItems.Add(" ")
                        End If
                        ' The discount is before minus after, rounded to two decimals, for example
                        ' 120.4 - 98.25 = 22.15. sngOftValue is reused to hold it, and it is added
                        ' to its own running total.
                        sngOftValue = Math.Round(sngBefValue - sngOftValue, 2)
                        sngSumValue(2) = sngSumValue(2) + sngOftValue
                        recLMT.SubItems.Add(Trim(sngOftValue.ToString))

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("SumCount")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("SumCount")
                            sngSumValue(3) = sngSumValue(3) + sngBefValue
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("FreeValue")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("FreeValue")
                            sngSumValue(4) = sngSumValue(4) + sngBefValue
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("FreeCount")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("FreeCount")
                            sngSumValue(5) = sngSumValue(5) + sngBefValue
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(recLMT)
                    Next
                    ' The ∑ row shows the running totals of all six columns. It is added only when
                    ' at least one data row came back.
                    recLMT = New ListViewItem
                    recLMT.Text = "∑合计"
                    recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(1).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(2).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(3).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(4).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(5).ToString))
                    recLMT.BackColor = Color.WhiteSmoke
                    recLMT.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(recLMT)
                End If
            End If
            ' Empties the DataSet so the next section starts without the previous rows.
            mds.Clear()
        End If

        ' The blank row between sections is tagged "NotAll", which sets it apart from rows that
        ' carry report data.
        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)

        For lngI = 0 To 5
            sngSumValue(lngI) = 0
        Next

        recLMT = New ListViewItem
        recLMT.Text = "II 营业汇总统计"
        recLMT.SubItems.Add("销售总额")
        recLMT.SubItems.Add("折后金额")
        recLMT.SubItems.Add("折扣金额")
        recLMT.SubItems.Add("整单抹零")
        recLMT.SubItems.Add("实收金额")
        recLMT.SubItems.Add("单据数量")
        recLMT.UseItemStyleForSubItems = True
        recLMT.BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' A single aggregate row over the settled bills: sales value, value after discount,
        ' AllBillRate, FactValue and the bill count. No join to bill lines is needed here.
        sqlstr = "SELECT Sum(a.ItemValue)AS BefValue,Sum(a.ShouldValue)AS OftValue,Sum(a.AllBillRate)AS SumAllRate,Sum(a.FactValue)AS FactVal,Count(a.Bill_No)AS SumBillCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo=" & strSelDepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And a.CheckFlag<1"

        ' Clears whatever the shared mds still holds before it is replaced.
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Each null aggregate, which is what SUM returns when no bill matches, becomes
                    ' 0. The ∑ row below is therefore always shown, with zeros when there is no
                    ' data.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BefValue")) = False Then
                        sngBefValue = mds.Tables(0).Rows(0).Item("BefValue")
                    Else
                        sngBefValue = 0
                    End If
                    sngSumValue(0) = sngBefValue
                    If IsDBNull(mds.Tables(0).Rows(0).Item("OftValue")) = False Then
                        sngBefValue = mds.Tables(0).Rows(0).Item("OftValue")
                    Else
                        sngBefValue = 0
                    End If
                    sngSumValue(1) = sngBefValue
                    ' The discount is derived rather than queried. For example, a sales total of
                    ' 5000 and an after-discount total of 4620.5 give 379.5.
                    sngSumValue(2) = Math.Round(sngSumValue(0) - sngSumValue(1), 2)

                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumAllRate")) = False Then
                        sngBefValue = mds.Tables(0).Rows(0).Item("SumAllRate")
                    Else
                        sngBefValue = 0
                    End If
                    sngSumValue(3) = sngBefValue

                    If IsDBNull(mds.Tables(0).Rows(0).Item("FactVal")) = False Then
                        sngBefValue = mds.Tables(0).Rows(0).Item("FactVal")
                    Else
                        sngBefValue = 0
                    End If
                    sngSumValue(4) = sngBefValue

                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumBillCount")) = False Then
                        sngBefValue = mds.Tables(0).Rows(0).Item("SumBillCount")
                    Else
                        sngBefValue = 0
                    End If
                    sngSumValue(5) = sngBefValue

                End If
            End If
            mds.Clear()
        End If

        ' This ∑ row is added even when the query failed, so section II always has exactly one
        ' figures row.
        recLMT = New ListViewItem
        recLMT.Text = "∑汇总"
        recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
        recLMT.SubItems.Add(Trim(sngSumValue(1).ToString))
        recLMT.SubItems.Add(Trim(sngSumValue(2).ToString))
        recLMT.SubItems.Add(Trim(sngSumValue(3).ToString))
        recLMT.SubItems.Add(Trim(sngSumValue(4).ToString))
        recLMT.SubItems.Add(Trim(sngSumValue(5).ToString))
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.UseItemStyleForSubItems = True
        Me.ListView1.Items.Add(recLMT)

        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)


        For lngI = 0 To 5
            sngSumValue(lngI) = 0
        Next

        ' Only the first subitem has a heading. With UseItemStyleForSubItems=False the back colour
        ' has to be set on the item and on subitem 1 separately, and cells 2 to 6 stay uncoloured.
        recLMT = New ListViewItem
        recLMT.Text = "III 付款方式统计"
        recLMT.SubItems.Add("付款金额")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(1).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' Adds up the paid amounts per PayForType over the same bills and department filter,
        ' sorted by type.
        sqlstr = "SELECT b.PayForType,Sum(b.PayForVal)AS SumValue FROM TCP_Bill_Inform a,TCP_Bill_PayFor b,TCP_Depart_Inform c Where a.Bill_No=b.Bill_No And a.BillState=2 And a.DListNo=c.ListNo"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND c.ListNo=" & strSelDepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And a.CheckFlag<1"
        sqlstr = sqlstr & " Group By b.PayForType Order By b.PayForType ASC"
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    For lngRec = 0 To (lngTemp - 1)
                        ' A null type gives an empty label, so the row text becomes just the
                        ' number and "|".
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("PayForType")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngRec).Item("PayForType"))
                        Else
                            strValue = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("SumValue")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("SumValue")
                            sngSumValue(0) = sngSumValue(0) + sngBefValue
                        Else
                            sngBefValue = 0
                        End If
                        recLMT = New ListViewItem
                        recLMT.Text = " " & Trim((lngRec + 1).ToString) & "|" & strValue
                        recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        Me.ListView1.Items.Add(recLMT)
                    Next
                    ' The ∑ row adds up only the amount column, and appears only when at least one
                    ' payment type came back.
                    recLMT = New ListViewItem
                    recLMT.Text = "∑合计"
                    recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
                    recLMT.SubItems.Add(" ")
                    recLMT.SubItems.Add(" ")
                    recLMT.SubItems.Add(" ")
                    recLMT.SubItems.Add(" ")
                    recLMT.SubItems.Add(" ")
                    recLMT.UseItemStyleForSubItems = False
                    recLMT.BackColor = Color.WhiteSmoke
                    recLMT.SubItems(1).BackColor = Color.WhiteSmoke
                    Me.ListView1.Items.Add(recLMT)
                End If
            End If
            mds.Clear()
        End If
        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)

        For lngI = 0 To 5
            sngSumValue(lngI) = 0
        Next

        recLMT = New ListViewItem
        ' Uses the same six headings as section II, because the query below returns the same
        ' figures split by RunName.
        recLMT.Text = "Ⅳ 营业班次统计"
        recLMT.SubItems.Add("销售总额")
        recLMT.SubItems.Add("折后金额")
        recLMT.SubItems.Add("折扣金额")
        recLMT.SubItems.Add("整单抹零")
        recLMT.SubItems.Add("实收金额")
        recLMT.SubItems.Add("单据数量")
        recLMT.UseItemStyleForSubItems = True
        recLMT.BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' The same aggregates as section II, grouped by RunName. Added across all shifts, they
        ' should match the section II row for the same filters.
        sqlstr = "SELECT a.RunName,Sum(a.ItemValue)AS BefValue,Sum(a.ShouldValue)AS OftValue,Sum(a.AllBillRate)AS SumAllRate,Sum(a.FactValue)AS FactVal,Count(a.Bill_No)AS SumBillCount"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.ListNo=" & strSelDepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And a.CheckFlag<1"
        sqlstr = sqlstr & " Group By a.RunName Order By a.RunName ASC"
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    For lngRec = 0 To (lngTemp - 1)
                        recLMT = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("RunName")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngRec).Item("RunName"))
                            recLMT.Text = " " & Trim((lngRec + 1).ToString) & "|" & strValue
                        Else
                            recLMT.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("BefValue")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("BefValue")
                        Else
                            sngBefValue = 0
                        End If
                        sngSumValue(0) = sngSumValue(0) + sngBefValue
                        recLMT.SubItems.Add(Trim(sngBefValue.ToString))

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("OftValue")) = False Then
                            sngOftValue = mds.Tables(0).Rows(lngRec).Item("OftValue")
                        Else
                            sngOftValue = 0
                        End If
                        sngSumValue(1) = sngSumValue(1) + sngOftValue
                        recLMT.SubItems.Add(Trim(sngOftValue.ToString))

                        ' The per-shift discount is rounded before it goes into the total, so the
                        ' ∑ discount is the sum of rounded values. For example, 0.125 + 0.125
                        ' rounds per row to 0.12 + 0.12 = 0.24, not 0.25.
                        sngOftValue = Math.Round(sngBefValue - sngOftValue, 2)
                        sngSumValue(2) = sngSumValue(2) + sngOftValue
                        recLMT.SubItems.Add(Trim(sngOftValue.ToString))

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("SumAllRate")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("SumAllRate")
                        Else
                            sngBefValue = 0
                        End If
                        sngSumValue(3) = sngSumValue(3) + sngBefValue
                        recLMT.SubItems.Add(Trim(sngBefValue.ToString))

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("FactVal")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("FactVal")
                        Else
                            sngBefValue = 0
                        End If
                        sngSumValue(4) = sngSumValue(4) + sngBefValue
                        recLMT.SubItems.Add(Trim(sngBefValue.ToString))

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("SumBillCount")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("SumBillCount")
                        Else
                            sngBefValue = 0
                        End If
                        sngSumValue(5) = sngSumValue(5) + sngBefValue
                        recLMT.SubItems.Add(Trim(sngBefValue.ToString))

                        Me.ListView1.Items.Add(recLMT)
                    Next
                    recLMT = New ListViewItem
                    recLMT.Text = "∑合计"
                    recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(1).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(2).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(3).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(4).ToString))
                    recLMT.SubItems.Add(Trim(sngSumValue(5).ToString))
                    recLMT.BackColor = Color.WhiteSmoke
                    recLMT.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(recLMT)
                End If
            End If
            mds.Clear()
        End If

        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)


        For lngI = 0 To 5
            sngSumValue(lngI) = 0
        Next

        lngBillCount = 0
        lngManCount = 0
        sngAllBillVal = 0
        sngSumBillRate = 0
        sngFactValue = 0

        sqlstr = "SELECT COUNT(Bill_No)AS BillCount,Sum(ManCount)AS ManCount,Sum(ItemValue)AS SumValue,Sum(ShouldValue)AS SumRateVal,Sum(FactValue)AS SumFactVal,Sum(AllBillRate)AS SumAllBillVal FROM TCP_Bill_Inform"
        sqlstr = sqlstr & " Where BillState=2 And ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND DListNo=" & strSelDepartListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And CheckFlag<1"
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Each total keeps its default of 0 when its aggregate is null. COUNT is never
                    ' null, but the SUMs are null when no bill matches.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) = False Then lngBillCount = mds.Tables(0).Rows(0).Item("BillCount")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) = False Then lngManCount = mds.Tables(0).Rows(0).Item("ManCount")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) = False Then sngSumValue(0) = mds.Tables(0).Rows(0).Item("SumValue")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumRateVal")) = False Then sngSumBillRate = mds.Tables(0).Rows(0).Item("SumRateVal")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumFactVal")) = False Then sngFactValue = mds.Tables(0).Rows(0).Item("SumFactVal")
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillVal")) = False Then sngAllBillVal = mds.Tables(0).Rows(0).Item("SumAllBillVal")
                End If
            End If
            mds.Clear()
        End If

        ' The summary rows colour only the text cell and subitems 2, 3, 5 and 6. The label/value
        ' pairs sit in those cells, and cells 1 and 4 are spacers.
        recLMT = New ListViewItem
        recLMT.Text = "∑单据数：" & Trim(lngBillCount.ToString) & " 张"
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add("消费总额：")
        recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add("抹零金额：")
        recLMT.SubItems.Add(Trim(sngAllBillVal.ToString))
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.Linen
        recLMT.SubItems(2).BackColor = Color.Linen
        recLMT.SubItems(3).BackColor = Color.Linen
        recLMT.SubItems(5).BackColor = Color.Linen
        recLMT.SubItems(6).BackColor = Color.Linen
        Me.ListView1.Items.Add(recLMT)

        recLMT = New ListViewItem
        recLMT.Text = "∑总人数：" & Trim(lngManCount.ToString) & " 人"
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add("折后总额：")
        recLMT.SubItems.Add(Trim(sngSumBillRate.ToString))
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add("实收金额：")
        recLMT.SubItems.Add(Trim(sngFactValue.ToString))
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.Linen
        recLMT.SubItems(2).BackColor = Color.Linen
        recLMT.SubItems(3).BackColor = Color.Linen
        recLMT.SubItems(5).BackColor = Color.Linen
        recLMT.SubItems(6).BackColor = Color.Linen
        Me.ListView1.Items.Add(recLMT)

        recLMT = New ListViewItem
        ' Average per bill is paid total ÷ bill count, rounded to two decimals. For example, 1000
        ' over 8 bills gives 125. With no bills the undivided total is shown, which is 0 when
        ' nothing was found.
        If lngBillCount > 0 Then
            sngBefValue = Math.Round(sngFactValue / lngBillCount, 2)
        Else
            sngBefValue = sngFactValue
        End If
        recLMT.Text = "单均金额：" & Trim(sngBefValue.ToString)
        recLMT.SubItems.Add(" ")
        ' Average per person uses ManCount the same way. For example, 1000 over 20 people gives
        ' 50.
        If lngManCount > 0 Then
            sngBefValue = Math.Round(sngFactValue / lngManCount, 2)
        Else
            sngBefValue = sngFactValue
        End If
        recLMT.SubItems.Add("人均金额：")
        recLMT.SubItems.Add(Trim(sngBefValue.ToString))
        recLMT.SubItems.Add(" ")
        ' People per bill is rounded to a whole number with Math.Round's default
        ' round-half-to-even. For example, 20 people over 8 bills is 2.5, which shows as 2, while
        ' 28 over 8 is 3.5, which shows as 4.
        If lngBillCount > 0 Then
            sngBefValue = Math.Round(CDbl(lngManCount) / CDbl(lngBillCount), 0)
        Else
            sngBefValue = lngManCount
        End If
        recLMT.SubItems.Add("单均人数：")
        recLMT.SubItems.Add(Trim(sngBefValue.ToString) & " 人")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(2).BackColor = Color.WhiteSmoke
        recLMT.SubItems(3).BackColor = Color.WhiteSmoke
        recLMT.SubItems(5).BackColor = Color.WhiteSmoke
        recLMT.SubItems(6).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)

        ' Only column 0 is used as a running total in the last two sections, so only that slot is
        ' reset.
        sngSumValue(0) = 0
        recLMT = New ListViewItem
        recLMT.Text = "Ⅴ 协议挂账明细"
        recLMT.SubItems.Add("金额")
        recLMT.SubItems.Add("台号")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(1).BackColor = Color.WhiteSmoke
        recLMT.SubItems(2).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' Lists each single payment row of type '挂账' on settled bills, with its bill's table
        ' number, sorted by bill and then remark. The rows are not grouped, so a bill with two
        ' such payments appears twice.
        sqlstr = "SELECT b.Bill_No,b.TableNo,a.Remarks,a.PayForVal FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And a.PayForType='挂账' And b.BillState=2"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.DListNo=" & strSelDepartListNo
        End If
        ' Like the summary block, this query keeps the time of day from both pickers.
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And b.CheckFlag<1"
        sqlstr = sqlstr & " ORDER BY b.Bill_No,a.Remarks ASC"
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    For lngRec = 0 To (lngTemp - 1)
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("Remarks")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngRec).Item("Remarks"))
                        Else
                            strValue = ""
                        End If
                        ' Removes the "挂账:" marker wherever it appears in the remark, so the row
                        ' shows only the remaining text. A null remark becomes an empty label.
                        strValue = strValue.Replace("挂账:", "")
                        recLMT = New ListViewItem
                        recLMT.Text = strValue
                        ' A null amount leaves the cell blank and adds nothing to the ∑ row.
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("PayForVal")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("PayForVal")
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                            sngSumValue(0) = sngSumValue(0) + sngBefValue
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("TableNo")) = False Then
                            recLMT.SubItems.Add(Trim(mds.Tables(0).Rows(lngRec).Item("TableNo")))
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        Me.ListView1.Items.Add(recLMT)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' This ∑ row is added even when no rows came back, so the section always ends with a
        ' total, possibly 0.
        recLMT = New ListViewItem
        recLMT.Text = "∑合计"
        recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(1).BackColor = Color.WhiteSmoke
        recLMT.SubItems(2).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        recLMT = New ListViewItem
        recLMT.Text = " "
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.Tag = "NotAll"
        Me.ListView1.Items.Add(recLMT)

        sngSumValue(0) = 0
        recLMT = New ListViewItem
        recLMT.Text = "Ⅵ 会员消费明细"
        recLMT.SubItems.Add("金额")
        recLMT.SubItems.Add("台号")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(1).BackColor = Color.WhiteSmoke
        recLMT.SubItems(2).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' The same listing as the section above, but for payments of type '会员卡'. It runs with the
        ' same department, date and CheckFlag filters.
        sqlstr = "SELECT b.Bill_No,b.TableNo,a.Remarks,a.PayForVal FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And a.PayForType='会员卡' And b.BillState=2"
        If strSelDepartListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND b.DListNo=" & strSelDepartListNo
        End If
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If main_ParamList.m_blnUsedReportCalcFlag = True Then sqlstr = sqlstr & " And b.CheckFlag<1"
        sqlstr = sqlstr & " ORDER BY b.Bill_No,a.Remarks ASC"
        If Not (mds Is Nothing) = True Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) = True Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    For lngRec = 0 To (lngTemp - 1)
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("Remarks")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngRec).Item("Remarks"))
                        Else
                            strValue = ""
                        End If
                        ' Removes the "会员:" marker from the remark in the same way the section
                        ' above removes its own marker.
                        strValue = strValue.Replace("会员:", "")
                        recLMT = New ListViewItem
                        recLMT.Text = strValue
                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("PayForVal")) = False Then
                            sngBefValue = mds.Tables(0).Rows(lngRec).Item("PayForVal")
                            recLMT.SubItems.Add(Trim(sngBefValue.ToString))
                            sngSumValue(0) = sngSumValue(0) + sngBefValue
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRec).Item("TableNo")) = False Then
                            recLMT.SubItems.Add(Trim(mds.Tables(0).Rows(lngRec).Item("TableNo")))
                        Else
                            recLMT.SubItems.Add(" ")
                        End If

                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        recLMT.SubItems.Add(" ")
                        Me.ListView1.Items.Add(recLMT)
                    Next
                End If
            End If
            mds.Clear()
        End If

        recLMT = New ListViewItem
        recLMT.Text = "∑合计"
        recLMT.SubItems.Add(Trim(sngSumValue(0).ToString))
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.SubItems.Add(" ")
        recLMT.UseItemStyleForSubItems = False
        recLMT.BackColor = Color.WhiteSmoke
        recLMT.SubItems(1).BackColor = Color.WhiteSmoke
        recLMT.SubItems(2).BackColor = Color.WhiteSmoke
        Me.ListView1.Items.Add(recLMT)

        ' Reselects the row at the saved index, which after a rebuild may be a different logical
        ' row if the section sizes changed.
        If Me.ListView1.Items.Count > lngIndex Then Me.ListView1.Items(lngIndex).Selected = True
        recLMT = Nothing
        '结束
        Call UcWaiterFor1.CloseWaitFor()
        ' On success the method returns here, skipping the error cleanup below.
        Exit Sub
err_refresh:
        ' On any error the rows added so far stay in the list. The wait indicator is closed and
        ' the error is discarded, so the caller never sees it.
        recLMT = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print setup dialog on the live ListView, titled with the form caption. The
    ''' subtitle holds the picked range to the minute and the current operator name.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmPrtSet As New frmListViewPrintSet

        frmPrtSet.m_objListView = Me.ListView1
        frmPrtSet.m_strReportTitle = Me.Text
        frmPrtSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(main_ParamList.m_strUserName)
        frmPrtSet.ShowDialog()
        ' The header style is changed only when the dialog reports a saved configuration.
        ' ReadReportConfigSub's result then chooses between clickable and non-clickable column
        ' headers.
        If frmPrtSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' Disposed explicitly because ShowDialog does not dispose the form when it closes.
        frmPrtSet.Dispose()
        frmPrtSet = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Manual refresh, using the current pickers and department.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Limits how early the start date can be when m_blnReportFindLongDay is False. Any errors
    ''' raised inside this handler are discarded.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_ValueChanged

        If main_ParamList.m_blnReportFindLongDay = False Then
            ' The comparison uses the full DateTime value, including the time of day on both
            ' sides.
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Only the date is moved up. The chosen time of day is kept by rebuilding a "date
                ' time" string, which is converted back to a Date when it is assigned. For
                ' example, a start two days before the server day at 08:00 becomes the server day
                ' at 08:00.
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
err_ValueChanged:
        Err.Clear()
    End Sub
End Class
