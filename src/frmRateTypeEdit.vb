''' <summary>
''' Edits one discount scheme stored in TCP_Rate_Type (name, remarks and a 0/1 flag) and, for an
''' existing scheme, lists its per-item-type rates from TCP_Rate_List. The caller sets m_blnNewFlag
''' and, when editing, m_strListNo before showing the form, then reads m_blnUpdateFlag afterwards.
''' Saving either runs TCP_RateTypeNewSave and looks up the new key, or issues an UPDATE. After a
''' new scheme is saved and its key is found, the form switches itself into edit mode, so the rate
''' list can load and its rows can be edited through frmRateTypeEditSub.
''' </summary>
Public Class frmRateTypeEdit
    Inherits DevComponents.DotNetBar.OfficeForm
    Public m_blnUpdateFlag As Boolean   '折扣方案修改后数据是否更新
    Public m_blnNewFlag As Boolean      '是否新增加一个折扣方案
    Public m_strListNo As String        '需要修改的折扣方案唯一内码
    Private m_blnFristRef As Boolean    '正在初始化下拉表,避免加载多次

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button1.Click
        On Error GoTo PrjErrorHandler   '定义错误处理语句
        ' The flag is copied before saving because SaveItem clears m_blnNewFlag after a successful
        ' insert. This way the list is loaded only on the first save of a new scheme, once
        ' m_strListNo holds the new key.
        Dim blnNewFlag As Boolean
        blnNewFlag = m_blnNewFlag
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            If blnNewFlag = True Then RefreshItemList()
            '提示保存数据成功
            ShowTostMessage(Me, "保存数据成功！", 500, True)
        End If
        Exit Sub
' Errors are dropped silently here; SaveItem reports its own errors.
PrjErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmRateTypeEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 saves only while the save button is enabled, and Escape closes without saving.
        If e.KeyCode = Keys.F1 Then
            '更新保存
            If Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            '退出
            Button2_Click(sender, e)
        End If
    End Sub
    Private Sub frmRateTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化
        SetFormIcon(Me)                      '设置图标
        m_blnFristRef = True
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        CheckBox1.Checked = True
        ' For a new scheme the fields keep the defaults set above (empty texts, box checked), and
        ' the list stays empty.
        If m_blnNewFlag = False Then
            '如果不是新增加的折扣方案,则初始化原来的数据
            InitItemInfor()
        End If
        m_blnFristRef = False
        ' Timer1 moves focus to the name box after the form has appeared, and its Tick handler
        ' disables it so it runs only once.
        Timer1.Enabled = True
        ' Cleared so that only a save made in this session reports an update to the caller.
        m_blnUpdateFlag = False
    End Sub
    Private Sub InitItemInfor()
        '初始化选择项目信息
        On Error GoTo PrjErrorHandler   '定义错误处理语句
        Dim intRateFlag As Integer
        ' m_strListNo is pasted into the SQL unquoted, so it must be a numeric key.
        sqlstr = "SELECT RateTypeName,RateUFlag,Remarks FROM TCP_Rate_Type WHERE ListNo=" + Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            ' If no row matches, the fields keep the defaults set in Load.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateTypeName")) Then
                    TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("RateTypeName"))
                Else
                    TextBoxX1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    TextBoxX2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateUFlag")) Then
                    intRateFlag = CInt(mds.Tables(0).Rows(0).Item("RateUFlag"))
                Else
                    intRateFlag = 0
                End If
                ' A null or zero RateUFlag leaves the box unchecked; any positive value checks it.
                If intRateFlag > 0 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
            ' Empties the tables of the shared dataset so the next query starts from a clean set.
            mds.Clear()
        End If
        RefreshItemList()
        Exit Sub
PrjErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub RefreshItemList()
        '刷新项目内容列表
        On Error GoTo PrjErrorHandler   '定义错误处理语句
        Dim li As Integer
        Dim litTemp As ListViewItem

        ' Remembers the selected index so it can be reselected after the reload. With nothing
        ' selected it defaults to 0, so the first row gets selected. If row 3 was selected and the
        ' reload returns only 3 rows, nothing is selected.
        li = 0
        '记录上次选中的项目
        If ListView1.SelectedItems.Count > 0 Then
            li = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' For a new scheme there is no key yet, so the list is only cleared.
        If m_blnNewFlag = False Then
            '如果是编辑折扣方案则从数据库中读出各商品类别的折扣
            sqlstr = "SELECT a.ListNo,a.Rate_Val,a.Rate_Flag,b.TypeName,b.TypeNo FROM TCP_Rate_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And a.TListNo=" + m_strListNo + " Order By b.TypeNo ASC"
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    Dim i As Long
                    Dim j As Long
                    j = mds.Tables(0).Rows.Count
                    If j > 0 Then
                        j = j - 1
                        For i = 0 To j
                            litTemp = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeNo")) Then
                                litTemp.Text = Trim(mds.Tables(0).Rows(i).Item("TypeNo"))
                            Else
                                litTemp.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) Then
                                litTemp.SubItems.Add(mds.Tables(0).Rows(i).Item("TypeName"))
                            Else
                                litTemp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Rate_Flag")) Then
                                ' A positive Rate_Flag shows a check mark; zero or null shows X.
                                If mds.Tables(0).Rows(i).Item("Rate_Flag") > 0 Then
                                    litTemp.SubItems.Add("√")
                                Else
                                    litTemp.SubItems.Add("X")
                                End If
                            Else
                                litTemp.SubItems.Add("X")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Rate_Val")) Then
                                ' The rate is shown with a percent sign, so a Rate_Val of 85
                                ' appears as "85%".
                                litTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Rate_Val").ToString) + "%")
                            Else
                                litTemp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                                ' The Tag keeps the TCP_Rate_List key that ButtonX1_Click passes
                                ' to the sub-form, or "0" when it is null.
                                litTemp.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                            Else
                                litTemp.Tag = "0"
                            End If
                            ListView1.Items.Add(litTemp)
                        Next
                    End If
                End If
                mds.Clear()
            End If
            If ListView1.Items.Count > li Then
                ListView1.Items(li).Selected = True
            End If
        End If

        litTemp = Nothing

        Exit Sub
