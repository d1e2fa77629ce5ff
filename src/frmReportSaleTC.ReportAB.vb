' Builds two sales reports from settled bills whose ReckonTime falls between DateTime1 and
' DateTime2, and shows them in list views on a tabbed form. RefreshReportA shows one row for each
' bill line in ListView1. RefreshReportB shows one row for each department, server, item and unit
' price in ListView2. Both apply the same filters: operator, server, department or whole chain,
' check flag, item type and a free-text search. Both write the query into sqlstr and the result
' into mds, which are not local, so each call replaces what the other left there. Each adds a
' totals row and then reselects the previously selected row by its index.
Imports DevComponents.DotNetBar
Partial Public Class frmReportSaleTC
    Inherits DevComponents.DotNetBar.OfficeForm

    '报表A
    Private Sub RefreshReportA()
        ' Any runtime error, such as a failed cast of a cell, jumps to errProc. Rows already added
        ' stay in ListView1, and the totals row is not added.
        On Error GoTo errProc
        Dim mRow As Long, i As Long
        Dim mItemPrice As Double, mItemCount As Double, mItemValue As Double
        ' Running totals for the totals row: slot 0 is quantity, 1 is gross amount, 2 is net
        ' received, 3 is discount and 4 is return value.
        Dim mScore(4) As Double
        Dim mBillDateTime As Date
        Dim strShopListNo As String
        Dim iRow As ListViewItem

        ' When the department combo is disabled, the department preselected in main_ParamList is
        ' used instead of the combo text. A list number of "0" selects the whole chain further
        ' down.
        If ComboDepart.Enabled = False Then
            strShopListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strShopListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        Dim mSelPos As Integer = 0
        ' The selection is saved as a position, not as a bill. After the list is reloaded, the row
        ' at the same index is selected again, even if it now holds a different line.
        If Me.ListView1.SelectedItems.Count > 0 Then mSelPos = Me.ListView1.SelectedItems(0).Index
        Me.ListView1.Items.Clear()
        ' mRow serves here only as a loop counter. Further down it is overwritten with the row
        ' count.
        For mRow = 0 To 4
            mScore(mRow) = 0
        Next
        ' The first tab's Tag is set to "1" before the query runs, so it stays "1" even if the
        ' handler at errProc is reached.
        Me.TabControl1.Tabs.Item(0).Tag = "1"

        ' Only bills with BillState=2 are read. For each line, ScoreValue is price times count
        ' rounded to 2 decimals, and ReturnVal is count times the per-unit return value, also
        ' rounded.
        sqlstr = "SELECT b.Bill_No,b.TableNo,b.ServerMan,a.TradeTime,a.ItemNo,a.ItemName,a.ItemType,a.ItemUnite,a.ItemCount,a.ItemPrice,Round(a.ItemPrice * a.ItemCount,2)AS ScoreValue,a.ItemValue,Round(a.ItemCount * a.ReturnVal,2)As ReturnVal,c.DepartName"
        sqlstr &= " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        ' The dates are compared as text literals. The start is cut to the minute and the end
        ' keeps seconds, so a start of 10:30:45 becomes "10:30" and includes bills from 10:30:00.
        sqlstr &= " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'"
        sqlstr &= " And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' "<所有>" means no filter. Single quotes in the name are doubled so they stay inside the
        ' SQL literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr &= " And b.RunName='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr &= " And b.ServerMan='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If strShopListNo = "0" Then '整个连锁店
            sqlstr &= " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            ' The department list number is appended unquoted, as a numeric comparison.
            sqlstr &= " And c.ListNo=" & strShopListNo
        End If
        ' When this flag is set, only bills with CheckFlag below 1 are included.
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr &= " And b.CheckFlag<1"
        End If

        '选择菜品类型
        Dim mItemType As String
        mItemType = GetItemTypeListNo(Me.ComboBoxType.Text)
        ' A type list number of "0" adds no item-type condition.
        If mItemType <> "0" Then
            sqlstr &= " And a.TypeListNo=" & mItemType
        End If
        Dim strTemp As String = Trim(Me.TextBox1.Text)
        If strTemp.Length > 0 Then
            Dim strTempSql As String = strTemp.Replace("'", "''")
            ' The search text must match the bill number, table number, item number or item type
            ' exactly, or appear anywhere in the item name.
            sqlstr &= " And (b.Bill_No='" & strTempSql & "' OR b.TableNo='" & strTempSql & "' OR a.ItemNo='" & strTempSql & "' OR a.ItemName LIKE '%" & strTempSql & "%' OR a.ItemType='" & strTempSql & "')"
        End If
        ' Sorting by department and then by bill keeps the lines of one bill together.
        sqlstr &= " Order By c.DepartName,b.Bill_No,a.ItemType,a.ItemNo ASC"

        ' If the result is Nothing or has no table, no rows are added and only the selection is
        ' restored.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mRow = mds.Tables(0).Rows.Count

                If mRow > 0 Then
                    ' mRow now holds the last index. The totals row uses mRow + 1 as its line
                    ' count.
                    mRow = mRow - 1
                    For i = 0 To mRow
                        ' Each item holds 15 columns in a fixed order: bill, table, server, time,
                        ' item number, name, type, unit, price, quantity, amount, net, discount,
                        ' return and department. A null cell is shown as a single space.
                        iRow = New ListViewItem

                        '单号
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            iRow.Text = Trim(mds.Tables(0).Rows(i).Item("Bill_No"))
                        Else
                            iRow.Text = " "
                        End If
                        '台号
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TableNo")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '服务员
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ServerMan")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ServerMan")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '开台时间
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            mBillDateTime = mds.Tables(0).Rows(i).Item("TradeTime")
                            iRow.SubItems.Add(mBillDateTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '品名编号
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemNo")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '品名
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '菜品类别
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemType")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemType")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '单位
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '单价
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            mItemPrice = mds.Tables(0).Rows(i).Item("ItemPrice")
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '数量
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then
                            ' mItemPrice is reused to hold the quantity here, then the amount,
                            ' then the return value.
                            mItemPrice = mds.Tables(0).Rows(i).Item("ItemCount")
                            mScore(0) = mScore(0) + mItemPrice
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '金额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ScoreValue")) Then
                            mItemPrice = mds.Tables(0).Rows(i).Item("ScoreValue")
                            mScore(1) = mScore(1) + mItemPrice
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '折扣额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) Then
                            ' A null discount counts as 0, so net equals the amount.
                            mItemValue = mds.Tables(0).Rows(i).Item("ItemValue")
                            mScore(3) = mScore(3) + mItemValue
                        Else
                            mItemValue = 0
                        End If
                        '实收金额
                        mItemCount = mItemPrice - mItemValue
                        ' When ScoreValue was present, mItemCount holds the amount less the
                        ' discount. For example, an amount of 36 with a discount of 6 gives 30.
                        mScore(2) = mScore(2) + mItemCount
                        ' Net is added before discount in the list, the same order as mScore slots
                        ' 2 and 3.
                        iRow.SubItems.Add(mItemCount.ToString)
                        '折扣额
                        iRow.SubItems.Add(mItemValue.ToString)
                        '退菜金额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReturnVal")) Then
                            ' A null return value is shown as 0, not as a blank like the other
                            ' columns.
                            mItemPrice = mds.Tables(0).Rows(i).Item("ReturnVal")
                            mScore(4) = mScore(4) + mItemPrice
                        Else
                            mItemPrice = 0
                        End If
                        iRow.SubItems.Add(mItemPrice.ToString)
                        '经营部门
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DepartName")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("DepartName")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(iRow)
                    Next

                    iRow = New ListViewItem
                    ' For 12 data rows the label reads "合计: 12 条".
                    iRow.Text = "合计: " & Trim((mRow + 1).ToString) & " 条"
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    ' Eight blank subitems above, covering table to price, place the five totals
                    ' under the quantity to return columns.
                    iRow.SubItems.Add(Trim(mScore(0).ToString))
                    iRow.SubItems.Add(Trim(mScore(1).ToString))
                    iRow.SubItems.Add(Trim(mScore(2).ToString))
                    iRow.SubItems.Add(Trim(mScore(3).ToString))
                    iRow.SubItems.Add(Trim(mScore(4).ToString))
                    iRow.SubItems.Add(" ")
                    iRow.BackColor = System.Drawing.Color.Linen
                    ' This makes the Linen background cover every column of the totals row.
                    iRow.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(iRow)
                End If
            End If
            ' The dataset's rows are emptied once the list is filled.
            mds.Clear()
        End If
        ' The old index is reselected only if it still exists. It may now point at the totals row.
        If Me.ListView1.Items.Count > mSelPos Then
            Me.ListView1.Items.Item(mSelPos).Selected = True
        End If

        iRow = Nothing
        Exit Sub
