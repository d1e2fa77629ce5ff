Imports System.Windows.Forms
''' <summary>
''' Form that shows three linked lists: the type chosen in ListView2 filters the items in ListView1,
''' and the item chosen in ListView1 filters the cost entries in ListView3. ButtonX1, ButtonX2 and
''' ButtonX3 add, edit and delete entries in ListView3.
''' </summary>
Public Class frmItemStockList

    ''' <summary>
    ''' True only during the first load in Timer1_Tick. While it is True, both SelectedIndexChanged
    ''' handlers skip their refreshes, so the selections that RefreshType and RefreshItemList
    ''' restore at startup trigger no extra queries. Timer1_Tick clears it before it loads ListView3
    ''' itself.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    '-----------------------------------------------------
    '功能：关闭窗口
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    '-----------------------------------------------------
    '功能：按ESC键关闭窗口
    Private Sub frmItemStockList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' Reuses the close button's handler and passes the key event args on as its EventArgs.
            Buttonx5_Click(sender, e)
        End If

    End Sub

    '-----------------------------------------------------
    '功能：界面尺寸变化
    Private Sub frmItemStockList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Any layout error is cleared, and the remaining sizing steps are skipped, which leaves
        ' the controls partly resized.
        On Error GoTo L0

        ' GroupBox1 and GroupBox2 stretch to the right edge of the client area, and GroupBox3
        ' stretches to the bottom.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox3.Height = Me.ClientSize.Height - GroupBox3.Top

        ' GroupBox2 ends above GroupBox4, which is pinned to the bottom, and overlaps it by 4
        ' pixels. For example, a client height of 600, a top of 50 and a GroupBox4 height of 100
        ' give 600-50-100+4 = 454.
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top - GroupBox4.Height + 4
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left

        GroupBox4.Width = GroupBox2.Width

        ' The list views keep small margins inside their group boxes: 3 pixels on the right and 2
        ' or 3 at the bottom.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 2

        ListView2.Height = GroupBox3.Height - ListView2.Top - 3

        ' ListView3 takes the width just computed for ListView1, so it tracks GroupBox2's width
        ' too.
        ListView3.Width = ListView1.Width

        ' Runs after GroupBox2 is sized, so GroupBox4 sits flush with the bottom of the client
        ' area.
        GroupBox4.Top = Me.ClientSize.Height - GroupBox4.Height
        Exit Sub

L0:
        Err.Clear()
    End Sub

    '-----------------------------------------------------
    '功能：窗口初始化
    Private Sub frmItemStockList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)
        ' Starts the timer, so the data loads in Timer1_Tick after Load has returned rather than
        ' inside the Load event.
        Timer1.Enabled = True

    End Sub

    '-----------------------------------------------------
    '功能：窗口初始化完成以后刷新内容
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so the load sequence below runs only once.
        Timer1.Enabled = False
        ' 刷新明细数据
        RefreshType()

        ' Called directly because the selection that RefreshType restored did not trigger it while
        ' m_blnIsFristRefresh was True.
        RefreshItemList()
        ' From here on, selection changes in ListView2 and ListView1 drive the refreshes through
        ' their handlers.
        m_blnIsFristRefresh = False
        ' Loads ListView3 for whatever row RefreshItemList selected. It stays empty if no row was
        ' selected.
        RefreshItemSubList()
    End Sub

    '---------------------------------------------------------------
    '功能：刷新类型内容
    Private Sub RefreshType()

        Dim item As ListViewItem
        Dim i As Long
        Dim Row As Long

        On Error GoTo L0

        ' The wait indicator stays up until CloseWaitFor runs, on either the normal path or the L0
        ' path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Each button is enabled only when GetUserLimits returns True for its key. Double-click
        ' editing in ListView3 also depends on ButtonX2's state.
        If GetUserLimits("men_bar1129") Then
            ButtonX1.Enabled = True
        Else
            ButtonX1.Enabled = False
        End If
        If GetUserLimits("men_bar1130") Then
            ButtonX2.Enabled = True
        Else
            ButtonX2.Enabled = False
        End If
        If GetUserLimits("men_bar1131") Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If

        ' Remembers the row position, not the record. After the reload, the row at the same index
        ' is selected. For example, a previous index of 3 with only 2 rows left selects nothing.
        Dim index As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            index = ListView2.SelectedItems.Item(0).Index
        End If
        ListView2.Items.Clear()

        ' Types are limited to the department whose list number is held in
        ' main_ParamList.m_SelDepartName. That number is placed directly into the SQL text.
        sqlstr = "SELECT ListNo,TypeNo,TypeName,Remarks,wxmall FROM TCP_Item_Type WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " Order By TypeNo ASC,TypeName ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Rows.Count is turned into the last row index for the loop. A count of zero skips
                ' the loop entirely.
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1

                    For Row = 0 To i

                        item = New ListViewItem

                        ' Null columns become a single space, so every row gets the same number of
                        ' subitems in the same column order.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("TypeNo")) Then
                            item.Text = Trim(mds.Tables(0).Rows(Row).Item("TypeNo"))
                        Else
                            item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("TypeName")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(Row).Item("TypeName")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("Remarks")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(Row).Item("Remarks")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("wxmall")) Then
                            ' Any positive wxmall shows a check mark, while zero, negative or null
                            ' shows X.
                            If mds.Tables(0).Rows(Row).Item("wxmall") > 0 Then
                                item.SubItems.Add("√")
                            Else
                                item.SubItems.Add("X")
                            End If
                        Else
                            item.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ListNo")) Then
                            ' The Tag holds the type's ListNo as text, or "0" for null.
                            ' RefreshItemList reads it as its type filter.
                            item.Tag = Trim(mds.Tables(0).Rows(Row).Item("ListNo").ToString())
                        Else
                            item.Tag = "0"
                        End If

                        ListView2.Items.Add(item)

                    Next
                End If
            End If
            ' mds is shared with the other refresh methods. Clear empties its tables before the
            ' next query reuses it.
            mds.Clear()
        End If

        ' 选中前次位置
        If ListView2.Items.Count > index Then
            ' Setting Selected raises ListView2_SelectedIndexChanged, which does nothing while
            ' m_blnIsFristRefresh is True.
            ListView2.Items(index).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        item = Nothing

        ' 刷新数据
        If ListView2.SelectedItems.Count = 0 Then
            ' With no type selected, RefreshItemList uses its default "0": it clears ListView1 and
            ' ListView3 and queries type 0. On the startup path, Timer1_Tick then calls it again.
            RefreshItemList()
        End If
        Exit Sub
