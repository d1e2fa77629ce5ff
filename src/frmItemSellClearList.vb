''' <summary>
''' Lists the selected department's items that have a positive SellClearFlag and OrderFlag, and can
''' filter them by item type and by item number or name, then hands the list to a print dialog. On
''' load, RefreshItemType fills the type box and sets it to "&lt;所有&gt;", so the first
''' RefreshReportA call skips the type filter. Afterwards, the query button and the Enter key in the
''' search box rebuild the list. Both refresh routines write the shared sqlstr and mds variables and
''' clear the dataset once its rows are copied into the controls. Errors in most handlers are
''' cleared and the routine simply stops.
''' </summary>
Public Class frmItemSellClearList

    '-----------------------------------------------------------------------------
    '函数功能: 按键处理
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub frmItemSellClearList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_
        If e.KeyCode = Keys.Escape Then
            ' Escape anywhere on the form goes through the close button's handler. Any error
            ' raised here is discarded.
            Call Button3_Click(sender, e)
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 初始化界面
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub frmItemSellClearList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call RefreshItemType()
        Call RefreshReportA()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 检测输入
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same query as the query button, using the current
            ' type and search text.
            Call Button1_Click(sender, e)
        End If
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 刷新项目种类
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub RefreshItemType()
        Dim lngCount As Long
        Dim lngIndex As Long

        On Error GoTo Err_

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ' The department ListNo is joined into the SQL unquoted, so it has to be numeric text for
        ' the query to run.
        sqlstr = "SELECT TypeName FROM TCP_Item_Type WHERE DListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    ' The loop runs from 0 to Count-1 inclusive, because lngCount was reduced by
                    ' one just above.
                    For lngIndex = 0 To lngCount
                        ' Null type names are skipped rather than added as blank entries.
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("TypeName")) = False Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(lngIndex).Item("TypeName")))
                        End If
                    Next
                End If
            End If
            Call mds.Clear()
        End If
        ' Resetting the box to "<所有>" makes the next RefreshReportA call list every type. If the
        ' query failed, the jump to Err_ skips this line, leaving only the "<所有>" entry with no
        ' text set.
        ComboBox1.Text = "<所有>"
        Exit Sub
Err_:
        Err.Clear()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 刷新报表
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub RefreshReportA()
        Dim objList As ListViewItem
        Dim lngIndex As Long
        Dim lngCount As Long
        Dim dtmTemp As Date
        Dim dblCount As Double
        Dim strItemNo As String
        Dim lngSelIndex As Integer

        On Error GoTo Err_

        ' The index of the first selected row is remembered so the same position can be reselected
        ' after the reload. It defaults to 0, so the first row is selected when nothing was
        ' selected before.
        lngSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.ItemNo,a.ItemName,a.ItemUnite,a.SellClearCount,a.SellClearTime,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b,TCP_Depart_Inform c"
        ' The three tables are joined as item, then type, then department. Only items with both
        ' SellClearFlag and OrderFlag above zero are listed.
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo And b.DListNo=c.ListNo And a.SellClearFlag>0 And a.OrderFlag>0"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes are doubled so the type name stays one SQL literal. For example, A'B
            ' becomes 'A''B'.
            sqlstr = sqlstr & " And b.TypeName='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        sqlstr = sqlstr & " And c.ListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo
        strItemNo = Trim(TextBox1.Text).Replace("'", "''")
        If strItemNo.Length > 0 Then
            ' The search text matches either an exact item number or any name containing it. For
            ' example, 12 matches ItemNo '12' as well as a name such as "Set 12B".
            sqlstr = sqlstr & " And (a.ItemNo='" & strItemNo & "' Or a.ItemName Like '%" & strItemNo & "%')"
        End If
        sqlstr = sqlstr & " Order By a.ItemNo ASC"
        ' The previous dataset is emptied before mds is replaced by the new result.
        If mds Is Nothing = False Then Call mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngIndex = 0 To lngCount
                        objList = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("ItemNo")) = False Then
                            objList.Text = Trim(mds.Tables(0).Rows(lngIndex).Item("ItemNo"))
                        Else
                            ' Every null column becomes a single space instead of being skipped.
                            ' This keeps the subitems in a fixed order: number, name, type, unit,
                            ' time, count.
                            objList.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("ItemName")) = False Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(lngIndex).Item("ItemName")))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("TypeName")) = False Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(lngIndex).Item("TypeName")))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("ItemUnite")) = False Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(lngIndex).Item("ItemUnite")))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("SellClearTime")) = False Then
                            dtmTemp = CDate(mds.Tables(0).Rows(lngIndex).Item("SellClearTime"))
                            ' Any time whose year is 2010 is shown blank instead of formatted.
                            If dtmTemp.Year = 2010 Then
                                objList.SubItems.Add(" ")
                            Else
                                objList.SubItems.Add(dtmTemp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngIndex).Item("SellClearCount")) = False Then
                            dblCount = CDbl(mds.Tables(0).Rows(lngIndex).Item("SellClearCount"))
                            ' The count is shown through Double.ToString, so a stored 3.0 appears
                            ' as "3" and 2.5 appears as "2.5".
                            objList.SubItems.Add(Trim(dblCount.ToString))
                        Else
                            objList.SubItems.Add(" ")
                        End If
                        ' Tag carries the row's ListNo as text. Unlike the other columns, it has
                        ' no DBNull check.
                        objList.Tag = Trim(mds.Tables(0).Rows(lngIndex).Item("ListNo").ToString)
                        ListView1.Items.Add(objList)
                    Next
                End If
            End If
            Call mds.Clear()
        End If
        ' The old position is reselected only if the new list is long enough. Otherwise no row is
        ' selected.
        If ListView1.Items.Count > lngSelIndex Then
            ListView1.Items(lngSelIndex).Selected = True
        End If
        objList = Nothing
        Exit Sub
Err_:
        ' On error, the rows added before the failure stay in the list.
        objList = Nothing
        Err.Clear()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 查询
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rebuilds the list from the current type box and search text. The previous selection
        ' position is kept where possible.
        Call RefreshReportA()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 关闭
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call Me.Close()
    End Sub


    '-----------------------------------------------------------------------------
    '函数功能: 打印沽清信息
    '输入参数: 
    '输出参数:
    '-----------------------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim objSet As frmListViewPrintSet

        On Error GoTo Err_

        objSet = New frmListViewPrintSet
        ' The subtitle records the department, the current type filter text and the operator. It
        ' reflects what the list was filtered by only if the type box was not changed after the
        ' last query.
        objSet.m_strReportSubTitle = "部门:" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName) & ", 类型:" & Trim(ComboBox1.Text) & ",操作员:" & main_ParamList.m_strUserName
        objSet.m_strReportTitle = Me.Text
        ' The dialog receives this form's own ListView, not a copy, so any column changes it makes
        ' show up here.
        objSet.m_objListView = ListView1
        Call objSet.ShowDialog()
        If objSet.m_blnSaveConfitFlag = True Then
            ' When the dialog reports that settings were saved, the column configuration is read
            ' back onto the list. The header is clickable only if that read succeeds.
            If ReadReportConfigSub(objSet.m_objListView) = True Then
                objSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' The dialog is disposed only on the normal path. An error jumps past this line.
        Call objSet.Dispose()
        objSet = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
