''' <summary>
''' Lists settled bills for a chosen time window, department or chain, shift, operator and search
''' text, and lets the user open, print, group or edit the invoice value of the listed bills.
''' RefreshReport does the main work: it runs three queries with matching filters. One returns the
''' bills, one returns their '扫码支付' payment lines, and one returns payment totals per type. It then
''' writes the bill rows, a bill total row and a payment summary block into ListView1. The
''' payment-line result is kept in m_sub_mds so GetBillPayForText can attach each bill's payment
''' text while rows are built. InitBasic fills the shift and operator filters before TimerRF
''' triggers the first refresh, and summary rows carry Tag "***" so the row-level actions skip them.
''' </summary>
Public Class frmReckonList
    ''' <summary>
    ''' Payment lines of type '扫码支付' for the bills of the last refresh, ordered by Bill_No. It is
    ''' replaced on each RefreshReport, scanned by GetBillPayForText for every bill row, and
    ''' disposed in FormClosing.
    ''' </summary>
    Private m_sub_mds As New DataSet

    ''' <summary>
    ''' Releases m_sub_mds when the form closes and leaves the shared mds untouched. Errors are
    ''' cleared and e.Cancel is never set, so closing always proceeds.
    ''' </summary>
    Private Sub frmReckonList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHand
        If m_sub_mds IsNot Nothing Then
            m_sub_mds.Clear()
            m_sub_mds.Dispose()
        End If
        m_sub_mds = Nothing
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape acts as the close button, but only while Button6 is enabled, so disabling Button6
    ''' also disables the shortcut.
    ''' </summary>
    Private Sub frmReckonList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHand
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled = True Then
                Button6_Click(sender, e)
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets the default window to all of today and fills the filter combos. It then arms TimerRF so
    ''' the first query runs on the timer's tick after Load returns, not inside Load.
    ''' </summary>
    Private Sub frmReckonList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTime1.Value = Today
        ' 23.9999 hours is 23 h 59 min 59.64 s, so with DateTime1 at midnight the end lands on
        ' 23:59:59 of the same day. The "yyyy-MM-dd HH:mm:ss" format used in the queries drops the
        ' fraction, so the report covers the whole day inclusively.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TextBox1.Text = ""

        ' InitBasic must run before the first refresh, because RefreshReport compares ComboBox1
        ' and ComboBox2 with "<所有>". Empty combos would add RunName='' and ReckonMan=''
        ' conditions.
        InitBasic()
        LoadDepartCombox(ComboDepart, False)

        TimerRF.Enabled = True
        ' The column layout comes from ReadReportConfigSub, and its result decides whether headers
        ' are clickable. Nonclickable headers do not raise ColumnClick, so sorting is only
        ' available when it returns True.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' When m_blnUsedReportCalcFlag is set, RefreshReport already excludes bills with CheckFlag
        ' of 1 or more, and the grouping action behind ButtonF1 is hidden.
        If main_ParamList.m_blnUsedReportCalcFlag Then
            ButtonF1.Visible = False
        Else
            ButtonF1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The timer switches itself off first so the refresh runs once rather than on every interval.
    ''' </summary>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo ErrorHand
        TimerRF.Enabled = False
        RefreshReport()
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client width and gives GroupBox2 the height below its top.
    ''' ListView1 is inset 4 px in width and 10 px in height, and ButtonF1 stays 20 px from the
    ''' right edge.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHand
        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        ButtonF1.Left = GroupBox1.Width - ButtonF1.Width - 20
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmReckonList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with shift names and ComboBox2 with operator names, each headed by
    ''' "&lt;所有&gt;", from a single query held in the shared mds.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrorHand
        Dim l_int_RecordCount As Long
        Dim l_int_i As Long
        Dim l_str_TypeName As String
        Dim l_str_ItemName As String

        ' The wait indicator is closed on both the normal path and in ErrorHand, so a failed query
        ' does not leave it on screen.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' Each row carries a type label: '班次' rows are shift names for the selected department
        ' list number. '操作员' rows are user names whose group belongs to the current chain or has
        ' Chain_No '<所有>'. UNION drops duplicate pairs, so a name appears once per list.
        sqlstr = "SELECT '班次' AS Item_Type,RunName AS Item_Name" _
               & " FROM TCP_Runs WHERE DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " UNION SELECT '操作员' AS Item_Type,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b" _
            & " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' Ordering by type and then name makes each combo fill in name order after its "<所有>"
        ' entry.
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_int_RecordCount = mds.Tables(0).Rows.Count
                If l_int_RecordCount > 0 Then
                    l_int_RecordCount = l_int_RecordCount - 1
                    For l_int_i = 0 To l_int_RecordCount
                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("Item_Type")) = False Then
                            l_str_TypeName = Trim$(mds.Tables(0).Rows(l_int_i).Item("Item_Type"))
                        Else
                            l_str_TypeName = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("Item_Name")) = False Then
                            l_str_ItemName = Trim$(mds.Tables(0).Rows(l_int_i).Item("Item_Name"))
                        Else
                            l_str_ItemName = ""
                        End If

                        ' Rows with any other label, including a null type read as "", are
                        ' ignored.
                        Select Case l_str_TypeName
                            Case "班次"
                                ComboBox1.Items.Add(l_str_ItemName)
                            Case "操作员"
                                ComboBox2.Items.Add(l_str_ItemName)
                            Case Else
                        End Select
                    Next
                End If
            End If
            ' mds is emptied after use, not disposed, since RefreshReport assigns it again.
            mds.Clear()
        End If

        ' Both filters start at "<所有>", which RefreshReport treats as "no filter".
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
Exit Sub
ErrorHand:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from three queries built with matching filters: bills, their scan-code
    ''' payment lines (into m_sub_mds), and payment totals per type. Bill rows come first, then a
    ''' bill total row, then a payment summary block. The selected position is restored at the end.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo ErrorHand
        Dim l_date_Date As Date
        Dim l_dbl_Value As Double
        Dim l_dbl_SumRow(4) As Double
        Dim l_int_Index As Integer
        Dim l_listItem As ListViewItem
        Dim l_int_RecordCount As Long
        Dim l_int_i As Long
        Dim l_str_DListNo As String
        Dim l_str_BillNo As String
        Dim l_str_UseSqlStr As String
        Dim l_str_SelectItemName As String

        ' A disabled department combo means the department is fixed by the selection in
        ' main_ParamList; otherwise the visible text is mapped to its list number. A list number
        ' of "0" switches every query from a department filter to a filter on the selected chain.
        If ComboDepart.Enabled = False Then
            l_str_DListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            l_str_DListNo = GetDepartListNo(Trim$(ComboDepart.Text))
        End If

        ' The selected row index, not the bill number, is remembered, so the same position is
        ' reselected after the rebuild.
        l_int_Index = 0
        If ListView1.SelectedItems.Count > 0 Then
            l_int_Index = ListView1.SelectedItems(0).Index
        End If

        ' Sorting is reset to None before clearing so new rows keep query order (Bill_No
        ' ascending) with the summary block last. It also makes the next header click start
        ' ascending.
        ListView1.Sorting = SortOrder.None
        ListView1.Items.Clear()
        ' Slots 0 to 4 accumulate ItemCount, ItemValue, ShouldValue, AllBillRate and FactValue for
        ' the bill total row; slot 4 is later reused for the payment total.
        l_dbl_SumRow(0) = 0
        l_dbl_SumRow(1) = 0
        l_dbl_SumRow(2) = 0
        l_dbl_SumRow(3) = 0
        l_dbl_SumRow(4) = 0

        ' Payment-line query: rows with PayForType '扫码支付' and ReckonFlag 1 whose bill passes the
        ' same filters as the main query. Every filter below is appended to both strings, with an
        ' "a." prefix here, so both result sets describe the same bills.
        l_str_UseSqlStr = "SELECT a.Bill_No,b.TradeTime,b.PayForVal,b.Remarks" _
            & " FROM TCP_Bill_Inform a,TCP_Bill_PayFor b" _
            & " WHERE b.Bill_No=a.Bill_No" _
            & " And b.PayForType='扫码支付'" _
            & " And b.ReckonFlag=1"
        ' Both bounds are inclusive and formatted to the second. BillState=2 limits the results to
        ' bills in that state, and the same condition appears in all three queries.
        l_str_UseSqlStr = l_str_UseSqlStr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.BillState=2"

        ' Every column read in the row loop below must be listed here; a missing one makes the
        ' Item lookup raise and ends the refresh at that row.
        sqlstr = "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal,ItemCount,ItemValue,ShouldValue,AllBillRate,FactValue,ReckonTime,ReckonMan,PrintTemp,CustomNo,Sub_No,Remarks,InvoiceVal,CheckFlag"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform WHERE ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And BillState=2"
        If l_str_DListNo = "0" Then
            sqlstr = sqlstr & " AND Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
            l_str_UseSqlStr = l_str_UseSqlStr & " AND a.Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND DListNo=" & l_str_DListNo
            l_str_UseSqlStr = l_str_UseSqlStr & " AND a.DListNo=" & l_str_DListNo
        End If

        ' "<所有>" in either combo adds no condition; any other text becomes an exact match on
        ' RunName or ReckonMan.
        If Trim$(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And RunName='" & Trim$(ComboBox1.Text) & "'"
            l_str_UseSqlStr = l_str_UseSqlStr & " And a.RunName='" & Trim$(ComboBox1.Text) & "'"
        End If

        If Trim$(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And ReckonMan='" & Trim$(ComboBox2.Text) & "'"
            l_str_UseSqlStr = l_str_UseSqlStr & " And a.ReckonMan='" & Trim$(ComboBox2.Text) & "'"
        End If

        ' Single quotes are doubled so a typed apostrophe stays inside the quoted literal; for
        ' example, A'1 becomes A''1. The text matches Bill_No, TableNo, CustomNo and Sub_No
        ' exactly and PrintTemp, Remarks and CustomName as a substring. An empty box adds nothing.
        l_str_SelectItemName = Trim$(TextBox1.Text).Replace("'", "''")
        If l_str_SelectItemName.Length > 0 Then
            sqlstr = sqlstr & " And (Bill_No='" & Trim$(l_str_SelectItemName) & "' Or TableNo='" & l_str_SelectItemName & "' Or PrintTemp Like '%" & l_str_SelectItemName & "%' Or Remarks Like '%" & l_str_SelectItemName
            sqlstr = sqlstr & "%' Or CustomName Like '%" & l_str_SelectItemName & "%' Or CustomNo='" & l_str_SelectItemName & "' Or Sub_No='" & l_str_SelectItemName & "')"

            l_str_UseSqlStr = l_str_UseSqlStr & " And (a.Bill_No='" & Trim$(l_str_SelectItemName) & "' Or a.TableNo='" & l_str_SelectItemName & "' Or a.PrintTemp Like '%" & l_str_SelectItemName & "%' Or a.Remarks Like '%" & l_str_SelectItemName
            l_str_UseSqlStr = l_str_UseSqlStr & "%' Or a.CustomName Like '%" & l_str_SelectItemName & "%' Or a.CustomNo='" & l_str_SelectItemName & "' Or a.Sub_No='" & l_str_SelectItemName & "')"
        End If
        ' In this mode bills with CheckFlag of 1 or more are left out of all three queries.
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And CheckFlag<1"
            l_str_UseSqlStr = l_str_UseSqlStr & " And a.CheckFlag<1"
        End If

        sqlstr = sqlstr & " Order By Bill_No ASC"
        ' Ordering payment lines by bill number keeps each bill's lines together, which
        ' GetBillPayForText relies on to stop early.
        l_str_UseSqlStr = l_str_UseSqlStr & " Order By a.Bill_No ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If m_sub_mds IsNot Nothing Then
            m_sub_mds.Clear()
        End If
        ' This must be loaded before the bill loop, because GetBillPayForText reads m_sub_mds for
        ' each bill row.
        m_sub_mds = GetDateSet(l_str_UseSqlStr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_int_RecordCount = mds.Tables(0).Rows.Count
                If l_int_RecordCount > 0 Then
                    l_int_RecordCount = l_int_RecordCount - 1

                    ' Each bill becomes one item with 23 cells in this order: Bill_No, TableNo,
                    ' TableName, TradeTime, TradeMan, RunName, CustomName, ManCount, RateVal,
                    ' ItemCount, ItemValue, ShouldValue, AllBillRate, FactValue, ReckonTime,
                    ' ReckonMan, PrintTemp, payment text, CustomNo, Sub_No, Remarks, InvoiceVal,
                    ' CheckFlag. Button3_Click and ButtonX1_Click read cells by index, so
                    ' reordering columns here shifts their meaning.
                    For l_int_i = 0 To l_int_RecordCount
                        l_listItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("Bill_No")) = False Then
                            l_str_BillNo = Trim$(mds.Tables(0).Rows(l_int_i).Item("Bill_No"))
                            l_listItem.Text = l_str_BillNo
                        Else
                            ' A null bill number leaves l_str_BillNo empty, which
                            ' GetBillPayForText rejects by length, giving a blank payment cell.
                            ' Null cells throughout hold a single space rather than "".
                            l_str_BillNo = ""
                            l_listItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("TableNo")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("TableNo")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("TableName")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("TableName")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("TradeTime")) = False Then
                            l_date_Date = CDate(mds.Tables(0).Rows(l_int_i).Item("TradeTime"))
                            l_listItem.SubItems.Add(l_date_Date.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("TradeMan")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("TradeMan")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("RunName")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("RunName")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("CustomName")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("CustomName")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ManCount")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("ManCount").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' RateVal is shown with "%" appended (95 shows as "95%") and is not added
                        ' to any total.
                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("RateVal")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("RateVal"))
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString) & "%")
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' These five numeric columns feed l_dbl_SumRow; a null adds nothing and
                        ' shows a blank cell.
                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ItemCount")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("ItemCount"))
                            l_dbl_SumRow(0) = l_dbl_SumRow(0) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ItemValue")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("ItemValue"))
                            l_dbl_SumRow(1) = l_dbl_SumRow(1) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ShouldValue")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("ShouldValue"))
                            l_dbl_SumRow(2) = l_dbl_SumRow(2) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("AllBillRate")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("AllBillRate"))
                            l_dbl_SumRow(3) = l_dbl_SumRow(3) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("FactValue")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("FactValue"))
                            l_dbl_SumRow(4) = l_dbl_SumRow(4) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ReckonTime")) = False Then
                            l_date_Date = CDate(mds.Tables(0).Rows(l_int_i).Item("ReckonTime"))
                            l_listItem.SubItems.Add(l_date_Date.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("ReckonMan")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("ReckonMan")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("PrintTemp")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("PrintTemp")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' l_str_SelectItemName is reused for the payment text, since the search
                        ' text has already gone into the queries.
                        l_str_SelectItemName = GetBillPayForText(l_str_BillNo)
                        If l_str_SelectItemName.Length > 0 Then
                            l_listItem.SubItems.Add(l_str_SelectItemName)
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("CustomNo")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("CustomNo")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("Sub_No")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("Sub_No")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("Remarks")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("Remarks")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("InvoiceVal")) = False Then
                            l_listItem.SubItems.Add(Trim$(mds.Tables(0).Rows(l_int_i).Item("InvoiceVal").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' A CheckFlag above zero shows "√". The WhiteSmoke shading is applied only
                        ' when such bills are not already filtered out by m_blnUsedReportCalcFlag.
                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("CheckFlag")) = False Then
                            If mds.Tables(0).Rows(l_int_i).Item("CheckFlag") > 0 Then
                                l_listItem.SubItems.Add("√")
                                If main_ParamList.m_blnUsedReportCalcFlag = False Then
                                    l_listItem.BackColor = Color.WhiteSmoke
                                    l_listItem.UseItemStyleForSubItems = True
                                End If
                            Else
                                l_listItem.SubItems.Add(" ")
                            End If
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(l_listItem)
                    Next

                    ' The count is RecordCount + 1 because RecordCount was lowered to the last
                    ' index; for example, 3 bills give "合计: 3 条". The five sums sit under the
                    ' ItemCount to FactValue columns, and Tag "***" marks the row as a summary.
                    l_listItem = New ListViewItem
                    l_listItem.Text = "合计: " & Trim$((l_int_RecordCount + 1).ToString) & " 条"
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(0).ToString))
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(1).ToString))
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(2).ToString))
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(3).ToString))
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(4).ToString))
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.Tag = "***"
                    l_listItem.BackColor = Color.Linen
                    l_listItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(l_listItem)
                End If
            End If
            mds.Clear()
        End If

        ' Totals per payment type over the same filtered bills. There is no '扫码支付' restriction
        ' here, so every payment type of those bills is listed.
        sqlstr = "SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor" _
               & " FROM TCP_Bill_PayFor a,TCP_Bill_Inform b" _
               & " WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If l_str_DListNo = "0" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Trim$(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " And b.DListNo=" & l_str_DListNo
        End If

        If Trim$(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.RunName='" & Trim$(ComboBox1.Text) & "'"
        End If

        If Trim$(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.ReckonMan='" & Trim$(ComboBox2.Text) & "'"
        End If

        l_str_SelectItemName = Trim$(TextBox1.Text).Replace("'", "''")
        If l_str_SelectItemName.Length > 0 Then
            sqlstr = sqlstr & " And (b.Bill_No='" & Trim$(l_str_SelectItemName) & "' Or b.TableNo='" & l_str_SelectItemName & "' Or b.PrintTemp Like '%" & l_str_SelectItemName & "%' Or b.Remarks Like '%" & l_str_SelectItemName
            sqlstr = sqlstr & "%' Or b.CustomName Like '%" & l_str_SelectItemName & "%' Or b.CustomNo='" & l_str_SelectItemName & "' Or b.Sub_No='" & l_str_SelectItemName & "')"
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            sqlstr = sqlstr & " And b.CheckFlag<1"
        End If

        ' One result row per PayForType, in name order.
        sqlstr = sqlstr & " Group By a.PayForType Order By a.PayForType ASC "
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_int_RecordCount = mds.Tables(0).Rows.Count
                If l_int_RecordCount > 0 Then
                    l_int_RecordCount = l_int_RecordCount - 1
                    ' Slot 4 has already been written to the bill total row, so it is reset and
                    ' reused for the sum over payment types.
                    l_dbl_SumRow(4) = 0

                    ' The summary block is a blank spacer, a header row ("收款方式" / "金额"), one row
                    ' per type with its sum in cell 2, and a total row. All of these carry Tag
                    ' "***" so the row actions ignore them.
                    l_listItem = New ListViewItem
                    l_listItem.Text = " "
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.Tag = "***"
                    l_listItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(l_listItem)

                    l_listItem = New ListViewItem
                    l_listItem.Text = "收款方式"
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add("金额")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.Tag = "***"
                    ' Item styling is turned off so only the first three cells get the Linen
                    ' background.
                    l_listItem.UseItemStyleForSubItems = False
                    l_listItem.BackColor = Color.Linen
                    l_listItem.SubItems(1).BackColor = Color.Linen
                    l_listItem.SubItems(2).BackColor = Color.Linen
                    ListView1.Items.Add(l_listItem)

                    For l_int_i = 0 To l_int_RecordCount
                        l_listItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("PayForType")) = False Then
                            l_listItem.Text = Trim$(mds.Tables(0).Rows(l_int_i).Item("PayForType"))
                        Else
                            l_listItem.Text = " "
                        End If
                        l_listItem.SubItems.Add(" ")

                        If IsDBNull(mds.Tables(0).Rows(l_int_i).Item("SumPayFor")) = False Then
                            l_dbl_Value = CDbl(mds.Tables(0).Rows(l_int_i).Item("SumPayFor"))
                            l_dbl_SumRow(4) = l_dbl_SumRow(4) + l_dbl_Value
                            l_listItem.SubItems.Add(Trim$(l_dbl_Value.ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.SubItems.Add(" ")
                        l_listItem.Tag = "***"
                        l_listItem.UseItemStyleForSubItems = True
                        ListView1.Items.Add(l_listItem)
                    Next

                    l_listItem = New ListViewItem
                    l_listItem.Text = "合计: "
                    l_listItem.SubItems.Add(" ")
                    ' Grand total of the type sums; for example, types summing to 120 and 30.5
                    ' show 150.5 here.
                    l_listItem.SubItems.Add(Trim$(l_dbl_SumRow(4).ToString))
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.Tag = "***"
                    l_listItem.UseItemStyleForSubItems = False
                    l_listItem.BackColor = Color.Linen
                    l_listItem.SubItems(1).BackColor = Color.Linen
                    l_listItem.SubItems(2).BackColor = Color.Linen
                    ListView1.Items.Add(l_listItem)
                End If
            End If
            mds.Clear()
        End If

        ' Selection is restored by position; if the rebuilt list is shorter than the remembered
        ' index, nothing is selected.
        If ListView1.Items.Count > l_int_Index Then
            ListView1.Items(l_int_Index).Selected = True
        End If

        l_listItem = Nothing
        Exit Sub
' Any runtime error ends the refresh here without a message, leaving ListView1 with the rows
' already added.
ErrorHand:
        l_listItem = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sorting alternates on each click. The comparer for the clicked column receives whether the
    ''' list was ascending before this click, and then Sorting is flipped.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHand
        Dim lvwColumnSorter As clsListViewSort = New clsListViewSort(e.Column)

        lvwColumnSorter.bAscending = ListView1.Sorting = SortOrder.Ascending
        If lvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ListView1.ListViewItemSorter = lvwColumnSorter
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print setup for ListView1 with a title, plus a subtitle built from the time window
    ''' and the operator filter.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim l_form As New frmListViewPrintSet
        l_form.m_objListView = ListView1
        l_form.m_strReportTitle = "结账记录查询"
        ' The operator part reads "<所有>" when no operator is chosen.
        l_form.m_strReportSubTitle = "营业时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim$(ComboBox2.Text)

        l_form.ShowDialog()
        ' Column config is re-read only when the dialog reports that it was saved, with the same
        ' clickable-header rule as Load.
        If l_form.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        l_form.Dispose()
        l_form = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in the search box refreshes at once, using the current filters.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row behaves like Button3.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button3_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Unless long-range lookup is allowed, a start earlier than the server report day is moved
    ''' onto that day, keeping its time of day. For example, 08:30 on the previous day becomes 08:30
    ''' on the server report day. DateTime2 is not adjusted.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHand
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmConsumePrint for the selected bill without auto-printing. It passes cell 11
    ''' (ShouldValue), cell 13 (FactValue) and cell 16 (PrintTemp) as the dialog's defaults.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrorHand
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Summary rows are skipped. The Tag check is what catches the bill total row,
                ' whose text "合计: N 条" is not equal to "合计:".
                If Trim$(ListView1.SelectedItems(0).Text) = "合计:" Or Trim$(ListView1.SelectedItems(0).Tag) = "***" Then
                    Exit Sub
                End If

                Dim l_form As New frmConsumePrint
                l_form.m_strBillNo = Trim$(ListView1.SelectedItems(0).Text)
                l_form.m_fltDefRateValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(11).Text)
                l_form.m_fltDefFactValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(13).Text)
                l_form.m_strDefPayForType = Trim$(ListView1.SelectedItems(0).SubItems(16).Text)
                l_form.m_blnAutoPrintFlag = False
                l_form.m_blnIsWXReckonFlag = False
                l_form.ShowDialog()
                l_form.Dispose()
                l_form = Nothing
            End If
        End If
Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Hands ListView1 itself to frmReckonListGroup and requeries only if that form reports a
    ''' change; an empty list opens nothing.
    ''' </summary>
    Private Sub ButtonF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF1.Click
        On Error GoTo ErrorHand
        If ListView1.Items.Count < 1 Then
            Exit Sub
        End If
        Dim l_Form As New frmReckonListGroup
        l_Form.m_objListView = ListView1
        l_Form.ShowDialog()
        If l_Form.m_blnUpdateFlag Then
            RefreshReport()
        End If
        l_Form.Dispose()
        l_Form = Nothing
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the payment text for one bill from m_sub_mds: one line per matching payment row, as
    ''' "金额:" + amount + "," + remarks + CRLF. For example, two lines of 20 and 15.5 with remarks
    ''' "x" and "" give "金额:20,x" CRLF "金额:15.5," CRLF. Returns "" when there is no match or no
    ''' data.
    ''' </summary>
    Private Function GetBillPayForText(ByVal p_strBillNo As String) As String
        On Error GoTo ErrorHand
        GetBillPayForText = ""
        Dim l_str_Text As String = ""
        ' Bill numbers shorter than five characters, including the "" used for a null bill number,
        ' get no text.
        If p_strBillNo.Length < 5 Then
            Exit Function
        End If
        If m_sub_mds Is Nothing Then
            Return l_str_Text
        End If
        If m_sub_mds.Tables.Count < 1 Then
            Return l_str_Text
        End If

        Dim l_str_BillNo As String = ""
        Dim l_bln_LockFlag As Boolean = False
        Dim l_int_RecordCount As Integer
        Dim l_int_i As Integer

        Dim l_dbl_PayForVal As Double
        Dim l_str_Remarks As String

        l_int_RecordCount = m_sub_mds.Tables(0).Rows.Count
        If l_int_RecordCount < 1 Then
            Return l_str_Text
        End If
        ' Because the query orders by Bill_No, a bill's lines are adjacent, so the first
        ' non-matching row after a match ends the scan. Each call still starts at row 0, so total
        ' work grows with bills times payment lines.
        For l_int_i = 0 To l_int_RecordCount - 1
            If IsDBNull(m_sub_mds.Tables(0).Rows(l_int_i).Item("Bill_No")) = False Then
                l_str_BillNo = Trim(m_sub_mds.Tables(0).Rows(l_int_i).Item("Bill_No"))
            Else
                l_str_BillNo = ""
            End If

            If l_str_BillNo = p_strBillNo Then
                l_bln_LockFlag = True
                If IsDBNull(m_sub_mds.Tables(0).Rows(l_int_i).Item("PayForVal")) = False Then
                    ' A PayForVal that cannot be converted raises and sends control to ErrorHand,
                    ' which drops any text built so far.
                    l_dbl_PayForVal = CDbl(Trim(m_sub_mds.Tables(0).Rows(l_int_i).Item("PayForVal")))
                Else
                    l_dbl_PayForVal = 0
                End If

                If IsDBNull(m_sub_mds.Tables(0).Rows(l_int_i).Item("Remarks")) = False Then
                    l_str_Remarks = Trim(m_sub_mds.Tables(0).Rows(l_int_i).Item("Remarks"))
                Else
                    l_str_Remarks = ""
                End If

                l_str_Text = l_str_Text & "金额:" & Trim(l_dbl_PayForVal.ToString) & "," & l_str_Remarks & vbCrLf
            ElseIf l_bln_LockFlag = True Then
                Exit For
            End If
        Next
        Return l_str_Text
