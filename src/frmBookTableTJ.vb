' Shows a seven-day grid of table bookings for one department, with one row per table and one
' column per day starting at the chosen date. On load the start date comes from the server, and
' the department and table-type combos are filled before the grid is built. RefreshTableList
' rebuilds the grid in two passes: a table query adds the rows, then a booking query drops each
' booking's BillRuns into a cell. That cell is found by GetColIndex, which matches the date
' against a column header, and GetRowIndex, which matches the table number against a row. Both
' helpers return a 1-based index, or 0 for no match. The queries share the module-level sqlstr and
' mds, and most routines swallow errors with Err.Clear.
Imports DevComponents.DotNetBar

Public Class frmBookTableTJ

    Private Sub frmBookSelTable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo labError:

        Exit Sub
labError:
        Err.Clear()
    End Sub
    Private Sub frmBookSelTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DateTime1.Value = GetServerDate()
        LoadDepartCombox(ComboDepart, True)
        Call RefreshItemType()

        Call RefreshTableList()
    End Sub
    Private Sub RefreshListHeader()
        On Error GoTo labError:

        ' Columns 4 to 10 get the start date plus 0 to 6 days, in the same yyyy-MM-dd form that
        ' GetColIndex later compares against booking dates, so the two formats must stay
        ' identical.
        With DateTime1.Value

            ListView1.Columns.Item(4).Text = .ToString("yyyy-MM-dd")
            ListView1.Columns.Item(5).Text = .AddDays(1).ToString("yyyy-MM-dd")
            ListView1.Columns.Item(6).Text = .AddDays(2).ToString("yyyy-MM-dd")
            ListView1.Columns.Item(7).Text = .AddDays(3).ToString("yyyy-MM-dd")
            ListView1.Columns.Item(8).Text = .AddDays(4).ToString("yyyy-MM-dd")
            ListView1.Columns.Item(9).Text = .AddDays(5).ToString("yyyy-MM-dd")
            ListView1.Columns.Item(10).Text = .AddDays(6).ToString("yyyy-MM-dd")
        End With

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo labError:

        ' The group boxes stretch to the right edge of the client area and GroupBox2 also
        ' stretches to the bottom, with the list view inset by 4 and 10 pixels.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left

        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top


        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub frmBookInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ReSizeForm()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 refreshes and Escape closes, but only while the matching button is enabled.
    ''' </summary>
    Private Sub frmItemLineEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo labError:

        Call Me.RefreshTableList()

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub RefreshItemType()
        On Error GoTo labError:

        Dim iRow, rsCount As Long

        ' The first entry is the "all types" sentinel; RefreshTableList recognises it by its exact
        ' text and then applies no type filter.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")


        ' The type list always comes from the department held in the main parameters, not from
        ' ComboDepart.
        sqlstr = "Select TypeName from TCP_Table_Type Where DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                rsCount = mds.Tables(0).Rows.Count
                If rsCount > 0 Then
                    rsCount = rsCount - 1
                    For iRow = 0 To rsCount
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("TypeName")) = False Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(iRow).Item("TypeName")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub RefreshTableList()
        On Error GoTo labError:

        Dim iRow, rsCount As Long
        Dim Dvalue As DateTime
        Dim iCol, iRow2, iTableState As Integer
        Dim strType, strTypeName, strTmp1, strTmp2, strDepartListNo, strTableNo As String
        Dim lsvItem As ListViewItem
        Dim iSelIndex As Integer

        ' An empty strType means no type filter is added to either query below.
        strType = Trim(ComboBox1.Text)
        If strType = "<所有>" Then
            strType = ""
        End If

        ' When the department combo is disabled, the department fixed in the main parameters is
        ' used; otherwise its list number is looked up from the combo text.
        If ComboDepart.Enabled = False Then
            strDepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))
        End If

        ' The selected row index is saved before the list is cleared and reselected at the end. It
        ' defaults to 0, so the first row becomes selected whenever the list is not empty.
        iSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            iSelIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()
        ' Headers are relabelled before any booking is placed, because cell lookup depends on the
        ' header text.
        Call RefreshListHeader()

        sqlstr = "SELECT a.ListNo,a.TableNo,a.TableName,b.TypeName,a.TableState,a.ManCount FROM TCP_Table_Inform a,TCP_Table_Type b Where a.TypeListNo=b.ListNo And b.DListNo=" & strDepartListNo
        If strType.Length > 0 Then
            sqlstr = sqlstr & " And b.TypeName='" & Replace(strType, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By a.TableNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                rsCount = mds.Tables(0).Rows.Count
                If rsCount > 0 Then
                    rsCount = rsCount - 1
                    For iRow = 0 To rsCount
                        lsvItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("TableNo")) = False Then
                            ' The row text is the trimmed table number, which GetRowIndex matches
                            ' against the trimmed TableNo of each booking. A null number becomes "
                            ' ", which no booking can match.
                            lsvItem.Text = Trim(mds.Tables(0).Rows(iRow).Item("TableNo"))
                        Else
                            lsvItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("TableName")) = False Then
                            lsvItem.SubItems.Add(mds.Tables(0).Rows(iRow).Item("TableName"))
                        Else
                            lsvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("TypeName")) = False Then
                            lsvItem.SubItems.Add(mds.Tables(0).Rows(iRow).Item("TypeName"))
                        Else
                            lsvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("TableState")) = False Then
                            iTableState = mds.Tables(0).Rows(iRow).Item("TableState")
                        Else
                            iTableState = 0
                        End If
                        ' The state code maps to a label: 1 in use, 2 under repair, 3 booked, 4
                        ' dirty; 0, null or any other value shows as free.
                        strTmp2 = "空闲"
                        Select Case iTableState
                            Case 1
                                strTmp2 = "使用"
                            Case 2
                                strTmp2 = "维修"
                            Case 3
                                strTmp2 = "预订"
                            Case 4
                                strTmp2 = "脏房"
                        End Select
                        lsvItem.SubItems.Add(strTmp2)

                        ' Seven placeholder cells fill the day columns 4 to 10, so they exist
                        ' before bookings are written into them by index; " " trims to empty,
                        ' which marks the cell as unused.
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")
                        lsvItem.SubItems.Add(" ")

                        ' Item Tag holds the table's ListNo, and SubItems(2).Tag holds its seat
                        ' count as text, with null read as 0; iTableState is reused here to carry
                        ' that count.
                        lsvItem.Tag = Trim(mds.Tables(0).Rows(iRow).Item("ListNo").ToString)
                        lsvItem.SubItems(1).Tag = "" '台位
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("ManCount")) = False Then
                            iTableState = mds.Tables(0).Rows(iRow).Item("ManCount")
                        Else
                            iTableState = 0
                        End If
                        lsvItem.SubItems(2).Tag = Trim(iTableState.ToString) '人数
                        ListView1.Items.Add(lsvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        strTableNo = ""
        ' The window runs from midnight of the start date to 23:59:59 on day six, matching the
        ' seven header columns; any time of day in DateTime1 is dropped by the date-only format.
        ' Only bookings with BillState below 2 are read.
        sqlstr = "SELECT a.ListNo,a.BillDate,a.BillRuns,b.TableNo FROM TCP_Book_Bill a,TCP_Book_Table b Where b.BListNo=a.ListNo And a.BillState<2 And a.DListNo=" & Trim(strDepartListNo) & " And a.BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.BillDate<='" & DateTime1.Value.AddDays(6).ToString("yyyy-MM-dd") & " 23:59:59'"
        If strType.Length > 0 Then
            sqlstr = sqlstr & " And b.TableType='" & Replace(strType, "'", "''") & "'"
        End If
        ' Sorting by BillRuns within date and table makes several runs in one cell appear in
        ' ascending order.
        sqlstr = sqlstr & " Order By a.BillDate ASC,b.TableNo ASC,a.BillRuns ASC"
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                rsCount = mds.Tables(0).Rows.Count
                If rsCount > 0 Then
                    For iRow = 0 To rsCount - 1
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("BillDate")) = False Then
                            Dvalue = mds.Tables(0).Rows(iRow).Item("BillDate")
                            strTypeName = Dvalue.ToString("yyyy-MM-dd")

                            If IsDBNull(mds.Tables(0).Rows(iRow).Item("BillRuns")) = False Then
                                strTmp2 = Trim(mds.Tables(0).Rows(iRow).Item("BillRuns"))
                            Else
                                strTmp2 = ""
                            End If

                            If IsDBNull(mds.Tables(0).Rows(iRow).Item("TableNo")) = False Then
                                strTableNo = Trim(mds.Tables(0).Rows(iRow).Item("TableNo"))
                            Else
                                strTableNo = ""
                            End If

                            ' For example, a booking dated two days after the start matches the
                            ' header of column 6, so GetColIndex returns 7 and the cell written is
                            ' SubItems(6); a date or table with no match yields 0 and the booking
                            ' is skipped.
                            iCol = GetColIndex(strTypeName)
                            iRow2 = GetRowIndex(strTableNo)
                            If iRow2 > 0 And iCol > 0 Then
                                strTmp1 = Trim(ListView1.Items(iRow2 - 1).SubItems(iCol - 1).Text)
                                ' A second booking for the same table and day is appended after a
                                ' space, giving text such as "1 2" instead of overwriting the
                                ' first.
                                If strTmp1.Length > 0 Then
                                    ListView1.Items(iRow2 - 1).SubItems(iCol - 1).Text = strTmp1 & " " & strTmp2
                                Else
                                    ListView1.Items(iRow2 - 1).SubItems(iCol - 1).Text = strTmp2
                                End If
                            End If
                        End If
                    Next
                End If
                mds.Clear()
            End If
        End If

        ' The saved index is reapplied only if the rebuilt list is still long enough to contain
        ' it; an empty list gets no selection.
        If iSelIndex < ListView1.Items.Count Then
            ListView1.Items(iSelIndex).Selected = True
        End If

        If lsvItem Is Nothing = False Then lsvItem = Nothing
        Exit Sub
labError:
        If lsvItem Is Nothing = False Then lsvItem = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Scans only from column 4 onward, so the fixed text columns can never match a date. It
    ''' returns the column index plus one, or 0 when no header matches.
    ''' </summary>
    Private Function GetColIndex(ByVal p_strDay As String) As Integer
        On Error GoTo labError:

        Dim iRow, rsCount As Integer
        Dim strTmp1 As String

        GetColIndex = 0

        strTmp1 = p_strDay

        rsCount = ListView1.Columns.Count
        If rsCount > 0 Then
            For iRow = 4 To rsCount - 1
                If ListView1.Columns.Item(iRow).Text = strTmp1 Then
                    GetColIndex = iRow + 1
                    Exit Function
                End If
            Next
        End If

        Exit Function
labError:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the position of the first row whose text equals the table number, plus one, or 0
    ''' when none matches. With duplicate table numbers, only the first of them receives bookings.
    ''' </summary>
    Private Function GetRowIndex(ByVal p_strTableNo As String) As Integer
        On Error GoTo labError:

        Dim iRow, rsCount As Integer
        Dim strTmp1 As String

        GetRowIndex = 0

        strTmp1 = p_strTableNo

        rsCount = ListView1.Items.Count
        If rsCount > 0 Then
            For iRow = 0 To rsCount - 1
                If ListView1.Items.Item(iRow).Text = strTmp1 Then
                    GetRowIndex = iRow + 1
                    Exit Function
                End If
            Next
        End If

        Exit Function
labError:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Checked rows turn the table number, name, type and state cells blue, and unchecking turns
    ''' them back to black; the day cells keep their colour.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If e.Item.Checked = True Then
            e.Item.ForeColor = Color.Blue
            e.Item.SubItems(1).ForeColor = Color.Blue
            e.Item.SubItems(2).ForeColor = Color.Blue
            e.Item.SubItems(3).ForeColor = Color.Blue
        Else
            e.Item.ForeColor = Color.Black
            e.Item.SubItems(1).ForeColor = Color.Black
            e.Item.SubItems(2).ForeColor = Color.Black
            e.Item.SubItems(3).ForeColor = Color.Black
        End If
    End Sub


    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo labError:

        Dim frmObj As frmListViewPrintSet

        frmObj = New frmListViewPrintSet
        With frmObj
            ' The subtitle records the department, start date and time, type filter, current user
            ' and print time shown on the printed grid.
            .m_strReportSubTitle = "部门:" & Trim(ComboDepart.Text) & ", 起始日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & ", 桌台类型:" _
                                    & Trim(ComboBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
            .m_strReportTitle = Me.Text
            .m_objListView = ListView1
            .ShowDialog()
            ' Only when the dialog saved a configuration is it read back into the list view. A
            ' successful read makes the headers clickable; a failed read makes them non-clickable.
            If .m_blnSaveConfitFlag = True Then
                '重新读取一遍打印设置
                If ReadReportConfigSub(.m_objListView) = True Then
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            .Dispose()
            frmObj = Nothing
        End With

        Exit Sub
labError:
        Err.Clear()
    End Sub
End Class
