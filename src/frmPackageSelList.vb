''' <summary>
''' Lets the user pick a package for the currently selected department, then shows the items in the
''' chosen package. Packages read from TCP_Package fill ListView2, and the items of whichever
''' package is selected, read from TCP_Package_List, fill ListView1. Load calls RefreshType, which
''' fills the package list, reselects a row and then calls RefreshItemList itself; after load, each
''' selection change in ListView2 reloads the item list. Confirming through Button1, F1 or a
''' double-click copies the selected package's number and name into the public fields, sets
''' m_blnUpdateFlag and closes; Escape or Button2 closes with the flag still False.
''' </summary>
Public Class frmPackageSelList
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''窗体使用的公有变量
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public m_blnUpdateFlag As Boolean           ''操作状态变化标志
    ''' <summary>
    ''' Holds the chosen package's ListNo as text, copied from the ListView2 item Tag; it stays "0"
    ''' unless a package is confirmed.
    ''' </summary>
    Public m_strPListNo As String               ''套餐编号
    Public m_strPItemName As String             ''套餐名称
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''窗体使用的内部变量
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_blnIsFristRefresh As Boolean = True         ''首次刷新
    '*******************************************************************************
    '过程部分
    '*******************************************************************************
    '
    '======键盘命令响应事件======
    '
    Private Sub frmPackageSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ''错误处理
        On Error GoTo errProc
        ' Escape goes through Button2_Click, so the form closes without touching the public result
        ' fields.
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then      ''确定选择
            ' F1 confirms only while Button1 is enabled, so it cannot pick a package when the
            ' button would not allow it.
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
        Exit Sub
' Any error in key handling is cleared and ignored; the key press simply has no effect.
errProc:
        Err.Clear()
    End Sub
    '
    '=====加载窗体====
    '
    Private Sub frmPackageSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Defaults are set before anything loads, so a caller that reads the fields after a cancel
        ' gets "0" and an empty name.
        m_strPListNo = "0"           ''套餐编号
        m_strPItemName = ""          ''套餐名称
        '刷新类别
        RefreshType()
        '设置变量
        m_blnUpdateFlag = False     ''操作中状态变量
        ' The flag stays True while RefreshType runs so the selection it restores does not trigger
        ' a second item reload; from here on, selection changes in ListView2 reload ListView1.
        m_blnIsFristRefresh = False
    End Sub
    '
    '--双击确定
    '
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' A double-click on a package does exactly what the confirm button does.
        Button1_Click(sender, e)
    End Sub
    '
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Deselecting leaves ListView2 with no selected items, so only a real selection triggers
        ' the reload.
        If m_blnIsFristRefresh = False AndAlso ListView2.SelectedItems.Count > 0 Then RefreshItemList()
    End Sub
    '
    '=======刷新类别=====
    '
    Private Sub RefreshType()
        ''错误处理
        On Error GoTo errProc
        ' i and j are Long row counters; lngSelIndex remembers which package row was selected
        ' before the list is rebuilt.
        Dim i As Long, j As Long, lngSelIndex As Integer
        Dim itmx As ListViewItem
        Dim iValue As Integer
        ''取选择项
        lngSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            lngSelIndex = ListView2.SelectedItems(0).Index
        End If
        ''刷新清单
        ListView2.Items.Clear()
        ' Val turns the department number into a numeric literal for the SQL text; an empty or
        ' non-numeric value becomes 0, and "12abc" becomes 12.
        sqlstr = "SELECT ListNo,ItemName,ItemValue,ItemCount,SelFlag,SelCount,Remarks FROM TCP_Package WHERE DListNo=" & Val(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo))
        sqlstr = sqlstr & " Order By ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' Row count becomes the last index, so the loop runs from 0 to count minus 1.
                    i = i - 1
                    For j = 0 To i
                        itmx = New ListViewItem
                        ''获取套餐名称
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemName")) = False Then
                            itmx.Text = Trim(mds.Tables(0).Rows(j).Item("ItemName"))
                        Else
                            ' Every column gets an entry even when the value is null, because
                            ' subitems are added by position and a skipped one would shift all
                            ' later columns left.
                            itmx.Text = " "
                        End If
                        ''获取项目数量
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemCount")) = False Then
                            ' The count is converted to Integer before display, unlike the amount
                            ' column, which keeps its stored text.
                            iValue = mds.Tables(0).Rows(j).Item("ItemCount")
                            itmx.SubItems.Add(Trim(iValue.ToString))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''获取项目金额
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemValue")) = False Then
                            ' The stored amount is shown as it is, fractional part included.
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("ItemValue").ToString))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        Dim sstr1 As String = " "
                        ' AndAlso keeps the greater-than comparison from running on a DBNull
                        ' value; a null or zero SelFlag leaves the column blank.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SelFlag")) = False AndAlso mds.Tables(0).Rows(j).Item("SelFlag") > 0 Then
                            sstr1 = "√"
                        End If
                        itmx.SubItems.Add(sstr1)
                        ''获取可选数量
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SelCount")) = False Then
                            iValue = mds.Tables(0).Rows(j).Item("SelCount")
                            itmx.SubItems.Add(Trim(iValue.ToString))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''获取备注信息
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) = False Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Remarks")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) = False Then
                            ' The Tag carries the package ListNo that RefreshItemList uses to load
                            ' items and Button1_Click returns; a null ListNo becomes "0".
                            itmx.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            itmx.Tag = "0"
                        End If
                        ListView2.Items.Add(itmx)
                    Next j
                End If
            End If
            ' The dataset is emptied once its rows have been copied into the list.
            mds.Clear()
        End If
        ' The previous row index is reselected only if it still exists; for example, if row 2 was
        ' selected and only 2 packages remain, nothing is selected.
        If ListView2.Items.Count > lngSelIndex Then ListView2.Items(lngSelIndex).Selected = True
        itmx = Nothing
        ''刷新清单
        RefreshItemList()
        Exit Sub
errProc:
        ' On an error the rows added so far remain, and the reselect and item refresh are skipped.
        itmx = Nothing
        Err.Clear()
    End Sub
    '
    '======刷新清单======
    '
    Private Sub RefreshItemList()
        Dim itmx As ListViewItem
        Dim j As Long
        Dim i As Long
        Dim lngSelIndex As Integer
        Dim lngListNo As String
        Dim blnFlag As Boolean

        ''错误处理
        On Error GoTo errProc
        lngListNo = "0"
        blnFlag = False
        ''获取类别号
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                ' The package ListNo comes from the Tag set in RefreshType; with no selection it
                ' stays "0".
                lngListNo = Trim(ListView2.SelectedItems(0).Tag)
            End If
        End If
        ''去选择项
        lngSelIndex = 0
        ' The item row index is kept across the reload, so switching packages reselects the same
        ' position; row 4 of one package leads to row 4 of the next if it has that many.
        If ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Only an empty Tag stops here; "0" has length 1, so the query runs with PListNo=0.
        If lngListNo.Length < 1 Then Exit Sub
        ''刷新清单
        sqlstr = "SELECT * FROM TCP_Package_List WHERE PListNo=" & Val(lngListNo)
        sqlstr = sqlstr & " Order By ItemNo ASC,ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        itmx = New ListViewItem
                        ''项目序号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemNo")) = False Then
                            itmx.Text = Trim(mds.Tables(0).Rows(j).Item("ItemNo"))
                        Else
                            itmx.Text = " "
                        End If
                        ''项目名称
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemName")) = False Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemName"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''项目类型
                        If IsDBNull(mds.Tables(0).Rows(j).Item("TypeName")) = False Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(j).Item("TypeName"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''项目单位
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemUnite")) = False Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemUnite"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''项目单价
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemPrice")) = False Then
                            ' Price is shown through ToString, so its stored precision appears
                            ' unchanged.
                            itmx.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemPrice").ToString)
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''折扣标志
                        If IsDBNull(mds.Tables(0).Rows(j).Item("RateFlag")) = False Then
                            ' A positive RateFlag shows a check mark; zero, negative or null all
                            ' show "X".
                            If mds.Tables(0).Rows(j).Item("RateFlag") > 0 Then
                                itmx.SubItems.Add("√")
                            Else
                                itmx.SubItems.Add("X")
                            End If
                        Else
                            itmx.SubItems.Add("X")
                        End If
                        ''积分标志
                        If IsDBNull(mds.Tables(0).Rows(j).Item("IntegFlag")) = False Then
                            If mds.Tables(0).Rows(j).Item("IntegFlag") > 0 Then
                                itmx.SubItems.Add("√")
                            Else
                                itmx.SubItems.Add("X")
                            End If
                        Else
                            itmx.SubItems.Add("X")
                        End If
                        ''可选项标志
                        blnFlag = False
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SelFlag")) = False Then
                            If mds.Tables(0).Rows(j).Item("SelFlag") > 0 Then
                                itmx.SubItems.Add("√")
                                blnFlag = True
                            Else
                                itmx.SubItems.Add("X")
                            End If
                        Else
                            itmx.SubItems.Add("X")
                        End If
                        ''备注说明
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) = False Then
                            itmx.SubItems.Add(mds.Tables(0).Rows(j).Item("Remarks"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If
                        ''序列号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) = False Then
                            itmx.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            itmx.Tag = "0"
                        End If
                        ''类型标志
                        If IsDBNull(mds.Tables(0).Rows(j).Item("TypeListNo")) = False Then
                            ' The item type number is kept on the name subitem's Tag, separate
                            ' from the row's own ListNo Tag.
                            itmx.SubItems(1).Tag = Trim(mds.Tables(0).Rows(j).Item("TypeListNo").ToString)
                        Else
                            itmx.SubItems(1).Tag = "0"
                        End If
                        ' Rows that are not selectable, meaning SelFlag is null or not positive,
                        ' are shaded grey.
                        If blnFlag = False Then itmx.BackColor = Color.WhiteSmoke

                        ' The item's own style, including the grey background, is applied across
                        ' every column of the row.
                        itmx.UseItemStyleForSubItems = True
                        ListView1.Items.Add(itmx)
                    Next j
                End If
            End If
            mds.Clear()
        End If
        ' The same bounds check as in RefreshType applies, so an index past the new item count
        ' leaves nothing selected.
        If ListView1.Items.Count > lngSelIndex Then ListView1.Items(lngSelIndex).Selected = True
        itmx = Nothing
        Exit Sub
errProc:
        itmx = Nothing
        Err.Clear()
    End Sub
    '
    '=======退出操作=====
    '
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' m_blnUpdateFlag is not changed here, so it stays False from Load and signals a cancel.
        Me.Close()
    End Sub
    '
    '======保存退出=====
    '
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ''错误处理
        On Error GoTo errProc
        Dim lngScrNo As String
        ''获取选择的项目编号
        If ListView2.Items.Count > 0 Then
            ' With no package selected nothing happens and the form stays open.
            If ListView2.SelectedItems.Count > 0 Then
                lngScrNo = Trim(ListView2.SelectedItems(0).Tag)
                m_strPListNo = Trim(ListView2.SelectedItems(0).Tag)
                m_strPItemName = Trim(ListView2.SelectedItems(0).Text)
                ' The flag is set before Close so the result fields are already filled when the
                ' form closes.
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
errProc:
        ' Errors while confirming are cleared and ignored, and the form stays open.
        Err.Clear()
    End Sub
End Class
