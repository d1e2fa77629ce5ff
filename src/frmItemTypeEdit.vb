''' <summary>
''' Adds or edits one item type (TCP_Item_Type) of the current department. The caller sets
''' m_blnNewFlag, and m_strListNo for an edit, and reads m_blnUpdateFlag after it closes. The type
''' name must be unique in the department.
''' </summary>
Public Class frmItemTypeEdit
    ''' <summary>
    ''' True only after a successful save, set right before the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String = ""
    ''' <summary>
    ''' The type name as loaded. After an update it is used to log a rename as old-&gt;new; it stays
    ''' empty for a new type.
    ''' </summary>
    Private m_strOldTypeName As String = ""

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
    ''' F1 saves only while Button1 is enabled; Escape closes without saving.
    ''' </summary>
    Private Sub frmItemTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = ""
        Me.TextBoxX3.Text = ""
        Me.CheckBox1.Checked = False
        Me.CheckBox2.Checked = False
        m_strOldTypeName = ""
        ' Only an edit reads the stored row; a new type starts with blank fields and both boxes
        ' unchecked.
        If m_blnNewFlag = False Then
            InitItemInfor()
        End If
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo errProc
        sqlstr = "SELECT TypeNo,TypeName,Remarks,wxmall,StockOnly FROM TCP_Item_Type WHERE ListNo=@p0"
        mds = GetDateSet(sqlstr, True, False, main_ParamList.StringToLong(m_strListNo))
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("TypeNo")) Then Me.TextBoxX1.Text = Trim(.Item("TypeNo").ToString)
                    If Not IsDBNull(.Item("TypeName")) Then Me.TextBoxX2.Text = Trim(.Item("TypeName").ToString)
                    If Not IsDBNull(.Item("Remarks")) Then Me.TextBoxX3.Text = Trim(.Item("Remarks").ToString)
                    ' Any value above 0 checks the box: 1 checks it and 0 unchecks it. A NULL
                    ' leaves the False set by Load.
                    If Not IsDBNull(.Item("wxmall")) Then Me.CheckBox1.Checked = (.Item("wxmall") > 0)
                    If Not IsDBNull(.Item("StockOnly")) Then Me.CheckBox2.Checked = (.Item("StockOnly") > 0)
                End With
            End If
            mds.Clear()
        End If
        ' Taken after the fields are filled, so it holds the name as read from the table.
        m_strOldTypeName = Trim(Me.TextBoxX2.Text)
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo ErrProc
        Dim strTypeNo As String = Trim(Me.TextBoxX1.Text)
        Dim strTypeName As String = Trim(Me.TextBoxX2.Text)
        Dim strRemarks As String = Trim(Me.TextBoxX3.Text)
        ' The two check boxes are stored as 1 or 0.
        Dim intWxmall As Integer = IIf(Me.CheckBox1.Checked, 1, 0)
        Dim intStockOnly As Integer = IIf(Me.CheckBox2.Checked, 1, 0)
        ' Both the duplicate check and a new row use the department currently selected in
        ' main_ParamList, so the same name may exist in other departments.
        Dim lngDListNo As Long = main_ParamList.StringToLong(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        Dim lngListNo As Long = 0

        SaveItem = False
        ' Only the name is required; an empty type number is saved as it is.
        If strTypeName = "" Then
            ShowTostMessage(Me, "请输入项目类型名称！", 1000, True)
            Me.TextBoxX2.Focus()
            Exit Function
        End If
        ' For a new type lngListNo stays 0 in the query below.
        If m_blnNewFlag = False Then lngListNo = main_ParamList.StringToLong(m_strListNo)
        ' The row being edited is left out, so saving it under its own name is not a duplicate.
        sqlstr = "SELECT ListNo FROM TCP_Item_Type WHERE DListNo=@p0 AND TypeName=@p1 AND ListNo<>@p2"
        mds = GetDateSet(sqlstr, True, False, lngDListNo, strTypeName, lngListNo)
        ' A failed query ends the save with False and shows no toast.
        If mds Is Nothing Then Exit Function
        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            mds.Clear()
            ShowTostMessage(Me, "已经存在项目类型名称为 " & strTypeName & " 的信息！", 1500, True)
            Exit Function
        End If
        mds.Clear()

        If m_blnNewFlag = True Then
            sqlstr = "INSERT INTO TCP_Item_Type(DListNo,TypeNo,TypeName,Remarks,wxmall,StockOnly) VALUES(@p0,@p1,@p2,@p3,@p4,@p5)"
            ' The log line is written only after the insert succeeds.
            If RunCommSql(sqlstr, True, False, False, lngDListNo, strTypeNo, strTypeName, strRemarks, intWxmall, intStockOnly) = True Then
                SaveItem = True
                WriteUsedInform("添加项目类型:" & strTypeName)
            Else
                ShowTostMessage(Me, "保存数据失败！", 1000, True)
            End If
        Else
            ' The update leaves DListNo unchanged, so an edited type stays in its department.
            sqlstr = "UPDATE TCP_Item_Type SET TypeNo=@p0,TypeName=@p1,Remarks=@p2,wxmall=@p3,StockOnly=@p4 WHERE ListNo=@p5"
            If RunCommSql(sqlstr, True, False, False, strTypeNo, strTypeName, strRemarks, intWxmall, intStockOnly, lngListNo) = True Then
                SaveItem = True
                ' Names are compared after trimming. A changed name logs both the old and the new
                ' name; an unchanged name is logged once.
                If m_strOldTypeName <> strTypeName Then
                    WriteUsedInform("修改项目类型:" & m_strOldTypeName & "->" & strTypeName)
                Else
                    WriteUsedInform("修改项目类型:" & strTypeName)
                End If
            Else
                ShowTostMessage(Me, "保存数据失败！", 1000, True)
            End If
        End If
        Exit Function
ErrProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter moves focus on to the name box without saving.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TextBoxX2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the remarks box; none of the boxes saves on Enter.
    ''' </summary>
    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TextBoxX3.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One-shot timer that puts focus on the first box once the form is shown.
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
