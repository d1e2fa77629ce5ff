''' <summary>
''' Lists stock-move bills from TCP_MoveTo_Bill in ListView1, filtered by date range, department,
''' out-stock, in-stock, audit state and a search text, and lets the user add, edit, delete and
''' print them. Load sets the default dates and enables Timer1, whose single tick fills the filter
''' combos (InitBasic, then RefreshStockList) and runs the first RefreshStockBill. RefreshStockBill
''' is the one routine that rebuilds the list, and add, edit, delete, the refresh button and the
''' Enter key in the search box all end by calling it. Edit and delete take the bill number from the
''' selected row's Tag and the audit state from sub-item 3, and ignore the trailing totals row.
''' RefreshUserPopmp enables or disables the add and delete buttons from user permissions on load
''' and on every refresh.
''' </summary>
Public Class frmStockMoveBill
    ''' <summary>
    ''' Set True in Load and cleared at the end of the first Timer1 tick, so it is True only until
    ''' the initial fill of combos and list has run.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    Private Sub frmStockMoveBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape is routed through the close button's handler, so both paths close the form the
        ' same way.
        If e.KeyCode = Keys.Escape Then Button5_Click(sender, e)
    End Sub
    Private Sub frmStockMoveBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only dates and permissions are set here; the combos and the list are filled later by the
        ' Timer1 tick.
        SetFormIcon(Me)
        m_blnIsFristRef = True
        DateTime1.Value = Today
        ' DateTime2 is derived from DateTime1 while DateTime1 is still today at midnight: adding
        ' 23.9999 hours gives about 23:59:59 today. DateTime1 is then moved back one day, so the
        ' default range runs from yesterday 00:00:00 to today 23:59:59.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        DateTime1.Value = DateTime1.Value.AddDays(-1)
        LoadDepartCombox(Me.ComboDepart, False)
        RefreshUserPopmp()
        ' The tick handler disables the timer straight away, so it fires once and acts as a
        ' deferred first load.
        Timer1.Enabled = True
    End Sub
    Private Sub frmStockMoveBill_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Any runtime error jumps to L0 and is cleared, so a failure here leaves the combos partly
    ''' filled without a message.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        ComboBox3.Items.Clear()
        ' "<所有>" is the "all" entry; RefreshStockBill treats it, like an empty text, as no filter.
        ' The other two entries select approved or unapproved bills.
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("已审核")
        ComboBox3.Items.Add("未审核")
        ComboBox3.Text = "<所有>"
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")
        ' ComboBox2 (out-stock filter) and ComboBox4 (in-stock filter) get only the "all" entry
        ' here; RefreshStockList appends warehouse names after it, so InitBasic has to run first.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshStockList()
        On Error GoTo L0

        ' Reads warehouse names for the current chain plus rows with an empty Chain_No; single
        ' quotes in the chain number are doubled so they stay inside the SQL literal.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i As Long, TotalI As Long = mds.Tables(0).Rows.Count
                If TotalI > 0 Then
                    TotalI -= 1
                    ' TotalI was decremented to the last row index, so the loop covers rows 0 to
                    ' Count-1; with no rows the loop is skipped and only "<所有>" remains.
                    For i = 0 To TotalI
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ' The same warehouse list feeds both the out-stock and the in-stock
                            ' filter.
                            Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                            Me.ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                        End If
                    Next
                End If
            End If
            ' Clearing the shared mds data set releases these rows before the next query reuses
            ' the variable.
            mds.Clear()
        End If
        ' Both filters default back to "all" whether or not the query succeeded.
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox4.Text = "<所有>"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        ' GroupBox1 and GroupBox2 stretch to the form width, and GroupBox2 takes the height left
        ' below its top; ListView1 fills GroupBox2 with small fixed margins.
        GroupBox1.Width = Me.Width - 6
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 3
        ListView1.Height = GroupBox2.Height - 8
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so a slow query cannot let the tick fire again; the following order
        ' matters because each step uses the combos filled by the one before it.
        Timer1.Enabled = False
        InitBasic()
        RefreshStockList()
        RefreshStockBill()
        m_blnIsFristRef = False
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim objPrintForm As New frmListViewPrintSet
        objPrintForm.m_objListView = Me.ListView1
        objPrintForm.m_strReportTitle = "移库单信息"
        ' The subtitle shows only the out-stock filter (ComboBox2) and the date range at day
        ' precision, although the query itself uses the full times.
        objPrintForm.m_strReportSubTitle = "仓库:" & Trim(Me.ComboBox2.Text) & _
                                           ", 制单时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                           ", 打印:" & Now
        objPrintForm.ShowDialog()
        objPrintForm.Dispose() : objPrintForm = Nothing
    End Sub
    Private Sub RefreshStockBill()
        On Error GoTo L0

        ' Permissions are re-read on every refresh, so button states follow any change in user
        ' rights.
        RefreshUserPopmp()
        Dim i As Long
        Dim TempInt As Integer = 0
        Dim TempDate As Date
        ' The selected row index is saved before the list is cleared, so the same position can be
        ' reselected after the reload.
        If Me.ListView1.SelectedItems.Count > 0 Then TempInt = Me.ListView1.SelectedItems.Item(0).Index
        Dim strTemp As String
        Dim dblTotalTotal As Double = 0
        Dim dblTotalValue As Double = 0
        Dim dblTotalIn As Double = 0
        Dim dblTotalOut As Double = 0
        Me.ListView1.Items.Clear()

        Dim strDepartListNo As String
        Dim lItem As ListViewItem
        Dim strName As String = Trim(ComboBox2.Text)
        Dim strTradeType1 As String = ""
        Dim strCheckFlag As String = Trim(ComboBox3.Text)
        Dim strTradeType2 As String = Trim(ComboBox4.Text)
        ' When ComboDepart is disabled the department comes from the global selection in
        ' main_ParamList instead of the combo.
        If Me.ComboDepart.Enabled = False Then
            strDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        ' A department list number of "0" means all departments of the selected chain: the bills
        ' are joined to TCP_Depart_Inform and restricted to that chain; any other value filters
        ' directly on DListNo.
        If strDepartListNo = "0" Then
            ' Dates are sent as "yyyy-MM-dd HH:mm:ss" text, so the default range becomes yesterday
            ' 00:00:00 to today 23:59:59.
            sqlstr = "Select a.* From TCP_MoveTo_Bill a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' And a.Trade_Date>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr & " And a.Trade_Date<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            ' ComboBox2 filters on the source warehouse (OutStock_Name) and ComboBox4 on the
            ' destination warehouse (InStock_Name); an empty or "<所有>" text adds no condition.
            If strName <> "" And strName <> "<所有>" Then sqlstr = sqlstr & " And a.OutStock_Name='" & Replace(Trim(strName), "'", "''") & "'"
            If strTradeType2 <> "" And strTradeType2 <> "<所有>" Then sqlstr = sqlstr & " And a.InStock_Name='" & Replace(Trim(strTradeType2), "'", "''") & "'"
            If Trim(TextBox1.Text) <> "" Then
                ' The search text is matched as a substring of the bill, out-bill and in-bill
                ' numbers and the out-department name, but must equal OutReci_Man exactly; the
                ' whole group is one OR condition in parentheses.
                sqlstr = sqlstr & " And (a.Bill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or a.OutBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
                sqlstr = sqlstr & " Or a.InBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or a.OutDepart_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
                sqlstr = sqlstr & " Or a.OutReci_Man='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
            End If
            ' "已审核" keeps bills with Check_Flag above zero and "未审核" keeps zero or NULL, the same
            ' test used to show "已审" or "未审" in column 3.
            If strCheckFlag = "已审核" Then
                sqlstr = sqlstr & " And a.Check_Flag>0"
            ElseIf strCheckFlag = "未审核" Then
                sqlstr = sqlstr & " And (a.Check_Flag=0 Or a.Check_Flag Is Null)"
            End If
            sqlstr = sqlstr & " Order By a.Trade_Date,a.Bill_No ASC"

        Else
            ' Same filters as the branch above, but for a single department, without the join or
            ' chain condition.
            sqlstr = "Select * From TCP_MoveTo_Bill Where Trade_Date>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
            sqlstr = sqlstr & " And Trade_Date<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "' And DListNo=" & Trim(strDepartListNo)
            If strName <> "" And strName <> "<所有>" Then sqlstr = sqlstr & " And OutStock_Name='" & Replace(Trim(strName), "'", "''") & "'"
            If strTradeType2 <> "" And strTradeType2 <> "<所有>" Then sqlstr = sqlstr & " And InStock_Name='" & Replace(Trim(strTradeType2), "'", "''") & "'"
            If Trim(TextBox1.Text) <> "" Then
                sqlstr = sqlstr & " And (Bill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or OutBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
                sqlstr = sqlstr & " Or InBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or OutDepart_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
                sqlstr = sqlstr & " Or OutReci_Man='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
            End If
            If strCheckFlag = "已审核" Then
                sqlstr = sqlstr & " And Check_Flag>0"
            ElseIf strCheckFlag = "未审核" Then
                sqlstr = sqlstr & " And (Check_Flag=0 Or Check_Flag Is Null)"
            End If
            sqlstr = sqlstr & " Order By Trade_Date,Bill_No ASC"
        End If
        ' Any query or conversion error below jumps to L0 and is cleared, leaving the list empty
        ' or partly filled.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim m_intTotalI As Long
                m_intTotalI = mds.Tables(0).Rows.Count
                If m_intTotalI > 0 Then
                    m_intTotalI -= 1
                    For i = 0 To m_intTotalI
                        lItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            ' The bill number is both the shown text and the Tag; edit and delete
                            ' read the Tag, and a NULL number gives a blank text with an empty
                            ' Tag.
                            lItem.Text = mds.Tables(0).Rows(i).Item("Bill_No")
                        Else
                            lItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            lItem.Tag = mds.Tables(0).Rows(i).Item("Bill_No")
                        Else
                            lItem.Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Trade_Man")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Trade_Man").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Trade_Date")) Then
                            TempDate = mds.Tables(0).Rows(i).Item("Trade_Date")
                            lItem.SubItems.Add(Trim(TempDate.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        ' Rows default to "未审"; only a non-NULL Check_Flag above zero marks them
                        ' "已审". Button2 and Button3 compare sub-item 3 against this exact text.
                        strTemp = "未审"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Check_Flag")) Then
                            If mds.Tables(0).Rows(i).Item("Check_Flag") > 0 Then strTemp = "已审"
                        End If
                        lItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Count")) Then
                            ' dblTotalIn sums Item_Count and dblTotalOut sums Item_Value, skipping
                            ' NULLs; both feed the totals row.
                            dblTotalIn = dblTotalIn + mds.Tables(0).Rows(i).Item("Item_Count")
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Count").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) Then
                            dblTotalOut = dblTotalOut + mds.Tables(0).Rows(i).Item("Item_Value")
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Value").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OutStock_Name")) Then strTemp = Trim(mds.Tables(0).Rows(i).Item("OutStock_Name")) Else strTemp = ""
                        lItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OutBill_No")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OutBill_No")))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("InStock_Name")) Then strTemp = Trim(mds.Tables(0).Rows(i).Item("InStock_Name")) Else strTemp = ""
                        lItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("InBill_No")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("InBill_No")))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        ' Sub-item 0 is the item text, so indexes 6-7 are the out-stock name and
                        ' out-bill number and 8-9 the in-stock name and in-bill number.
                        ' UseItemStyleForSubItems must be False or these per-column colours are
                        ' not shown.
                        lItem.SubItems(6).BackColor = Color.WhiteSmoke
                        lItem.SubItems(7).BackColor = Color.WhiteSmoke
                        lItem.SubItems(8).BackColor = Color.Linen
                        lItem.SubItems(9).BackColor = Color.Linen
                        lItem.UseItemStyleForSubItems = False

                        Me.ListView1.Items.Add(lItem)
                    Next
                    ' The totals row is appended only when at least one bill was loaded, and its
                    ' sub-items line up with the data columns.
                    lItem = New ListViewItem
                    lItem.Text = "合计:" : lItem.Tag = ""
                    ' m_intTotalI was decremented for the loop, so one is added back: 5 bills give
                    ' m_intTotalI = 4 and show "5 条".
                    lItem.SubItems.Add(Trim((m_intTotalI + 1).ToString) & " 条")
                    lItem.SubItems.Add(" ") : lItem.SubItems.Add(" ")
                    lItem.SubItems.Add(dblTotalIn.ToString("F2"))
                    lItem.SubItems.Add(dblTotalOut.ToString("F2"))
                    lItem.SubItems.Add(" ") : lItem.SubItems.Add(" ") : lItem.SubItems.Add(" ") : lItem.SubItems.Add(" ") : lItem.SubItems.Add(" ")
                    lItem.Tag = "0"
                    lItem.BackColor = Color.NavajoWhite
                    lItem.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(lItem)
                End If
            End If
            mds.Clear()
        End If
        ' The saved index is reselected only if it still exists; the totals row counts toward
        ' Items.Count, so a former position may land on it.
        If ListView1.Items.Count > TempInt Then Me.ListView1.Items(TempInt).Selected = True
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim objFrm As New frmStockMoveBillEdit
        objFrm.m_strBillNo = ""
        objFrm.m_blnNewFlag = True
        objFrm.m_blnReadOnly = False
        objFrm.ShowDialog()
        ' The list is reloaded only when the edit form reports that it saved something.
        If objFrm.m_blnUpdateFlag = True Then RefreshStockBill()
        objFrm.Dispose() : objFrm = Nothing
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        RefreshStockBill()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim blnFlag As Boolean = False
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The totals row carries no bill number, so editing it is ignored.
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        ' Approved bills open read-only in the edit form; others can be changed.
        If Trim(Me.ListView1.SelectedItems(0).SubItems.Item(3).Text) = "已审" Then blnFlag = True

        Dim objFrm As New frmStockMoveBillEdit
        objFrm.m_strBillNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        objFrm.m_blnNewFlag = False
        objFrm.m_blnReadOnly = blnFlag
        objFrm.ShowDialog()
        If objFrm.m_blnUpdateFlag = True Then RefreshStockBill()
        objFrm.Dispose() : objFrm = Nothing
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click edits only when the edit button is enabled, so it follows the same state as
        ' Button3.
        If Button3.Enabled = True Then Button3_Click(sender, e)
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button6.Enabled = True Then Button6_Click(sender, e)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        ' Also guards direct calls to this handler when the user lacks delete permission.
        If Button2.Enabled = False Then Exit Sub
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The totals row has no bill behind it, so it cannot be deleted.
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        If Trim(Me.ListView1.SelectedItems(0).SubItems.Item(3).Text) = "已审" Then
            MsgBox("该单据已审核不能删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim strBillNo As String
        strBillNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        If MsgBox("确实要删除单号为:" & strBillNo & " 的移库单据吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The DELETE repeats the unapproved condition, so a bill approved since the list was
            ' loaded is not removed even though the row still shows "未审".
            sqlstr = "Delete TCP_MoveTo_Bill Where (Check_Flag=0 Or Check_Flag Is Null) And Bill_No='" & Replace(strBillNo, "'", "''") & "'"
            ' The action is logged and the list reloaded only when RunCommSql reports success.
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("移库单删除:单号:" & Trim(strBillNo))
                RefreshStockBill()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshUserPopmp()
        ' Button1 (new bill) and Button2 (delete) follow two separate permission keys; Button3
        ' (edit) is not changed here.
        If GetUserLimits("men_bar1220") = True Then
            Me.Button1.Enabled = True
        Else
            Me.Button1.Enabled = False
        End If
        If GetUserLimits("men_bar1221") = True Then
            Me.Button2.Enabled = True
        Else
            Me.Button2.Enabled = False
        End If
    End Sub
End Class
