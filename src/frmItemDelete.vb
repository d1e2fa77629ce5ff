' Runs a dialog that returns part or all of one ordered item on a bill by calling a stored
' procedure. The caller sets m_strCBListNo, m_strBillNo and m_strTableNo before showing the form,
' and reads m_blnUpdateFlag after it closes. On load it reads the item row and the bill's summed
' quantity for that item, then lists return reasons whose check boxes rebuild the reason text.
' Button1 (or F1) re-checks the quantity against fresh data, requires a reason, runs
' TCP_BillDeleteItem, logs the action and closes.
Option Strict Off
Option Explicit On

Public Class frmItemDelete
    ''' <summary>
    ''' Set False on load and True only after the stored procedure succeeds, so the caller can tell
    ''' whether the bill changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Inserted unquoted into SQL both as the query key and as the first procedure argument.
    ''' </summary>
    Public m_strCBListNo As String
    Public m_strBillNo As String
    Public m_strTableNo As String
    Private m_strItemNo As String
    Private m_strItemName As String
    Private m_strItemUnite As String
    Private m_fltItemCount As Double
    Private m_intPrintFlag As Integer
    ''' <summary>
    ''' Sum of ItemCount over every row of this bill with the same ItemNo, shown as the returnable
    ''' quantity.
    ''' </summary>
    Private m_fltFixCount As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmItemDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Checking Enabled here keeps F1 from re-entering Button1_Click while a submission is
            ' already in progress.
            If Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any load error is cleared silently, so the form still opens with whatever fields were
        ' filled before the failure.
        On Error GoTo L0
        TextBox1.Text = ""
        TextBox2.Text = ""
        Call GetItemInform()
        Call RefreshBasicItem()
        m_blnUpdateFlag = False
        ' Timer1 moves focus to TextBox2 after the form is up, and its tick handler disables it
        ' again, so it fires once.
        Timer1.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub GetItemInform()
        On Error GoTo L0

        m_strItemNo = "" : m_strItemName = "" : m_strItemUnite = ""
        m_fltItemCount = 0 : m_intPrintFlag = 0
        ' A blank list number becomes "0", so the query still forms valid SQL, as in ListNo=0.
        If Trim(m_strCBListNo) = "" Then m_strCBListNo = "0"
        sqlstr = "SELECT ItemNo,ItemName,ItemUnite,ItemCount,PrintFlag FROM TCP_Bill_Item Where ListNo=" & m_strCBListNo
        ' mds is a dataset shared with the other methods, so it is cleared before being replaced.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemNo")) Then
                        m_strItemNo = Trim(mds.Tables(0).Rows(0).Item("ItemNo"))
                    Else
                        m_strItemNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) Then
                        m_strItemName = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    Else
                        m_strItemName = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("itemUnite")) Then
                        m_strItemUnite = Trim(mds.Tables(0).Rows(0).Item("itemUnite"))
                    Else
                        m_strItemUnite = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) Then
                        m_fltItemCount = mds.Tables(0).Rows(0).Item("ItemCount")
                    Else
                        m_fltItemCount = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PrintFlag")) Then
                        m_intPrintFlag = mds.Tables(0).Rows(0).Item("PrintFlag")
                    Else
                        m_intPrintFlag = 0
                    End If
                End If
            End If
            mds.Clear()
        End If
        LabelT1.Text = m_strItemNo & "|" & m_strItemName
        If m_strItemUnite.Length > 0 Then
            LabelT2.Text = Trim(m_fltItemCount.ToString) & " " & m_strItemUnite
        Else
            LabelT2.Text = Trim(m_fltItemCount.ToString)
        End If

        m_fltFixCount = 0
        ' Quotes are doubled so a value such as a'b becomes a''b and stays inside the SQL string
        ' literal.
        sqlstr = "SELECT SUM(ItemCount) AS LeaveCount FROM TCP_Bill_Item Where Bill_No='" & Replace(m_strBillNo, "'", "''") & "' And ItemNo='" & Replace(m_strItemNo, "'", "''") & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LeaveCount")) Then
                        m_fltFixCount = mds.Tables(0).Rows(0).Item("LeaveCount")
                    Else
                        m_fltFixCount = 0
                    End If
                End If
            End If
            mds.Clear()
        End If
        Label5.Text = "可退数量：" & Trim(m_fltFixCount.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim dblFixCount As Double
        Dim strOperReason As String
        Dim dblItemCount As Double

        ' Disabling the button guards against double submission, and every early exit below turns
        ' it back on.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        dblFixCount = 0
        ' The sum is queried again rather than reusing m_fltFixCount, so changes made to the bill
        ' since the form loaded are seen.
        sqlstr = "SELECT SUM(ItemCount) AS LeaveCount FROM TCP_Bill_Item Where Bill_No='" & Replace(m_strBillNo, "'", "''") & "' And ItemNo='" & Replace(m_strItemNo, "'", "''") & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("LeaveCount")) Then
                        dblFixCount = mds.Tables(0).Rows(0).Item("LeaveCount")
                    Else
                        dblFixCount = 0
                    End If
                End If
            End If
            mds.Clear()
        End If

        dblItemCount = main_ParamList.StringToDouble(TextBox2.Text)
        ' Zero or negative quantities stop here, before any of the other checks.
        If dblItemCount <= 0 Then
            ShowTostMessage(Me, "请输入要退的数量！", 2000, True)
            Button1.Enabled = True
            Exit Sub
        End If
        If dblItemCount < 0 And dblItemCount <> m_fltItemCount Then
            ShowTostMessage(Me, "请输入操作数量！", 2000, True)
            Button1.Enabled = True
            Exit Sub
        End If
        ' The quantity may not exceed this row's own count; for example, with 3 ordered, entering
        ' 4 is refused.
        If dblItemCount > m_fltItemCount Then
            ShowTostMessage(Me, "退单数量不能大于原点单数！", 2500, True)
            Button1.Enabled = True
            Exit Sub
        End If
        ' It also may not exceed the bill's total for the item; for example, if the row holds 3
        ' but the total is 2, entering 3 passes the row check and stops here.
        If dblFixCount < dblItemCount Then
            ShowTostMessage(Me, "退单数量不能大点单数！", 2500, True)
            Button1.Enabled = True
            Exit Sub
        End If

        strOperReason = Trim(TextBox1.Text)
        If strOperReason.Length = 0 Then
            MsgBox("请输入删除账目的原因！", MsgBoxStyle.Exclamation, "删除账目——提示")
            Button1.Enabled = True
            Exit Sub
        End If

        ' A PrintFlag above 1 passes 1 as the second procedure argument; 0 or 1 passes 0. The
        ' procedure decides what that flag means.
        If m_intPrintFlag > 1 Then
            sqlstr = "EXECUTE TCP_BillDeleteItem " & m_strCBListNo & ",1," & Trim(dblItemCount.ToString) & ",'" & _
                     Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(strOperReason, "'", "''") & "'"
        Else
            sqlstr = "EXECUTE TCP_BillDeleteItem " & m_strCBListNo & ",0," & Trim(dblItemCount.ToString) & ",'" & _
                     Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(strOperReason, "'", "''") & "'"
        End If
        ' On success the action is logged with bill, table, item and reason before closing; on
        ' failure the button is re-enabled so the user can retry.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("营业退单,单号" & m_strBillNo & ",台号" & m_strTableNo & ",账目:" & m_strItemNo & "|" & m_strItemName & "," & strOperReason)
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
L0:
        ' On a runtime error the button is re-enabled so the dialog stays usable.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0
        Timer1.Enabled = False
        TextBox2.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub RefreshBasicItem()
        On Error GoTo L0
        Dim i As Long
        Dim mItem As ListViewItem

        ListView1.Items.Clear()
        ' Reasons come from the basic item table, filtered by the fixed item type and by chain
        ' number, sorted by name.
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='" & "CP退菜原因" & "' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='" & "" & "')"
        sqlstr = sqlstr & " Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' The row count held in i becomes the upper bound once, when the loop starts;
                    ' i is then reused as the index, so 5 rows give indexes 0 to 4.
                    For i = 0 To i - 1
                        mItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            mItem.Text = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            ' A NULL name still adds an entry, shown as a single space, so the
                            ' list keeps one entry per row.
                            mItem.Text = " "
                        End If
                        ListView1.Items.Add(mItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        mItem = Nothing
        Exit Sub
L0:
        mItem = Nothing
        Err.Clear()
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Toggling the check here raises ItemChecked, which rewrites the reason text.
                If ListView1.SelectedItems(0).Checked = True Then
                    ListView1.SelectedItems(0).Checked = False
                Else
                    ListView1.SelectedItems(0).Checked = True
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo L0
        Dim mItemCount As Integer
        Dim mStr As String
        Dim i As Integer

        mItemCount = ListView1.Items.Count
        If mItemCount > 0 Then
            mStr = ""
            ' The reason text is rebuilt from every checked item in list order, replacing anything
            ' typed into TextBox1. Unchecking every item leaves it empty.
            For i = 0 To mItemCount - 1
                If ListView1.Items(i).Checked = True Then
                    mStr = mStr & "," & Trim(ListView1.Items(i).Text)
                End If
            Next
            ' Strips the leading comma; for example, ",A,B" becomes "A,B".
            If mStr.Length > 0 Then mStr = Mid(mStr, 2)
            TextBox1.Text = mStr
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