' After an error, ListView2 keeps whatever rows were added before the failure, and the follow-up
' RefreshItemList call is skipped.
L0:
        item = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    '---------------------------------------------------------------
    '功能：刷新明细内容
    Private Sub RefreshItemList()

        Dim item As ListViewItem
        Dim i As Long
        Dim Row As Long
        ' This default is used when no type row is selected. Unlike in RefreshItemSubList, "0"
        ' still runs the query below.
        Dim strTypeListNo As String = "0"
        Dim strName As String
        Dim dblData As Double
        On Error GoTo L0

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strTypeListNo = Trim(ListView2.SelectedItems.Item(0).Tag)
            End If
        End If

        Dim index As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            index = ListView1.SelectedItems.Item(0).Index
        End If
        ' Clearing empties ListView1's selection, so ListView1_SelectedIndexChanged finds no
        ' selected item and does not reload. ListView3 is therefore cleared here directly.
        ListView1.Items.Clear()
        ListView3.Items.Clear()

        ' Exits only when the selected type's Tag trims to an empty string.
        If strTypeListNo.Length < 1 Then
            Exit Sub
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The join gives each item row its type's TypeName, and only items of the selected type
        ' are returned.
        sqlstr = "SELECT a.*,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And b.ListNo=" & strTypeListNo

        strName = Trim(TextBoxX1.Text)
        If strName.Length > 0 Then
            ' Doubling each single quote keeps the search text inside the SQL string literals
            ' below.
            strName = Replace(strName, "'", "''")
            ' The search text must equal ItemNo or ItemUnite exactly, or appear anywhere in
            ' ItemName. For example, "tea" matches an item named "green tea" by name only.
            sqlstr = sqlstr & " And (a.ItemNo='" & strName & "' Or a.ItemName Like '%" & strName & "%' Or a.ItemUnite='" & strName & "')"
        End If
        sqlstr = sqlstr & " Order By b.TypeName ASC,a.ItemNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1

                    For Row = 0 To i

                        item = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemNo")) Then
                            item.Text = Trim(mds.Tables(0).Rows(Row).Item("ItemNo"))
                        Else
                            item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemName")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemName"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("TypeName")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("TypeName"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemUnite")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemUnite"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' A price of zero is shown as a blank, the same as a null price. ItemCost
                        ' below follows the same rule.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemPrice")) Then
                            dblData = mds.Tables(0).Rows(Row).Item("ItemPrice")
                            If dblData = 0.0# Then
                                item.SubItems.Add(" ")
                            Else
                                item.SubItems.Add(Trim(dblData.ToString()))
                            End If
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemCost")) Then
                            dblData = mds.Tables(0).Rows(Row).Item("ItemCost")
                            If dblData = 0.0# Then
                                item.SubItems.Add(" ")
                            Else
                                item.SubItems.Add(Trim(dblData.ToString()))
                            End If
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemSpec")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemSpec"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("BarCode")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("BarCode"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' StockFlag and OrderFlag use the same rule as wxmall: positive shows a
                        ' check mark, and anything else shows X.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("StockFlag")) Then
                            If mds.Tables(0).Rows(Row).Item("StockFlag") > 0 Then
                                item.SubItems.Add("√")
                            Else
                                item.SubItems.Add("X")
                            End If
                        Else
                            item.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("OrderFlag")) Then
                            If mds.Tables(0).Rows(Row).Item("OrderFlag") > 0 Then
                                item.SubItems.Add("√")
                            Else
                                item.SubItems.Add("X")
                            End If
                        Else
                            item.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("Remarks")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("Remarks"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' The Tag holds the item's ListNo. RefreshItemSubList and ButtonX1_Click
                        ' use it as the MListNo of cost entries.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(Row).Item("ListNo").ToString())
                        Else
                            item.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("TypeListNo")) Then
                            ' The item's TypeListNo is kept on the Tag of subitem 1, the name
                            ' column.
                            item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(Row).Item("TypeListNo").ToString())
                        Else
                            item.SubItems(1).Tag = "0"
                        End If

                        ListView1.Items.Add(item)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' 选中前次位置
        If ListView1.Items.Count > index Then
            ' Selecting raises ListView1_SelectedIndexChanged. After startup this reloads
            ' ListView3 for the row; during startup, Timer1_Tick loads ListView3 instead.
            ListView1.Items(index).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        item = Nothing
        Exit Sub
