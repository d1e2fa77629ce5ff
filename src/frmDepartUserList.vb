' Shows the users linked to the department picked in main_ParamList, lets the user add one through
' the frmDepartUserSel dialog, and removes the selected link. Adding and deleting both run SQL
' through RunCommSql and then call RefreshUserList, which rebuilds the ListView from a fresh
' query. The department key, sqlstr and mds are shared state held outside this class. Any runtime
' error is swallowed by the On Error handlers, so failures leave the list unchanged without a
' message.
Imports DevComponents.DotNetBar
Public Class frmDepartUserList

    Private Sub frmDepartUserList_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form through the same handler as ButtonX2.
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmDepartUserList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call RefreshUserList()
    End Sub
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As System.EventArgs) Handles ButtonX1.Click
        Dim lpForm As frmDepartUserSel
        Dim lpUserNo As String
        On Error GoTo lpErrProc

        lpUserNo = ""
        lpForm = New frmDepartUserSel
        lpForm.ShowDialog()
        ' A user number is taken only when the dialog sets its update flag, so cancelling leaves
        ' lpUserNo empty and skips the insert.
        If lpForm.m_blnUpdateFlag = True Then
            lpUserNo = Trim$(lpForm.m_strSelUserNo)
        End If
        lpForm.Dispose()
        lpForm = Nothing

        If (lpUserNo.Length > 0) Then
            ' The IF NOT EXISTS guard makes re-adding a user already in this department do nothing
            ' instead of inserting a duplicate. Quotes in the user number are doubled. Val turns
            ' the department key into a number, so "12a" gives 12 and an empty key gives 0.
            sqlstr = "IF NOT EXISTS (SELECT ListNo FROM TCP_Depart_User WHERE UserNo='" + Replace(lpUserNo, "'", "''") + "' And DListNo=" + CStr(Val(Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo))) + ")"
            sqlstr = sqlstr + " INSERT INTO TCP_Depart_User(DListNo,UserNo,TradeTime) VALUES(" + CStr(Val(Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo)))
            sqlstr = sqlstr + ",'" + Replace(lpUserNo, "'", "''") + "',GetDate())"
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call Me.RefreshUserList()
            End If
        End If

        Exit Sub
lpErrProc:
        ' Errors end the handler silently with no message.
        Err.Clear()

    End Sub
    Private Sub RefreshUserList()
        Dim lpItemCount As Integer
        Dim lpListItem As ListViewItem
        Dim lpRow As Long

        On Error GoTo lpErrProc

        lpItemCount = 0
        ' The selected index is saved so the same position can be reselected after the rebuild.
        If Me.ListView1.SelectedItems.Count > 0 Then
            lpItemCount = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' The inner joins drop any link whose user has no User_QuanXian row or whose group has no
        ' User_Group row.
        sqlstr = "SELECT a.ListNo,a.UserNo,b.Use_Name,c.Group_Name FROM TCP_Depart_User a,User_QuanXian b,User_Group c WHERE b.Use_No=a.UserNo And c.Group_No=b.Group_No"
        sqlstr = sqlstr + " And a.DListNo=" + CStr(Val(Trim$(main_ParamList.m_SelDepartName.m_strSelDepartListNo))) + " Order By c.Group_Name ASC,a.UserNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                If mds.Tables(0).Rows.Count > 0 Then

                    For lpRow = 0 To CLng(mds.Tables(0).Rows.Count - 1)

                        lpListItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(lpRow)("Group_Name")) = False Then
                            lpListItem.Text = mds.Tables(0).Rows(lpRow)("Group_Name")
                        Else
                            lpListItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lpRow)("UserNo")) = False Then
                            lpListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(lpRow)("UserNo")))
                        Else
                            lpListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lpRow)("Use_Name")) = False Then
                            lpListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(lpRow)("Use_Name")))
                        Else
                            lpListItem.SubItems.Add(" ")
                        End If

                        ' Tag holds the link's ListNo, which ButtonX3 uses as the delete key.
                        lpListItem.Tag = Trim$(mds.Tables(0).Rows(lpRow)("ListNo").ToString())

                        Me.ListView1.Items.Add(lpListItem)

                    Next

                End If

            End If

            mds.Clear()
        End If

        ' Selection is restored by position only. For example, with 3 items left and a saved index
        ' of 3, nothing is selected.
        If Me.ListView1.Items.Count > lpItemCount Then
            Me.ListView1.Items(lpItemCount).Selected = True
        End If

        lpListItem = Nothing
        Exit Sub
lpErrProc:
        Err.Clear()
        Exit Sub

    End Sub

    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click

        Dim lpListNo As String
        On Error GoTo lpErrProc

        ' Deleting needs a selected row, and the confirmation prompt must be answered Yes.
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            If MsgBox("确实要删除选择的用户吗？", vbYesNo Or 32, "提示") = vbYes Then
                lpListNo = Trim$(Me.ListView1.SelectedItems(0).Tag)
                ' Val turns the tag into a number, so a non-numeric tag becomes 0 in the WHERE
                ' clause.
                sqlstr = "DELETE FROM TCP_Depart_User WHERE ListNo=" + CStr(Val(lpListNo))
                If RunCommSql(sqlstr, True, False, False) = True Then
                    Call Me.RefreshUserList()
                End If
            End If
        End If

        Exit Sub
lpErrProc:
        Err.Clear()
        Exit Sub
    End Sub
End Class
