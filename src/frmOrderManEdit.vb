''' <summary>
''' Adds or edits one waiter (TCP_Waiter_List) of the current department. The caller sets
''' m_blnNewFlag, and m_strListNo for an edit, and reads m_blnUpdateFlag after it closes. Number
''' and name must each be unique in the department.
''' </summary>
Public Class frmOrderManEdit
    ''' <summary>
    ''' Load resets this to False. Only Button1_Click sets it True, after SaveItem succeeds and just
    ''' before closing, so Escape or Button2 leave it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' StringToLong converts this for both the load query and the UPDATE. When m_blnNewFlag is True
    ''' it is not read, and the duplicate check uses ListNo 0 instead.
    ''' </summary>
    Public m_strListNo As String = ""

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
    ''' F1 saves only while Button1 is enabled. Escape closes without saving.
    ''' </summary>
    Private Sub frmOrderManEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmOrderManEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The fields are cleared before InitItemInfor runs, so a new waiter starts blank and an
        ' edit shows blanks for null columns.
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = ""
        Me.CheckBox1.Checked = False
        If m_blnNewFlag = False Then
            InitItemInfor()
        End If
        m_blnUpdateFlag = False
        ' Focus is set from Timer1_Tick rather than from Load. The tick disables the timer first,
        ' so it runs once.
        Timer1.Enabled = True
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo errProc
        ' Only the first row is used. If no row matches, the fields stay blank.
        sqlstr = "SELECT UserNo,UserName,CanDelFlag FROM TCP_Waiter_List WHERE ListNo=@p0"
        mds = GetDateSet(sqlstr, True, False, main_ParamList.StringToLong(m_strListNo))
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("UserNo")) Then Me.TextBoxX1.Text = Trim(.Item("UserNo").ToString)
                    If Not IsDBNull(.Item("UserName")) Then Me.TextBoxX2.Text = Trim(.Item("UserName").ToString)
                    ' Any value above 0 checks the box. SaveItem writes the flag back as 1 or 0.
                    If Not IsDBNull(.Item("CanDelFlag")) Then Me.CheckBox1.Checked = (.Item("CanDelFlag") > 0)
                End With
            End If
            mds.Clear()
        End If
        Exit Sub
' The error is shown and the form keeps whatever fields were filled before it.
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo ErrProc
        Dim strUserNo As String = Trim(Me.TextBoxX1.Text)
        Dim strUserName As String = Trim(Me.TextBoxX2.Text)
        Dim intCanDelFlag As Integer = IIf(Me.CheckBox1.Checked, 1, 0)
        Dim lngDListNo As Long = main_ParamList.StringToLong(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        Dim lngListNo As Long = 0

        ' Every early exit below returns False, so Button1_Click keeps the form open.
        SaveItem = False
        If strUserNo = "" Or strUserName = "" Then
            ShowTostMessage(Me, "请输入点单员工号和姓名！", 1000, True)
            Exit Function
        End If
        ' For a new waiter lngListNo stays 0. For an edit, ListNo<>@p3 skips the waiter's own row,
        ' so keeping the same number and name is not a conflict.
        If m_blnNewFlag = False Then lngListNo = main_ParamList.StringToLong(m_strListNo)
        ' One match on either column is enough. For example, renaming waiter 05 to Wang fails if
        ' any other waiter in the department is named Wang, whatever that waiter's number.
        sqlstr = "SELECT UserNo,UserName FROM TCP_Waiter_List WHERE DListNo=@p0 AND (UserNo=@p1 OR UserName=@p2) AND ListNo<>@p3"
        mds = GetDateSet(sqlstr, True, False, lngDListNo, strUserNo, strUserName, lngListNo)
        ' A null dataset returns False with no message.
        If mds Is Nothing Then Exit Function
        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            mds.Clear()
            ShowTostMessage(Me, "已经存在工号 " & strUserNo & " 或姓名 " & strUserName & " 的点单员！", 1500, True)
            Exit Function
        End If
        mds.Clear()

        If m_blnNewFlag = True Then
            sqlstr = "INSERT INTO TCP_Waiter_List(DListNo,UserNo,UserName,CanDelFlag) VALUES(@p0,@p1,@p2,@p3)"
            SaveItem = RunCommSql(sqlstr, True, False, False, lngDListNo, strUserNo, strUserName, intCanDelFlag)
            If SaveItem Then WriteUsedInform("添加点单员信息:" & strUserNo & "|" & strUserName)
        Else
            sqlstr = "UPDATE TCP_Waiter_List SET UserNo=@p0,UserName=@p1,CanDelFlag=@p2 WHERE ListNo=@p3"
            SaveItem = RunCommSql(sqlstr, True, False, False, strUserNo, strUserName, intCanDelFlag, lngListNo)
            If SaveItem Then WriteUsedInform("修改点单员信息:" & strUserNo & "|" & strUserName)
        End If
        ' The insert and update paths share this failure message.
        If SaveItem = False Then ShowTostMessage(Me, "保存数据失败！", 1000, True)
        Exit Function
' SaveItem keeps the value it had when the error occurred. That is False before the write, or True
' if WriteUsedInform fails after a successful write.
ErrProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter moves from number to name, and Enter in the name saves. Keyboard entry can therefore
    ''' run number, name, save.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
