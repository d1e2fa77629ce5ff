''' <summary>
''' Adds or edits one row of TCP_Product_List, holding a product name, remarks and an AllPrint flag,
''' in a small dialog. The caller sets m_blnNewFlag, and m_strListNo for an edit, before showing it.
''' On an edit, Load calls InitItemInfor to fill the fields and to capture the row's DListNo and
''' original name. Button1 or F1 runs SaveItem, which rejects a blank name or a name already used
''' under the same DListNo, then inserts or updates. Only on success does it set m_blnUpdateFlag and
''' close, so the caller can read that flag afterwards to decide whether to refresh.
''' </summary>
Public Class frmItemProductEdit
    ''判断数据已改变
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' True means insert a new row; False means edit the row keyed by m_strListNo. Load and
    ''' SaveItem both branch on it.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String
    ''' <summary>
    ''' Scopes the duplicate-name check. An edit reloads it from the row, defaulting to "0". An add
    ''' uses whatever value the caller left, unquoted in SQL.
    ''' </summary>
    Public m_strDListNo As String

    '保存原信息
    Private m_strOldTypeName As String

    ''' <summary>
    ''' The dialog stays open with its entered text when SaveItem fails, so the user can correct it
    ''' and retry.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 goes through Button1.Enabled, so a disabled save button also blocks the shortcut.
    ''' </summary>
    Private Sub frmItemProductEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemProductEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        ' Fields are reset before loading, so a null column or missing row leaves them blank or
        ' unchecked.
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        CheckBoxX1.Checked = False
        If m_blnNewFlag = True Then
            m_strOldTypeName = ""
        Else
            InitItemInfor()
        End If

        ' Cleared after loading, so only a successful save can leave it True.
        m_blnUpdateFlag = False

        ' Focus is deferred to the timer because a control cannot take focus before the form is
        ' shown.
        Timer1.Enabled = True

    End Sub

    Private Sub InitItemInfor()
        On Error GoTo L0

        Dim strParent As String = "0"

        Dim strTypeName As String = ""

        ' Stays "0" if the row is missing or its DListNo is null.
        m_strDListNo = "0"

        ' m_strListNo is concatenated without quotes, so it must be numeric text.
        sqlstr = "SELECT * FROM TCP_Product_List WHERE ListNo=" & Trim(m_strListNo)

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("ProductName")) = False Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0)("ProductName"))
                    Else
                        TextBoxX2.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("Remarks")) = False Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    Else
                        TextBoxX3.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("AllPrint")) = False Then
                        ' Any positive AllPrint checks the box; 0 leaves it unchecked from the
                        ' reset in Load.
                        If mds.Tables(0).Rows(0)("AllPrint") > 0 Then
                            CheckBoxX1.Checked = True
                        End If
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("DListNo")) = False Then
                        m_strDListNo = Trim(mds.Tables(0).Rows(0)("DListNo").ToString)
                    End If

                End If
            End If
            mds.Clear()
        End If

        ' SaveItem compares the edited name with this to decide whether a duplicate check and a
        ' name update are needed.
        m_strOldTypeName = Trim(TextBoxX2.Text)

        Exit Sub
L0:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo L0

        Dim strTypeName As String
        Dim intAllPrint As Integer
        Dim strRemarks As String
        Dim strSqlTypeName As String
        Dim strSqlRemarks As String

        strTypeName = Trim(TextBoxX2.Text)
        intAllPrint = 0
        If CheckBoxX1.Checked Then
            intAllPrint = 1
        End If

        ' Starting at False makes every early Exit Function report failure to Button1_Click.
        SaveItem = False

        If Len(strTypeName) = 0 Then
            MsgBox("请输入出品名称！", vbExclamation + vbOKOnly, "提示")
            Exit Function
        End If
        strRemarks = Trim(TextBoxX3.Text)

        ' Single quotes are doubled to stay inside the SQL string literal, e.g. a'b becomes a''b.
        strSqlTypeName = Replace(strTypeName, "'", "''")
        strSqlRemarks = Replace(strRemarks, "'", "''")

        If m_blnNewFlag = True Then
            ' Any existing row with the same name under the same DListNo blocks the insert.
            sqlstr = "Select ListNo From TCP_Product_List WHERE ProductName='" & strSqlTypeName & "' And DListNo=" & Trim(m_strDListNo)
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在出品名称为 " & strTypeName & " 的信息！", vbExclamation + vbOKOnly, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            ' PrinterName is always inserted as an empty string here.
            sqlstr = "INSERT INTO TCP_Product_List(DListNo,ProductName,PrinterName,AllPrint,Remarks)" & _
                    "VALUES(" & Trim(m_strDListNo) & ",'" & strSqlTypeName & "',''," & Trim(intAllPrint.ToString) & ",'" & strSqlRemarks & "')"

            If RunCommSql(sqlstr, True, False, False) = True Then
                SaveItem = True
                WriteUsedInform("添加出品名称:" & Trim(TextBoxX2.Text))
            Else
                ShowTostMessage(Me, "保存数据失败！", 1000, True)
            End If
        Else
            ' An unchanged name, e.g. "Bar" kept as "Bar", skips the check and leaves ProductName
            ' untouched.
            If m_strOldTypeName <> strTypeName Then
                ' ListNo<> excludes the row being edited, so it cannot clash with itself.
                sqlstr = "Select ListNo From TCP_Product_List WHERE ProductName='" & strSqlTypeName & "' And DListNo=" & Trim(m_strDListNo) & " And ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在出品名称为 " & strTypeName & " 的信息！", vbExclamation + vbOKOnly, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If

                sqlstr = "Update TCP_Product_List Set ProductName='" & strSqlTypeName & "',AllPrint=" & Trim(intAllPrint.ToString) & ",Remarks='" & strSqlRemarks & "' WHERE ListNo = " & Trim(m_strListNo)
                ' The command's success becomes the return value directly.
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem = True Then
                    WriteUsedInform("修改出品名称:" & Trim(m_strOldTypeName) & "->" & strTypeName)
                Else
                    ShowTostMessage(Me, "保存数据失败！", 1000, True)
                End If
            Else
                sqlstr = "Update TCP_Product_List Set AllPrint=" & Trim(intAllPrint.ToString) & ",Remarks='" & strSqlRemarks & "' WHERE ListNo = " & Trim(m_strListNo)
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem = True Then
                    WriteUsedInform("修改出品名称:" & strTypeName)
                Else
                    ShowTostMessage(Me, "保存数据失败！", 1000, True)
                End If
            End If
        End If

        Exit Function

L0:
        ' Any runtime error is shown and reported as a failed save, keeping the dialog open.
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()

        SaveItem = False
    End Function

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        ' Enter moves from the name to the remarks box.
        If e.KeyCode = Keys.Enter Then
            TextBoxX3.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        ' Disabled first so the tick runs once; focus errors are silently discarded.
        Timer1.Enabled = False
        TextBoxX2.Focus()

        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
