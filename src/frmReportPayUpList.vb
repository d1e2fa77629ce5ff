' Lists records from TCP_PayUp_List for a date range, a department and an audit status, and adds a
' totals row for the ten amount columns. From this list the user can print, edit, view or delete a
' record. Load fills the filters and starts TimerRF. Its first tick switches the timer off and
' calls RefreshReport, which builds the SQL, fills ListView1 and restores the selected row. The
' edit, view and delete handlers read the selected row by fixed sub-item index and by Tag. The
' column order written by RefreshReport therefore has to stay in step with them. The query text
' and result set are held in the shared sqlstr and mds variables.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Class frmReportPayUpList
    ''' <summary>
    ''' Escape only closes the form through Button6 while that button is enabled, so the keyboard
    ''' follows the same rule as the mouse. Errors are cleared so a key press never raises.
    ''' </summary>
    Private Sub frmReportPayUpList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHandler
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Button6.Enabled = True Then
                Button6_Click(sender, e)
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub frmReportPayUpList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化
        DateTime1.Value = Today
        ' AddHours(23.9999) puts the end picker at about 23:59:59.64 of today (0.9999 h is 59 min
        ' 59.64 s). RefreshReport uses only its date part and adds its own 23:59:59.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' InitBasic has to fill ComboBox1 before the timer fires, because RefreshReport reads
        ' ComboBox1.Text as the status filter.
        Call InitBasic()
        Call LoadDepartCombox(ComboDepart, False)
        '设置定时器
        TimerRF.Enabled = True
        ' The saved column configuration decides whether headers are clickable. Clickable headers
        ' are what make ListView1_ColumnClick sorting reachable.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo ErrorHandler
        ' The timer is switched off before the query, so it acts as a one-shot and a slow load
        ' cannot be started again by another tick.
        TimerRF.Enabled = False
        Call RefreshReport()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches both group boxes to the client width and lets GroupBox2 fill from its top to the
    ''' bottom of the form. The list is inset by 4 px in width and 10 px in height. Any error is
    ''' cleared, so resizing never raises.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub frmReportPayUpList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills the audit-status filter with three choices and defaults it to 未审核, so the first report
    ''' shows only unchecked records. The wait message is closed on both the normal path and the
    ''' error path.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrorHandler
        '设置状态等待对话框
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未审核")
        ComboBox1.Items.Add("已审核")
        ComboBox1.Text = "未审核"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandler:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database using the current filters. It applies the permission
    ''' for the delete button and keeps the same row index selected when that index still exists.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo ErrorHandler

        Dim i As Integer, m As Long
        Dim itmX As System.Windows.Forms.ListViewItem
        Dim lngCount As Long
        Dim dtmOpDateTime, dtmTemp As Date
        Dim strChainNo, strTemp As String
        Dim fltValue, fltTotal() As Double
        ' The array has ten slots, one per amount column: index 0 is Cash through 8 Other, and 9
        ' is Sum. They are zeroed again before each load.
        ReDim fltTotal(9)

        ' When m_blnUsedReportCalcFlag is set, the status filter is forced to 未审核 and hidden
        ' together with its label, so only unchecked records can be listed.
        If main_ParamList.m_blnUsedReportCalcFlag Then
            ComboBox1.Text = "未审核"
            ComboBox1.Enabled = False
            ComboBox1.Visible = False
            Label1.Visible = False
        Else
            ComboBox1.Enabled = True
            ComboBox1.Visible = True
            Label1.Visible = True
        End If
        '获取选择的部门编号
        If ComboDepart.Enabled = False Then
            ' A disabled department combo means the department is fixed by the global selection
            ' instead of by the user's choice.
            strChainNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strChainNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        ' Button4 (delete) is only enabled when the user holds the men_bar1206 right.
        If GetUserLimits("men_bar1206") Then
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If
        ' Only the row position is remembered, not the record. After a reload the same index is
        ' selected, even if a different record now sits there.
        i = 0
        If ListView1.SelectedItems.Count > 0 Then '检查是否已有选择的记录
            i = ListView1.SelectedItems(0).Index
        End If

        '清除列表
        ListView1.Sorting = SortOrder.None
        ' Sorting is set to None before the clear, so the new items keep the query order of ListNo
        ' DESC.
        ListView1.Items.Clear()
        For lngCount = 0 To 9
            fltTotal(lngCount) = 0.0
        Next
        '生成查询串
        sqlstr = "SELECT a.* FROM TCP_PayUp_List a,TCP_Depart_Inform b WHERE a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And a.DListNo=b.ListNo"
        ' A department number of "0" means every department of the selected chain, matched through
        ' TCP_Depart_Inform. Any other value is placed into the SQL unquoted as the DListNo.
        If strChainNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strChainNo
        End If
        strTemp = Trim(ComboBox1.Text)
        ' For <所有> no CheckFlag condition is added, so both states are returned.
        If strTemp = "未审核" Then
            sqlstr = sqlstr & " And a.CheckFlag=0"
        ElseIf strTemp = "已审核" Then
            sqlstr = sqlstr & " And a.CheckFlag=1"
        End If
        sqlstr = sqlstr & " Order By a.ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        ' When no dataset comes back, the sub leaves before EventExitSub, so neither mds.Clear nor
        ' the selection restore runs.
        If mds Is Nothing Then
            Exit Sub
        End If
        If mds.Tables.Count <= 0 Then
            GoTo EventExitSub
        End If
        lngCount = mds.Tables(0).Rows.Count
        If lngCount > 0 Then
            ' lngCount becomes the last row index here. The totals row adds 1 back, so 3 rows give
            ' "合计: 3 条".
            lngCount = lngCount - 1
            For m = 0 To lngCount
                itmX = New System.Windows.Forms.ListViewItem
                ' Each record gets 16 cells. The text is the trade time, then sub-items 1 to 15:
                ' operator, start, end, status, Cash, Credit, VIP, Hang, Ticket, AliPay, WeiXin,
                ' BarCode, Other, Sum and Remarks. A null becomes a single space, so the indices
                ' used by Button2, Button3 and Button4 never shift.
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("TradeTime")) Then
                    dtmOpDateTime = CDate(mds.Tables(0).Rows(m).Item("TradeTime"))
                    itmX.Text = dtmOpDateTime.ToString("yyyy-MM-dd HH:mm")
                Else
                    itmX.Text = " "
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("TradeMan")) Then
                    itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("TradeMan"))))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("StartTime")) Then
                    dtmOpDateTime = CDate(mds.Tables(0).Rows(m).Item("StartTime"))
                    itmX.SubItems.Add(dtmOpDateTime.ToString("yyyy-MM-dd HH:mm:ss"))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("EndTime")) Then
                    dtmOpDateTime = CDate(mds.Tables(0).Rows(m).Item("EndTime"))
                    itmX.SubItems.Add(dtmOpDateTime.ToString("yyyy-MM-dd HH:mm:ss"))
                Else
                    itmX.SubItems.Add(" ")
                End If
                ' Any CheckFlag above 0 shows as 已审核. Null or 0 shows as 未审核, so a flag of 2 also
                ' counts as checked.
                strTemp = "未审核"
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("CheckFlag")) Then
                    If mds.Tables(0).Rows(m).Item("CheckFlag") > 0 Then
                        strTemp = "已审核"
                    End If
                End If
                itmX.SubItems.Add(strTemp)
                ' A null amount shows blank and adds nothing to its total. Values are shown with
                ' the default Double ToString of the current culture.
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Cash")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Cash"))
                    fltTotal(0) = fltTotal(0) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Credit")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Credit"))
                    fltTotal(1) = fltTotal(1) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_VIP")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_VIP"))
                    fltTotal(2) = fltTotal(2) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Hang")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Hang"))
                    fltTotal(3) = fltTotal(3) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Ticket")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Ticket"))
                    fltTotal(4) = fltTotal(4) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_AliPay")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_AliPay"))
                    fltTotal(5) = fltTotal(5) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_WeiXin")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_WeiXin"))
                    fltTotal(6) = fltTotal(6) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_BarCode")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_BarCode"))
                    fltTotal(7) = fltTotal(7) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Other")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Other"))
                    fltTotal(8) = fltTotal(8) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("PayUp_Sum")) Then
                    fltValue = CDbl(mds.Tables(0).Rows(m).Item("PayUp_Sum"))
                    fltTotal(9) = fltTotal(9) + fltValue
                    itmX.SubItems.Add(Trim(fltValue.ToString))
                Else
                    itmX.SubItems.Add(" ")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("Remarks")) Then
                    itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("Remarks"))))
                Else
                    itmX.SubItems.Add(" ")
                End If
                '设置记录编号
                itmX.Tag = Trim(mds.Tables(0).Rows(m).Item("ListNo").ToString)
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("CheckTime")) Then
                    dtmTemp = CDate(mds.Tables(0).Rows(m).Item("CheckTime"))
                    itmX.SubItems(1).Tag = dtmTemp.ToString("yyyy-MM-dd HH:mm:ss")
                Else
                    ' "1900-01-01" stands in for a missing check time so that CDate in
                    ' Button2_Click and Button3_Click can still parse the tag.
                    itmX.SubItems(1).Tag = "1900-01-01"
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("CheckMan")) Then
                    itmX.SubItems(2).Tag = Trim(CStr(mds.Tables(0).Rows(m).Item("CheckMan")))
                Else
                    itmX.SubItems(2).Tag = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(m).Item("DListNo")) Then
                    itmX.SubItems(3).Tag = Trim(mds.Tables(0).Rows(m).Item("DListNo").ToString)
                Else
                    itmX.SubItems(3).Tag = "0"
                End If
                ListView1.Items.Add(itmX)
            Next m
            '增加记录的合计
            itmX = New System.Windows.Forms.ListViewItem
            ' The totals row has blanks under the time, operator and period columns and under
            ' Remarks. It gets the same default tags as a record. The handlers recognise it by its
            ' "合计:" text prefix, not by its position.
            itmX.Text = "合计: " & Trim((lngCount + 1).ToString) & " 条"
            itmX.SubItems.Add(" ")
            itmX.SubItems.Add(" ")
            itmX.SubItems.Add(" ")
            itmX.SubItems.Add(" ")
            itmX.SubItems.Add(Trim(fltTotal(0).ToString))
            itmX.SubItems.Add(Trim(fltTotal(1).ToString))
            itmX.SubItems.Add(Trim(fltTotal(2).ToString))
            itmX.SubItems.Add(Trim(fltTotal(3).ToString))
            itmX.SubItems.Add(Trim(fltTotal(4).ToString))
            itmX.SubItems.Add(Trim(fltTotal(5).ToString))
            itmX.SubItems.Add(Trim(fltTotal(6).ToString))
            itmX.SubItems.Add(Trim(fltTotal(7).ToString))
            itmX.SubItems.Add(Trim(fltTotal(8).ToString))
            itmX.SubItems.Add(Trim(fltTotal(9).ToString))
            itmX.SubItems.Add(" ")
            itmX.SubItems(1).Tag = "1900-01-01"
            itmX.SubItems(2).Tag = ""
            itmX.SubItems(3).Tag = "0"
            itmX.BackColor = Color.Linen
            ' UseItemStyleForSubItems makes the Linen background cover the whole row, not just the
            ' first cell.
            itmX.UseItemStyleForSubItems = True
            ListView1.Items.Add(itmX)
        End If
EventExitSub:
        ' The shared dataset is emptied once the items are built. The saved index is only
        ' reselected if it still exists: with row 5 selected before and 3 records plus the totals
        ' row now, nothing is selected.
        mds.Clear() '释放资源
        If ListView1.Items.Count > i Then
            ListView1.Items(i).Selected = True
        End If
        itmX = Nothing
        Exit Sub
ErrorHandler:
        ' On any error the list stays as far as it was filled, and the error is discarded.
        itmX = Nothing
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        Dim lvwColumnSorter As clsListViewSort
        lvwColumnSorter = New clsListViewSort(e.Column)
        ' The comparer gets the order from before the toggle, and ListView1.Sorting flips between
        ' ascending and descending on each click. Assigning the comparer sorts the items once, and
        ' it is then detached. The totals row is sorted together with the records.
        lvwColumnSorter.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If lvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ListView1.ListViewItemSorter = lvwColumnSorter
        '强制刷新
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmE As New frmListViewPrintSet
        '初始化
        frmE.m_objListView = ListView1
        frmE.m_strReportTitle = Me.Text
        ' The print dialog receives the list itself, the form caption and a subtitle built from
        ' the pickers, the department and the status filter.
        frmE.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
            ",部门:" & Trim(ComboDepart.Text) & ",状态:" & Trim(ComboBox1.Text)
        frmE.ShowDialog()
        ' Only when the dialog saved a new column setup is the configuration read again and the
        ' header clickability reapplied.
        If frmE.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmE.Dispose()
        frmE = Nothing
    End Sub
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Unless long-range queries are allowed, the start date is held at
                ' m_datReportServerDay or later. An earlier choice is moved to that day and keeps
                ' its own time of day.
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmReportPayUpEdit for the selected record, filled from the cells by fixed index. The
    ''' totals row and an empty selection are ignored. The Sum cell (14) is not passed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim frmE As frmReportPayUpEdit
        Dim dtmS, dtmE, dtmOpTime As Date
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count <= 0 Then
                Exit Sub
            End If
            If Trim(ListView1.SelectedItems(0).Text).StartsWith("合计:", StringComparison.Ordinal) Then
                Exit Sub
            End If
            ' If the start or end cell holds the single-space placeholder, CDate raises and the
            ' handler ends without opening the dialog.
            dtmS = CDate(ListView1.SelectedItems(0).SubItems(2).Text)
            dtmE = CDate(ListView1.SelectedItems(0).SubItems(3).Text)
            ' This is the check time from sub-item 1's Tag, which is "1900-01-01" when the record
            ' has none.
            dtmOpTime = CDate(ListView1.SelectedItems(0).SubItems(1).Tag)
            frmE = New frmReportPayUpEdit
            frmE.m_blnIsNewFlag = False
            frmE.m_datStartTime = dtmS
            frmE.m_datEndTime = dtmE
            frmE.m_fltCashVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(5).Text)
            frmE.m_fltCreditVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(6).Text)
            frmE.m_fltVIPVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(7).Text)
            frmE.m_fltHangVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(8).Text)
            frmE.m_fltTicketVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(9).Text)
            frmE.m_fltAliPayVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(10).Text)
            frmE.m_fltWeiXinVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(11).Text)
            frmE.m_fltBarCodeVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(12).Text)
            frmE.m_fltOtherVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(13).Text)
            frmE.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
            frmE.m_strUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            frmE.m_datCheckTime = dtmOpTime
            ' The checked state is taken from the displayed status text, not read again from the
            ' database.
            If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "已审核" Then
                frmE.m_blnCheckFlag = True
            Else
                frmE.m_blnCheckFlag = False
            End If
            frmE.m_strCheckMan = Trim(CStr(ListView1.SelectedItems(0).SubItems(2).Tag))
            frmE.m_strRemarks = Trim(ListView1.SelectedItems(0).SubItems(15).Text)
            frmE.ShowDialog()
            ' The list is only reloaded when the dialog reports that it changed something.
            If frmE.m_blnUpdateFlag Then
                Call RefreshReport()
            End If
            frmE.Dispose()
            frmE = Nothing
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click on a row behaves like the edit button.
        Call Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens frmReportPayUp for the selected record (not new), passing ListNo, the period, the
    ''' operator and the department number from sub-item 3's Tag. The totals row is ignored. The
    ''' list is not reloaded afterwards.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrorHandler
        Dim frmE As frmReportPayUp
        Dim dtmS, dtmE, dtmOpTime As Date
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count <= 0 Then
                Exit Sub
            End If
            If Trim(ListView1.SelectedItems(0).Text).StartsWith("合计:", StringComparison.Ordinal) Then
                Exit Sub
            End If
            dtmS = CDate(ListView1.SelectedItems(0).SubItems(2).Text)
            dtmE = CDate(ListView1.SelectedItems(0).SubItems(3).Text)
            dtmOpTime = CDate(ListView1.SelectedItems(0).SubItems(1).Tag)
            frmE = New frmReportPayUp
            frmE.m_blnIsNewFlag = False
            frmE.m_strDefListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
            frmE.m_datDefEndTime = dtmE
            frmE.m_datDefStartTime = dtmS
            frmE.m_strDefUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            frmE.m_strDefDListNo = Trim(CStr(ListView1.SelectedItems(0).SubItems(3).Tag))
            frmE.ShowDialog()
            If frmE.m_blnUpdateFlag Then
            End If
            frmE.Dispose()
            frmE = Nothing
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim strOpInform As String
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count <= 0 Then
                Exit Sub
            End If
            If Trim(ListView1.SelectedItems(0).Text).StartsWith("合计:", StringComparison.Ordinal) Then
                Exit Sub
            End If
            ' Nothing is deleted unless the user answers Yes.
            If MsgBox("确实要删除选择的交款记录吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            ' The record is removed by the TCP_DeletePayUpList procedure, with ListNo appended
            ' unquoted. If the call fails, the sub stops and nothing is logged.
            sqlstr = "EXECUTE TCP_DeletePayUpList " & Trim(CStr(ListView1.SelectedItems(0).Tag))
            If RunCommSql(sqlstr, True, False, False) = False Then
                Exit Sub
            End If
            ' The log text is built from the cells of the still-selected row. It has to come
            ' before RefreshReport, which clears the list.
            strOpInform = "删除交款记录:营业日:" & Trim(ListView1.SelectedItems(0).SubItems(2).Text) & "至" & Trim(ListView1.SelectedItems(0).SubItems(3).Text) & _
            ",现金" & Trim(ListView1.SelectedItems(0).SubItems(5).Text) & _
            ",信用卡" & Trim(ListView1.SelectedItems(0).SubItems(6).Text) & ",会员卡" & Trim(ListView1.SelectedItems(0).SubItems(7).Text) & _
            ",挂账" & Trim(ListView1.SelectedItems(0).SubItems(8).Text) & ",抵用券" & Trim(ListView1.SelectedItems(0).SubItems(9).Text) & ",支付宝" & Trim(ListView1.SelectedItems(0).SubItems(10).Text) & _
            ",微信支付" & Trim(ListView1.SelectedItems(0).SubItems(11).Text) & ",扫码支付" & Trim(ListView1.SelectedItems(0).SubItems(12).Text) & _
            ",其他" & Trim(ListView1.SelectedItems(0).SubItems(13).Text) & _
            ",合计" & Trim(ListView1.SelectedItems(0).SubItems(14).Text)
            WriteUsedInform(strOpInform)
            '删除界面记录
            Call RefreshReport()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

End Class
