''' <summary>
''' Adds or edits one cost-card line (TCP_Item_Stock_Item): a stock item and the quantity of it a
''' sold item uses. For a new line the caller sets m_strMListNo (the sold item); for an edit it
''' sets m_strListNo (the line). A stock item may appear only once on a cost card.
''' </summary>
Public Class frmItemStockEdit
    ''' <summary>
    ''' Set to True only after SaveItem succeeds, just before the form closes, so a caller that
    ''' reads it after ShowDialog knows a row was written; Load resets it to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Id of the sold item whose cost card is being edited. For an edit, InitItemInfor overwrites
    ''' it from the stored line, and SaveItem refuses the value "0".
    ''' </summary>
    Public m_strMListNo As String = "0"
    Public m_strListNo As String = "0"
    ''' <summary>
    ''' Filled by LoadMItemName and used only in the text passed to WriteUsedInform.
    ''' </summary>
    Private m_strMItemName As String = ""
    ''' <summary>
    ''' "0" means no stock item has been chosen yet. SaveItem refuses it, and Timer1_Tick then puts
    ''' focus on the picker button instead of the quantity box.
    ''' </summary>
    Private m_strSItemListNo As String = "0"
    Private m_strSItemNo As String = ""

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
    ''' F1 saves only while Button1 is enabled; Escape closes without setting m_blnUpdateFlag.
    ''' </summary>
    Private Sub frmItemStockEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemStockEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = "1"
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        m_strSItemListNo = "0"
        m_strSItemNo = ""
        ' InitItemInfor must run before LoadMItemName, because for an edit the stored line
        ' supplies m_strMListNo, which is the id LoadMItemName looks up.
        If m_blnNewFlag = False Then
            InitItemInfor()
        End If
        LoadMItemName()
        m_blnUpdateFlag = False
        ' Focus is set on the timer's first tick rather than here, once the form is on screen.
        Timer1.Enabled = True
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo errProc
        ' The inner join returns no row when the stock item's TCP_Item_List row is gone; the
        ' fields then keep the blanks and the "1" set in Load.
        sqlstr = "SELECT a.MListNo,a.SItemListNo,a.ItemCount,b.ItemNo,b.ItemName,b.ItemUnite FROM TCP_Item_Stock_Item a" & _
                 " INNER JOIN TCP_Item_List b ON a.SItemListNo=b.ListNo WHERE a.ListNo=@p0"
        mds = GetDateSet(sqlstr, True, False, main_ParamList.StringToLong(m_strListNo))
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    m_strMListNo = Trim(.Item("MListNo").ToString)
                    m_strSItemListNo = Trim(.Item("SItemListNo").ToString)
                    If Not IsDBNull(.Item("ItemNo")) Then m_strSItemNo = Trim(.Item("ItemNo").ToString)
                    If Not IsDBNull(.Item("ItemName")) Then Me.TextBoxX1.Text = Trim(.Item("ItemName").ToString)
                    If Not IsDBNull(.Item("ItemUnite")) Then Me.LabelT2.Text = Trim(.Item("ItemUnite").ToString)
                    ' CDbl drops trailing zeros of the stored number, so 2.50 is shown as "2.5".
                    If Not IsDBNull(.Item("ItemCount")) Then Me.TextBoxX2.Text = Trim(CDbl(.Item("ItemCount")).ToString)
                End With
            End If
            ' mds and sqlstr are shared by every query in the form, so the dataset is emptied
            ' after each read.
            mds.Clear()
        End If
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub LoadMItemName()
        On Error GoTo errProc
        sqlstr = "SELECT ItemNo,ItemName FROM TCP_Item_List WHERE ListNo=@p0"
        ' Any error here is swallowed, and the label and m_strMItemName simply stay empty.
        mds = GetDateSet(sqlstr, True, False, main_ParamList.StringToLong(m_strMListNo))
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                m_strMItemName = Trim(mds.Tables(0).Rows(0).Item("ItemName").ToString)
                ' The label shows the item number and the item name joined by "|".
                Me.LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemNo").ToString) & "|" & m_strMItemName
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo errProc
        Dim objfrmSel As New frmItemSelList
        objfrmSel.m_blnIsStockFlag = True
        objfrmSel.ShowDialog()
        ' Values are taken only when the picker reports a choice; closing it any other way keeps
        ' the previous stock item.
        If objfrmSel.m_blnUpdateFlag = True Then
            m_strSItemListNo = Trim(objfrmSel.m_strListNo)
            m_strSItemNo = Trim(objfrmSel.m_strItemNo)
            Me.TextBoxX1.Text = Trim(objfrmSel.m_strItemName)
            Me.LabelT2.Text = Trim(objfrmSel.m_strItemUnite)
        End If
        objfrmSel.Dispose()
        objfrmSel = Nothing
        Me.TextBoxX2.Focus()
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo ErrProc
        Dim lngMListNo As Long = main_ParamList.StringToLong(m_strMListNo)
        Dim lngSItemListNo As Long = main_ParamList.StringToLong(m_strSItemListNo)
        Dim lngListNo As Long = 0
        Dim fltCount As Double

        SaveItem = False
        ' Checks run in order and stop at the first failure with a toast: sold item, stock item,
        ' numeric quantity, positive quantity.
        If lngMListNo = 0 Then
            ShowTostMessage(Me, "请选择要添加成本项目的项目！", 1000, True)
            Exit Function
        End If
        If lngSItemListNo = 0 Then
            ShowTostMessage(Me, "请选择库存项目！", 1000, True)
            Exit Function
        End If
        If Not IsNumeric(Trim(Me.TextBoxX2.Text)) Then
            ShowTostMessage(Me, "请输入正确的数量！", 1000, True)
            Exit Function
        End If
        ' IsNumeric has already passed, so the conversion sees a number. For example "0.5" is
        ' accepted, while "0" or "-1" is refused by the next test.
        fltCount = main_ParamList.StringToDouble(Me.TextBoxX2.Text)
        If fltCount <= 0 Then
            ShowTostMessage(Me, "数量必须大于0！", 1000, True)
            Exit Function
        End If
        ' For a new line lngListNo stays 0, so ListNo<>@p2 leaves out no line with a nonzero
        ' ListNo. For an edit it leaves out the line itself, so keeping the same stock item is not
        ' treated as a duplicate.
        If m_blnNewFlag = False Then lngListNo = main_ParamList.StringToLong(m_strListNo)
        sqlstr = "SELECT ListNo FROM TCP_Item_Stock_Item WHERE MListNo=@p0 AND SItemListNo=@p1 AND ListNo<>@p2"
        mds = GetDateSet(sqlstr, True, False, lngMListNo, lngSItemListNo, lngListNo)
        ' A failed query ends the save with False and shows no toast.
        If mds Is Nothing Then Exit Function
        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            mds.Clear()
            ShowTostMessage(Me, "该库存项目已在成本卡中！", 1500, True)
            Exit Function
        End If
        mds.Clear()

        If m_blnNewFlag = True Then
            sqlstr = "INSERT INTO TCP_Item_Stock_Item(MListNo,SItemListNo,ItemCount) VALUES(@p0,@p1,@p2)"
            SaveItem = RunCommSql(sqlstr, True, False, False, lngMListNo, lngSItemListNo, fltCount)
            If SaveItem Then WriteUsedInform("添加" & m_strMItemName & "的成本项目:" & m_strSItemNo & "|" & Trim(Me.TextBoxX1.Text))
        Else
            ' The update never changes MListNo, so an edited line stays on the same cost card.
            sqlstr = "UPDATE TCP_Item_Stock_Item SET SItemListNo=@p0,ItemCount=@p1 WHERE ListNo=@p2"
            SaveItem = RunCommSql(sqlstr, True, False, False, lngSItemListNo, fltCount, lngListNo)
            If SaveItem Then WriteUsedInform("修改" & m_strMItemName & "的成本项目:" & m_strSItemNo & "|" & Trim(Me.TextBoxX1.Text))
        End If
        If SaveItem = False Then ShowTostMessage(Me, "保存数据失败！", 1000, True)
        Exit Function
ErrProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter in the quantity box saves exactly as Button1 does.
    ''' </summary>
    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is one-shot: it disables itself on the first tick.
        Timer1.Enabled = False
        If m_strSItemListNo = "0" Then
            Me.ButtonX1.Focus()
        Else
            Me.TextBoxX2.Focus()
        End If
    End Sub
End Class
