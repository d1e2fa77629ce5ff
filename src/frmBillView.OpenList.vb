' Lists the open bills (BillState=1) of the selected department in ListViewB1 and adds a totals
' row. RefreshNotReckonListAll builds a nested UNION query from TextBoxB1's search text and loads
' it into the shared mds dataset. It turns each row into a fifteen-column list item and puts the
' user's previous selection back by position. Enter in TextBoxB1 is routed to ButtonB1_Click.
' ButtonX2 runs TimerM_Tick and then moves focus to TableView1.
Imports System.Data.OleDb

Partial Public Class frmBillView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to EXITSUB, which clears it silently and leaves the list holding
    ''' whatever rows were already added.
    ''' </summary>
    Private Sub RefreshNotReckonListAll()
        On Error GoTo EXITSUB
        Dim mylistitem As ListViewItem
        Dim i As Long, strDate As Date, doubleValue(2) As Double, doubleItem As Double
        Dim Index As Integer = 0
        ' The selected position is saved before the list is cleared so it can be selected again at
        ' the end. It defaults to 0 when nothing was selected.
        If Me.ListViewB1.SelectedItems.Count > 0 Then Index = Me.ListViewB1.SelectedItems(0).Index
        Me.ListViewB1.Items.Clear()
        ' Running totals: 0 is item count, 1 is item value and 2 is should value.
        For i = 0 To 2 : doubleValue(i) = 0 : Next i
        ' The outer query groups the union result again, so each bill comes out as one row whose
        ' totals are the sum of its branch rows.
        sqlstr = "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal,CustomNo,Sub_No,Remarks,FastModle,"
        sqlstr &= "SUM(ItemCount)AS ItemCount,SUM(ItemValue)AS ItemValue,SUM(ShouldValue)AS ShouldValue FROM ("
        sqlstr &= "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal,CustomNo,Sub_No,Remarks,FastModle,"
        ' This branch gives every matching bill a row with zero totals, so a bill with no
        ' TCP_Bill_Item rows still appears with 0, 0, 0.
        sqlstr &= "0 AS ItemCount,0 AS ItemValue,0 AS ShouldValue FROM TCP_Bill_Inform WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And BillState=1"
        '查询条件
        Dim strValue As String = Trim(Me.TextBoxB1.Text).Replace("'", "''")
        ' Bill, table, customer and sub numbers must match exactly, while remarks and customer
        ' name match on a substring. Single quotes were doubled, so O'Neil is sent as O''Neil.
        If strValue.Length > 0 Then sqlstr &= " And (Bill_No='" & Trim(strValue) & "' Or TableNo='" & strValue & "' Or Remarks Like '%" & strValue & "%' Or CustomName Like '%" & strValue & "%' Or CustomNo='" & strValue & "' Or Sub_No='" & strValue & "')"
        ' The second branch joins item lines and adds them up per bill. Its WHERE filters must
        ' match the first branch's, or the two branches would cover different bills.
        sqlstr &= " UNION SELECT a.Bill_No,a.TableNo,a.TableName,a.TradeTime,a.TradeMan,a.RunName,a.CustomName,a.ManCount,a.RateVal,a.CustomNo,a.Sub_No,a.Remarks,a.FastModle,"
        ' ItemValue rounds each line's count times price to one decimal before summing, so 3 ×
        ' 2.34 contributes 7.0. ShouldValue sums the stored line values as they are.
        sqlstr &= "SUM(b.ItemCount)AS ItemCount,SUM(ROUND(b.ItemCount * b.ItemPrice,1))AS ItemValue,SUM(b.ItemValue)AS ShouldValue"
        sqlstr &= " FROM TCP_Bill_Inform a,TCP_Bill_Item b WHERE b.Bill_No=a.Bill_No And a.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And a.BillState=1"
        '查询条件
        strValue = Trim(Me.TextBoxB1.Text).Replace("'", "''")
        If strValue.Length > 0 Then sqlstr &= " And (a.Bill_No='" & Trim(strValue) & "' Or a.TableNo='" & strValue & "' Or a.Remarks Like '%" & strValue & "%' Or a.CustomName Like '%" & strValue & "%' Or a.CustomNo='" & strValue & "' Or a.Sub_No='" & strValue & "')"
        sqlstr &= " GROUP BY a.Bill_No,a.TableNo,a.TableName,a.TradeTime,a.TradeMan,a.RunName,a.CustomName,a.ManCount,a.RateVal,a.CustomNo,a.Sub_No,a.Remarks,a.FastModle"
        sqlstr &= ") t GROUP BY t.Bill_No,t.TableNo,t.TableName,t.TradeTime,t.TradeMan,t.RunName,t.CustomName,t.ManCount,t.RateVal,t.CustomNo,t.Sub_No,t.Remarks,t.FastModle"
        ' Newest trade first, with ties ordered by bill number.
        sqlstr &= " Order By t.TradeTime DESC,t.Bill_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim itemCount As Long = mds.Tables(0).Rows.Count
                If itemCount > 0 Then
                    ' itemCount becomes the last row index for the loop; the totals label adds 1
                    ' back to get the row count.
                    itemCount -= 1
                    For i = 0 To itemCount
                        mylistitem = New ListViewItem
                        ' Null columns get a single space so every cell keeps its position. Text
                        ' is Bill_No, and SubItems 1 to 14 follow the query's column order.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then mylistitem.Text = Trim(mds.Tables(0).Rows(i).Item("Bill_No")) Else mylistitem.Text = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TableNo"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TableName")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TableName"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then strDate = mds.Tables(0).Rows(i).Item("TradeTime") : mylistitem.SubItems.Add(strDate.ToString("yyyy-MM-dd HH:mm")) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RunName")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("RunName"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CustomName")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CustomName"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ManCount")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ManCount").ToString)) Else mylistitem.SubItems.Add(" ")
                        ' Rate is shown with a percent sign, so 10 becomes "10%".
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RateVal")) Then doubleItem = mds.Tables(0).Rows(i).Item("RateVal") : mylistitem.SubItems.Add(Trim(doubleItem.ToString) & "%") Else mylistitem.SubItems.Add(" ")
                        ' Only non-null values are added to the totals, so a null cell adds
                        ' nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then doubleItem = mds.Tables(0).Rows(i).Item("ItemCount") : doubleValue(0) += doubleItem : mylistitem.SubItems.Add(Trim(doubleItem.ToString)) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) Then doubleItem = mds.Tables(0).Rows(i).Item("ItemValue") : doubleValue(1) += doubleItem : mylistitem.SubItems.Add(Trim(doubleItem.ToString)) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ShouldValue")) Then doubleItem = mds.Tables(0).Rows(i).Item("ShouldValue") : doubleValue(2) += doubleItem : mylistitem.SubItems.Add(Trim(doubleItem.ToString)) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CustomNo")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CustomNo"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sub_No"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then mylistitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks"))) Else mylistitem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("FastModle")) Then
                            ' The FastModle flag is stored as "1" or "0" in the Tag of the
                            ' TableName cell (SubItems(2)), not as a visible column.
                            If mds.Tables(0).Rows(i).Item("FastModle") > 0 Then mylistitem.SubItems(2).Tag = "1" Else mylistitem.SubItems(2).Tag = "0"
                        Else
                            mylistitem.SubItems(2).Tag = "0"
                        End If
                        Me.ListViewB1.Items.Add(mylistitem)
                    Next
                    '汇总
                    mylistitem = New ListViewItem
                    ' The totals row is added only when at least one bill was found. With 12 bills
                    ' its label reads "合计: 12 条".
                    mylistitem.Text = "合计: " & Trim((itemCount + 1).ToString) & " 条"
                    ' Eight blank cells fill TableNo through RateVal, so the three totals land
                    ' under ItemCount, ItemValue and ShouldValue.
                    mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ")
                    mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ")
                    mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ")
                    mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ")
                    mylistitem.SubItems.Add(Trim(doubleValue(0).ToString))
                    mylistitem.SubItems.Add(Trim(doubleValue(1).ToString))
                    mylistitem.SubItems.Add(Trim(doubleValue(2).ToString))
                    mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ") : mylistitem.SubItems.Add(" ")
                    ' UseItemStyleForSubItems makes the Linen color fill the whole totals row.
                    mylistitem.BackColor = Color.Linen : mylistitem.UseItemStyleForSubItems = True
                    Me.ListViewB1.Items.Add(mylistitem)
                End If
            End If
            ' Emptying mds lets the shared dataset drop this result once the list has been filled.
            mds.Clear()
        End If
        ' The same position is selected again, which may now be a different bill or the totals
        ' row. If the list got shorter, nothing is selected.
        If Me.ListViewB1.Items.Count > Index Then Me.ListViewB1.Items(Index).Selected = True
        mylistitem = Nothing
        Exit Sub
EXITSUB:
        mylistitem = Nothing
        Err.Clear()
    End Sub

    Private Sub TextBoxB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB1.KeyDown
        On Error GoTo err_Renamed
        ' Only Enter does anything; it passes the key event on as ButtonB1_Click's arguments.
        If e.KeyCode = Keys.Enter Then ButtonB1_Click(sender, e)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Calls the timer's tick handler directly, then returns focus to TableView1.
        Call TimerM_Tick(sender, e)
        Me.TableView1.Focus()
    End Sub
End Class
