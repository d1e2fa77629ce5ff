''' <summary>
''' Picker of the chain's TR_Basic_Item entries of one type (pay methods, units, reasons...):
''' 新建 and 编辑 open frmBasicTypeEdit with the entry, and the list is read again after a save.
''' </summary>
Public Class frmBasicTypeList

    Private Sub frmBasicTypeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The combo texts double as Item_Type values, because RefreshItemList passes
        ' ComboBox1.Text as the query's type parameter.
        ComboBox1.Items.AddRange(New Object() {"CP付款方式", "CP营销员", "CP客户类型", "CP点单说明", "CP整桌说明", "CP催菜说明",
                                               "CP退菜原因", "CP赠菜理由", "CP折扣率%", "项目单位", "仓库名称"})
        ' Setting the index raises SelectedIndexChanged, so the first type's list loads when the
        ' form opens.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub frmBasicTypeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        RefreshItemList()
    End Sub

    Private Sub RefreshItemList()
        Dim p_item As ListViewItem
        ListView1.Items.Clear()
        ' Returns the current chain's entries plus entries with an empty Chain_No, in OrderNo
        ' order and then by name.
        mds = GetDateSet("SELECT ListNo,Item_Name,Item_Text,Chain_No,OrderNo FROM TR_Basic_Item WHERE Item_Type=@p0 AND (Chain_No=@p1 OR Chain_No='') ORDER BY OrderNo ASC,Item_Name ASC",
                         True, False, ComboBox1.Text, Trim(main_ParamList.m_strCurrentChainNo))
        If mds Is Nothing OrElse mds.Tables.Count = 0 Then Exit Sub
        For Each p_row As DataRow In mds.Tables(0).Rows
            p_item = New ListViewItem(Trim(p_row("Item_Name").ToString))
            p_item.SubItems.Add(Trim(p_row("Item_Text").ToString))
            p_item.SubItems.Add(Trim(p_row("Chain_No").ToString))
            p_item.SubItems.Add(Trim(p_row("OrderNo").ToString))
            ' The Tag keeps ListNo, which ShowEdit hands to the editor as the entry's key.
            p_item.Tag = Trim(p_row("ListNo").ToString)
            ListView1.Items.Add(p_item)
        Next
        ' The rows are already copied into the list, so the dataset is emptied here.
        mds.Clear()
        ' Selecting the first row lets 编辑 work without a click.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
    End Sub

    Private Sub ShowEdit(ByVal p_item As ListViewItem)
        Dim p_frm As New frmBasicTypeEdit
        p_frm.m_strItemType = ComboBox1.Text
        p_frm.m_blnNewFlag = (p_item Is Nothing)
        p_frm.m_blnReadOnly = False
        If p_item Is Nothing Then
            p_frm.m_strChainNo = Trim(main_ParamList.m_strCurrentChainNo)
            ' A new entry gets ListNo "0" and the next order number, so with 5 entries listed it
            ' gets 6.
            p_frm.m_strListNo = "0"
            p_frm.m_intOrderNo = ListView1.Items.Count + 1
        Else
            p_frm.m_strItemName = p_item.Text
            ' SubItems 1 to 3 follow the column order RefreshItemList adds: text, chain, order
            ' number.
            p_frm.m_strItemText = p_item.SubItems(1).Text
            p_frm.m_strChainNo = p_item.SubItems(2).Text
            p_frm.m_intOrderNo = CInt(main_ParamList.StringToLong(p_item.SubItems(3).Text))
            p_frm.m_strListNo = p_item.Tag
        End If
        p_frm.ShowDialog()
        ' The list is read again only when the editor reports a save.
        If p_frm.m_blnUpdateFlag Then RefreshItemList()
        p_frm.Dispose()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ShowEdit(Nothing)
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ShowEdit(ListView1.SelectedItems(0))
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double click takes the same path as 编辑, including the message when nothing is
        ' selected.
        ButtonX2_Click(sender, e)
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
End Class
