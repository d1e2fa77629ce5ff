''' <summary>
''' Dialog that adds or edits one item row of a package in TCP_Package_List. On Load it fills the
''' unit and type drop-downs from the database; when m_blnNewFlag is False, it then fills the fields
''' from the row whose ListNo is m_strListNo. Saving checks the name and type and maps the chosen
''' type name to its ListNo through the type rows kept in m_mds. It then runs an INSERT (new item)
''' or an UPDATE (existing item). The caller sets m_blnNewFlag, m_strListNo and m_strPackListNo
''' before showing the form, and reads m_blnUpdateFlag after it closes to learn whether a save
''' succeeded.
''' </summary>
Public Class frmPackageItemEdit
    ''' <summary>
    ''' Set True only by Button1 after SaveItem succeeds; Load resets it to False, so closing any
    ''' other way leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' True runs an INSERT on save; False loads the existing row on Load and runs an UPDATE on
    ''' save.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' ListNo of the row being edited, concatenated untrimmed into the UPDATE's WHERE clause and
    ''' trimmed into the Load query.
    ''' </summary>
    Public m_strListNo As String             '类型记录号
    ''' <summary>
    ''' Written as PListNo on inserted rows, and used to scope the reset of IsMainItem across the
    ''' package.
    ''' </summary>
    Public m_strPackListNo As String                 '套餐母项目号
    ''' <summary>
    ''' Item number and name as loaded, kept only so the update log can show old and new values.
    ''' </summary>
    Private m_strOldItemNo As String
    Private m_strOldItemName As String
    ''' <summary>
    ''' True while Load fills the fields, so TextBoxX2_TextChanged does not overwrite the spelling
    ''' loaded from the row.
    ''' </summary>
    Private m_blnFristRef As Boolean
    ''' <summary>
    ''' Type rows (ListNo, TypeName) from IntBasciInform, kept until close because GetItemTypeListNo
    ''' reads them at save time.
    ''' </summary>
    Private m_mds As New DataSet

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        ' If SaveItem returns False the form stays open with the user's input; it has already
        ' shown any message.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPackageItemEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo L0

        ' Empties and releases the type rows held for GetItemTypeListNo.
        If (m_mds Is Nothing = False) Then m_mds.Clear()
        m_mds.Dispose()
        m_mds = Nothing

        Exit Sub

