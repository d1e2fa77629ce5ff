' Fills a list view with bills in state 9 for the currently selected department, optionally
' filtered by the search box, and appends a totals row. Other handlers act on the bill selected in
' a second list, ListViewB1. RefreshNotReckonList builds its SQL in the shared sqlstr, loads it
' through GetDateSet into the shared mds, and rebuilds ListViewA1 row by row, then reselects the
' row at the earlier selection index. Enter in TextBoxA1 is forwarded to ButtonA1_Click; ButtonB2
' opens the selected bill in ShowBillEdit and reloads when it returns True, and ButtonB3 opens a
' frmConsumePrint dialog for it. Each procedure's error handler only clears the error, so a
' failure ends the procedure silently.
Partial Public Class frmBillView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second bill list; ButtonB2 and ButtonB3 act on its first selected row and skip a row whose
    ''' text begins with "合计:".
    ''' </summary>
    Friend WithEvents ListViewB1 As TDepartPos.ListViewDoubleBuffered

    '*********************************************************************
    '刷新未结帐单列表
    Private Sub RefreshNotReckonList()
        ' Any runtime error jumps to ErrorHandler, which clears it and exits, so the list can be
        ' left holding only the rows added before the failure, with no totals row.
        On Error GoTo ErrorHandler
        Dim blnHaveFindFlag As Boolean
        Dim intLoop1 As Integer
        Dim strFind As String
        Dim strShowMSg As String
        Dim dtmOpenTime As DateTime
        ' Running sums for the five numeric columns, in order ItemCount, ItemValue, ShouldValue,
        ' AllBillRate and FactValue; indices 0 to 4 feed the totals row's subitems 9 to 13.
        Dim fltTotal(4) As Double
        Dim fltTemp As Double
        Dim lngRow As Long
        Dim lngCount As Long
        Dim lsiTemp As ListViewItem
        Dim intSelIndex As Integer = 0

        ' The selection is remembered by position, not by item, because Clear below discards the
        ' items; index 0 is used when nothing is selected.
        If ListViewA1.SelectedItems.Count > 0 Then
            intSelIndex = ListViewA1.SelectedItems(0).Index
        End If
        ListViewA1.Items.Clear()

        For lngRow = 0 To 4
            fltTotal(lngRow) = 0
        Next

        '先把符合条件的取出
        sqlstr = "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal," & _
                 "ItemCount,ItemValue,ShouldValue,AllBillRate,FactValue,CustomNo,Sub_No,Remarks,FastModle"
        ' Only rows for the selected department's list number with BillState 9 are taken; the list
        ' number is concatenated without quotes, so it enters the SQL as a numeric literal.
        sqlstr = sqlstr & " FROM TCP_Bill_Inform WHERE DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And BillState=9"

        ' Blank search text adds no filter. Otherwise single quotes are doubled so the text stays
        ' inside the SQL string literals, e.g. O'Neil becomes O''Neil, and a bill matches when
        ' Bill_No, TableNo, CustomNo or Sub_No equal the text, or Remarks or CustomName contain
        ' it.
        strFind = Trim(TextBoxA1.Text)
        If strFind.Length > 0 Then
            strFind = strFind.Replace("'", "''")
            sqlstr = sqlstr & " And (Bill_No='" & Trim(strFind) & "' Or TableNo='" & strFind
            sqlstr = sqlstr & "' Or Remarks Like '%" & strFind & "%' Or CustomName Like '%" & strFind
            sqlstr = sqlstr & "%' Or CustomNo='" & strFind & "' Or Sub_No='" & strFind & "')"
        End If

        ' Newest opening time comes first, and Bill_No orders bills that share the same time.
        sqlstr = sqlstr & " Order By TradeTime DESC,Bill_No ASC"
        ' A Nothing result, or a dataset with no tables, leaves the list empty apart from the
        ' selection step at the end.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                '列表
                lngCount = mds.Tables(0).Rows.Count
                ' No totals row is added when the query returns no rows. lngCount is reused as the
                ' last row index: 3 rows give lngCount 2, the loop runs 0 to 2, and the totals row
                ' adds 1 back to show "合计: 3 条".
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For lngRow = 0 To lngCount
                        ' Resulting layout: the item text is Bill_No, then subitems 1 to 16 are
                        ' TableNo, TableName, TradeTime, TradeMan, RunName, CustomName, ManCount,
                        ' RateVal, ItemCount, ItemValue, ShouldValue, AllBillRate, FactValue,
                        ' CustomNo, Sub_No and Remarks.
                        lsiTemp = New ListViewItem

                        '单号
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Bill_No")) Then
                            lsiTemp.Text = Trim$(mds.Tables(0).Rows(lngRow).Item("Bill_No"))
                        Else
                            lsiTemp.Text = " "
                        End If

                        '台位编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("TableNo")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("TableNo")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '台位名称
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("TableName")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("TableName")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '开台时间
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("TradeTime")) Then
                            ' The value is assigned into a DateTime, so the column must hold a
                            ' date; it is shown only down to the minute.
                            dtmOpenTime = mds.Tables(0).Rows(lngRow).Item("TradeTime")
                            lsiTemp.SubItems.Add(dtmOpenTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '开台人
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("TradeMan")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("TradeMan")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '营业组
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("RunName")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("RunName")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '客户名称
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("CustomName")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("CustomName")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '人数
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ManCount")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("ManCount").ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '折让
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("RateVal")) Then
                            ' RateVal is shown with a percent sign appended, e.g. 95 shows as 95%,
                            ' and it is not added to any total.
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("RateVal")
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString) & "%")
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '品种数
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemCount")) Then
                            ' The five numeric columns are summed only when not null, so a null
                            ' cell counts as zero in its total while showing a blank.
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("ItemCount")
                            fltTotal(0) = fltTotal(0) + fltTemp
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '赠送金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemValue")) Then
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("ItemValue")
                            fltTotal(1) = fltTotal(1) + fltTemp
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '应收金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("ShouldValue")) Then
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("ShouldValue")
                            fltTotal(2) = fltTotal(2) + fltTemp
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '分单让利率
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("AllBillRate")) Then
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("AllBillRate")
                            fltTotal(3) = fltTotal(3) + fltTemp
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '实收金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("FactValue")) Then
                            fltTemp = mds.Tables(0).Rows(lngRow).Item("FactValue")
                            fltTotal(4) = fltTotal(4) + fltTemp
                            lsiTemp.SubItems.Add(Trim$(fltTemp.ToString))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '客户编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("CustomNo")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("CustomNo")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '客户附属编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Sub_No")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("Sub_No")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '备注
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("Remarks")) Then
                            lsiTemp.SubItems.Add(Trim$(mds.Tables(0).Rows(lngRow).Item("Remarks")))
                        Else
                            lsiTemp.SubItems.Add(" ")
                        End If

                        '是否快餐模式
                        If Not IsDBNull(mds.Tables(0).Rows(lngRow).Item("FastModle")) Then
                            ' FastModle is not shown as a column. It is stored in the Tag of
                            ' subitem 2, the TableName cell: "1" for any value above 0, and "0"
                            ' for zero, negative or null.
                            If mds.Tables(0).Rows(lngRow).Item("FastModle") > 0 Then
                                lsiTemp.SubItems(2).Tag = "1"
                            Else
                                lsiTemp.SubItems(2).Tag = "0"
                            End If
                        Else
                            lsiTemp.SubItems(2).Tag = "0"
                        End If

                        ListViewA1.Items.Add(lsiTemp)
                    Next

                    ' Totals row: eight blank subitems skip TableNo through RateVal so the five
                    ' sums land under subitems 9 to 13, then three blanks fill CustomNo, Sub_No
                    ' and Remarks.
                    lsiTemp = New ListViewItem
                    lsiTemp.Text = "合计: " & Trim$((lngCount + 1).ToString) & " 条"
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(Trim$(fltTotal(0).ToString))
                    lsiTemp.SubItems.Add(Trim$(fltTotal(1).ToString))
                    lsiTemp.SubItems.Add(Trim$(fltTotal(2).ToString))
                    lsiTemp.SubItems.Add(Trim$(fltTotal(3).ToString))
                    lsiTemp.SubItems.Add(Trim$(fltTotal(4).ToString))
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.SubItems.Add(" ")
                    lsiTemp.BackColor = Color.Linen
                    ' The Linen background spans the whole row because the item style applies to
                    ' all its subitems.
                    lsiTemp.UseItemStyleForSubItems = True
                    ListViewA1.Items.Add(lsiTemp)
                End If
            End If
            ' The rows are dropped from the shared dataset once they have been copied into list
            ' items.
            mds.Clear()
        End If

        ' Selection is restored by position. For example, if index 5 was selected and the list now
        ' has 4 items (3 bills plus totals), nothing is selected; the index can also land on the
        ' totals row.
        If ListViewA1.Items.Count > intSelIndex Then
            ListViewA1.Items(intSelIndex).Selected = True
        End If
        lsiTemp = Nothing
        Exit Sub