L0:
        item = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '---------------------------------------------------------------
    '功能：刷新明细内容
    Private Sub RefreshItemSubList()

        Dim item As ListViewItem
        Dim i As Long
        Dim Row As Long
        ' Despite its name, this holds the selected item's ListNo, which is used as the MListNo
        ' filter.
        Dim strTypeListNo As String = "0"
        Dim dblData As Double

        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strTypeListNo = Trim(ListView1.SelectedItems.Item(0).Tag)
            End If
        End If

        Dim index As Integer = 0
        If ListView3.SelectedItems.Count > 0 Then
            index = ListView3.SelectedItems.Item(0).Index
        End If
        ListView3.Items.Clear()

        ' Unlike in RefreshItemList, "0" also exits here. When no item is selected, ListView3
        ' stays empty and no query is run.
        If strTypeListNo.Length < 1 Or strTypeListNo = "0" Then
            Exit Sub
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Each cost entry is joined to TCP_Item_List through SItemListNo to show that item's
        ' number, name, unit, spec, barcode and remarks.
        sqlstr = "SELECT a.ListNo,b.ItemNo,b.ItemName,b.ItemUnite,a.ItemCount,b.ItemSpec,b.BarCode,b.Remarks,a.MListNo FROM TCP_Item_Stock_Item a,TCP_Item_List b"
        sqlstr = sqlstr & " Where a.SItemListNo=b.ListNo And a.MListNo=" & strTypeListNo & " Order By b.ItemNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1

                    For Row = 0 To i

                        item = New ListViewItem

                        ' The first column is a 1-based row number, for example 1, 2, 3. It is not
                        ' a stored value.
                        item.Text = Trim((Row + 1).ToString())

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemNo")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemNo"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemName")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemName"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemUnite")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemUnite"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' An ItemCount of zero is shown as a blank, the same as null.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemCount")) Then
                            dblData = mds.Tables(0).Rows(Row).Item("ItemCount")
                            If dblData = 0.0# Then
                                item.SubItems.Add(" ")
                            Else
                                item.SubItems.Add(Trim(dblData.ToString()))
                            End If
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ItemSpec")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("ItemSpec"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("BarCode")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("BarCode"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("Remarks")) Then
                            item.SubItems.Add(mds.Tables(0).Rows(Row).Item("Remarks"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        ' The Tag holds the entry's own ListNo. ButtonX2_Click passes it to the
                        ' edit form, and ButtonX3_Click deletes by it.
                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("ListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(Row).Item("ListNo").ToString())
                        Else
                            item.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Row).Item("MListNo")) Then
                            ' The entry's MListNo is kept on the Tag of subitem 1.
                            item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(Row).Item("MListNo").ToString())
                        Else
                            item.SubItems(1).Tag = "0"
                        End If

                        ListView3.Items.Add(item)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' 选中前次位置
        If ListView3.Items.Count > index Then
            ListView3.Items(index).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        item = Nothing
        Exit Sub