L0:
        Err.Clear()
    End Sub

    Private Sub frmPackageItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 saves only while Button1 is enabled, matching what a click would allow; Escape closes
        ' without saving.
        If e.KeyCode = Keys.F1 Then                                  '保存
            If Button1.Enabled Then
                Button1_Click(sender, e)
                Exit Sub
            End If
        End If

        If e.KeyCode = Keys.Escape Then    '退出
            Button2_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub frmPackageItemEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Raised before any text is set, so the TextChanged handler ignores the assignments below
        ' and those in InitItemInfor.
        m_blnFristRef = True
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        ' Quantity defaults to 1 for new items; InitItemInfor overwrites it when editing.
        TextBoxX6.Text = "1"
        ComboBoxEx1.Text = ""
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        m_strOldItemNo = ""
        m_strOldItemName = ""
        ' Must run before InitItemInfor, which adds the stored type and unit to the lists this
        ' call clears and refills.
        Call IntBasciInform()
        If m_blnNewFlag = False Then            '更新
            Call InitItemInfor()
        End If
        m_blnFristRef = False
        ' The timer moves focus to TextBoxX1 once the form is showing.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
    End Sub

    '初始化基本资料
    Private Sub IntBasciInform()
        On Error GoTo L0

        Dim l_intRow As Long
        Dim l_intLoop As Long

        '获取计量单位信息
        ComboBoxEx2.Items.Clear()
        ' A blank first entry lets the unit be left empty.
        ComboBoxEx2.Items.Add("")
        ' Units are rows of the '项目单位' kind that belong to the current chain or have an empty
        ' Chain_No, sorted by name.
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='项目单位' AND (Chain_No='" _
                & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If (mds.Tables.Count > 0) Then
                l_intRow = mds.Tables(0).Rows.Count
                If (l_intRow > 0) Then                 '设置显示
                    ' Converts the count to the last index, e.g. 3 rows loop over 0 to 2; rows
                    ' with a null name are skipped.
                    l_intRow = l_intRow - 1
                    For l_intLoop = 0 To l_intRow Step 1
                        If IsDBNull(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")) = False Then
                            ComboBoxEx2.Items.Add(Trim(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBoxEx2.Text = ""

        '获取项目类型信息
        ComboBoxEx1.Items.Clear()
        ComboBoxEx1.Items.Add("")
        ' Types are limited to the selected department. They go into m_mds rather than the shared
        ' mds, so they survive for the lookup in SaveItem.
        sqlstr = "SELECT ListNo,TypeName FROM TCP_Item_Type Where DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        If (m_mds Is Nothing = False) Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)
        If (m_mds Is Nothing = False) Then
            If (m_mds.Tables.Count > 0) Then
                l_intRow = m_mds.Tables(0).Rows.Count
                If (l_intRow > 0) Then                 '设置显示
                    l_intRow = l_intRow - 1
                    For l_intLoop = 0 To l_intRow Step 1
                        If IsDBNull(m_mds.Tables(0).Rows(l_intLoop).Item("TypeName")) = False Then
                            ComboBoxEx1.Items.Add(Trim(m_mds.Tables(0).Rows(l_intLoop).Item("TypeName")))
                        End If
                    Next
                End If
            End If
        End If
        ComboBoxEx1.Text = ""

        Exit Sub
L0:
        Err.Clear()
    End Sub

    '获取项目类型记录号
    Private Function GetItemTypeListNo(ByVal p_strItemType As String) As Long
        On Error GoTo L0

        Dim l_intRowCount As Integer
        Dim l_intLoop As Integer
        Dim l_strItemType As String

        ' Returns 0 when there are no type rows, when no TypeName equals the argument, when the
        ' first matching row has a null ListNo, or when an error occurs.
        GetItemTypeListNo = 0
        If (m_mds Is Nothing = False) Then
            If (m_mds.Tables.Count > 0) Then
                l_intRowCount = m_mds.Tables(0).Rows.Count
                If (l_intRowCount > 0) Then
                    For l_intLoop = 0 To l_intRowCount - 1 Step 1
                        If (IsDBNull(m_mds.Tables(0).Rows(l_intLoop).Item("TypeName")) = False) Then
                            l_strItemType = m_mds.Tables(0).Rows(l_intLoop).Item("TypeName")
                            ' The first row whose name matches wins, so a repeated type name
                            ' always resolves to its earliest row.
                            If (l_strItemType = p_strItemType) Then
                                If (IsDBNull(m_mds.Tables(0).Rows(l_intLoop).Item("ListNo"))) Then
                                    Exit For
                                Else
                                    Return CLng(m_mds.Tables(0).Rows(l_intLoop).Item("ListNo"))
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Return GetItemTypeListNo


L0:
        Err.Clear()
        Return GetItemTypeListNo
    End Function

    '初始化项目信息
    Private Sub InitItemInfor()
        On Error GoTo L0

        Dim l_strText As String

        ' Only the first returned row is read; if none comes back, the fields keep the defaults
        ' set in Load.
        sqlstr = "SELECT * FROM TCP_Package_List WHERE ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemNo")) = False) Then       '获取项目号
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemNo"))
                    Else
                        TextBoxX1.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) = False) Then    '获取项目名称
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    Else
                        TextBoxX2.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpell")) = False) Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("ItemSpell"))
                    Else
                        TextBoxX3.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemPrice")) = False) Then  '获取销售单价
                        ' Numeric columns go through ToString, so the text shows the database
                        ' value as formatted by .NET.
                        TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPrice").ToString)
                    Else
                        TextBoxX4.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) = False) Then  '获取销售数量
                        TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("ItemCount").ToString)
                    Else
                        TextBoxX6.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False) Then    '获取备注描述
                        TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBoxX5.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("TypeName")) = False) Then
                        l_strText = Trim(mds.Tables(0).Rows(0).Item("TypeName"))
                        ' The stored type is appended to the list before it is selected, so it
                        ' displays even when it is not among the department's types; this can list
                        ' a name twice.
                        Call AddComboxText(l_strText)
                        ComboBoxEx1.Text = l_strText
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("ItemUnite")) = False) Then    '获取计量单位
                        l_strText = Trim(mds.Tables(0).Rows(0).Item("ItemUnite"))
                        ' The stored unit is added the same way, even if it is already in the
                        ' list.
                        ComboBoxEx2.Items.Add(l_strText)
                        ComboBoxEx2.Text = l_strText
                    Else
                        ComboBoxEx2.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("RateFlag")) = False) Then
                        ' A flag counts as set only when it is above 0; null or 0 leaves the box
                        ' unchecked as Load cleared it.
                        If (mds.Tables(0).Rows(0).Item("RateFlag") > 0) Then    '允许折扣
                            CheckBox1.Checked = True
                        End If
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("IntegFlag")) = False) Then
                        If (mds.Tables(0).Rows(0).Item("IntegFlag") > 0) Then   '参与积分
                            CheckBox2.Checked = True
                        End If
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("SelFlag")) = False) Then
                        If (mds.Tables(0).Rows(0).Item("SelFlag") > 0) Then     '可选项目
                            CheckBox3.Checked = True
                        End If
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("IsMainItem")) = False) Then
                        If (mds.Tables(0).Rows(0).Item("IsMainItem") > 0) Then     '套餐主项目
                            CheckBox4.Checked = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' The original values are captured after loading, for the log line written by SaveItem.
        m_strOldItemNo = Trim(TextBoxX1.Text)
        m_strOldItemName = Trim(TextBoxX2.Text)
        ' A row with a real item number (not blank and not 99999) has its number, name, spelling,
        ' remarks and type locked. Price, unit, quantity and the check boxes stay editable.
        If Trim(m_strOldItemNo).Length > 0 And m_strOldItemNo <> "99999" Then
            TextBoxX1.Enabled = False
            TextBoxX2.Enabled = False
            TextBoxX3.Enabled = False
            TextBoxX5.Enabled = False
            ComboBoxEx1.Enabled = False
        End If
        Exit Sub

