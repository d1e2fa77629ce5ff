''' <summary>
''' Lets the user cancel every item on one bill by calling a stored procedure, but only after
''' entering a reason. On load, reason phrases for the current chain are listed as checkable
''' entries. Clicking an entry toggles its check, and each check change rebuilds the reason text box
''' as a comma-joined list that the user may still edit. The caller sets m_strBillNo and
''' m_strTableNo before showing the form and reads m_blnUpdateFlag afterwards, which is True only
''' after the procedure reported success. F1 and Escape act as the confirm and close buttons.
''' </summary>
Public Class frmBillCancelItemAll

    Public m_blnUpdateFlag As Boolean
    Public m_strBillNo, m_strTableNo As String

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmBillCancelItemAll_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The Enabled check stops the shortcut from starting a second submission while one is
            ' still running.
            If Button1.Enabled Then Button1_Click(sender, e)
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then Button2_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub frmBillCancelItemAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHand:

        TextBox1.Text = ""

        Call RefreshBasicItem()

        m_blnUpdateFlag = False
        ' The timer moves focus to the list once the form is up, and Tick switches itself off so
        ' this happens only once.
        Timer1.Enabled = True
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo errHand:
        If Button1.Enabled = False Then Exit Sub
        ' The button stays disabled while the request runs, so repeated clicks or F1 cannot submit
        ' twice; every failure path enables it again.
        Button1.Enabled = False

        Dim strReason As String
        strReason = Trim(TextBox1.Text)
        If strReason.Length = 0 Then
            MsgBox("请输入退菜原因！", MsgBoxStyle.Exclamation, "整桌退菜——提示")
            Button1.Enabled = True
            Exit Sub
        End If

        ' Single quotes are doubled in each argument so that apostrophes stay inside their SQL
        ' string literals.
        sqlstr = "EXECUTE TCP_BillCancelAllItem '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(strReason, "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            ' The log entry is written only after success and records the bill, the table and the
            ' reason.
            Call WriteUsedInform("整桌退单,单号" & m_strBillNo & ",台号" & m_strTableNo & "," & strReason)
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
errHand:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errHand:
        Timer1.Enabled = False
        ListView1.Focus()
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub RefreshBasicItem()
        On Error GoTo errHand:

        Dim objItem As ListViewItem
        Dim i As Long
        Dim lngNum As Long
        ListView1.Items.Clear()

        ' Rows with an empty Chain_No are shared by all chains, so a current chain of 'A' lists
        ' both chain A's reasons and the shared ones, sorted by name.
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP退菜原因' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Name ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngNum = mds.Tables(0).Rows.Count
                If lngNum > 0 Then
                    lngNum = lngNum - 1
                    For i = 0 To lngNum
                        objItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            objItem.Text = Trim(CType(mds.Tables(0).Rows(i)("Item_Name"), String))
                        Else
                            ' A null name becomes a single space so the row still shows; because
                            ' it is trimmed later, checking it adds an empty segment to the
                            ' reason.
                            objItem.Text = " "
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            ' The rows are cleared once they have been copied into the list.
            mds.Clear()
        End If
        objItem = Nothing
        Exit Sub
errHand:
        objItem = Nothing
        Err.Clear()
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error GoTo errHand:

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Toggling the check raises ItemChecked, which rewrites the reason text.
                If ListView1.SelectedItems(0).Checked Then
                    ListView1.SelectedItems(0).Checked = False
                Else
                    ListView1.SelectedItems(0).Checked = True
                End If
            End If
        End If

        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo errHand:

        Dim lngMax, i As Integer
        Dim strData As String
        lngMax = ListView1.Items.Count
        If lngMax > 0 Then
            strData = ""
            ' The text follows list order, not click order: if entries "a" and "c" are checked,
            ' the loop builds ",a,c" and Mid then drops the leading comma to give "a,c".
            For i = 0 To lngMax - 1
                If ListView1.Items(i).Checked Then
                    strData = strData & "," & Trim(ListView1.Items(i).Text)
                End If
            Next
            If strData.Length > 0 Then
                strData = Mid(strData, 2)
            End If
            ' Any typed text is overwritten on every check change, and unchecking everything
            ' empties the box.
            TextBox1.Text = strData
        End If
        Exit Sub
errHand:
        Err.Clear()
    End Sub
End Class
