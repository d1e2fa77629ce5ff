' Edits one row of TR_Basic_Item by either inserting a new item or updating an existing one. The
' caller fills the public m_ fields before showing the form. Load copies those fields into the
' text boxes and sets hints that depend on the item type. The save button checks for an existing
' row with the same type, name and chain number, then runs an INSERT or an UPDATE. After a save
' that succeeds, m_blnUpdateFlag becomes True and the form closes, so the caller can read the flag
' to decide whether to reload.
Imports DevComponents.DotNetBar

Public Class frmBasicTypeEdit
    ''' <summary>
    ''' Load resets this to False, and only a successful save sets it to True, so callers read it
    ''' after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Selects the insert path in ButtonX1_Click; when False, m_strListNo must hold the numeric key
    ''' of the row being edited.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_strItemType As String
    ''' <summary>
    ''' The name before editing, passed to RefreshHisDate as the old name after an update.
    ''' </summary>
    Public m_strItemName As String
    Public m_strItemText As String
    Public m_strChainNo As String
    Public m_strListNo As String
    ''' <summary>
    ''' When True the save button is disabled, which also blocks saving by F1 and Enter, since both
    ''' check ButtonX1.Enabled.
    ''' </summary>
    Public m_blnReadOnly As Boolean
    Public m_intOrderNo As Integer

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub frmBasicTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes without saving, so m_blnUpdateFlag stays False.
            ButtonX2_Click(sender, e)
        End If
        If e.KeyCode = Keys.F1 Then
            If ButtonX1.Enabled = True Then
                ButtonX1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBasicTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo subErr1
        TextBoxX1.Text = Trim(m_strItemType)
        TextBoxX2.Text = Trim(m_strChainNo)
        TextBoxX3.Text = Trim(m_strItemName)
        TextBoxX4.Text = Trim(m_strItemText)
        TextBoxX5.Text = ""
        ' An unset m_intOrderNo shows as "0".
        TextBoxX6.Text = Trim(m_intOrderNo.ToString)
        If m_blnReadOnly = True Then
            ButtonX1.Enabled = False
        Else
            ButtonX1.Enabled = True
        End If
        ' Focus goes to the name box on the first timer tick rather than during Load.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        TextBoxX4.PasswordChar = ""
        Select Case Trim(m_strItemType)
            Case "CP点单说明"
                TextBoxX5.Text = "填写3位数字编号,如：001至899"
            Case "CP整桌说明"
                TextBoxX5.Text = "填写3位数字编号,如：901至999"
            Case "CP退菜原因"
                TextBoxX5.Text = "填写2位数字编号,如：01至99"
            Case "CP赠菜理由"
                TextBoxX5.Text = "填写2位数字编号,如：01至99"
            Case "CP折扣率%"
                ' For this type the name box holds the rate itself, and the text box is not used.
                TextBoxX3.WatermarkText = "填写2位数字,如：01至99"
                TextBoxX4.Enabled = False
            Case "仓库名称"
                TextBoxX4.Enabled = False
                If m_blnNewFlag Then
                    ' A new row of this type takes its text from the selected department's list
                    ' number, and the disabled box keeps the user from changing it.
                    TextBoxX4.Text = Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
                End If
                TextBoxX5.Text = "注：如已有库存单据生成请勿随意更改"
        End Select
        Exit Sub
' Any load error is discarded, so the form still opens with whatever fields were already filled.
subErr1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Trims the value and doubles each single quote so it fits inside a '...' SQL literal; for
    ''' example, "O'Neil " becomes O''Neil.
    ''' </summary>
    Private Function QuoteSql(ByVal p_strValue As String) As String
        Return Trim(p_strValue).Replace("'", "''")
    End Function

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim intOrder As Integer
        Dim strItemName As String
        Dim strItemText As String
        Dim blnFlag As Boolean
        On Error GoTo subErr1

        intOrder = CInt(main_ParamList.StringToLong(TextBoxX6.Text))
        strItemName = Trim(TextBoxX3.Text)
        strItemText = Trim(TextBoxX4.Text)
        ' The save is dropped silently only when both boxes are blank; a name or a text alone is
        ' enough.
        If strItemName.Length < 1 And strItemText.Length < 1 Then
            Exit Sub
        End If
        If m_strItemType = "CP折扣率%" Then
            Dim intCPDiscount As Integer
            ' For example, "05" gives 5 and is accepted, while "0" or "100" shows the toast and
            ' stops the save.
            intCPDiscount = CInt(main_ParamList.StringToLong(strItemName))
            If intCPDiscount <= 0 Or intCPDiscount > 99 Then
                ShowTostMessage(Me, "折扣率只能是 01至99 之间的数字！", 1500, True)
                Exit Sub
            End If
        End If

        If m_blnNewFlag Then
            blnFlag = True
            ' The duplicate key is type plus name plus chain number; the text and the order number
            ' play no part.
            sqlstr = "Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & QuoteSql(m_strItemType) & "' And Item_Name='"
            sqlstr = sqlstr & QuoteSql(strItemName) & "' And Chain_No='" & QuoteSql(m_strChainNo) & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        blnFlag = False
                    End If
                End If
                mds.Clear()
            End If
            If blnFlag = False Then
                MsgBox("已经存在如下信息,不能重复添加！" & ControlChars.NewLine & _
                       "类型:" & m_strItemType & ControlChars.NewLine & _
                       "名称:" & strItemName & ControlChars.NewLine & _
                       "分店:" & Trim(m_strChainNo), vbExclamation + vbOKOnly, "提示")
                Exit Sub
            End If

            ' The IF NOT EXISTS guard repeats the check inside the statement itself, so the INSERT
            ' runs only if no matching row exists when it executes.
            sqlstr = "if not exists (Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & QuoteSql(m_strItemType) & "' And Item_Name='"
            sqlstr = sqlstr & QuoteSql(strItemName) & "' And Chain_No='" & QuoteSql(m_strChainNo) & "')"
            ' Twelve pieces joined by String.Concat; the order number goes in unquoted, and every
            ' other value goes in quoted.
            Dim aryTmp(11) As String
            aryTmp(0) = sqlstr
            aryTmp(1) = " Insert Into TR_Basic_Item(Item_Type,Item_Name,Item_Text,Chain_No,OrderNo) Values('"
            aryTmp(2) = QuoteSql(m_strItemType)
            aryTmp(3) = "','"
            aryTmp(4) = QuoteSql(strItemName)
            aryTmp(5) = "','"
            aryTmp(6) = QuoteSql(strItemText)
            aryTmp(7) = "','"
            aryTmp(8) = QuoteSql(m_strChainNo)
            aryTmp(9) = "',"
            aryTmp(10) = Trim(intOrder.ToString)
            aryTmp(11) = ")"
            sqlstr = String.Concat(aryTmp)
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                Me.Close()
            Else
                MsgBox("保存数据失败！", vbExclamation + vbOKOnly, "提示")
                Exit Sub
            End If
        Else
            Dim lngListNo As Long
            ' A blank or non-numeric m_strListNo makes Long.Parse throw, which jumps to subErr1
            ' and ends the save with no message.
            lngListNo = Long.Parse(Trim(m_strListNo))
            blnFlag = True
            sqlstr = "Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & QuoteSql(m_strItemType) & "' And Item_Name='"
            sqlstr = sqlstr & QuoteSql(strItemName) & "' And Chain_No='" & QuoteSql(m_strChainNo)
            ' Leaves out the row being edited, so keeping its own name does not count as a
            ' conflict.
            sqlstr = sqlstr & "' And ListNo<>" & lngListNo.ToString
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        blnFlag = False
                    End If
                End If
                mds.Clear()
            End If
            If blnFlag = False Then
                MsgBox("已经存在如下信息,不能重复！" & ControlChars.NewLine & _
                       "类型:" & m_strItemType & ControlChars.NewLine & _
                       "名称:" & strItemName & ControlChars.NewLine & _
                       "分店:" & Trim(m_strChainNo), vbExclamation + vbOKOnly, "提示")
                Exit Sub
            End If

            ' Only the name, text and order number change; the type and the chain number stay as
            ' they are.
            sqlstr = "Update TR_Basic_Item Set Item_Name='" & QuoteSql(strItemName)
            sqlstr = sqlstr & "',Item_Text='" & QuoteSql(strItemText) & "',OrderNo=" & Trim(intOrder.ToString)
            sqlstr = sqlstr & " WHERE ListNo=" & lngListNo.ToString
            If RunCommSql(sqlstr, True, False, False) Then
                ' Called only after the update succeeds; its outcome is not checked, so the form
                ' closes in any case.
                RefreshHisDate(m_strItemType, m_strItemName, strItemName)
                m_blnUpdateFlag = True
                Me.Close()
            Else
                MsgBox("保存数据失败！", vbExclamation + vbOKOnly, "提示")
            End If
        End If
        Exit Sub

' Any runtime error during save is cleared without a message, and the form stays open.
subErr1:
        Err.Clear()
    End Sub

    Private Sub TextBoxItem3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        On Error GoTo subErr1
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the text box only when it is enabled; for the types that disable
            ' it, Enter here does nothing.
            If TextBoxX4.Enabled = True Then
                TextBoxX4.Focus()
            End If
        End If
        Exit Sub
subErr1:
        Err.Clear()
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        On Error GoTo subErr1
        If e.KeyCode = Keys.Enter Then
            If ButtonX1.Enabled = True Then
                ' Enter in the text box saves directly, giving a keyboard path of name, then text,
                ' then save.
                ButtonX1_Click(sender, e)
            End If
        End If
        Exit Sub
subErr1:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo subErr1
        ' The timer is disabled first so that focus moves only once, on the first tick.
        Timer1.Enabled = False
        TextBoxX3.Focus()
        Exit Sub
subErr1:
        Err.Clear()
    End Sub

    Private Sub RefreshHisDate(ByVal p_strItemType As String, ByVal p_strItemNameOld As String, ByVal p_strItemNameNew As String)
        On Error GoTo subErr1
        sqlstr = "EXECUTE TRS_BasicItemSaveDo '" & QuoteSql(p_strItemType) & "','"
        sqlstr = sqlstr & QuoteSql(p_strItemNameOld) & "','" & QuoteSql(p_strItemNameNew) & "','"
        ' Uses the current chain number from main_ParamList, not m_strChainNo.
        sqlstr = sqlstr & QuoteSql(main_ParamList.m_strCurrentChainNo) & "'"
        RunCommSql(sqlstr, True, False, False)
        Exit Sub
subErr1:
        Err.Clear()
    End Sub
End Class
