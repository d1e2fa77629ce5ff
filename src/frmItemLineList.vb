' Shows the product print-list entries traded in the last 15 hours, filtered by department or
' chain, by print state and by free-text search, and lets the user open and confirm one entry. A
' one-shot timer after load, the Refresh button and Enter in the search box all call
' RefreshReport, which builds the SQL, reads it through GetDateSet and fills ListView1. Each list
' row keeps ListNo in its Tag and IListNo in the Tag of its second cell. Button2_Click (also
' reached by F4, a double-click or Enter in the list) reads those tags, opens frmItemLineEdit,
' writes two status updates and reloads. Most handlers clear errors with Err.Clear and carry on.
Imports VB = Microsoft.VisualBasic

Public Class frmItemLineList

    Private Sub frmItemLineList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_ProcName
        ' F4 runs the same action as Button2, but only while that button is enabled, so disabling
        ' the button also blocks the key.
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            If Me.Button2.Enabled Then
                Call Button2_Click(sender, e)
            End If
        End If
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub frmItemLineList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""

        ' The three filter entries map to the PrintState filter in RefreshReport: the second means
        ' state 1, the third state 2, and the first allows both. RefreshReport compares the
        ' trimmed combo text, so these strings must match the ones tested there.
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox1.Items.Add("未划单")
        Me.ComboBox1.Items.Add("已划单")
        Me.ComboBox1.Text = "未划单"

        Call LoadDepartCombox(Me.ComboDepart, False)
        ' The first load happens on the timer's first tick, not here, which lets the form finish
        ' loading before the query runs.
        Me.TimerRF.Enabled = True
        ' The column layout comes from ReadReportConfigSub, and its Boolean result decides whether
        ' headers respond to clicks. Button5_Click repeats this after the print settings are
        ' saved.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo err_ProcName

        ' The timer is switched off before the refresh, so it fires only once per enable. An error
        ' in RefreshReport cannot leave it ticking.
        Me.TimerRF.Enabled = False
        Call RefreshReport()
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo err_ProcName
        Me.GroupBox1.Width = Me.ClientSize.Width
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        ' The 4 and 10 pixel reductions keep the list inside GroupBox2's border when the form is
        ' resized.
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub frmItemLineList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo err_ProcName
        Dim blnCanFlag As Boolean, dtmTime As Date, dblTemp As Double, intI As Integer, intState As Integer
        Dim objItem As System.Windows.Forms.ListViewItem, lngRecid As Long, lngRecidCount As Long, strSelectedName As String
        ' A disabled department combo means the department is fixed by main_ParamList. Otherwise
        ' the typed department name is turned into its list number.
        If Not Me.ComboDepart.Enabled Then
            strSelectedName = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            strSelectedName = GetDepartListNo(VB.Trim(Me.ComboDepart.Text))
        End If
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' The index of the selected row is remembered before clearing so it can be selected again
        ' after reloading. For example, if row 5 was selected and the reload returns 8 rows, row 5
        ' is selected again; if it returns 3 rows, nothing is selected.
        intI = 0
        If Me.ListView1.SelectedItems.Count > 0 Then intI = Me.ListView1.SelectedItems(0).Index
        Me.ListView1.Items.Clear()

        sqlstr = "SELECT a.ListNo,a.IListNo,a.TradeTime,a.PrintTime,a.Bill_No,a.TableNo,a.ItemNo,a.ItemName," & _
        "a.ItemUnite,a.ItemCount,a.ItemPrice,a.Remarks,a.PrintState,b.ProductName,b.PrinterName,b.AllPrint"
        ' Only rows whose TradeTime falls within 15 hours of the database server's current time
        ' are read. The joins tie each print row to its product (PListNo) and department
        ' (DListNo).
        sqlstr = sqlstr & " FROM TCP_Product_Print_List a,TCP_Product_List b,TCP_Depart_Inform c WHERE a.TradeTime>=DateAdd(hour,-15,GetDate()) And a.DListNo=c.ListNo And a.PListNo=b.ListNo"

        ' A department list number of "0" widens the query to every department of the selected
        ' chain rather than one department.
        If strSelectedName = "0" Then
            sqlstr = sqlstr & " AND c.Chain_No='" & VB.Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strSelectedName
        End If
        If VB.Trim(Me.ComboBox1.Text) = "未划单" Then
            sqlstr = sqlstr & " And a.PrintState=1"
        ElseIf VB.Trim(Me.ComboBox1.Text) = "已划单" Then
            sqlstr = sqlstr & " And a.PrintState=2"
        Else
            sqlstr = sqlstr & " And (a.PrintState=1 Or a.PrintState=2)"
        End If
        ' The search text is matched as a number against ListNo through StringToLong, and as text
        ' against bill, table, item number, product and printer names exactly, and against item
        ' name, spelling and remarks by substring. Single quotes are doubled before the text is
        ' placed inside SQL literals.
        strSelectedName = VB.Trim(Me.TextBox1.Text)
        If strSelectedName.Length > 0 Then
            lngRecid = main_ParamList.StringToLong(strSelectedName)
            strSelectedName = strSelectedName.Replace("'", "''")
            sqlstr = sqlstr & " And (a.ListNo=" & VB.Trim(lngRecid.ToString) & _
            " Or a.Bill_No='" & VB.Trim(strSelectedName) & _
            "' Or a.TableNo='" & strSelectedName & "' Or a.ItemNo= '" & strSelectedName & _
            "' Or a.ItemName Like '%" & strSelectedName
            sqlstr = sqlstr & "%' Or a.ItemSpell Like '%" & strSelectedName & _
            "%' Or b.ProductName='" & strSelectedName & "' Or b.PrinterName='" & strSelectedName & _
            "' Or a.Remarks Like '%" & strSelectedName & "%')"
        End If
        sqlstr = sqlstr & " Order By a.ListNo ASC"

        ' When GetDateSet returns Nothing, no rows are added, but the waiter is still closed
        ' below.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecidCount = mds.Tables(0).Rows.Count
                If lngRecidCount > 0 Then
                    ' The For bound is inclusive, so the count is reduced by one first. Four rows
                    ' run the loop from 0 to 3.
                    lngRecidCount -= 1
                    For lngRecid = 0 To lngRecidCount
                        ' Cells are added in a fixed order: trade time, state, print time, whole
                        ' or split order, bill, table, item number, item name, unit, count, price,
                        ' remarks, product name and printer name. The order must match the
                        ' configured columns, and a null field still adds a single-space cell so
                        ' later cells do not shift.
                        objItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("TradeTime")) Then
                            dtmTime = CDate(mds.Tables(0).Rows(lngRecid)("TradeTime"))
                            objItem.Text = dtmTime.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            objItem.Text = " "
                        End If
                        blnCanFlag = False
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("PrintState")) Then
                            intState = mds.Tables(0).Rows(lngRecid)("PrintState")
                        Else
                            intState = 0
                        End If
                        ' PrintState 1 and 2 get labels; any other value, including a null read as
                        ' 0, gets a blank cell. State 2 also marks the row for shading below.
                        If intState = 1 Then
                            objItem.SubItems.Add("未划单")
                        ElseIf intState = 2 Then
                            objItem.SubItems.Add("已划单")
                            blnCanFlag = True
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("PrintTime")) Then
                            dtmTime = CDate(mds.Tables(0).Rows(lngRecid)("PrintTime"))
                            objItem.SubItems.Add(dtmTime.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else : objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("AllPrint")) Then
                            intState = mds.Tables(0).Rows(lngRecid)("AllPrint")
                        Else
                            intState = 0
                        End If
                        ' AllPrint equal to 1 is shown as a whole order; any other value,
                        ' including null, is shown as split.
                        If intState = 1 Then
                            objItem.SubItems.Add("整单")
                        Else
                            objItem.SubItems.Add("分单")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("Bill_No")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("Bill_No")))
                        Else : objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("TableNo")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("TableNo")))
                        Else : objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ItemNo")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("ItemNo")))
                        Else : objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ItemName")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("ItemName")))
                        Else : objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ItemUnite")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("ItemUnite")))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ItemCount")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(lngRecid)("ItemCount"))
                            objItem.SubItems.Add(VB.Trim(dblTemp.ToString))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ItemPrice")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(lngRecid)("ItemPrice"))
                            objItem.SubItems.Add(VB.Trim(dblTemp.ToString))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("Remarks")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("Remarks")))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("ProductName")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("ProductName")))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecid)("PrinterName")) Then
                            objItem.SubItems.Add(VB.Trim(mds.Tables(0).Rows(lngRecid)("PrinterName")))
                        Else : objItem.SubItems.Add(" ")
                        End If
                        ' These two tags are what Button2_Click reads. ListNo identifies the row
                        ' passed to the edit form, and IListNo (stored on the state cell, index 1)
                        ' is the key used by the two UPDATE statements.
                        objItem.Tag = VB.Trim(mds.Tables(0).Rows(lngRecid).Item("ListNo").ToString)

                        objItem.SubItems(1).Tag = VB.Trim(mds.Tables(0).Rows(lngRecid).Item("IListNo").ToString)

                        ' Rows already in state 2 get a WhiteSmoke background.
                        ' UseItemStyleForSubItems makes every cell share that colour.
                        If blnCanFlag Then
                            objItem.BackColor = Color.WhiteSmoke
                            objItem.UseItemStyleForSubItems = True
                        End If
                        Me.ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            ' The dataset rows are cleared once they have been copied into the list.
            mds.Clear()
        End If
        If Me.ListView1.Items.Count > intI Then
            Me.ListView1.Items.Item(intI).Selected = True
        End If
        objItem = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
