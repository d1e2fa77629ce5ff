''' <summary>
''' Lets the user attach tables of the selected department to one booking bill. Callers set
''' m_strBListNo, m_datBookDay and m_strBookRuns before showing the form, then read m_blnUpdateFlag
''' after it closes. Loading fills the type filter, labels four date columns starting at the booking
''' day, and lists each table with its state and the runs already booked on each of those days.
''' Tables booked for the same day and run by another bill are marked and block confirmation.
''' Confirming inserts one TCP_Book_Table row per checked table. All queries reuse the shared sqlstr
''' and mds.
''' </summary>
Public Class frmBookSelTable
    ''' <summary>
    ''' Reset to False on load and set True only after the confirm path has run its inserts, so the
    ''' caller can tell a confirmed selection from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Concatenated into SQL without quotes, so it must be numeric text; it is also compared with
    ''' each booking's ListNo so the bill's own bookings are never flagged as conflicts.
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' First day of the four-day window; it becomes the header of column 4 and the date picker's
    ''' value.
    ''' </summary>
    Public m_datBookDay As Date
    ''' <summary>
    ''' Run compared with each booking's BillRuns on the booking day; it is also the only entry
    ''' placed in ComboBox1.
    ''' </summary>
    Public m_strBookRuns As String
    '------------------------------------------------------------------------------
    '过程：窗口关闭
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub frmBookSelTable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Holds no cleanup; any error raised here is cleared and ignored.
        On Error GoTo ProcError
        Exit Sub
ProcError:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------
    '过程：窗口加载
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub frmBookSelTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters: RefreshTableList reads ComboBox2.Text and DateTime1.Value, and it places
        ' bookings by matching the date headers, so both must be set up before it runs.
        RefreshItemType()
        InitControl()
        RefreshTableList()
        ' Cleared after loading so that only a confirmation in this session reports a change.
        m_blnUpdateFlag = False
    End Sub
    '------------------------------------------------------------------------------
    '过程：初始化控件
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub InitControl()
        Dim datTmp As Date
        On Error GoTo ProcError
        datTmp = m_datBookDay
        ' The booking query's date range is taken from this picker, not directly from
        ' m_datBookDay.
        DateTime1.Value = datTmp
        ' Headers use the same yyyy-MM-dd text that RefreshTableList builds from each BillDate,
        ' because GetColIndex finds a booking's column by exact text match; with booking day D,
        ' columns 4 to 7 read D, D+1, D+2 and D+3.
        ListView1.Columns.Item(4).Text = datTmp.ToString("yyyy-MM-dd")
        ListView1.Columns.Item(5).Text = datTmp.AddDays(1).ToString("yyyy-MM-dd")
        ListView1.Columns.Item(6).Text = datTmp.AddDays(2).ToString("yyyy-MM-dd")
        ListView1.Columns.Item(7).Text = datTmp.AddDays(3).ToString("yyyy-MM-dd")

        ComboBox1.Items.Add(Trim(m_strBookRuns))
        ComboBox1.Text = Trim(m_strBookRuns)
        Exit Sub
' Any error, such as the list having fewer than eight columns, skips the remaining steps,
' including filling ComboBox1.
ProcError:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------
    '过程：刷新桌台类型
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub RefreshItemType()
        On Error GoTo ProcError
        Dim lngI As Long
        Dim lngCount As Long
        ComboBox2.Items.Clear()
        ' The "<所有>" (all) entry comes first; RefreshTableList treats this exact text as no type
        ' filter.
        ComboBox2.Items.Add("<所有>")

        ' Only types belonging to the currently selected department are listed, sorted by name.
        sqlstr = "Select TypeName from TCP_Table_Type Where DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' Converts the count to the last 0-based index, because the For loop includes
                    ' its upper bound.
                    lngCount = lngCount - 1
                    For lngI = 0 To lngCount
                        ' Null type names are skipped, so the list can be shorter than the row
                        ' count.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TypeName")) Then
                            ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("TypeName")))
                        End If
                    Next lngI
                End If
            End If
            mds.Clear()
        End If

        ' Starts with no type filter, so the first refresh shows every table of the department.
        ComboBox2.Text = "<所有>"
        Exit Sub
ProcError:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------
    '过程：取消
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing here leaves m_blnUpdateFlag False.
        Me.Close()
    End Sub
    '------------------------------------------------------------------------------
    '过程：键盘控制
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub frmItemLineEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 acts as confirm and Escape as cancel, each only while its button is enabled; keys
        ' pressed in child controls reach this handler only when the form's KeyPreview is on.
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------
    '过程：确定选择
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim blnOk As Boolean
        Dim lngCount As Integer
        Dim lngI As Integer
        Dim lngJ As Integer
        Dim intPersons As Integer
        Dim strTableNo As String
        Dim strTableName As String
        Dim strTitleData As String
        Dim strTablePerson As String
        On Error GoTo ProcError
        ' An empty list does nothing and leaves the form open.
        If ListView1.Items.Count > 0 Then
            lngJ = 0
            lngCount = ListView1.Items.Count - 1
            blnOk = True
            ' First pass: any checked table carrying the conflict tag "1" set by RefreshTableList
            ' cancels the whole selection after a message; otherwise lngJ counts the checked rows.
            For lngI = 0 To lngCount
                If ListView1.Items(lngI).Checked Then
                    If Trim(ListView1.Items(lngI).SubItems(1).Tag) = "1" Then
                        blnOk = False
                        MsgBox("台号 " & Trim(ListView1.Items(lngI).Text) & " 被占用，不能继续选择！", MsgBoxStyle.Exclamation, "提示")
                        Exit For
                    Else
                        lngJ = lngJ + 1
                    End If
                End If
            Next lngI

            If blnOk Then
                ' With nothing checked, a short toast is shown and the form stays open.
                If lngJ < 1 Then
                    ShowTostMessage(Me, "请勾选要选择的台号！", 1000, True)
                Else
                    strTitleData = ""
                    ' Second pass: each checked row becomes one insert command, run separately.
                    For lngI = 0 To lngCount
                        If ListView1.Items(lngI).Checked Then
                            strTableNo = Trim(ListView1.Items(lngI).Text)
                            strTableName = Trim(ListView1.Items(lngI).SubItems(1).Text)
                            ' SubItems(2).Tag holds the table's ManCount as text, set during the
                            ' refresh.
                            intPersons = main_ParamList.StringToLong(ListView1.Items(lngI).SubItems(2).Tag)
                            ' SubItems(2).Text is the table's type name, so TableType stores the
                            ' type name; the booking query later filters on b.TableType by that
                            ' same name.
                            strTablePerson = Trim(ListView1.Items(lngI).SubItems(2).Text)

                            ' Single quotes in text values are doubled so each string literal
                            ' stays intact.
                            sqlstr = "INSERT INTO TCP_Book_Table(BListNo,TradeTime,TradeMan,TableNo,TableName,TableNum,TableType)" & _
                                      " Values(" & Trim(m_strBListNo) & ",GetDate()" & _
                                      ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(strTableNo, "'", "''") & "','" & Replace(strTableName, "'", "''") & "'," & _
                                      Trim(intPersons.ToString) & ",'" & Replace(strTablePerson, "'", "''") & "')"
                            ' Prefixing IF NOT EXISTS makes the insert skip a table that is
                            ' already attached to this bill, so repeated confirmations do not add
                            ' duplicates.
                            sqlstr = "IF NOT EXISTS(Select ListNo from TCP_Book_Table Where BListNo=" & Trim(m_strBListNo) & " And TableNo='" & Replace(strTableNo, "'", "''") & "') " & sqlstr
                            If RunCommSql(sqlstr, True, False, False) Then
                                lngJ = lngJ + 1
                                ' Table numbers are gathered with a trailing comma each, e.g.
                                ' "A01,A02,".
                                strTitleData = strTitleData & strTableNo & ","
                            End If
                        End If
                    Next lngI
                    ' The log text is cut to its first 140 characters.
                    If strTitleData.Length > 140 Then
                        strTitleData = Mid(strTitleData, 1, 140)
                    End If
                    WriteUsedInform("预订单排房:" & strTitleData)
                    ' Set once the loop has finished, whether or not every command succeeded.
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            End If
        End If
        Exit Sub
ProcError:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------
    '过程：刷新桌台状态
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub RefreshTableList()
        On Error GoTo ProcError
        Dim lngI As Long
        Dim lngCols As Long
        Dim lngCol As Integer
        Dim lngRow As Integer
        Dim intState As Integer
        Dim strState As String

        Dim strTypeName As String
        Dim strTableNo As String
        Dim strCellText As String
        Dim datBillDay As Date
        Dim objBill As ListViewItem
        Dim strCurrData As String
        Dim intSel As Integer
        ' "<所有>" becomes an empty filter, and both queries below skip their type condition when it
        ' is empty.
        strTypeName = Trim(ComboBox2.Text)
        If strTypeName = "<所有>" Then
            strTypeName = ""
        End If
        ' Remembers the selected row index so the same position can be selected again after the
        ' list is rebuilt.
        intSel = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSel = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' First query: every table of the department joined to its type, sorted by table number so
        ' row order follows TableNo.
        sqlstr = "SELECT a.ListNo,a.TableNo,a.TableName,b.TypeName,a.TableState,a.ManCount FROM TCP_Table_Inform a,TCP_Table_Type b"
        sqlstr = sqlstr & " Where a.TypeListNo=b.ListNo And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        If strTypeName.Length > 0 Then
            sqlstr = sqlstr & " And b.TypeName='" & Replace(strTypeName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By a.TableNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCols = mds.Tables(0).Rows.Count
                If lngCols > 0 Then
                    lngCols = lngCols - 1
                    For lngI = 0 To lngCols
                        ' Column layout built below: 0 table number, 1 table name, 2 type name, 3
                        ' state label, 4 to 7 one blank cell per date header.
                        objBill = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TableNo")) Then
                            objBill.Text = Trim(mds.Tables(0).Rows(lngI).Item("TableNo"))
                        Else
                            objBill.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TableName")) Then
                            objBill.SubItems.Add(mds.Tables(0).Rows(lngI).Item("TableName"))
                        Else
                            objBill.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TypeName")) Then
                            objBill.SubItems.Add(mds.Tables(0).Rows(lngI).Item("TypeName"))
                        Else
                            objBill.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TableState")) Then
                            ' A state code of 1 to 4 picks a label; 0, null or any other code
                            ' shows the idle label "空闲".
                            intState = mds.Tables(0).Rows(lngI).Item("TableState")
                        Else
                            intState = 0
                        End If
                        strState = "空闲"
                        Select Case intState
                            Case 1
                                strState = "使用"
                            Case 2
                                strState = "维修"
                            Case 3
                                strState = "预订"
                            Case 4
                                strState = "脏房"
                        End Select
                        objBill.SubItems.Add(strState)
                        ' These blank cells are trimmed to empty later, so the first booking
                        ' written to a cell replaces the blank instead of appending to it.
                        objBill.SubItems.Add(" ")
                        objBill.SubItems.Add(" ")
                        objBill.SubItems.Add(" ")
                        objBill.SubItems.Add(" ")

                        ' The item Tag keeps the table's ListNo.
                        objBill.Tag = Trim(mds.Tables(0).Rows(lngI).Item("ListNo").ToString)
                        ' Clears the conflict flag on every rebuild, so only bookings found in
                        ' this refresh can block confirmation.
                        objBill.SubItems(1).Tag = ""
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ManCount")) Then
                            ' intState is reused here to hold ManCount.
                            intState = mds.Tables(0).Rows(lngI).Item("ManCount")
                        Else
                            intState = 0
                        End If
                        objBill.SubItems(2).Tag = Trim(intState.ToString)

                        ListView1.Items.Add(objBill)
                    Next lngI
                End If
            End If
            mds.Clear()
        End If

        strTableNo = ""
        ' Second query: bookings with BillState below 2 in the department whose BillDate falls
        ' from the picker's day up to 23:59:59 three days later, joined to their tables.
        sqlstr = "SELECT a.ListNo,a.BillDate,a.BillRuns,b.TableNo FROM TCP_Book_Bill a,TCP_Book_Table b Where b.BListNo=a.ListNo And a.BillState<2 And a.DListNo=" & _
                  Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And a.BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And a.BillDate<='" & DateTime1.Value.AddDays(3).ToString("yyyy-MM-dd") & " 23:59:59'"
        If strTypeName.Length > 0 Then
            sqlstr = sqlstr & " And b.TableType='" & Replace(strTypeName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By a.BillDate ASC,b.TableNo ASC,a.BillRuns ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCols = mds.Tables(0).Rows.Count
                If lngCols > 0 Then
                    For lngI = 0 To lngCols - 1
                        ' A booking with a null BillDate is skipped entirely.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("BillDate")) Then
                            datBillDay = mds.Tables(0).Rows(lngI).Item("BillDate")
                            strCurrData = datBillDay.ToString("yyyy-MM-dd")
                            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("BillRuns")) Then
                                strState = Trim(mds.Tables(0).Rows(lngI).Item("BillRuns"))
                            Else
                                strState = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TableNo")) Then
                                strTableNo = Trim(mds.Tables(0).Rows(lngI).Item("TableNo"))
                            Else
                                strTableNo = ""
                            End If
                            ' Both helpers return 1-based positions and 0 when nothing matches,
                            ' hence the checks for > 0 and the -1 below; a booking on D+1 matches
                            ' header column 5, GetColIndex returns 6, and subitem 5 is written.
                            lngCol = GetColIndex(strCurrData)
                            lngRow = GetRowIndex(strTableNo)
                            If lngRow > 0 And lngCol > 0 Then
                                strCellText = Trim(ListView1.Items(lngRow - 1).SubItems(lngCol - 1).Text)
                                ' Several bookings in one cell are joined with spaces; the ORDER
                                ' BY puts them in BillRuns order, e.g. "1 2".
                                If strCellText.Length > 0 Then
                                    ListView1.Items(lngRow - 1).SubItems(lngCol - 1).Text = strCellText & " " & strState
                                Else
                                    ListView1.Items(lngRow - 1).SubItems(lngCol - 1).Text = strState
                                End If
                                ' lngCol 5 is subitem 4, the booking-day column. The same run
                                ' booked there by a different bill marks the table as taken, which
                                ' Button1_Click refuses; the bill's own bookings are shown but
                                ' never flagged.
                                If lngCol = 5 AndAlso strState = m_strBookRuns AndAlso Trim(mds.Tables(0).Rows(lngI).Item("ListNo").ToString) <> Trim(m_strBListNo) Then
                                    ' Without turning this off, the item's style overrides the
                                    ' subitem's BackColor and the highlight would not show.
                                    ListView1.Items(lngRow - 1).UseItemStyleForSubItems = False
                                    ListView1.Items(lngRow - 1).SubItems(4).BackColor = Color.Linen
                                    ListView1.Items(lngRow - 1).SubItems(1).Tag = "1"
                                End If
                            End If
                        End If
                    Next lngI
                End If
            End If
            mds.Clear()
        End If
        ' Restores the remembered position if the new list is long enough; with nothing selected
        ' before, the first row is selected.
        If ListView1.Items.Count > intSel Then
            ListView1.Items(intSel).Selected = True
        End If
        objBill = Nothing
        Exit Sub
ProcError:
        objBill = Nothing
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------------
    '过程：获取列索引
    '描述：
    '参数：p_strDay 日期
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Function GetColIndex(ByVal p_strDay As String) As Integer
        On Error GoTo ProcError
        Dim lngI As Integer
        Dim lngCount As Integer
        GetColIndex = 0
        lngCount = ListView1.Columns.Count
        If lngCount > 0 Then
            ' Scanning starts at column 4, the first date column, so the fixed columns 0 to 3 can
            ' never match. Headers are set only in InitControl, so matches are against the dates
            ' labelled at load.
            For lngI = 4 To lngCount - 1
                If ListView1.Columns(lngI).Text = p_strDay Then
                    ' Returns a 1-based column number so that 0 can mean not found.
                    GetColIndex = lngI + 1
                    Exit Function
                End If
            Next lngI
        End If
        Exit Function
ProcError:
        Err.Clear()
        Exit Function
    End Function
    '------------------------------------------------------------------------------
    '过程：获取行索引
    '描述：
    '参数：p_strTableNo 台号
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Function GetRowIndex(ByVal p_strTableNo As String) As Integer
        On Error GoTo ProcError
        Dim lngI As Integer
        Dim lngCount As Integer
        GetRowIndex = 0
        lngCount = ListView1.Items.Count
        If lngCount > 0 Then
            For lngI = 0 To lngCount - 1
                ' The first row whose table number matches exactly wins, so a duplicated table
                ' number maps to its first row.
                If ListView1.Items(lngI).Text = p_strTableNo Then
                    ' Returns a 1-based row number so that 0 can mean not found.
                    GetRowIndex = lngI + 1
                    Exit Function
                End If
            Next lngI
        End If
        Exit Function
ProcError:
        Err.Clear()
        Exit Function
    End Function
    '------------------------------------------------------------------------------
    '过程：勾选桌台
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        ' Only columns 0 to 3 are recoloured, so the date cells keep any highlight set by
        ' RefreshTableList.
        If e.Item.Checked Then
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
    '------------------------------------------------------------------------------
    '过程：查询
    '描述：
    '参数：
    '返回：
    '备注：
    '------------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Re-runs both queries with the current type filter and picker date; checked marks are
        ' lost because the list is rebuilt.
        RefreshTableList()
    End Sub
End Class
