''' <summary>
''' Edits one package record in TCP_Package and lists its item rows from TCP_Package_List, which are
''' linked to it by PListNo. On load, an existing package's header goes into the text boxes and its
''' items into ListView1. A new package starts with the item buttons disabled until the first
''' successful save creates its ListNo. SaveItem inserts or updates the header, after checking that
''' name and number are unique within the selected department. The item buttons open
''' frmPackageItemEdit or delete rows, then call RefreshItemList followed by SaveItemCount, so the
''' header's count and value totals are rewritten from the list. Every query goes through the shared
''' sqlstr and mds variables, so each query overwrites the previous one.
''' </summary>
Public Class frmPackageEdit

    ''' <summary>
    ''' Set to True by a successful header save in Button1_Click and reset to False at every load,
    ''' so after the form closes it shows whether the header was saved during this session.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Chooses INSERT (True) or UPDATE (False) in SaveItem; a successful insert turns it off, so
    ''' later saves in the same session update the new row.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Key of the package row, used in every WHERE clause here and passed to item dialogs as
    ''' m_strPackListNo; it becomes the new MAX(ListNo) after an insert, or "0" if that lookup finds
    ''' nothing.
    ''' </summary>
    Public m_strListNo As String

    ''' <summary>
    ''' Name and number as last loaded or saved; SaveItem compares against them to decide whether a
    ''' duplicate check and an ItemName update are needed.
    ''' </summary>
    Private m_strOldTypeName As String                                  '旧类型名称
    Private m_strOldTypeNo As String                                    '旧类型编号
    Private m_blnIsFristRefresh As Boolean = True                       '是否第一次加载

    ''' <summary>
    ''' Running totals of item counts and of rounded price times count, rebuilt by RefreshItemList
    ''' and shown in TextBox2 and TextBox3.
    ''' </summary>
    Private m_fltItemCountSum As Double
    Private m_fltItemValueSum As Double

    '保存
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The item buttons are enabled only after a save, because a new package has no usable
        ' ListNo for items until SaveItem's insert sets m_strListNo.
        If SaveItem() Then
            ShowTostMessage(Me, "保存数据成功！", 1500, True)

            m_blnUpdateFlag = True

            ButtonX1.Enabled = True
            ButtonX2.Enabled = True
            ButtonX3.Enabled = True
        End If
    End Sub
    '关闭窗体
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPackageEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 saves only while Button1 is enabled, and Escape closes; while a child control has
        ' focus, the form sees these keys only when its KeyPreview is on.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPackageEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        m_fltItemCountSum = 0
        m_fltItemValueSum = 0

        ' Fields are blanked first, so a new package starts empty and an existing one shows only
        ' what InitItemInfor and RefreshItemList fill in.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""

        CheckBox1.Checked = False

        ' RefreshItemList runs after InitItemInfor, so the final CheckBox1 state comes from the
        ' item rows' SelFlag, and TextBox2 and TextBox3 show totals computed from the list rather
        ' than the stored header values.
        If m_blnNewFlag = False Then
            Call InitItemInfor()
            Call RefreshItemList()

            ButtonX1.Enabled = True
            ButtonX2.Enabled = True
            ButtonX3.Enabled = True
        Else
            ButtonX1.Enabled = False
            ButtonX2.Enabled = False
            ButtonX3.Enabled = False
        End If

        ' This snapshot is taken after loading, so SaveItem treats the loaded name and number as
        ' unchanged; for a new package both are empty.
        m_strOldTypeName = Trim(TextBox1.Text)
        m_strOldTypeNo = Trim(TextBox6.Text)

        m_blnUpdateFlag = False
        ' Focus is deferred to the timer because Focus() called during Load has no effect while
        ' the form is not yet visible.
        Timer1.Enabled = True
    End Sub
    Private Sub InitItemInfor()
        On Error GoTo errdeal
        Dim dblValue As Double

        ' ListNo is concatenated unquoted, so it must hold a numeric key; an empty set or missing
        ' row leaves the cleared fields as they are.
        sqlstr = "SELECT * FROM TCP_Package WHERE ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) = False Then
                        dblValue = mds.Tables(0).Rows(0).Item("ItemCount")
                        TextBox2.Text = Trim(dblValue.ToString)
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemValue")) = False Then
                        dblValue = mds.Tables(0).Rows(0).Item("ItemValue")
                        TextBox3.Text = Trim(dblValue.ToString)
                    End If
                    '可选项目数量
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SelCount")) = False Then
                        dblValue = mds.Tables(0).Rows(0).Item("SelCount")
                        TextBox4.Text = Trim(dblValue.ToString)
                    End If
                    ' Any positive SelFlag counts as checked; NULL and values of zero or below
                    ' leave the box clear.
                    CheckBox1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SelFlag")) = False Then
                        If mds.Tables(0).Rows(0).Item("SelFlag") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox5.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemNo")) = False Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("ItemNo"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' With the option off, the selectable count is forced to "0" and locked, so SaveItem and
        ' SaveItemCount store SelCount 0 for it.
        If CheckBox1.Checked = True Then
            TextBox4.Enabled = True
        Else
            TextBox4.Enabled = False
            TextBox4.Text = "0"
        End If
        Exit Sub
errdeal:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Function SaveItem() As Boolean                                       '保存项目信息
        On Error GoTo errdeal
        Dim strName As String
        Dim dblCount As Double
        Dim dblValue As Double
        Dim lngSelCount As Double

        Dim lngSelFlb As Integer
        Dim strRemark As String
        Dim strItemNo As String

        SaveItem = False
        '----------------------------------------
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入项目类型名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        strName = Trim(TextBox1.Text)
        strItemNo = Trim(TextBox6.Text)
        strRemark = Trim(TextBox5.Text)
        ' The totals and the selectable count are parsed from the text boxes, so they save
        ' whatever RefreshItemList or the user last put there.
        dblCount = main_ParamList.StringToDouble(TextBox2.Text)
        dblValue = main_ParamList.StringToDouble(TextBox3.Text)
        lngSelCount = main_ParamList.StringToDouble(TextBox4.Text)

        lngSelFlb = 0
        If CheckBox1.Checked = True Then
            lngSelFlb = 1
        End If

        If strItemNo.Length < 1 Then
            ShowTostMessage(Me, "请输入套餐编号！", 1200, True)
            If TextBox6.Enabled = True Then
                TextBox6.Focus()
            End If
            Exit Function
        End If

        ' The conflict check matches the name OR the number within the selected department
        ' (DListNo), so a new package is rejected if either value is already used there.
        If m_blnNewFlag = True Then
            '检查冲突
            sqlstr = "Select ListNo From TCP_Package WHERE (ItemName='" & Replace(strName, "'", "''") & "' Or ItemNo='" & Replace(strItemNo, "'", "''") & "') And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            If mds Is Nothing = False Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在名称为 " & strName & " 或 编号为 " & strItemNo & " 的套餐信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            ' Quotes in the text values are doubled for the SQL literals; the numbers are written
            ' with ToString, and SelFlag is 1 or 0 from CheckBox1.
            sqlstr = "INSERT INTO TCP_Package(DListNo,ItemName,ItemCount,ItemValue,SelFlag,SelCount,Remarks,ItemNo)" & _
                    "VALUES(" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            sqlstr = sqlstr & ",'" & Replace(strName, "'", "''") & "'," & Trim(dblCount.ToString) & "," & Trim(dblValue.ToString) & "," & Trim(lngSelFlb.ToString) & ","
            sqlstr = sqlstr & Trim(lngSelCount.ToString) & ",'" & Replace(strRemark, "'", "''") & "','" & Replace(strItemNo, "'", "''") & "')"

            If RunCommSql(sqlstr, True, False, False) = True Then
                m_blnNewFlag = False
                ' Preset to "0" so that a failed key lookup still leaves a numeric value for later
                ' WHERE clauses.
                m_strListNo = "0"
                ' Because the duplicate check above rejects a name that is already used in this
                ' department, MAX(ListNo) for this department and name finds the row just
                ' inserted, e.g. key 57.
                sqlstr = "SELECT Max(ListNo)AS MaxListNo FROM TCP_Package Where DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And ItemName='" & Replace(strName, "'", "''") & "'"
                If mds Is Nothing = False Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) = False Then
                                m_strListNo = Trim(mds.Tables(0).Rows(0).Item("MaxListNo").ToString)
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                ' Refreshing the snapshot means the next save of the same values takes the short
                ' update path with no duplicate check.
                m_strOldTypeName = strName
                m_strOldTypeNo = strItemNo

                SaveItem = True
                Call WriteUsedInform("添加套餐:" & Trim(TextBox1.Text))
            Else
                ShowTostMessage(Me, "保存数据失败！", 1000, True)
            End If
        Else
            ' Example: renaming "A" to "B" while keeping number "01" checks for rows named B or
            ' numbered 01, excluding this ListNo so the row never conflicts with itself.
            If m_strOldTypeName <> strName Or m_strOldTypeNo <> strItemNo Then
                '检查名称和编号重复
                sqlstr = "Select ListNo From TCP_Package WHERE (ItemName='" & Replace(strName, "'", "''") & "' Or ItemNo='" & Replace(strItemNo, "'", "''") & "') And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在名称为 " & strName & " 或 编号为 " & strItemNo & " 的套餐信息！", MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If

                ' Only this branch writes ItemName; the log entry records the old and new names,
                ' and the snapshot moves only on success.
                sqlstr = "Update TCP_Package Set ItemName='" & Replace(strName, "'", "''") & "',Remarks='" & Replace(strRemark, "'", "''") & "',ItemCount=" & Trim(dblCount.ToString)
                sqlstr = sqlstr & ",ItemValue=" & Trim(dblValue.ToString) & ",SelFlag=" & Trim(lngSelFlb.ToString) & ",SelCount=" & Trim(lngSelCount.ToString)
                sqlstr = sqlstr & ",ItemNo='" & Replace(strItemNo, "'", "''") & "' WHERE ListNo = " & Trim(m_strListNo)
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem Then
                    Call WriteUsedInform("修改套餐:" & Trim(m_strOldTypeName) & "->" & strName)
                    m_strOldTypeName = strName
                    m_strOldTypeNo = strItemNo
                End If
            Else
                ' With name and number unchanged, ItemName is left alone; the snapshot is
                ' reassigned whether or not the update succeeds.
                sqlstr = "Update TCP_Package Set Remarks='" & Replace(strRemark, "'", "''") & "',ItemCount=" & Trim(dblCount.ToString)
                sqlstr = sqlstr & ",ItemValue=" & Trim(dblValue.ToString) & ",SelFlag=" & Trim(lngSelFlb.ToString) & ",SelCount=" & Trim(lngSelCount.ToString)
                sqlstr = sqlstr & ",ItemNo='" & Replace(strItemNo, "'", "''") & "' WHERE ListNo = " & Trim(m_strListNo)
                SaveItem = RunCommSql(sqlstr, True, False, False)

                m_strOldTypeName = strName
                m_strOldTypeNo = strItemNo
                If SaveItem Then Call WriteUsedInform("修改套餐信息")
            End If

        End If
        Return SaveItem

' Any runtime error shows its description and returns whatever SaveItem held at that moment.
errdeal:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Exit Function
    End Function

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox5.Focus()
        End If
    End Sub


    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errdeal

        ' A one-shot tick: the timer disables itself, focuses the package-number box once the form
        ' is visible, and clears the first-load flag.
        Timer1.Enabled = False
        TextBox6.Focus()
        m_blnIsFristRefresh = False
        Exit Sub
errdeal:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from TCP_Package_List and recomputes both totals; errors are cleared
    ''' silently, which leaves a partly filled list and the old totals.
    ''' </summary>
    Private Sub RefreshItemList()                                               '刷新信息列表
        On Error GoTo errdeal
        Dim SeLitem As System.Windows.Forms.ListViewItem
        Dim intSelIndex As Integer
        Dim dblPrice As Double
        Dim dblCount As Double

        m_fltItemCountSum = 0
        m_fltItemValueSum = 0

        ' The previous selection index is kept so it can be restored after the rebuild; with no
        ' selection, index 0 is used, so the first row gets selected.
        intSelIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        m_fltItemCountSum = 0   '项目数量
        m_fltItemValueSum = 0
        ' Cleared here and then set if any item row has a positive SelFlag, so the checkbox
        ' reflects the items, not the header.
        CheckBox1.Checked = False

        Me.ListView1.Items.Clear()
        ' Main items (IsMainItem descending) are listed first, then the rest by item number;
        ' column one is a 1-based row counter, not a database value.
        sqlstr = "SELECT * FROM TCP_Package_List WHERE PListNo=" & m_strListNo & " Order By IsMainItem DESC,ItemNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim i As Long
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    For j As Long = 0 To i - 1 Step 1
                        '显示信息
                        SeLitem = New ListViewItem
                        SeLitem.Text = Trim((j + 1).ToString)
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemNo")) = False Then
                            SeLitem.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemNo"))
                        Else
                            SeLitem.SubItems.Add(" ")
                        End If
                        '项目内容
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemName")) = False Then
                            SeLitem.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemName"))
                        Else
                            SeLitem.SubItems.Add(" ")
                        End If
                        '项目类型
                        If IsDBNull(mds.Tables(0).Rows(j).Item("TypeName")) = False Then
                            SeLitem.SubItems.Add(mds.Tables(0).Rows(j).Item("TypeName"))
                        Else
                            SeLitem.SubItems.Add(" ")
                        End If
                        '项目单位
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemUnite")) = False Then
                            SeLitem.SubItems.Add(mds.Tables(0).Rows(j).Item("ItemUnite"))
                        Else
                            SeLitem.SubItems.Add(" ")
                        End If

                        '项目定价
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemPrice")) = False Then
                            ' A NULL price counts as 0, so that row adds 0 to the value total even
                            ' if it has a count.
                            dblPrice = mds.Tables(0).Rows(j).Item("ItemPrice")
                            SeLitem.SubItems.Add(dblPrice.ToString)
                        Else
                            dblPrice = 0
                            SeLitem.SubItems.Add(" ")
                        End If

                        ' Each flag column shows "√" for a positive value and "X" for zero,
                        ' negative or NULL.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("RateFlag")) = False Then
                            If mds.Tables(0).Rows(j).Item("RateFlag") > 0 Then
                                SeLitem.SubItems.Add("√")
                            Else
                                SeLitem.SubItems.Add("X")
                            End If
                        Else
                            SeLitem.SubItems.Add("X")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("IntegFlag")) = False Then
                            If mds.Tables(0).Rows(j).Item("IntegFlag") > 0 Then
                                SeLitem.SubItems.Add("√")
                            Else
                                SeLitem.SubItems.Add("X")
                            End If
                        Else
                            SeLitem.SubItems.Add("X")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SelFlag")) = False Then
                            If mds.Tables(0).Rows(j).Item("SelFlag") > 0 Then
                                SeLitem.SubItems.Add("√")
                                If CheckBox1.Checked = False Then
                                    CheckBox1.Checked = True
                                End If
                            Else
                                SeLitem.SubItems.Add("X")
                            End If
                        Else
                            SeLitem.SubItems.Add("X")
                        End If
                        '项目数量
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ItemCount")) = False Then
                            ' Only non-NULL counts add to the count total; a NULL count is treated
                            ' as 0 for the row total.
                            dblCount = mds.Tables(0).Rows(j).Item("ItemCount")
                            SeLitem.SubItems.Add(dblCount.ToString)
                            m_fltItemCountSum = m_fltItemCountSum + dblCount
                        Else
                            dblCount = 0
                            SeLitem.SubItems.Add(" ")
                        End If
                        '项目总价
                        dblCount = Math.Round(dblPrice * dblCount, 2)
                        ' dblCount now holds the row total, rounded to 2 places; e.g. price 12.5
                        ' with count 3 gives 37.5, and price 0.333 with count 3 gives 1 rather
                        ' than 0.999.
                        SeLitem.SubItems.Add(Trim(dblCount.ToString))
                        m_fltItemValueSum = m_fltItemValueSum + dblCount
                        '备注
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) = False Then
                            SeLitem.SubItems.Add(mds.Tables(0).Rows(j).Item("Remarks"))
                        Else
                            SeLitem.SubItems.Add(" ")
                        End If

                        ' The Tag holds the item row's ListNo and is how ButtonX2 and ButtonX3
                        ' find the row to edit or delete; "0" marks a NULL key.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) = False Then
                            SeLitem.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            SeLitem.Tag = "0"
                        End If
                        ' Main items get a Linen background across the whole row, because
                        ' UseItemStyleForSubItems applies the item's style to its subitems.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("IsMainItem")) = False AndAlso mds.Tables(0).Rows(j).Item("IsMainItem") > 0 Then
                            SeLitem.UseItemStyleForSubItems = True
                            SeLitem.BackColor = System.Drawing.Color.Linen
                        End If

                        Me.ListView1.Items.Add(SeLitem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The old index is reselected only if it still exists, e.g. after deleting the last row
        ' nothing is selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        '设置合计
        TextBox2.Text = Trim(m_fltItemCountSum.ToString)
        TextBox3.Text = Trim(m_fltItemValueSum.ToString)

        SeLitem = Nothing
        Exit Sub
errdeal:
        SeLitem = Nothing
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo errdeal
        Dim SeFrmPackageItem As frmPackageItemEdit

        ' The item dialog opens in add mode, with item key "0" and this package's key as its
        ' parent.
        SeFrmPackageItem = New frmPackageItemEdit
        SeFrmPackageItem.m_blnNewFlag = True                                '允许新加项目
        SeFrmPackageItem.m_strListNo = "0"
        SeFrmPackageItem.m_strPackListNo = Trim(m_strListNo)
        SeFrmPackageItem.ShowDialog()
        ' The list is refreshed before SaveItemCount, because SaveItemCount reads the totals that
        ' RefreshItemList writes into TextBox2 and TextBox3.
        If SeFrmPackageItem.m_blnUpdateFlag = True Then
            RefreshItemList()
            SaveItemCount()
        End If
        SeFrmPackageItem.Dispose()
        SeFrmPackageItem = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo errdeal
        Dim seFrmEditPackageItem As frmPackageItemEdit

        ' Opens the selected item in edit mode by the ListNo stored in its Tag; it does nothing if
        ' no row is selected.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                seFrmEditPackageItem = New frmPackageItemEdit
                seFrmEditPackageItem.m_blnNewFlag = False
                seFrmEditPackageItem.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                seFrmEditPackageItem.m_strPackListNo = Trim(m_strListNo)
                seFrmEditPackageItem.ShowDialog()
                If seFrmEditPackageItem.m_blnUpdateFlag = True Then
                    RefreshItemList()
                    SaveItemCount()
                End If
                seFrmEditPackageItem.Dispose()
                seFrmEditPackageItem = Nothing
            End If
        End If
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo errdeal
        Dim strListNo As String
        ' Deletion needs a selection and a Yes confirmation, then removes the single
        ' TCP_Package_List row whose ListNo is in the Tag.
        If ListView1.SelectedItems.Count > 0 Then
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的项目信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' After a successful delete, the list and the header totals are recomputed in the same
        ' refresh-then-save order used after edits.
        sqlstr = "Delete From TCP_Package_List WHERE ListNo=" & Trim(strListNo)
        If RunCommSql(sqlstr, True, False, False) = True Then
            RefreshItemList()
            SaveItemCount()
        End If
        Exit Sub
errdeal:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click reuses the edit path, so it needs the selection that the click has just
        ' made.
        Call ButtonX2_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Writes the list totals and the selection setting back to the package header; failures are
    ''' cleared silently and give no message.
    ''' </summary>
    Private Sub SaveItemCount()                                                 '保存数量和单价
        On Error GoTo errdeal
        Dim dblValue As Double
        Dim dblCount As Double
        Dim dblSelCount As Double

        dblCount = main_ParamList.StringToDouble(TextBox2.Text)
        dblValue = main_ParamList.StringToDouble(TextBox3.Text)
        dblSelCount = main_ParamList.StringToDouble(TextBox4.Text)
        ' When unchecked, SelFlag and SelCount are both stored as 0, whatever TextBox4 holds.
        If CheckBox1.Checked = True Then
            sqlstr = "UPDATE TCP_Package SET ItemCount=" & Trim(dblCount.ToString) & ",ItemValue=" & Trim(dblValue.ToString) _
                        & ",SelFlag=1,SelCount=" & Trim(dblSelCount.ToString) & " Where ListNo=" & Trim(m_strListNo)
        Else
            sqlstr = "UPDATE TCP_Package SET ItemCount=" & Trim(dblCount.ToString) & ",ItemValue=" & Trim(dblValue.ToString) _
                        & ",SelFlag=0,SelCount=0 Where ListNo=" & Trim(m_strListNo)
        End If
        RunCommSql(sqlstr, True, False, False)
        Exit Sub
errdeal:
        Err.Clear()
    End Sub
End Class
