''' <summary>
''' Shows the users who belong to the currently selected chain and lets one be picked, returning the
''' choice through the two public fields. Load fills the list through RefreshUserList and then
''' resets both fields. ButtonX1, or F1 while it is enabled, stores the selected row's user number,
''' sets the flag and closes the form. ButtonX2, or Escape, closes without touching them, so after
''' the form closes the flag is True only when a user was actually chosen.
''' </summary>
Public Class frmDepartUserSel
    Public m_blnUpdateFlag As Boolean
    Public m_strSelUserNo As String

    Private Sub frmDepartUserSel_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If ButtonX1.Enabled Then Call ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub
    Private Sub frmDepartUserSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '选择用户
        Call RefreshUserList()
        m_blnUpdateFlag = False  '是否选择过用户
        m_strSelUserNo = ""      '用户编码
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '取消
        Me.Close()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '用户选择
        On Error GoTo L0

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                m_blnUpdateFlag = True
                ' Only the first selected row is used; SubItems(1) is the user number because
                ' RefreshUserList puts the group name in the item text and the number in the next
                ' column.
                m_strSelUserNo = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
                Me.Close()
            End If
        End If
        Exit Sub

' Any error is swallowed, so the form simply stays open.
L0:     Err.Clear()

    End Sub

    Private Sub RefreshUserList()
        '刷新用户列表

        Dim objList As System.Windows.Forms.ListViewItem
        Dim lngRecdCount As Long
        Dim lngNowRecd As Long
        Dim lngSelIndex As Integer
        Dim strChainNo As String

        On Error GoTo L0

        ' Keeps the selected position so the same row index is reselected after the refill; it
        ' defaults to 0, so the first row is selected on load.
        lngSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        ' Doubling single quotes lets the chain number sit inside the quoted SQL literals below.
        strChainNo = Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''")

        ' Three sources are combined: groups whose chain is '<所有>', groups of the selected chain,
        ' and groups of other chains linked to it through User_Group_Chain. The outer GROUP BY
        ' yields one row per user and group, sorted by group name, then user number.
        sqlstr = "SELECT Use_No,Use_Name,Group_Name,COUNT(Use_No)AS UCount FROM ("

        sqlstr = sqlstr & "SELECT a.Use_No,a.Use_Name,b.Group_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And b.Chain_No='<所有>'"
        sqlstr = sqlstr & " UNION SELECT a.Use_No,a.Use_Name,b.Group_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And b.Chain_No='" & strChainNo & "'"
        sqlstr = sqlstr & " UNION SELECT a.Use_No,a.Use_Name,b.Group_Name FROM User_QuanXian a,User_Group b,User_Group_Chain c WHERE a.Group_No=b.Group_No And b.Chain_No<>'<所有>' And b.Chain_No<>'" & strChainNo & "' And b.Group_No=c.Group_No And c.Chain_No='" & strChainNo & "'"

        sqlstr = sqlstr & ") t GROUP BY t.Use_No,t.Use_Name,t.Group_Name Order By t.Group_Name ASC,t.Use_No ASC"

        '获取数据记录集
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                '刷新用户列表
                lngRecdCount = mds.Tables(0).Rows.Count
                If lngRecdCount > 0 Then
                    ' Turns the row count into the last index, e.g. 3 rows gives a loop from 0 to
                    ' 2.
                    lngRecdCount -= 1
                    For lngNowRecd = 0 To lngRecdCount
                        objList = New System.Windows.Forms.ListViewItem

                        '用户组
                        If Not IsDBNull(mds.Tables(0).Rows(lngNowRecd).Item("Group_Name")) Then
                            objList.Text = mds.Tables(0).Rows(lngNowRecd).Item("Group_Name")
                        Else
                            ' Null columns become a single space, so every item keeps the same
                            ' three columns.
                            objList.Text = " "
                        End If

                        '用户号
                        If Not IsDBNull(mds.Tables(0).Rows(lngNowRecd).Item("Use_No")) Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(lngNowRecd).Item("Use_No")))
                        Else
                            objList.SubItems.Add(" ")
                        End If

                        '用户名称
                        If Not IsDBNull(mds.Tables(0).Rows(lngNowRecd).Item("Use_Name")) Then
                            objList.SubItems.Add(Trim(mds.Tables(0).Rows(lngNowRecd).Item("Use_Name")))
                        Else
                            objList.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(objList)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' If the old index is past the new row count, for example 5 with only 3 rows, nothing is
        ' selected.
        If ListView1.Items.Count > lngSelIndex Then ListView1.Items.Item(lngSelIndex).Selected = True

        Exit Sub

L0:     Err.Clear()
    End Sub

End Class
