''' <summary>
''' Shows a report of deleted and returned order items from TCP_Item_Delete_List, filtered by a date
''' range, department, shift, operator, item type and a free-text search box. Load fills the filter
''' combos. TimerRF then runs RefreshReport once, which builds the SQL from the filter controls,
''' adds one ListView1 row per record and appends a totals row. InitBasic and RefreshReport share
''' sqlstr and mds. m_blnIsFristRefresh keeps the department combo from reloading item types while
''' Load is still running. Column clicks sort the list, Button5 passes it to the print dialog, and
''' Escape or Button6 closes the form.
''' </summary>
Public Class frmReportItemDeleteList

    ''' <summary>
    ''' True only while Load runs, so ComboDepart_SelectedIndexChanged ignores the selection changes
    ''' raised while the department list is being filled.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True

    Private Sub frmReportItemDeleteList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo PROC_ERR
        ' Escape acts as the close button, but only while Button6 is enabled; any error here is
        ' cleared and the key is otherwise ignored.
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled Then
                Call Button6_Click(sender, e)
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmReportItemDeleteList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The default range is today: DateTime2 is 23.9999 hours after midnight, which is
        ' 23:59:59.64, just before the next day.
        DateTime1.Value = Today()
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TextBox1.Text = ""

        m_blnIsFristRefresh = True
        '加载初始化用户信息
        Call InitBasic()

        ''加载部门列表
        Call LoadDepartCombox(ComboDepart, False)

        ' Item types are first loaded for the globally selected department, not for ComboDepart's
        ' text; later department changes reload them through ComboDepart_SelectedIndexChanged.
        Call LoadItemTypeCombox(ComboBoxType, main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        ' The first refresh is handed to TimerRF, so the query runs after Load returns rather than
        ' inside it.
        TimerRF.Enabled = True

        '重组报表表头自定义信息
        If ReadReportConfigSub(Me.ListView1) Then
            ' Headers become clickable, and so sortable through ListView1_ColumnClick, only when
            ' ReadReportConfigSub returns True for this list.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Cleared last, so department changes from here on reload the item-type list.
        m_blnIsFristRefresh = False
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo PROC_ERR
        ' The timer disables itself before refreshing, so each enable produces exactly one report
        ' load.
        TimerRF.Enabled = False
        Call RefreshReport()
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR
        ' Both group boxes span the client width; GroupBox2 also fills the height below its top,
        ' and the list sits inside it inset by 4 px across and 10 px down.
        Me.GroupBox1.Width = Me.ClientSize.Width
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmReportItemDeleteList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo PROC_ERR
        ' The wait indicator is closed on both the normal and the error path below, so it does not
        ' stay open after this method.
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ' '<所有>' (all) is the first entry of both combos, and RefreshReport treats it as no
        ' filter.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' One UNION query fetches shift names (班次) of the current department and user names (操作员)
        ' whose group belongs to the current chain or to '<所有>'. The Item_Type literal tags each
        ' row so the loop can route it, UNION drops duplicate type/name pairs, and the ORDER BY
        ' keeps each combo's names sorted.
        sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)

        If (mds Is Nothing) = False Then
            If mds.Tables.Count > 0 Then
                Dim lngRowCount As Long = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount -= 1
                    Dim lngRowID As Long
                    Dim strItem_Type, tmpItemName As String
                    For lngRowID = 0 To lngRowCount
                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("Item_Type")) = False Then
                            strItem_Type = Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("Item_Type")))
                        Else
                            strItem_Type = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("Item_Name")) = False Then
                            tmpItemName = Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("Item_Name")))
                        Else
                            tmpItemName = ""
                        End If

                        ' Rows with any other or a null type are skipped; a null name still adds
                        ' an empty entry to its combo.
                        Select Case strItem_Type
                            Case "班次"
                                ComboBox1.Items.Add(tmpItemName)
                            Case "操作员"
                                ComboBox2.Items.Add(tmpItemName)
                        End Select

                    Next
                End If
            End If

            ' mds is shared across the form, so it is emptied once its rows have been copied into
            ' the combos.
            mds.Clear()
        End If
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Call UcWaiterFor1.CloseWaitFor()

        Exit Sub
