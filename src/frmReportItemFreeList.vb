' A report form that lists item-free records for a date range, filtered by department or chain,
' shift, operator, item type and a keyword, and that can print the list. On load it fills the
' shift and operator lists with one query, fills the department and item-type lists, and starts a
' one-shot timer that runs the first RefreshReport. Later refreshes come from the query button or
' Enter in the keyword box. RefreshReport builds the SQL from the controls, fills ListView1 row by
' row, and appends a summary row with the record count and totals. The module-level
' mdlDataBase.sqlstr and mds are shared working state for the queries.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Public Class frmReportItemFreeList
    ''' <summary>
    ''' True only while the Load handler runs, so ComboDepart_SelectedIndexChanged does not reload
    ''' item types while the department combo is being filled.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    Private Sub frmReportItemFreeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Error_Handle
        ' Escape acts like the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled = True Then
                Button6_Click(sender, e)
                Exit Sub
            End If
        End If
        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
    Private Sub frmReportItemFreeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTime1.Value = Today
        ' 23.9999 hours is about 23:59:59.6, so the end picker starts at the last second of today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TextBox1.Text = ""
        m_blnIsFristRefresh = True
        Call InitBasic()
        ' The flag is still True here, so selection changes raised while the department combo
        ' fills are ignored; item types are then loaded once for the current department list
        ' number.
        Call mdlBillInform.LoadDepartCombox(Me.ComboDepart, False)
        Call mdlBillInform.LoadItemTypeCombox(Me.ComboBoxType, main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' The report is not queried inside Load; the timer fires after the form is shown and runs
        ' the first refresh.
        Me.TimerRF.Enabled = True
        ' Column headers are clickable, and so column sorting is possible, only when a saved
        ' column configuration was read.
        If mdlIniFile.ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        m_blnIsFristRefresh = False

    End Sub
    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo Error_Handle
        ' The timer turns itself off first so the report loads only once from it.
        Me.TimerRF.Enabled = False
        Call Me.RefreshReport()
        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo Error_Handle
        Me.GroupBox1.Width = Me.ClientSize.Width
        Me.GroupBox2.Width = Me.GroupBox1.Width
        ' The lower group box takes all the height below its top edge; the list view is inset 4
        ' pixels in width and 10 in height inside it.
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
    Private Sub frmReportItemFreeList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call Me.ReSizeForm()
    End Sub
    Private Sub InitBasic()
        On Error GoTo ErrorHandle
        ' The wait indicator is closed on both the normal and the error path so it never stays on
        ' screen.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        ' "<所有>" is the first entry of both lists; RefreshReport adds no shift or operator
        ' condition while it is selected.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        ' One UNION query returns both lists: each row carries a literal tag column, shift names
        ' from TCP_Runs for the current department and user names from groups of the current chain
        ' or of "<所有>".
        mdlDataBase.sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR b.Chain_No='<所有>')"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mdlDataBase.mds = GetDateSet(mdlDataBase.sqlstr, True, False)
        Dim s_Item_Type As String
        Dim s_Item_Name As String
        Dim i As Long
        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                Dim m_RecordCount As Long
                m_RecordCount = mdlDataBase.mds.Tables(0).Rows.Count()
                If m_RecordCount > 0 Then
                    m_RecordCount = m_RecordCount - 1
                    For i = 0 To m_RecordCount
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            s_Item_Type = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            s_Item_Type = ""
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            s_Item_Name = Trim(mdlDataBase.mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            s_Item_Name = ""
                        End If
                        ' The tag decides the target list: shift rows go to ComboBox1 and operator
                        ' rows to ComboBox2; rows with any other tag are dropped.
                        Select Case s_Item_Type
                            Case "班次"
                                Me.ComboBox1.Items.Add(s_Item_Name)
                            Case "操作员"
                                Me.ComboBox2.Items.Add(s_Item_Name)
                        End Select
                    Next
                End If
            End If
            ' The shared dataset is emptied after use so its rows do not linger for the next
            ' query.
            mdlDataBase.mds.Clear()
        End If
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandle:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshReport()
        On Error GoTo Error_Handle
        Dim m_datTemp As Date
        ' Index 0 holds the summed item count and index 1 the summed amount for the summary row.
        Dim m_curMoney(1) As Double
        Dim m_FeiYong As Double
        Dim m_ItemCount As Double
        Dim m_lngSelectRow As Integer
        Dim m_item As ListViewItem
        Dim j As Long
        Dim m_lngRecordCount As Long
        Dim s_DListNo As String
        Dim m_itemTypeNo As String
        Dim m_queryKeys As String
        ' With the department combo disabled the preselected department is used; otherwise the
        ' list number is looked up from the chosen department name.
        If Me.ComboDepart.Enabled = False Then
            s_DListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            s_DListNo = mdlBillInform.GetDepartListNo(Trim(Me.ComboDepart.Text))
        End If
        ' The selected row index is saved before the list is cleared so the same position can be
        ' reselected after the reload; 0 is the default.
        m_lngSelectRow = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            m_lngSelectRow = Me.ListView1.SelectedItems(0).Index
        End If
        ' Sorting is switched off before adding rows so they keep the query order, newest ListNo
        ' first, instead of being re-sorted by a previous column click.
        Me.ListView1.Sorting = SortOrder.None
        Me.ListView1.Items.Clear()
        For j = 0 To 1
            m_curMoney(j) = 0
        Next
        ' Only the date part of each picker is used: for start day D1 and end day D2 the range is
        ' D1 00:00:00 through D2 23:59:59, whatever times the pickers show.
        sqlstr = "SELECT a.* FROM TCP_Item_Free_List a,TCP_Depart_Inform b WHERE a.FreeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.FreeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And a.DListNo=b.ListNo"
        ' A list number of "0" widens the query to every department of the selected chain through
        ' the join; any other value limits it to that one department.
        If s_DListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & s_DListNo
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " And a.RunName='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then sqlstr = sqlstr & " And a.FreeMan='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        m_itemTypeNo = mdlBillInform.GetItemTypeName(Me.ComboBoxType.Text)
        ' An empty item-type result adds no type condition.
        If m_itemTypeNo.Length > 0 Then
            sqlstr = sqlstr & " And a.ItemType='" & m_itemTypeNo.Replace("'", "''") & "'"
        End If
        m_queryKeys = Trim(Me.TextBox1.Text).Replace("'", "''")
        ' The keyword must match exactly on bill number, table number, item number or item type,
        ' or appear anywhere in the item name, spell or remarks; quotes were already doubled
        ' above.
        If m_queryKeys.Length > 0 Then sqlstr = sqlstr & " And (a.Bill_No='" & Trim(m_queryKeys) & "' Or a.TableNo='" & m_queryKeys & "' Or a.ItemNo= '" & m_queryKeys & "' Or a.ItemName Like '%" & m_queryKeys & "%' Or a.ItemSpell Like '%" & m_queryKeys & "%' Or a.ItemType='" & m_queryKeys & "' Or a.Remarks Like '%" & m_queryKeys & "%')"
        sqlstr = sqlstr & " Order By a.ListNo DESC"
        mdlDataBase.mds = GetDateSet(sqlstr, True, False)
        If mdlDataBase.mds IsNot Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                m_lngRecordCount = mdlDataBase.mds.Tables(0).Rows.Count()
                If m_lngRecordCount > 0 Then
                    m_lngRecordCount = m_lngRecordCount - 1
                    ' The subitem order below fixes the column layout, and the summary row depends
                    ' on it: amount must stay the 13th subitem and count the 12th.
                    For j = 0 To m_lngRecordCount
                        m_item = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("FreeTime")) Then
                            m_datTemp = mdlDataBase.mds.Tables(0).Rows(j).Item("FreeTime")
                            m_item.Text = m_datTemp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            m_item.Text = " "
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("FreeMan")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("FreeMan")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("Bill_No")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("Bill_No")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("TableNo")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("TableNo")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("RunName")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("RunName")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("TradeTime")) Then
                            m_datTemp = mdlDataBase.mds.Tables(0).Rows(j).Item("TradeTime")
                            m_item.SubItems.Add(m_datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("TradeMan")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("TradeMan")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemNo")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemNo")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemName")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemName")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemType")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemType")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemUnite")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemUnite")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemPrice")) Then
                            ' A null price counts as 0, so that row's amount becomes 0.
                            m_FeiYong = mdlDataBase.mds.Tables(0).Rows(j).Item("ItemPrice")
                            m_item.SubItems.Add(Trim(m_FeiYong.ToString))
                        Else
                            m_FeiYong = 0
                            m_item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("ItemCount")) Then
                            ' Only non-null counts add to the total count; a null count is treated
                            ' as 0 for the amount.
                            m_ItemCount = mdlDataBase.mds.Tables(0).Rows(j).Item("ItemCount")
                            m_curMoney(0) = m_curMoney(0) + m_ItemCount
                            m_item.SubItems.Add(Trim(m_ItemCount.ToString))
                        Else
                            m_ItemCount = 0
                            m_item.SubItems.Add(" ")
                        End If
                        ' Amount is price times count rounded to two places, for example 12.5 × 3
                        ' = 37.5, and it is added unrounded to nothing else, so the total is a sum
                        ' of rounded row amounts.
                        m_FeiYong = System.Math.Round(m_FeiYong * m_ItemCount, 2)
                        m_curMoney(1) = m_curMoney(1) + m_FeiYong
                        m_item.SubItems.Add(Trim(m_FeiYong.ToString))
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j).Item("Remarks")) Then
                            m_item.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j).Item("Remarks")))
                        Else
                            m_item.SubItems.Add(" ")
                        End If
                        Me.ListView1.Items.Add(m_item)
                    Next
                    ' The summary row is added only when at least one record was found; its text
                    ' shows the record count, since m_lngRecordCount was reduced by one for the
                    ' loop.
                    m_item = New System.Windows.Forms.ListViewItem
                    m_item.Text = "合计: " & Trim((m_lngRecordCount + 1).ToString) & " 条"
                    ' Eleven blank subitems line up the totals under the count and amount columns;
                    ' the remarks column is left without a subitem.
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(" ")
                    m_item.SubItems.Add(Trim(m_curMoney(0).ToString))
                    m_item.SubItems.Add(Trim(m_curMoney(1).ToString))
                    m_item.BackColor = Color.Linen
                    m_item.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(m_item)
                End If
            End If
            mdlDataBase.mds.Clear()
        End If
        ' The saved index is reselected only if it is still in range; the count includes the
        ' summary row, so in a list of three data rows plus the summary, indices 0 to 3 are valid.
        If Me.ListView1.Items.Count > m_lngSelectRow Then
            Me.ListView1.Items(m_lngSelectRow).Selected = True
        End If
        m_item = Nothing
        Exit Sub
Error_Handle:
        m_item = Nothing
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Error_Handle
        Dim ColumnClicked As New clsListViewSort(e.Column)
        ' The flag records whether the list was ascending before this click, while Sorting is
        ' flipped, so each click on a column reverses the direction.
        ColumnClicked.bAscending = (Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending)
        If ColumnClicked.bAscending Then
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items once; clearing it right away keeps later item adds
        ' in RefreshReport from being sorted by it.
        Me.ListView1.ListViewItemSorter = ColumnClicked
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim m_frmPrintSet As New frmListViewPrintSet
        m_frmPrintSet.m_objListView = Me.ListView1
        m_frmPrintSet.m_strReportTitle = Me.Text
        ' The subtitle shows the picker values with their times and the operator text, which can
        ' be "<所有>".
        m_frmPrintSet.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(Me.ComboBox2.Text)
        m_frmPrintSet.ShowDialog()
        ' The column configuration is reread only when the print dialog reports it saved settings,
        ' and header clickability follows the result as on load.
        If m_frmPrintSet.m_blnSaveConfitFlag = True Then
            If mdlIniFile.ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' The dialog is modal, so it is finished by the time it is disposed here.
        m_frmPrintSet.Dispose()
        m_frmPrintSet = Nothing
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Me.RefreshReport()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Me.RefreshReport()
        End If
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Error_Handle
        ' Without the long-range permission, the start cannot be earlier than the server report
        ' day: it is moved to that day and keeps its time of day. The re-raised change then passes
        ' the check, so it does not loop.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        ' Ignored during Load, when the department combo is being filled and item types are loaded
        ' separately.
        If Me.m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Dim m_strListNo As String
        ' After the user picks a department, the item-type list is reloaded for that department,
        ' so the type filter offers only its types.
        m_strListNo = mdlBillInform.GetDepartListNo(Trim(Me.ComboDepart.Text))
        Call mdlBillInform.LoadItemTypeCombox(Me.ComboBoxType, m_strListNo)
    End Sub
End Class
