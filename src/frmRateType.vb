''' <summary>
''' Shows the rate types of the currently selected department in ListView2 and, for the selected
''' type, its rate rows per item type in ListView1. Load only starts Timer1, whose single tick fills
''' both lists and then clears m_blnIsFristRefresh; after that, picking a row in ListView2 reloads
''' ListView1. RefreshType and RefreshItemList both go through the shared sqlstr and mds variables
''' and GetDateSet, and both keep the selected row position across reloads. Add and edit open
''' frmRateTypeEdit, delete runs a SQL delete, and each calls RefreshType again when something
''' changed.
''' </summary>
Public Class frmRateType
    ''' <summary>
    ''' Stays True until the first timer tick has filled both lists, so the selection that
    ''' RefreshType sets during that first load does not trigger an extra RefreshItemList call.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmRateType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape goes through the same handler as ButtonX5, so both close the form the same
            ' way.
            Case Keys.Escape
                Call Buttonx5_Click(sender, e)
        End Select
    End Sub
    Private Sub frmRateType_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error while resizing is cleared and ignored, and the controls keep whatever sizes
        ' were already applied.
        On Error GoTo ErrHand

        ' The group boxes stretch to the right edge, and GroupBox2 also stretches to the bottom;
        ' GroupBox3 copies its height.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        Me.GroupBox3.Height = Me.GroupBox2.Height

        ' ListView1 keeps a 3-pixel margin inside GroupBox2, e.g. a GroupBox2 width of 600 with
        ' ListView1.Left at 5 gives 600 - 5 - 3 = 592.
        ListView1.Width = Me.GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = Me.GroupBox2.Height - ListView1.Top - 3

        ListView2.Height = ListView1.Height
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmRateType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        ' Data is not fetched in Load; it is fetched on the first timer tick, from the message
        ' loop after Load has returned.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the initial refresh runs once; nothing in this class turns the timer
        ' on again.
        Timer1.Enabled = False
        Call RefreshType()
        Call RefreshItemList()
        ' From here on, selection changes in ListView2 reload ListView1.
        m_blnIsFristRefresh = False
    End Sub

    Private Sub RefreshType()
        On Error GoTo ErrHand
        Dim MListItem As ListViewItem

        ' Closed again on both the normal and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Stores the row index rather than the item, because every item is recreated. With row 3
        ' selected and only 2 rows returned, 2 > 3 fails and nothing is selected. With nothing
        ' selected, index 0 picks the first row if there is one.
        Dim iSelType As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            iSelType = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        ' Rate types are limited to the selected department's number and sorted by name.
        sqlstr = "SELECT ListNo,DListNo,RateTypeName,RateUFlag,Remarks FROM TCP_Rate_Type " & _
            "WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " Order By RateTypeName ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngTemp As Long = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then

                    ' The upper bound becomes Rows.Count - 1; the check above skips the loop when
                    ' there are no rows.
                    lngTemp -= 1
                    For i As Long = 0 To lngTemp
                        MListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RateTypeName")) Then
                            MListItem.Text = Trim(mds.Tables(0).Rows(i)("RateTypeName"))
                        Else
                            MListItem.Text = " "
                        End If
                        ' A positive RateUFlag shows "√". Zero, a negative value or null shows
                        ' "X".
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RateUFlag")) Then
                            If mds.Tables(0).Rows(i)("RateUFlag") > 0 Then
                                MListItem.SubItems.Add("√")
                            Else
                                MListItem.SubItems.Add("X")
                            End If
                        Else
                            MListItem.SubItems.Add("X")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Remarks")) Then
                            MListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Remarks")))
                        Else
                            MListItem.SubItems.Add(" ")
                        End If
                        ' The ListNo kept in Tag is the key that RefreshItemList, edit and delete
                        ' use; a null ListNo becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            MListItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            MListItem.Tag = "0"
                        End If
                        ListView2.Items.Add(MListItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' Selecting the row raises SelectedIndexChanged, which reloads ListView1 after the first
        ' load.
        If ListView2.Items.Count > iSelType Then
            ListView2.Items(iSelType).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        MListItem = Nothing
        ' With no row selected (for example when the list is empty), no selection event fires, so
        ' RefreshItemList is called directly to clear ListView1 and requery it with the fallback
        ' key.
        If ListView2.SelectedItems.Count = 0 Then
            Call RefreshItemList()
        End If
        Exit Sub
ErrHand:
        MListItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshItemList()
        On Error GoTo ErrHand
        Dim MListItem As ListViewItem
        ' "0" is the fallback key when ListView2 is empty or has no selection.
        Dim strTypeListNo As String = "0"

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strTypeListNo = Trim(ListView2.SelectedItems(0).Tag)
            End If
        End If


        Dim iSelType As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            iSelType = ListView1.SelectedItems(0).Index
        End If
        ' The list is cleared before the length check, so an empty Tag leaves ListView1 empty
        ' without running a query.
        ListView1.Items.Clear()
        ' This exit happens before the wait indicator is shown, so nothing needs closing.
        If strTypeListNo.Length < 1 Then
            Exit Sub
        End If

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Joins each rate row to its item type through TypeListNo, keeps only the rows of the
        ' selected rate type and orders them by TypeNo.
        sqlstr = "SELECT a.ListNo,a.Rate_Val,a.Rate_Flag,b.TypeName,b.TypeNo FROM TCP_Rate_List a,TCP_Item_Type b " & _
            "WHERE a.TypeListNo=b.ListNo And a.TListNo=" & strTypeListNo & " Order By b.TypeNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngTemp As Long = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    lngTemp -= 1
                    For i As Long = 0 To lngTemp
                        MListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TypeNo")) Then
                            MListItem.Text = Trim(mds.Tables(0).Rows(i)("TypeNo"))
                        Else
                            MListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TypeName")) Then
                            MListItem.SubItems.Add(mds.Tables(0).Rows(i)("TypeName"))
                        Else
                            MListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Rate_Flag")) Then
                            If mds.Tables(0).Rows(i)("Rate_Flag") > 0 Then
                                MListItem.SubItems.Add("√")
                            Else
                                MListItem.SubItems.Add("X")
                            End If
                        Else
                            MListItem.SubItems.Add("X")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Rate_Val")) Then
                            ' The rate value is shown with a percent sign, e.g. 85 displays as
                            ' "85%".
                            MListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Rate_Val").ToString) & "%")
                        Else
                            MListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            MListItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            MListItem.Tag = "0"
                        End If
                        ListView1.Items.Add(MListItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' Reselecting in ListView1 starts no further refresh.
        If ListView1.Items.Count > iSelType Then
            ListView1.Items(iSelType).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        MListItem = Nothing

        Exit Sub
ErrHand:
        MListItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshType()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Opens the editor in new mode with an empty key. The list is reloaded only if the dialog
        ' set m_blnUpdateFlag.
        Dim frmRTEdit As New frmRateTypeEdit
        frmRTEdit.m_strListNo = ""
        frmRTEdit.m_blnNewFlag = True
        frmRTEdit.ShowDialog()
        If frmRTEdit.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If
        Call frmRTEdit.Dispose()
        frmRTEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的折扣方案！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim frmRTEdit As New frmRateTypeEdit
        frmRTEdit.m_blnNewFlag = False
        ' Passes the selected type's Tag key to the editor in edit mode.
        frmRTEdit.m_strListNo = Trim(ListView2.SelectedItems(0).Tag)
        frmRTEdit.ShowDialog()
        If frmRTEdit.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If
        Call frmRTEdit.Dispose()
        frmRTEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHand
        Dim strListNo As String, strName As String

        If ListView2.SelectedItems.Count > 0 Then
            strName = Trim(ListView2.SelectedItems(0).Text)
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的折扣方案！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The list is refreshed and the action logged only after the delete command reports
        ' success.
        If MsgBox("确实要删除选择的折扣方案信息吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Delete From TCP_Rate_Type WHERE ListNo=" & Trim(strListNo)
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call RefreshType()
                Call WriteUsedInform("删除折扣方案:" & strName & "," & strListNo)
            End If
        End If
        Exit Sub
ErrHand:
        ' Any error is shown to the user and then cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frmPSet As New frmListViewPrintSet
        ' Prints ListView1, the item rates. The title is the form caption, and the subtitle holds
        ' the branch, department, operator and current time.
        frmPSet.m_objListView = ListView1
        frmPSet.m_strReportTitle = Me.Text
        frmPSet.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & _
            "-" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & CStr(Now)
        frmPSet.ShowDialog()
        Call frmPSet.Dispose()
        frmPSet = Nothing
    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        ' A double-click edits only while the edit button is enabled.
        If ButtonX2.Enabled = True Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Skipped during the first load because Timer1_Tick calls RefreshItemList itself. When the
        ' selection is lost (count 0), ListView1 keeps its rows.
        If m_blnIsFristRefresh = True Then Exit Sub
        If ListView2.SelectedItems.Count > 0 Then
            Call RefreshItemList()
        End If
    End Sub

End Class
