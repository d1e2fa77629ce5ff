Imports TDepartPos.mdlPublic

''' <summary>
''' Table board and bill editor. Uses the 大厅 tables A01-A06 only: A01 for the
''' board test, A02 and A03 for bills that several tests add their own lines to, A04 for clearing a
''' table and as the move source, A05 as the move target, A06 merged into A02's bill; the bill-less
''' table test borrows a free one of them and leaves it free.
''' </summary>
Public Class BillTests

    ' ---- helpers -----------------------------------------------------------------------------

    ''' <summary>The open bill of a table: opened with TCP_SaveBillMain when the table is free.</summary>
    Private Shared Function OpenBill(ByVal p_strTableNo As String) As String
        ' TCP_SaveBillMain returns the new bill number when it opens a bill. A result of ten
        ' characters or fewer is taken to mean no bill was opened, and the table's newest open
        ' bill (BillState 1, DListNo 1) is read instead. That way tests that use the same table
        ' also share its bill. @p0 is bound to the first argument after the SQL text.
        Dim p_strBill = CStr(Scalar("CALL TCP_SaveBillMain(1,@p0,'管理员','午市',2,'','','',0,'','','')", p_strTableNo))
        If p_strBill.Length > 10 Then Return p_strBill
        Return CStr(Scalar("SELECT Bill_No FROM TCP_Bill_Inform WHERE TableNo=@p0 AND DListNo=1 AND BillState=1 ORDER BY Bill_No DESC", p_strTableNo))
    End Function

    ''' <summary>Orders a dish on the bill (PrintFlag 0, not yet sent) and returns its line number.</summary>
    Private Shared Function AddLine(ByVal p_strBill As String, ByVal p_strItemNo As String, ByVal p_fltCount As Double) As Integer
        ' The line is saved at the dish's menu price read here, so later value checks can be
        ' worked from that price.
        Dim p_fltPrice = CDbl(Scalar("SELECT ItemPrice FROM TCP_Item_List WHERE ItemNo=@p0", p_strItemNo))
        ' The procedure answers "1" when the line is saved; any other answer fails the calling
        ' test at once, before the editor is opened.
        Assert.Equal("1", CStr(Scalar("CALL TCP_SaveBillItem(@p0,@p1,@p2,@p3,100,0,'管理员','')", p_strBill, p_strItemNo, p_fltPrice, p_fltCount)))
        ' The newest ListNo on the bill is taken as the line just added. This holds only while
        ' ListNo grows with every insert.
        Return CInt(Scalar("SELECT MAX(ListNo) FROM TCP_Bill_Item WHERE Bill_No=@p0", p_strBill))
    End Function

    ''' <summary>The bill editor as ShowBillEdit makes it for an occupied table, shown modeless.</summary>
    Private Shared Function Editor(ByVal p_strBill As String, ByVal p_strTableNo As String) As frmBillEdit
        ' The form is built, its fields set and shown inside the Ui.Run callback, and then
        ' returned to the test thread for later calls.
        Dim p_frm As frmBillEdit = Nothing
        Ui.Run(Sub()
                   p_frm = New frmBillEdit
                   ' m_blnIsNewFlag False together with the bill and table number is how the test
                   ' asks for an occupied table's editor rather than a new bill. TableName is left
                   ' empty.
                   p_frm.m_blnIsNewFlag = False
                   p_frm.m_strBillNo = p_strBill
                   p_frm.m_strTableNo = p_strTableNo
                   p_frm.m_strTableName = ""
                   p_frm.Show()
                   Ui.Pump(400)
               End Sub)
        Return p_frm
    End Function

    ''' <summary>Clicks a line of the bill as the cashier does; the line edit panel opens.</summary>
    Private Shared Sub ClickLine(ByVal p_frm As frmBillEdit, ByVal p_intListNo As Integer)
        ' The tile is the visible BillItem whose m_strListNo equals the line number as text. First
        ' throws when no such tile is shown, which fails the test.
        Dim p_tile = p_frm.BillView1.ViewPanel.Controls.Cast(Of BillItem)().First(Function(b) b.Visible AndAlso b.m_strListNo = CStr(p_intListNo))
        ' The mouse-down goes before the click, in the order a real left click produces them.
        Ui.Raise(p_tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Ui.Raise(p_tile, "OnClick")
    End Sub

    ''' <summary>
    ''' Opens the table board modeless, so the test can drive it and must close it itself.
    ''' </summary>
    Private Shared Function Board() As frmBillView
        Dim p_board As frmBillView = Nothing
        Ui.Run(Sub()
                   p_board = New frmBillView
                   p_board.Show()
                   Ui.Pump(300)
               End Sub)
        Return p_board
    End Function

    ''' <summary>
    ''' Raises the same event pair as ClickLine, on a table tile. It is called directly when the
    ''' click opens no modal dialog, and through ClickTileFor when it does.
    ''' </summary>
    Private Shared Sub ClickTile(ByVal p_board As frmBillView, ByVal p_strTableNo As String)
        Dim p_tile = Tile(p_board, p_strTableNo)
        Ui.Raise(p_tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Ui.Raise(p_tile, "OnClick")
    End Sub

    ''' <summary>
    ''' Matches the visible TableSuit whose m_strRoomNo is the table number. First throws when the
    ''' table is not on the board.
    ''' </summary>
    Private Shared Function Tile(ByVal p_board As frmBillView, ByVal p_strTableNo As String) As TableSuit
        Return p_board.TableView1.ViewPanel.Controls.Cast(Of TableSuit)().First(Function(t) t.Visible AndAlso t.m_strRoomNo = p_strTableNo)
    End Function

    ''' <summary>
    ''' Shared between the posted click on the UI thread, which sets it, and ClickDone on the test
    ''' thread, which polls it.
    ''' </summary>
    Private Shared m_blnClickDone As Boolean

    ''' <summary>Clicks a table on the board and returns the dialog it opens (left open for the test;
    ''' ClickDone waits for the click to finish once the test has closed it).</summary>
    Private Shared Function ClickTileFor(Of T As Form)(ByVal p_board As frmBillView, ByVal p_strTableNo As String) As T
        ' Cleared before each click so that ClickDone cannot see the flag left over from an
        ' earlier click.
        m_blnClickDone = False
        ' The click is posted with BeginInvoke instead of being run directly. A modal dialog the
        ' click opens then does not block this call, and the test thread can go on to find and
        ' drive the dialog.
        Ui.Run(Sub() p_board.BeginInvoke(New MethodInvoker(Sub()
                                                               ClickTile(p_board, p_strTableNo)
                                                               ' Reached only after ClickTile returns, that is
                                                               ' after any modal dialog the click opened has been
                                                               ' closed.
                                                               m_blnClickDone = True
                                                           End Sub)))
        ' The dialog returned is still open; the test drives it and then calls ClickDone.
        Return WaitFor(Of T)()
    End Function

    Private Shared Sub ClickDone()
        ' Polls up to 100 times at 100 ms, about ten seconds, before giving up.
        For p_intI = 1 To 100
            If m_blnClickDone Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
        ' Reached only when the flag never became True, so this assertion always fails and reports
        ' the hang.
        Assert.True(m_blnClickDone)
    End Sub

    ''' <summary>Waits for a modal form to be shown and ready (its one-shot start timers run).</summary>
    Private Shared Function WaitFor(Of T As Form)() As T
        ' Polls for the first visible open form of type T, up to 100 times 100 ms. Invisible
        ' instances are skipped so that a form closed earlier but not yet disposed is not picked
        ' up.
        Dim p_frm As T = Nothing
        For p_intI = 1 To 100
            Ui.Run(Sub() p_frm = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
            If p_frm IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Fails when no such form appeared within about ten seconds.
        Assert.NotNull(p_frm)
        Ui.Run(Sub() Ui.Pump(400))
        Return p_frm
    End Function

    ''' <summary>
    ''' Looks the line up by ListNo alone, across all bills, so ListNo has to be unique in
    ''' TCP_Bill_Item. Rows(0) throws when the line is gone.
    ''' </summary>
    Private Shared Function Row(ByVal p_intListNo As Integer) As DataRow
        Return Query("SELECT * FROM TCP_Bill_Item WHERE ListNo=@p0", p_intListNo).Rows(0)
    End Function

    Private Shared Function Toasts() As String
        ' The shared Messages collection is locked while it is read, so that a message added
        ' during the join does not break the enumeration.
        SyncLock DevComponents.DotNetBar.ToastNotification.Messages
            ' The messages are joined with "|" so a test can check for one text with a substring
            ' Assert.Contains.
            Return String.Join("|", DevComponents.DotNetBar.ToastNotification.Messages)
        End SyncLock
    End Function

    ' ---- table board and ordering ---------------------------------------------------------------

    <Fact>
    Public Sub BoardOpensAFreeTableAndSavesDishesForTheKitchen()
        Assert.True(SignIn())
        ' The colours are read by state name from the database, so the test holds whatever colours
        ' the states are configured with.
        Dim p_intIdle = CInt(Scalar("SELECT State_Color FROM TCP_Table_State WHERE State_Name='空闲'"))
        Dim p_intUsed = CInt(Scalar("SELECT State_Color FROM TCP_Table_State WHERE State_Name='使用'"))
        Dim p_board = Board()
        Dim p_intColorBefore, p_intColorAfter As Integer
        ' The tile colour is taken before the click, while A01 is expected to be free.
        Ui.Run(Sub() p_intColorBefore = Tile(p_board, "A01").BackColor.ToArgb())
        ' The click opens the bill editor as a modal dialog; it stays open until ButtonM1 below.
        Dim p_edit = ClickTileFor(Of frmBillEdit)(p_board, "A01")
        Ui.Run(Sub()
                   p_edit.ButtonA1.PerformClick()
                   ' by type, by quick code, and an off-menu dish
                   p_edit.ItemView1.PanelType.Controls.OfType(Of DevComponents.DotNetBar.ButtonX)().First(Function(b) b.Text = "热菜").PerformClick()
                   ' Picking the type button first lists its dishes, so the 0201 tile can be found
                   ' among the visible ItemSuit tiles.
                   Dim p_dish = p_edit.ItemView1.ViewPanel.Controls.Cast(Of ItemSuit)().First(Function(s) s.Visible AndAlso s.m_strItemNo = "0201")
                   Ui.Raise(p_dish, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   ' The quick code YXRS followed by Enter is expected to order 0202, as the line
                   ' list checked below shows.
                   p_edit.ItemView1.TextBox1.Text = "YXRS"
                   Ui.Raise(p_edit.ItemView1.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   ' The off-menu dish is given the name 酸辣汤 and price 12. Its type 热菜 is picked
                   ' in a nested list dialog.
                   Ui.OnDialog(Of frmBillOrderTemp)(Sub(t)
                                                        t.TextBox1.Text = "酸辣汤"
                                                        t.TextBox4.Text = "12"
                                                        Ui.OnDialog(Of frmItemTypeSelList)(Sub(l)
                                                                                               l.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "热菜").Selected = True
                                                                                               l.Button2.PerformClick()
                                                                                           End Sub)
                                                        ' Button3 and Button1 are posted with BeginInvoke,
                                                        ' so they run on the dialog's message loop after
                                                        ' this handler has returned.
                                                        t.BeginInvoke(New MethodInvoker(Sub()
                                                                                            t.Button3.PerformClick()
                                                                                            t.Button1.PerformClick()
                                                                                        End Sub))
                                                    End Sub)
                   p_edit.ItemView1.ButtonL.PerformClick()
                   p_edit.ButtonB1.PerformClick()
                   p_edit.ButtonM1.PerformClick()
               End Sub)
        ' Waits for the board click that opened the editor; it returns once ButtonM1 has closed
        ' the editor.
        ClickDone()
        ' The tile colour after saving is expected to be the in-use colour.
        Ui.Run(Sub() p_intColorAfter = Tile(p_board, "A01").BackColor.ToArgb())
        ' A second click on the now occupied table is expected to reopen the saved bill in the
        ' editor.
        p_edit = ClickTileFor(Of frmBillEdit)(p_board, "A01")
        Dim p_strReopenedNo As String = "", p_intReopenedLines As Integer
        Ui.Run(Sub()
                   p_strReopenedNo = p_edit.LabelB1.Text
                   p_intReopenedLines = p_edit.ListView1.Items.Count
                   p_edit.ButtonM1.PerformClick()
               End Sub)
        ClickDone()
        Ui.Run(Sub() p_board.Close())
        ' A01 is expected to have exactly one open bill (BillState 1) after the save.
        Dim p_strBill = CStr(Scalar("SELECT Bill_No FROM TCP_Bill_Inform WHERE TableNo='A01' AND BillState=1"))
        Dim p_lines = Query("SELECT ItemNo,ItemName,ItemSpell,ItemPrice,PrintFlag FROM TCP_Bill_Item WHERE Bill_No=@p0 ORDER BY ItemNo", p_strBill)
        Assert.Equal(p_intIdle, p_intColorBefore)
        Assert.Equal(p_intUsed, p_intColorAfter)
        ' Ordering by ItemNo puts the off-menu dish first. It is stored as 00000 with the spell
        ' SLT, and the two menu dishes keep their menu prices of 38.00 and 32.00.
        Assert.Equal({"00000|酸辣汤|SLT|12.00", "0201|宫保鸡丁|GBJD|38.00", "0202|鱼香肉丝|YXRS|32.00"},
                     p_lines.Rows.Cast(Of DataRow)().Select(Function(r) r("ItemNo") & "|" & r("ItemName") & "|" & r("ItemSpell") & "|" & r("ItemPrice")).ToArray())
        ' Every saved line is expected to have PrintFlag 2. AddLine's lines start at 0, and a held
        ' line is 1 in a later test.
        Assert.All(p_lines.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(2, CInt(r("PrintFlag"))))
        Assert.Equal(1, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='A01'")))
        ' All three lines are expected to be queued for kitchen printing and still unprinted
        ' (PrintState 0).
        Assert.Equal(3L, CLng(Scalar("SELECT COUNT(DISTINCT IListNo) FROM TCP_Product_Print_List WHERE Bill_No=@p0 AND PrintState=0", p_strBill)))
        ' The reopened editor shows the bill number with a "No." prefix and all three lines.
        Assert.Equal("No." & p_strBill, p_strReopenedNo)
        Assert.Equal(3, p_intReopenedLines)
    End Sub

    <Fact>
    Public Sub SoldOutDishIsRefused()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A02")
        ' The count left before the test is kept, so the final check can show that nothing was
        ' deducted.
        Dim p_fltLeft = CDbl(Scalar("SELECT SellClearCount FROM TCP_Item_List WHERE ItemNo='0203'"))
        Dim p_edit = Editor(p_strBill, "A02")
        Ui.Run(Sub()
                   ' one more 红烧肉 than is left
                   For p_intI = 0 To CInt(Math.Ceiling(p_fltLeft))
                       Dim p_dish = p_edit.ItemView1.ViewPanel.Controls.Cast(Of ItemSuit)().First(Function(s) s.Visible AndAlso s.m_strItemNo = "0203")
                       Ui.Raise(p_dish, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   Next
                   p_edit.ButtonB1.PerformClick()
                   p_edit.Close()
               End Sub)
        ' Saving is expected to be refused for the whole order, with the dish named in the message
        ' as ItemNo|name.
        Assert.Contains(Ui.Messages, Function(m) m.Contains("0203|红烧肉 已沽清不能保存点单"))
        ' No line for 0203 is expected on the bill, and the sold-out count must be unchanged.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo='0203'", p_strBill)))
        Assert.Equal(p_fltLeft, CDbl(Scalar("SELECT SellClearCount FROM TCP_Item_List WHERE ItemNo='0203'")))
    End Sub

    <Fact>
    Public Sub WeighedDishTakesItsConfirmedWeight()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0204", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmItemLiftSetOk)(Sub(f)
                                                        ' The confirmed weight of 1.5 replaces the count of
                                                        ' 1 that AddLine saved.
                                                        f.TextBoxX1.Text = "1.5"
                                                        f.Button1.PerformClick()
                                                    End Sub)
                   p_edit.BillItemEdit1.ButtonM4.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_row = Row(p_intLine)
        ' ItemLift 2 marks the weight as confirmed. The value 102 is 1.5 times the dish's price,
        ' so the check assumes a price of 68.00.
        Assert.Equal(2, CInt(p_row("ItemLift")))
        Assert.Equal(1.5D, CDec(p_row("ItemCount")))
        Assert.Equal(102D, CDec(p_row("ItemValue")))
    End Sub

    ' ---- work on an open bill ---------------------------------------------------------------------

    <Fact>
    Public Sub QuantityChangeOfAnUnsentLineIsSaved()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0202", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Dim p_strShown As String = ""
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   ' The quantity is typed into the line edit panel and saved with Button6.
                   p_edit.BillItemEdit1.TextBoxT2.Text = "3"
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   ' The editor's list row is found by its Tag, which holds the ListNo; column 4
                   ' shows the quantity.
                   p_strShown = p_edit.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = CStr(p_intLine)).SubItems(4).Text
                   p_edit.Close()
               End Sub)
        Assert.Equal("3", p_strShown)
        Assert.Equal(3D, CDec(Row(p_intLine)("ItemCount")))
        ' 3 portions at 0202's price of 32.00 give 96.00.
        Assert.Equal(96D, CDec(Row(p_intLine)("ItemValue")))
    End Sub

    <Fact>
    Public Sub QuantityChangeIsRefusedForASentLineAndBeyondTheSoldOutCount()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intSent = AddLine(p_strBill, "0202", 1)
        ' Sending the bill to print marks the 0202 line as sent before the editor opens. The 0203
        ' line added afterwards stays unsent.
        Exec("CALL TCP_BillSendToPrint(@p0)", p_strBill)
        Dim p_intLimited = AddLine(p_strBill, "0203", 1)
        Dim p_fltLeft = CDbl(Scalar("SELECT SellClearCount FROM TCP_Item_List WHERE ItemNo='0203'"))
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intSent)
                   ' A quantity change on a sent line is expected to be refused, with a toast
                   ' saying that only the price may be saved.
                   p_edit.BillItemEdit1.TextBoxT2.Text = "2"
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   ClickLine(p_edit, p_intLimited)
                   ' Two more than the sold-out count is left, for example 7 when 5 are left, so
                   ' the change has to be refused.
                   p_edit.BillItemEdit1.TextBoxT2.Text = CStr(p_fltLeft + 2)
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   p_edit.Close()
               End Sub)
        Assert.Contains("该项目已出品，只能保存价格！", Toasts())
        Assert.Contains("项目已沽清，不能调整数量！", Toasts())
        ' Both refused lines keep their count of 1, and the sold-out count is not touched.
        Assert.Equal(1D, CDec(Row(p_intSent)("ItemCount")))
        Assert.Equal(1D, CDec(Row(p_intLimited)("ItemCount")))
        Assert.Equal(p_fltLeft, CDbl(Scalar("SELECT SellClearCount FROM TCP_Item_List WHERE ItemNo='0203'")))
    End Sub

    <Fact>
    Public Sub PartOfASentLineIsReturnedWithItsReason()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0201", 3)
        Exec("CALL TCP_BillSendToPrint(@p0)", p_strBill)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmItemDelete)(Sub(f)
                                                     ' One of the three sent portions is returned, with
                                                     ' the reason 上菜太慢 checked.
                                                     f.TextBox2.Text = "1"
                                                     f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "上菜太慢").Checked = True
                                                     f.Button1.PerformClick()
                                                 End Sub)
                   p_edit.BillItemEdit1.Button3.PerformClick()
                   p_edit.Close()
               End Sub)
        ' The newest delete log row for 0201 on this bill is the one this test wrote. Older tests
        ' on the shared A03 bill may have logged earlier ones.
        Dim p_log = Query("SELECT ItemCount,DelCount,DelTyp,DelRemarks FROM TCP_Item_Delete_List WHERE Bill_No=@p0 AND ItemNo='0201' ORDER BY ListNo DESC", p_strBill).Rows(0)
        ' The log keeps the line's count of 3, the returned 1, the type 1 and the reason. Counts
        ' are formatted with three decimals.
        Assert.Equal("3.000|1.000|1|上菜太慢", p_log("ItemCount") & "|" & p_log("DelCount") & "|" & p_log("DelTyp") & "|" & p_log("DelRemarks"))
        ' The original line keeps its count; the return is booked as a separate line.
        Assert.Equal(3D, CDec(Row(p_intLine)("ItemCount")))
        Dim p_back = Query("SELECT ItemCount,ItemValue,PrintFlag FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo='0201' AND ListNo>@p1", p_strBill, p_intLine).Rows(0)
        ' The return line has a higher ListNo than the original line. Its count is -1 and its
        ' value -38.00, that is -1 times 38.00. PrintFlag 0 leaves it to be sent to the kitchen.
        Assert.Equal("-1.000|-38.00|0", p_back("ItemCount") & "|" & p_back("ItemValue") & "|" & p_back("PrintFlag"))
    End Sub

    <Fact>
    Public Sub LineIsMadeFreeWithItsReason()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0101", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmSendPrintMsg)(Sub(f)
                                                       ' The free reason is checked in the dialog before
                                                       ' ButtonM1 marks the line free and Button6 saves it.
                                                       f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "老顾客赠送").Checked = True
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   p_edit.BillItemEdit1.ButtonM1.PerformClick()
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_row = Row(p_intLine)
        ' The 18.00 menu price moves to FreePrice, and price and value drop to 0.00.
        Assert.Equal("0.00|0.00|18.00", p_row("ItemPrice") & "|" & p_row("ItemValue") & "|" & p_row("FreePrice"))
        ' The newest free log row for 0101 on this bill holds the checked reason.
        Assert.Equal("老顾客赠送", CStr(Scalar("SELECT Remarks FROM TCP_Item_Free_List WHERE Bill_No=@p0 AND ItemNo='0101' ORDER BY ListNo DESC", p_strBill)))
    End Sub

    <Fact>
    Public Sub DishFreedBeforeSavingIsLoggedAtItsPrice()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   Dim p_dish = p_edit.ItemView1.ViewPanel.Controls.Cast(Of ItemSuit)().First(Function(s) s.Visible AndAlso s.m_strItemNo = "0102")
                   Ui.Raise(p_dish, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   ' A dish ordered but not yet saved shows as a tile with ListNo "0".
                   Dim p_line = p_edit.BillView1.ViewPanel.Controls.Cast(Of BillItem)().First(Function(b) b.Visible AndAlso b.m_strListNo = "0")
                   Ui.Raise(p_line, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   Ui.Raise(p_line, "OnClick")
                   Ui.OnDialog(Of frmSendPrintMsg)(Sub(f)
                                                       f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "上菜慢补偿").Checked = True
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   p_edit.BillItemEdit1.ButtonM1.PerformClick()
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   p_edit.ButtonB1.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_row = Query("SELECT ItemPrice,FreePrice FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo='0102' ORDER BY ListNo DESC", p_strBill).Rows(0)
        ' The line is freed before the first save, and still saved with price 0.00 and FreePrice
        ' 16.00.
        Assert.Equal("0.00|16.00", p_row("ItemPrice") & "|" & p_row("FreePrice"))
        ' The free log records the menu price of 16.00, not the zero line price, together with the
        ' reason.
        Assert.Equal("16.00|上菜慢补偿", Scalar("SELECT CONCAT(ItemPrice,'|',Remarks) FROM TCP_Item_Free_List WHERE Bill_No=@p0 AND ItemNo='0102' ORDER BY ListNo DESC", p_strBill))
    End Sub

    <Fact>
    Public Sub HeldLineStaysOutOfTheKitchenUntilFired()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0402", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Dim p_intHeld, p_intQueuedWhileHeld As Integer
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   ' Button4 holds the line before ButtonB6 sends the bill.
                   p_edit.BillItemEdit1.Button4.PerformClick()
                   p_edit.ButtonB6.PerformClick()
               End Sub)
        ' Both values are read after the first send, while the line is held: PrintFlag 1 and no
        ' print rows.
        p_intHeld = CInt(Row(p_intLine)("PrintFlag"))
        p_intQueuedWhileHeld = CInt(Scalar("SELECT COUNT(*) FROM TCP_Product_Print_List WHERE IListNo=@p0", p_intLine))
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   ' Button5 releases the hold, and the second ButtonB6 send is expected to queue
                   ' the line.
                   p_edit.BillItemEdit1.Button5.PerformClick()
                   p_edit.ButtonB6.PerformClick()
                   p_edit.Close()
               End Sub)
        Assert.Equal(1, p_intHeld)
        Assert.Equal(0, p_intQueuedWhileHeld)
        ' A released and sent line ends with PrintFlag 2, like the lines saved in the board test.
        Assert.Equal(2, CInt(Row(p_intLine)("PrintFlag")))
        Assert.True(CInt(Scalar("SELECT COUNT(*) FROM TCP_Product_Print_List WHERE IListNo=@p0", p_intLine)) > 0)
    End Sub

    <Fact>
    Public Sub StoppingATimedLineChargesItsTime()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0501", 1)
        ' the games room has been in use for 200 minutes: 60.00 for 120, then 3 x 15.00 per 30
        Exec("UPDATE TCP_Bill_Item SET TradeTime=DATE_SUB(NOW(), INTERVAL 200 MINUTE) WHERE ListNo=@p0", p_intLine)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   ' ButtonM5 stops the timed line and charges it for the 200 minutes set above.
                   p_edit.BillItemEdit1.ButtonM5.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_row = Row(p_intLine)
        ' TimeFlag 2 marks the line as stopped. The price of 105.00 is 60.00 plus 3 x 15.00.
        Assert.Equal(2, CInt(p_row("TimeFlag")))
        Assert.Equal(105D, CDec(p_row("ItemPrice")))
        ' The value is the price at the line's rate, rounded to cents; for example 105.00 at a
        ' rate of 100 is 105.00.
        Assert.Equal(Math.Round(105D * CDec(p_row("ItemRate")) / 100D, 2), CDec(p_row("ItemValue")))
        ' 200 minutes is shown in the remarks as 3 hours and 20 minutes.
        Assert.Contains("历时：3 小时,20 分钟", CStr(p_row("Remarks")))
    End Sub

    <Fact>
    Public Sub DiscountSchemeRatesTheLinesByType()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A02")
        Dim p_intFood = AddLine(p_strBill, "0201", 1)
        Dim p_intDrink = AddLine(p_strBill, "0301", 2)
        Dim p_edit = Editor(p_strBill, "A02")
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmBillSetRate)(Sub(f)
                                                      ' the schemes are listed by the form's start timer
                                                      Ui.Pump(300)
                                                      f.ListView2.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "会员九折").Selected = True
                                                      f.Button3.PerformClick()
                                                  End Sub)
                   p_edit.ButtonB4.PerformClick()
                   p_edit.Close()
               End Sub)
        ' The food line is rated at 90: 38.00 x 0.90 = 34.20.
        Assert.Equal("90.00|34.20", Row(p_intFood)("ItemRate") & "|" & Row(p_intFood)("ItemValue"))
        ' The drink line keeps rate 100 under this scheme. Its two portions are worth 12.00 in
        ' all.
        Assert.Equal("100.00|12.00", Row(p_intDrink)("ItemRate") & "|" & Row(p_intDrink)("ItemValue"))
        ' A scheme rates the lines only, so the bill's own RateVal stays 100.
        Assert.Equal(100D, CDec(Scalar("SELECT RateVal FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
    End Sub

    <Fact>
    Public Sub WholeBillRateRatesTheDiscountableLines()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A02")
        Dim p_intFood = AddLine(p_strBill, "0201", 1)
        Dim p_intBeer = AddLine(p_strBill, "0302", 1)
        Dim p_edit = Editor(p_strBill, "A02")
        Dim p_strShown As String = ""
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmBillSetRate)(Sub(f)
                                                      ' The text 85折 is expected to become a whole-bill
                                                      ' rate of 85, shown in TextBoxC3 and saved as
                                                      ' RateVal.
                                                      f.ComboBox1.Text = "85折"
                                                      f.Button1.PerformClick()
                                                  End Sub)
                   p_edit.ButtonB4.PerformClick()
                   p_strShown = p_edit.TextBoxC3.Text
                   p_edit.Close()
               End Sub)
        Assert.Equal("85", p_strShown)
        Assert.Equal(85D, CDec(Scalar("SELECT RateVal FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
        ' The food line is rated at 85: 38.00 x 0.85 = 32.30.
        Assert.Equal("85.00|32.30", Row(p_intFood)("ItemRate") & "|" & Row(p_intFood)("ItemValue"))
        ' The beer keeps rate 100 and its 10.00 value; only discountable lines take the bill rate.
        Assert.Equal("100.00|10.00", Row(p_intBeer)("ItemRate") & "|" & Row(p_intBeer)("ItemValue"))
    End Sub

    <Fact>
    Public Sub SetMealIsOrderedAsItsLines()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A02")
        ' The highest ListNo across all bills is taken before ordering, so only lines inserted by
        ' this test are read back afterwards.
        Dim p_intLast = CInt(Scalar("SELECT IFNULL(MAX(ListNo),0) FROM TCP_Bill_Item"))
        Dim p_edit = Editor(p_strBill, "A02")
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmPackageOrder)(Sub(f)
                                                       f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "0202").Checked = True
                                                       ' 0202 is checked and the set meal is ordered twice,
                                                       ' so each component is doubled.
                                                       f.TextBox1.Text = "2"
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   p_edit.ItemView1.ButtonP.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_lines = Query("SELECT ListNo,ItemNo,ItemCount,PackageListNo FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ListNo>@p1 ORDER BY ListNo", p_strBill, p_intLast)
        ' The first inserted line anchors the set meal; every line of it carries the anchor's
        ' ListNo in PackageListNo.
        Dim p_intAnchor = CInt(p_lines.Rows(0)("ListNo"))
        ' Per meal the lines are one 0201, one 0101, two 0301 and one 0202; times two gives the
        ' counts shown.
        Assert.Equal({"0201|2.000", "0101|2.000", "0301|4.000", "0202|2.000"},
                     p_lines.Rows.Cast(Of DataRow)().Select(Function(r) r("ItemNo") & "|" & r("ItemCount")).ToArray())
        Assert.All(p_lines.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(p_intAnchor, CInt(r("PackageListNo"))))
    End Sub

    <Fact>
    Public Sub ReprintRequeuesTheSentSlips()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0102", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        ' ButtonB6 sends the line, which queues its kitchen slips.
        Ui.Run(Sub() p_edit.ButtonB6.PerformClick())
        ' the kitchen printed them
        Exec("UPDATE TCP_Product_Print_List SET PrintState=1 WHERE IListNo=@p0", p_intLine)
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmBillEditPrintBD)(Sub(f) f.Button3.PerformClick())
                   p_edit.ButtonPB.PerformClick()
                   p_edit.Close()
               End Sub)
        Dim p_slips = Query("SELECT PrintState,Remarks FROM TCP_Product_Print_List WHERE IListNo=@p0", p_intLine)
        Assert.NotEmpty(p_slips.Rows)
        ' The reprint is expected to put each slip back to PrintState 0 with Remarks "补打,".
        Assert.All(p_slips.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal("0|补打,", r("PrintState") & "|" & r("Remarks")))
    End Sub

    <Fact>
    Public Sub RushAndTableNotesGoToThePassPrinters()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0205", 1)
        Exec("CALL TCP_BillSendToPrint(@p0)", p_strBill)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmSendPrintMsg)(Sub(f)
                                                       ' The first listed message is checked and sent with
                                                       ' Button2, the rush note for the sent line.
                                                       f.ListView1.Items(0).Checked = True
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   p_edit.BillItemEdit1.Button2.PerformClick()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmSendPrintMsg)(Sub(f)
                                                       ' A free-text table note is typed and sent with
                                                       ' Button7.
                                                       f.TextBoxX1.Text = "客人已到齐,请起菜"
                                                       f.Button1.PerformClick()
                                                   End Sub)
                   p_edit.BillItemEdit1.Button7.PerformClick()
                   p_edit.Close()
               End Sub)
        ' Notes are joined to their printer through AListNo, and only unprinted ones are read.
        Dim p_notes = Query("SELECT p.PrinterType,a.ItemNo,a.Remarks FROM TCP_All_Item_List a JOIN TCP_All_Printer p ON p.ListNo=a.AListNo WHERE a.Bill_No=@p0 AND a.PrintState=0 ORDER BY a.ListNo", p_strBill)
        ' The rush for 0205 is expected on a printer of type 1, and the table note on one of type
        ' 0.
        Assert.Contains(p_notes.Rows.Cast(Of DataRow)(), Function(r) CInt(r("PrinterType")) = 1 AndAlso CStr(r("ItemNo")) = "0205")
        Assert.Contains(p_notes.Rows.Cast(Of DataRow)(), Function(r) CInt(r("PrinterType")) = 0 AndAlso CStr(r("Remarks")) = "客人已到齐,请起菜")
    End Sub

    <Fact>
    Public Sub WholeTableReturnTakesBackEveryLine()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        AddLine(p_strBill, "0101", 2)
        Dim p_intLine = AddLine(p_strBill, "0301", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intLine)
                   Ui.OnDialog(Of frmBillCancelItemAll)(Sub(f)
                                                            ' The first listed reason is checked before Button8
                                                            ' returns every line of the table.
                                                            f.ListView1.Items(0).Checked = True
                                                            f.Button1.PerformClick()
                                                        End Sub)
                   p_edit.BillItemEdit1.Button8.PerformClick()
                   p_edit.Close()
               End Sub)
        ' Every line is offset by its return, so the bill's counts sum to zero. IFNULL covers a
        ' bill with no lines.
        Assert.Equal(0D, CDec(Scalar("SELECT IFNULL(SUM(ItemCount),0) FROM TCP_Bill_Item WHERE Bill_No=@p0", p_strBill)))
        ' At least two log rows are expected, one for each line added here; other tests may have
        ' added lines to the shared A03 bill as well.
        Assert.True(CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_Delete_List WHERE Bill_No=@p0", p_strBill)) >= 2)
    End Sub

    <Fact>
    Public Sub EmptyBillIsClearedFromItsTable()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A04")
        Dim p_edit = Editor(p_strBill, "A04")
        ' ButtonC1 runs on the editor with no lines added to the bill.
        Ui.Run(Sub() p_edit.ButtonC1.PerformClick())
        ' The cleared bill is expected to reach BillState 3 and its table to be free again
        ' (TableState 0).
        Assert.Equal(3, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='A04'")))
    End Sub

    <Fact>
    Public Sub BoardMovesABillToAFreeTable()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A04")
        Dim p_board = Board()
        Ui.Run(Sub()
                   ' Button0 switches the board into the mode in which a second tile click opens
                   ' the move dialog. A04 is then clicked as the source, without a dialog.
                   p_board.Button0.PerformClick()
                   ClickTile(p_board, "A04")
               End Sub)
        ' Clicking a free target opens the move dialog modally, so ClickTileFor is needed here.
        Dim p_move = ClickTileFor(Of frmTableToTableDo)(p_board, "A05")
        Ui.Run(Sub() p_move.Button1.PerformClick())
        ClickDone()
        Ui.Run(Sub() p_board.Close())
        ' The bill now belongs to A05 and carries that table's name.
        Assert.Equal("A05|大厅5号", Scalar("SELECT CONCAT(TableNo,'|',TableName) FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill))
        ' The source table is expected to be free and the target in use.
        Assert.Equal("0|1", Scalar("SELECT CONCAT(a.TableState,'|',b.TableState) FROM TCP_Table_Inform a, TCP_Table_Inform b WHERE a.TableNo='A04' AND b.TableNo='A05'"))
        ' The move is logged with the source table in its remarks.
        Assert.Contains("换台：A04", CStr(Scalar("SELECT Remarks FROM TCP_All_Item_List WHERE Bill_No=@p0", p_strBill)))
    End Sub

    <Fact>
    Public Sub BoardMergesABillIntoAnotherTablesBill()
        Assert.True(SignIn())
        Dim p_strFrom = OpenBill("A06")
        Dim p_intLine = AddLine(p_strFrom, "0401", 2)
        Dim p_strInto = OpenBill("A02")
        ' The guest counts of both bills are summed before the merge, to compare with the target
        ' bill afterwards.
        Dim p_intMen = CInt(Scalar("SELECT SUM(ManCount) FROM TCP_Bill_Inform WHERE Bill_No IN (@p0,@p1)", p_strFrom, p_strInto))
        Dim p_board = Board()
        Ui.Run(Sub()
                   p_board.Button0.PerformClick()
                   ClickTile(p_board, "A06")
               End Sub)
        ' A02 already has an open bill, so the second click merges A06's bill into it instead of
        ' moving it.
        Dim p_merge = ClickTileFor(Of frmTableToTableDo)(p_board, "A02")
        Ui.Run(Sub() p_merge.Button1.PerformClick())
        ClickDone()
        Ui.Run(Sub() p_board.Close())
        ' The moved line now belongs to A02's bill, while its ListNo stays the same.
        Assert.Equal(p_strInto, CStr(Row(p_intLine)("Bill_No")))
        ' The emptied source bill ends in BillState 3, like a cleared bill, and A06 is freed.
        Assert.Equal(3, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strFrom)))
        Assert.Equal(p_intMen, CInt(Scalar("SELECT ManCount FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strInto)))
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='A06'")))
    End Sub

    <Fact>
    Public Sub CopiedDishKeepsItsPriceChangeFlag()
        Assert.True(SignIn())
        Dim p_strFrom = OpenBill("A02")
        AddLine(p_strFrom, "0205", 1)
        Dim p_strInto = OpenBill("A03")
        Dim p_blnPriceOpen As Boolean
        Dim p_from = Editor(p_strFrom, "A02")
        Ui.Run(Sub()
                   ' ButtonD1 on the source editor copies its lines into the shared copy buffer,
                   ' main_ParamList.m_strCopyBillItemToNewBill.
                   p_from.ButtonD1.PerformClick()
                   p_from.Close()
               End Sub)
        Dim p_into = Editor(p_strInto, "A03")
        Ui.Run(Sub()
                   Try
                       ' ButtonD1 on the target editor pastes them as unsaved lines, which show
                       ' with ListNo "0".
                       p_into.ButtonD1.PerformClick()
                       Dim p_tile = p_into.BillView1.ViewPanel.Controls.Cast(Of BillItem)().First(Function(b) b.Visible AndAlso b.m_strItemNo = "0205" AndAlso b.m_strListNo = "0")
                       Ui.Raise(p_tile, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Ui.Raise(p_tile, "OnClick")
                       ' The price box is expected to be enabled for the pasted 0205 line, as it
                       ' is for the dish on its own bill.
                       p_blnPriceOpen = p_into.BillItemEdit1.TextBoxT1.Enabled
                       p_into.Close()
                   Finally
                       ' The shared copy buffer is emptied even if a step above throws, so no
                       ' later test finds a pending copy.
                       main_ParamList.m_strCopyBillItemToNewBill = ""
                   End Try
               End Sub)
        Assert.True(p_blnPriceOpen)
    End Sub

    <Fact>
    Public Sub CookingNoteForAllGoesOnEveryLine()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intFirst = AddLine(p_strBill, "0201", 1)
        Dim p_intSecond = AddLine(p_strBill, "0202", 1)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ClickLine(p_edit, p_intSecond)
                   Ui.OnDialog(Of frmSendPrintMsg)(Sub(f)
                                                       f.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "少辣").Checked = True
                                                       ' Button3, not Button1, applies the checked note to
                                                       ' every line of the bill.
                                                       f.Button3.PerformClick()
                                                   End Sub)
                   p_edit.BillItemEdit1.ButtonM6.PerformClick()
                   p_edit.BillItemEdit1.Button6.PerformClick()
                   p_edit.Close()
               End Sub)
        ' The clicked line gets the note alone. The first line gets it followed by a comma, ahead
        ' of any remarks it already had.
        Assert.Equal("少辣", CStr(Row(p_intSecond)("Remarks")))
        Assert.StartsWith("少辣,", CStr(Row(p_intFirst)("Remarks")))
    End Sub

    <Fact>
    Public Sub AmountCollectedIsFixedForTheWholeBill()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A02")
        AddLine(p_strBill, "0402", 5)
        Dim p_edit = Editor(p_strBill, "A02")
        Dim p_strDue As String = "", p_strFact As String = "", p_strOff As String = ""
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmAllBillRate)(Sub(f)
                                                      ' B1, B0, B0 key in 100 as the amount collected for
                                                      ' the whole bill.
                                                      f.B1.PerformClick()
                                                      f.B0.PerformClick()
                                                      f.B0.PerformClick()
                                                      f.Button1.PerformClick()
                                                  End Sub)
                   ' The click on the amount box recomputes the fields that are read next.
                   Ui.Raise(p_edit.TextBoxC6, "OnClick")
                   p_strDue = p_edit.TextBoxC4.Text
                   p_strFact = p_edit.TextBoxC6.Text
                   p_strOff = p_edit.TextBoxC5.Text
                   p_edit.Close()
               End Sub)
        Assert.Equal("100", p_strFact)
        ' The amount given up is the due amount less 100, rounded to cents.
        Assert.Equal(Math.Round(CDbl(p_strDue) - 100, 2), CDbl(p_strOff))
    End Sub

    <Fact>
    Public Sub CheckoutStopsRunningTimersBeforeTakingPayment()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("A03")
        Dim p_intLine = AddLine(p_strBill, "0501", 1)
        ' The timed line is set 200 minutes in the past, as in the stopping test.
        Exec("UPDATE TCP_Bill_Item SET TradeTime=DATE_SUB(NOW(), INTERVAL 200 MINUTE) WHERE ListNo=@p0", p_intLine)
        Dim p_edit = Editor(p_strBill, "A03")
        Ui.Run(Sub()
                   ' ButtonB5 starts checkout, which first stops the running timer.
                   p_edit.ButtonB5.PerformClick()
                   p_edit.Close()
               End Sub)
        Assert.Equal(2, CInt(Row(p_intLine)("TimeFlag")))
        ' The stopped line is charged 105.00, as when it is stopped by hand.
        Assert.Equal(105D, CDec(Row(p_intLine)("ItemPrice")))
        ' The cashier is told the amount changed and must be confirmed again.
        Assert.Contains(Ui.Messages, Function(m) m.Contains("金额有变化请确认收款金额"))
    End Sub

    <Fact>
    Public Sub InUseTableWithoutABillIsSetFree()
        Assert.True(SignIn())
        ' The free hall table (TypeListNo 1) with the highest number and no open or booked bill is
        ' borrowed, so the A01-A06 tables used by other tests are left alone.
        Dim p_strTable = CStr(Scalar("SELECT a.TableNo FROM TCP_Table_Inform a WHERE a.TypeListNo=1 AND a.TableState=0 AND NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform e WHERE e.TableNo=a.TableNo AND e.BillState<2) ORDER BY a.TableNo DESC"))
        ' The table is forced to in use without any bill behind it.
        Exec("UPDATE TCP_Table_Inform SET TableState=1 WHERE TableNo=@p0", p_strTable)
        Dim p_board = Board()
        Dim p_strState As String = ""
        Ui.Run(Sub()
                   ' The tile state is read before the click; the click then brings up the prompt
                   ' to set the table free.
                   p_strState = Tile(p_board, p_strTable).m_strRoomState
                   ClickTile(p_board, p_strTable)
                   p_board.Close()
               End Sub)
        Assert.Equal("使用", p_strState)
        Assert.Contains(Ui.Messages, Function(m) m.Contains("无订单信息，是否将该桌台更改为空闲状态"))
        ' The table is expected to be free again, so it is left as it was found.
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo=@p0", p_strTable)))
    End Sub

    <Fact>
    Public Sub BookedTableIsSeatedFromItsBookingBill()
        Assert.True(SignIn())
        ' Chosen the same way as the table in the test above, and freed again before the checks
        ' below.
        Dim p_strTable = CStr(Scalar("SELECT a.TableNo FROM TCP_Table_Inform a WHERE a.TypeListNo=1 AND a.TableState=0 AND NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform e WHERE e.TableNo=a.TableNo AND e.BillState<2) ORDER BY a.TableNo DESC"))
        Dim p_board = Board()
        Dim p_edit = ClickTileFor(Of frmBillEdit)(p_board, p_strTable)
        ' ButtonA3 in the editor that opens for a free table is expected to book it.
        Ui.Run(Sub() p_edit.ButtonA3.PerformClick())
        ClickDone()
        Dim p_strBooked As String = ""
        ' The booked tile is expected to show 预订.
        Ui.Run(Sub() p_strBooked = Tile(p_board, p_strTable).m_strRoomState)
        ' Clicking a booked tile opens the booking dialog instead of the bill editor.
        Dim p_book = ClickTileFor(Of frmBillEditBook)(p_board, p_strTable)
        ' ButtonA2 seats the guests, which is expected to turn the booking into an open bill and
        ' set the table in use.
        Ui.Run(Sub() p_book.ButtonA2.PerformClick())
        ClickDone()
        Ui.Run(Sub() p_board.Close())
        Dim p_strBill = CStr(Scalar("SELECT Bill_No FROM TCP_Bill_Inform WHERE TableNo=@p0 AND BillState=1", p_strTable))
        Dim p_intState = CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo=@p0", p_strTable))
        ' The bill is cancelled before the assertions, so the borrowed table is left free even
        ' when a check fails.
        Exec("CALL TCP_BillCancelDo(@p0,'管理员')", p_strBill)
        Assert.Equal("预订", p_strBooked)
        Assert.Equal(1, p_intState)
    End Sub

End Class
