''' <summary>
''' Lists the packages defined for the currently selected department and, below them, the items that
''' make up whichever package is selected, and lets the user add, edit, delete and print them.
''' Loading is deferred from Load to the first Timer1 tick, which runs RefreshType (buttons by
''' permission, then ListView2 from TCP_Package) and then RefreshItemList (ListView1 from
''' TCP_Package_List, keyed by the selected package's ListNo stored in its Tag). After that first
''' tick, changing the package selection reloads the item list through
''' ListView2_SelectedIndexChanged. Both refresh methods write the module-level sqlstr and mds,
''' which each query overwrites, and show a wait control that must be closed on every exit path.
''' </summary>
Public Class frmPackage
    ''' <summary>
    ''' Stays True until the first Timer1 tick has run both refreshes, so selections made during
    ''' that initial load do not trigger extra item-list reloads through
    ''' ListView2_SelectedIndexChanged.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmItemList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same handler as ButtonX5, so both close the form.
        If e.KeyCode = Keys.Escape Then Call Buttonx5_Click(sender, e)
    End Sub

    Private Sub frmItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error raised while resizing is cleared and the remaining size assignments are
        ' skipped, so a resize never shows an error message.
        On Error GoTo L0
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        ' GroupBox3 copies GroupBox2's width rather than computing its own, so the two always stay
        ' the same width.
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left : GroupBox3.Width = GroupBox2.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ' ListView2 takes ListView1's width; only the heights of GroupBox2 and ListView1 follow
        ' the form's client height.
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3 : ListView2.Width = ListView1.Width
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmItemList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Enabling the timer here moves the first database load out of Load and into Timer1_Tick.
        mdlPublic.SetFormIcon(Me) : Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first, so the load runs only once per form instance;
        ' RefreshItemList is called explicitly because the selection events during this first
        ' RefreshType are ignored while the flag is still True.
        Me.Timer1.Enabled = False : Call Me.RefreshType() : Call Me.RefreshItemList()
        Me.m_blnIsFristRefresh = False
    End Sub

    Private Sub RefreshType()
        ' k is the last row index, i the loop index, m the previously selected row, and j holds
        ' integer columns before they are formatted.
        Dim i As Long, j As Integer, m As Integer, k As Long, ListItem As ListViewItem, strPayFlag As String
        On Error GoTo L0
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' Each of the three permission keys enables one button: add (ButtonX1), edit (ButtonX2)
        ' and delete (ButtonX3).
        If mdlPublic.GetUserLimits("men_bar1176") Then
            Me.ButtonX1.Enabled = True
        Else
            Me.ButtonX1.Enabled = False
        End If
        If mdlPublic.GetUserLimits("men_bar1177") Then
            Me.ButtonX2.Enabled = True
        Else
            Me.ButtonX2.Enabled = False
        End If
        If mdlPublic.GetUserLimits("men_bar1178") Then
            Me.ButtonX3.Enabled = True
        Else
            Me.ButtonX3.Enabled = False
        End If
        '刷新套餐信息
        m = 0
        ' The selected position is remembered by index, not by ListNo, so after a reload the row
        ' at the same position is reselected even if it is now a different package.
        If Me.ListView2.SelectedItems.Count > 0 Then m = Me.ListView2.SelectedItems(0).Index
        With Me.ListView2
            .Items.Clear()
            ' Packages are filtered by the department list number held in main_ParamList and
            ' sorted by ItemNo.
            sqlstr = "SELECT ListNo,ItemNo,ItemName,ItemValue,ItemCount,SelFlag,SelCount,Remarks FROM TCP_Package WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            sqlstr = sqlstr + " Order By ItemNo ASC"
            mds = mdlDataBase.GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    k = mds.Tables(0).Rows.Count
                    If k > 0 Then
                        k = k - 1
                        For i = 0 To k
                            ListItem = New ListViewItem
                            ' Null columns become a single space, so every row has the same number
                            ' of subitems and later code that reads SubItems(1) finds a column
                            ' there.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                                ListItem.Text = Trim(CType(mds.Tables(0).Rows(i).Item("ItemNo"), String))
                            Else
                                ListItem.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                                ListItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("ItemName"), String)))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            ' The displayed column order is ItemNo, ItemName, ItemCount,
                            ' ItemValue, SelFlag, SelCount, Remarks, which is not the order in the
                            ' SELECT.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then
                                j = CType(mds.Tables(0).Rows(i).Item("ItemCount"), Integer)
                                ListItem.SubItems.Add(Trim(j.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) Then
                                ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemValue").ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            strPayFlag = " "
                            ' A SelFlag greater than zero shows a check mark; zero, a negative
                            ' value or null shows a blank.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelFlag")) AndAlso mds.Tables(0).Rows(i).Item("SelFlag") > 0 Then strPayFlag = "√"
                            ListItem.SubItems.Add(strPayFlag)
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelCount")) Then
                                j = CType(mds.Tables(0).Rows(i).Item("SelCount"), Integer)
                                ListItem.SubItems.Add(Trim(j.ToString))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                                ListItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("Remarks"), String)))
                            Else
                                ListItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                                ' The package's ListNo is kept in the Tag; the edit, delete and
                                ' item-list code all read it from there. A null ListNo becomes
                                ' "0".
                                ListItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                            Else
                                ListItem.Tag = "0"
                            End If
                            .Items.Add(ListItem)
                        Next
                    End If
                End If : mds.Clear()
            End If
            ' Example: if row 3 was selected and the reload returns only 2 rows, nothing is
            ' selected. Otherwise selecting the row raises SelectedIndexChanged, which reloads the
            ' items once the first refresh is over.
            If .Items.Count > m Then .Items(m).Selected = True
        End With
        Me.UcWaiterFor1.CloseWaitFor() : ListItem = Nothing
        ' When no package ends up selected, for example after an empty result, the item list is
        ' still refreshed so that ListView1 does not keep items from a package that is no longer
        ' shown.
        If Me.ListView2.SelectedItems.Count = 0 Then Me.RefreshItemList()
        Exit Sub