PrjErrorHandler:
        ' After an error the list keeps whatever rows were added before the failure.
        litTemp = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Function SaveItem() As Boolean
        '更新或新增加一个项目
        On Error GoTo PrjErrorHandler   '定义错误处理语句
        Dim intRate As Integer
        Dim strSqlList() As String

        ' Stays False unless a save path completes. A blank name leaves through the exit below
        ' without touching the database.
        SaveItem = False
        If Trim(TextBoxX1.Text) = "" Then
            ShowTostMessage(Me, "请输入折扣方案名称！", 1500, True)
            If TextBoxX1.Enabled = True Then TextBoxX1.Focus()
            Exit Function
        End If
        intRate = 0
        ' The check box is stored as 1 when checked and 0 when not.
        If CheckBox1.Checked = True Then intRate = 1
        If m_blnNewFlag = True Then
            ReDim strSqlList(8)
            strSqlList(0) = "EXECUTE TCP_RateTypeNewSave "
            strSqlList(1) = Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            strSqlList(2) = ",'"
            ' Doubling single quotes keeps a name such as O'Neil inside its SQL literal as
            ' 'O''Neil'. The department key is inserted unquoted.
            strSqlList(3) = Replace(Trim(TextBoxX1.Text), "'", "''")
            strSqlList(4) = "',"
            strSqlList(5) = Trim(intRate.ToString)
            strSqlList(6) = ",'"
            strSqlList(7) = Replace(Trim(TextBoxX2.Text), "'", "''")
            strSqlList(8) = "'"
            sqlstr = String.Concat(strSqlList)
            If RunCommSql(sqlstr, True, False, False) = True Then
                ReDim strSqlList(4)
                ' The new key is read back as the highest ListNo with this department and name, so
                ' if the name is duplicated, the newest row wins.
                strSqlList(0) = "SELECT MAX(ListNo) AS RateListNo FROM TCP_Rate_Type WHERE DListNo="
                strSqlList(1) = Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
                strSqlList(2) = " And RateTypeName='"
                strSqlList(3) = Replace(Trim(TextBoxX1.Text), "'", "''")
                strSqlList(4) = "'"
                sqlstr = String.Concat(strSqlList)
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing AndAlso mds.Tables.Count > 0 Then
                    ' If no key is found, the form stays in new mode and the result is still True,
                    ' so a later save would run the insert again.
                    If mds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(mds.Tables(0).Rows(0).Item("RateListNo")) Then
                        m_strListNo = Trim(mds.Tables(0).Rows(0).Item("RateListNo").ToString)
                        m_blnNewFlag = False
                    End If
                    mds.Clear()
                End If
                SaveItem = True
                WriteUsedInform("添加折扣方案:" + Trim(TextBoxX1.Text))
                Exit Function
            End If
        Else
            ' The result of the UPDATE becomes the return value, and the usage log is written only
            ' when it succeeds.
            ReDim strSqlList(7)
            strSqlList(0) = "UPDATE TCP_Rate_Type SET RateTypeName='"
            strSqlList(1) = Replace(Trim(TextBoxX1.Text), "'", "''")
            strSqlList(2) = "',RateUFlag="
            strSqlList(3) = Trim(intRate.ToString)
            strSqlList(4) = ",Remarks='"
            strSqlList(5) = Replace(Trim(TextBoxX2.Text), "'", "''")
            strSqlList(6) = "' WHERE ListNo="
            strSqlList(7) = Trim(m_strListNo)
            sqlstr = String.Concat(strSqlList)
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem = True Then WriteUsedInform("修改折扣方案:" + Trim(TextBoxX1.Text))
        End If
        Exit Function
PrjErrorHandler:
        ' Returns the value SaveItem held when the error occurred, which is False if no command
        ' had succeeded yet.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function
    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter in the name box moves to the remarks box instead of saving.
        If e.KeyCode = Keys.Return Then
            TextBoxX2.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        TextBoxX1.Focus()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo PrjErrorHandler   '定义错误处理语句
        Dim litTemp As ListViewItem
        Dim frmSub As frmRateTypeEditSub
        Dim strListNo As String

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' The Tag set in RefreshItemList identifies the rate row the sub-form edits.
                strListNo = Trim(ListView1.SelectedItems(0).Tag)
                litTemp = ListView1.SelectedItems(0)
                frmSub = New frmRateTypeEditSub
                frmSub.m_strListNo = strListNo
                frmSub.ShowDialog()
                ' The list is reloaded only when the sub-form reports a change, and the dialog is
                ' disposed afterwards in either case.
                If frmSub.m_blnUpdateFlag = True Then
                    RefreshItemList()
                End If
                frmSub.Dispose()
                frmSub = Nothing
            End If
        End If
        Exit Sub
PrjErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ListView1.DoubleClick
        ' Double-clicking a row does the same thing as the edit button.
        ButtonX1_Click(sender, e)
    End Sub
End Class
