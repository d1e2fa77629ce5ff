' Edits one table record: either a new table under the type passed in by the caller, or an
' existing table identified by m_strListNo. In edit mode, Load calls InitItemInfor, which fills
' the fields and remembers the old number and name. Save (the button or F1) runs SaveItem.
' SaveItem rejects a table number already used in the selected department, then inserts or updates
' the record and writes a log line. With CheckBox1 ticked, the form stays open for the next entry;
' otherwise m_blnUpdateFlag is left True for the caller.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Keyboard
Imports System.Data.SqlClient

Public Class frmTableEdit

    Public m_blnUpdateFlag As Boolean
    '所有的页面都设置为保存时更新数据库，m_blnUpdateFlag为True 便自动刷新Frm_ParameterGrid页面
    Public m_blnNewFlag As Boolean
    '进入此页面时，是添加时为True,修改时为False
    Public m_strListNo As String
    '桌台信息的ListNo
    Public m_strTypeListNo As String
    Public m_strTypeName As String
    '新增时才传入 桌台型ListNo和桌台型名
    Private m_strOldItemNo As String
    Private m_strOldItemName As String
    ''' <summary>
    ''' Raised while Load and the continuous-add reset fill fields by code, and lowered once they
    ''' finish.
    ''' </summary>
    Private m_blnFristRef As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error here is cleared silently, so a failed save leaves the form open
        ' without a message.
        On Error GoTo ErrorHandle
        If SaveItem() Then
            If CheckBox1.Checked = True Then
                m_blnUpdateFlag = True
                m_blnFristRef = True
                TextBoxX2.Text = ""
                TextBoxX3.Text = ""
                TextBoxX8.Text = "" '描述
                TextBoxX5.Text = ""

                ' Continuous add: the next number is proposed by adding one to the saved one, e.g.
                ' "12" becomes "13" when StringToLong yields 12; this also refreshes TextBoxX4
                ' through TextChanged.
                TextBoxX1.Text = Trim((main_ParamList.StringToLong(TextBoxX1.Text) + 1).ToString)
                TextBoxX1.SelectionStart = Len(TextBoxX1.Text)
                If TextBoxX2.Enabled = True Then
                    TextBoxX2.Focus()
                Else
                    TextBoxX1.Focus()
                End If
                m_blnFristRef = False
            Else
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmTableEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 saves only while the save button is enabled, matching what a click would allow.
            If Button1.Enabled = True Then Button1_Click(sender, e)
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub frmTableEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        m_blnFristRef = True
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX8.Text = ""
        TextBoxX5.Text = ""
        ComboBoxEx1.Text = ""
        m_strOldItemNo = ""
        m_strOldItemName = ""

        ' Edit mode locks continuous add off and loads the stored row; new mode offers only the
        ' caller's type, as "ListNo|Name", e.g. "3|Hall".
        If m_blnNewFlag = False Then
            CheckBox1.Enabled = False
            CheckBox1.Checked = False
            InitItemInfor()
        Else
            ComboBoxEx1.Items.Add(Trim(m_strTypeListNo) & "|" & Trim(m_strTypeName))
            ComboBoxEx1.Text = Trim(m_strTypeListNo) & "|" & Trim(m_strTypeName)
            CheckBox1.Enabled = True
            CheckBox1.Checked = True
        End If
        m_blnFristRef = False
        ' One-shot timer that moves focus to the table number after the form has finished showing.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo ErrorHandle
        ' m_strListNo is concatenated unquoted, so it must hold a numeric key; the join also pulls
        ' the type name for the combo box.
        sqlstr = "SELECT a.*,b.TypeName FROM TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And a.ListNo=" & Trim(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableNo")) = False Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("TableNo"))
                    Else
                        TextBoxX1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableName")) = False Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("TableName"))
                    Else
                        TextBoxX2.Text = ""
                    End If
                    Dim State As Integer
                    ' A null state counts as 0; any value outside 1 to 4 (e.g. 0 or 7) keeps the
                    ' default idle label.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableState")) = False Then
                        State = mds.Tables(0).Rows(0).Item("TableState")
                    Else
                        State = 0
                    End If
                    Dim StateName As String = "空闲"
                    Select Case State
                        Case 1
                            StateName = "使用"
                        Case 2
                            StateName = "维修"
                        Case 3
                            StateName = "预订"
                        Case 4
                            StateName = "脏房"
                    End Select
                    TextBoxX3.Text = StateName
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) = False Then
                        ' State is reused here to hold the person count, with null shown as "0".
                        State = mds.Tables(0).Rows(0).Item("ManCount")
                    Else
                        State = 0
                    End If
                    TextBoxX5.Text = Trim(State.ToString)

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBoxX8.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBoxX8.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TypeListNo")) = False Then
                        StateName = Trim(mds.Tables(0).Rows(0).Item("TypeListNo"))
                    Else
                        StateName = ""
                    End If
                    ' A null type name leaves the combo text as just the type ListNo, with no "|"
                    ' separator.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TypeName")) = False Then
                        StateName = StateName & "|" & Trim(mds.Tables(0).Rows(0).Item("TypeName"))
                    End If
                    ComboBoxEx1.Items.Add(StateName)
                    ComboBoxEx1.Text = StateName

                End If
            End If
            mds.Clear()
        End If
        ' Taken even when no row was found, in which case both stay empty.
        m_strOldItemNo = Trim(TextBoxX1.Text)
        m_strOldItemName = Trim(TextBoxX2.Text)
        Exit Sub
ErrorHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SqlText(ByVal strValue As String) As String
        ' Trims and doubles single quotes so the value stays inside a quoted SQL literal, e.g.
        ' O'Neil becomes O''Neil.
        Return Replace(Trim(strValue), "'", "''")
    End Function

    Private Function SaveItem() As Boolean
        On Error GoTo ErrorHandle
        ' Stays False on an empty number, a duplicate, a failed command or an error; Button1_Click
        ' relies on this.
        SaveItem = False

        Dim ManCount As Integer
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("请输入桌台号！", MsgBoxStyle.Exclamation, "提示")
            If TextBoxX1.Enabled = True Then TextBoxX1.Focus()
            Exit Function
        End If
        ' The person count comes from StringToLong and is narrowed to Integer by CInt.
        ManCount = CInt(main_ParamList.StringToLong(TextBoxX5.Text))

        Dim MSGa As String
        '新增修改
        If m_blnNewFlag = True Then
            '判断是否重复
            sqlstr = "Select a.ListNo From TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And a.TableNo='" & SqlText(TextBoxX1.Text) & "'"
            ' Uniqueness is scoped to the selected department through the type table, so the same
            ' number may exist in another department.
            sqlstr = sqlstr & " And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在桌台号为:" & Trim(TextBoxX1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            ' New tables are stored with TableState 0, which InitItemInfor shows as idle.
            sqlstr = "Insert Into TCP_Table_Inform(TypeListNo,TableNo,TableName,TableState,Remarks,ManCount) Values(" & Trim(m_strTypeListNo) & ",'"
            sqlstr = sqlstr & SqlText(TextBoxX1.Text) & "','"
            sqlstr = sqlstr & SqlText(TextBoxX2.Text) & "',0,'"
            sqlstr = sqlstr & SqlText(TextBoxX8.Text) & "',"
            sqlstr = sqlstr & Trim(ManCount.ToString) & ")"

            MSGa = "If Not Exists(Select a.ListNo From TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And a.TableNo='" & SqlText(TextBoxX1.Text) & "'"
            MSGa = MSGa & " And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ") "

            ' The insert is prefixed with its own existence test, so it is skipped if a matching
            ' number appears after the check above.
            sqlstr = MSGa & sqlstr

            If RunCommSql(sqlstr, True, False, False) = True Then
                SaveItem = True
                '记录日志
                WriteUsedInform("添加桌台信息:" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
            End If
        Else
            '判断是否重复
            If m_strOldItemNo <> Trim(TextBoxX1.Text) Then
                sqlstr = "Select a.ListNo From TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And a.TableNo='" & SqlText(TextBoxX1.Text) & "'"
                sqlstr = sqlstr & " And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
                sqlstr = sqlstr & " And a.ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在桌台号为:" & Trim(TextBoxX1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
            End If

            ' The update leaves TypeListNo and TableState untouched.
            sqlstr = "Update TCP_Table_Inform Set TableNo='" & SqlText(TextBoxX1.Text) & "',TableName='"
            sqlstr = sqlstr & SqlText(TextBoxX2.Text) & "',Remarks='"
            sqlstr = sqlstr & SqlText(TextBoxX8.Text) & "'"

            sqlstr = sqlstr & ",ManCount=" & Trim(ManCount.ToString)

            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strListNo)

            SaveItem = RunCommSql(sqlstr, True, False, False)
            ' Logs the old number and name followed by the new ones.
            If SaveItem = True Then WriteUsedInform("修改桌台信息:" & Trim(m_strOldItemNo) & "|" & Trim(m_strOldItemName) & "->" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
        End If
        Exit Function
ErrorHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from number to name to remarks; the state and count fields are not in
            ' this chain.
            TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX8.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        TextBoxX1.Focus()
    End Sub

    Private Sub TextBoxX1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX1.TextChanged
        On Error GoTo ErrorHandle
        ' Shows the selected department key joined to the table number, e.g. "5*12"; errors are
        ' cleared silently.
        TextBoxX4.Text = Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & "*" & Trim(TextBoxX1.Text)
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
End Class
