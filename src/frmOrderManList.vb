''' <summary>
''' Shows the waiter records of the currently selected department in ListView1 and lets the user
''' add, edit, delete and print them. Loading starts Timer1, whose first tick turns itself off and
''' runs RefreshManList once. RefreshManList rebuilds the list from TCP_Waiter_List and stores each
''' row's ListNo in the item's Tag, and the edit and delete handlers use that Tag as the record key.
''' Add and edit open frmOrderManEdit modally and reload the list only when that form sets
''' m_blnUpdateFlag. Printing hands the live ListView to frmListViewPrintSet.
''' </summary>
Public Class frmOrderManList

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape takes the same path as the close button.
    ''' </summary>
    Private Sub frmTableInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Buttonx5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the right edge and GroupBox2 to the bottom edge, then fits
    ''' ListView1 inside GroupBox2 with a 2-pixel right margin and a 3-pixel bottom margin; any
    ''' error raised while resizing is cleared and ignored.
    ''' </summary>
    Private Sub frmTableInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo L0
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The query is not run here; the enabled timer runs it on its first tick instead.
    ''' </summary>
    Private Sub frmTableInform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick a one-shot, so the list is not reloaded again
        ' on later ticks.
        Timer1.Enabled = False
        Call RefreshManList()
    End Sub

    Private Sub RefreshManList()
        On Error GoTo L0
        Dim intSelIndex As Integer
        Dim rtn As Long
        Dim objItem As ListViewItem

        ' The selection is remembered by row position, not by ListNo. If nothing is selected, 0
        ' selects the first row after reload. If the old position is now past the end (a 4th row
        ' of 4 was selected and the list now has 3), nothing is selected.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then intSelIndex = ListView1.SelectedItems.Item(0).Index

        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Only rows whose DListNo matches the selected department's list number are loaded, sorted
        ' by UserNo.
        sqlstr = "SELECT * FROM TCP_Waiter_List WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " Order By UserNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                rtn = mds.Tables(0).Rows.Count
                If rtn > 0 Then
                    ' The row count becomes the last zero-based index for the inclusive For loop.
                    rtn = rtn - 1
                    For i As Long = 0 To rtn
                        objItem = New ListViewItem
                        ' Null columns become a single space, so every item always has its number
                        ' plus two subitems and the columns stay aligned.
                        If IsDBNull(mds.Tables(0).Rows(i)("UserNo")) = False Then
                            objItem.Text = Trim(mds.Tables(0).Rows(i)("UserNo"))
                        Else
                            objItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("UserName")) = False Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i)("UserName"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("CanDelFlag")) = False Then
                            ' A CanDelFlag greater than zero shows a check mark; zero, negative or
                            ' null shows a blank.
                            If mds.Tables(0).Rows(i)("CanDelFlag") > 0 Then
                                objItem.SubItems.Add("√")
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' The Tag holds ListNo as text for the edit and delete handlers; a null
                        ' ListNo becomes "0".
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            objItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            objItem.Tag = "0"
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        objItem = Nothing
        Exit Sub
' On any error the wait indicator is still closed and the error is swallowed, so the list may be
' left partly filled.
L0:
        objItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshManList()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim objOrderManEdit As frmOrderManEdit
        objOrderManEdit = New frmOrderManEdit
        ' An empty list number together with m_blnNewFlag set to True tells the editor to create a
        ' record.
        objOrderManEdit.m_strListNo = ""
        objOrderManEdit.m_blnNewFlag = True
        objOrderManEdit.ShowDialog()
        If objOrderManEdit.m_blnUpdateFlag = True Then
            Call RefreshManList()
        End If
        objOrderManEdit.Dispose()
        objOrderManEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim objOrderManEdit As frmOrderManEdit
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        objOrderManEdit = New frmOrderManEdit
        objOrderManEdit.m_blnNewFlag = False
        ' The record to edit is found by the ListNo kept in the selected item's Tag.
        objOrderManEdit.m_strListNo = Trim(ListView1.SelectedItems.Item(0).Tag)
        objOrderManEdit.ShowDialog()
        If objOrderManEdit.m_blnUpdateFlag = True Then
            Call RefreshManList()
        End If
        objOrderManEdit.Dispose()
        objOrderManEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0
        Dim strWaiterNo As String
        Dim strWaiterName As String
        Dim strListNo As String

        ' A delete needs a selected row with a non-blank waiter number and a Yes answer to the
        ' confirmation.
        If ListView1.SelectedItems.Count > 0 Then
            strWaiterNo = Trim(ListView1.SelectedItems(0).Text)
            strWaiterName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(strWaiterNo) = "" Then
            MsgBox("请选择要删除的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' A non-numeric ListNo ends the delete silently, even after the user has confirmed.
        If IsNumeric(strListNo) = False Then
            Exit Sub
        End If
        sqlstr = "Delete From TCP_Waiter_List WHERE ListNo=" & Trim(strListNo)
        ' The list is reloaded and the usage log written only when the delete command reports
        ' success.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call RefreshManList()
            Call WriteUsedInform("删除点单员信息:" & strWaiterNo & "|" & strWaiterName)
        End If
        Exit Sub
L0:
        ' Unlike the refresh, errors here are shown to the user in a message box.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click acts as an edit only while the edit button is enabled.
        If ButtonX2.Enabled = True Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim objVWPSet As frmListViewPrintSet

        objVWPSet = New frmListViewPrintSet
        objVWPSet.m_objListView = ListView1
        objVWPSet.m_strReportTitle = "点单员信息"
        ' The subtitle combines the current branch number and name, the operator name and the
        ' current time.
        objVWPSet.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now()
        objVWPSet.ShowDialog()
        objVWPSet.Dispose()
        objVWPSet = Nothing
    End Sub
End Class