ErrorHand:
        ' GetBillPayForText was set to "" on entry, so an error path returns an empty string.
        Err.Clear()
    End Function

    ''' <summary>
    ''' Lets the user edit the invoice value of the selected bill and writes the result back into
    ''' the list.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHand
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim$(ListView1.SelectedItems(0).Text) = "合计:" Or Trim$(ListView1.SelectedItems(0).Tag) = "***" Then
                    Exit Sub
                End If

                Dim l_form As New frmReckonInvocieEdit
                l_form.m_strBillNo = Trim$(ListView1.SelectedItems(0).Text)
                l_form.m_strTableNo = Trim$(ListView1.SelectedItems(0).SubItems(1).Text)
                ' Cell 21 is InvoiceVal. A null shows as a space, CDbl raises on it, and the
                ' handler exits without opening the editor.
                l_form.m_fltBillVal = CDbl(Trim$(ListView1.SelectedItems(0).SubItems(21).Text))

                l_form.ShowDialog()
                If l_form.m_blnUpdateFlag Then
                    ' Only the visible cell changes; the list is not requeried.
                    ListView1.SelectedItems(0).SubItems(21).Text = Trim$(l_form.m_fltBillVal.ToString)
                End If

                l_form.Dispose()
                l_form = Nothing

                ' Focus returns to the list so keyboard navigation continues from the edited row.
                ListView1.Focus()
            End If
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checkboxes stay on bill rows only: checking a total or payment summary row unchecks it
    ''' immediately.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo ErrorHand
        If Trim$(e.Item.Text) = "合计:" Or Trim$(e.Item.Tag) = "***" Then
            e.Item.Checked = False
            Exit Sub
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

End Class