L0:
        item = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        ' Reapplies the TextBoxX1 search to the currently selected type and clears ListView3.
        RefreshItemList()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        Dim strListNo As String = "0"
        Dim frmEdit As frmItemStockEdit

        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strListNo = Trim(ListView1.SelectedItems.Item(0).Tag)
            End If
        End If

        ' Requires a selected item with a nonzero ListNo. The new entry is attached to that item
        ' through m_strMListNo.
        If strListNo = "0" Or strListNo = "" Then
            MsgBox("请选择要添加成本项目的项目！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmEdit = New frmItemStockEdit
        frmEdit.m_blnNewFlag = True
        frmEdit.m_strMListNo = strListNo
        ' A ListNo of "0" together with m_blnNewFlag True marks the dialog as creating a new
        ' entry.
        frmEdit.m_strListNo = "0"

        ' The dialog is modal, so the code below runs only after the edit form closes.
        frmEdit.ShowDialog()

        ' ListView3 reloads only when the edit form has set m_blnUpdateFlag. The row at the
        ' previous index is then reselected.
        If frmEdit.m_blnUpdateFlag = True Then
            ' 刷新数据
            RefreshItemSubList()
        End If

        frmEdit.Dispose()
        frmEdit = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        Dim frmEdit As frmItemStockEdit

        On Error GoTo L0

        ' The empty-list check and the no-selection check show the same message.
        If ListView3.Items.Count < 1 Then
            MsgBox("请选择要修改的成本项目信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If ListView3.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的成本项目信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmEdit = New frmItemStockEdit
        frmEdit.m_blnNewFlag = False
        ' For an edit, only the entry's own ListNo is passed, and MListNo stays "0".
        frmEdit.m_strMListNo = "0"
        frmEdit.m_strListNo = Trim(ListView3.SelectedItems.Item(0).Tag)

        frmEdit.ShowDialog()

        If frmEdit.m_blnUpdateFlag = True Then
            ' 刷新数据
            RefreshItemSubList()
        End If

        frmEdit.Dispose()
        frmEdit = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        Dim strSelectNo As String = ""
        Dim strOS1_SN As String = ""
        Dim strOS1_Name As String = ""
        Dim strOS2_Name As String = ""

        On Error GoTo L0

        If ListView3.SelectedItems.Count > 0 Then
            strSelectNo = Trim(ListView3.SelectedItems.Item(0).Tag)
            ' Subitems 1 and 2 hold the entry's ItemNo and ItemName, while subitem 0 is the row
            ' number. These values are used only for the log text.
            strOS1_SN = Trim(ListView3.SelectedItems.Item(0).SubItems.Item(1).Text)
            strOS1_Name = Trim(ListView3.SelectedItems.Item(0).SubItems.Item(2).Text)
            If ListView1.SelectedItems.Count > 0 Then
                ' The first column of the ListView1 row is the parent item's ItemNo. If no item is
                ' selected, this part of the log stays empty.
                strOS2_Name = Trim(ListView1.SelectedItems.Item(0).Text)
            End If
        Else
            MsgBox("请选择要删除的成本项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If Trim(strSelectNo) = "" Then
            MsgBox("请选择要删除的成本项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' Any answer other than Yes cancels the delete.
        If MsgBox("确实要删除选择的成本项目信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Removes a single cost entry by its ListNo. The parent item in TCP_Item_List is not
        ' touched.
        sqlstr = "Delete From TCP_Item_Stock_Item WHERE ListNo=" & Trim(strSelectNo)

        ' The refresh and the log entry happen only when RunCommSql returns True. The log joins
        ' the parent ItemNo with the entry's ItemNo and ItemName, separated by "|".
        If RunCommSql(sqlstr, True, False, False) Then
            ' 刷新数据
            RefreshItemSubList()
            WriteUsedInform("删除" & strOS2_Name & "的成本项目:" & strOS1_SN & "|" & strOS1_Name)
        End If
        Exit Sub
L0:
        ' Unlike the other handlers, this one shows the error description before clearing it.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView3.MouseDoubleClick
        ' 编辑记录
        If ButtonX2.Enabled = True Then
            ' Opens editing only when ButtonX2 is enabled, so the permission from GetUserLimits
            ' applies to double-click as well.
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' 是否为第一次刷新时调用的选择项目
        On Error GoTo L0
        ' Skips the reload during the startup sequence, where Timer1_Tick loads the lists itself.
        If m_blnIsFristRefresh = False Then
            ' Ignores the event raised when the selection becomes empty, so only a newly selected
            ' type reloads ListView1.
            If ListView2.SelectedItems.Count > 0 Then
                ' 刷新数据
                RefreshItemList()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' 是否为第一次刷新时调用的选择项目
        On Error GoTo L0
        ' Skips the reload during startup, when Timer1_Tick calls RefreshItemSubList itself after
        ' clearing the flag.
        If m_blnIsFristRefresh = False Then
            ' Ignores the event raised when ListView1 is cleared or deselected, so ListView3 keeps
            ' its rows until a new item is selected.
            If ListView1.SelectedItems.Count > 0 Then
                ' 刷新数据
                RefreshItemSubList()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
