Imports System.Diagnostics
Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlPublic

''' <summary>
''' Kitchen tickets (ordered in frmBillEdit, printed by the kitchen print service stand-in, listed in
''' frmItemPrintList, served in frmItemLineList, reprinted through frmBillEditPrintBD), stock transfer notes (frmStockMoveBill)
''' and WeChat orders (frmWXBillList, frmWXBillEdit). Tables: KW4 (its own, kitchen), K03/K04/V03 (seeded
''' WeChat orders), W02 (its own, merge); stock items 9001-9003 in 总仓库/厨房仓库.
''' </summary>
Public Class KitchenStockWeChatTests

    ''' <summary>Opens a bill on a free table as frmBillEdit does and returns its number.</summary>
    Private Function OpenBill(ByVal p_strTableNo As String) As String
        ' Same flow as CheckoutTests.OpenBill, but this version does not sign in itself. Every
        ' test here calls SignIn before it.
        Dim p_strBillNo As String = ""
        EnsureTable(p_strTableNo)
        Ui.Run(Sub()
                   ' The department number, table, user and run name are joined into the EXECUTE
                   ' text instead of being passed as parameters. The fixed arguments match the
                   ' ones CheckoutTests uses.
                   Dim p_ds = GetDateSet("EXECUTE TCP_SaveBillMain " & main_ParamList.m_SelDepartName.m_strSelDepartListNo & ",'" & p_strTableNo &
                                         "','" & main_ParamList.m_strUserName & "','" & main_ParamList.m_SelDepartName.m_strSelRunsName & "',2,'','','',0,'','',''", True, False)
                   p_strBillNo = p_ds.Tables(0).Rows(0)("RetCode").ToString
               End Sub)
        ' A number of ten characters or fewer counts as failure. The message carries whatever
        ' RetCode returned.
        Assert.True(p_strBillNo.Length > 10, "bill not opened: " & p_strBillNo)
        Return p_strBillNo
    End Function

    ''' <summary>Answers the next dialog of type T after the timer tick, so the dialogs the answer opens are answered too.</summary>
    Private Sub Answer(Of T As Form)(ByVal p_action As Action(Of T))
        ' BeginInvoke runs the action after the dialog-detection callback has returned. Dialogs
        ' the action opens can then be caught by handlers registered inside it.
        Ui.OnDialog(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() p_action(f))))
    End Sub

    Private Function OnHand(ByVal p_strItemNo As String, ByVal p_strStock As String) As Double
        Dim p_fltCount As Double
        ' GetItemAvgPrice writes the on-hand count into p_fltCount by reference. Its return value,
        ' the average price, is not used here.
        Ui.Run(Sub() GetItemAvgPrice(True, p_strItemNo, p_strStock, p_fltCount))
        Return p_fltCount
    End Function

    Private Function Rows(ByVal p_view As ListView) As List(Of String)
        ' Each row becomes its sub-item texts joined with "|". Assertions can then look for
        ' "|value|" fragments, but the first column has no leading pipe.
        Return p_view.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
    End Function

    ''' <summary>Saves a transfer note through frmStockMoveBill's "新建移库单" and returns its number.</summary>
    Private Function SaveTransfer(ByVal p_list As frmStockMoveBill, ByVal p_strOut As String, ByVal p_strIn As String, ByVal p_strOrderNo As String,
                                  ByVal p_strItemNo As String, ByVal p_fltCount As Double) As frmStockMoveBillEdit
        ' The editor is kept from inside the handler, so callers can read m_blnUpdateFlag and
        ' m_strBillNo once it has closed.
        Dim p_edit As frmStockMoveBillEdit = Nothing
        Answer(Of frmStockMoveBillEdit)(Sub(f)
                                                 p_edit = f
                                                 ' IndexOf gives -1 for a warehouse name that is not
                                                 ' in the list, which leaves the combo box with
                                                 ' nothing selected.
                                                 f.ComboBox1.SelectedIndex = f.ComboBox1.Items.IndexOf(p_strOut)
                                                 f.ComboBox2.SelectedIndex = f.ComboBox2.Items.IndexOf(p_strIn)
                                                 f.TextBoxX1.Text = p_strOrderNo
                                                 f.TextBoxX5.Text = p_fltCount.ToString
                                                 ' The item picker is registered before ButtonX1
                                                 ' opens it. First throws if the item number is not
                                                 ' listed.
                                                 Ui.OnDialog(Of frmItemSelList)(Sub(s)
                                                                                    s.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_strItemNo).Selected = True
                                                                                    s.Button2.PerformClick()
                                                                                End Sub)
                                                 ' ButtonX1 adds the picked line and Button1 saves.
                                                 ' An editor that is still visible after saving is
                                                 ' closed here.
                                                 f.ButtonX1.PerformClick()
                                                 f.Button1.PerformClick()
                                                 If f.Visible Then f.Close()
                                             End Sub)
        ' The list's Button1 is the "新建移库单" button. It opens the editor that the handler above
        ' fills in.
        Ui.Run(Sub() p_list.Button1.PerformClick())
        Return p_edit
    End Function

    Private Function OpenStockList() As frmStockMoveBill
        Dim p_list As frmStockMoveBill = Nothing
        Ui.Run(Sub()
                   p_list = New frmStockMoveBill
                   p_list.Show()
                   Ui.Pump(300)
               End Sub)
        Return p_list
    End Function

    <Fact>
    Public Sub KitchenServicePrintsOrderedDishesLineListMarksOneServedAndAReprintPrintsAgain()
        Assert.True(SignIn())
        Dim p_strBillNo = OpenBill("KW4")
        Dim p_datStart = Date.Now
        ' the kitchen print service stand-in runs beside the program, as start.sh starts it
        Dim p_service = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KitchenPrint.exe") & """ """ &
                                      AppDomain.CurrentDomain.SetupInformation.ConfigurationFile & """") With {.UseShellExecute = False})
        Try
            Dim p_edit As frmBillEdit = Nothing
            Ui.Run(Sub()
                       ' m_blnIsNewFlag False opens the editor on the existing bill just opened
                       ' for KW4.
                       p_edit = New frmBillEdit With {.m_blnIsNewFlag = False, .m_strBillNo = p_strBillNo, .m_strTableNo = "KW4", .m_strTableName = ""}
                       p_edit.Show()
                       Ui.Pump(400)
                       For Each p_strItemNo In {"0201", "0101"}
                           ' Raising a left-button OnMouseDown on each visible tile orders one of
                           ' that dish. First throws if no visible tile has the item number.
                           Ui.Raise(p_edit.ItemView1.ViewPanel.Controls.Cast(Of ItemSuit)().First(Function(s) s.Visible AndAlso s.m_strItemNo = p_strItemNo),
                                    "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                       Next
                       ' ButtonB1 sends the ordered dishes off, which is what makes the print
                       ' service produce the slips waited for below.
                       p_edit.ButtonB1.PerformClick()
                   End Sub)
            ' the bar takes the whole bill (整单) on one slip; each dish also goes to its own station (分单)
            Assert.NotEqual("", BookingTests.WaitForPdf(p_datStart, "吧台", "KW4", p_strBillNo, "宫保鸡丁", "拍黄瓜"))

            Dim p_log As List(Of String) = Nothing
            Dim p_waiting As List(Of String) = Nothing
            Dim p_served As List(Of String) = Nothing
            Ui.Run(Sub()
                       Dim f As New frmItemPrintList
                       f.Show()
                       Ui.Pump(300)
                       ' The print log is filtered to printed entries of this bill only.
                       f.ComboBox1.Text = "已打印"
                       f.TextBox1.Text = p_strBillNo
                       f.Button1.PerformClick()
                       p_log = Rows(f.ListView1)
                       f.Close()
                       Dim l As New frmItemLineList
                       l.Show()
                       Ui.Pump(300)
                       l.TextBox1.Text = p_strBillNo
                       l.Button1.PerformClick()
                       ' Sub-item 7 holds the dish name. Selecting 宫保鸡丁 and confirming
                       ' frmItemLineEdit through Button2 marks only that dish as served.
                       l.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(7).Text = "宫保鸡丁").Selected = True
                       Ui.OnDialog(Of frmItemLineEdit)(Sub(e) e.Button1.PerformClick())
                       l.Button2.PerformClick()
                       p_waiting = Rows(l.ListView1)
                       l.ComboBox1.Text = "已划单"
                       l.Button1.PerformClick()
                       p_served = Rows(l.ListView1)
                       l.Close()
                   End Sub)
            ' Two dishes give four slips: one 分单 per station, plus two 整单 entries at the bar, as
            ' the asserts below count.
            Assert.Equal(4, p_log.Count)
            Assert.All(p_log, Sub(r) Assert.Contains("|已打印|", r))
            Assert.Contains(p_log, Function(r) r.Contains("|分单|") AndAlso r.Contains("|宫保鸡丁|") AndAlso r.Contains("|热菜厨房|"))
            Assert.Contains(p_log, Function(r) r.Contains("|分单|") AndAlso r.Contains("|拍黄瓜|") AndAlso r.Contains("|凉菜间|"))
            Assert.Equal(2, p_log.Where(Function(r) r.Contains("|整单|") AndAlso r.Contains("|吧台|")).Count)
            Assert.Equal(2, p_waiting.Count)
            Assert.All(p_waiting, Sub(r) Assert.Contains("|未划单|", r))
            Assert.All(p_waiting, Sub(r) Assert.Contains("|拍黄瓜|", r))
            Assert.Equal(2, p_served.Count)
            Assert.All(p_served, Sub(r) Assert.Contains("|已划单|", r))
            Assert.All(p_served, Sub(r) Assert.Contains("|宫保鸡丁|", r))
            ' After printing and serving, PrintFlag for 0201 must read 4.
            Assert.Equal(4, CInt(Program.Scalar("SELECT PrintFlag FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo='0201'", p_strBillNo)))

            ' 补打分单 from the bill: the stations' slips print again, marked as reprints
            p_datStart = Date.Now
            ' frmBillEditPrintBD's Button2 is the choice that reprints the stations' slips.
            Ui.OnDialog(Of frmBillEditPrintBD)(Sub(f) f.Button2.PerformClick())
            Ui.Run(Sub()
                       p_edit.ButtonPB.PerformClick()
                       p_edit.Close()
                   End Sub)
            ' The reprint must appear as a new 热菜厨房 PDF that contains the dish and is marked 补打.
            Assert.NotEqual("", BookingTests.WaitForPdf(p_datStart, "热菜厨房", "KW4", "宫保鸡丁", "补打"))
        Finally
            p_service.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TransferNoteMovesStockBetweenWarehouses()
        Assert.True(SignIn())
        ' The starting counts are read so the checks compare changes rather than fixed stock
        ' figures.
        Dim p_fltMain = OnHand("9001", "总仓库")
        Dim p_fltKitchen = OnHand("9001", "厨房仓库")
        Dim p_list = OpenStockList()
        SaveTransfer(p_list, "总仓库", "厨房仓库", "YKT-MOVE", "9001", 3)
        Dim p_rows As List(Of String) = Nothing
        Ui.Run(Sub()
                   p_rows = Rows(p_list.ListView1)
                   p_list.Close()
               End Sub)
        ' The saved note must be listed as 未审, with count 3.000 and amount 72.00, going from 总仓库
        ' to 厨房仓库. 72.00 is 3 × 24.00, the average price checked below.
        Assert.Contains(p_rows, Function(r) r.Contains("|未审|3.000|72.00|总仓库|") AndAlso r.Contains("|厨房仓库|"))
        Assert.Equal(p_fltMain - 3, OnHand("9001", "总仓库"))
        Assert.Equal(p_fltKitchen + 3, OnHand("9001", "厨房仓库"))
        Dim p_fltCount As Double
        Dim p_fltPrice As Double
        Ui.Run(Sub() p_fltPrice = GetItemAvgPrice(True, "9001", "厨房仓库", p_fltCount))
        ' After the move, the kitchen's average price for 9001 must be 24.
        Assert.Equal(24.0, p_fltPrice)
    End Sub

    <Fact>
    Public Sub TransferRefusesMoreThanOnHandAndANoteMayMoveItsOwnStockAgain()
        Assert.True(SignIn())
        Dim p_fltMain = OnHand("9002", "总仓库")
        Dim p_list = OpenStockList()
        ' Moving one more than is on hand must fail: the editor's m_blnUpdateFlag stays False, and
        ' a toast names the item as out of stock.
        Dim p_edit = SaveTransfer(p_list, "总仓库", "厨房仓库", "YKT-OVER", "9002", p_fltMain + 1)
        Assert.False(p_edit.m_blnUpdateFlag)
        Assert.Contains(DevComponents.DotNetBar.ToastNotification.Messages, Function(m) m.Contains("花生米 库存不足"))

        ' all of it moves; the saved note can then be edited down, its own stock counting again
        p_edit = SaveTransfer(p_list, "总仓库", "厨房仓库", "YKT-ALL", "9002", p_fltMain)
        Assert.True(p_edit.m_blnUpdateFlag)
        ' Once everything has moved, 总仓库 holds none of 9002.
        Assert.Equal(0.0, OnHand("9002", "总仓库"))
        Answer(Of frmStockMoveBillEdit)(Sub(f)
                                                 f.ListView1.Items(0).Selected = True
                                                 f.TextBoxX5.Text = "4"
                                                 f.ButtonX2.PerformClick()
                                                 f.Button1.PerformClick()
                                                 If f.Visible Then f.Close()
                                             End Sub)
        Ui.Run(Sub()
                   p_list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_edit.m_strBillNo).Selected = True
                   p_list.Button3.PerformClick()
               End Sub)
        ' Editing the note down to 4 returns everything beyond that to 总仓库.
        Assert.Equal(p_fltMain - 4, OnHand("9002", "总仓库"))
        ' The note's stored count must read 4.
        Assert.Equal(4.0, CDbl(Program.Scalar("SELECT Item_Count FROM TCP_MoveTo_Bill WHERE Bill_No=@p0", p_edit.m_strBillNo)))

        ' deleting the note puts its stock back
        Ui.Run(Sub()
                   p_list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_edit.m_strBillNo).Selected = True
                   p_list.Button2.PerformClick()
               End Sub)
        ' Deleting the note through Button2 puts the remaining 4 back, restoring the starting
        ' count.
        Assert.Equal(p_fltMain, OnHand("9002", "总仓库"))
        Ui.Run(Sub() p_list.Close())
    End Sub

    <Fact>
    Public Sub AuditedNoteOpensReadOnlyAndIsNotDeleted()
        Assert.True(SignIn())
        Dim p_list = OpenStockList()
        Dim p_edit = SaveTransfer(p_list, "总仓库", "厨房仓库", "YKT-AUDIT", "9003", 2)
        Dim p_strBillNo = p_edit.m_strBillNo
        ' The note is marked as audited by setting Check_Flag in the table directly, not through
        ' the UI.
        Exec("UPDATE TCP_MoveTo_Bill SET Check_Flag=1 WHERE Bill_No=@p0", p_strBillNo)
        Dim p_blnCanSave As Boolean = True
        ' The editor opened for the audited note must have its save button disabled.
        Answer(Of frmStockMoveBillEdit)(Sub(f)
                                                 p_blnCanSave = f.Button1.Enabled
                                                 f.Close()
                                             End Sub)
        Ui.Run(Sub()
                   p_list.Button6.PerformClick()
                   p_list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_strBillNo).Selected = True
                   p_list.Button3.PerformClick()
                   p_list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_strBillNo).Selected = True
                   p_list.Button2.PerformClick()
                   p_list.Close()
               End Sub)
        Assert.False(p_blnCanSave)
        ' Deleting the audited note must show the already-audited message and leave its row in
        ' place.
        Assert.Contains("该单据已审核不能删除", Ui.LastMessage())
        Assert.Equal(1, CInt(Program.Scalar("SELECT COUNT(*) FROM TCP_MoveTo_Bill WHERE Bill_No=@p0", p_strBillNo)))
    End Sub

    ''' <summary>Opens frmWXBillList from the main form and runs the action on it.</summary>
    Private Sub WithWXBillList(ByVal p_action As Action(Of frmWXBillList))
        ' The action runs on the list, which is then closed, so each call opens a fresh
        ' frmWXBillList.
        Answer(Of frmWXBillList)(Sub(f)
                                          p_action(f)
                                          f.Close()
                                      End Sub)
        ' The list is opened by name through Main.ShowForm, the same way the main form opens it.
        Ui.Run(Sub() Main.ShowForm("frmWXBillList"))
    End Sub

    Private Sub OpenOrder(ByVal p_list As frmWXBillList, ByVal p_strBillNo As String, ByVal p_action As Action(Of frmWXBillEdit))
        ' First throws if the order number is not in the list.
        p_list.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_strBillNo).Selected = True
        Answer(Of frmWXBillEdit)(Sub(e)
                                          p_action(e)
                                          If e.Visible Then e.Close()
                                      End Sub)
        ' Button2 opens the selected order in frmWXBillEdit, where the handler above answers it.
        p_list.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub WeChatOrdersAreAcceptedCancelledAndCompleted()
        Assert.True(SignIn())
        Dim p_before As List(Of String) = Nothing
        Dim p_after As List(Of String) = Nothing
        WithWXBillList(Sub(f)
                           p_before = Rows(f.ListView1)
                           ' One button is pressed per order, in the order the test name gives:
                           ' Button3 on 001 (accept), Button1 on 002 (cancel), Button4 on 003
                           ' (complete).
                           OpenOrder(f, "WX2026010100001", Sub(e) e.Button3.PerformClick())
                           OpenOrder(f, "WX2026010100002", Sub(e) e.Button1.PerformClick())
                           OpenOrder(f, "WX2026010100003", Sub(e) e.Button4.PerformClick())
                           p_after = Rows(f.ListView1)
                       End Sub)
        ' The row columns are order number, state, table, then further counts, amount and contact
        ' fields as seeded.
        Assert.Contains("WX2026010100001|未支付|K03|2|3|42|陈先生|13900000001", p_before)
        Assert.Contains("WX2026010100003|已接单|V03|4|2|40|周先生|13900000003", p_before)
        Assert.Contains("WX2026010100001|已接单|K03|2|3|42|陈先生|13900000001", p_after)
        ' Orders 002 and 003 must both be gone from the refreshed list.
        Assert.DoesNotContain(p_after, Function(r) r.StartsWith("WX2026010100002") OrElse r.StartsWith("WX2026010100003"))

        ' Accepting order 001 must open exactly one open bill on K03, with 2 guests, whose remark
        ' holds the order number.
        Dim p_bill = Program.Query("SELECT Bill_No,BillState,ManCount FROM TCP_Bill_Inform WHERE TableNo='K03' AND Remarks LIKE '%WX2026010100001%'")
        Assert.Equal(1, p_bill.Rows.Count)
        Assert.Equal(1, CInt(p_bill.Rows(0)("BillState")))
        Assert.Equal(2, CInt(p_bill.Rows(0)("ManCount")))
        Dim p_items = Program.Query("SELECT ItemNo,ItemCount,ItemValue FROM TCP_Bill_Item WHERE Bill_No=@p0 ORDER BY ItemNo", p_bill.Rows(0)("Bill_No"))
        ' Each item is formatted as ItemNo:ItemCount:ItemValue, ordered by item number.
        Assert.Equal("0201:1.000:38.00,0401:2.000:4.00", String.Join(",", p_items.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1) & ":" & r(2))))
        ' The table of the accepted order must now be occupied, with TableState 1.
        Assert.Equal(1, CInt(Program.Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='K03'")))
        ' In WX_Bill_Inform, the cancelled order must read state 4 and the completed order state
        ' 3.
        Assert.Equal(4, CInt(Program.Scalar("SELECT BillState FROM WX_Bill_Inform WHERE Bill_No='WX2026010100002'")))
        Assert.Equal(3, CInt(Program.Scalar("SELECT BillState FROM WX_Bill_Inform WHERE Bill_No='WX2026010100003'")))
    End Sub

    <Fact>
    Public Sub WeChatAcceptMergesOntoTheOpenBillAndRefusesAnUnknownTableOrAUserWithoutTheRight()
        Assert.True(SignIn())
        ' a table of this test's own; the web shop writes two orders: one for it, one for a table no department has
        EnsureTable("W02")
        ' Two orders are seeded: one for W02, and one for Z99, a table no department has.
        Exec("INSERT INTO WX_Bill_Inform (Bill_No,BillState,ItemCount,ItemValue,TableNo,ManCount) VALUES " &
                      "('WXT-MERGE',0,1,6.00,'W02',2),('WXT-NOTABLE',0,1,6.00,'Z99',2)")
        Exec("INSERT INTO WX_Bill_Item (Bill_No,Item_No,Item_Name,Item_Unite,Item_Price,Item_Count) VALUES " &
                      "('WXT-MERGE','0301','可乐','瓶',6.00,1),('WXT-NOTABLE','0301','可乐','瓶',6.00,1)")
        ' W02 already has an open bill before the orders are accepted, so accepting must merge
        ' onto it.
        Dim p_strBillNo = OpenBill("W02")
        WithWXBillList(Sub(f)
                           OpenOrder(f, "WXT-MERGE", Sub(e) e.Button3.PerformClick())
                           OpenOrder(f, "WXT-NOTABLE", Sub(e) e.Button3.PerformClick())
                       End Sub)
        ' Accepting the Z99 order must fail with the table-not-found message and leave that order
        ' at state 0.
        Assert.Contains("未找到 台号：Z99 信息，不能接单开台！", Ui.LastMessage())
        Assert.Equal(0, CInt(Program.Scalar("SELECT BillState FROM WX_Bill_Inform WHERE Bill_No='WXT-NOTABLE'")))
        Assert.Equal(2, CInt(Program.Scalar("SELECT BillState FROM WX_Bill_Inform WHERE Bill_No='WXT-MERGE'")))
        ' The W02 order is merged rather than opening a second bill: W02 still has exactly one
        ' open bill, now holding the 0301 line and the order number in its remark.
        Assert.Equal(1, CInt(Program.Scalar("SELECT COUNT(*) FROM TCP_Bill_Inform WHERE TableNo='W02' AND BillState=1")))
        Assert.Equal(1, CInt(Program.Scalar("SELECT COUNT(*) FROM TCP_Bill_Item WHERE Bill_No=@p0 AND ItemNo='0301'", p_strBillNo)))
        Assert.Contains("WXT-MERGE", CStr(Program.Scalar("SELECT Remarks FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBillNo)))

        ' a user without the accept right (men_bar581) can't accept
        Ui.Run(Sub() main_user.Tables(0).Select("Modul_Name='men_bar581'")(0)("Use_Flag") = 0)
        Dim p_blnCanAccept As Boolean = True
        ' For that user, the accept button Button3 must be disabled on the order editor.
        WithWXBillList(Sub(f) OpenOrder(f, "WXT-NOTABLE", Sub(e) p_blnCanAccept = e.Button3.Enabled))
        Assert.False(p_blnCanAccept)
    End Sub
End Class
