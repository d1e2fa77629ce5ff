' Builds and shows the per-bill settlement report on the fourth tab, and handles the form's shared
' buttons, column sorting, the search box and the start-date limit. RefreshReportD turns the
' filter controls into one SQL statement and runs it through GetDateSet into the shared dataset
' mds. It then writes one ListView4 row per bill and a final totals row. Button1 and the Enter key
' in TextBox1 clear the tab Tag flags and refresh whichever tab is selected; RefreshReportD sets
' tab 3's Tag back to "1". Most handlers swallow runtime errors with On Error jumps that only
' clear Err.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports System.Drawing
Imports System.Math

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions

Partial Public Class frmReportSaleTC
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "窗体加载"
#End Region

    ''' <summary>
    ''' Reloads ListView4 from the database using the shift, server, department, date range and
    ''' search-text filters, keeping the previously selected row index where it still exists.
    ''' </summary>
    Private Sub RefreshReportD()
        ' Any runtime error jumps to ExitZL, which clears the error and leaves ListView4 with
        ' whatever rows were added before the failure, without a totals row.
        On Error GoTo ExitZL

        Dim dateDay As Date

        ' All five names are Double; dbAllValue holds the column totals, and only slots 0 to 6 are
        ' used.
        Dim vcval, vttval, vprintval, vreturnval, dbAllValue(8) As Double
        Dim i As Integer, Lvi As ListViewItem
        Dim lngI, lngJ As Long
        Dim DeparList As String
        ' With the department combo disabled, the department list number comes from the
        ' preselected parameters instead of the combo text.
        If ComboDepart.Enabled = False Then
            DeparList = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            DeparList = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' Marks tab 3 as loaded; Button1 clears this flag before refreshing.
        Me.TabControl1.Tabs(3).Tag = "1"

        ' Keeps the selected index, not the item, because the list is cleared and rebuilt below.
        i = 0
        If ListView4.SelectedItems.Count > 0 Then
            i = ListView4.SelectedItems(0).Index
        End If
        ListView4.Items.Clear()

        For lngI = 0 To 8
            dbAllValue(lngI) = 0
        Next

        ' The outer query merges two per-bill subqueries with SUM. The first supplies count and
        ' amounts from the bill header with ReturnVal 0; the second supplies return value from the
        ' bill items with amounts 0. Grouping again yields one row per bill carrying both.
        sqlstr = "SELECT t.DepartName,t.ServerMan,t.Bill_No,t.TableNo,t.TradeTime,t.ReckonTime,t.PrintTemp,Sum(SumCount)AS SumCount,Sum(SumValue1)AS SumValue1,Sum(SumValue2)AS SumValue2,Sum(SumFactVal)AS SumFactVal,SUM(ReturnVal) AS ReturnVal"
        sqlstr = sqlstr & " from (Select b.DepartName,a.ServerMan,a.Bill_No,a.TableNo,a.TradeTime,a.ReckonTime,Sum(a.ItemCount)AS SumCount,"
        sqlstr = sqlstr & "Sum(a.ItemValue)AS SumValue1,Sum(a.ShouldValue)AS SumValue2,Sum(a.FactValue)AS SumFactVal,0 AS ReturnVal,a.PrintTemp"
        sqlstr = sqlstr & " From TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2 "
        ' Only settled bills (BillState=2) whose ReckonTime falls in the range count; the start
        ' bound is cut to the minute and the end bound keeps seconds.
        sqlstr = sqlstr & " And a.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And a.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The "<所有>" entry means no filter on that field; any other text is quoted with single
        ' quotes doubled.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.RunName='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.ServerMan='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        ' A list number of "0" selects every department of the current chain; any other value is
        ' inserted unquoted as a numeric ListNo.
        If DeparList = "0" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And b.ListNo=" & DeparList
        End If
        ' When the report-calc flag is on, only bills with CheckFlag below 1 are included, in both
        ' halves of the union.
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr = sqlstr & " And a.CheckFlag<1"
        End If
        Dim strSearchFlag As String
        strSearchFlag = Replace(Trim(Me.TextBox1.Text), "'", "''")
        If Len(strSearchFlag) > 0 Then
            ' In the header half the search text matches only bill or table number.
            sqlstr = sqlstr & " And (a.Bill_No='" & strSearchFlag & "' OR a.TableNo='" & strSearchFlag & "')"
        End If
        sqlstr = sqlstr & " Group By b.DepartName,a.Bill_No,a.TableNo,a.TradeTime,a.ReckonTime,a.ServerMan,a.PrintTemp union "
        ' Each item's return is rounded to 2 decimals before summing, so a bill's return equals
        ' the sum of its rounded lines.
        sqlstr = sqlstr & " SELECT c.DepartName,b.ServerMan,b.Bill_No,b.TableNo,b.TradeTime,b.ReckonTime,0 AS SumCount,0 AS SumValue1,0 AS SumValue2,0 AS SumFactVal,Sum(Round(a.ItemCount * a.ReturnVal,2))As ReturnVal,b.PrintTemp"
        sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        sqlstr = sqlstr & " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.ServerMan='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If DeparList = "0" Then
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And c.ListNo=" & DeparList
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If
        strSearchFlag = Replace(Trim(Me.TextBox1.Text), "'", "''")
        If Len(strSearchFlag) > 0 Then
            ' The item half also matches item number, item type or a substring of item name. A
            ' bill found only through its items therefore appears with zero count and amounts and
            ' only its return value.
            sqlstr = sqlstr & " And (b.Bill_No='" & strSearchFlag & "' OR b.TableNo='" & strSearchFlag & "' OR a.ItemNo='" & strSearchFlag & "' OR a.ItemName LIKE '%" & strSearchFlag & "%' OR a.ItemType='" & strSearchFlag & "')"
        End If
        sqlstr = sqlstr & " Group By c.DepartName,b.Bill_No,b.TableNo,b.TradeTime,b.ReckonTime,b.ServerMan,b.PrintTemp"
        ' Rows are ordered by department descending, then bill number ascending.
        sqlstr = sqlstr & ") t Group By t.DepartName,t.ServerMan,t.Bill_No,t.TableNo,t.TradeTime,t.ReckonTime,t.PrintTemp Order By t.DepartName DESC,t.Bill_No ASC"


        ' A Nothing result skips straight to restoring the selection, leaving the list empty; an
        ' empty result also adds no totals row.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo ExitSel
        If mds.Tables.Count <= 0 Then GoTo ExitList4
        lngI = mds.Tables(0).Rows.Count
        If lngI <= 0 Then GoTo ExitList4
        ' Converts the row count to the last zero-based index for the loop.
        lngI = lngI - 1

        For lngJ = 0 To lngI

            Lvi = New ListViewItem
            ' Cell order is server, bill, table, trade time, settle time, count, amount, amount
            ' minus receivable, receivable, receivable minus paid, paid, return, department, print
            ' field; a NULL text value shows as a single space.
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("ServerMan")) = False Then
                Lvi.Text = Trim(mds.Tables(0).Rows(lngJ).Item("ServerMan"))
            Else
                Lvi.Text = " "
            End If
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("Bill_No")) = False Then
                Lvi.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("Bill_No")))
            Else
                Lvi.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("TableNo")) = False Then
                Lvi.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("TableNo")))
            Else
                Lvi.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("TradeTime")) = False Then
                dateDay = CDate(mds.Tables(0).Rows(lngJ).Item("TradeTime"))
                Lvi.SubItems.Add(dateDay.ToString("yyyy-MM-dd HH:mm"))
            Else
                Lvi.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("ReckonTime")) = False Then
                dateDay = CDate(mds.Tables(0).Rows(lngJ).Item("ReckonTime"))
                Lvi.SubItems.Add(dateDay.ToString("yyyy-MM-dd HH:mm"))
            Else
                Lvi.SubItems.Add(" ")
            End If
            ' A NULL count shows blank and adds nothing to the count total.
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("SumCount")) = False Then
                vcval = CDbl(mds.Tables(0).Rows(lngJ).Item("SumCount"))
                dbAllValue(0) = dbAllValue(0) + vcval
                Lvi.SubItems.Add(Trim(vcval.ToString))
            Else
                Lvi.SubItems.Add(" ")
            End If
            ' Unlike count, a NULL amount is treated as 0, displayed as 0, and used in the
            ' difference below.
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("SumValue1")) = False Then
                vcval = CDbl(mds.Tables(0).Rows(lngJ).Item("SumValue1"))
                dbAllValue(1) = dbAllValue(1) + vcval
            Else
                vcval = 0
            End If
            Lvi.SubItems.Add(Trim(vcval.ToString))
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("SumValue2")) = False Then
                vttval = CDbl(mds.Tables(0).Rows(lngJ).Item("SumValue2"))
                dbAllValue(3) = dbAllValue(3) + vttval
            Else
                vttval = 0
            End If

            ' The difference goes into total slot 2, so totals slots follow cell order, not query
            ' order. For example, amount 100.5 and receivable 90 give 10.5.
            vprintval = Math.Round(vcval - vttval, 2)
            dbAllValue(2) = dbAllValue(2) + vprintval
            Lvi.SubItems.Add(Trim(vprintval.ToString))
            Lvi.SubItems.Add(Trim(vttval.ToString))
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("SumFactVal")) = False Then
                vcval = CDbl(mds.Tables(0).Rows(lngJ).Item("SumFactVal"))
                dbAllValue(5) = dbAllValue(5) + vcval
            Else
                vcval = 0
            End If

            vreturnval = vcval

            ' Receivable minus paid, rounded to 2 decimals; for example, receivable 90 and paid
            ' 85.3 give 4.7, added to total slot 4.
            vprintval = Math.Round(vttval - vcval, 2)
            dbAllValue(4) = dbAllValue(4) + vprintval
            Lvi.SubItems.Add(Trim(vprintval.ToString))
            Lvi.SubItems.Add(Trim(vcval.ToString))
            ' A NULL return shows blank and is not totaled.
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("ReturnVal")) = False Then
                vcval = CDbl(mds.Tables(0).Rows(lngJ).Item("ReturnVal"))
                dbAllValue(6) = dbAllValue(6) + vcval
                Lvi.SubItems.Add(Trim(vcval.ToString))
            Else
                Lvi.SubItems.Add(" ")

            End If

            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("DepartName")) = False Then
                Lvi.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("DepartName")))
            Else
                Lvi.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(lngJ).Item("PrintTemp")) = False Then
                Lvi.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ).Item("PrintTemp")))
            Else
                Lvi.SubItems.Add(" ")
            End If
            Me.ListView4.Items.Add(Lvi)
        Next

        ''添加合计项

        Lvi = New ListViewItem
        ' The totals row mirrors the data row layout: blanks under the text columns, then totals 0
        ' to 6 in the same cell order, then blanks for department and print field.
        Lvi.Text = "合计:"
        Lvi.SubItems.Add(" ")
        Lvi.SubItems.Add(" ")
        Lvi.SubItems.Add(" ")
        Lvi.SubItems.Add(" ")
        Lvi.SubItems.Add(Trim(dbAllValue(0).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(1).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(2).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(3).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(4).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(5).ToString))
        Lvi.SubItems.Add(Trim(dbAllValue(6).ToString))
        Lvi.SubItems.Add(" ")
        Lvi.SubItems.Add(" ")
        ' UseItemStyleForSubItems makes the Linen background cover every cell of the totals row.
        Lvi.BackColor = Color.Linen
        Lvi.UseItemStyleForSubItems = True
        Me.ListView4.Items.Add(Lvi)
