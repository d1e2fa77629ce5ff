Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Public Class frmItemList
    ''' <summary>
    ''' True from construction until the first Timer1_Tick load finishes. While it is True,
    ''' ListView2_SelectedIndexChanged does not reload items, so the first RefreshType can set its
    ''' selection without starting a second item load alongside the one Timer1_Tick runs itself.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub Buttonx5_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles ButtonX5.Click
        '----- 关闭窗口 -----
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape goes through the same handler as ButtonX5, so closing by keyboard and by button
    ''' behave the same.
    ''' </summary>
    Private Sub frmItemList_KeyDown(ByVal sender As Object, _
                                    ByVal e As KeyEventArgs) _
                                    Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Buttonx5_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Stretches the panels to fill the form. GroupBox1 and GroupBox2 run to the right edge,
    ''' GroupBox2 runs to the bottom, and GroupBox3 matches its height. ListView1 fills GroupBox2
    ''' with 2 spare pixels at the right and 3 at the bottom. For example, a 800x600 client area
    ''' with GroupBox2 at Left 200, Top 50 gives a 600x550 box, and ListView1 at Left 5, Top 15
    ''' becomes 593x532.
    ''' </summary>
    Private Sub frmItemList_Resize(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
                                   Handles MyBase.Resize
        ' Any error in the size arithmetic skips the remaining steps and is cleared at L0, so
        ' layout stays as far as it got and no message is shown.
        On Error GoTo L0

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        GroupBox3.Height = GroupBox2.Height
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        ListView2.Height = ListView1.Height
        Exit Sub

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Load only arms the timer, so Load returns first and the database queries run later, in
    ''' Timer1_Tick.
    ''' </summary>
    Private Sub frmItemList_Load(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles MyBase.Load
        '----- 设置窗口图标 -----
        SetFormIcon(Me)
        '----- 激活定时器 -----
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the tick handler runs exactly once per form load.
        Timer1.Enabled = False
        '----- 生成类型 -----
        Call RefreshType()
        '----- 生成项目 -----
        Call RefreshItemList()
        '----- 标记已生成 -----
        m_blnIsFristRefresh = False
    End Sub

    ''' <summary>
    ''' Reloads ListView2 with the item types of the department held in main_ParamList and sets the
    ''' type-level buttons from the user's permissions. It then restores the previously selected row
    ''' by position, which usually triggers RefreshItemList through ListView2_SelectedIndexChanged.
    ''' When nothing ends up selected, it calls RefreshItemList directly.
    ''' </summary>
    Private Sub RefreshType()
        On Error GoTo L0

        Dim intCount As Integer
        Dim lngRows, i As Long
        Dim objitem As System.Windows.Forms.ListViewItem

        ' The wait indicator is opened here and closed on both the normal path and the L0 error
        ' path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '----- 权限 -----
        If GetUserLimits("men_bar1129") = True Then ButtonX1.Enabled = True Else ButtonX1.Enabled = False
        ' ButtonX1, ButtonX2 and ButtonX3 are each enabled only when GetUserLimits returns True
        ' for their own key. Otherwise they are disabled, which also blocks the ListView2
        ' double-click edit.
        If GetUserLimits("men_bar1130") = True Then ButtonX2.Enabled = True Else ButtonX2.Enabled = False
        If GetUserLimits("men_bar1131") = True Then ButtonX3.Enabled = True Else ButtonX3.Enabled = False

        '----- 清除 -----
        intCount = 0
        ' The selection is remembered by index, not by ListNo. If rows are added or removed before
        ' it, a different type can end up selected after the reload.
        If ListView2.SelectedItems.Count > 0 Then
            intCount = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        '----- 生成数据集 -----
        sqlstr = "SELECT ListNo,TypeNo,TypeName,Remarks,wxmall,StockOnly FROM TCP_Item_Type WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        '----- 排序 -----
        sqlstr = sqlstr & " Order By TypeNo ASC,TypeName ASC"

        ' The query result lands in the shared mds variable. A Nothing result or an empty table
        ' simply leaves ListView2 empty.
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRows = mds.Tables(0).Rows.Count
                If lngRows > 0 Then
                    ' The row count is turned into the last index because VB For loops include
                    ' their upper bound. For example, 3 rows loop over i = 0, 1, 2.
                    lngRows = lngRows - 1
                    For i = 0 To lngRows
                        '----- 生成 ListView 控件 -----
                        objitem = New ListViewItem

                        '----- 项目类型编号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeNo")) Then
                            objitem.Text = Trim(mds.Tables(0).Rows(i).Item("TypeNo"))
                        Else
                            ' A NULL becomes a single space rather than an empty string, so every
                            ' column keeps a cell and the column order stays aligned.
                            objitem.Text = " "
                        End If

                        '----- 项目类型名称 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) Then
                            objitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TypeName")))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 类型说明 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            objitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 微信 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("wxmall")) Then
                            ' Any positive wxmall value shows as the tick mark. Zero, negative and
                            ' NULL all show as "X". StockOnly follows the same rule below.
                            If mds.Tables(0).Rows(i).Item("wxmall") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 仅用库存 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("StockOnly")) Then
                            If mds.Tables(0).Rows(i).Item("StockOnly") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 内部编号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' The Tag holds the type's ListNo as a string. ButtonX2, ButtonX3,
                            ' ButtonT1 and RefreshItemList all read it back from here. A NULL
                            ' ListNo gives "0".
                            objitem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objitem.Tag = "0"
                        End If

                        '----- 增加到 ListView -----
                        ListView2.Items.Add(objitem)
                    Next
                End If
            End If
            ' The dataset is emptied once its rows have been copied into ListViewItems.
            mds.Clear()
        End If

        '----- ListView2 的选定行 -----
        If ListView2.Items.Count > intCount Then ListView2.Items(intCount).Selected = True

        ' If the remembered index is now past the end, for example index 4 with only 3 rows,
        ' nothing is selected. The call below then loads items for the "0" fallback type instead
        ' of waiting for a selection event.
        Call UcWaiterFor1.CloseWaitFor()
        objitem = Nothing
        If ListView2.SelectedItems.Count = 0 Then RefreshItemList()
        Exit Sub

L0:
        ' On any error the list may be partly filled. The indicator is closed and the error
        ' cleared without a message.
        objitem = Nothing
        Call UcWaiterFor1.CloseWaitFor()

        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads ListView1 for the type selected in ListView2. When TextBox1 holds text, it instead
    ''' searches every type in the current department. The selected row is kept by index, as
    ''' RefreshType does for types.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo L0

        ' dblVal receives each numeric column in turn, so a zero amount can be tested before it is
        ' formatted.
        Dim dblVal As Double
        Dim intCount As Integer
        Dim lngRows, i As Long
        Dim objitem As System.Windows.Forms.ListViewItem
        Dim strTypeListNo, strSearch As String

        '----- 权限 -----
        If GetUserLimits("men_bar1132") = True Then ButtonT1.Enabled = True Else ButtonT1.Enabled = False
        ' ButtonT1, ButtonT2 and ButtonT3 follow their own permission keys. A disabled ButtonT2
        ' also stops the ListView1 double-click edit.
        If GetUserLimits("men_bar1133") = True Then ButtonT2.Enabled = True Else ButtonT2.Enabled = False
        If GetUserLimits("men_bar1134") = True Then ButtonT3.Enabled = True Else ButtonT3.Enabled = False

        '----- 取选定类型的内部编号 -----
        strTypeListNo = "0"
        ' With no type selected, strTypeListNo stays "0" and the type query below runs with
        ' ListNo=0.
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strTypeListNo = Trim(ListView2.SelectedItems(0).Tag)
            End If
        End If

        '----- 取选定行 -----
        intCount = 0
        If ListView1.SelectedItems.Count > 0 Then
            intCount = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Only an empty Tag stops here. The list has already been cleared, and the wait indicator
        ' has not been opened yet, so nothing needs closing.
        If strTypeListNo.Length < 1 Then Exit Sub

        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        strSearch = Me.TextBox1.Text

        '----- 生成数据集 -----
        If strSearch.Length > 0 Then
            ' Doubling single quotes keeps a quote typed in the search box from ending the SQL
            ' string literal. For example, O'Neil becomes O''Neil.
            strSearch = strSearch.Replace("'", "''")
            ' The search ignores the selected type. It matches ItemNo and BarCode exactly, and
            ' ItemName, ItemSpell and Remarks as substrings.
            sqlstr = "SELECT a.*,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & _
                                " And (a.ItemNo='" & strSearch & "' OR a.ItemName LIKE '%" & strSearch & "%' OR a.ItemSpell LIKE '%" & strSearch & "%' OR a.BarCode='" & strSearch & "' OR a.Remarks LIKE '%" & strSearch & "%')"
        Else
            ' Without search text, only items whose type ListNo equals the selected type's Tag are
            ' returned.
            sqlstr = "SELECT a.*,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And b.ListNo=" & strTypeListNo
        End If

        '----- 排序 -----
        sqlstr = sqlstr & " Order By b.TypeName ASC,a.ItemNo ASC"

        ' As in RefreshType, a Nothing result or a table with no rows leaves ListView1 empty.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRows = mds.Tables(0).Rows.Count
                If lngRows > 0 Then
                    ' The same inclusive-bound adjustment as RefreshType. For example, 10 rows
                    ' loop over i = 0 to 9.
                    lngRows = lngRows - 1
                    For i = 0 To lngRows
                        '----- 生成 ListView 控件 -----
                        objitem = New ListViewItem

                        '----- 项目编号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            ' The subitems below are added strictly in order, so their positions
                            ' must match ListView1's columns. SubItems(1) is the item name, which
                            ' ButtonT3 reads and which carries the type key at the end of the
                            ' loop.
                            objitem.Text = Trim(mds.Tables(0).Rows(i).Item("ItemNo"))
                        Else
                            objitem.Text = " "
                        End If

                        '----- 项目名称 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemName"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 分类 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("TypeName"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 单位 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemUnite"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 单价 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            ' The price column converts to Double. A zero shows as a blank cell
                            ' and any other value shows as its ToString text, for example 12.5
                            ' becomes "12.5". The cost, member price and commission columns use
                            ' the same rule.
                            dblVal = mds.Tables(0).Rows(i).Item("ItemPrice")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 成本价 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCost")) Then
                            dblVal = mds.Tables(0).Rows(i).Item("ItemCost")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 会员价1 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPriceV1")) Then
                            dblVal = mds.Tables(0).Rows(i).Item("ItemPriceV1")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 会员价2 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPriceV2")) Then
                            dblVal = mds.Tables(0).Rows(i).Item("ItemPriceV2")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 会员价3 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPriceV3")) Then
                            dblVal = mds.Tables(0).Rows(i).Item("ItemPriceV3")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 会员价4 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPriceV4")) Then
                            dblVal = mds.Tables(0).Rows(i).Item("ItemPriceV4")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 规格型号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemSpec")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemSpec"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 项目条码 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BarCode")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("BarCode"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 改价 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PriceFlag")) Then
                            ' Each flag column here through RecommendFlag shows the tick mark only
                            ' for values above 0. Zero or NULL shows "X".
                            If mds.Tables(0).Rows(i).Item("PriceFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可用库存 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("StockFlag")) Then
                            If mds.Tables(0).Rows(i).Item("StockFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可否折扣 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RateFlag")) Then
                            If mds.Tables(0).Rows(i).Item("RateFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可否积分 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("IntegFlag")) Then
                            If mds.Tables(0).Rows(i).Item("IntegFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可否计时 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TimeFlag")) Then
                            If mds.Tables(0).Rows(i).Item("TimeFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可收银 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OrderFlag")) Then
                            If mds.Tables(0).Rows(i).Item("OrderFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可否称重 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemLift")) Then
                            If mds.Tables(0).Rows(i).Item("ItemLift") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 可否推荐菜 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RecommendFlag")) Then
                            If mds.Tables(0).Rows(i).Item("RecommendFlag") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 销售提成 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReturnVal")) Then
                            ' The ReturnVal commission follows the same zero-shows-blank rule as
                            ' the prices.
                            dblVal = mds.Tables(0).Rows(i).Item("ReturnVal")
                            If dblVal = 0 Then
                                objitem.SubItems.Add(" ")
                            Else
                                objitem.SubItems.Add(Trim(dblVal.ToString))
                            End If
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 备注说明 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 微信 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("wxmall")) Then
                            If mds.Tables(0).Rows(i).Item("wxmall") > 0 Then
                                objitem.SubItems.Add("√")
                            Else
                                objitem.SubItems.Add("X")
                            End If
                        Else
                            objitem.SubItems.Add("X")
                        End If

                        '----- 图片 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("wximage")) Then
                            ' The wximage value is added as stored, and NULL becomes a single
                            ' space.
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("wximage"))
                        Else
                            objitem.SubItems.Add(" ")
                        End If

                        '----- 内部编号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' The row Tag holds the item's ListNo, which ButtonT2 and ButtonT3 use
                            ' for editing and deleting. A NULL ListNo gives "0".
                            objitem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objitem.Tag = "0"
                        End If

                        '----- 类型内部编号 -----
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeListNo")) Then
                            ' The item's own type key is kept on the name subitem. This lets
                            ' ButtonT2 pass the right type for search results that span several
                            ' types.
                            objitem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("TypeListNo").ToString)
                        Else
                            objitem.SubItems(1).Tag = "0"
                        End If

                        '----- 增加到 ListView -----
                        ListView1.Items.Add(objitem)
                    Next
                End If
            End If
            ' The dataset is emptied once the rows have been copied into ListView1.
            mds.Clear()
        End If

        '----- ListView1 的选定行 -----
        If ListView1.Items.Count > intCount Then ListView1.Items(intCount).Selected = True

        ' The indicator opened before the query is closed on this path and again on the L0 path.
        Call UcWaiterFor1.CloseWaitFor()
        objitem = Nothing
        Exit Sub

L0:
        ' On error ListView1 may be partly filled, and the error is cleared silently.
        objitem = Nothing
        Call UcWaiterFor1.CloseWaitFor()

        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the types. This in turn reloads the items through the selection restore or the
    ''' direct call in RefreshType.
    ''' </summary>
    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        '----- 生成类型 -----
        Call RefreshType()
    End Sub

    ''' <summary>
    ''' Opens the type editor in add mode with an empty ListNo. The types are reloaded only when the
    ''' dialog reports a change through m_blnUpdateFlag.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim frmItemType As New frmItemTypeEdit

        '----- 传递参数 -----
        frmItemType.m_strListNo = ""
        frmItemType.m_blnNewFlag = True

        '----- 打开窗口 -----
        Call frmItemType.ShowDialog()

        '----- 处理窗口返回参数 -----
        If frmItemType.m_blnUpdateFlag = True Then Call RefreshType()

        ' The modal dialog is disposed explicitly because ShowDialog does not dispose the form
        ' when it closes.
        frmItemType.Dispose()
        frmItemType = Nothing
    End Sub

    ''' <summary>
    ''' Opens the type editor in edit mode for the selected type's ListNo. The types are reloaded
    ''' only if the editor reports a change.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmItemType As frmItemTypeEdit

        '----- 检查是否有选定的记录 -----
        If ListView2.SelectedItems.Count < 1 Then
            Call MsgBox("请选择要修改的类型信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmItemType = New frmItemTypeEdit

        '----- 传递参数 -----
        frmItemType.m_blnNewFlag = False
        frmItemType.m_strListNo = Trim(ListView2.SelectedItems(0).Tag)

        '----- 打开窗口 -----
        Call frmItemType.ShowDialog()

        '----- 处理窗口返回参数 -----
        If frmItemType.m_blnUpdateFlag = True Then Call RefreshType()

        frmItemType.Dispose()
        frmItemType = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected type after a Yes/No confirmation. On success it reloads the types and
    ''' writes a log entry of TypeNo|name,ListNo. Any error is shown in a message box.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles ButtonX3.Click
        On Error GoTo L0

        Dim strname, strTypeNo, strListNo As String

        '----- 检查是否有选定的记录 -----
        If ListView2.SelectedItems.Count > 0 Then
            strTypeNo = Trim(ListView2.SelectedItems(0).Text)
            strname = Trim(ListView2.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
        Else
            Call MsgBox("请选择要删除的项目类型！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' A row whose name cell is blank, such as one built from a NULL TypeName, is treated as no
        ' selection and cannot be deleted here.
        If Trim(strname) = "" Then
            Call MsgBox("请选择要删除的项目类型！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        '----- 提示是否删除该项目类型? -----
        If MsgBox("确实要删除选择的项目类型信息吗？" & Chr(13) & Chr(13) & "一旦删除,该类型下的所有项目信息将自动删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        '----- 删除数据库中的项目类型 -----
        sqlstr = "Delete From TCP_Item_Type WHERE ListNo=" & Trim(strListNo)
        ' The reload and the log entry only happen when RunCommSql returns True.
        If RunCommSql(sqlstr, True, False, False) Then
            '----- 生成类型 -----
            Call RefreshType()

            '----- 写日志 -----
            WriteUsedInform("删除项目类型:" & strTypeNo & "|" & _
                            strname & "," & _
                            strListNo)
        End If
        Exit Sub

L0:
        ' Errors in this handler are reported to the user, unlike the silent refresh routines.
        Call MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking an item opens it for editing only when ButtonT2 is enabled, so the
    ''' permission check is the same as for the button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles ListView1.DoubleClick
        If ButtonT2.Enabled = True Then Call Me.ButtonT2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Passes ListView1 itself and a report title to the print settings dialog. The subtitle joins
    ''' the current chain number and name, the operator and the print time, in that order.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles ButtonX4.Click
        Dim frmPrintSet As New frmListViewPrintSet

        '----- 打印 -----
        frmPrintSet.m_objListView = ListView1
        frmPrintSet.m_strReportTitle = "消费项目信息"
        frmPrintSet.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & _
                                        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                        ",打印时间:" & Now()

        '----- 打开打印设置窗体 -----
        Call frmPrintSet.ShowDialog()

        '----- 释放变量 -----
        Call frmPrintSet.Dispose()
        frmPrintSet = Nothing
    End Sub

    ''' <summary>
    ''' Double-clicking a type edits it only when ButtonX2 is enabled.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If ButtonX2.Enabled = True Then Call Me.ButtonX2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The event fires both when the old row is deselected and when the new one is selected. The
    ''' count check skips the deselect half, so each change reloads the items once.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If m_blnIsFristRefresh = False Then
            If ListView2.SelectedItems.Count > 0 Then
                Call RefreshItemList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the item editor in add mode, passing the selected type's ListNo and name. The items
    ''' are reloaded only if the editor reports a change.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        Dim frmItemList As frmItemListEdit
        Dim strTypeListNo As String = "0"
        Dim strTypeName As String = ""

        '----- 取选定类型的内部编号 -----
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strTypeListNo = Trim(ListView2.SelectedItems(0).Tag)
                strTypeName = Trim(ListView2.SelectedItems(0).SubItems(1).Text)
            End If
        End If
        ' With no type selected, strTypeListNo is still "0". This check only stops the dialog when
        ' the selected Tag is empty.
        If strTypeListNo.Length < 1 Then
            Call MsgBox("请先选择要添加项目的类型！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmItemList = New frmItemListEdit

        '----- 传递参数 -----
        frmItemList.m_strListNo = ""
        frmItemList.m_strTypeListNo = strTypeListNo
        frmItemList.m_strTypeName = strTypeName
        frmItemList.m_blnNewFlag = True

        '----- 打开窗口 -----
        Call frmItemList.ShowDialog()

        '----- 处理窗口返回参数 -----
        If frmItemList.m_blnUpdateFlag = True Then Call RefreshItemList()

        frmItemList.Dispose()
        frmItemList = Nothing
    End Sub

    ''' <summary>
    ''' Opens the item editor in edit mode. It passes the item ListNo from the row Tag and the type
    ''' ListNo stored on SubItems(1).
    ''' </summary>
    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        Dim frmItemList As frmItemListEdit

        '----- 检查是否有选定的记录 -----
        If ListView1.SelectedItems.Count < 1 Then
            Call MsgBox("请选择要修改的项目信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        frmItemList = New frmItemListEdit

        '----- 传递参数 -----
        frmItemList.m_blnNewFlag = False
        frmItemList.m_strTypeListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
        frmItemList.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)

        '----- 打开窗口 -----
        Call frmItemList.ShowDialog()

        '----- 处理窗口返回参数 -----
        If frmItemList.m_blnUpdateFlag = True Then Call RefreshItemList()

        frmItemList.Dispose()
        frmItemList = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected item after checking GetItemNoHadPage and asking for confirmation. On
    ''' success it logs ListNo,ItemNo|name. Errors are shown in a message box.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles ButtonT3.Click
        On Error GoTo L0

        Dim strname, strItemNo, strListNo As String

        '----- 检查是否有选定的记录 -----
        If ListView1.SelectedItems.Count > 0 Then
            strItemNo = Trim(ListView1.SelectedItems(0).Text)
            strname = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            Call MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' 检查该项目编号是否已存在挂单记录
        If GetItemNoHadPage(strItemNo, True) = True Then
            Exit Sub
        End If

        ' A row whose ItemNo cell is blank, as happens for a NULL ItemNo, is treated as no
        ' selection.
        If Trim(strItemNo) = "" Then
            Call MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        '----- 提示是否删除该项目? -----
        If MsgBox("确实要删除选择的项目 " & strname & " 信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        '----- 删除数据库中的项目 -----
        sqlstr = "Delete From TCP_Item_List WHERE ListNo=" & Trim(strListNo)
        ' After a delete, RefreshType is called rather than RefreshItemList. The types reload and
        ' restore their selection, and that selection change, or the direct call in RefreshType,
        ' reloads the items.
        If RunCommSql(sqlstr, True, False, False) Then
            '----- 生成类型 -----
            Call RefreshType()

            '----- 写日志 -----
            WriteUsedInform("删除项目信息:" & strListNo & "," & _
                            strItemNo & "|" & strname)
        End If
        Exit Sub

L0:
        ' The error text is shown and then cleared, so the form stays open.
        Call MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) _
                                 Handles TextBox1.KeyDown
        '----- 按查询按钮 -----
        If e.KeyCode = Keys.Enter Then
            '----- 生成项目 -----
            Call RefreshItemList()
        End If
    End Sub
End Class