' On any error the waiter is closed and the reference released, the same as on the normal path, so
' the wait display does not stay up.
err_ProcName:
        objItem = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        On Error GoTo err_ProcName
        Dim lvwColumnSorter As New clsListViewSort(e.Column)
        ' The current list order is read and then flipped, so each header click reverses the
        ' order: ascending becomes descending and the reverse.
        lvwColumnSorter.bAscending = (Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending)
        If lvwColumnSorter.bAscending Then
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        Me.ListView1.ListViewItemSorter = lvwColumnSorter
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim objForm As New frmListViewPrintSet
        objForm.m_objListView = Me.ListView1
        objForm.m_strReportTitle = Me.Text
        objForm.m_strReportSubTitle = "出品划单记录"
        Call objForm.ShowDialog()
        ' The layout is reloaded only when the print settings dialog reports that it saved its
        ' configuration.
        If objForm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo err_ProcName
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call RefreshReport()
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            Me.ListView1.Focus()
        End If
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_ProcName
        Dim strListNo As String, strIListNo As String, objForm As frmItemLineEdit, blnOkFlag As Boolean = False

        ' Nothing happens without a selected row, so the shortcut keys and a double-click on empty
        ' space do nothing.
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            strListNo = VB.Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
            strIListNo = VB.Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))

            objForm = New frmItemLineEdit
            objForm.m_strListNo = strListNo
            objForm.ShowDialog()
            ' The flag is copied before the dialog is disposed, because the form's fields are not
            ' read after Dispose.
            If objForm.m_blnUpdateFlag Then blnOkFlag = True
            objForm.Dispose()
            objForm = Nothing

            ' Both tables are updated only after the edit form reports an update: the bill item
            ' gets PrintFlag 4 and every print row sharing that IListNo gets PrintState 2. The
            ' reload then shows the rows with the state-2 label and shading.
            If blnOkFlag Then
                sqlstr = "Update TCP_Bill_Item Set PrintFlag=4 Where ListNo=" & strIListNo
                Call RunCommSql(sqlstr, True, False, False)
                sqlstr = "Update TCP_Product_Print_List Set PrintState=2 Where IListNo=" & strIListNo
                Call RunCommSql(sqlstr, True, False, False)

                Call RefreshReport()
            End If
        End If
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo err_ProcName
        ' Enter opens the selected entry in the same way as Button2 and a double-click.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
            If Me.ListView1.Items.Count > 0 Then
                If Me.ListView1.SelectedItems.Count > 0 Then
                    If Me.ListView1.SelectedItems(0).Index = 0 Then Me.TextBox1.Focus()
                Else : Me.TextBox1.Focus()
                End If
            Else : Me.TextBox1.Focus()
            End If
        End If
        Exit Sub
err_ProcName:
        Err.Clear()
    End Sub

End Class