' Errors are swallowed silently after the wait control is closed, so a failed query leaves
' ListView2 partly filled with no message.
L0:
        ListItem = Nothing
        Me.UcWaiterFor1.CloseWaitFor() : Err.Clear()
    End Sub

    Private Sub RefreshItemList()
        Dim m As Integer, ListItem As ListViewItem, k As Long, i As Long, strPListNo As String
        On Error GoTo L0
        strPListNo = "0"
        ' With no package selected, strPListNo stays "0" and the query is still run with
        ' PListNo=0.
        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then strPListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        m = 0
        If Me.ListView1.SelectedItems.Count > 0 Then m = Me.ListView1.SelectedItems(0).Index
        With Me.ListView1
            .Items.Clear()
            ' A blank Tag leaves ListView1 empty and returns before the wait control is shown, so
            ' there is nothing to close.
            If strPListNo.Length < 1 Then Exit Sub
            Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
            ' IsMainItem DESC puts main items at the top, then rows are sorted by ItemNo.
            sqlstr = "SELECT * FROM TCP_Package_List WHERE PListNo=" & strPListNo & " Order By IsMainItem DESC,ItemNo ASC"
            mds = mdlDataBase.GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    k = mds.Tables(0).Rows.Count
                    If k > 0 Then
                        k = k - 1
                        For i = 0 To k
                            ListItem = New ListViewItem
                            ' The first column is a 1-based running number (row i=0 shows "1"),
                            ' not a database value.
                            ListItem.Text = Trim((i + 1).ToString) '序号
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemNo")) Else ListItem.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemName")) Else ListItem.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("TypeName")) Else ListItem.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemUnite")) Else ListItem.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemPrice").ToString) Else ListItem.SubItems.Add(" ")
                            ' Unlike ListView2, the flag columns show "X" rather than a blank when
                            ' the flag is zero or null.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("RateFlag")) AndAlso mds.Tables(0).Rows(i).Item("RateFlag") > 0 Then ListItem.SubItems.Add("√") Else ListItem.SubItems.Add("X")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("IntegFlag")) AndAlso mds.Tables(0).Rows(i).Item("IntegFlag") > 0 Then ListItem.SubItems.Add("√") Else ListItem.SubItems.Add("X")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelFlag")) AndAlso mds.Tables(0).Rows(i).Item("SelFlag") > 0 Then ListItem.SubItems.Add("√") Else ListItem.SubItems.Add("X")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then ListItem.SubItems.Add(mds.Tables(0).Rows(i).Item("Remarks")) Else ListItem.SubItems.Add(" ")
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                                ListItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                            Else
                                ListItem.Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeListNo")) Then
                                ' The item's TypeListNo is kept on the second subitem's Tag, while
                                ' the row Tag holds the item's own ListNo.
                                ListItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("TypeListNo").ToString)
                            Else
                                ListItem.SubItems(1).Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("IsMainItem")) AndAlso mds.Tables(0).Rows(i).Item("IsMainItem") > 0 Then
                                ' UseItemStyleForSubItems makes the Linen background fill the
                                ' whole row for main items.
                                ListItem.UseItemStyleForSubItems = True : ListItem.BackColor = Color.Linen
                            End If
                            .Items.Add(ListItem)
                        Next
                    End If
                End If
                mds.Clear()
            End If
            If .Items.Count > m Then .Items(m).Selected = True
        End With
        Me.UcWaiterFor1.CloseWaitFor() : ListItem = Nothing
        Exit Sub
