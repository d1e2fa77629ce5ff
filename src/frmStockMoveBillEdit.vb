''' <summary>
''' A transfer note (移库单) moving stock items from one warehouse to another. The note itself is
''' TCP_MoveTo_Bill; its lines are kept as two stock bills: an issue from the source warehouse
''' (OutBill_No, Trade_Type 3, Item_CountOut) and a receipt into the target warehouse (InBill_No,
''' Trade_Type 2, Item_CountIn), both at the source's average cost. Both are written audited
''' (CheckFlag 1), so the stock moves when the note is saved; the note stays editable until it is
''' audited, and its bills go with it when it is deleted. A line may move no more than the stock
''' on hand. An audited note opens read-only.
''' </summary>
Public Class frmStockMoveBillEdit
    ''' <summary>
    ''' Set True only after a successful save, just before the form closes, so the caller knows to
    ''' reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set by the caller before showing the form. True makes Load start an empty note and
    ''' Button1_Click insert a new one; it is cleared once that insert succeeds.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Set by the caller or by LoadMoveBill when the note is audited. It disables the editing
    ''' controls and stops both saving and warehouse repricing.
    ''' </summary>
    Public m_blnReadOnly As Boolean
    ''' <summary>
    ''' Empty for a new note until Button1_Click inserts it and stores the new number here.
    ''' </summary>
    Public m_strBillNo As String = ""
    ''' <summary>
    ''' The note's issue and receipt stock bill numbers, read by LoadMoveBill. They stay empty for a
    ''' new note until SaveStockBill creates the bills and writes the numbers back through its ByRef
    ''' argument.
    ''' </summary>
    Private m_strOutBillNo As String = ""
    Private m_strInBillNo As String = ""
    ''' <summary>
    ''' The order number as saved. Button1_Click skips the duplicate test when the box still holds
    ''' it, so the note's own bills do not count as a clash.
    ''' </summary>
    Private m_strOldOrderNo As String = ""
    ' What the saved note moves out of its source warehouse, per item: stock it may move again.
    Private m_strOldOutStock As String = ""
    ''' <summary>
    ''' Saved issue quantity per item number, filled by LoadMoveBill. GetLineStock adds it back so a
    ''' saved line is not held against its own stock twice.
    ''' </summary>
    Private m_objOldCount As New Dictionary(Of String, Double)
    ' True while the form fills itself, so the warehouse box does not reprice the lines.
    Private m_blnIsLoading As Boolean

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmStockMoveBillEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmStockMoveBillEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        SetFormIcon(Me)
        ' Raised before the warehouse boxes are filled, because SetComboText changes their
        ' selection and would otherwise fire the repricing in ComboBox1_SelectedIndexChanged.
        m_blnIsLoading = True
        m_blnUpdateFlag = False
        m_strOutBillNo = ""
        m_strInBillNo = ""
        m_strOldOrderNo = ""
        Me.ListView1.Items.Clear()
        ' The quantity box starts at 1 for the next line added.
        Me.TextBoxX5.Text = "1"
        LoadStockNames()
        If m_blnNewFlag = True Then
            m_strBillNo = ""
            ' The number is only a placeholder; Button1_Click takes a real one when it saves.
            Me.LabelT1.Text = "(保存时生成)"
            Me.LabelT2.Text = Trim(main_ParamList.m_strUserName)
            Me.TextBoxX2.Text = Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
        Else
            LoadMoveBill()
        End If
        ' This block runs after LoadMoveBill, which can itself turn m_blnReadOnly on for an
        ' audited note.
        If m_blnReadOnly = True Then
            Me.Button1.Enabled = False
            Me.ButtonX1.Enabled = False
            Me.ButtonX2.Enabled = False
            Me.ButtonX3.Enabled = False
            Me.ComboBox1.Enabled = False
            Me.ComboBox2.Enabled = False
            Me.TextBoxX1.ReadOnly = True
            Me.TextBoxX2.ReadOnly = True
            Me.TextBoxX3.ReadOnly = True
            Me.TextBoxX4.ReadOnly = True
            Me.TextBoxX5.ReadOnly = True
            Me.Text = "移库单(已审核)"
        End If
        RefreshTotal()
        m_blnIsLoading = False
        ' Focus is set one tick later by Timer1_Tick, once the form is shown.
        Timer1.Enabled = True
        Exit Sub
L0:
        ' The loading flag is cleared on the error path too, or later warehouse changes would
        ' never reprice the lines.
        m_blnIsLoading = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Warehouses of the current chain and those for every chain, as frmStockMoveBill lists them.
    ''' </summary>
    Private Sub LoadStockNames()
        On Error GoTo L0
        Dim ds As DataSet
        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        ' @p0 is the item type 仓库名称 and @p1 the current chain; both boxes receive the same names
        ' in the same order.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type=@p0 AND (Chain_No=@p1 OR Chain_No='') ORDER BY OrderNo,Item_Name"
        ds = GetDateSet(sqlstr, True, False, "仓库名称", Trim(main_ParamList.m_strCurrentChainNo))
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                For Each objRow As DataRow In ds.Tables(0).Rows
                    If Not IsDBNull(objRow("Item_Name")) Then
                        Me.ComboBox1.Items.Add(Trim(objRow("Item_Name").ToString))
                        Me.ComboBox2.Items.Add(Trim(objRow("Item_Name").ToString))
                    End If
                Next
            End If
            ds.Dispose()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub SetComboText(ByVal p_objCombo As ComboBox, ByVal p_strText As String)
        ' A saved name no longer in the list is appended so it still shows. An empty name is never
        ' added, so it normally leaves nothing selected.
        If p_strText.Length > 0 And p_objCombo.Items.IndexOf(p_strText) < 0 Then p_objCombo.Items.Add(p_strText)
        p_objCombo.SelectedIndex = p_objCombo.Items.IndexOf(p_strText)
    End Sub

    Private Function RowText(ByVal p_objRow As DataRow, ByVal p_strCol As String) As String
        ' DBNull becomes an empty string and other values come back trimmed, so callers can show
        ' or compare them without null tests.
        If IsDBNull(p_objRow(p_strCol)) Then Return ""
        Return Trim(p_objRow(p_strCol).ToString)
    End Function

    ''' <summary>
    ''' Reads the note header, then the order number of its issue bill, then the issue bill's lines.
    ''' If the note row is missing, the bill numbers stay empty and the later queries find nothing,
    ''' so the form opens blank.
    ''' </summary>
    Private Sub LoadMoveBill()
        On Error GoTo L0
        Dim ds As DataSet
        Dim strOutStock As String = ""
        sqlstr = "SELECT * FROM TCP_MoveTo_Bill WHERE Bill_No=@p0"
        ds = GetDateSet(sqlstr, True, False, Trim(m_strBillNo))
        If ds Is Nothing Then Exit Sub
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim objRow As DataRow = ds.Tables(0).Rows(0)
            Me.LabelT1.Text = RowText(objRow, "Bill_No")
            Me.LabelT2.Text = RowText(objRow, "Trade_Man")
            If Not IsDBNull(objRow("Trade_Date")) Then Me.LabelT2.Text = Me.LabelT2.Text & "  " & CDate(objRow("Trade_Date")).ToString("yyyy-MM-dd HH:mm")
            strOutStock = RowText(objRow, "OutStock_Name")
            ' GetLineStock adds back this note's own quantities only while the source warehouse
            ' equals this saved name.
            m_strOldOutStock = strOutStock
            SetComboText(Me.ComboBox1, strOutStock)
            SetComboText(Me.ComboBox2, RowText(objRow, "InStock_Name"))
            m_strOutBillNo = RowText(objRow, "OutBill_No")
            m_strInBillNo = RowText(objRow, "InBill_No")
            Me.TextBoxX2.Text = RowText(objRow, "OutDepart_Name")
            Me.TextBoxX3.Text = RowText(objRow, "OutReci_Man")
            Me.TextBoxX4.Text = RowText(objRow, "Remarks")
            ' The list's "已审" is read again here, so an audit since the list loaded also locks.
            If Not IsDBNull(objRow("Check_Flag")) Then
                If objRow("Check_Flag") > 0 Then m_blnReadOnly = True
            End If
        End If
        ds.Dispose()

        ' The original order number and the lines are those of the issue bill.
        sqlstr = "SELECT OrderNo FROM TCP_Stock_Bill WHERE Bill_No=@p0"
        ds = GetDateSet(sqlstr, True, False, m_strOutBillNo)
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then m_strOldOrderNo = RowText(ds.Tables(0).Rows(0), "OrderNo")
            ds.Dispose()
        End If
        Me.TextBoxX1.Text = m_strOldOrderNo

        ' The LEFT JOIN keeps lines whose item is not in the current department's item list; their
        ' name and unit come back null and show as empty text.
        sqlstr = "SELECT a.Item_No,a.Item_Price,a.Item_CountOut,b.ItemName,b.ItemUnite FROM TCP_Stock_Bill_Item a" & _
                 " LEFT JOIN (SELECT c.ItemNo,c.ItemName,c.ItemUnite FROM TCP_Item_List c INNER JOIN TCP_Item_Type d ON c.TypeListNo=d.ListNo" & _
                 " WHERE d.DListNo=@p1) b ON a.Item_No=b.ItemNo WHERE a.Bill_No=@p0 ORDER BY a.Item_No"
        ds = GetDateSet(sqlstr, True, False, m_strOutBillNo, main_ParamList.StringToLong(main_ParamList.m_SelDepartName.m_strSelDepartListNo))
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                For Each objRow As DataRow In ds.Tables(0).Rows
                    Dim fltCount As Double = 0
                    Dim fltPrice As Double = 0
                    Dim fltStock As Double = 0
                    ' Quantities are read from Item_CountOut because the lines come from the issue
                    ' bill.
                    If Not IsDBNull(objRow("Item_CountOut")) Then fltCount = objRow("Item_CountOut")
                    If Not IsDBNull(objRow("Item_Price")) Then fltPrice = objRow("Item_Price")
                    ' Recorded before GetLineStock so the stock shown already counts this note's
                    ' own move. Example: 10 left on hand after the note moved 4 out shows as 14.
                    m_objOldCount(RowText(objRow, "Item_No")) = fltCount
                    GetLineStock(RowText(objRow, "Item_No"), strOutStock, fltStock)
                    AddLine(RowText(objRow, "Item_No"), RowText(objRow, "ItemName"), RowText(objRow, "ItemUnite"), fltCount, fltPrice, fltStock)
                Next
            End If
            ds.Dispose()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the eight cells: row number, item number, name, unit, then four blanks that
    ''' SetLineValue fills with count, price, amount and stock. Tag holds the item number, which the
    ''' duplicate test and SaveStockBill read.
    ''' </summary>
    Private Function AddLine(ByVal p_strItemNo As String, ByVal p_strItemName As String, ByVal p_strItemUnite As String, _
                             ByVal p_fltCount As Double, ByVal p_fltPrice As Double, ByVal p_fltStock As Double) As ListViewItem
        Dim objItem As New ListViewItem
        ' The number is Count + 1 before the add; RefreshTotal renumbers after removals.
        objItem.Text = Trim((Me.ListView1.Items.Count + 1).ToString)
        objItem.SubItems.Add(p_strItemNo)
        objItem.SubItems.Add(p_strItemName)
        objItem.SubItems.Add(p_strItemUnite)
        objItem.SubItems.Add("")
        objItem.SubItems.Add("")
        objItem.SubItems.Add("")
        objItem.SubItems.Add("")
        objItem.Tag = p_strItemNo
        SetLineValue(objItem, p_fltCount, p_fltPrice, p_fltStock)
        Me.ListView1.Items.Add(objItem)
        Return objItem
    End Function

    ''' <summary>
    ''' Writes count, price, amount and stock on hand into a line. Example: 2.5 at 3.2 gives 8.00.
    ''' </summary>
    Private Sub SetLineValue(ByVal p_objItem As ListViewItem, ByVal p_fltCount As Double, ByVal p_fltPrice As Double, ByVal p_fltStock As Double)
        ' Price is rounded to 4 places before the amount is worked out, and the amount to 2.
        ' Example: 3 at 1.23456 keeps 1.2346 and shows 3.70.
        p_fltPrice = Math.Round(p_fltPrice, 4)
        p_objItem.SubItems(4).Text = Trim(p_fltCount.ToString)
        p_objItem.SubItems(5).Text = Trim(p_fltPrice.ToString)
        p_objItem.SubItems(6).Text = Math.Round(p_fltCount * p_fltPrice, 2).ToString("F2")
        p_objItem.SubItems(7).Text = Trim(p_fltStock.ToString)
    End Sub

    ''' <summary>
    ''' Renumbers every line from 1 and totals the count and amount cells as text, so the footer
    ''' follows whatever SetLineValue last wrote.
    ''' </summary>
    Private Sub RefreshTotal()
        Dim fltCount As Double = 0
        Dim fltValue As Double = 0
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Text = Trim((i + 1).ToString)
            fltCount = fltCount + main_ParamList.StringToDouble(Me.ListView1.Items(i).SubItems(4).Text)
            fltValue = fltValue + main_ParamList.StringToDouble(Me.ListView1.Items(i).SubItems(6).Text)
        Next
        Me.LabelT3.Text = "合计数量:" & Trim(fltCount.ToString) & "  金额:" & Math.Round(fltValue, 2).ToString("F2")
    End Sub

    ''' <summary>
    ''' Reads the quantity box: a number above zero, else 0 after a message.
    ''' </summary>
    Private Function GetInputCount() As Double
        Dim fltCount As Double = 0
        ' Text that is not numeric leaves 0 and falls into the message below.
        If IsNumeric(Trim(Me.TextBoxX5.Text)) Then fltCount = main_ParamList.StringToDouble(Me.TextBoxX5.Text)
        If fltCount <= 0 Then
            ShowTostMessage(Me, "请输入大于0的数量！", 1000, True)
            Me.TextBoxX5.Focus()
            Return 0
        End If
        Return fltCount
    End Function

    ''' <summary>
    ''' Average cost and stock on hand of an item in a warehouse, counting back what this note
    ''' already moves out of it.
    ''' </summary>
    Private Function GetLineStock(ByVal p_strItemNo As String, ByVal p_strStockName As String, ByRef p_fltStock As Double) As Double
        ' The return value is the average cost from GetItemAvgPrice, while p_fltStock receives the
        ' stock on hand. Other warehouses get no add-back, because this note moves nothing out of
        ' them.
        GetLineStock = GetItemAvgPrice(True, p_strItemNo, p_strStockName, p_fltStock)
        If p_strStockName = m_strOldOutStock AndAlso m_objOldCount.ContainsKey(p_strItemNo) Then p_fltStock = p_fltStock + m_objOldCount(p_strItemNo)
    End Function

    ''' <summary>
    ''' Checks a quantity against the stock on hand in the source warehouse and reprices the line
    ''' at its average cost. Returns False, after a message, when the stock does not cover it.
    ''' </summary>
    Private Function CheckLineStock(ByVal p_objItem As ListViewItem, ByVal p_fltCount As Double) As Boolean
        Dim fltStock As Double = 0
        Dim fltPrice As Double
        CheckLineStock = False
        ' Price and stock always come from the source warehouse now selected in ComboBox1.
        fltPrice = GetLineStock(CStr(p_objItem.Tag), Trim(Me.ComboBox1.Text), fltStock)
        ' This first write refreshes price and stock but keeps the line's old count, so a refused
        ' change still shows current stock and cost.
        SetLineValue(p_objItem, main_ParamList.StringToDouble(p_objItem.SubItems(4).Text), fltPrice, fltStock)
        ' Moving exactly the stock on hand passes: 5 of 5 is allowed, 6 of 5 is refused.
        If p_fltCount > fltStock Then
            ShowTostMessage(Me, p_objItem.SubItems(2).Text & " 库存不足！" & vbCrLf & vbCrLf & "当前库存：" & Trim(fltStock.ToString), 2000, True)
            Exit Function
        End If
        SetLineValue(p_objItem, p_fltCount, fltPrice, fltStock)
        Return True
    End Function

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim fltCount As Double
        If Trim(Me.ComboBox1.Text) = "" Then
            ShowTostMessage(Me, "请先选择原仓库！", 1000, True)
            Exit Sub
        End If
        ' The quantity is checked before the item picker opens, so a bad quantity stops the add
        ' early.
        fltCount = GetInputCount()
        If fltCount <= 0 Then Exit Sub
        Dim objfrmSel As New frmItemSelList
        Dim strItemNo As String = ""
        Dim strItemName As String = ""
        Dim strItemUnite As String = ""
        objfrmSel.m_blnIsStockFlag = True
        objfrmSel.ShowDialog()
        If objfrmSel.m_blnUpdateFlag = True Then
            strItemNo = Trim(objfrmSel.m_strItemNo)
            strItemName = Trim(objfrmSel.m_strItemName)
            strItemUnite = Trim(objfrmSel.m_strItemUnite)
        End If
        objfrmSel.Dispose()
        objfrmSel = Nothing
        If strItemNo.Length < 1 Then Exit Sub
        For Each objOld As ListViewItem In Me.ListView1.Items
            ' An item already listed is only selected; its quantity is not changed.
            If CStr(objOld.Tag) = strItemNo Then
                objOld.Selected = True
                ShowTostMessage(Me, strItemName & " 已经在单据中！", 1500, True)
                Exit Sub
            End If
        Next
        ' The line goes in with zeros and is removed again if its stock check fails, so only
        ' covered lines remain.
        Dim objItem As ListViewItem = AddLine(strItemNo, strItemName, strItemUnite, 0, 0, 0)
        If CheckLineStock(objItem, fltCount) = False Then
            Me.ListView1.Items.Remove(objItem)
        Else
            objItem.Selected = True
        End If
        RefreshTotal()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Dim fltCount As Double
        If Me.ListView1.SelectedItems.Count < 1 Then
            ShowTostMessage(Me, "请选择要修改的项目！", 1000, True)
            Exit Sub
        End If
        fltCount = GetInputCount()
        If fltCount <= 0 Then Exit Sub
        ' On failure the line keeps its old count with refreshed price and stock; the total is
        ' refreshed either way.
        CheckLineStock(Me.ListView1.SelectedItems(0), fltCount)
        RefreshTotal()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        If Me.ListView1.SelectedItems.Count < 1 Then
            ShowTostMessage(Me, "请选择要删除的项目！", 1000, True)
            Exit Sub
        End If
        ' Only the first selected line is removed.
        Me.ListView1.Items.Remove(Me.ListView1.SelectedItems(0))
        RefreshTotal()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If Me.ListView1.SelectedItems.Count > 0 Then
            ' Copies the line's count into the quantity box so an edit starts from its current
            ' value.
            Me.TextBoxX5.Text = Me.ListView1.SelectedItems(0).SubItems(4).Text
        End If
    End Sub

    ''' <summary>
    ''' Another source warehouse means other stock and average costs for every line.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo L0
        ' Skipped while Load fills the boxes and on read-only notes.
        If m_blnIsLoading Or m_blnReadOnly Then Exit Sub
        Dim fltStock As Double
        Dim fltPrice As Double
        For Each objItem As ListViewItem In Me.ListView1.Items
            fltStock = 0
            fltPrice = GetLineStock(CStr(objItem.Tag), Trim(Me.ComboBox1.Text), fltStock)
            ' Counts are kept and not checked against the new stock here; Button1_Click checks
            ' every line before saving.
            SetLineValue(objItem, main_ParamList.StringToDouble(objItem.SubItems(4).Text), fltPrice, fltStock)
        Next
        RefreshTotal()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes one stock bill and its lines. An empty p_strStockBillNo gets a new number of
    ''' p_intBillType (1 receipt, 2 issue) and a new header; an existing bill has its header updated
    ''' and its lines replaced.
    ''' </summary>
    Private Function SaveStockBill(ByRef p_strStockBillNo As String, ByVal p_intBillType As Integer, ByVal p_intTradeType As Integer, _
                                   ByVal p_strStockName As String, ByVal p_strOrderNo As String) As Boolean
        SaveStockBill = False
        ' Both stock bills belong to the department now selected, not the one the note was first
        ' made under.
        Dim lngDListNo As Long = main_ParamList.StringToLong(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        If p_strStockBillNo = "" Then
            Dim strNewNo As String = Trim(GetNewStockBillNo(p_intBillType))
            If strNewNo = "" Then Exit Function
            sqlstr = "INSERT INTO TCP_Stock_Bill(Bill_No,DListNo,StockName,CheckFlag,Trade_Type,OrderNo) VALUES(@p0,@p1,@p2,1,@p3,@p4)"
            ' The new header is written audited (CheckFlag 1), and the number goes back to the
            ' caller only after this insert succeeds.
            If RunCommSql(sqlstr, True, False, False, strNewNo, lngDListNo, p_strStockName, p_intTradeType, p_strOrderNo) = False Then Exit Function
            p_strStockBillNo = strNewNo
        Else
            sqlstr = "UPDATE TCP_Stock_Bill SET StockName=@p0,OrderNo=@p1 WHERE Bill_No=@p2"
            If RunCommSql(sqlstr, True, False, False, p_strStockName, p_strOrderNo, p_strStockBillNo) = False Then Exit Function
            ' Lines are deleted and written again from ListView1, so removed lines disappear and
            ' changed counts and prices replace the old ones.
            sqlstr = "DELETE FROM TCP_Stock_Bill_Item WHERE Bill_No=@p0"
            If RunCommSql(sqlstr, True, False, False, p_strStockBillNo) = False Then Exit Function
        End If
        For Each objItem As ListViewItem In Me.ListView1.Items
            Dim fltCount As Double = main_ParamList.StringToDouble(objItem.SubItems(4).Text)
            Dim fltCountIn As Double = 0
            Dim fltCountOut As Double = 0
            ' Trade type 3 puts the count in Item_CountOut and any other type puts it in
            ' Item_CountIn; the price comes from the line's rounded price cell.
            If p_intTradeType = 3 Then fltCountOut = fltCount Else fltCountIn = fltCount
            sqlstr = "INSERT INTO TCP_Stock_Bill_Item(Bill_No,Item_No,Item_Price,Item_CountIn,Item_CountOut) VALUES(@p0,@p1,@p2,@p3,@p4)"
            ' The first failed command returns False; statements already run are not undone here.
            If RunCommSql(sqlstr, True, False, False, p_strStockBillNo, CStr(objItem.Tag), _
                          main_ParamList.StringToDouble(objItem.SubItems(5).Text), fltCountIn, fltCountOut) = False Then Exit Function
        Next
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strOutStock As String = Trim(Me.ComboBox1.Text)
        Dim strInStock As String = Trim(Me.ComboBox2.Text)
        Dim strOrderNo As String = Trim(Me.TextBoxX1.Text)
        Dim fltCount As Double = 0
        Dim fltValue As Double = 0
        Dim ds As DataSet

        If m_blnReadOnly Then Exit Sub
        If strOutStock = "" Or strInStock = "" Then
            ShowTostMessage(Me, "请选择原仓库和新仓库！", 1000, True)
            Exit Sub
        End If
        If strOutStock = strInStock Then
            ShowTostMessage(Me, "原仓库和新仓库不能相同！", 1000, True)
            Exit Sub
        End If
        If Me.ListView1.Items.Count < 1 Then
            ShowTostMessage(Me, "请添加要移库的项目！", 1000, True)
            Exit Sub
        End If
        ' An empty order number passes only when m_blnStockBillCanNoOrderNo allows it; a changed
        ' one must not already exist as type 1 or type 2.
        If strOrderNo = "" Then
            If main_ParamList.m_blnStockBillCanNoOrderNo = False Then
                ShowTostMessage(Me, "请输入原始单号！", 1000, True)
                Me.TextBoxX1.Focus()
                Exit Sub
            End If
        ElseIf strOrderNo <> m_strOldOrderNo Then
            If GetOrderNoTempHaveDB(strOrderNo, 1, True) Or GetOrderNoTempHaveDB(strOrderNo, 2, True) Then
                ShowTostMessage(Me, "原始单号 " & strOrderNo & " 已经存在！", 1500, True)
                Me.TextBoxX1.Focus()
                Exit Sub
            End If
        End If
        ' Stock may have changed since a line was added, so every line is checked again.
        For Each objItem As ListViewItem In Me.ListView1.Items
            If CheckLineStock(objItem, main_ParamList.StringToDouble(objItem.SubItems(4).Text)) = False Then
                objItem.Selected = True
                RefreshTotal()
                Exit Sub
            End If
            ' Totals are taken after CheckLineStock has rewritten count, price and amount from
            ' current stock.
            fltCount = fltCount + main_ParamList.StringToDouble(objItem.SubItems(4).Text)
            fltValue = fltValue + main_ParamList.StringToDouble(objItem.SubItems(6).Text)
        Next
        RefreshTotal()
        fltValue = Math.Round(fltValue, 2)

        ' Disabled so a second click cannot save twice; each failure path below turns it back on.
        Me.Button1.Enabled = False
        Dim strNewNo As String = ""
        If m_blnNewFlag = True Then
            ' The note number (type 3) is taken before any stock bill is written, so failing here
            ' writes nothing.
            strNewNo = Trim(GetNewStockBillNo(3))
            If strNewNo = "" Then
                ShowTostMessage(Me, "取移库单号失败！", 1500, True)
                Me.Button1.Enabled = True
                Exit Sub
            End If
        Else
            ' A note audited meanwhile is not changed.
            sqlstr = "SELECT COUNT(Bill_No) AS BillCount FROM TCP_MoveTo_Bill WHERE Bill_No=@p0 AND Check_Flag>0"
            ds = GetDateSet(sqlstr, True, False, Trim(m_strBillNo))
            If ds Is Nothing Then
                Me.Button1.Enabled = True
                Exit Sub
            End If
            For Each objRow As DataRow In ds.Tables(0).Rows
                If CInt(objRow("BillCount")) > 0 Then
                    ds.Dispose()
                    MsgBox("该单据已审核，不能修改！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            Next
            ds.Dispose()
        End If

        ' Issue bill first (type 2, trade type 3), then receipt (type 1, trade type 2); OrElse
        ' skips the receipt when the issue fails. For a new note both numbers are empty, so new
        ' bills are made and their numbers land in the fields used below.
        If SaveStockBill(m_strOutBillNo, 2, 3, strOutStock, strOrderNo) = False OrElse _
           SaveStockBill(m_strInBillNo, 1, 2, strInStock, strOrderNo) = False Then
            ShowTostMessage(Me, "保存库存单据失败！", 1500, True)
            Me.Button1.Enabled = True
            Exit Sub
        End If

        If m_blnNewFlag = True Then
            ' The note is inserted unaudited (Check_Flag 0) with the server's date, the total
            ' count and the amount rounded to 2 places.
            sqlstr = "INSERT INTO TCP_MoveTo_Bill(Bill_No,DListNo,Trade_Date,Trade_Man,Check_Flag,Item_Count,Item_Value,OutStock_Name,OutBill_No," & _
                     "InStock_Name,InBill_No,OutDepart_Name,OutReci_Man,Remarks) VALUES(@p0,@p1,@p2,@p3,0,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12)"
            If RunCommSql(sqlstr, True, False, False, strNewNo, main_ParamList.StringToLong(main_ParamList.m_SelDepartName.m_strSelDepartListNo), _
                          GetServerDate(), Trim(main_ParamList.m_strUserName), fltCount, fltValue, strOutStock, m_strOutBillNo, _
                          strInStock, m_strInBillNo, Trim(Me.TextBoxX2.Text), Trim(Me.TextBoxX3.Text), Trim(Me.TextBoxX4.Text)) = False Then
                Me.Button1.Enabled = True
                Exit Sub
            End If
            m_strBillNo = strNewNo
            ' From here on a further save would update this note rather than insert another.
            m_blnNewFlag = False
            WriteUsedInform("移库单新增:单号:" & m_strBillNo & "," & strOutStock & "->" & strInStock)
        Else
            sqlstr = "UPDATE TCP_MoveTo_Bill SET Item_Count=@p0,Item_Value=@p1,OutStock_Name=@p2,OutBill_No=@p3,InStock_Name=@p4,InBill_No=@p5," & _
                     "OutDepart_Name=@p6,OutReci_Man=@p7,Remarks=@p8 WHERE Bill_No=@p9 AND (Check_Flag=0 OR Check_Flag IS NULL)"
            If RunCommSql(sqlstr, True, False, False, fltCount, fltValue, strOutStock, m_strOutBillNo, strInStock, m_strInBillNo, _
                          Trim(Me.TextBoxX2.Text), Trim(Me.TextBoxX3.Text), Trim(Me.TextBoxX4.Text), Trim(m_strBillNo)) = False Then
                Me.Button1.Enabled = True
                Exit Sub
            End If
            WriteUsedInform("移库单修改:单号:" & Trim(m_strBillNo) & "," & strOutStock & "->" & strInStock)
        End If
        ' Keeps the saved order number, so the duplicate test skips it next time.
        m_strOldOrderNo = strOrderNo
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Me.Button1.Enabled = True
        ' Any runtime error is shown to the user and the save button comes back.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub TextBoxX5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter changes the selected line's quantity, or adds a new item when none is
            ' selected; both need their buttons enabled, so a read-only note ignores it.
            If Me.ListView1.SelectedItems.Count > 0 Then
                If Me.ButtonX2.Enabled Then ButtonX2_Click(sender, e)
            ElseIf Me.ButtonX1.Enabled Then
                ButtonX1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' Read-only notes put focus on the close button; editable ones start at the source
        ' warehouse.
        If m_blnReadOnly Then
            Me.Button2.Focus()
        Else
            Me.ComboBox1.Focus()
        End If
    End Sub
End Class
