''' <summary>
''' A stock-out management window that lists menu items in two tabs. The first tab shows items
''' currently marked sold out; the second shows every orderable item so that a sell-clear count can
''' be set on it. Both reports build SQL from the department, item type, count and search controls,
''' load it into the shared dataset `mds`, and fill a ListView whose item Tag holds the row's
''' ListNo. The update paths write TCP_Item_List through RunCommSql, log through WriteUsedInform and
''' then redraw. The `m_blnIsFristRefresh` flag and the one-shot TimerRF make the first load happen
''' only after Load has filled every filter control.
''' </summary>
Public Class frmItemSellClear
    ''' <summary>
    ''' Stays True while Load fills the combo boxes, so the department and tab change handlers
    ''' return early instead of querying with half-filled filters; Load sets it False before
    ''' starting TimerRF.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmItemSellClear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc
        '加载
        ComboBox2.Items.Add("=")
        ComboBox2.Items.Add("<=")
        ComboBox2.Items.Add(">=")
        ComboBox2.Items.Add("<")
        ComboBox2.Items.Add(">")
        ComboBox2.Text = "="
        '加载部门名称
        LoadDepartCombox(ComboDepart, True)
        '加载类型
        Call RefreshItemType()
        '加载本层数据
        m_blnIsFristRefresh = False
        ' The first report is loaded by the timer tick rather than here, so the query runs after
        ' Load has finished.
        TimerRF.Enabled = True
        Exit Sub
' Any runtime error jumps here, and the error is cleared so the form opens without a message; the
' same pattern is used by the other handlers.
errProc:
        Err.Clear()
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo errProc
        ' Disabling the timer first makes the tick a one-shot, and it also runs only once if
        ' RefreshReportA fails.
        TimerRF.Enabled = False
        '刷新报表
        Call RefreshReportA()
        '设置焦点
        TextBox2.Focus()
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errProc
        ' Stretches the filter box and the tab control to the right and bottom edges of the client
        ' area while keeping their left and top positions.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo errProc
        ' Keeps the group box 2 pixels above the panel bottom and the ListView inset 4 pixels
        ' narrower and 10 pixels shorter than its group box.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo errProc
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmItemSellClear_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        On Error GoTo errProc
        ' Changing the department changes which item types exist, so the type list is rebuilt; the
        ' reports are not re-run until the user refreshes.
        If m_blnIsFristRefresh = True Then Exit Sub
        '刷新类型
        Call RefreshItemType()
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo errProc
        If m_blnIsFristRefresh = True Then Exit Sub
        ' Tab 0 is the sold-out report and tab 1 is the all-items report; a tab whose Tag is "" is
        ' treated as needing a reload when it is selected.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    '刷新报表
                    Call RefreshReportA()
                End If
                ' Only the sold-out tab uses the count filter and the revoke button (Button5);
                ' Button4, which sets a stock-out count for checked rows, belongs to tab 1.
                TextBox1.Enabled = True
                ComboBox2.Enabled = True
                Button5.Enabled = True
                Button4.Enabled = False
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    '刷新报表
                    Call RefreshReportB()
                End If
                TextBox1.Enabled = False
                ComboBox2.Enabled = False
                Button5.Enabled = False
                Button4.Enabled = True
        End Select
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub RefreshItemType()
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strDepartBH As String
        On Error GoTo errProc
        ' The wait indicator stays open during the query and must be closed on every exit path,
        ' including ExitProc and errProc.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        ' When the department combo is disabled, the preselected department's ListNo from
        ' main_ParamList is used instead of a lookup by displayed name.
        If ComboDepart.Enabled = False Then
            strDepartBH = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartBH = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        '清空
        ComboBox1.Items.Clear()
        ' "<所有>" is the all-types sentinel; both reports compare ComboBox1 text against this exact
        ' string to decide whether to filter by type name.
        ComboBox1.Items.Add("<所有>")
        ' The department number is concatenated unquoted, so strDepartBH must be numeric text.
        sqlstr = "SELECT TypeName FROM TCP_Item_Type WHERE DListNo=" & strDepartBH & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = True Then GoTo ExitProc
        If mds.Tables.Count > 0 Then
            lngCount = mds.Tables(0).Rows.Count
            If lngCount > 0 Then
                lngCount = lngCount - 1
                For lngLoop = 0 To lngCount
                    ' Null type names are skipped, so the combo holds only the sentinel plus the
                    ' non-null names in ascending order.
                    If IsDBNull(mds.Tables(0).Rows(lngLoop)("TypeName")) = True Then

                    Else
                        ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("TypeName"))))
                    End If
                Next
            End If
        End If
        mds.Clear()
ExitProc:
        ' Reached on success and when no dataset comes back, so the type filter always resets to
        ' all types after a rebuild.
        ComboBox1.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
errProc:
        ' Closes the wait indicator here as well, because an error skips ExitProc.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReportA()
        Dim objItem As ListViewItem
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strFind As String
        Dim strDepartBH As String
        Dim dblValue As Double
        Dim dtmTime As DateTime
        Dim lngItemIndex As Integer
        On Error GoTo errProc
        If ComboDepart.Enabled = False Then
            strDepartBH = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartBH = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        lngItemIndex = 0
        ' The selected row index is remembered before the list is cleared, so the same position
        ' can be reselected after the reload; it defaults to the first row.
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngItemIndex = Me.ListView1.SelectedItems(0).Index
        End If
        '清空
        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.ItemNo,a.ItemName,a.ItemUnite,a.SellClearCount,a.SellClearTime,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b,TCP_Depart_Inform c"
        ' SellClearFlag>0 limits this report to items currently marked sold out, and OrderFlag>0
        ' limits both reports to orderable items.
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo And b.DListNo=c.ListNo And a.SellClearFlag>0 And a.OrderFlag>0"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.TypeName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        ' A department number of "0" means no single department, so the filter widens to every
        ' department in the selected chain.
        If strDepartBH <> "0" Then
            sqlstr = sqlstr & " And c.ListNo=" & strDepartBH
        Else
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "'"
        End If
        ' The count filter applies only when TextBox1 has text; for example, "5" with "<="
        ' selected appends " And a.SellClearCount <=5".
        If TextBox1.Text.Length > 0 Then
            dblValue = main_ParamList.StringToDouble(TextBox1.Text)
            sqlstr = sqlstr & " And a.SellClearCount " & Trim(ComboBox2.Text) & Trim(dblValue.ToString())
        End If
        ' Quotes are doubled before use; the text matches either an exact item number or any item
        ' name that contains it.
        strFind = Trim(TextBox2.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " And (a.ItemNo='" & strFind & "' Or a.ItemName Like '%" & strFind & "%')"
        End If
        sqlstr = sqlstr & " Order By a.ItemNo ASC"
        ' The shared dataset is cleared before it is replaced so that old rows are not kept.
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = True Then GoTo ExitProc
        If mds.Tables.Count <= 0 Then GoTo ExitProc

        lngCount = mds.Tables(0).Rows.Count
        If lngCount <= 0 Then GoTo ExitProc
        lngCount = lngCount - 1

        For lngLoop = 0 To lngCount
            objItem = New ListViewItem
            'item
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemNo")) = True Then
                objItem.Text = " "
            Else
                objItem.Text = Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemNo")))
            End If
            'itemName
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemName")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemName"))))
            End If
            'TypeName
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("TypeName")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("TypeName"))))
            End If
            '单位
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemUnite")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemUnite"))))
            End If
            '沽清时间
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("SellClearTime")) = True Then
                objItem.SubItems.Add(" ")
            Else
                dtmTime = CDate(mds.Tables(0).Rows(lngLoop)("SellClearTime"))
                ' Revoking writes SellClearTime as 2010-01-01 (Button5), so any year-2010 time is
                ' shown blank as "no stock-out time".
                If dtmTime.Year = 2010 Then
                    objItem.SubItems.Add(" ")
                Else
                    objItem.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
                End If
            End If
            '沽清数量
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("SellClearCount")) = True Then
                objItem.SubItems.Add(" ")
            Else
                dblValue = CDbl(mds.Tables(0).Rows(lngLoop)("SellClearCount"))
                objItem.SubItems.Add(Trim(dblValue.ToString()))
            End If
            'tag
            objItem.Tag = Trim(mds.Tables(0).Rows(lngLoop)("ListNo").ToString)
            ListView1.Items.Add(objItem)
        Next
ExitProc:
        If mds Is Nothing = False Then mds.Clear()
        ' Restores the saved selection only if that index still exists; for example, if row 5 was
        ' selected and the reload returns 3 rows, nothing is selected.
        If ListView1.Items.Count > lngItemIndex Then ListView1.Items(lngItemIndex).Selected = True

        objItem = Nothing
        Exit Sub
errProc:
        objItem = Nothing
        Err.Clear()
    End Sub

    Private Sub RefreshReportB()
        Dim objItem As ListViewItem
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strFind As String
        Dim strDepartBH As String
        Dim dblValue As Double
        Dim dtmTime As DateTime
        Dim lngItemIndex As Integer
        On Error GoTo errProc
        If ComboDepart.Enabled = False Then
            strDepartBH = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartBH = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        lngItemIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            lngItemIndex = Me.ListView2.SelectedItems(0).Index
        End If
        '清空
        ListView2.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.ItemNo,a.ItemName,a.ItemUnite,a.SellClearCount,a.SellClearTime,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b,TCP_Depart_Inform c"
        ' Unlike report A there is no SellClearFlag condition and no count filter, so every
        ' orderable item in scope is listed.
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo And b.DListNo=c.ListNo And a.OrderFlag>0"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.TypeName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If strDepartBH <> "0" Then
            sqlstr = sqlstr & " And c.ListNo=" & strDepartBH
        Else
            sqlstr = sqlstr & " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "'"
        End If
        strFind = Trim(TextBox2.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " And (a.ItemNo='" & strFind & "' Or a.ItemName Like '%" & strFind & "%')"
        End If
        sqlstr = sqlstr & " Order By a.ItemNo ASC"
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = True Then GoTo ExitProc
        If mds.Tables.Count <= 0 Then GoTo ExitProc

        lngCount = mds.Tables(0).Rows.Count
        If lngCount <= 0 Then GoTo ExitProc
        lngCount = lngCount - 1

        For lngLoop = 0 To lngCount
            objItem = New ListViewItem
            'item
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemNo")) = True Then
                objItem.Text = " "
            Else
                objItem.Text = Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemNo")))
            End If
            'itemName
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemName")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemName"))))
            End If
            'TypeName
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("TypeName")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("TypeName"))))
            End If
            '单位
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("ItemUnite")) = True Then
                objItem.SubItems.Add(" ")
            Else
                objItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLoop)("ItemUnite"))))
            End If
            '沽清时间
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("SellClearTime")) = True Then
                objItem.SubItems.Add(" ")
            Else
                dtmTime = CDate(mds.Tables(0).Rows(lngLoop)("SellClearTime"))

                If dtmTime.Year = 2010 Then
                    objItem.SubItems.Add(" ")
                Else
                    objItem.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm"))
                End If
            End If
            '沽清数量
            If IsDBNull(mds.Tables(0).Rows(lngLoop)("SellClearCount")) = True Then
                objItem.SubItems.Add(" ")
            Else
                dblValue = CDbl(mds.Tables(0).Rows(lngLoop)("SellClearCount"))
                ' A count of zero is shown blank, so items without a stock-out count stand out
                ' from those that have one.
                If dblValue = 0 Then
                    objItem.SubItems.Add(" ")
                Else
                    objItem.SubItems.Add(Trim(dblValue.ToString()))
                End If
            End If
            'tag
            objItem.Tag = Trim(mds.Tables(0).Rows(lngLoop)("ListNo").ToString)
            ListView2.Items.Add(objItem)
        Next
ExitProc:
        If mds Is Nothing = False Then mds.Clear()
        If ListView2.Items.Count > lngItemIndex Then ListView2.Items(lngItemIndex).Selected = True

        objItem = Nothing
        Exit Sub
errProc:
        objItem = Nothing
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc
        Dim objFrm As New frmListViewPrintSet
        ' The subtitle records the current department, type filter and operator, so the printout
        ' shows which filters produced it.
        objFrm.m_strReportSubTitle = "部门:" & Trim(ComboDepart.Text) & ", 类型:" & Trim(ComboBox1.Text) & ",操作员:" & main_ParamList.m_strUserName
        objFrm.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objFrm.m_objListView = ListView1
            Case 1
                objFrm.m_objListView = ListView2
            Case Else
                Exit Sub
        End Select
        objFrm.ShowDialog()
        ' When the print dialog saved a column layout, the layout is re-read into the ListView,
        ' and the column headers stay clickable only if the read succeeds.
        If objFrm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(objFrm.m_objListView) = True Then
                objFrm.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objFrm.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc
        ' Marks both tabs stale, so the other tab also reloads with the new filters the next time
        ' it is selected; only the visible tab is queried now.
        TabControl1.Tabs.Item(0).Tag = ""
        TabControl1.Tabs.Item(1).Tag = ""
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    '刷新报表
                    Call RefreshReportA()
                End If
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    '刷新报表
                    Call RefreshReportB()
                End If
        End Select
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown
        ' Handles Enter in both the count box and the search box, so pressing Enter in either runs
        ' the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            '刷新
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo errProc
        ' Checked rows turn blue across all columns because the item style is applied to its
        ' subitems; unchecked rows go back to black.
        If e.Item.Checked = True Then
            e.Item.UseItemStyleForSubItems = True
            e.Item.ForeColor = Color.Blue
        Else
            e.Item.UseItemStyleForSubItems = True
            e.Item.ForeColor = Color.Black
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView2_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView2.ItemChecked
        On Error GoTo errProc
        If e.Item.Checked = True Then
            e.Item.UseItemStyleForSubItems = True
            e.Item.ForeColor = Color.Blue
        Else
            e.Item.UseItemStyleForSubItems = True
            e.Item.ForeColor = Color.Black
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lngCount As Integer
        Dim lngLoop As Integer
        Dim strItemTag As String
        Dim lngChildCount As Integer
        On Error GoTo errProc
        ' Collects the ListNo tags of the checked rows in the sold-out list and clears their
        ' stock-out state after the user confirms.
        lngCount = ListView1.Items.Count
        If lngCount <= 0 Then Exit Sub

        strItemTag = ""
        lngChildCount = 0
        For lngLoop = 0 To lngCount - 1
            If ListView1.Items.Item(lngLoop).Checked = True Then
                strItemTag = strItemTag & "," & Trim(CStr(ListView1.Items.Item(lngLoop).Tag))
                lngChildCount = lngChildCount + 1
            End If
        Next
        ' Each tag is added with a leading comma, which is removed here; for example, tags 12 and
        ' 40 give ",12,40" and then "12,40".
        If strItemTag.Length > 0 Then strItemTag = Mid(strItemTag, 2)

        If strItemTag.Length <= 0 Then Exit Sub
        If MsgBox("确实要将已勾选的项目撤销沽清设置吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' Turns "12,40" into "12 Or ListNo=40", so the WHERE clause becomes (ListNo=12 Or
        ' ListNo=40).
        strItemTag = strItemTag.Replace(",", " Or ListNo=")
        sqlstr = "Update TCP_Item_List Set SellClearCount=0,SellClearTime='2010-01-01',SellClearFlag=0 Where SellClearFlag>0 And (ListNo=" & strItemTag & ")"
        ' The count is reset to 0, the time to the 2010 marker and the flag to 0, so the revoked
        ' items drop out of report A after the redraw.
        If RunCommSql(sqlstr, True, False, False) = True Then
            '刷新
            Call RefreshReportA()
            '记录日志
            Call WriteUsedInform("撤销沽清项目," & Trim(lngChildCount.ToString()) & "条")
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call SetItemSellClear(False)
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        On Error GoTo errProc
        Call SetItemSellClear(True)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' When p_blnOnlyOne is True, it sets a stock-out count on the selected row of ListView2;
    ''' otherwise it sets the count on every checked row. The count comes from the
    ''' frmItemSellClearEdit dialog.
    ''' </summary>
    Private Sub SetItemSellClear(ByVal p_blnOnlyOne As Boolean)
        Dim strItemNo As String
        Dim strItemName As String
        Dim strItemBH As String
        Dim dblItemCount As Double
        Dim objFrm As frmItemSellClearEdit
        Dim lngCount As Integer
        Dim lngLoop As Integer
        Dim strItemTag As String
        Dim lngChildCount As Integer
        Dim dblSellClearCount As Double
        On Error GoTo errProc
        If Me.ListView2.Items.Count <= 0 Then Exit Sub
        ' The single-row path is used by double-click and Enter on ListView2, and does nothing
        ' when no row is selected.
        If p_blnOnlyOne = True Then
            If ListView2.SelectedItems.Count <= 0 Then Exit Sub
            strItemNo = Trim(ListView2.SelectedItems.Item(0).Text)
            strItemName = Trim(ListView2.SelectedItems.Item(0).SubItems(1).Text)
            strItemBH = Trim(CStr(ListView2.SelectedItems.Item(0).Tag))

            dblItemCount = 0

            objFrm = New frmItemSellClearEdit()
            objFrm.ShowDialog()
            ' The database is written only when the dialog reports an update; m_fltItemCount then
            ' supplies the count, and GetDate() stamps the current server time.
            If objFrm.m_blnUpdateFlag = True Then
                dblItemCount = objFrm.m_fltItemCount
                '保存
                sqlstr = "Update TCP_Item_List Set SellClearFlag=1,SellClearCount=" & Trim(dblItemCount.ToString()) & ",SellClearTime=GetDate() Where ListNo=" & strItemBH
                If RunCommSql(sqlstr, True, False, False) = True Then
                    '记录日志
                    Call WriteUsedInform("设置项目沽清," & strItemNo & "|" & strItemName & ",数量:" & Trim(dblItemCount.ToString()))
                    ' Marks the sold-out tab stale so that it reloads when selected, because this
                    ' item now has SellClearFlag=1; the all-items tab is redrawn at once.
                    TabControl1.Tabs.Item(0).Tag = ""
                    Call RefreshReportB()
                End If
            End If
            objFrm.Dispose()
            objFrm = Nothing
        Else
            ' The batch path builds the same comma-joined tag list as Button5_Click from the rows
            ' checked in ListView2.
            lngCount = ListView2.Items.Count
            If lngCount <= 0 Then Exit Sub

            strItemTag = ""
            lngChildCount = 0
            For lngLoop = 0 To lngCount - 1
                If ListView2.Items.Item(lngLoop).Checked = True Then
                    strItemTag = strItemTag & "," & Trim(CStr(ListView2.Items.Item(lngLoop).Tag))
                    lngChildCount = lngChildCount + 1
                End If
            Next

            If strItemTag.Length > 0 Then strItemTag = Mid(strItemTag, 2)
            strItemTag = strItemTag.Replace(",", " Or ListNo=")
            ' If nothing is checked, the list stays empty after the replace, and the method
            ' returns before the dialog is shown.
            If strItemTag.Length <= 0 Then Exit Sub

            dblSellClearCount = 0
            objFrm = New frmItemSellClearEdit()
            objFrm.ShowDialog()
            If objFrm.m_blnUpdateFlag = True Then
                dblSellClearCount = objFrm.m_fltItemCount
                '保存
                sqlstr = "Update TCP_Item_List Set SellClearCount=" & Trim(dblSellClearCount.ToString()) & ",SellClearTime=GetDate(),SellClearFlag=1 Where (ListNo=" & strItemTag & ")"
                ' Every checked item receives the same count and timestamp; the log line records
                ' that count and how many rows were changed.
                If RunCommSql(sqlstr, True, False, False) = True Then
                    TabControl1.Tabs.Item(0).Tag = ""
                    Call RefreshReportB()
                    '记录日志
                    Call WriteUsedInform("批量设置沽清,数量:" & Trim(dblSellClearCount.ToString()) & "," & Trim(lngChildCount.ToString()) & "条")
                End If
            End If
            objFrm.Dispose()
            objFrm = Nothing
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        On Error GoTo errProc
        ' Enter in the list opens the single-item edit for the selected row, the same as a
        ' double-click.
        If e.KeyCode = Keys.Enter Then
            Call SetItemSellClear(True)
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