ExitList4:
        ' Empties the shared dataset's tables once the rows have been copied into the list.
        mds.Clear()
ExitSel:
        '更新所选定的
        If Me.ListView4.Items.Count > i Then
            ' The old index is reselected only if the new list still reaches it; the totals row
            ' counts toward that length.
            Me.ListView4.Items(i).Selected = True
        End If
        Lvi = Nothing

        Exit Sub
' Clears the error so the failure is not raised further.
ExitZL:
        Lvi = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sorting on a column click is delegated to ListViewSetOrder; any error it raises is ignored.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ExitZL
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ExitZL
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo ExitZL
        ListViewSetOrder(Me.ListView3, e.Column)
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo ExitZL
        ListViewSetOrder(Me.ListView4, e.Column)
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the list print/setup dialog for the ListView on the selected tab. The subtitle records
    ''' the date range, shift, server, search text, printing user and current time.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ExitZL

        Dim frmLLst As New frmListViewPrintSet
        With frmLLst
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                   ", 班次:" & Trim(Me.ComboBox1.Text) & _
                                   ",服务员:" & Trim(Me.ComboBox2.Text) & _
                                   ", 查询内容:" & Trim(Me.TextBox1.Text) & _
                                   ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
            .m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text
            Select Case Me.TabControl1.SelectedTabIndex
                Case 0
                    .m_objListView = Me.ListView1
                Case 1
                    .m_objListView = Me.ListView2
                Case 2
                    .m_objListView = Me.ListView3
                Case 3
                    .m_objListView = Me.ListView4
                Case Else
                    ' Any tab index other than 0 to 3 leaves without showing the dialog.
                    Exit Sub
            End Select
            .ShowDialog()
            ' If the dialog saved a column configuration, it is reread into the list. The header
            ' becomes clickable only when ReadReportConfigSub returns True.
            If .m_blnSaveConfitFlag = True Then
                If ReadReportConfigSub(.m_objListView) = True Then
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            .Dispose()
        End With
        frmLLst = Nothing
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()  '退出    
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ExitZL
        ' Clearing every Tag marks all four tabs stale, so the check below always passes and the
        ' selected tab is always reloaded.
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""
        Me.TabControl1.Tabs(3).Tag = ""
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    RefreshReportA()
                End If
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    RefreshReportB()
                End If
            Case 2
                If Me.TabControl1.Tabs(2).Tag = "" Then
                    RefreshReportC()
                End If
            Case 3
                If Me.TabControl1.Tabs(3).Tag = "" Then
                    RefreshReportD()
                End If
            Case Else
                Exit Sub
        End Select

        Exit Sub
ExitZL:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as Button1; every other key is
        ' ignored.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Button1_Click(sender, e)
        Exit Sub
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ExitZL
        ' Unless long-range lookup is allowed, a start earlier than the report server day is moved
        ' onto that day with its time kept. For example, a start of 08:30:00 on an earlier day
        ' becomes 08:30:00 on the limit day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ExitZL:
        Err.Clear()
    End Sub

    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        ' Ignored during the form's first refresh; afterwards the item-type combo is reloaded for
        ' the newly chosen department.
        If m_blnIsFristRefresh = True Then Exit Sub
        Dim DeparList As String
        DeparList = GetDepartListNo(Trim(Me.ComboDepart.Text))
        LoadItemTypeCombox(Me.ComboBoxType, DeparList)
        Exit Sub
    End Sub

End Class
