''' <summary>
''' Shows the caller's checked bill rows in a list and lets the user set or clear CheckFlag in
''' TCP_Bill_Inform for each of those bills. The caller assigns m_objListView before the form loads,
''' because Load copies the rows once into ListView1. UpdateBillFlag then works only from ListView1,
''' one UPDATE per bill number. After the form closes, the caller can read m_blnUpdateFlag to learn
''' whether the user confirmed a change.
''' </summary>
Public Class frmReckonListGroup

    ''' <summary>
    ''' Load resets this to False. Either confirmed button then sets it True, even if UpdateBillFlag
    ''' updated no rows or stopped on an error.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Read only during Load, so assigning it afterwards has no effect. Rows are copied out of it,
    ''' and the source list is never modified.
    ''' </summary>
    Public m_objListView As Windows.Forms.ListView

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmReckonListGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHand

        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        End If

        Exit Sub

ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmReckonListGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        InitListView()

        m_blnUpdateFlag = False
    End Sub

    Private Sub InitListView()
        On Error GoTo ErrorHand
        ' A missing or empty source leaves ListView1 empty, and UpdateBillFlag then returns at its
        ' count check.
        If m_objListView Is Nothing Then Exit Sub
        If m_objListView.Items.Count < 1 Then Exit Sub

        Dim lngListIndex As Integer
        Dim lngIndex As Integer
        Dim objListItem As Windows.Forms.ListViewItem

        lngListIndex = m_objListView.Items.Count

        For lngIndex = 0 To lngListIndex - 1
            ' Copies only checked rows, skipping the "合计:" totals row and rows tagged "***".
            If Trim(m_objListView.Items(lngIndex).Text) <> "合计:" And Trim(m_objListView.Items(lngIndex).Tag) <> "***" _
                AndAlso m_objListView.Items(lngIndex).Checked = True Then

                objListItem = New Windows.Forms.ListViewItem
                objListItem.Text = m_objListView.Items(lngIndex).Text
                ' The flag column is source sub-item 22 but goes second here, matching the 标识
                ' header; columns 1 to 21 follow, without 付款单号 (17), which this list has no
                ' header for. A source row with fewer than 23 sub-items raises an error that ends
                ' the fill early.
                objListItem.SubItems.Add(m_objListView.Items(lngIndex).SubItems(22).Text)

                ' This loop adds 20 sub-items (1 to 16 and 18 to 21), so each row ends up with 22
                ' columns.
                For lngI As Integer = 1 To 21
                    If lngI <> 17 Then objListItem.SubItems.Add(m_objListView.Items(lngIndex).SubItems(lngI).Text)
                Next

                ListView1.Items.Add(objListItem)
            End If
        Next

        objListItem = Nothing

        Exit Sub
' Rows added before the error stay in ListView1.
ErrorHand:
        objListItem = Nothing
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("确实要当前单据设置为 添加标识 吗？", MsgBoxStyle.YesNo + 32, "提示") = MsgBoxResult.Yes Then
            UpdateBillFlag(True)
            m_blnUpdateFlag = True

            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("确实要当前单据设置为 删除标识 吗？", MsgBoxStyle.YesNo + 32, "提示") = MsgBoxResult.Yes Then
            UpdateBillFlag(False)
            m_blnUpdateFlag = True

            Me.Close()
        End If
    End Sub

    Private Sub UpdateBillFlag(ByVal p_blnAddFlag As Boolean)
        On Error GoTo ErrorHand

        Dim intCount As Integer
        Dim intIndex As Integer
        Dim strBillNo As String
        Dim strSql As String

        intCount = ListView1.Items.Count
        If intCount < 1 Then Exit Sub

        ' With 10 bills the maximum is 13, and the loop leaves the value at 10. Step 120 then sets
        ' it full.
        ProgressBarX1.Maximum = intCount + 3
        ProgressBarX1.Minimum = 0
        ProgressBarX1.Value = 0
        ProgressBarX1.Visible = True

        For intIndex = 0 To intCount - 1
            strBillNo = Trim(ListView1.Items(intIndex).Text)

            ' Bill numbers of five characters or fewer, blanks included, are skipped but still
            ' advance the bar.
            If strBillNo.Length > 5 Then
                If p_blnAddFlag = True Then
                    ' Doubling single quotes keeps the bill number inside the SQL string literal.
                    strSql = "Update TCP_Bill_Inform SET CheckFlag=1 WHERE Bill_No='" & strBillNo.Replace("'", "''") & "'"
                Else
                    strSql = "Update TCP_Bill_Inform SET CheckFlag=0 WHERE Bill_No='" & strBillNo.Replace("'", "''") & "'"
                End If
                Call RunCommSql(strSql, True, False, False)
            End If

            If ProgressBarX1.Value < ProgressBarX1.Maximum Then
                ProgressBarX1.Value = ProgressBarX1.Value + 1
            End If
        Next

        ProgressBarX1.Value = ProgressBarX1.Maximum
        ProgressBarX1.Visible = False

        Exit Sub
' An error stops the remaining updates, leaves the bar visible and keeps the updates already run.
ErrorHand:
        Err.Clear()
    End Sub
End Class
