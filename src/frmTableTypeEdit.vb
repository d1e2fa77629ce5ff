''' <summary>
''' Edits one table-type row in TCP_Table_Type: it inserts a new row when the caller sets
''' m_blnNewFlag, and otherwise it updates the row whose ListNo is in m_strListNo. On load, edit
''' mode fills the boxes from the database, and a one-shot timer then moves focus to the type-name
''' box. SaveItem checks the name and rejects a duplicate within the department selected in
''' main_ParamList, then writes the row. A successful save sets m_blnUpdateFlag and closes the form,
''' so the caller can tell a save from a cancel. The linked package is kept as its number in
''' TextBoxX1.Tag and its name in TextBoxX1.Text.
''' </summary>
Public Class frmTableTypeEdit
    ''' <summary>
    ''' Becomes True only after SaveItem succeeds and is reset to False on every load, so the caller
    ''' reads it after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Must be set before the form is shown, because Load and SaveItem both branch on it.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Inserted unquoted into the SELECT and UPDATE statements, so it has to hold text the database
    ''' reads as the row's ListNo.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Holds the trimmed name as loaded. SaveItem compares it with the current name to decide
    ''' whether the duplicate check and the TypeName update are needed.
    ''' </summary>
    Private m_strOldTypeName As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only on success. On an empty name, a duplicate or a failed write it
        ' stays open and keeps the user's input.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmTableTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 acts as Save only while Button1 is enabled, so a disabled Save button cannot be
            ' bypassed from the keyboard.
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmTableTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.CheckBox1.Checked = False
        If m_blnNewFlag = True Then
            Me.TextBoxX1.Text = ""
            Me.TextBoxX2.Text = ""
            Me.TextBoxX3.Text = ""
            m_strOldTypeName = ""
        Else
            InitItemInfor()
        End If
        ' Reset after InitItemInfor, so loading values never counts as an update.
        m_blnUpdateFlag = False
        ' Timer1_Tick disables the timer before focusing TextBoxX2, so the focus move happens once
        ' per load.
        Timer1.Enabled = True
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo errProc
        Dim strPackageName As String
        Dim strPackageNo$
        ' These defaults survive when no row is found or the package columns are null. They match
        ' what ButtonX2 clears to, package number "0" with an empty name.
        strPackageNo = "0"
        strPackageName = ""
        sqlstr = "SELECT * FROM TCP_Table_Type WHERE ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TypeName")) Then
                    Me.TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("TypeName"))
                Else
                    Me.TextBoxX2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    Me.TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    Me.TextBoxX3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PListNo")) Then
                    strPackageNo = Trim(mds.Tables(0).Rows(0).Item("PListNo").ToString)
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("PItemName")) Then
                    strPackageName = Trim(mds.Tables(0).Rows(0).Item("PItemName"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("FastFlag")) Then
                    ' Any value above zero checks the box. Zero or a negative value leaves it
                    ' unchecked, as set at the start of Load.
                    If mds.Tables(0).Rows(0).Item("FastFlag") > 0 Then
                        Me.CheckBox1.Checked = True
                    End If
                End If
            End If
            mds.Clear()
        End If
        Me.TextBoxX1.Text = strPackageName
        Me.TextBoxX1.Tag = strPackageNo
        ' Taken after trimming, which matches the trimmed name SaveItem compares it against.
        m_strOldTypeName = Trim(Me.TextBoxX2.Text)
        Exit Sub
errProc:
        ' If an error occurs midway, the boxes filled so far keep their values and
        ' m_strOldTypeName may stay unset.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo ErrProc

        Dim strPackageNo As String
        Dim strPackageName As String
        Dim intFastFlag As Integer
        Dim intPackageNo As Long

        ' The Tag is passed through StringToLong and back to text, so PListNo is written as a
        ' plain number. For example, Tag "12" becomes 12 and then "12".
        intPackageNo = main_ParamList.StringToLong(CStr(Me.TextBoxX1.Tag))
        strPackageNo = Trim(intPackageNo.ToString)
        strPackageName = Trim(Me.TextBoxX1.Text)

        intFastFlag = 0
        If Me.CheckBox1.Checked = True Then
            intFastFlag = 1
        End If

        ' Set to False before validation, so every early Exit Function reports failure.
        SaveItem = False
        If Trim(Me.TextBoxX2.Text) = "" Then
            MsgBox("请输入桌台类型名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        Dim strTypeName As String
        Dim strRemarks As String
        strTypeName = Trim(Me.TextBoxX2.Text)
        strRemarks = Trim(Me.TextBoxX3.Text)
        If m_blnNewFlag = True Then
            ' Duplicates are checked only among rows with the same DListNo, so two departments may
            ' use the same name.
            sqlstr = "Select ListNo From TCP_Table_Type WHERE " & _
                     "TypeName='" & Replace(strTypeName, "'", "''") & "' And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在桌台类型名称为 " & strTypeName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
                mds.Clear()
            End If
            sqlstr = "INSERT INTO TCP_Table_Type(" & _
                     "DListNo,TypeName,Remarks,PListNo,PItemName,FastFlag)VALUES(" & _
                     "" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & "," & _
                     "'" & Replace(strTypeName, "'", "''") & "','" & _
                     Replace(strRemarks, "'", "''") & "'," & _
                     "" & Trim(strPackageNo) & "," & _
                     "'" & Replace(Trim(strPackageName), "'", "''") & "'," & _
                     "" & Trim(intFastFlag.ToString) & ")"
            If RunCommSql(sqlstr, True, False, False) = True Then
                SaveItem = True
                ' The log uses the box text, which is the same name just saved.
                WriteUsedInform("添加桌台类型:" & Trim(Me.TextBoxX2.Text))
            Else
                ShowTostMessage(Me, "保存数据失败！", 1000, True)
            End If
        Else
            ' The duplicate check excludes this row's own ListNo. When the name is unchanged, the
            ' check is skipped and the UPDATE below leaves TypeName out.
            If m_strOldTypeName <> strTypeName Then
                sqlstr = "Select ListNo From TCP_Table_Type WHERE TypeName='" & Replace(strTypeName, "'", "''") & "' " & _
                         "And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And ListNo<>" & Trim(Me.m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在桌台类型为 " & strTypeName & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                    mds.Clear()
                End If
                sqlstr = "Update TCP_Table_Type Set TypeName='" & Replace(strTypeName, "'", "''") & "',Remarks='" & Replace(strRemarks, "'", "''") & "',PListNo=" & Trim(strPackageNo) & ",PItemName='" & Replace(Trim(strPackageName), "'", "''") & "',FastFlag=" & Trim(intFastFlag.ToString) & " WHERE ListNo = " & Trim(Me.m_strListNo)
                ' The return value is exactly what RunCommSql reports for the UPDATE.
                SaveItem = RunCommSql(sqlstr, True, False, False)
                If SaveItem = True Then
                    ' Records the rename as old name -> new name.
                    WriteUsedInform("修改桌台类型:" & Trim(m_strOldTypeName) & "->" & strTypeName)
                Else
                    ShowTostMessage(Me, "保存数据失败！", 1000, True)
                End If
            Else
                sqlstr = "Update TCP_Table_Type Set Remarks='" & Replace(strRemarks, "'", "''") & "',PListNo=" & Trim(strPackageNo) & ",PItemName='" & Replace(Trim(strPackageName), "'", "''") & "',FastFlag=" & Trim(intFastFlag.ToString) & " WHERE ListNo = " & Trim(Me.m_strListNo)
                SaveItem = RunCommSql(sqlstr, True, False, False)
                If SaveItem = True Then
                    WriteUsedInform("修改桌台类型:" & strTypeName)
                Else
                    ShowTostMessage(Me, "保存数据失败！", 1000, True)
                End If
            End If
        End If
        Exit Function
' Any runtime error lands here and returns the last value assigned to SaveItem. An error raised
' after a successful write, such as in WriteUsedInform, still returns True.
ErrProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Exit Function
    End Function

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box only moves focus to the remarks box. It does not save.
            Me.TextBoxX3.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrProc
        Timer1.Enabled = False
        Me.TextBoxX2.Focus()
        Exit Sub
ErrProc:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrProc
        Dim objfrmSel As New frmPackageSelList
        objfrmSel.ShowDialog()
        ' Tag and Text are replaced together, and only when the dialog reports a selection.
        ' Cancelling keeps the current package.
        If objfrmSel.m_blnUpdateFlag = True Then
            Me.TextBoxX1.Tag = Trim(objfrmSel.m_strPListNo)
            Me.TextBoxX1.Text = Trim(objfrmSel.m_strPItemName)
        End If
        objfrmSel.Dispose()
        objfrmSel = Nothing
        Exit Sub
ErrProc:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrProc
        ' Clears the link back to the defaults used when a record has none, so a save then writes
        ' PListNo 0 and an empty PItemName.
        Me.TextBoxX1.Tag = "0"
        Me.TextBoxX1.Text = ""
        Exit Sub
ErrProc:
        Err.Clear()
        Exit Sub
    End Sub
End Class
