Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '刷新预订单菜物品列表------------------------------------------------------------------------------
    Private Sub RefreshBookItemList()
        ' Any error jumps to ErrorHandler, which clears it silently. A failure partway through can
        ' therefore leave ListView3 partly filled, with no totals row and no selection restored.
        On Error GoTo ErrorHandler
        Dim mylistItem As ListViewItem
        Dim intRecordCount As Long, intRecordIndex As Long
        Dim dblTmp As Double
        Dim intCount As Integer
        ' dbl(0) sums ItemCount and dbl(1) sums ItemValue over all rows. Together they become the
        ' two figures shown in the totals row.
        Dim dbl(1) As Double
        dbl(0) = 0 : dbl(1) = 0
        intCount = 0
        ' The selection is remembered by row position, not by item key. After the reload, the same
        ' index is reselected even if a different item now sits there.
        If ListView3.SelectedItems.Count > 0 Then intCount = ListView3.SelectedItems(0).Index
        ListView3.Items.Clear()
        ' Only items of the current booking (m_strListNo) are loaded, with the highest ListNo
        ' first.
        sqlstr = "SELECT * FROM TCP_Book_Item Where BListNo=" & Trim(m_strListNo) & " Order By ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                intRecordCount = mds.Tables(0).Rows.Count
                If intRecordCount > 0 Then
                    intRecordCount = intRecordCount - 1
                    ' intRecordCount was reduced by one so this inclusive loop covers every row.
                    ' For example, 3 rows give indexes 0, 1 and 2.
                    For intRecordIndex = 0 To intRecordCount

                        mylistItem = New ListViewItem
                        ' The first column is a 1-based running number rather than a database
                        ' field, so row index 0 shows "1".
                        mylistItem.Text = Trim((intRecordIndex + 1).ToString)
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemNo")) = False Then
                            mylistItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(intRecordIndex)("ItemNo"), String)))
                        Else
                            ' A blank cell is added instead of skipping the column. This keeps
                            ' every later column at the fixed sub-item index that ButtonM2_Click
                            ' reads.
                            mylistItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemName")) = False Then
                            mylistItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(intRecordIndex)("ItemName"), String)))
                        Else
                            mylistItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemType")) = False Then
                            mylistItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(intRecordIndex)("ItemType"), String)))
                        Else
                            mylistItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemUnite")) = False Then
                            mylistItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(intRecordIndex)("ItemUnite"), String)))
                        Else
                            mylistItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemCount")) = False Then
                            dblTmp = CType(mds.Tables(0).Rows(intRecordIndex)("ItemCount"), Double)
                            dbl(0) = dbl(0) + dblTmp
                            mylistItem.SubItems.Add(Trim(dblTmp.ToString))
                        Else
                            ' A null count shows "0" and adds nothing to dbl(0). Numeric columns
                            ' fall back to "0", while text columns fall back to a blank.
                            mylistItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemPrice")) = False Then
                            dblTmp = CType(mds.Tables(0).Rows(intRecordIndex)("ItemPrice"), Double)
                            ' The unit price is displayed and can be edited, but it is not added
                            ' to any total.
                            mylistItem.SubItems.Add(Trim(dblTmp.ToString))
                        Else
                            mylistItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("ItemValue")) = False Then
                            dblTmp = CType(mds.Tables(0).Rows(intRecordIndex)("ItemValue"), Double)
                            dbl(1) = dbl(1) + dblTmp
                            mylistItem.SubItems.Add(Trim(dblTmp.ToString))
                        Else
                            mylistItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intRecordIndex)("Remarks")) = False Then
                            mylistItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(intRecordIndex)("Remarks"), String)))
                        Else
                            mylistItem.SubItems.Add(" ")
                        End If
                        ' The row's ListNo key is kept in the item Tag, and ButtonM2_Click and
                        ' ButtonM3_Click use it in their WHERE clauses. TypeListNo is kept in the
                        ' Tag of the item-number cell.
                        mylistItem.Tag = Trim(mds.Tables(0).Rows(intRecordIndex)("ListNo").ToString)
                        mylistItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(intRecordIndex)("TypeListNo").ToString)
                        ListView3.Items.Add(mylistItem)
                    Next

                    ' The totals row has the text cell plus 8 sub-items, the same as a data row.
                    ' The count total lands under the ItemCount column (sub-item 5) and the value
                    ' total under ItemValue (sub-item 7).
                    mylistItem = New ListViewItem
                    mylistItem.Text = "合计:"
                    ' The totals row gets empty tags. The edit and delete handlers recognise it by
                    ' its "合计:" text and exit before using them.
                    mylistItem.Tag = ""
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems.Add(Trim(dbl(0).ToString))
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems.Add(Trim(dbl(1).ToString))
                    mylistItem.SubItems.Add(" ")
                    mylistItem.SubItems(1).Tag = ""
                    mylistItem.BackColor = Color.Linen
                    ' With this set, the Linen back colour covers every cell of the totals row.
                    mylistItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(mylistItem)

                End If
            End If
            ' The shared dataset is emptied after use so its rows are not kept until the next
            ' query.
            mds.Clear()
        End If
        ' The guard skips restoring the selection when the new list is shorter than the old index.
        If ListView3.Items.Count > intCount Then ListView3.Items(intCount).Selected = True
        mylistItem = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error GoTo ErrorHandler
        Dim frmBookPayFor As frmBookPayFor
        ' Payments can only be managed for a saved booking. A new bill exits at once, and an empty
        ' list number becomes "0" so that the next check rejects it too.
        If m_blnIsNewFlag = True Then Exit Sub
        If m_strListNo = "" Then m_strListNo = "0"
        If m_strListNo = "0" Then Exit Sub
        frmBookPayFor = New frmBookPayFor
        frmBookPayFor.m_strBListNo = m_strListNo
        frmBookPayFor.m_blnIsBookFlag = True
        frmBookPayFor.ShowDialog()
        ' The payment list is reloaded only when the payment form reports a change. The form is
        ' disposed afterwards because ShowDialog does not dispose it on close.
        If frmBookPayFor.m_blnUpdateFlag = True Then RefreshBookPayList()
        frmBookPayFor.Dispose()
        frmBookPayFor = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonM1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonM1.Click

        On Error GoTo ErrorHandler
        Dim frmItemSelList As frmItemSelList
        Dim frmBookItemEdit As frmBookItemEdit
        Dim dblTmp As Double
        ' Adding is a two-step flow: an item is picked from the catalogue, then its count, price
        ' and remarks are edited. A row is inserted only when both dialogs set m_blnUpdateFlag.
        frmItemSelList = New frmItemSelList
        frmItemSelList.m_blnIsStockFlag = False
        frmItemSelList.ShowDialog()
        If frmItemSelList.m_blnUpdateFlag = True Then
            frmBookItemEdit = New frmBookItemEdit
            frmBookItemEdit.m_strItemNo = frmItemSelList.m_strItemNo
            frmBookItemEdit.m_strItemName = frmItemSelList.m_strItemName
            frmBookItemEdit.m_strItemUnite = frmItemSelList.m_strItemUnite
            frmBookItemEdit.m_fltItemPrice = frmItemSelList.m_fltItemPrice
            frmBookItemEdit.m_strRemarks = ""
            ' The edit form opens with a default count of 1 and empty remarks.
            frmBookItemEdit.m_fltItemCount = 1
            frmBookItemEdit.ShowDialog()
            If frmBookItemEdit.m_blnUpdateFlag = True Then
                ' ItemValue is count times price, unrounded here, while ButtonM2_Click rounds to
                ' two places. For example, 3 × 12.5 gives 37.5.
                dblTmp = frmBookItemEdit.m_fltItemCount * frmBookItemEdit.m_fltItemPrice
                sqlstr = "INSERT INTO TCP_Book_Item(BListNo,ItemCount,ItemValue,ItemRate,ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,Remarks,ItemType,TypeListNo)"
                sqlstr = sqlstr & " Values(" & Trim(m_strListNo) & "," & Trim(frmBookItemEdit.m_fltItemCount.ToString) & "," & Trim(dblTmp.ToString)
                ' ItemRate is always written as 100. Text values have single quotes doubled so
                ' they stay inside the SQL string literals.
                sqlstr = sqlstr & ",100" & ",'" & Replace(Trim(frmBookItemEdit.m_strItemNo), "'", "''") & "','" & Replace(Trim(frmBookItemEdit.m_strItemName), "'", "''") & "','"
                ' Spelling, unit, type and TypeListNo come from the selection form. Item number,
                ' name, count, price and remarks come from the edit form.
                sqlstr = sqlstr & Replace(Trim(frmItemSelList.m_strItemSpell), "'", "''") & "','" & Replace(Trim(frmItemSelList.m_strItemUnite), "'", "''") & "'," & Trim(frmBookItemEdit.m_fltItemPrice.ToString)
                sqlstr = sqlstr & ",'" & Replace(Trim(frmBookItemEdit.m_strRemarks), "'", "''") & "','" & Replace(Trim(frmItemSelList.m_strItemType), "'", "''") & "'," & Trim(frmItemSelList.m_strTypeListNo) & ")"
                ' The item list is reloaded only when RunCommSql returns True.
                If RunCommSql(sqlstr, True, False, False) = True Then RefreshBookItemList()
            End If
            frmBookItemEdit.Dispose()
            frmBookItemEdit = Nothing
        End If
        frmItemSelList.Dispose()
        frmItemSelList = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonM2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonM2.Click

        On Error GoTo ErrorHandler
        Dim frmBookItemEdit As frmBookItemEdit
        Dim strListNo As String, dblCount As Double
        If ListView3.Items.Count = 0 Then Exit Sub
        If ListView3.SelectedItems.Count = 0 Then Exit Sub
        ' The Tag is read before the totals check. The totals row's empty Tag is never used,
        ' because the next line exits for that row.
        strListNo = Trim(ListView3.SelectedItems(0).Tag)
        If ListView3.SelectedItems(0).Text = "合计:" Then Exit Sub
        frmBookItemEdit = New frmBookItemEdit
        ' These sub-item indexes follow the layout built by RefreshBookItemList: 1 is item number,
        ' 2 is name, 4 is unit, 5 is count, 6 is price and 8 is remarks.
        frmBookItemEdit.m_strItemNo = Trim(ListView3.SelectedItems(0).SubItems(1).Text)
        frmBookItemEdit.m_strItemName = Trim(ListView3.SelectedItems(0).SubItems(2).Text)
        frmBookItemEdit.m_strItemUnite = Trim(ListView3.SelectedItems(0).SubItems(4).Text)
        frmBookItemEdit.m_fltItemPrice = main_ParamList.StringToDouble(ListView3.SelectedItems(0).SubItems(6).Text)
        frmBookItemEdit.m_strRemarks = Trim(ListView3.SelectedItems(0).SubItems(8).Text)
        frmBookItemEdit.m_fltItemCount = main_ParamList.StringToDouble(ListView3.SelectedItems(0).SubItems(5).Text)

        frmBookItemEdit.ShowDialog()
        If frmBookItemEdit.m_blnUpdateFlag = True Then
            ' The line value is rounded to two decimals. For example, 2.5 × 3.333 = 8.3325 is
            ' stored as 8.33.
            dblCount = Math.Round(frmBookItemEdit.m_fltItemPrice * frmBookItemEdit.m_fltItemCount, 2)
            sqlstr = "UPDATE TCP_Book_Item Set ItemCount=" & Trim(frmBookItemEdit.m_fltItemCount.ToString) & ",ItemValue=" & Trim(dblCount.ToString)
            sqlstr = sqlstr & ",ItemPrice=" & Trim(frmBookItemEdit.m_fltItemPrice.ToString)
            ' Only count, value, price and remarks are updated. Item number, name, unit and type
            ' keep their stored values.
            sqlstr = sqlstr & ",Remarks='" & Replace(Trim(frmBookItemEdit.m_strRemarks), "'", "''") & "' Where ListNo=" & strListNo
            If RunCommSql(sqlstr, True, False, False) = True Then RefreshBookItemList()
        End If
        frmBookItemEdit.Dispose()
        frmBookItemEdit = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick

        ' A double-click runs the same edit path as the button, including its totals-row and
        ' empty-selection guards.
        ButtonM2_Click(sender, e)

    End Sub

    Private Sub ButtonM3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonM3.Click

        On Error GoTo ErrorHandler
        Dim strListNo As String
        If ListView3.Items.Count = 0 Then Exit Sub
        If ListView3.SelectedItems.Count = 0 Then Exit Sub
        strListNo = Trim(ListView3.SelectedItems(0).Tag)
        If ListView3.SelectedItems(0).Text = "合计:" Then Exit Sub
        ' Nothing is deleted unless the user answers Yes.
        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        sqlstr = "DELETE FROM TCP_Book_Item WHERE ListNo=" & strListNo
        If RunCommSql(sqlstr, True, False, False) = True Then
            RefreshBookItemList()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        On Error GoTo ErrorHandler
        Dim frmBookSelTable As frmBookSelTable
        frmBookSelTable = New frmBookSelTable
        ' The table-selection form receives the booking date, the booking list number and the
        ' shift text from ComboBox1.
        frmBookSelTable.m_datBookDay = DateTime1.Value
        frmBookSelTable.m_strBListNo = m_strListNo
        frmBookSelTable.m_strBookRuns = Trim(ComboBox1.Text)
        frmBookSelTable.ShowDialog()
        If frmBookSelTable.m_blnUpdateFlag = True Then
            ' After a table change, TCP_BookTableRefreshMain is run with the booking number and 0.
            ' Its result is not checked, and the table list is reloaded either way.
            sqlstr = "EXECUTE TCP_BookTableRefreshMain " & Trim(m_strListNo) & ",0"
            RunCommSql(sqlstr, True, False, False)
            RefreshBookTableList()
        End If
        frmBookSelTable.Dispose()
        frmBookSelTable = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

        On Error GoTo ErrorHandler
        Dim strListNo As String, strTableName As String
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        ' ListView1 rows carry their TCP_Book_Table ListNo in the Tag. This value is the key used
        ' by the DELETE below.
        strListNo = Trim(ListView1.SelectedItems(0).Tag)
        If MsgBox("确实要删除选择的台号吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' The table name is read from sub-item 1 before deleting so that it can go into the usage
        ' log.
        strTableName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        sqlstr = "DELETE FROM TCP_Book_Table WHERE ListNo=" & strListNo
        If RunCommSql(sqlstr, True, False, False) = True Then
            sqlstr = "EXECUTE TCP_BookTableRefreshMain " & Trim(m_strListNo) & ",0"
            RunCommSql(sqlstr, True, False, False)
            RefreshBookTableList()
            ' The log entry, with table name, booking date and shift, is written only after the
            ' delete succeeded.
            WriteUsedInform("删除预订排房:" & strTableName & ",日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & ",班次:" & Trim(ComboBox1.Text))
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click

        On Error GoTo ErrorHandler
        Dim dblTmp As Double
        dblTmp = 0
        ' The sum of all payments recorded for this booking is read. With no payment rows the sum
        ' is null, so dblTmp stays 0.
        sqlstr = "SELECT Sum(PayForVal)AS SumPayFor FROM TCP_Book_PayFor Where BListNo=" & Trim(m_strListNo)
        ' The shared dataset is cleared before it is replaced by the new query result.
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False AndAlso mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0)("SumPayFor")) = False Then dblTmp = CDbl(mds.Tables(0).Rows(0)("SumPayFor"))
            End If
            mds.Clear()
        End If
        ' Any non-zero payment total, positive or negative, blocks cancellation before the user is
        ' even asked.
        If dblTmp <> 0 Then
            MsgBox("该订单存在押金，不能取消！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要取消该预订单吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        Else
            ' Cancelling sets BillState to 3 and stamps the server time from GetDate() and the
            ' current user name. The booking row itself is kept.
            sqlstr = "UPDATE TCP_Book_Bill Set BillState=3,DoWithDate=GetDate(),DoWithMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            sqlstr = sqlstr & " Where ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("预订取消," & DateTime1.Value.ToString("yyyy-MM-dd") & " " & Trim(ComboBox1.Text))
                ' m_blnUpdateFlag is set before closing so the caller can tell that the booking
                ' changed.
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo ErrorHandler
        ' The timer is disabled first so this work runs once each time the timer is enabled. It
        ' then focuses TextBox1 and refreshes the SMS button.
        Timer1.Enabled = False
        TextBox1.Focus()
        RefreshSMSButton()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        On Error GoTo ErrorHandler
        ' Enter moves focus along a fixed chain: TextBox1, TextBox2, IntegerInput1, IntegerInput2,
        ' ComboBox2, TextBox3, TextBox4. If the next control is disabled, focus stays where it is
        ' and nothing is skipped over.
        If e.KeyCode = Keys.Enter Then
            If TextBox2.Enabled = True Then
                TextBox2.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown

        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Enter Then
            ' When IntegerInput1 is disabled, Enter in TextBox2 does nothing, and the user must
            ' move on by other means.
            If IntegerInput1.Enabled = True Then
                IntegerInput1.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub IntegerInput1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles IntegerInput1.KeyDown

        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Enter Then
            If IntegerInput2.Enabled = True Then
                IntegerInput2.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub IntegerInput2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles IntegerInput2.KeyDown

        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Enter Then
            ' The same rule applies here: ComboBox2 receives focus only while it is enabled.
            If ComboBox2.Enabled = True Then
                ComboBox2.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown

        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Enter Then
            If TextBox3.Enabled = True Then
                TextBox3.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown

        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Enter Then
            ' TextBox4 is the end of the Enter chain shown here.
            If TextBox4.Enabled = True Then
                TextBox4.Focus()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

End Class