L0:
        ' Unlike the other handlers here, a load error is shown to the user before being cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '增加下拉菜单值
    Private Sub AddComboxText(ByVal p_strText As String)
        On Error GoTo L0

        Me.ComboBoxEx1.Items.Add(p_strText)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '更新项目信息
    Private Function SaveItem() As Boolean
        On Error GoTo L0

        Dim l_strItemNo As String                       '项目编号
        Dim l_strTypeName As String                     '类型名称
        Dim l_lngListNo As Long                         '类型记录号
        Dim l_sngItemPrice As Double                    '项目单价
        Dim l_sngItemCount As Double                    '项目数量
        Dim l_strText As String
        Dim l_intRate As Integer
        Dim l_intIntege As Integer
        Dim l_intItemSel As Integer
        Dim l_intMainItemFlag As Integer

        l_strItemNo = Trim(TextBoxX1.Text)
        SaveItem = False
        ' A blank item number is stored as 99999, which InitItemInfor then treats like a blank one
        ' and leaves editable.
        If (l_strItemNo = "") Then l_strItemNo = "99999"

        l_strText = TextBoxX2.Text
        l_strText = Trim(l_strText)
        ' Validation order is name, then type; each failure shows a message, focuses the field if
        ' it is enabled, and returns False.
        If (l_strText = "") Then
            MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
            If TextBoxX2.Enabled Then TextBoxX2.Focus()
            Exit Function
        End If

        '判断项目类型
        l_strText = ComboBoxEx1.Text
        l_strText = Trim(l_strText)
        If (l_strText.Length < 1) Then
            MsgBox("请选择项目类型！", MsgBoxStyle.Exclamation, "提示")
            If ComboBoxEx1.Enabled Then ComboBoxEx1.Focus()
            Exit Function
        End If
        l_strTypeName = Trim(l_strText)
        ' Yields 0 when the typed or selected type is not in m_mds, for example one filled in by
        ' the item selection dialog; the row is still saved, with TypeListNo 0.
        l_lngListNo = GetItemTypeListNo(l_strText)

        l_sngItemPrice = main_ParamList.StringToDouble(TextBoxX4.Text)
        l_sngItemCount = main_ParamList.StringToDouble(TextBoxX6.Text)

        l_intRate = 0
        l_intIntege = 0
        l_intItemSel = 0
        l_intMainItemFlag = 0
        ' Check boxes become 1/0 integers for the flag columns.
        If (CheckBox1.Checked = True) Then l_intRate = 1
        If (CheckBox2.Checked = True) Then l_intIntege = 1
        If (CheckBox3.Checked = True) Then l_intItemSel = 1
        If (CheckBox4.Checked = True) Then l_intMainItemFlag = 1

        '取消原有的套餐主项目
        If (l_intMainItemFlag > 0) Then
            sqlstr = "UPDATE TCP_Package_List SET IsMainItem=0 Where PListNo=" & m_strPackListNo
            RunCommSql(sqlstr, True, False, False)                                    '执行SQL语句
        End If

        If (m_blnNewFlag = True) Then
            sqlstr = "Insert Into TCP_Package_List(PListNo,TypeListNo,ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,TypeName,RateFlag,IntegFlag,SelFlag,IsMainItem,Remarks,ItemCount)"
            ' Text values have single quotes doubled inside quoted literals; numeric values are
            ' written unquoted, using ToString.
            sqlstr = sqlstr & " Values(" & Trim(m_strPackListNo) & "," & Trim(l_lngListNo.ToString) & ",'" & Replace(Trim(l_strItemNo), "'", "''") & "','" & Replace(Trim(TextBoxX2.Text), "'", "''") & "','"
            sqlstr = sqlstr & Replace(Trim(TextBoxX3.Text), "'", "''") & "','" & Replace(Trim(ComboBoxEx2.Text), "'", "''") & "'," & Trim(l_sngItemPrice.ToString) & ",'" & Replace(Trim(l_strTypeName), "'", "''") & "'"
            sqlstr = sqlstr & "," & Trim(l_intRate.ToString) & "," & Trim(l_intIntege.ToString) & "," & Trim(l_intItemSel.ToString) & "," & Trim(l_intMainItemFlag.ToString)
            sqlstr = sqlstr & ",'" & Replace(Trim(TextBoxX5.Text), "'", "''") & "'," & Trim(l_sngItemCount.ToString) & ")"
            ' On failure no log line is written, and the function falls through to return False
            ' without a message of its own.
            If RunCommSql(sqlstr, True, False, False) = True Then                                    '执行SQL语句
                SaveItem = True
                WriteUsedInform("添加套餐项目明细:" & Trim(l_strItemNo) & "|" & Trim(TextBoxX2.Text))
                Return True
            End If
        Else
            sqlstr = "Update TCP_Package_List Set TypeListNo=" & Trim(l_lngListNo.ToString)
            sqlstr = sqlstr & ",ItemNo='" & Replace(Trim(l_strItemNo), "'", "''") & "',ItemName='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "',ItemSpell='" & Replace(Trim(TextBoxX3.Text), "'", "''") & "'"
            sqlstr = sqlstr & ",ItemUnite='" & Replace(Trim(ComboBoxEx2.Text), "'", "''") & "',ItemPrice=" & Trim(l_sngItemPrice.ToString)
            sqlstr = sqlstr & ",TypeName='" & Replace(Trim(l_strTypeName), "'", "''") & "'"
            sqlstr = sqlstr & ",RateFlag=" & Trim(l_intRate.ToString) & ",IntegFlag=" & Trim(l_intIntege.ToString) & ",SelFlag=" & Trim(l_intItemSel.ToString)
            sqlstr = sqlstr & ",IsMainItem=" & Trim(l_intMainItemFlag.ToString) & ""
            sqlstr = sqlstr & ",Remarks='" & Replace(Trim(TextBoxX5.Text), "'", "''") & "',ItemCount=" & Trim(l_sngItemCount.ToString)
            sqlstr = sqlstr & " Where ListNo=" & m_strListNo
            ' The result of the update is returned, but the log line below is written whether or
            ' not it succeeded.
            SaveItem = RunCommSql(sqlstr, True, False, False)                                    '执行SQL语句
            ' The log shows old and new values, e.g. "A01|Tea->A01|Green Tea". A blank new number
            ' appears as 99999.
            WriteUsedInform("修改套餐项目明细:" & Trim(m_strOldItemNo) & "|" & Trim(m_strOldItemName) _
                            & "->" & l_strItemNo & "|" & Trim(TextBoxX2.Text))
        End If
        Return SaveItem

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Return SaveItem
    End Function

    ''' <summary>
    ''' Enter moves through the fields: number, name, unit, price, then remarks. The spelling box
    ''' also jumps to unit.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxEx2.Focus()
        End If
    End Sub

    Private Sub ComboBoxEx2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxEx2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX4.Focus()
        End If
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxEx2.Focus()
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Remarks gets focus only if it is not locked; otherwise focus stays on price.
            If (TextBoxX5.Enabled = True) Then
                TextBoxX5.Focus()
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer a one-shot that focuses the item number after Load.
        Me.Timer1.Enabled = False
        TextBoxX1.Focus()
    End Sub

    Private Sub TextBoxX2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxX2.TextChanged
        On Error GoTo L0

        Dim l_strText As String

        ' Skipped during Load. An empty name clears the spelling; otherwise TextBoxX3 is replaced
        ' by HZtoSMEx applied to the trimmed name.
        If m_blnFristRef = True Then Exit Sub
        If Len(Trim(TextBoxX2.Text)) < 1 Then
            TextBoxX3.Text = ""
            Exit Sub
        End If
        l_strText = Trim(TextBoxX2.Text)
        TextBoxX3.Text = mdlChartSet.mHZtoSM.HZtoSMEx(l_strText)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0

        Dim l_frmItemSel As New frmItemSelList

        ' Opens the selection dialog with m_blnIsStockFlag set to False before showing it.
        l_frmItemSel.m_blnIsStockFlag = False
        l_frmItemSel.ShowDialog()
        ' Fields change only when the dialog reports a selection; cancelling leaves the form as it
        ' was.
        If l_frmItemSel.m_blnUpdateFlag Then
            TextBoxX1.Text = Trim(l_frmItemSel.m_strItemNo)
            ' Setting the name fires TextBoxX2_TextChanged, which fills the spelling; the next
            ' line then replaces it with the selected item's own spelling.
            TextBoxX2.Text = Trim(l_frmItemSel.m_strItemName)
            TextBoxX3.Text = Trim(l_frmItemSel.m_strItemSpell)
            TextBoxX4.Text = Trim(l_frmItemSel.m_fltItemPrice.ToString)
            ComboBoxEx2.Text = Trim(l_frmItemSel.m_strItemUnite)
            ' The type is set as text only, without adding it to the list; SaveItem resolves its
            ' ListNo from m_mds by this text.
            ComboBoxEx1.Text = Trim(l_frmItemSel.m_strItemType)
            CheckBox1.Checked = l_frmItemSel.m_blnRateFlag
            CheckBox2.Checked = l_frmItemSel.m_blnIntegFlag
            ' Locks the same fields as InitItemInfor does for a stored item, so the chosen item's
            ' identity cannot be edited.
            TextBoxX1.Enabled = False
            TextBoxX2.Enabled = False
            TextBoxX3.Enabled = False
            TextBoxX5.Enabled = False
            ComboBoxEx1.Enabled = False
        End If
        ' The dialog is disposed after its values have been copied out.
        l_frmItemSel.Dispose()
        l_frmItemSel = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
