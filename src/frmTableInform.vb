' Maintains the table types of the selected department and the tables under each type. The type
' list (ListView2) drives the table list (ListView1). Loading the form only starts a timer. Its
' first tick fills the types, then the tables, and clears m_blnIsFristRefresh so that later type
' selections reload the tables. User permissions set which add, edit and delete buttons are
' enabled. Those buttons open edit dialogs or run delete commands, then reload the affected list
' when the dialog reports an update or the delete succeeds.
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Public Class frmTableInform
    ''' <summary>
    ''' True until the first timer tick has run both loads. While it holds, the selection that
    ''' RefreshTableType restores does not start a second RefreshTableList.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmTableInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape reuses the close button handler, so it behaves exactly like clicking that button.
        If e.KeyCode = Keys.Escape Then Buttonx5_Click(sender, e)
    End Sub

    Private Sub frmTableInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error raised while sizing the controls is cleared and the remaining layout steps are
        ' skipped, so a layout error never reaches the user.
        On Error GoTo L0
        ' The group boxes stretch to the right and bottom client edges. ListView1 fills GroupBox2
        ' with 2 and 3 pixel margins, and ListView2 and GroupBox3 copy those heights so both
        ' panels end level.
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

    Private Sub frmTableInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' Data is loaded on the timer's first tick rather than here, so the form can appear before
        ' the remote queries run.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so the load runs only once. Types must load before tables,
        ' because RefreshTableList reads the type selected in ListView2.
        Me.Timer1.Enabled = False
        Call RefreshTableType()
        Call RefreshTableList()
        ' From here on, selecting a type reloads its tables through
        ' ListView2_SelectedIndexChanged.
        m_blnIsFristRefresh = False
    End Sub

    ''' <summary>
    ''' Rebuilds the type list for the department held in main_ParamList, enables the three type
    ''' buttons by permission, and restores the previous selection by row number. After the first
    ''' load, that restored selection raises SelectedIndexChanged, which reloads the tables. If no
    ''' row ends up selected, the tables are reloaded directly so ListView1 is rebuilt anyway.
    ''' </summary>
    Private Sub RefreshTableType()
        ' On any error the wait indicator is closed and the error discarded, keeping whatever rows
        ' were already added.
        On Error GoTo L0
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        If GetUserLimits("men_bar1136") = True Then
            ButtonX1.Enabled = True
        Else
            ButtonX1.Enabled = False
        End If
        If GetUserLimits("men_bar1137") = True Then
            ButtonX2.Enabled = True
        Else
            ButtonX2.Enabled = False
        End If
        If GetUserLimits("men_bar1138") = True Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If

        ' Only the row number is kept, not the type key. If row 3 was selected and the reload
        ' returns 5 rows, row 3 is selected again even if it now holds another type. With 3 rows
        ' or fewer, nothing is selected.
        Dim intSelIndex As Integer = 0 '记录选择的位置
        '指定选择位置
        If Me.ListView2.SelectedItems.Count > 0 Then intSelIndex = Me.ListView2.SelectedItems(0).Index

        Dim lngTemp As Long
        Dim lvwItemX As ListViewItem
        Me.ListView2.Items.Clear()
        ' Types are filtered by the selected department's list number and sorted by name.
        sqlstr = "SELECT ListNo,TypeName,Remarks,FastFlag FROM TCP_Table_Type" & " WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    ' The row count becomes the last index for the inclusive For loop, and zero
                    ' rows skip the loop entirely.
                    lngTemp = lngTemp - 1
                    For mlngRow As Long = 0 To lngTemp
                        lvwItemX = New ListViewItem
                        '编号
                        If Not IsDBNull(mds.Tables(0).Rows(mlngRow).Item("TypeName")) Then
                            lvwItemX.Text = Trim(mds.Tables(0).Rows(mlngRow).Item("TypeName"))
                        Else
                            lvwItemX.Text = " "
                        End If
                        '快速选择
                        If Not IsDBNull(mds.Tables(0).Rows(mlngRow).Item("FastFlag")) Then
                            ' Any FastFlag above zero shows a check mark. Zero, negative and null
                            ' values show a blank.
                            If mds.Tables(0).Rows(mlngRow).Item("FastFlag") > 0 Then
                                lvwItemX.SubItems.Add("√")
                            Else
                                lvwItemX.SubItems.Add(" ")
                            End If
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '备注
                        If Not IsDBNull(mds.Tables(0).Rows(mlngRow).Item("Remarks")) Then
                            lvwItemX.SubItems.Add(Trim(mds.Tables(0).Rows(mlngRow).Item("Remarks")))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If

                        ' The type key goes into Tag, which the table load and the edit, add and
                        ' delete actions read. A null key becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(mlngRow).Item("ListNo")) Then
                            lvwItemX.Tag = Trim(mds.Tables(0).Rows(mlngRow).Item("ListNo").ToString)
                        Else
                            lvwItemX.Tag = "0"
                        End If
                        Me.ListView2.Items.Add(lvwItemX)
                    Next
                End If
            End If
            ' The rows are cleared from mds once they have been copied into the list.
            mds.Clear()
        End If
        '定位选择
        If Me.ListView2.Items.Count > intSelIndex Then Me.ListView2.Items.Item(intSelIndex).Selected = True
        Call UcWaiterFor1.CloseWaitFor()
        lvwItemX = Nothing
        If ListView2.SelectedItems.Count = 0 Then
            Call RefreshTableList()
        End If
        Exit Sub
L0:
        lvwItemX = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 with the tables of the type selected in ListView2 and enables the three
    ''' table buttons by permission. With no type selected, the key stays "0" and the query asks for
    ''' type 0. The method leaves early, after clearing the list, only when the selected Tag trims
    ''' to empty.
    ''' </summary>
    Private Sub RefreshTableList()
        On Error GoTo L0
        If GetUserLimits("men_bar1139") = True Then
            ButtonT1.Enabled = True
        Else
            ButtonT1.Enabled = False
        End If
        If GetUserLimits("men_bar1140") = True Then
            ButtonT2.Enabled = True
        Else
            ButtonT2.Enabled = False
        End If
        If GetUserLimits("men_bar1141") = True Then
            ButtonT3.Enabled = True
        Else
            ButtonT3.Enabled = False
        End If

        Dim strCurTypeListNo As String = "0"
        Dim lngTemp, lngCount As Long
        Dim lvwItemX As ListViewItem
        Dim strTableNo, strState As String

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then strCurTypeListNo = Trim(ListView2.SelectedItems(0).Tag)
        End If
        Dim intSelIndex As Integer = 0 '记录选择的位置
        '指定选择位置
        If Me.ListView1.SelectedItems.Count > 0 Then intSelIndex = Me.ListView1.SelectedItems(0).Index

        Dim intState As Integer
        Me.ListView1.Items.Clear()
        If strCurTypeListNo.Length < 1 Then Exit Sub
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The join to the type table supplies TypeName for each table row, and rows are sorted by
        ' table number.
        sqlstr = "SELECT a.*,b.TypeName FROM TCP_Table_Inform a,TCP_Table_Type b" & " WHERE a.TypeListNo=b.ListNo And b.ListNo=" & strCurTypeListNo
        sqlstr = sqlstr & " Order By a.TableNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngTemp = 0 To lngCount
                        lvwItemX = New ListViewItem
                        '编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TableNo")) Then
                            strTableNo = Trim(mds.Tables(0).Rows(lngTemp).Item("TableNo"))
                            lvwItemX.Text = strTableNo
                        Else
                            strTableNo = ""
                            lvwItemX.Text = " "
                        End If
                        '台号
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TableName")) Then
                            lvwItemX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("TableName"))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        '类型
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TypeName")) Then
                            lvwItemX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("TypeName"))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If

                        '状态
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TableState")) Then
                            intState = CInt(mds.Tables(0).Rows(lngTemp).Item("TableState"))
                        Else
                            intState = 0
                        End If
                        ' Status codes map to labels: 1 in use, 2 under repair, 3 reserved, 4
                        ' dirty. Null, 0 or any other code, such as 7, shows the idle label.
                        strState = "空闲"
                        Select Case intState
                            Case 1
                                strState = "使用"
                            Case 2
                                strState = "维修"
                            Case 3
                                strState = "预订"
                            Case 4
                                strState = "脏房"
                        End Select
                        lvwItemX.SubItems.Add(strState)

                        '人数
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ManCount")) Then
                            ' intState is reused here to hold the head count, with null giving 0.
                            intState = CInt(mds.Tables(0).Rows(lngTemp).Item("ManCount"))
                        Else
                            intState = 0
                        End If
                        lvwItemX.SubItems.Add(Trim(intState.ToString))

                        '备注
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Remarks")) Then
                            lvwItemX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("Remarks"))
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If

                        ' The last column joins the department number and the table number with an
                        ' asterisk; department 5 and table A01 give 5*A01. A row without a table
                        ' number gets a blank.
                        If strTableNo.Length > 0 Then
                            lvwItemX.SubItems.Add(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & "*" & strTableNo)
                        Else
                            lvwItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("ListNo")) Then
                            lvwItemX.Tag = Trim(mds.Tables(0).Rows(lngTemp).Item("ListNo").ToString)
                        Else
                            lvwItemX.Tag = "0"
                        End If
                        ' The table's type key is kept on the second column's Tag, where ButtonT2
                        ' reads it for the edit dialog.
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TypeListNo")) Then
                            lvwItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(lngTemp).Item("TypeListNo").ToString)
                        Else
                            lvwItemX.SubItems(1).Tag = "0"
                        End If
                        Me.ListView1.Items.Add(lvwItemX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Uses the same row-number reselection as RefreshTableType; a stale index beyond the new
        ' count selects nothing.
        If Me.ListView1.Items.Count > intSelIndex Then Me.ListView1.Items.Item(intSelIndex).Selected = True
        Call UcWaiterFor1.CloseWaitFor()
        lvwItemX = Nothing

        Exit Sub
L0:
        lvwItemX = Nothing
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshTableType()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Dialog protocol: an empty m_strListNo with m_blnNewFlag True means a new type. The list
        ' reloads only if the dialog sets m_blnUpdateFlag, and the dialog is disposed either way.
        Dim mFrmTableTypeEdit As New frmTableTypeEdit
        With mFrmTableTypeEdit
            .m_strListNo = ""
            .m_blnNewFlag = True
            .ShowDialog()
            If .m_blnUpdateFlag Then
                Call RefreshTableType()
            End If
            .Dispose()
        End With
        mFrmTableTypeEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If Me.ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的类型信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        Dim mFrmTableTypeEdit As New frmTableTypeEdit
        With mFrmTableTypeEdit
            .m_blnNewFlag = False
            ' The selected type's key from Tag tells the dialog which record to load.
            .m_strListNo = Trim(ListView2.SelectedItems(0).Tag)
            .ShowDialog()
            If .m_blnUpdateFlag Then
                Call RefreshTableType()
            End If
            .Dispose()
        End With
        mFrmTableTypeEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        ' Any runtime error in the delete path is shown in a message box and then cleared.
        On Error GoTo L0
        Dim strTypeTemp As String
        Dim strNo As String
        If Me.ListView2.SelectedItems.Count > 0 Then
            strTypeTemp = Trim(Me.ListView2.SelectedItems(0).Text)
            strNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的桌台类型！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        ' This also rejects a type whose name is blank, such as a null name that was displayed as
        ' a single space.
        If Trim(strTypeTemp) = "" Then
            MsgBox("请选择要删除的桌台类型！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If

        ' Nothing is deleted unless the user answers Yes. The warning states that the tables of
        ' this type go with it.
        If MsgBox("确实要删除选择的桌台类型信息吗？" & vbCr & vbCr & "一旦删除,该类型下的所有桌台信息将自动删除！请谨慎使用！", MsgBoxStyle.Question + vbYesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "Delete From TCP_Table_Type" & " WHERE ListNo=" & Trim(strNo)
        ' The list reload and the usage log entry, written as key|name, happen only when
        ' RunCommSql reports success.
        If RunCommSql(sqlstr, True, False, False) Then
            Call RefreshTableType()
            WriteUsedInform("删除桌台类型:" & strNo & "|" & strTypeTemp)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking edits only while ButtonT2 is enabled, so it obeys the same permission as
        ' the button.
        If Me.ButtonT2.Enabled = True Then Call ButtonT2_Click(sender, e)
    End Sub
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim mFrmListViewPrintSet As New frmListViewPrintSet

        With mFrmListViewPrintSet
            ' The print dialog receives ListView1 itself, so it prints the tables of the current
            ' type. The subtitle names the branch, the operator and the current time.
            .m_objListView = Me.ListView1
            .m_strReportTitle = "桌台信息"
            .m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & "," & "操作员:" & Trim(main_ParamList.m_strUserName) & "," & "打印时间:" & Now
            .ShowDialog()
            .Dispose()
        End With
        mFrmListViewPrintSet = Nothing
    End Sub
    Private Sub ListView2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        ' Double-clicking a type edits it only when ButtonX2 is enabled, keeping the permission
        ' check.
        If Me.ButtonX2.Enabled = True Then Call ButtonX2_Click(sender, e)
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        If m_blnIsFristRefresh = True Then Exit Sub '如果是加载第一次则不刷新
        ' Changing the selection also raises this event for the deselection step. Reloading only
        ' when a row is selected avoids an extra reload in that in-between state.
        If Me.ListView2.SelectedItems.Count > 0 Then Call RefreshTableList()
    End Sub

    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        Dim mstrTypeListNo As String = ""
        Dim mstrTypeName As String = ""
        If ListView2.Items.Count > 0 Then
            ' Both the key and the name of the selected type are taken. Without a selected type,
            ' the empty key stops the add with a prompt.
            If ListView2.SelectedItems.Count > 0 Then mstrTypeListNo = Trim(ListView2.SelectedItems(0).Tag) : mstrTypeName = Trim(ListView2.SelectedItems(0).Text)
        End If
        If mstrTypeListNo.Length < 1 Then MsgBox("请先选择要添加桌台的类型！", MsgBoxStyle.Exclamation + vbOKOnly, "提示") : Exit Sub

        Dim mFrmTableEdit As New frmTableEdit
        With mFrmTableEdit
            .m_strListNo = ""
            ' The new table is created under the selected type, whose key and name are handed to
            ' the dialog.
            .m_strTypeListNo = mstrTypeListNo
            .m_strTypeName = mstrTypeName
            .m_blnNewFlag = True
            .ShowDialog()
            If .m_blnUpdateFlag Then Call RefreshTableList()
            .Dispose()
        End With
        mFrmTableEdit = Nothing
    End Sub

    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        If Me.ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的桌台信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        Dim mFrmTableEdit As New frmTableEdit

        With mFrmTableEdit
            .m_blnNewFlag = False
            ' For an existing table, its own key comes from the row Tag and its type key from the
            ' second column's Tag set in RefreshTableList.
            .m_strTypeListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
            .m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            .ShowDialog()
            If .m_blnUpdateFlag Then
                Call RefreshTableList()
            End If
            .Dispose()
        End With
        mFrmTableEdit = Nothing
    End Sub

    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click
        On Error GoTo L0
        Dim strTableNo As String
        Dim strListNo As String
        Dim strTemp As String
        If Me.ListView1.SelectedItems.Count > 0 Then
            ' Text holds the table number and the second column holds the table name. The name
            ' appears in the confirmation, and both go into the log entry.
            strTemp = Trim(ListView1.SelectedItems(0).Text)
            strTableNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的桌台信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If
        If Trim(strTemp) = "" Then
            MsgBox("请选择要删除的桌台信息！", MsgBoxStyle.Information + vbOKOnly, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的桌台 " & strTableNo & " 信息吗？", MsgBoxStyle.Question + vbYesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "Delete From TCP_Table_Inform" & " WHERE ListNo=" & Trim(strListNo)
        If RunCommSql(sqlstr, True, False, False) Then
            ' After a successful delete the type list is reloaded. This clears and reselects the
            ' type row, which reloads the table list in turn.
            Call RefreshTableType()
            WriteUsedInform("删除桌台信息:" & strListNo & "," & strTemp & "|" & strTableNo)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Sub
End Class
