' Lists settled bills and acts on the selected one. RefreshReckonList builds a query from the
' department, the reckon-date range, the shift, the cashier and the search text, then fills
' ListView1 with one row per bill and a closing totals row. Refreshing, pressing Enter in the
' search box and a saved reversal all run through RefreshReckonList, and the reversal and view
' handlers read the selected row by fixed column index, so they depend on the column order built
' there. The form-level sqlstr and mds are reused by each query method. The handover button may
' set m_blnReLoginFlag and close the form, and the ListViewA1 handlers view or edit rows of the
' unsettled list.
Partial Public Class frmBillView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that ListViewA1_DoubleClick, bound with Handles, receives its
    ''' double-clicks.
    ''' </summary>
    Friend WithEvents ListViewA1 As ListViewDoubleBuffered
    ''' <summary>Set when a saved handover asks the main form for a new login.</summary>
    Public m_blnReLoginFlag As Boolean

#Region "***操作单据类***"

    '************************************************************************************
    '函数名:  RefreshReckonList
    '参数:    无
    '返回值:  
    '作用:    刷新已结帐单据列表
    '备注:    
    '************************************************************************************
    Private Sub RefreshReckonList()
        ' Any runtime error jumps to errHandle. The list then keeps whatever rows were added
        ' before the failure, and no message is shown.
        On Error GoTo errHandle
        Dim I As Long, TempStr As String, Index As Long
        Dim SelIndex As Integer
        Dim ListItem As System.Windows.Forms.ListViewItem
        Dim datTemp As Date
        ' Holds running sums for five columns: item count, item value, should-pay value,
        ' whole-bill rate and actual value. Those sums fill the totals row.
        Dim fltTemp(4) As Double, fltTemp1 As Double

        ' The selected index is captured before Clear, so the same position can be reselected
        ' after reloading. It falls back to 0 when nothing is selected.
        SelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then SelIndex = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()

        ' The totals are zeroed on every refresh so sums from an earlier load do not carry over.
        For I = 0 To 4
            fltTemp(I) = 0
        Next I

        '生成查询语句
        sqlstr = "SELECT Bill_No,TableNo,TableName,TradeTime,TradeMan,RunName,CustomName,ManCount,RateVal,ItemCount,ItemValue,ShouldValue,AllBillRate,FactValue,ReckonTime,ReckonMan,PrintTemp,CustomNo,Sub_No,Remarks,InvoiceVal"
        ' The department list number is inserted unquoted, so it must be numeric text.
        sqlstr = sqlstr & " FROM TCP_Bill_Inform WHERE DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' The start bound has no time part, so it begins at midnight. The end bound adds 23:59:59,
        ' so the whole last day is included. For example, picking the 1st and the 3rd covers 1st
        ' 00:00 to 3rd 23:59:59. BillState=2 limits the query to settled bills.
        sqlstr = sqlstr & " And ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And BillState=2"
        ' The placeholder texts "<所有班次>" and "<所有>" mean no filter. Any other value is matched
        ' exactly, with single quotes doubled so the SQL literal stays intact.
        If Trim$(ComboBox1.Text) <> "<所有班次>" Then sqlstr = sqlstr & " And RunName='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
        If Trim$(ComboBox2.Text) <> "<所有>" Then sqlstr = sqlstr & " And ReckonMan='" & Replace(Trim$(ComboBox2.Text), "'", "''") & "'"
        TempStr = Trim$(TextBox1.Text)
        If TempStr.Length > 0 Then
            TempStr = Replace(TempStr, "'", "''")
            ' A single search box is matched against several fields. Bill number, table number,
            ' customer number and sub number must match exactly. Print text, remarks and customer
            ' name only need to contain the text.
            sqlstr = sqlstr & " And (Bill_No='" & Trim$(TempStr) & "' Or TableNo='" & TempStr & "' Or PrintTemp Like '%" & TempStr & "%' Or Remarks Like '%" & TempStr & "%' Or CustomName Like '%" & TempStr & "%' Or CustomNo='" & TempStr & "' Or Sub_No='" & TempStr & "')"
        End If

        If main_ParamList.m_blnUsedReportCalcFlag = True Then
            ' When the report-calculation flag is on, bills with CheckFlag 1 or more are left out.
            sqlstr = sqlstr & " And CheckFlag<1"
        End If

        ' Newest reckon time comes first. Bills settled at the same moment are ordered by bill
        ' number.
        sqlstr = sqlstr & " Order By ReckonTime DESC,Bill_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                I = mds.Tables(0).Rows.Count
                If I > 0 Then
                    I = I - 1
                    For Index = 0 To I
                        ListItem = New System.Windows.Forms.ListViewItem
                        ' Every column becomes a subitem in a fixed order, with " " for null, so
                        ' each row has the same 21 positions. Button4_Click and ButtonX1_Click
                        ' read subitems by these positions: 1 is table, 11 is should-pay, 13 is
                        ' actual, 16 is print text and 19 is remarks.
                        If IsDBNull(mds.Tables(0).Rows(Index).Item("Bill_No")) = False Then
                            ListItem.Text = Trim$(mds.Tables(0).Rows(Index).Item("Bill_No"))
                        Else
                            ListItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("TableNo")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("TableNo")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("TableName")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("TableName")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("TradeTime")) = False Then
                            datTemp = mds.Tables(0).Rows(Index).Item("TradeTime")
                            ListItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("TradeMan")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("TradeMan")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("RunName")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("RunName")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("CustomName")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("CustomName")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ManCount")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("ManCount").ToString()))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("RateVal")) = False Then
                            ' fltTemp1 is reused as scratch for each numeric column. RateVal is
                            ' shown with "%" and is not added to any total.
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("RateVal")
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString) & "%")
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ItemCount")) = False Then
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("ItemCount")
                            ' Null values add nothing to the sums, so the totals cover non-null
                            ' values only.
                            fltTemp(0) = fltTemp(0) + fltTemp1
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ItemValue")) = False Then
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("ItemValue")
                            fltTemp(1) = fltTemp(1) + fltTemp1
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ShouldValue")) = False Then
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("ShouldValue")
                            fltTemp(2) = fltTemp(2) + fltTemp1
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("AllBillRate")) = False Then
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("AllBillRate")
                            fltTemp(3) = fltTemp(3) + fltTemp1
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("FactValue")) = False Then
                            fltTemp1 = mds.Tables(0).Rows(Index).Item("FactValue")
                            fltTemp(4) = fltTemp(4) + fltTemp1
                            ListItem.SubItems.Add(Trim$(fltTemp1.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ReckonTime")) = False Then
                            datTemp = mds.Tables(0).Rows(Index).Item("ReckonTime")
                            ListItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("ReckonMan")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("ReckonMan")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("PrintTemp")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("PrintTemp")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(Index).Item("CustomNo")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("CustomNo")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(Index).Item("Sub_No")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("Sub_No")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("Remarks")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("Remarks")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(Index).Item("InvoiceVal")) = False Then
                            ListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(Index).Item("InvoiceVal").ToString()))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(ListItem)
                    Next Index

                    '合计
                    ListItem = New System.Windows.Forms.ListViewItem
                    ' The "合计:" prefix is what the action handlers test to ignore this row.
                    ListItem.Text = "合计: " & Trim$((I + 1).ToString) & " 条"
                    ' Eight blanks fill positions 1 to 8 so the five sums land under item count
                    ' through actual value, at positions 9 to 13. Seven more blanks fill positions
                    ' 14 to 20.
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(Trim$(fltTemp(0).ToString))
                    ListItem.SubItems.Add(Trim$(fltTemp(1).ToString))
                    ListItem.SubItems.Add(Trim$(fltTemp(2).ToString))
                    ListItem.SubItems.Add(Trim$(fltTemp(3).ToString))
                    ListItem.SubItems.Add(Trim$(fltTemp(4).ToString))
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.BackColor = Color.Linen
                    ' The row style applies to all subitems, so the Linen background marks the
                    ' whole totals row.
                    ListItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(ListItem)
                End If
            End If
            ' The DataSet is cleared after use because mds is shared with the other query methods.
            mds.Clear()
        End If

        ' The earlier position is reselected only if it still exists. If the old selection was row
        ' 5 and the reload gives 3 bills plus totals (4 items), nothing is selected.
        If ListView1.Items.Count > SelIndex Then ListView1.Items(SelIndex).Selected = True
        ListItem = Nothing
        Exit Sub
errHandle:
        ListItem = Nothing
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  Button3_Click
    '参数:    sender,e
    '返回值:  
    '作用:    刷新
    '备注:    
    '************************************************************************************
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errHandle

        ' After reloading, focus returns to the search box so a new term can be typed straight
        ' away.
        RefreshReckonList()
        TextBox1.Focus()
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  TextBox1_KeyDown
    '参数:    sender,e
    '返回值:  
    '作用:    刷新
    '备注:    
    '************************************************************************************
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo errHandle

        ' Only Enter triggers a reload; other keys edit the search text as usual.
        If e.KeyCode = Keys.Enter Then
            RefreshReckonList()
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  Button4_Click
    '参数:    sender,e
    '返回值:  
    '作用:    返单
    '备注:    
    '************************************************************************************
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errHandle
        Dim f As frmReckonBackDo
        Dim I, J As Integer
        Dim TempStr As String
        Dim BillNo, TableNo, Remarks As String
        Dim NotOk, TableOk As Boolean
        Dim CurListNo As Long

        ' There is no reversal without a selected bill row. The totals row is excluded by its
        ' label.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim$(ListView1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub
        BillNo = Trim$(ListView1.SelectedItems(0).Text)
        TableNo = Trim$(ListView1.SelectedItems(0).SubItems(1).Text)
        ' Column 19 holds Remarks in the layout built by RefreshReckonList.
        Remarks = Trim$(ListView1.SelectedItems(0).SubItems(19).Text)

        NotOk = False
        TableOk = False
        ' One query returns two kinds of rows. MBID 1 rows give the state of the bill's table
        ' within the selected department. MBID 2 rows give the bill's PUListNo, labelled
        ' TableState so both kinds share one column.
        TempStr = "SELECT 1 AS MBID,a.ListNo,a.TableState FROM TCP_Table_Inform a,TCP_Table_Type b "
        TempStr = TempStr & "WHERE a.TypeListNo=b.ListNo And b.DListNo=" & Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And a.TableNo='" & Replace(TableNo, "'", "''") & "'"
        sqlstr = TempStr & " UNION SELECT 2 AS MBID,1 AS ListNo,PUListNo AS TableState FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(BillNo, "'", "''") & "' "
        ' Sorting by MBID puts the table rows before the bill row.
        sqlstr = sqlstr & "Order By MBID ASC"

        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A VB For loop evaluates its upper bound once, so reusing J for MBID inside
                    ' the loop does not change how many rows are read.
                    J = mds.Tables(0).Rows.Count
                    For I = 0 To J - 1
                        If IsDBNull(mds.Tables(0).Rows(I).Item("MBID")) = False Then
                            J = mds.Tables(0).Rows(I).Item("MBID")
                        Else
                            J = 0
                        End If

                        '台号占用状态
                        If IsDBNull(mds.Tables(0).Rows(I).Item("TableState")) = False Then
                            CurListNo = mds.Tables(0).Rows(I).Item("TableState")
                        Else
                            CurListNo = 0
                        End If
                        If J = 1 Then
                            ' A table state above 0 means the table is occupied, and that blocks
                            ' the reversal.
                            If CurListNo > 0 Then
                                TableOk = True
                            End If
                        ElseIf J = 2 Then
                            ' A PUListNo above 0 on the bill means it has already been handed
                            ' over, and that also blocks the reversal.
                            If CurListNo > 0 Then NotOk = True
                        End If

                    Next I
                End If
                mds.Clear()
            End If
        End If

        ' The occupied-table check runs first. If both conditions hold, only the table message is
        ' shown.
        If TableOk = True Then
            Call ShowTostMessage(Me, "台号 " & TableNo & " 被占用，不能继续返单！", 2500, True)
            Exit Sub
        End If

        If NotOk = True Then
            Call ShowTostMessage(Me, "该单据已交班交款，不能继续返单！", 2500, True)
            Exit Sub
        End If

        f = New frmReckonBackDo
        f.m_strOrderNo = BillNo
        f.m_strTableNo = TableNo
        f.m_strRemarks = Remarks
        ' The reversal dialog is modal. The list is reloaded only if the dialog reports a change
        ' through m_blnUpdateFlag.
        f.ShowDialog()
        If f.m_blnUpdateFlag = True Then RefreshReckonList()
        f.Dispose()
        f = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  DateTime1_ValueChanged
    '参数:    sender,e
    '返回值:  
    '作用:    时间设置
    '备注:    
    '************************************************************************************
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errHandle

        ' Unless long-range report lookup is allowed, the start date cannot go earlier than the
        ' report server day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Only the date is moved up and the time of day is kept. Setting Value raises
                ' ValueChanged again, but the new value is no longer earlier, so the second pass
                ' changes nothing.
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  ButtonX1_Click
    '参数:    sender,e
    '返回值:  
    '作用:    查看单据
    '备注:    
    '************************************************************************************
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo errHandle
        Dim f As frmConsumePrint

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' Same guards as the reversal: a real bill row must be selected, not the totals row.
        If Trim$(ListView1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub

        f = New frmConsumePrint
        f.m_strBillNo = Trim$(ListView1.SelectedItems(0).Text)
        ' Columns 11 and 13 of the settled list are passed as the default rate and actual values.
        ' Column 16 is passed as the payment type. The dialog opens without auto-printing.
        f.m_fltDefRateValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(11).Text)
        f.m_fltDefFactValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(13).Text)
        f.m_strDefPayForType = Trim$(ListView1.SelectedItems(0).SubItems(16).Text)
        f.m_blnAutoPrintFlag = False
        f.m_blnIsWXReckonFlag = False
        f.ShowDialog()
        f.Dispose()
        f = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  ListView1_DoubleClick
    '参数:    sender,e
    '返回值:  
    '作用:    双击查看单据
    '备注:    
    '************************************************************************************
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click on the settled list does the same as the view button, including its
        ' selection checks.
        ButtonX1_Click(sender, e)
    End Sub

    '************************************************************************************
    '函数名:  ListViewA1_DoubleClick
    '参数:    sender,e
    '返回值:  
    '作用:    双击查看单据
    '备注:    
    '************************************************************************************
    Private Sub ListViewA1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewA1.DoubleClick
        ' A double-click on the unsettled list runs the view action for that list.
        ButtonA3_Click(sender, e)
    End Sub

#End Region

#Region "***交班交款单按钮***"

    '************************************************************************************
    '函数名:  Button2_Click
    '参数:    sender,e
    '返回值:  
    '作用:    交班交款单
    '备注:    
    '************************************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrHandle
        Dim f As frmReportPayUp

        ' The handover dialog opens as a new record. List number "0", the 1900-01-01 times and the
        ' empty user name are the defaults passed in.
        f = New frmReportPayUp
        f.m_blnIsNewFlag = True
        f.m_strDefListNo = "0"
        f.m_datDefEndTime = "1900-01-01"
        f.m_datDefStartTime = "1900-01-01"
        f.m_strDefUserName = ""
        f.m_strDefDListNo = "0"
        f.ShowDialog()
        ' With "交班后自动切换工号" on, a saved handover closes this screen and the main form asks
        ' for the next login.
        If f.m_blnUpdateFlag AndAlso main_ParamList.m_blnPayOtherReSetUserNo Then
            m_blnReLoginFlag = True
            Me.Close()
        End If
        ' Dispose runs even after Me.Close, so the dialog is released either way.
        f.Dispose()
        f = Nothing
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

#End Region

#Region "***样式切换按钮***"

    '************************************************************************************
    '函数名:  Button0_CheckedChanged
    '参数:    sender,e
    '返回值:  
    '作用:    样式切换按钮
    '备注:    
    '************************************************************************************
    Private Sub Button0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.CheckedChanged
        On Error GoTo errHandle

        ' Both branches clear the three LabelD captions. Only PanelTT's visibility depends on the
        ' check state.
        If Button0.Checked = True Then
            PanelTT.Visible = True
            LabelD0.Text = ""
            LabelD1.Text = ""
            LabelD2.Text = ""
        Else
            PanelTT.Visible = False
            LabelD0.Text = ""
            LabelD1.Text = ""
            LabelD2.Text = ""
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  Timer2_Tick
    '参数:    sender,e
    '返回值:  
    '作用:    刷新系统时间 
    '备注:    
    '************************************************************************************
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Shows the local clock to the second each time Timer2 fires.
        LabelT.Text = Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Sub

#End Region

#Region "***未结帐按钮***"

    '************************************************************************************
    '函数名:  ButtonA1_Click
    '参数:    sender,e
    '返回值:  
    '作用:    刷新
    '备注:    
    '************************************************************************************
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo errHandle

        ' After reloading the unsettled list, focus moves to its search box and ButtomMA3.Tag is
        ' set to "1".
        RefreshNotReckonList()
        TextBoxA1.Focus()
        ButtomMA3.Tag = "1"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  ButtonA3_Click
    '参数:    sender,e
    '返回值:  
    '作用:    查看单据
    '备注:    
    '************************************************************************************
    Private Sub ButtonA3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonA3.Click
        On Error GoTo errHandle
        Dim f As frmConsumePrint

        If ListViewA1.Items.Count <= 0 Then Exit Sub
        If ListViewA1.SelectedItems.Count <= 0 Then Exit Sub
        ' These checks mirror ButtonX1_Click. Here the payment type is passed empty, and columns
        ' 11 and 13 of ListViewA1 supply the default values.
        If Trim$(ListViewA1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub

        f = New frmConsumePrint
        f.m_strBillNo = Trim$(ListViewA1.SelectedItems(0).Text)
        f.m_fltDefRateValue = main_ParamList.StringToDouble(ListViewA1.SelectedItems(0).SubItems(11).Text)
        f.m_fltDefFactValue = main_ParamList.StringToDouble(ListViewA1.SelectedItems(0).SubItems(13).Text)
        f.m_strDefPayForType = ""
        f.m_blnAutoPrintFlag = False
        f.m_blnIsWXReckonFlag = False
        f.ShowDialog()
        f.Dispose()
        f = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    '************************************************************************************
    '函数名:  ButtonA2_Click
    '参数:    sender,e
    '返回值:  
    '作用:    修改
    '备注:    
    '************************************************************************************
    Private Sub ButtonA2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        On Error GoTo errHandle
        Dim strTableNo, strBillNo As String
        Dim strRemarks As String, blnIsWX As Boolean

        If ListViewA1.Items.Count <= 0 Then Exit Sub
        If ListViewA1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim$(ListViewA1.SelectedItems(0).Text).StartsWith("合计:") Then Exit Sub

        strTableNo = Trim$(ListViewA1.SelectedItems(0).SubItems(1).Text)
        strBillNo = Trim$(ListViewA1.SelectedItems(0).Text)
        ' Column 2 supplies both the remarks passed to the editor and the test for whether the
        ' bill is marked "1".
        strRemarks = Trim$(ListViewA1.SelectedItems(0).SubItems(2).Text)

        blnIsWX = False
        If Trim$(ListViewA1.SelectedItems(0).SubItems(2).Text) = "1" Then blnIsWX = True

        ' The unsettled list is reloaded only when ShowBillEdit returns True.
        If ShowBillEdit(Me, strTableNo, strBillNo, False, False, blnIsWX, strRemarks) = True Then
            RefreshNotReckonList()
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

#End Region

End Class
