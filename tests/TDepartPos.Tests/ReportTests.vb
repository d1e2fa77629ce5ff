Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlBillInform

''' <summary>
''' Three bills over two past days, made through the procedures the ordering and checkout forms
''' run, then moved back in time (test data preparation only). Tables V03 and K05, waiters 张丽
''' and 王强, items 0201 0101 0301 0202 0401 0302.
''' </summary>
Public Module ReportBills
    ''' <summary>
    ''' Both days lie in the past, one day apart, and are fixed when the module is first used. The
    ''' reports' Day1..Day2 range therefore covers all three bills.
    ''' </summary>
    Public ReadOnly Day1 As Date = Today.AddDays(-4)
    Public ReadOnly Day2 As Date = Today.AddDays(-3)
    ''' <summary>
    ''' Set only after all three bills are made and moved back. Make uses it as a made-once flag,
    ''' and tests use it to find bill A's rows.
    ''' </summary>
    Public BillA As String
    ''' <summary>
    ''' Folder where the PDF printer writes its output; Print polls it for new files.
    ''' </summary>
    Private ReadOnly m_strPdfDir As String = "/var/spool/cups-pdf/out"

    ' frmBillEdit.SaveBill.vb: EXECUTE TCP_SaveBillMain dept,table,user,shift,guests,..,waiter; answers the bill number
    Public Function OpenBill(ByVal p_strTable As String, ByVal p_strRuns As String, ByVal p_intMan As Integer, ByVal p_strWaiter As String) As String
        ' Department 1 with the administrator as user, plus the given shift, guest count and
        ' waiter; the other arguments are empty or zero.
        Dim p_ds = GetDateSet("EXECUTE TCP_SaveBillMain 1,'" & p_strTable & "','管理员','" & p_strRuns & "'," & p_intMan & ",'','','',0,'" & p_strWaiter & "','',''", True, False)
        ' The first row's RetCode holds the new bill number, trimmed of padding.
        Return Trim(p_ds.Tables(0).Rows(0)("RetCode"))
    End Function

    Private Function LineNo(ByVal p_strBill As String, ByVal p_strItem As String) As String
        ' MAX(ListNo) picks the latest line of that item on the bill, which is the line the return
        ' or free call must name.
        Return GetDateSet("SELECT MAX(ListNo) FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo=@p1", True, False, p_strBill, p_strItem).Tables(0).Rows(0)(0).ToString
    End Function

    ' frmReckon.vb: EXECUTE TCP_SaveReckonAll bill,user,cash,hang no,hang,card no,card,5 pay pairs,remarks,vouchers,invoice
    Private Sub Settle(ByVal p_strBill As String, ByVal p_dblCash As Double, ByVal p_strType1 As String, ByVal p_dblVal1 As Double)
        ' Only cash and one payment pair are filled; the rest are empty or zero. For bill B, 0
        ' cash plus 35 by 信用卡 against 36 due leaves 1 as rounding in the reports.
        Assert.True(RunCommSql("EXECUTE TCP_SaveReckonAll '" & p_strBill & "','管理员'," & p_dblCash & ",'',0,'',0,'" & p_strType1 & "'," & p_dblVal1 &
                               ",'',0,'',0,'',0,'',0,'','',0", True, False, False))
    End Sub

    Private Sub MoveBack(ByVal p_strBill As String, ByVal p_datReckon As Date)
        ' Trade time is set 50 minutes before reckon time. For bill A, Day1 12:30 gives 11:40, the
        ' time the list tests expect.
        For Each p_strSql In {"UPDATE TCP_Bill_Inform SET TradeTime=@p1,ReckonTime=@p2 WHERE Bill_No=@p0",
                              "UPDATE TCP_Bill_Item SET TradeTime=@p1 WHERE Bill_No=@p0",
                              "UPDATE TCP_Bill_PayFor SET TradeTime=@p2 WHERE Bill_No=@p0",
                              "UPDATE TCP_Item_Delete_List SET TradeTime=@p1,DelTime=@p1 WHERE Bill_No=@p0",
                              "UPDATE TCP_Item_Free_List SET TradeTime=@p1,FreeTime=@p1 WHERE Bill_No=@p0"}
            ' Parameters are @p0 = bill, @p1 = trade time, @p2 = reckon time, shared by all five
            ' updates.
            Assert.True(RunCommSql(p_strSql, True, False, False, p_strBill, p_datReckon.AddMinutes(-50), p_datReckon))
        Next
    End Sub

    ''' <summary>
    ''' Signs in as the administrator; the first call makes the bills.
    ''' A: Day1 12:30, V03, 午市, 4 guests, 张丽: 2 宫保鸡丁 76, 拍黄瓜 18 given free, 3 可乐 with 1 returned = 12; cash 88.
    ''' B: Day2 19:10, K05, 晚市, 2 guests, 王强: 鱼香肉丝 32, 2 米饭 4; 信用卡 35 (1 rounded off).
    ''' C: Day2 12:05, V03, 午市, 3 guests, 张丽: 宫保鸡丁 38, 2 啤酒 20; cash 58.
    ''' </summary>
    Public Sub Make()
        ' Sign-in runs on every call, so each test starts signed in as the administrator even when
        ' the bills already exist.
        Assert.True(Program.SignIn())
        If BillA IsNot Nothing Then Exit Sub
        Ui.Run(Sub()
                   Dim p_strA = OpenBill("V03", "午市", 4, "张丽")
                   Assert.True(SaveItemToBill(p_strA, "0201", "宫保鸡丁", 38, 2, ""))
                   Assert.True(SaveItemToBill(p_strA, "0101", "拍黄瓜", 18, 1, ""))
                   ' Three cola at 6 each; one is returned below, leaving 2 worth 12.
                   Assert.True(SaveItemToBill(p_strA, "0301", "可乐", 6, 3, ""))
                   ' frmItemDelete.vb and frmBillEdit.ItemEdit.vb
                   Assert.True(RunCommSql("EXECUTE TCP_BillDeleteItem " & LineNo(p_strA, "0301") & ",0,1,'管理员','点错菜'", True, False, False))
                   ' After the return and this free call, bill A owes 2 × 38 = 76 plus 12 for
                   ' cola, which is 88, paid in cash by Settle.
                   Assert.True(RunCommSql("EXECUTE TCP_BillFreeItem " & LineNo(p_strA, "0101") & ",'管理员','老顾客赠送'", True, False, False))
                   Settle(p_strA, 88, "", 0)
                   Dim p_strB = OpenBill("K05", "晚市", 2, "王强")
                   Assert.True(SaveItemToBill(p_strB, "0202", "鱼香肉丝", 32, 1, ""))
                   Assert.True(SaveItemToBill(p_strB, "0401", "米饭", 2, 2, ""))
                   ' Bill B owes 32 + 2 × 2 = 36 and is paid 35 by card with no cash.
                   Settle(p_strB, 0, "信用卡", 35)
                   Dim p_strC = OpenBill("V03", "午市", 3, "张丽")
                   Assert.True(SaveItemToBill(p_strC, "0201", "宫保鸡丁", 38, 1, ""))
                   Assert.True(SaveItemToBill(p_strC, "0302", "啤酒", 10, 2, ""))
                   ' Bill C owes 38 + 2 × 10 = 58 in cash. The three bills total 182 due and 181
                   ' received.
                   Settle(p_strC, 58, "", 0)
                   ' Times are moved after settling, so the reports see past trade and reckon
                   ' times instead of the moment the bills were made.
                   MoveBack(p_strA, Day1.AddHours(12.5))
                   MoveBack(p_strB, Day2.AddHours(19).AddMinutes(10))
                   MoveBack(p_strC, Day2.AddHours(12).AddMinutes(5))
                   BillA = p_strA
               End Sub)
    End Sub

    ''' <summary>Shows the report as frmMain.ShowForm creates it, lets its first refresh run, then sets the range Day1..Day2.</summary>
    Public Function Open(Of T As {Form, New})(ByVal p_strStart As String, ByVal p_strEnd As String) As T
        Dim p_frm As T = Nothing
        Ui.Run(Sub()
                   p_frm = New T
                   p_frm.Show()
                   ' Lets the form's first refresh, on its default range, finish before the range
                   ' is changed.
                   Ui.Pump(300)
                   Dim p_flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   ' The pickers are read through reflection as non-public instance properties, by
                   ' the names the caller passes.
                   CType(GetType(T).GetProperty(p_strStart, p_flags).GetValue(p_frm), DateTimePicker).Value = Day1
                   ' Day2 plus 23.9999 hours is about 23:59:59.6, so the whole of Day2 is in
                   ' range. The query is not rerun here; callers press the query button.
                   CType(GetType(T).GetProperty(p_strEnd, p_flags).GetValue(p_frm), DateTimePicker).Value = Day2.AddHours(23.9999)
               End Sub)
        Return p_frm
    End Function

    Public Function Rows(ByVal p_lv As ListView) As List(Of String)
        Dim p_list As List(Of String) = Nothing
        ' Each row becomes its trimmed cell texts joined by "|", so empty cells appear as "||" in
        ' the expected strings.
        Ui.Run(Sub() p_list = p_lv.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text.Trim()))).ToList())
        Return p_list
    End Function

    Public Sub Click(ByVal p_btn As Button)
        Ui.Run(Sub()
                   p_btn.PerformClick()
                   ' A short pump lets work posted by the click run before the caller reads the
                   ' form.
                   Ui.Pump(100)
               End Sub)
    End Sub

    ''' <summary>Presses the report's print button, prints from frmListViewPrintSet and returns the text of the new PDF that holds the report's title.</summary>
    Public Function Print(ByVal p_btn As Button, Optional ByVal p_actSet As Action(Of frmListViewPrintSet) = Nothing) As String
        Dim p_strTitle As String = ""
        ' The form's title identifies the right PDF among other files in the output folder.
        Ui.Run(Sub() p_strTitle = p_btn.FindForm().Text)
        ' The start is one second back, so a PDF stamped in the same second as the press is not
        ' skipped.
        Dim p_datStart As Date = Date.Now.AddSeconds(-1)
        Dim p_sizes As New Dictionary(Of String, Long)
        ' The handler is set before the press that opens the dialog. It applies the caller's
        ' changes, then presses ButtonX2 to print.
        Ui.OnDialog(Of frmListViewPrintSet)(Sub(f)
                                                If p_actSet IsNot Nothing Then p_actSet(f)
                                                f.ButtonX2.PerformClick()
                                            End Sub)
        Ui.Run(Sub() p_btn.PerformClick())
        ' Polls every half second for up to 30 seconds and returns an empty string if no matching
        ' PDF appears.
        Dim p_datEnd As Date = Date.Now.AddSeconds(30)
        While Date.Now < p_datEnd
            Threading.Thread.Sleep(500)
            For Each p_strFile In IO.Directory.GetFiles(m_strPdfDir, "*.pdf").Where(Function(f) IO.File.GetLastWriteTime(f) >= p_datStart)
                ' a file is read once its size is the same at two looks
                Dim p_lngSize As Long = New IO.FileInfo(p_strFile).Length
                Dim p_lngLast As Long = -1
                ' For a file not seen before, TryGetValue leaves 0. That never equals a non-zero
                ' size, so no file is read on its first look.
                p_sizes.TryGetValue(p_strFile, p_lngLast)
                p_sizes(p_strFile) = p_lngSize
                If p_lngSize = 0 OrElse p_lngSize <> p_lngLast Then Continue For
                Dim p_strText = PdfText(p_strFile)
                ' Only a PDF whose text contains the report title is returned.
                If p_strText.Contains(p_strTitle) Then Return p_strText
                ' A file without the title is marked -2. The next look overwrites the mark, so the
                ' file needs two more equal sizes before it is read again.
                p_sizes(p_strFile) = -2
            Next
        End While
        Return ""
    End Function

    Private Function PdfText(ByVal p_strFile As String) As String
        ' -layout keeps the columns aligned, which whitespace patterns such as 热菜\s+146 rely on.
        ' The "-" argument sends the text to standard output.
        Dim p_info As New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & p_strFile & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        p_info.StandardOutputEncoding = Text.Encoding.UTF8
        Using p_proc = Diagnostics.Process.Start(p_info)
            ' Output is read fully before WaitForExit, so a full output pipe cannot hold up the
            ' child process.
            Dim p_strText = p_proc.StandardOutput.ReadToEnd()
            p_proc.WaitForExit()
            Return p_strText
        End Using
    End Function

    Public Sub Close(ByVal p_frm As Form)
        Ui.Run(Sub() p_frm.Close())
    End Sub

    ''' <summary>The chart's points as label=value (the chart stand-in keeps them in Friend fields).</summary>
    Public Function ChartPoints(ByVal p_chart As System.Windows.Forms.DataVisualization.Charting.Chart) As List(Of String)
        Dim p_flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim p_list As List(Of String) = Nothing
        ' Reads each point's XValue and YValue fields through reflection and joins them as
        ' label=value, for example 12点钟=146.
        Ui.Run(Sub() p_list = p_chart.Series(0).Points.Cast(Of Object)().Select(Function(p) p.GetType().GetField("XValue", p_flags).GetValue(p).ToString & "=" &
                                                                                                 p.GetType().GetField("YValue", p_flags).GetValue(p).ToString).ToList())
        Return p_list
    End Function
End Module

Public Class ReportTests

    <Fact>
    Public Sub DepartSummaryOpensFromTheMenuAndShowsTypesPayMethodsAndShifts()
        ReportBills.Make()
        Dim p_rows As List(Of String) = Nothing
        Ui.Run(Sub()
                   ' All three dialog handlers are registered before the main form is created and
                   ' the menu is used, since those steps bring the dialogs up.
                   Ui.OnDialog(Of frmLogin)(Sub(f)
                                                ' The combo text is the user number and name; the
                                                ' password matches SignIn's default.
                                                f.ComboUser.Text = "001 管理员"
                                                f.TextPswd.Text = "123"
                                                f.ButtonOK.PerformClick()
                                            End Sub)
                   Ui.OnDialog(Of frmRunNameSel)(Sub(f) Ui.Raise(f.PView.Controls(0), "OnDoubleClick"))
                   Ui.OnDialog(Of frmReportDepartHZ)(Sub(f)
                                                         ' The report is driven entirely inside its handler
                                                         ' and closed in Finally, so the rows are captured
                                                         ' before it goes away.
                                                         Try
                                                             Ui.Pump(200)
                                                             f.DateTime1.Value = Day1
                                                             f.DateTime2.Value = Day2.AddHours(23.9999)
                                                             f.Button1.PerformClick()
                                                             p_rows = f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text.Trim()))).ToList()
                                                         Finally
                                                             f.Close()
                                                         End Try
                                                     End Sub)
                   Main = New frmMain
                   Main.Show()
                   ' The 报表 menu is found by its text, and the report item by its key, which is
                   ' the form's name.
                   Dim p_menu = CType(Main.MenuStrip1.Items.Cast(Of ToolStripItem)().First(Function(m) m.Text = "报表"), ToolStripMenuItem)
                   p_menu.DropDownItems("frmReportDepartHZ").PerformClick()
                   Main.Hide()
               End Sub)
        ' Cold dishes have no sales; one 拍黄瓜 worth 18 was given free.
        Assert.Contains("2|凉菜|0|0|0|1|18|1", p_rows)
        ' Hot dishes: 76 + 32 + 38 = 146 over 4 portions. Drinks: 12 + 20 = 32 over 4.
        Assert.Contains("3|热菜|146|146|0|4|0|0", p_rows)
        Assert.Contains("4|酒水饮料|32|32|0|4|0|0", p_rows)
        Assert.Contains("∑合计|182|182|0|11|18|1", p_rows)
        ' 182 due less 1 rounded off gives 181 received over 3 bills.
        Assert.Contains("∑汇总|182|182|0|1|181|3", p_rows)
        Assert.Contains("1|信用卡|35|||||", p_rows)
        ' Cash is 88 + 58 = 146; card is bill B's 35.
        Assert.Contains("2|现金|146|||||", p_rows)
        Assert.Contains("1|午市|146|146|0|0|146|2", p_rows)
        Assert.Contains("2|晚市|36|36|0|1|35|1", p_rows)
        ' 9 guests = 4 + 2 + 3.
        Assert.Contains("∑总人数：9 人||折后总额：|182||实收金额：|181", p_rows)
    End Sub

    <Fact>
    Public Sub DepartSummaryPrintsToThePdfPrinter()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportDepartHZ)("DateTime1", "DateTime2")
        Click(p_frm.Button1)
        Dim p_strText = Print(p_frm.Button5)
        Close(p_frm)
        ' The printed header carries the start date as yyyy-MM-dd.
        Assert.Contains("日期:" & Day1.ToString("yyyy-MM-dd"), p_strText)
        Assert.Matches("热菜\s+146\s+146\s+0\s+4", p_strText)
    End Sub

    <Fact>
    Public Sub ItemStatisticsShowTypesItemsBillsAndRanking()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportItemTJ)("DateTime1", "DateTime2")
        Click(p_frm.Button1)
        Dim p_byType = Rows(p_frm.ListView1)
        ' Each tab has its own list; the tab is selected before its rows are read.
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 1)
        Dim p_byItem = Rows(p_frm.ListView2)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 2)
        Dim p_byBill = Rows(p_frm.ListView3)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 3)
        Dim p_ranking = Rows(p_frm.ListView4)
        Dim p_strText = Print(p_frm.Button5)
        Close(p_frm)
        ' Staples: 2 米饭 at 2 = 4. Cold dishes count the free 拍黄瓜 as quantity 1 with no sales.
        ' Totals are 11 items and 182.
        Assert.Equal({"中餐厅|主食|2|4|0|4", "中餐厅|凉菜|1|0|0|0", "中餐厅|热菜|4|146|0|146", "中餐厅|酒水饮料|4|32|0|32", "合计: 4 条||11|182|0|182"}, p_byType)
        Assert.Contains("中餐厅|宫保鸡丁|热菜|份|3|114|0|114", p_byItem)
        Assert.Contains("中餐厅|可乐|酒水饮料|瓶|2|12|0|12", p_byItem)
        ' Cola shows quantity 2 after the return, with bill A's trade time of 11:40 set by
        ' MoveBack.
        Assert.Contains("0301|可乐|酒水饮料|瓶|6|2|12|0|12|" & BillA & "|V03|" & Day1.AddHours(11).AddMinutes(40).ToString("yyyy-MM-dd HH:mm") & "|管理员|中餐厅", p_byBill)
        ' 宫保鸡丁 ranks first with 3 portions and 114.
        Assert.Equal("0201|宫保鸡丁|热菜|份|38|3|114|0|114|中餐厅", p_ranking(0))
        Assert.Equal("合计:|6 条||||11|182|0|182|", p_ranking.Last())
        Assert.Matches("宫保鸡丁\s+热菜\s+份\s+38\s+3\s+114", p_strText)
    End Sub

    <Fact>
    Public Sub GrossMarginByItemAndType()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportItemCost)("DateTime1", "DateTime2")
        Click(p_frm.Button1)
        Dim p_byItem = Rows(p_frm.ListView1)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 1)
        Dim p_byType = Rows(p_frm.ListView2)
        Dim p_strText = Print(p_frm.Button5)
        Close(p_frm)
        ' Margin 114 − 42 = 72, and 72 / 114 = 63.16%.
        Assert.Contains("0201|宫保鸡丁|热菜|份|3|114|0|114|42|72|63.16%", p_byItem)
        ' A free item costing 5 has margin −5 and shows 0%, since it has no sales.
        Assert.Contains("0101|拍黄瓜|凉菜|份|1|0|0|0|5|-5|0%", p_byItem)
        ' 182 − 72 = 110, and 110 / 182 = 60.44%.
        Assert.Contains("合计:|6 条|||11|182|0|182|72|110|60.44%", p_byItem)
        Assert.Contains("热菜|4|146|0|146|54|92|63.01%", p_byType)
        Assert.Contains("合计: 4 条|11|182|0|182|72|110|60.44%", p_byType)
        Assert.Matches("热菜\s+4\s+146\s+0\s+146\s+54\s+92", p_strText)
    End Sub

    <Fact>
    Public Sub ReturnedAndFreeItemsAreListed()
        ReportBills.Make()
        Dim p_strWhen As String = Day1.AddHours(11).AddMinutes(40).ToString("yyyy-MM-dd HH:mm")
        Dim p_frmDel = Open(Of frmReportItemDeleteList)("DateTime1", "DateTime2")
        Click(p_frmDel.Button1)
        Dim p_deleted = Rows(p_frmDel.ListView1)
        Dim p_strDel = Print(p_frmDel.Button5)
        Close(p_frmDel)
        Dim p_frmFree = Open(Of frmReportItemFreeList)("DateTime1", "DateTime2")
        Click(p_frmFree.Button1)
        Dim p_free = Rows(p_frmFree.ListView1)
        Dim p_strFree = Print(p_frmFree.Button5)
        Close(p_frmFree)
        ' Returned line: 3 cola at 6 make 18 before 1 is returned; it is marked 删除 with the reason
        ' given.
        Assert.Equal({p_strWhen & "|管理员|" & BillA & "|V03|午市|" & p_strWhen & "|管理员|0301|可乐|酒水饮料|瓶|6|3|18|1|删除|点错菜",
                      "合计: 1 条||||||||||||3|18|1||"}, p_deleted)
        Assert.Equal({p_strWhen & "|管理员|" & BillA & "|V03|午市|" & p_strWhen & "|管理员|0101|拍黄瓜|凉菜|份|18|1|18|老顾客赠送",
                      "合计: 1 条||||||||||||1|18"}, p_free)
        Assert.Contains("点错菜", p_strDel)
        Assert.Contains("老顾客赠送", p_strFree)
    End Sub

    <Fact>
    Public Sub TableStatisticsPerTable()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportTableTJ)("DateTime1", "DateTime2")
        Click(p_frm.Button1)
        Dim p_rows = Rows(p_frm.ListView1)
        Dim p_strText = Print(p_frm.Button5)
        ' Open bills: one row per table with its guests, not its item count.
        Ui.Run(Sub()
                   ' K04 stays open: 4 guests, 2 cola and 1 rice make 3 items and 2 × 6 + 2 = 14.
                   Dim p_strBill = OpenBill("K04", "午市", 4, "张丽")
                   Assert.True(SaveItemToBill(p_strBill, "0301", "可乐", 6, 2, ""))
                   Assert.True(SaveItemToBill(p_strBill, "0401", "米饭", 2, 1, ""))
                   ' The state filter and table number narrow the second query to the open K04
                   ' bill.
                   p_frm.ComboBox3.Text = "未结账"
                   p_frm.TextBox1.Text = "K04"
               End Sub)
        Click(p_frm.Button1)
        Dim p_rowsOpen = Rows(p_frm.ListView1)
        Close(p_frm)
        ' V03 has bills A and C: 4 + 3 = 7 guests, 5 + 3 = 8 items, 146 / 7 = 20.86 per guest.
        ' K05: 35 / 2 = 17.5. Total: 181 / 9 = 20.11.
        Assert.Equal({"V03|梅花厅|2|7|8|146|0|146|0|146|20.86", "K05|快餐5|1|2|3|36|0|36|1|35|17.5", "合计:||3|9|11|182|0|182|1|181|20.11"}, p_rows)
        Assert.StartsWith("K04|快餐4|1|4|3|14", p_rowsOpen(0))
        Assert.Matches("梅花厅\s+2\s+7\s+8\s+146", p_strText)
    End Sub

    <Fact>
    Public Sub WaiterCommissionOnAllFourTabs()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportSaleTC)("DateTime1", "DateTime2")
        Click(p_frm.Button1)
        Dim p_detail = Rows(p_frm.ListView1)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 1)
        Dim p_byItem = Rows(p_frm.ListView2)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 2)
        Dim p_byWaiter = Rows(p_frm.ListView3)
        Ui.Run(Sub() p_frm.TabControl1.SelectedTabIndex = 3)
        Dim p_byBill = Rows(p_frm.ListView4)
        Dim p_strText = Print(p_frm.Button5)
        Close(p_frm)
        ' Bill A's 2 宫保鸡丁 earn 4 commission, 2 per portion, so the 3 portions in all earn 6.
        Assert.Contains(BillA & "|V03|张丽|" & Day1.AddHours(11).AddMinutes(40).ToString("yyyy-MM-dd HH:mm") & "|0201|宫保鸡丁|热菜|份|38|2|76|0|76|4|中餐厅", p_detail)
        Assert.Equal("合计: 7 条|||||||||11|182|0|182|6|", p_detail.Last())
        Assert.Contains("张丽|0201|宫保鸡丁|热菜|份|38|3|114|0|114|6|中餐厅", p_byItem)
        ' The last columns are received per guest and per bill: 146 / 7 = 20.86 and 146 / 2 = 73.
        ' Totals: 181 / 9 = 20.11 and 181 / 3 = 60.33.
        Assert.Equal({"张丽|2|7|8|146|0|146|0|146|6|20.86|73|中餐厅", "王强|1|2|3|36|0|36|1|35|0|17.5|35|中餐厅",
                      "合计:|3|9|11|182|0|182|1|181|6|20.11|60.33|"}, p_byWaiter)
        ' Three bill rows plus the total; row 1 is bill B with its card payment.
        Assert.Equal(4, p_byBill.Count)
        Assert.Contains("王强|", p_byBill(1))
        Assert.EndsWith("|3|36|0|36|1|35|0|中餐厅|信用卡:35.00", p_byBill(1))
        Assert.Equal("合计:|||||11|182|0|182|1|181|6||", p_byBill.Last())
        Assert.Matches("信用卡", p_strText)
    End Sub

    ''' <summary>
    ''' Indexed by DayOfWeek, whose 0 is Sunday.
    ''' </summary>
    Private Shared ReadOnly m_strWeekDays() As String = {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}

    <Fact>
    Public Sub GuestFlowByHourWeekdayDayAndMonthWithChart()
        ReportBills.Make()
        Dim p_frm = Open(Of frmReportFlow)("DateTime1", "DateTime2")
        Click(p_frm.ButtonX1)
        Dim p_byHour = Rows(p_frm.ListView1)
        Dim p_chart = ChartPoints(p_frm.Chart1)
        Dim p_byMode As New List(Of List(Of String))
        ' Modes 1 to 3 give the weekday, day and month views; the rows read above are the form's
        ' default hourly view.
        For p_intMode = 1 To 3
            Ui.Run(Sub() p_frm.ComboBox3.SelectedIndex = p_intMode)
            Click(p_frm.ButtonX1)
            p_byMode.Add(Rows(p_frm.ListView1))
        Next
        Dim p_strText = Print(p_frm.ButtonX2)
        Close(p_frm)
        ' Hour 12 holds bills A and C: 146 over 7 guests, 73 per bill, 3.5 guests per bill. The
        ' total row adds the averages: 20.86 + 17.5 = 38.36.
        Assert.Equal({"12点钟|2|7|146|146|0|146|20.86|73|3.5", "19点钟|1|2|36|36|1|35|17.5|35|2", "合计:|3|9|182|182|1|181|38.36|108|5.5"}, p_byHour)
        Assert.Equal({"12点钟=146", "19点钟=35"}, p_chart)
        Assert.Contains(m_strWeekDays(Day1.DayOfWeek) & "|1|4|88|88|0|88|22|88|4", p_byMode(0))
        ' Day2 holds bills B and C: 94 due, 93 received, 93 / 5 = 18.6 per guest.
        Assert.Contains(m_strWeekDays(Day2.DayOfWeek) & "|2|5|94|94|1|93|18.6|46.5|2.5", p_byMode(0))
        Assert.Equal({"月" & Day1.ToString("dd") & "天|1|4|88|88|0|88|22|88|4", "月" & Day2.ToString("dd") & "天|2|5|94|94|1|93|18.6|46.5|2.5"}, p_byMode(1).Take(2))
        ' Day1 and Day2 may fall in different months, so the month row is checked only when they
        ' share one.
        If Day1.Month = Day2.Month Then Assert.Equal(Day2.ToString("MM") & "月|3|9|182|182|1|181|20.11|60.33|3", p_byMode(2)(0))
        Assert.Contains("182", p_strText)
    End Sub

    <Fact>
    Public Sub MonthAndYearReportsWithCharts()
        ReportBills.Make()
        Dim p_frmMonth = Open(Of frmReportMonth)("DateTime1", "DateTime2")
        Click(p_frmMonth.ButtonX1)
        Dim p_days = Rows(p_frmMonth.ListView1)
        Dim p_dayChart = ChartPoints(p_frmMonth.Chart1)
        Dim p_strMonth = Print(p_frmMonth.ButtonX2)
        Close(p_frmMonth)
        Dim p_frmYear = Open(Of frmReportYear)("DateTime1", "DateTime2")
        Click(p_frmYear.ButtonX1)
        Dim p_months = Rows(p_frmYear.ListView1)
        Dim p_monthChart = ChartPoints(p_frmYear.Chart1)
        Dim p_strYear = Print(p_frmYear.ButtonX2)
        Close(p_frmYear)
        Assert.Equal({Day1.ToString("yyyy-MM-dd") & "|1|4|88|88|0|88|22|88|4", Day2.ToString("yyyy-MM-dd") & "|2|5|94|94|1|93|18.6|46.5|2.5",
                      "合计:|3|9|182|182|1|181|40.6|134.5|6.5"}, p_days)
        ' The day chart plots received amounts: 88 and 93.
        Assert.Equal({Day1.ToString("yyyy-MM-dd") & "=88", Day2.ToString("yyyy-MM-dd") & "=93"}, p_dayChart)
        If Day1.Month = Day2.Month Then
            Assert.Equal({Day2.ToString("yyyy-MM") & "月|3|9|182|182|1|181|20.11|60.33|3", "合计:|3|9|182|182|1|181|20.11|60.33|3"}, p_months)
            Assert.Equal({Day2.ToString("yyyy-MM") & "月=181"}, p_monthChart)
        End If
        Assert.Contains("93", p_strMonth)
        Assert.Contains("181", p_strYear)
    End Sub

    ''' <summary>
    ''' The ten report forms whose start picker the cashier test checks.
    ''' </summary>
    Private Shared ReadOnly m_strReports() As String = {"frmReportDepartHZ", "frmReportItemTJ", "frmReportItemCost", "frmReportItemDeleteList", "frmReportItemFreeList",
                                                        "frmReportTableTJ", "frmReportSaleTC", "frmReportFlow", "frmReportMonth", "frmReportYear"}

    ' A cashier (report days 31, no long range) cannot start a report before the server day less 30 days; the administrator can.
    <Fact>
    Public Sub ReportStartIsHeldAtTheServerDayUnlessTheUserMayLookFurther()
        Dim p_starts As New List(Of String)
        ' The cashier signs in first. The extra starred entry marks where the administrator takes
        ' over for one more department summary.
        Assert.True(Program.SignIn("002", "456"))
        Try
            Ui.Run(Sub()
                       For Each p_strName In m_strReports.Concat({"*frmReportDepartHZ"})
                           If p_strName = "*frmReportDepartHZ" Then
                               Assert.True(Program.SignIn())
                               p_strName = "frmReportDepartHZ"
                           End If
                           Dim p_frm = CType(Activator.CreateInstance(Type.GetType("TDepartPos." & p_strName & ", TDepartPos")), Form)
                           p_frm.Show()
                           Dim p_dtp = CType(p_frm.GetType().GetProperty("DateTime1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p_frm), DateTimePicker)
                           ' Forty days back at 09:00. For the cashier the form moves the date to
                           ' 30 days back and keeps the time.
                           p_dtp.Value = Today.AddDays(-40).AddHours(9)
                           p_starts.Add(p_strName & " " & p_dtp.Value.ToString("yyyy-MM-dd HH:mm"))
                           p_frm.Close()
                       Next
                   End Sub)
        Finally
            ' Signs back in as the administrator, so later tests do not run as the cashier.
            Assert.True(Program.SignIn())
        End Try
        Assert.Equal(m_strReports.Select(Function(n) n & " " & Today.AddDays(-30).ToString("yyyy-MM-dd") & " 09:00").
                     Concat({"frmReportDepartHZ " & Today.AddDays(-40).ToString("yyyy-MM-dd") & " 09:00"}), p_starts)
    End Sub

    ' The layout saved in frmListViewPrintSet makes the headers clickable, a click sorts, and
    ' a new copy of the form (as after a restart) reads the layout back from TDepartPosReport.ini
    ' beside the program (under the test runner: the runner's folder).
    <Fact>
    Public Sub ListLayoutIsSavedSortsOnAColumnClickAndComesBackAfterRestart()
        ReportBills.Make()
        Dim p_strIni As String = ""
        ' The ini file sits beside the program, so its path comes from Application.StartupPath,
        ' read on the UI thread.
        Ui.Run(Sub() p_strIni = IO.Path.Combine(Application.StartupPath, "TDepartPosReport.ini"))
        Try
            ' Starts with no saved layout, so the headers begin non-clickable.
            DropLayout(p_strIni)
            Dim p_frm = Open(Of frmReportTableTJ)("DateTime1", "DateTime2")
            Click(p_frm.Button1)
            Dim p_blnBefore As Boolean = (p_frm.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable)
            ' With the second entry selected, 150 is set and the fifth entry is unchecked;
            ' ButtonX7 then saves. The asserted widths are 150 and 0, and the PDF lacks 项目数量.
            Dim p_strText = Print(p_frm.Button5, Sub(f)
                                                     f.ListView1.Items(1).Selected = True
                                                     f.NumericUpDown1.Value = 150
                                                     f.ListView1.Items(4).Checked = False
                                                     f.ButtonX7.PerformClick()
                                                 End Sub)
            Dim p_layout As String = ""
            Ui.Run(Sub() p_layout = p_frm.ListView1.HeaderStyle.ToString & " " & p_frm.ListView1.Columns(1).Width & " " & p_frm.ListView1.Columns(4).Width)
            ' Column 5 holds the amount. The first click orders 182, 146, 36 from high to low; the
            ' second click reverses the order.
            Ui.Run(Sub() Ui.Raise(p_frm.ListView1, "OnColumnClick", New ColumnClickEventArgs(5)))
            Dim p_down = Rows(p_frm.ListView1).Select(Function(r) r.Split("|"c)(0)).ToList()
            Ui.Run(Sub() Ui.Raise(p_frm.ListView1, "OnColumnClick", New ColumnClickEventArgs(5)))
            Dim p_up = Rows(p_frm.ListView1).Select(Function(r) r.Split("|"c)(0)).ToList()
            Close(p_frm)
            ' A fresh form has only the ini file to get its layout from.
            Dim p_frmAgain = Open(Of frmReportTableTJ)("DateTime1", "DateTime2")
            Dim p_again As String = ""
            Ui.Run(Sub() p_again = p_frmAgain.ListView1.HeaderStyle.ToString & " " & p_frmAgain.ListView1.Columns(1).Width & " " & p_frmAgain.ListView1.Columns(4).Width)
            Close(p_frmAgain)
            Assert.False(p_blnBefore)
            Assert.Matches("梅花厅\s+2\s+7\s+146", p_strText)
            Assert.DoesNotContain("项目数量", p_strText)
            Assert.Equal("Clickable 150 0", p_layout)
            Assert.Equal({"合计:", "V03", "K05"}, p_down)
            Assert.Equal({"K05", "V03", "合计:"}, p_up)
            Assert.Contains("frmReportTableTJListView1=", IO.File.ReadAllText(p_strIni))
            Assert.Equal("Clickable 150 0", p_again)
        Finally
            DropLayout(p_strIni)
        End Try
    End Sub

    ' Removes this test's key from the file (other lists may keep theirs there); an emptied file goes.
    Private Sub DropLayout(ByVal p_strIni As String)
        ' Removes only this test's key lines. If nothing but blanks and the [ReportConfig] header
        ' remains, the file is deleted.
        If Not IO.File.Exists(p_strIni) Then Exit Sub
        Dim p_lines = IO.File.ReadAllLines(p_strIni).Where(Function(l) Not l.StartsWith("frmReportTableTJListView1=")).ToArray()
        If p_lines.All(Function(l) l.Trim() = "" OrElse l.Trim() = "[ReportConfig]") Then IO.File.Delete(p_strIni) Else IO.File.WriteAllLines(p_strIni, p_lines)
    End Sub
End Class
