' Rebuilds the third tab's report: one ListView3 row per department and server, plus a totals row.
' RefreshReportC builds a single SQL statement from the form's filter controls and runs it through
' GetDateSet. It then copies each result row into a ListViewItem while adding the numbers into a
' nine-slot accumulator for the totals row. The SQL text and the resulting dataset are held in the
' class fields sqlstr and mds, which are shared with the rest of the partial class.
Imports DevComponents.DotNetBar
Imports System.Math

Partial Public Class frmReportSaleTC
    Inherits DevComponents.DotNetBar.OfficeForm

    '//刷新一类收入统计
    Private Sub RefreshReportC()
        ' Any runtime error jumps to err_, which clears the error and leaves. ListView3 keeps
        ' whatever rows were added before the failure, and the selection is not restored.
        On Error GoTo err_
        Dim SumBillCount As Double
        Dim SumValue1 As Double, SumValue2 As Double
        Dim SumValue As Double

        ' Running totals, one slot per numeric column, in display order: 0 bills, 1 persons, 2
        ' items, 3 SumValue1, 4 SumValue1 minus SumValue2, 5 SumValue2, 6 SumValue2 minus fact, 7
        ' fact, 8 return.
        Dim dbl(8) As Double

        Dim i As Long, recCount As Long
        Dim lvi As ListViewItem
        Dim strNo As String
        Dim SelIndex As Integer

        Dim dbManCount As Double
        Dim dblSaleVal As Double
        Dim strValue As String
        Dim lngManCount As Long

        '//获取分店部门
        If ComboDepart.Enabled = False Then
            ' With the department combo disabled, the department list number comes from the global
            ' selection. A value of "0" means the whole chain rather than one department.
            strNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' The tag is set before the query runs, so it stays "1" even if the refresh fails.
        TabControl1.Tabs(2).Tag = "1"   '/已生成数据
        ' The selection is remembered by position, not by server, so after a refresh the same row
        ' index is reselected. This can be a different server, or the totals row.
        SelIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            SelIndex = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()
        For i = 0 To 8
            dbl(i) = 0
        Next
        ' The outer query adds together two inner result sets per department and server. The first
        ' gives bill-level sums with ReturnVal forced to 0. The second gives only item-level
        ' return values, with every other column forced to 0.
        sqlstr = "SELECT t.DepartName,t.ServerMan,Sum(SumBillCount)AS SumBillCount,Sum(SumManCount)AS SumManCount,Sum(SumCount)AS SumCount,Sum(SumValue1)AS SumValue1,Sum(SumValue2)AS SumValue2,Sum(SumFactVal)AS SumFactVal,SUM(ReturnVal) AS ReturnVal"
        sqlstr += " from (Select b.DepartName,a.ServerMan,Count(a.Bill_No)AS SumBillCount,Sum(a.ManCount)AS SumManCount,Sum(a.ItemCount)AS SumCount,"
        sqlstr += "Sum(a.ItemValue)AS SumValue1,Sum(a.ShouldValue)AS SumValue2,Sum(a.FactValue)AS SumFactVal,0 AS ReturnVal"
        sqlstr += " From TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2 "
        ' The lower bound is formatted to the minute and the upper bound to the second. For
        ' example, a start of 08:30:45 becomes '08:30', so bills from 08:30:00 onward are
        ' included.
        sqlstr += " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr += " And a.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr += " And a.ServerMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If
        ' Filters by chain number for the "0" department code; otherwise the list number is
        ' appended as a bare numeric literal.
        If strNo = "0" Then
            sqlstr += " And b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr += " And b.ListNo=" & strNo
        End If

        ' When the global flag is on, only bills whose CheckFlag is below 1 are counted.
        If (main_ParamList.m_blnUsedReportCalcFlag) Then
            sqlstr += " And a.CheckFlag<1"
        End If

        ' In this half, the search text matches only the bill number or table number.
        strValue = Trim(TextBox1.Text).Replace("'", "''")
        If strValue.Length > 0 Then
            sqlstr += " And (a.Bill_No='" & strValue & "' OR a.TableNo='" & strValue & "')"
        End If

        ' UNION, not UNION ALL: two identical rows from the halves collapse into one. The bill
        ' half always has ReturnVal 0 and the return half always has SumBillCount 0.
        sqlstr += " Group By b.DepartName,a.ServerMan union "

        ' The return value per item line is rounded to 2 decimals before summing. For example, 3 ×
        ' 1.005 gives 3.015, which rounds to about 3.02 before it is added.
        sqlstr += " SELECT c.DepartName,b.ServerMan,0 AS SumBillCount,0 AS SumManCount,0 AS SumCount,0 AS SumValue1,0 AS SumValue2,0 AS SumFactVal,Sum(Round(a.ItemCount * a.ReturnVal,2))As ReturnVal"
        sqlstr += " FROM TCP_Bill_Item a,TCP_Bill_Inform b,TCP_Depart_Inform c WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.DListNo=c.ListNo"
        sqlstr += " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr += " And b.RunName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr += " And b.ServerMan='" & Trim(ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If strNo = "0" Then
            sqlstr += " And c.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr += " And c.ListNo=" & strNo
        End If

        If (main_ParamList.m_blnUsedReportCalcFlag) Then
            sqlstr += " And b.CheckFlag<1"
        End If

        strValue = Trim(TextBox1.Text).Replace("'", "''")
        If strValue.Length > 0 Then
            ' In the return half, the search text can also match item number, item type, or a
            ' substring of the item name.
            sqlstr += " And (b.Bill_No='" & strValue & "' OR b.TableNo='" & strValue & "' OR a.ItemNo='" & strValue & "' OR a.ItemName LIKE '%" & strValue & "%' OR a.ItemType='" & strValue & "')"
        End If

        ' Busiest servers come first; ties are ordered by server name.
        sqlstr += " Group By c.DepartName,b.ServerMan) t Group By t.DepartName,t.ServerMan Order By SumBillCount DESC,t.ServerMan ASC"

        ' The rows are read only when a dataset with at least one table comes back; otherwise the
        ' list stays empty.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                recCount = mds.Tables(0).Rows.Count
                If (recCount > 0) Then
                    ' The loop bound becomes the last row index because For includes its upper
                    ' limit.
                    recCount = recCount - 1
                    For i = 0 To recCount
                        lvi = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ServerMan")) Then
                            lvi.Text = Trim(mds.Tables(0).Rows(i).Item("ServerMan"))
                        Else
                            lvi.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumBillCount")) Then
                            SumBillCount = mds.Tables(0).Rows(i).Item("SumBillCount")
                            ' The bill count is kept as a Long for the per-bill average computed
                            ' further down.
                            lngManCount = SumBillCount
                            dbl(0) = dbl(0) + SumBillCount
                            lvi.SubItems.Add(Trim(SumBillCount.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumManCount")) Then
                            SumBillCount = mds.Tables(0).Rows(i).Item("SumManCount")
                            dbl(1) = dbl(1) + SumBillCount
                            lvi.SubItems.Add(Trim(SumBillCount.ToString))
                        Else
                            ' A missing person count is treated as 0, so the per-person average
                            ' below falls back to 0 instead of using a stale value.
                            SumBillCount = 0
                            lvi.SubItems.Add(" ")
                        End If
                        ' SumBillCount is reused as scratch space; at this point it holds the
                        ' person count, which is saved before the item count overwrites it.
                        dbManCount = SumBillCount
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) Then
                            SumBillCount = mds.Tables(0).Rows(i).Item("SumCount")
                            dbl(2) = dbl(2) + SumBillCount
                            lvi.SubItems.Add(Trim(SumBillCount.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumValue1")) Then
                            SumValue1 = mds.Tables(0).Rows(i).Item("SumValue1")
                            dbl(3) = dbl(3) + SumValue1
                        Else
                            SumValue1 = 0
                        End If
                        lvi.SubItems.Add(Trim(SumValue1.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumValue2")) Then
                            SumValue2 = mds.Tables(0).Rows(i).Item("SumValue2")
                            dbl(5) = dbl(5) + SumValue2
                        Else
                            SumValue2 = 0
                        End If
                        ' Example: SumValue1 120.5 and SumValue2 100 give 20.5 in this column, and
                        ' dbl(4) grows by the rounded figure.
                        SumValue = Round(SumValue1 - SumValue2, 2)
                        dbl(4) = dbl(4) + SumValue
                        lvi.SubItems.Add(Trim(SumValue.ToString))
                        lvi.SubItems.Add(Trim(SumValue2.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumFactVal")) Then
                            SumValue1 = mds.Tables(0).Rows(i).Item("SumFactVal")
                            dbl(7) = dbl(7) + SumValue1
                        Else
                            SumValue1 = 0
                        End If
                        dblSaleVal = SumValue1

                        ' Example: SumValue2 100 and fact value 95 give 5 here. SumValue1 now
                        ' holds the fact value, which is also kept in dblSaleVal for the averages.
                        SumValue = Round(SumValue2 - SumValue1, 2)
                        dbl(6) = dbl(6) + SumValue
                        lvi.SubItems.Add(Trim(SumValue.ToString))
                        lvi.SubItems.Add(Trim(SumValue1.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReturnVal")) Then
                            SumValue1 = mds.Tables(0).Rows(i).Item("ReturnVal")
                            dbl(8) = dbl(8) + SumValue1
                            lvi.SubItems.Add(Trim(SumValue1.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        ' Fact value per person. For example, 95 over 4 persons gives 23.75; zero
                        ' persons gives 0 rather than a division by zero.
                        If (dbManCount > 0) Then
                            SumValue1 = Round(dblSaleVal / dbManCount, 2)
                        Else
                            SumValue1 = 0
                        End If
                        lvi.SubItems.Add(Trim(SumValue1.ToString))
                        ' Fact value per bill. For example, 95 over 2 bills gives 47.5.
                        If (lngManCount > 0) Then
                            SumValue1 = Round(dblSaleVal / lngManCount, 2)
                        Else
                            SumValue1 = 0
                        End If
                        lvi.SubItems.Add(Trim(SumValue1.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DepartName")) Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("DepartName")))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        ListView3.Items.Add(lvi)
                    Next

                    ' The totals row is only added when at least one data row was listed.
                    lvi = New ListViewItem
                    lvi.Text = "合计:"
                    lvi.SubItems.Add(Trim(dbl(0).ToString))
                    lvi.SubItems.Add(Trim(dbl(1).ToString))
                    lvi.SubItems.Add(Trim(dbl(2).ToString))
                    lvi.SubItems.Add(Trim(dbl(3).ToString))
                    lvi.SubItems.Add(Trim(dbl(4).ToString))
                    lvi.SubItems.Add(Trim(dbl(5).ToString))
                    lvi.SubItems.Add(Trim(dbl(6).ToString))
                    lvi.SubItems.Add(Trim(dbl(7).ToString))
                    lvi.SubItems.Add(Trim(dbl(8).ToString))
                    ' The totals-row averages are recomputed from the grand totals, not averaged
                    ' over the rows. For example, a fact total of 500 over 10 persons gives 50.
                    dbManCount = dbl(1)
                    dblSaleVal = dbl(7)

                    If (dbManCount > 0) Then
                        SumValue1 = Round(dblSaleVal / dbManCount, 2)
                    Else
                        SumValue1 = 0
                    End If
                    lvi.SubItems.Add(Trim(SumValue1.ToString))
                    lngManCount = dbl(0)
                    If (lngManCount > 0) Then
                        SumValue1 = Round(dblSaleVal / lngManCount, 2)
                    Else
                        SumValue1 = 0
                    End If
                    lvi.SubItems.Add(Trim(SumValue1.ToString))
                    ' The department column is left blank because the totals span every
                    ' department.
                    lvi.SubItems.Add(" ")
                    lvi.BackColor = Color.Linen
                    lvi.UseItemStyleForSubItems = True

                    ListView3.Items.Add(lvi)
                End If
            End If

            ' The dataset is emptied after its rows have been copied into the list.
            mds.Clear()
        End If

        ' Reselects only when the remembered index still exists in the rebuilt list.
        If (ListView3.Items.Count > SelIndex) Then
            ListView3.Items(SelIndex).Selected = True
        End If

        lvi = Nothing
        Exit Sub
' The error path discards the error without any message to the user.
err_:
        lvi = Nothing
        Err.Clear()
    End Sub

End Class