PROC_ERR:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        Dim vntItemPrice, vntItemCount As Double
        On Error GoTo PROC_ERR
        Dim strDepart As String
        Dim strBillNo As String
        Dim strItemType As String

        ' With the department combo disabled the user cannot choose, so the globally selected
        ' department is used; otherwise the name in ComboDepart is turned into its list number.
        If Me.ComboDepart.Enabled = False Then
            strDepart = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepart = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' The selected row index is remembered so the same position can be reselected after the
        ' list is rebuilt; it defaults to the first row.
        Dim lngCurrentIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngCurrentIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ' Sorting is turned off before repopulating, so the rows and the totals row appended last
        ' keep the query's order.
        Me.ListView1.Sorting = SortOrder.None
        Me.ListView1.Items.Clear()

        Dim dtmTemp As Date
        Dim itmX As ListViewItem

        Dim i As Long
        Dim tmpTotal(2) As Double
        For i = 0 To 2
            tmpTotal(CInt(i)) = 0
        Next

        ' Only the date parts of the pickers are used: rows from midnight of DateTime1's day
        ' through 23:59:59 of DateTime2's day match, whatever times the pickers show.
        sqlstr = "SELECT a.* FROM TCP_Item_Delete_List a,TCP_Depart_Inform b WHERE a.DelTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.DelTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And a.DListNo=b.ListNo"
        ' A department number of "0" means every department of the selected chain, matched through
        ' TCP_Depart_Inform; any other value restricts the report to that one department.
        If strDepart = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strDepart
        End If

        ' The shift and operator filters are skipped when the combo shows '<所有>'; quotes in the
        ' text are doubled for the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.DelMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If
        ' An empty result from GetItemTypeName means no item-type filter.
        strItemType = GetItemTypeName(ComboBoxType.Text)
        If strItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.ItemType='" & strItemType.Replace("'", "''") & "'"
        End If

        strBillNo = Trim(TextBox1.Text).Replace("'", "''")

        ' A non-empty search text matches exactly on bill number, table number, item number or
        ' item type, or as a substring of item name, item spelling or deletion remarks.
        If strBillNo.Length > 0 Then
            sqlstr = sqlstr & " And (a.Bill_No='" & Trim(strBillNo) & "' Or a.TableNo='" & strBillNo & "'"
            sqlstr = sqlstr & " Or a.ItemNo= '" & strBillNo & "' Or a.ItemName Like '%" & strBillNo & "%' Or a.ItemSpell Like '%" & strBillNo & "%'"
            sqlstr = sqlstr & " Or a.ItemType='" & strBillNo & "' Or a.DelRemarks LIKE '%" & strBillNo & "%')"
        End If
        ' Newest records come first, by descending ListNo.
        sqlstr = sqlstr & " Order By a.ListNo DESC"

        mds = GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then
            If mds.Tables.Count > 0 Then
                Dim lngRowCount As Long = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount -= 1
                    Dim lngRowID As Long
                    For lngRowID = 0 To lngRowCount
                        ' Each record becomes one row of 17 columns. Null fields show as a single
                        ' space, so column positions stay aligned with the totals row.
                        itmX = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("DelTime")) = False Then
                            dtmTemp = CDate(mds.Tables(0).Rows(CInt(lngRowID))("DelTime"))
                            itmX.Text = dtmTemp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            itmX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("DelMan")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("DelMan"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("Bill_No")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("Bill_No"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("TableNo")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("TableNo"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("RunName")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("RunName"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("TradeTime")) = False Then
                            dtmTemp = CDate(mds.Tables(0).Rows(CInt(lngRowID))("TradeTime"))
                            itmX.SubItems.Add(dtmTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("TradeMan")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("TradeMan"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemNo")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("ItemNo"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemName")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("ItemName"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemType")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("ItemType"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemUnite")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("ItemUnite"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' A null price counts as 0, so the row's amount becomes 0 while its
                        ' quantity still adds to the totals.
                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemPrice")) = False Then
                            vntItemPrice = CDbl(mds.Tables(0).Rows(CInt(lngRowID))("ItemPrice"))
                            itmX.SubItems.Add(Trim(vntItemPrice.ToString))
                        Else
                            vntItemPrice = 0
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("ItemCount")) = False Then
                            vntItemCount = CDbl(mds.Tables(0).Rows(CInt(lngRowID))("ItemCount"))
                            ' tmpTotal holds the running sums: index 0 is quantity, 1 is amount
                            ' and 2 is DelCount.
                            tmpTotal(0) = tmpTotal(0) + vntItemCount
                            itmX.SubItems.Add(Trim(vntItemCount.ToString))
                        Else
                            vntItemCount = 0
                            itmX.SubItems.Add(" ")
                        End If

                        ' The amount is price times quantity rounded to 2 places: 12.5 × 3 gives
                        ' 37.5, and 3.333 × 3 = 9.999 is shown as 10. vntItemPrice is reused to
                        ' hold it and later DelCount.
                        vntItemPrice = Math.Round(vntItemPrice * vntItemCount, 2)
                        tmpTotal(1) = tmpTotal(1) + vntItemPrice
                        itmX.SubItems.Add(Trim(vntItemPrice.ToString))

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("DelCount")) = False Then
                            vntItemPrice = CDbl(mds.Tables(0).Rows(CInt(lngRowID))("DelCount"))
                            tmpTotal(2) = tmpTotal(2) + vntItemPrice
                            itmX.SubItems.Add(Trim(vntItemPrice.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("DelTyp")) = False Then
                            ' A DelTyp of 1 shows as 退单 (returned order); any other value, or
                            ' null, shows as 删除 (deleted).
                            If mds.Tables(0).Rows(CInt(lngRowID))("DelTyp") = 1 Then
                                itmX.SubItems.Add("退单")
                            Else
                                itmX.SubItems.Add("删除")
                            End If
                        Else
                            itmX.SubItems.Add("删除")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(lngRowID))("DelRemarks")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(lngRowID))("DelRemarks"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(itmX)

                    Next

                    ' The totals row is added only when there were records; its 11 blank sub-items
                    ' put the three sums under the quantity, amount and DelCount columns.
                    itmX = New ListViewItem
                    ' lngRowCount was reduced by one for the loop bound, so adding 1 back gives
                    ' the record count; 5 records show '合计: 5 条'.
                    itmX.Text = "合计: " & Trim((lngRowCount + 1).ToString) & " 条"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(tmpTotal(0).ToString))
                    itmX.SubItems.Add(Trim(tmpTotal(1).ToString))
                    itmX.SubItems.Add(Trim(tmpTotal(2).ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.BackColor = Color.Linen
                    itmX.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(itmX)

                End If
            End If

            mds.Clear()
        End If

        ' The remembered index is reselected only if the new list is long enough; the totals row
        ' counts toward that length, so it may be the row selected.
        If Me.ListView1.Items.Count > lngCurrentIndex Then
            Me.ListView1.Items(lngCurrentIndex).Selected = True
        End If

        itmX = Nothing
        Exit Sub
PROC_ERR:
        ' Any error ends the refresh silently, leaving whatever rows were already added to the
        ' list.
        itmX = Nothing
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '表头 点击排序
        On Error GoTo PROC_ERR
        ' clsListViewSort is built for the clicked column and told whether the list was ascending
        ' before this click, while Sorting itself flips between Ascending and Descending.
        Dim lvwColumnSorter As New clsListViewSort(e.Column)

        lvwColumnSorter.bAscending = ListView1.Sorting = SortOrder.Ascending

        If lvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' Assigning ListViewItemSorter re-sorts the items at once; it is cleared straight after,
        ' so the comparer is used for this one sort only.
        ListView1.ListViewItemSorter = lvwColumnSorter

        ListView1.ListViewItemSorter = Nothing
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '打印报表
        Dim frmA As New frmListViewPrintSet
        ' The print dialog receives the live ListView and a subtitle built from the date pickers
        ' (shown with their times) and the operator combo text.
        frmA.m_objListView = Me.ListView1
        frmA.m_strReportTitle = Me.Text
        frmA.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(ComboBox2.Text)
        frmA.ShowDialog()

        ' If the dialog saved a column configuration, it is read again so that header clickability
        ' matches it.
        If frmA.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmA.Dispose()
        frmA = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        '时间的有效性检查
        On Error GoTo PROC_ERR
        ' When long-range lookups are not allowed, a start date earlier than m_datReportServerDay
        ' moves to that day and keeps the picked time: 08:30:00 picked on an earlier day becomes
        ' 08:30:00 on the server day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        ' Skipped during Load, where item types were already loaded for the global department.
        If m_blnIsFristRefresh Then Exit Sub
        Dim strDepart As String
        strDepart = GetDepartListNo(Trim(ComboDepart.Text))

        ' Only the item-type list is reloaded; the report itself waits for the next refresh.
        LoadItemTypeCombox(ComboBoxType, strDepart)
    End Sub

End Class