' Errors are cleared and the method returns without a message, leaving the list as far as it was
' filled.
errProc:
        iRow = Nothing
        Err.Clear()

    End Sub
    '报表B
    Private Sub RefreshReportB()
        ' Same error path as RefreshReportA: the rows added so far stay in ListView2, with no
        ' totals row.
        On Error GoTo errProc
        Dim mRow As Long, i As Long
        Dim mItemPrice As Double, mItemCount As Double, mItemValue As Double
        Dim mScore(4) As Double
        Dim strShopListNo As String
        Dim iRow As ListViewItem

        If ComboDepart.Enabled = False Then
            strShopListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strShopListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If
        Dim mSelPos As Integer = 0
        If Me.ListView2.SelectedItems.Count > 0 Then mSelPos = Me.ListView2.SelectedItems(0).Index
        Me.ListView2.Items.Clear()
        For mRow = 0 To 4
            mScore(mRow) = 0
        Next
        ' Marks the second tab the same way, also before the query runs.
        Me.TabControl1.Tabs.Item(1).Tag = "1"

        ' Quantity, amount, discount and return value are summed per group. The same item sold at
        ' two unit prices gives two rows.
        sqlstr = "SELECT c.DepartName,b.ServerMan,a.ItemNo,a.ItemName,a.ItemType,a.ItemUnite,a.ItemPrice,Sum(a.ItemCount)AS ItemCount,Sum(Round(a.ItemPrice * a.ItemCount,2))AS ScoreValue,Sum(a.ItemValue)AS ItemValue,Sum(Round(a.ItemCount * a.ReturnVal,2))As ReturnVal"
        sqlstr &= " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        sqlstr &= " And b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'"
        sqlstr &= " And b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr &= " And b.RunName='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr &= " And b.ServerMan='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If strShopListNo = "0" Then '整个连锁店
            sqlstr &= " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr &= " And c.ListNo=" & strShopListNo
        End If
        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            sqlstr &= " And b.CheckFlag<1"
        End If

        '选择菜品类型
        Dim mItemType As String
        mItemType = GetItemTypeListNo(Me.ComboBoxType.Text)
        If mItemType <> "0" Then
            sqlstr &= " And a.TypeListNo=" & mItemType
        End If
        Dim strTemp As String = Trim(Me.TextBox1.Text)
        If strTemp.Length > 0 Then
            Dim strTempSql As String = strTemp.Replace("'", "''")
            sqlstr &= " And (b.Bill_No='" & strTempSql & "' OR b.TableNo='" & strTempSql & "' OR a.ItemNo='" & strTempSql & "' OR a.ItemName LIKE '%" & strTempSql & "%' OR a.ItemType='" & strTempSql & "')"
        End If
        ' The grouping lists every column in the select list that is not summed, so the query is
        ' valid SQL.
        sqlstr &= " Group By c.DepartName,b.ServerMan,a.ItemNo,a.ItemName,a.ItemType,a.ItemUnite,a.ItemPrice"
        ' ServerMan is not in the sort order, so within one item the rows of different servers can
        ' appear in any order.
        sqlstr &= " Order By c.DepartName,a.ItemType,a.ItemNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                mRow = mds.Tables(0).Rows.Count

                If mRow > 0 Then
                    mRow = mRow - 1
                    For i = 0 To mRow
                        ' Each item holds 12 columns: server, item number, name, type, unit,
                        ' price, quantity, amount, net, discount, return and department.
                        ' DepartName is read first but shown last.
                        iRow = New ListViewItem

                        '服务员
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ServerMan")) Then
                            iRow.Text = Trim(mds.Tables(0).Rows(i).Item("ServerMan"))
                        Else
                            iRow.Text = " "
                        End If
                        '品名编号
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemNo")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '品名
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '菜品类别
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemType")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemType")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '单位
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '单价
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            mItemPrice = mds.Tables(0).Rows(i).Item("ItemPrice")
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '数量
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then
                            ' As in RefreshReportA, mItemPrice holds the summed quantity here,
                            ' then the amount and then the return value.
                            mItemPrice = mds.Tables(0).Rows(i).Item("ItemCount")
                            mScore(0) = mScore(0) + mItemPrice
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '金额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ScoreValue")) Then
                            mItemPrice = mds.Tables(0).Rows(i).Item("ScoreValue")
                            mScore(1) = mScore(1) + mItemPrice
                            iRow.SubItems.Add(mItemPrice.ToString)
                        Else
                            iRow.SubItems.Add(" ")
                        End If
                        '折扣额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) Then
                            mItemValue = mds.Tables(0).Rows(i).Item("ItemValue")
                            mScore(3) = mScore(3) + mItemValue
                        Else
                            mItemValue = 0
                        End If
                        '实收金额
                        mItemCount = mItemPrice - mItemValue
                        ' Net for the group is the summed amount less the summed discount. For
                        ' example, 120 less 15 gives 105.
                        mScore(2) = mScore(2) + mItemCount
                        iRow.SubItems.Add(mItemCount.ToString)
                        '折扣额
                        iRow.SubItems.Add(mItemValue.ToString)
                        '退菜金额
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReturnVal")) Then
                            mItemPrice = mds.Tables(0).Rows(i).Item("ReturnVal")
                            mScore(4) = mScore(4) + mItemPrice
                        Else
                            mItemPrice = 0
                        End If
                        iRow.SubItems.Add(mItemPrice.ToString)
                        '经营部门
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DepartName")) Then
                            iRow.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("DepartName")))
                        Else
                            iRow.SubItems.Add(" ")
                        End If

                        Me.ListView2.Items.Add(iRow)
                    Next

                    iRow = New ListViewItem
                    iRow.Text = "合计:"
                    ' The count goes under the item-number column and counts grouped rows, not
                    ' bills. For example, 5 groups reads "5 条".
                    iRow.SubItems.Add(Trim((mRow + 1).ToString) & " 条")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    iRow.SubItems.Add(" ")
                    ' Four blanks above (name, type, unit, price) place the five totals under the
                    ' quantity to return columns.
                    iRow.SubItems.Add(Trim(mScore(0).ToString))
                    iRow.SubItems.Add(Trim(mScore(1).ToString))
                    iRow.SubItems.Add(Trim(mScore(2).ToString))
                    iRow.SubItems.Add(Trim(mScore(3).ToString))
                    iRow.SubItems.Add(Trim(mScore(4).ToString))
                    iRow.SubItems.Add(" ")
                    iRow.BackColor = System.Drawing.Color.Linen
                    iRow.UseItemStyleForSubItems = True
                    Me.ListView2.Items.Add(iRow)
                End If
            End If
            ' The shared dataset is emptied after ListView2 is filled.
            mds.Clear()
        End If
        ' Restores the selection by index, the same way as ListView1.
        If Me.ListView2.Items.Count > mSelPos Then
            Me.ListView2.Items.Item(mSelPos).Selected = True
        End If

        iRow = Nothing
        Exit Sub
' Errors are cleared and the method returns silently.
errProc:
        iRow = Nothing
        Err.Clear()

    End Sub
End Class
