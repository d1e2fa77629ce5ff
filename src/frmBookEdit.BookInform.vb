' Loads, validates and saves the header of a booking bill in TCP_Book_Bill. It also fills two list
' views: one with the bill's table rows from TCP_Book_Table and one with its payment rows from
' TCP_Book_PayFor. Every method keys off the shared m_strListNo and reuses the shared sqlstr and
' mds fields, so each query overwrites the previous query text and result set. SaveBookInform
' inserts a new bill while m_blnIsNewFlag is set, recovers the new ListNo by querying back the row
' it just wrote, then clears the flag so that later saves become updates. InitBookInform and the
' two refresh methods read rows by m_strListNo, so it must hold an existing bill number before
' they are called.
Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True only after a successful insert or update. A failed validation, a failed SQL
    ''' command, a blocked date change or a runtime error before the success flag is set all leave
    ''' it False.
    ''' </summary>
    Private Function SaveBookInform() As Boolean
        On Error GoTo err_

        SaveBookInform = False

        Dim strName, strTel As String
        Dim dtDay As Date
        Dim strRuns As String
        Dim intNum, intTableNum As Integer
        Dim strMark As String

        strName = Trim(TextBox1.Text)
        strTel = Trim(TextBox2.Text)
        strRuns = Trim(ComboBox1.Text)

        intNum = IntegerInput1.Value
        intTableNum = IntegerInput2.Value

        strMark = Trim(TextBox4.Text)

        ' Checks run in the order name, arrival date, phone. The first failure shows a message,
        ' moves focus to the offending control if it is enabled, and exits with False.
        If strName.Length < 1 Then
            ShowTostMessage(Me, "请输入宾客名称！", 1000, True)
            If TextBox1.Enabled Then
                TextBox1.Focus()
            End If
            Exit Function
        End If

        ' Only dates are compared, so arrival today passes even if the chosen time has already
        ' gone by. For new bills m_datServerTime is refreshed only after this check, so the
        ' comparison uses whatever value it held before the call.
        If DateTime1.Value.Date < m_datServerTime.Date Then
            MsgBox("抵店日期不能小于当前日期！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "预订日期错误")
            If DateTime1.Enabled Then
                DateTime1.Focus()
            End If
            Exit Function
        End If

        If strTel.Length < 1 Then
            ShowTostMessage(Me, "请输入联系电话！", 1000, True)
            If TextBox2.Enabled Then
                TextBox2.Focus()
            End If
            Exit Function
        End If

        ' Joins the day from DateTime1 with the hour and minute from DateTime2, so a chosen day
        ' plus 18:30 gives that day at 18:30:00. Seconds are always dropped.
        dtDay = CDate(DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm"))

        ' Single quotes are stripped from the remarks. The other text fields instead have each
        ' quote doubled where they are put into SQL literals.
        strMark = Replace(strMark, "'", "")
        Dim k As Integer
        Dim strTableNo As String
        If m_blnIsNewFlag Then
            ' Cleared so that, if the lookup after the insert finds nothing, the bill number stays
            ' empty rather than keeping an earlier value.
            m_strListNo = ""
            ' This one server time is written as TradeTime and then used to filter the read-back
            ' query. Both places must use the same value and format, or the new row will not be
            ' found.
            m_datServerTime = GetServerDate()

            sqlstr = "INSERT INTO TCP_Book_Bill(DListNo,TradeTime,TradeMan,BillState,BillDate,BillRuns,CustomName,CustomCount,CustomTel,CustomEmail,Remarks,TableCount,DoWithDate,DoWithMan,SaleMan,CustomType)"
            sqlstr = sqlstr & " Values(" & main_ParamList.m_SelDepartName.m_strSelDepartListNo & ",'" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & main_ParamList.m_strUserName & "'"
            ' The values follow the column list above. BillState is fixed at 0 and BillDate is
            ' stored to the minute.
            sqlstr = sqlstr & ",0,'" & dtDay.ToString("yyyy-MM-dd HH:mm") & "','" & Replace(strRuns, "'", "''") & "','" & Replace(strName, "'", "''") & "'," & Trim(intNum.ToString) & ",'" & Replace(Trim(TextBox2.Text), "'", "''") & "'"
            ' DoWithDate gets only the date part of the server time, and DoWithMan gets an empty
            ' string.
            sqlstr = sqlstr & ",'" & Replace(Trim(TextBox3.Text), "'", "''") & "','" & strMark & "'," & Trim(intTableNum.ToString) & ",'" & m_datServerTime.ToString("yyyy-MM-dd") & "','','" & Replace(Trim(ComboBox2.Text), "'", "''") & "','" & Replace(Trim(ComboBox3.Text), "'", "''") & "')"

            If RunCommSql(sqlstr, True, False, False) Then

                ' The insert does not return the new key, so it is read back as the largest ListNo
                ' matching department, exact TradeTime, state 0, BillDate and customer name. MAX
                ' picks the latest when several rows match.
                sqlstr = "SELECT MAX(ListNo)AS ListNo FROM TCP_Book_Bill Where DListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo & " And TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
                sqlstr = sqlstr & "' And BillState=0 And BillDate='" & dtDay.ToString("yyyy-MM-dd HH:mm") & "' And CustomName='" & Replace(strName, "'", "''") & "'"

                If Not mds Is Nothing Then
                    mds.Clear()
                End If

                mds = GetDateSet(sqlstr, True, False)

                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            ' A NULL MAX, meaning no match, leaves m_strListNo empty, yet the save
                            ' is still reported as successful.
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                m_strListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            End If
                        End If
                    End If
                End If
                ' Clearing m_blnIsNewFlag sends the next save down the update branch, using the
                ' recovered ListNo. m_blnUpdateFlag is set on every successful save.
                m_blnIsNewFlag = False
                m_blnUpdateFlag = True
                WriteUsedInform("创建预订单,到店日期" & DateTime1.Value.ToString("yyyy-MM-dd") & "," & strRuns & "," & strName)
                SaveBookInform = True
                RefreshEnable()
                Exit Function
            End If
        Else
            Dim blnAllowUpdate As Boolean = True

            ' The occupancy check runs only when the bill already lists tables and its day or
            ' BillRuns differs from m_datBillDayOld or m_strBillRunsOld. A change of time within
            ' the same day skips it.
            If ListView1.Items.Count > 0 Then
                If dtDay.Date <> m_datBillDayOld Or strRuns <> m_strBillRunsOld Then

                    ' Finds this bill's table numbers that another bill with BillState below 2
                    ' also holds on the new day and BillRuns, covering the whole day from midnight
                    ' to 23:59:59. Example: this bill holds A1 and A2, and another open bill on
                    ' that day holds A2; the result is one row, A2.
                    sqlstr = "SELECT t.TableNo FROM (SELECT a.ListNo,a.BillDate,a.BillRuns,b.TableNo FROM TCP_Book_Bill a,TCP_Book_Table b Where b.BListNo=a.ListNo And a.BillState<2"
                    sqlstr = sqlstr & " And a.BillDate>='" & dtDay.ToString("yyyy-MM-dd") & "' And a.BillDate<='" & dtDay.ToString("yyyy-MM-dd") & " 23:59:59' And a.BillRuns='" & Replace(strRuns, "'", "''") & "' And a.ListNo<>" & m_strListNo & ") t,"
                    sqlstr = sqlstr & " (Select TableNo from TCP_Book_Table Where BListNo=" & m_strListNo & ")x Where(t.TableNo = x.TableNo)"

                    If Not mds Is Nothing Then
                        mds.Clear()
                    End If

                    mds = GetDateSet(sqlstr, True, False)

                    If Not mds Is Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                strTableNo = ""

                                ' Builds a comma-terminated list of clashing tables, such as
                                ' "A2,", for the message.
                                For k = 0 To mds.Tables(0).Rows.Count - 1
                                    If Not IsDBNull(mds.Tables(0).Rows(k).Item("TableNo")) Then
                                        strTableNo = strTableNo & Trim(mds.Tables(0).Rows(k).Item("TableNo")) & ","
                                    End If
                                Next

                                ' Any clash blocks the whole update, including edits to fields
                                ' that have nothing to do with the date or BillRuns.
                                If strTableNo.Length > 0 Then
                                    blnAllowUpdate = False
                                    MsgBox("已排房的如下台号 " & dtDay.ToString("yyyy-MM-dd") & " " & strRuns & " 已被占用：" & vbNewLine & strTableNo & vbNewLine & "调整日期和班次失败！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                End If
            End If

            ' The update rewrites every editable field. It leaves DListNo, TradeTime, TradeMan,
            ' BillState, DoWithDate and DoWithMan as stored.
            If blnAllowUpdate Then
                sqlstr = "Update TCP_Book_Bill Set BillDate='" & dtDay.ToString("yyyy-MM-dd HH:mm") & "',BillRuns='" & Replace(strRuns, "'", "''") & "',CustomName='" & Replace(strName, "'", "''")
                sqlstr = sqlstr & "',CustomCount=" & Trim(intNum.ToString) & ",CustomTel='" & Replace(Trim(TextBox2.Text), "'", "''") & "',CustomEmail='" & Replace(Trim(TextBox3.Text), "'", "''")
                sqlstr = sqlstr & "',Remarks='" & strMark & "',TableCount=" & Trim(intTableNum.ToString) & ",SaleMan='" & Replace(Trim(ComboBox2.Text), "'", "''")
                sqlstr = sqlstr & "',CustomType='" & Replace(Trim(ComboBox3.Text), "'", "''") & "' Where ListNo=" & m_strListNo

                If RunCommSql(sqlstr, True, False, False) Then
                    m_blnUpdateFlag = True
                    WriteUsedInform("保存预订单,到店日期" & DateTime1.Value.ToString("yyyy-MM-dd") & "," & strRuns & "," & strName)
                    SaveBookInform = True
                    RefreshEnable()
                End If
            End If
        End If

        Exit Function
' A runtime error anywhere above jumps here and is discarded. The function then returns whatever
' SaveBookInform held, which is False unless the error came after it was set to True.
err_:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Reads the bill whose ListNo is m_strListNo and copies its columns into the form. A NULL
    ''' column blanks the matching text or zeroes the numeric inputs, while the date pickers and
    ''' m_intSMSSendState keep their previous values. If no row comes back, nothing on the form
    ''' changes.
    ''' </summary>
    Private Sub InitBookInform()
        On Error GoTo err_

        sqlstr = "SELECT * FROM TCP_Book_Bill Where ListNo=" & m_strListNo

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim dtData As DateTime
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        dtData = CDate(mds.Tables(0).Rows(0).Item("TradeTime"))
                        LabelT1.Text = dtData.ToString("yyyy-MM-dd HH:mm")
                    Else
                        LabelT1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        LabelT2.Text = ""
                    End If

                    ' BillState 1 shows reception, 2 completed and 3 cancelled, and each of these
                    ' also relabels Label4 and Label5. Any other value, NULL included, shows
                    ' booking and leaves the labels as they were.
                    Dim intState As Integer = 0
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillState")) Then
                        intState = CInt(mds.Tables(0).Rows(0).Item("BillState"))
                    End If

                    Dim strbill As String = "预订"
                    Select Case intState
                        Case 1
                            strbill = "接待"
                            Label4.Text = "接待时间："
                            Label5.Text = "接 待 人："
                        Case 2
                            strbill = "完成"
                            Label4.Text = "完成时间："
                            Label5.Text = "完 成 人："
                        Case 3
                            strbill = "取消"
                            Label4.Text = "取消时间："
                            Label5.Text = "取 消 人："
                    End Select
                    LabelT3.Text = strbill

                    ' Handling time and handler are filled only for states above 0. For state 0,
                    ' LabelT4 and LabelT5 keep whatever text they already had.
                    If intState > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("DoWithDate")) Then
                            dtData = CDate(mds.Tables(0).Rows(0).Item("DoWithDate"))
                            LabelT4.Text = dtData.ToString("yyyy-MM-dd HH:mm")
                        Else
                            LabelT4.Text = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("DoWithMan")) Then
                            LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("DoWithMan"))
                        Else
                            LabelT5.Text = ""
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillDate")) Then
                        dtData = CDate(mds.Tables(0).Rows(0).Item("BillDate"))
                        ' The stored BillDate is split across the two pickers. DateTime1 gets the
                        ' date and DateTime2 the full value, of which SaveBookInform uses only the
                        ' hour and minute.
                        DateTime1.Value = dtData.Date
                        DateTime2.Value = dtData
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillRuns")) Then
                        DisplayComboxText(ComboBox1, CStr(mds.Tables(0).Rows(0).Item("BillRuns")))
                    Else
                        ComboBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SaleMan")) Then
                        DisplayComboxText(ComboBox2, CStr(mds.Tables(0).Rows(0).Item("SaleMan")))
                    Else
                        ComboBox2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomType")) Then
                        DisplayComboxText(ComboBox3, CStr(mds.Tables(0).Rows(0).Item("CustomType")))
                    Else
                        ComboBox3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomName")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("CustomName"))
                    Else
                        TextBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomTel")) Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("CustomTel"))
                    Else
                        TextBox2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomEmail")) Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("CustomEmail"))
                    Else
                        TextBox3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CustomCount")) Then
                        IntegerInput1.Value = CInt(mds.Tables(0).Rows(0).Item("CustomCount"))
                    Else
                        IntegerInput1.Value = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TableCount")) Then
                        IntegerInput2.Value = CInt(mds.Tables(0).Rows(0).Item("TableCount"))
                    Else
                        IntegerInput2.Value = 0
                    End If

                    ' A NULL intSMS leaves m_intSMSSendState at its earlier value.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("intSMS")) Then
                        m_intSMSSendState = CInt(mds.Tables(0).Rows(0).Item("intSMS"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the bill's TCP_Book_Table rows in ascending ListNo order, then
    ''' reselects the row at the previously selected index. Each item shows a 1-based running
    ''' number, then TableNo, TableName, TableNum, TableType, TradeTime and a main-account marker.
    ''' </summary>
    Private Sub RefreshBookTableList()
        On Error GoTo err_

        Dim k As Integer = 0
        Dim ss As Long, qq As Long
        Dim strFlag As String
        Dim dtis As Date
        Dim ls As ListViewItem

        ' Only the position is remembered, not the row key, so after rows are added or removed a
        ' different row may be reselected. k starts at 0, so the first row is selected when
        ' nothing was selected before.
        If ListView1.SelectedItems.Count > 0 Then
            k = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        sqlstr = "SELECT * FROM TCP_Book_Table Where BListNo=" & Trim(m_strListNo) & " Order By ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ss = mds.Tables(0).Rows.Count
                If ss > 0 Then
                    ' ss becomes the last row index; with three rows, qq runs from 0 to 2.
                    ss = ss - 1

                    For qq = 0 To ss
                        ls = New ListViewItem
                        ls.Text = Trim((qq + 1).ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TableNo")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("TableNo"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TableName")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("TableName"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TableNum")) Then
                            ls.SubItems.Add(Trim(mds.Tables(0).Rows(qq).Item("TableNum").ToString))
                        Else
                            ls.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TableType")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("TableType"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TradeTime")) Then
                            dtis = CDate(mds.Tables(0).Rows(qq).Item("TradeTime"))
                            ls.SubItems.Add(dtis.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        strFlag = " "

                        ' AndAlso keeps the comparison from running on a DBNull value. A MainFlag
                        ' above zero marks the main account, and NULL or zero leaves the cell
                        ' blank.
                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("MainFlag")) AndAlso (mds.Tables(0).Rows(qq).Item("MainFlag") > 0) Then
                            strFlag = "主账"
                        End If

                        ls.SubItems.Add(strFlag)

                        ' Tag keeps the row's ListNo for later lookups. A DBNull ListNo becomes an
                        ' empty string through ToString.
                        ls.Tag = Trim(mds.Tables(0).Rows(qq).Item("ListNo").ToString)
                        ListView1.Items.Add(ls)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' If the new list has no item at the old index, nothing is selected.
        If ListView1.Items.Count > k Then
            ListView1.Items(k).Selected = True
        End If
        ls = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same rebuild-and-reselect pattern for ListView2 with the bill's TCP_Book_PayFor
    ''' rows, newest ListNo first. Running number 1 therefore belongs to the highest ListNo, and a
    ''' selection kept by index can land on a different payment after one is added.
    ''' </summary>
    Private Sub RefreshBookPayList()
        On Error GoTo err_

        Dim k As Integer = 0
        Dim ss As Long, qq As Long
        Dim dtis As Date
        Dim dblVal As Double
        Dim ls As ListViewItem

        If ListView2.SelectedItems.Count > 0 Then
            k = ListView2.SelectedItems.Item(0).Index
        End If

        ListView2.Items.Clear()

        sqlstr = "SELECT * FROM TCP_Book_PayFor Where BListNo=" & Trim(m_strListNo) & " Order By ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ss = mds.Tables(0).Rows.Count
                If ss > 0 Then
                    ss = ss - 1

                    For qq = 0 To ss
                        ls = New ListViewItem
                        ls.Text = Trim((qq + 1).ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TradeTime")) Then
                            dtis = CDate(mds.Tables(0).Rows(qq).Item("TradeTime"))
                            ls.SubItems.Add(dtis.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("TradeMan")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("TradeMan"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("PayForType")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("PayForType"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("PayForVal")) Then
                            ' The amount uses Double.ToString default formatting, so 12.50 shows
                            ' as 12.5 and 100 shows as 100.
                            dblVal = CDbl(mds.Tables(0).Rows(qq).Item("PayForVal"))
                            ls.SubItems.Add(Trim(dblVal.ToString))
                        Else
                            ls.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(qq).Item("Remarks")) Then
                            ls.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(qq).Item("Remarks"))))
                        Else
                            ls.SubItems.Add(" ")
                        End If

                        ' As with the table list, Tag holds the payment row's ListNo.
                        ls.Tag = Trim(mds.Tables(0).Rows(qq).Item("ListNo").ToString)
                        ListView2.Items.Add(ls)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > k Then
            ListView2.Items(k).Selected = True
        End If
        ls = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
