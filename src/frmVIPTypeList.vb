''' <summary>
''' Lets the user pick a member type and hands the choice back through two public fields that the
''' caller reads after the form closes. On load both fields are reset. RefreshType then fills the
''' list with types open to all branches, plus types linked to the current chain number. F1, a
''' double-click or Button1 stores the selected name and sets the update flag. Button3 sets the flag
''' with an empty name, and Escape or Button2 closes without setting it.
''' </summary>
Public Class frmVIPTypeList
    ''' <summary>
    ''' True only after Button1 with a selection or after Button3; it stays False after Escape,
    ''' Button2 or closing the window.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean   '更新标记
    ''' <summary>
    ''' Empty both when nothing was chosen and when Button3 was used, so check the update flag
    ''' first.
    ''' </summary>
    Public m_strSelVipType As String    '选择的会员类型

    Private Sub frmVIPTypeList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo labErrHandler
        ' Keys act only while their buttons are enabled, matching a mouse click.
        If e.KeyCode = Keys.F1 AndAlso Me.Button1.Enabled Then
            Call Me.Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape AndAlso Me.Button2.Enabled Then
            Call Me.Button2_Click(sender, e)
        End If
        Exit Sub
labErrHandler:
        Err.Clear()
    End Sub

    Private Sub frmVIPTypeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on each load so a reused form does not report an earlier choice.
        Me.m_blnUpdateFlag = False  '更新标记
        Me.m_strSelVipType = ""     '选择的会员类型

        Call Me.RefreshType()
    End Sub

    ''' <summary>
    ''' 刷新会员类型
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshType()
        On Error GoTo labErrHandler
        Dim myLvi As ListViewItem = Nothing

        '刷新会员类型
        Me.ListView1.Items.Clear()
        ' The first SELECT takes all-branch types, and the UNION adds branch-limited types joined
        ' through VIP_Type_Chain. UNION also drops duplicate rows.
        sqlstr = "SELECT Type_Name,Type_All FROM VIP_Type Where Type_All=1 UNION SELECT a.Type_Name,a.Type_All FROM VIP_Type a,VIP_Type_Chain b"
        ' Quotes are doubled so the chain number stays one SQL literal, e.g. A'1 becomes 'A''1'.
        sqlstr = sqlstr & " Where a.Type_All=0 And b.Type_Name=a.Type_Name And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Type_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            With mds
                If .Tables.Count > 0 Then
                    Dim CtrlRows As Long = .Tables(0).Rows.Count
                    If CtrlRows > 0 Then
                        Dim i As Long
                        ' Count minus one is the last index, so a count of 3 loops i = 0, 1, 2.
                        CtrlRows = CtrlRows - 1
                        For i = 0 To CtrlRows
                            myLvi = New ListViewItem

                            'Type_Name
                            If Not IsDBNull(.Tables(0).Rows(i).Item("Type_Name")) Then
                                myLvi.Text = Trim(.Tables(0).Rows(i).Item("Type_Name"))
                            Else
                                ' After Trim in Button1 this row yields an empty name, the same as
                                ' Button3.
                                myLvi.Text = " "
                            End If

                            'Type_All
                            If Not IsDBNull(.Tables(0).Rows(i).Item("Type_All")) Then
                                ' Any positive Type_All shows as all branches, and zero shows
                                ' blank.
                                If .Tables(0).Rows(i).Item("Type_All") > 0 Then
                                    myLvi.SubItems.Add("所有分店")
                                Else
                                    myLvi.SubItems.Add(" ")
                                End If
                            Else
                                myLvi.SubItems.Add(" ")
                            End If

                            Me.ListView1.Items.Add(myLvi)
                        Next
                    End If
                End If
                .Clear()
            End With
        End If
        myLvi = Nothing
        Exit Sub
labErrHandler:
        ' Rows added before a failure stay in the list.
        myLvi = Nothing
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo labErrHandler
        ' With an empty list nothing happens and no message is shown.
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' Only the first selected item's name column is used.
                Me.m_strSelVipType = Trim(Me.ListView1.SelectedItems(0).Text)
                Me.m_blnUpdateFlag = True
                Me.Close()
            Else
                MsgBox("请选择要操作的项目！", MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        Exit Sub
labErrHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo labErrHandler
        Me.m_strSelVipType = ""
        Me.m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
labErrHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.Button1.Enabled Then
            Call Me.Button1_Click(sender, e)
        End If
    End Sub
End Class