L0:
        ListItem = Nothing
        Me.UcWaiterFor1.CloseWaitFor() : Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call Me.RefreshType()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim frmEdit As New frmPackageEdit
        frmEdit.m_strListNo = "" : frmEdit.m_blnNewFlag = True : frmEdit.ShowDialog()
        ' The list is reloaded only when the edit dialog reports that it saved something; a
        ' cancelled dialog leaves the list as it is.
        If frmEdit.m_blnUpdateFlag = True Then Call Me.RefreshType()
        frmEdit.Dispose() : frmEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If Me.ListView2.SelectedItems.Count < 1 Then MsgBox("请选择要修改的套餐项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示") : Exit Sub
        Dim frmEdit As New frmPackageEdit
        ' The selected package's ListNo (from its Tag) tells the edit form which record to load,
        ' and m_blnNewFlag=False marks this as an edit rather than an add.
        frmEdit.m_blnNewFlag = False : frmEdit.m_strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then Call Me.RefreshType()
        frmEdit.Dispose() : frmEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim strItemNo As String, strItemName As String, strListNo As String
        On Error GoTo L0
        If Me.ListView2.SelectedItems.Count > 0 Then
            strItemNo = Trim(Me.ListView2.SelectedItems(0).Text)
            strItemName = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的套餐项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' A blank name (null ItemName shown as a space) is treated the same as having no
        ' selection.
        If Trim(strItemName) = "" Then MsgBox("请选择要删除的套餐项目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示") : Exit Sub
        If MsgBox("确实要删除选择的套餐项目信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "Delete From TCP_Package WHERE ListNo=" & Trim(strListNo)
        ' The deletion is logged through WriteUsedInform only when RunCommSql reports success, as
        ' "ItemNo|ItemName,ListNo". Unlike the refresh methods, errors here are shown in a message
        ' box.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call Me.RefreshType()
            Call WriteUsedInform("删除套餐项目:" & strItemNo & "|" & strItemName & "," & strListNo)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误") : Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frmPrintSet As New frmListViewPrintSet
        With frmPrintSet
            ' Only ListView1, the items of the selected package, is passed to the print dialog,
            ' not the package list.
            .m_objListView = Me.ListView1 : .m_strReportTitle = Me.Text
            ' The subtitle combines the chain number and name, the selected department, the
            ' operator and the current time taken at the moment the button is clicked.
            .m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & "-" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        End With
        frmPrintSet.ShowDialog() : frmPrintSet.Dispose() : frmPrintSet = Nothing
    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        ' The enabled state of ButtonX2 carries the edit permission, so double-clicking edits only
        ' for users who are allowed to.
        If Me.ButtonX2.Enabled = True Then Call Me.ButtonX2_Click(sender, e)
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' This skips reloads while the first timer-driven refresh is running.
        If Me.m_blnIsFristRefresh = True Then Exit Sub
        ' The count check skips the reload when the selection is simply removed, for example while
        ' Items.Clear empties the list.
        If Me.ListView2.SelectedItems.Count > 0 Then Call Me.RefreshItemList()
    End Sub

End Class