ErrorHandler:
        lsiTemp = Nothing
        Err.Clear()
    End Sub

    '**********************************************************************
    Private Sub TextBoxA1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA1.KeyDown
        On Error GoTo ErrorHandler

        ' Enter in the search box runs the same action as ButtonA1, passing the KeyEventArgs as
        ' its EventArgs.
        If e.KeyCode = Keys.Enter Then
            Call ButtonA1_Click(sender, e)
        End If
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        On Error GoTo ErrorHandler

        ' An error in any of these three steps skips the ones after it.
        Call RefreshNotReckonListAll()
        TextBoxB1.Focus()
        ButtomMA4.Tag = "1"
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB3.Click
        On Error GoTo ErrorHandler

        If ListViewB1.Items.Count > 0 Then

            If ListViewB1.SelectedItems.Count > 0 Then
                ' The totals row carries no bill number, so a selection whose text starts with
                ' "合计:" does nothing.
                If Trim$(ListViewB1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub

                Dim TemBillConsume As New frmConsumePrint

                TemBillConsume.m_strBillNo = Trim$(ListViewB1.SelectedItems(0).Text)
                ' Subitems 11 and 13 of the selected row are parsed with StringToDouble as the
                ' dialog's default rate and fact values; the payment type starts empty and both
                ' flags are off.
                TemBillConsume.m_fltDefRateValue = main_ParamList.StringToDouble(ListViewB1.SelectedItems(0).SubItems(11).Text)
                TemBillConsume.m_fltDefFactValue = main_ParamList.StringToDouble(ListViewB1.SelectedItems(0).SubItems(13).Text)
                TemBillConsume.m_strDefPayForType = ""
                TemBillConsume.m_blnAutoPrintFlag = False
                TemBillConsume.m_blnIsWXReckonFlag = False
                ' ShowDialog blocks until the dialog closes, and a form shown modally is not
                ' disposed on close, so it is disposed here.
                TemBillConsume.ShowDialog()
                TemBillConsume.Dispose()
                TemBillConsume = Nothing
            End If
        End If
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB2.Click
        On Error GoTo ErrorHandler

        Dim blnRefreshFlag As Boolean
        Dim strDListNo As String
        Dim strBillNo As String
        Dim strCreateFlag As String

        If ListViewB1.Items.Count > 0 Then
            If ListViewB1.SelectedItems.Count > 0 Then
                If Trim$(ListViewB1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub

                ' Subitem 1 is passed as the list number and the row text as the bill number. The
                ' text of subitem 2 is passed as the create flag and also sets the refresh flag
                ' when it equals "1".
                strDListNo = Trim$(ListViewB1.SelectedItems(0).SubItems(1).Text)
                strBillNo = Trim$(ListViewB1.SelectedItems(0).Text)
                strCreateFlag = Trim$(ListViewB1.SelectedItems(0).SubItems(2).Text)
                blnRefreshFlag = False
                If Trim$(ListViewB1.SelectedItems(0).SubItems(2).Text) = "1" Then blnRefreshFlag = True

                ' The list is reloaded only when ShowBillEdit returns True; the two False
                ' arguments are fixed.
                If ShowBillEdit(Me, strDListNo, strBillNo, False, False, blnRefreshFlag, strCreateFlag) Then
                    Call RefreshNotReckonListAll()
                End If
            End If
        End If
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub
End Class
