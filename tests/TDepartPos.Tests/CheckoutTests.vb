Imports DevComponents.DotNetBar
Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlPublic

''' <summary>
''' Checkout: bills are opened as frmBillEdit saves them (TCP_SaveBillMain, then
''' SaveItemToBill), then settled from frmBillEdit's 结账 button through frmReckon and its dialogs.
''' Tables used: C03 and C06, its own; each test leaves its table free again.
''' </summary>
Public Class CheckoutTests

    ''' <summary>Opens a bill on the table with one line per (ItemNo, price, count) triple.</summary>
    Private Shared Function OpenBill(ByVal p_strTable As String, ParamArray p_objItems() As Object) As String
        ' p_strBillNo starts empty, so if the lambda fails before setting it, the length check
        ' below fails and shows the empty text as its message.
        Dim p_strBillNo As String = ""
        ' The stored procedure below takes its department, user and run name from main_ParamList,
        ' so sign-in must succeed before any bill is opened.
        Assert.True(SignIn())
        EnsureTable(p_strTable)
        Ui.Run(Sub()
                   ' @p0 to @p3 are the department list number (converted with CInt), the table,
                   ' the user name and the run name. The remaining arguments are fixed literals,
                   ' with 2 in the fifth slot. The first table of the result holds one row, and
                   ' its RetCode column is read as the new bill number.
                   Dim p_ds = GetDateSet("EXECUTE TCP_SaveBillMain @p0,@p1,@p2,@p3,2,'','','',0,'','',''", True, False,
                                         CInt(main_ParamList.m_SelDepartName.m_strSelDepartListNo), p_strTable,
                                         main_ParamList.m_strUserName, main_ParamList.m_SelDepartName.m_strSelRunsName)
                   p_strBillNo = CStr(p_ds.Tables(0).Rows(0)("RetCode"))
                   ' The items come as flat triples: index i is the ItemNo, i+1 the price and i+2
                   ' the count. For example, ("0201", 38, 2, "0301", 6, 1) makes two lines, at i =
                   ' 0 and i = 3, for a total of 38×2 + 6×1 = 82. If the length is not a multiple
                   ' of three, the last partial triple indexes past the end and throws.
                   For i As Integer = 0 To p_objItems.Length - 1 Step 3
                       mdlBillInform.SaveItemToBill(p_strBillNo, p_objItems(i), "", p_objItems(i + 1), p_objItems(i + 2), "")
                   Next
               End Sub)
        ' Only a bill number longer than ten characters counts as success. The returned text is
        ' the failure message, so whatever RetCode held becomes visible.
        Assert.True(p_strBillNo.Length > 10, p_strBillNo)
        Return p_strBillNo
    End Function

    ''' <summary>
    ''' Opens the bill in frmBillEdit as the table board does and lets p_edit work the editor (by
    ''' default: press 结账 and let p_reckon work the checkout dialog). The receipt dialog that
    ''' follows a settlement is handed to p_print, or closed unprinted.
    ''' </summary>
    Private Shared Sub Checkout(ByVal p_strBillNo As String, ByVal p_strTable As String, ByVal p_reckon As Action(Of frmReckon),
                                Optional ByVal p_print As Action(Of frmConsumePrint) = Nothing,
                                Optional ByVal p_edit As Action(Of frmBillEdit) = Nothing)
        ' The frmBillEdit handler is registered before ShowBillEdit runs on the last line, so it
        ' is waiting when the editor appears. Its body runs through Later, so the frmReckon and
        ' frmConsumePrint handlers it registers are in place before ButtonB5 can open those
        ' dialogs.
        Ui.OnDialog(Of frmBillEdit)(Sub(f) Later(f, Sub()
                                                        If p_reckon IsNot Nothing Then
                                                            ' A frmReckon handler exists only when p_reckon is
                                                            ' given. When a test passes Nothing, the editor
                                                            ' action must settle the bill some other way.
                                                            Ui.OnDialog(Of frmReckon)(Sub(r) Later(r, Sub()
                                                                                                          p_reckon(r)
                                                                                                          ' A payment that is refused leaves frmReckon open.
                                                                                                          ' Closing it here when it is still visible lets the
                                                                                                          ' test go on to its assertions.
                                                                                                          If r.Visible Then r.Close()
                                                                                                      End Sub))
                                                        End If
                                                        ' The receipt handler is registered on every
                                                        ' checkout. When p_print is Nothing, the dialog is
                                                        ' only closed, so no run stops on an unanswered
                                                        ' receipt.
                                                        Ui.OnDialog(Of frmConsumePrint)(Sub(p) Later(p, Sub()
                                                                                                            If p_print IsNot Nothing Then p_print(p)
                                                                                                            If p.Visible Then p.Close()
                                                                                                        End Sub))
                                                        ' By default the editor presses ButtonB5, the 结账
                                                        ' button. A p_edit action replaces that press
                                                        ' completely, so it must reach a settling button
                                                        ' itself, as the deposit test does with ButtonB5 and
                                                        ' the card test does with ButtonB7.
                                                        If p_edit IsNot Nothing Then p_edit(f) Else f.ButtonB5.PerformClick()
                                                        ' The editor is closed only while it is still
                                                        ' visible, so a form that has already closed is not
                                                        ' closed a second time.
                                                        If f.Visible Then f.Close()
                                                    End Sub))
        ' The bill is opened as an existing bill for the given table. The first argument is
        ' Nothing and the three flags are False on every checkout.
        Ui.Run(Sub() ShowBillEdit(Nothing, p_strTable, p_strBillNo, False, False, False, ""))
    End Sub

    ''' <summary>
    ''' Runs a dialog's answer after the dialog has settled, outside Ui's timer tick, so that the
    ''' dialogs it opens in turn are answered too.
    ''' </summary>
    Private Shared Sub Later(ByVal p_form As Form, ByVal p_action As Action)
        ' BeginInvoke queues the answer on the form's own message loop instead of running it
        ' inside the callback that found the dialog. Ui.Pump(300) then lets pending UI work finish
        ' before the action starts pressing buttons.
        p_form.BeginInvoke(New MethodInvoker(Sub()
                                                 Ui.Pump(300)
                                                 p_action()
                                             End Sub))
    End Sub

    ''' <summary>Types an amount into a payment row of frmReckon as the cashier does.</summary>
    Private Shared Sub PayRow(ByVal r As frmReckon, ByVal p_intRow As Integer, ByVal p_strValue As String)
        ' The row is selected before the amount is typed, the cashier's order, so the value goes
        ' into that payment row. Row indexes map to payment types as the tests assert: 0 cash, 1
        ' 信用卡, 2 挂账, 3 会员卡.
        r.ListView1.Items(p_intRow).Selected = True
        r.TextBoxR.Text = p_strValue
    End Sub

    ''' <summary>
    ''' Rows(0) is taken without a check, so an unknown bill number throws instead of returning
    ''' Nothing.
    ''' </summary>
    Private Shared Function Bill(ByVal p_strBillNo As String) As DataRow
        Return Query("SELECT * FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBillNo).Rows(0)
    End Function

    Private Shared Function Paid(ByVal p_strBillNo As String, ByVal p_strType As String) As Decimal
        ' Every payment line of the given type is summed, because a bill can hold several lines of
        ' one type.
        Dim p_obj = Scalar("SELECT SUM(PayForVal) FROM TCP_Bill_PayFor WHERE Bill_No=@p0 AND PayForType=@p1", p_strBillNo, p_strType)
        ' SUM over no rows gives NULL, which is returned as 0. A type that was never paid
        ' therefore reads as zero, which ScanPayReportsNoPayment relies on.
        Return If(IsDBNull(p_obj) OrElse p_obj Is Nothing, 0D, CDec(p_obj))
    End Function

    Private Shared Function LastToast() As String
        ' The shared message list is read under its own lock. An empty string means no toast has
        ' been recorded yet.
        SyncLock ToastNotification.Messages
            Return If(ToastNotification.Messages.Count = 0, "", ToastNotification.Messages.Last())
        End SyncLock
    End Function

    <Fact>
    Public Sub CashWithChange()
        ' The bill totals 38×2 + 6×1 = 82 and is used by most tests below.
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Dim p_strChange As String = ""
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' Typing 100 as cash tendered makes frmReckon fill
                                         ' TextBoxP2 with the change. That value is read before
                                         ' Button1 settles: 100 − 82 = 18.
                                         r.TextBoxP1.Text = "100"
                                         p_strChange = r.TextBoxP2.Text
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.Equal("18", p_strChange)
        Dim p_row = Bill(p_strBillNo)
        ' Across these tests BillState 2 is what a settled bill reads, 1 an open bill and 9 a
        ' suspended bill.
        Assert.Equal(2, CInt(p_row("BillState")))
        Assert.Equal(82D, CDec(p_row("FactValue")))
        ' Only the 82 due is recorded as cash, not the 100 tendered.
        Assert.Equal(82D, Paid(p_strBillNo, "现金"))
        ' TableState 0 shows that settling freed C03 for the next test.
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='C03'")))
    End Sub

    <Fact>
    Public Sub TwoMethods()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' Row 1 takes 50. The remaining 82 − 50 = 32 is left to
                                         ' cash, as the next asserts check.
                                         PayRow(r, 1, "50")
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(50D, Paid(p_strBillNo, "信用卡"))
        Assert.Equal(32D, Paid(p_strBillNo, "现金"))
        ' Tenths whose double sum is not exact: 10.1 + 0.2 is 10.299999999999999.
        p_strBillNo = OpenBill("C03", "0201", 10.3, 1)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' The remaining 10.3 − 10.1 must be stored as exactly
                                         ' 0.2. The assertion compares Decimal values, so a
                                         ' drifting double would fail it.
                                         PayRow(r, 1, "10.1")
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(0.2D, Paid(p_strBillNo, "现金"))
    End Sub

    <Fact>
    Public Sub MemberCard()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        ' The card balance is read first, so the test checks how much it changed rather than a
        ' fixed amount.
        Dim p_decBefore = CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'"))
        ' The card reader and card info handlers are registered before Checkout, so they are
        ' already waiting when the card is read during payment.
        Ui.OnDialog(Of frmVIPReadCard)(Sub(c)
                                           c.TextBoxX1.Text = "88880001"
                                           c.Button1.PerformClick()
                                       End Sub)
        Ui.OnDialog(Of frmVIPReadInform)(Sub(i) i.Button1.PerformClick())
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' All 82 goes to row 3, the 会员卡 row, and the card balance
                                         ' must drop by the same 82.
                                         PayRow(r, 3, "82")
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(82D, Paid(p_strBillNo, "会员卡"))
        Assert.Equal(p_decBefore - 82D, CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'")))
        ' The member card payment must not leave a VIP_Consume_List row whose PayType is empty.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM VIP_Consume_List WHERE PayType=''")))   ' no empty top-up row
    End Sub

    <Fact>
    Public Sub OnAccountChecksPassword()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        ' NOT EXISTS keeps a single customer C901 across runs, with limit 1000, debt 0, HangFlag 1
        ' and password 8888.
        Ui.Run(Sub() RunCommSql("INSERT INTO TR_Custom_Inform (Chain_No,CustomNo,CustomName,CustomType,HangLimit,HangSumAll,HangFlag,CustomPswd,Remarks) " &
              "SELECT '0001','C901','结账测试单位','协议单位',1000,0,1,'8888','' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM TR_Custom_Inform WHERE CustomNo='C901')", True, False, False))
        Dim p_strFirst As String = ""
        ' The same bill is checked out twice: first with a wrong password, then with the right
        ' one. The bill must still be open after the first attempt.
        For Each p_strPswd In {"1234", "8888"}
            ' Copying into a loop-local variable gives each round's lambdas their own password.
            Dim p_strTry = p_strPswd
            ' The customer list is answered through Later, because choosing the customer opens
            ' frmCustomPswdCheck, and that dialog must be answered too.
            Ui.OnDialog(Of frmCustomSelList)(Sub(l) Later(l, Sub()
                                                                 l.TextBox1.Text = "C901"
                                                                 l.Button0.PerformClick()
                                                                 l.Button2.PerformClick()
                                                             End Sub))
            Ui.OnDialog(Of frmCustomPswdCheck)(Sub(c)
                                                   c.TextBoxX1.Text = p_strTry
                                                   c.TextBoxX2.Text = "王经理"
                                                   c.Button1.PerformClick()
                                                   ' If the check dialog is still visible after its OK
                                                   ' button, the password was refused. The toast text
                                                   ' is saved before the dialog is closed.
                                                   If c.Visible Then p_strFirst = LastToast() : c.Close()
                                               End Sub)
            Checkout(p_strBillNo, "C03", Sub(r)
                                             PayRow(r, 2, "82")
                                             r.Button1.PerformClick()
                                         End Sub)
            ' After the wrong password the bill must still be open, which is state 1.
            If p_strTry = "1234" Then Assert.Equal(1, CInt(Bill(p_strBillNo)("BillState")))
        Next
        Assert.Equal("密码错误！", p_strFirst)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        ' HangSumAll starts at 0 when the insert above creates the customer, so after one charge
        ' it reads the bill's 82.
        Assert.Equal(82D, CDec(Scalar("SELECT HangSumAll FROM TR_Custom_Inform WHERE CustomNo='C901'")))
        ' The 挂账 payment remark must begin with the customer number and name, followed by the
        ' signer typed in the check dialog.
        Assert.StartsWith("挂账:C901|结账测试单位,签单人:王经理", CStr(Scalar("SELECT Remarks FROM TCP_Bill_PayFor WHERE Bill_No=@p0 AND PayForType='挂账'", p_strBillNo)))
    End Sub

    <Fact>
    Public Sub Voucher()
        ' Four of the first item make the total 38×4 + 6 = 158.
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 4, "0301", 6, 1)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' Two picks: the amount is the sum of every listed voucher.
                                         For Each p_strVoucher In {"DY0001", "DY0002"}
                                             ' A loop-local copy, so each handler types its own
                                             ' voucher number.
                                             Dim p_strNo = p_strVoucher
                                             ' The handler is registered before Button5 is
                                             ' pressed, so it answers the frmVoucherPayFor that
                                             ' this press opens.
                                             Ui.OnDialog(Of frmVoucherPayFor)(Sub(v)
                                                                                  v.TextBoxX1.Text = p_strNo
                                                                                  v.ButtonX1.PerformClick()
                                                                                  v.Button1.PerformClick()
                                                                              End Sub)
                                             r.Button5.PerformClick()
                                         Next
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        ' The two vouchers cover 150 together. That leaves 158 − 150 = 8 for cash, as the next
        ' assertion checks.
        Assert.Equal(150D, Paid(p_strBillNo, "电子券"))
        Assert.Equal(8D, Paid(p_strBillNo, "现金"))
        ' After settlement, the first voucher's Item_State must read 2.
        Assert.Equal(2, CInt(Scalar("SELECT Item_State FROM TR_Vouchers_Item WHERE Item_No='DY0001'")))
    End Sub

    <Fact>
    Public Sub ChargedToRoom()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        ' The flag is changed only for the room-charge checkout. The Finally block restores False,
        ' so later tests see the default even if Checkout throws.
        main_ParamList.m_blnLockHaveUsed = True
        Try
            Checkout(p_strBillNo, "C03", Sub(r)
                                             ' Both room dialogs are registered before Button4,
                                             ' because that press opens them in turn. The reader
                                             ' gets room 8201.
                                             Ui.OnDialog(Of frmRoomReader)(Sub(c)
                                                                               c.TextBoxX1.Text = "8201"
                                                                               c.Button1.PerformClick()
                                                                           End Sub)
                                             ' frmRoomWrite is answered through Later, so whatever
                                             ' its ButtonX1 opens can still be answered.
                                             Ui.OnDialog(Of frmRoomWrite)(Sub(w) Later(w, Sub() w.ButtonX1.PerformClick()))
                                             r.Button4.PerformClick()
                                         End Sub)
        Finally
            main_ParamList.m_blnLockHaveUsed = False
        End Try
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(82D, Paid(p_strBillNo, "客房签单"))
        ' The 82 charged to the room must appear as a TR_Consume_List line on the room's order,
        ' with BListNo 1.
        Assert.Equal(82D, CDec(Scalar("SELECT Item_Value FROM TR_Consume_List WHERE Bill_No=@p0 AND Order_No='R2026010100001' AND BListNo=1", p_strBillNo)))
    End Sub

    <Fact>
    Public Sub SuspendAndReopen()
        ' A one-line bill of 16 on C06, which this test uses so that it does not share C03.
        Dim p_strBillNo = OpenBill("C06", "0102", 16, 1)
        ' Button7 suspends the bill instead of settling it. The bill must read state 9 with table
        ' C06 freed.
        Checkout(p_strBillNo, "C06", Sub(r) r.Button7.PerformClick())
        Assert.Equal(9, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='C06'")))
        ' Reopened from the cashier screen's list of suspended bills, then settled.
        Ui.OnDialog(Of frmBillEdit)(Sub(f) Later(f, Sub()
                                                        ' These handlers settle the reopened bill with the
                                                        ' default allocation, so all 16 goes to cash.
                                                        Ui.OnDialog(Of frmReckon)(Sub(r) Later(r, Sub() r.Button1.PerformClick()))
                                                        Ui.OnDialog(Of frmConsumePrint)(Sub(p) p.Close())
                                                        f.ButtonB5.PerformClick()
                                                        If f.Visible Then f.Close()
                                                    End Sub))
        Ui.Run(Sub()
                   ' The cashier screen is created directly instead of through the editor, and its
                   ' list is filled by raising ButtomMA3's OnClick.
                   Dim v As New frmBillView
                   v.Show()
                   Ui.Pump(300)
                   Ui.Raise(v.ButtomMA3, "OnClick")
                   ' First throws if the suspended bill is missing from the list, so a bill that
                   ' was not suspended fails here.
                   v.ListViewA1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = p_strBillNo).Selected = True
                   ' ButtonA2 reopens the selected bill in frmBillEdit, where the handler
                   ' registered above settles it.
                   v.ButtonA2.PerformClick()
                   v.Close()
               End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(16D, Paid(p_strBillNo, "现金"))
    End Sub

    <Fact>
    Public Sub ReceiptPrintsItemsAndTotals()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        ' The start time is set one second early, so a PDF stamped just before the click still
        ' passes the time filter below.
        Dim p_datStart = Date.Now.AddSeconds(-1)
        ' p_print presses the receipt dialog's Button1, so this checkout is printed instead of
        ' closed unprinted.
        Checkout(p_strBillNo, "C03", Sub(r) r.Button1.PerformClick(), Sub(p) p.Button1.PerformClick())
        Dim p_strText As String = ""
        ' The test polls up to 60 times with a 500 ms sleep in between, giving the printer about
        ' thirty seconds to write a PDF.
        For i As Integer = 1 To 60
            ' Every PDF written since the start is converted, newest first, without stopping at a
            ' match. If several contain the bill number, p_strText ends with the oldest of them.
            For Each p_strPdf In IO.Directory.GetFiles("/var/spool/cups-pdf/out", "*.pdf").Where(Function(s) IO.File.GetLastWriteTime(s) >= p_datStart).OrderByDescending(Function(s) IO.File.GetLastWriteTime(s))
                Dim p_strOut = IO.Path.GetTempFileName()
                ' -layout keeps the printed columns on their lines, so each label stays next to
                ' its value for the Contains checks.
                Process.Start("pdftotext", "-layout """ & p_strPdf & """ """ & p_strOut & """").WaitForExit()
                Dim p_strRead = IO.File.ReadAllText(p_strOut)
                If p_strRead.Contains(p_strBillNo) Then p_strText = p_strRead
            Next
            If p_strText <> "" Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.Contains("宫保鸡丁", p_strText)
        Assert.Contains("可乐", p_strText)
        ' The receipt text carries field labels with their values, for example the fact value 82
        ' and cash 82.00.
        Assert.Contains("mpfltFactValue = 82", p_strText)
        Assert.Contains("mpPayForType = 现金:82.00", p_strText)
    End Sub

    <Fact>
    Public Sub ScanPayReportsNoPayment()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 1)
        ' Button3 is scan pay. With no payment service answering, it reports that the service was
        ' not found and leaves the bill open with nothing paid.
        Checkout(p_strBillNo, "C03", Sub(r) r.Button3.PerformClick())
        Assert.Contains("未找到支付服务系统", Ui.LastMessage())
        Assert.Equal(1, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(0D, Paid(p_strBillNo, "扫码支付"))
        ' A payment the service reports as made settles the bill with the invoiced amount typed.
        PayService.ScanPayService.SetTestPaid(True)
        Try
            Checkout(p_strBillNo, "C03", Sub(r)
                                             ' The invoice amount is typed before paying, and it
                                             ' must be saved as the bill's InvoiceVal of 38.
                                             r.TextBoxV1.Text = "38"
                                             r.Button3.PerformClick()
                                         End Sub)
        Finally
            PayService.ScanPayService.SetTestPaid(False)
        End Try
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(38D, Paid(p_strBillNo, "扫码支付"))
        Assert.Equal(38D, CDec(Bill(p_strBillNo)("InvoiceVal")))
        ' The scan-pay remark must begin with the merchant order label.
        Assert.StartsWith("商户单号:[/M", CStr(Scalar("SELECT Remarks FROM TCP_Bill_PayFor WHERE Bill_No=@p0 AND PayForType='扫码支付'", p_strBillNo)))
    End Sub

    <Fact>
    Public Sub OverpaidOrEmptyPaymentIsRefused()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Dim p_lstToasts As New List(Of String)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' 100 in row 0 is more than the 82 due, so the settle
                                         ' attempt is refused with the not-fully-allocated toast.
                                         PayRow(r, 0, "100")
                                         r.Button1.PerformClick()
                                         p_lstToasts.Add(LastToast())
                                         ' After ButtonT2, a second settle attempt must be refused
                                         ' with the same toast.
                                         r.ButtonT2.PerformClick()
                                         r.Button1.PerformClick()
                                         p_lstToasts.Add(LastToast())
                                     End Sub)
        Assert.Equal({"本次应付金额,未分配完成！不能继续结账！", "本次应付金额,未分配完成！不能继续结账！"}, p_lstToasts.ToArray())
        Assert.Equal(1, CInt(Bill(p_strBillNo)("BillState")))
        ' Neither refused attempt may write any payment line.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TCP_Bill_PayFor WHERE Bill_No=@p0", p_strBillNo)))
        ' A last default checkout settles the bill, so C03 is left free again.
        Checkout(p_strBillNo, "C03", Sub(r) r.Button1.PerformClick())
    End Sub

    <Fact>
    Public Sub CardAndAccountDepositsAreTakenOffTheCheckout()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Dim p_decCard = CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'"))
        Dim p_decDebt = CDec(Scalar("SELECT HangSumAll FROM TR_Custom_Inform WHERE CustomNo='C001'"))
        Dim p_strHadPaid As String = ""
        Checkout(p_strBillNo, "C03", Sub(r)
                                         ' TextBox3 shows the deposits already taken. The two
                                         ' deposits added in p_edit make 20 + 10 = 30.
                                         p_strHadPaid = r.TextBox3.Text
                                         r.Button1.PerformClick()
                                     End Sub,
                 p_edit:=Sub(f)
                             ' The deposit list handler is registered inside p_edit, before
                             ' raising TextBoxC7's OnClick opens frmBillHadPayForList.
                             Ui.OnDialog(Of frmBillHadPayForList)(Sub(l) Later(l, Sub()
                                                                                      ' The first deposit of 20 uses the list's Button3,
                                                                                      ' the card deposit. The card reader and card info
                                                                                      ' handlers that deposit needs are set next, before
                                                                                      ' l.Button1 opens frmBookPayFor.
                                                                                      Deposit("20", Sub(b) b.Button3.PerformClick())
                                                                                      Ui.OnDialog(Of frmVIPReadCard)(Sub(c)
                                                                                                                         c.TextBoxX1.Text = "88880001"
                                                                                                                         c.Button1.PerformClick()
                                                                                                                     End Sub)
                                                                                      Ui.OnDialog(Of frmVIPReadInform)(Sub(i) i.Button1.PerformClick())
                                                                                      l.Button1.PerformClick()
                                                                                      ' The second deposit of 10 uses Button4, the account
                                                                                      ' deposit. The customer list takes its default pick
                                                                                      ' with Button2, and the password check is confirmed
                                                                                      ' with nothing typed.
                                                                                      Deposit("10", Sub(b) b.Button4.PerformClick())
                                                                                      Ui.OnDialog(Of frmCustomSelList)(Sub(c) Later(c, Sub() c.Button2.PerformClick()))
                                                                                      Ui.OnDialog(Of frmCustomPswdCheck)(Sub(c) c.Button1.PerformClick())
                                                                                      l.Button1.PerformClick()
                                                                                      l.Close()
                                                                                  End Sub))
                             Ui.Raise(f.TextBoxC7, "OnClick")
                             ' p_edit replaces the default press, so it must click ButtonB5 itself
                             ' to reach frmReckon.
                             f.ButtonB5.PerformClick()
                         End Sub)
        Assert.Equal("30", p_strHadPaid)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        Assert.Equal(82D, CDec(Bill(p_strBillNo)("FactValue")))
        ' Only 82 − 30 = 52 is left to settle in cash.
        Assert.Equal(52D, Paid(p_strBillNo, "现金"))
        Assert.Equal(p_decCard - 20D, CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'")))
        ' Customer C001's debt grows by the 10 deposited on account.
        Assert.Equal(p_decDebt + 10D, CDec(Scalar("SELECT HangSumAll FROM TR_Custom_Inform WHERE CustomNo='C001'")))
    End Sub

    ''' <summary>Answers the next frmBookPayFor (a deposit from the bill's payment list).</summary>
    Private Shared Sub Deposit(ByVal p_strValue As String, ByVal p_pay As Action(Of frmBookPayFor))
        ' The answer runs through Later, so any dialog opened by p_pay's button can still be
        ' answered.
        Ui.OnDialog(Of frmBookPayFor)(Sub(b) Later(b, Sub()
                                                          b.TextBox1.Text = p_strValue
                                                          p_pay(b)
                                                      End Sub))
    End Sub

    <Fact>
    Public Sub CardButtonChargesMemberPrices()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Dim p_decBefore = CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'"))
        Ui.OnDialog(Of frmVIPReadCard)(Sub(c)
                                           c.TextBoxX1.Text = "88880001"
                                           c.Button1.PerformClick()
                                       End Sub)
        Ui.OnDialog(Of frmVIPReadInform)(Sub(i) i.Button1.PerformClick())
        ' No frmReckon handler is set. ButtonB7 settles the bill on the member card directly from
        ' the editor.
        Checkout(p_strBillNo, "C03", Nothing, p_edit:=Sub(f) f.ButtonB7.PerformClick())
        ' 宫保鸡丁 costs 35.00 for the 金卡会员 type (ItemPriceV1, department PriceVipType1).
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        ' At member prices the bill costs 35×2 + 6 = 76 instead of 82.
        Assert.Equal(76D, Paid(p_strBillNo, "会员卡"))
        Assert.Equal(p_decBefore - 76D, CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='V000001'")))
    End Sub

    <Fact>
    Public Sub CardWithTooLowBalanceIsRefused()
        ' Eight of item 0204 at 68 make 544 due. The test expects that amount to be above the
        ' card's balance.
        Dim p_strBillNo = OpenBill("C03", "0204", 68, 8)
        Dim p_strToast As String = ""
        Ui.OnDialog(Of frmVIPReadCard)(Sub(c)
                                           c.TextBoxX1.Text = "88880001"
                                           c.Button1.PerformClick()
                                       End Sub)
        Ui.OnDialog(Of frmVIPReadInform)(Sub(i)
                                             i.Button1.PerformClick()
                                             ' The card info dialog's toast is saved, and the
                                             ' dialog is closed so the card payment does not go
                                             ' ahead.
                                             p_strToast = LastToast()
                                             i.Close()
                                         End Sub)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         PayRow(r, 3, "544")
                                         r.Button1.PerformClick()
                                     End Sub)
        Assert.StartsWith("对不起，会员卡余额不足！", p_strToast)
        Assert.Equal(1, CInt(Bill(p_strBillNo)("BillState")))
        ' A default checkout settles the bill afterwards, so C03 is left free.
        Checkout(p_strBillNo, "C03", Sub(r) r.Button1.PerformClick())
    End Sub

    <Fact>
    Public Sub MasterAccountOfATemporaryOrder()
        Dim p_strBillNo = OpenBill("C03", "0201", 38, 2, "0301", 6, 1)
        Checkout(p_strBillNo, "C03", Sub(r)
                                         Ui.OnDialog(Of frmRoomWrite)(Sub(w) Later(w, Sub()
                                                                                          ' In frmRoomWrite, ButtonX2 opens frmRoomTemp, which
                                                                                          ' is answered with its Button2. ButtonX1 then
                                                                                          ' confirms the room charge.
                                                                                          Ui.OnDialog(Of frmRoomTemp)(Sub(t) Later(t, Sub() t.Button2.PerformClick()))
                                                                                          w.ButtonX2.PerformClick()
                                                                                          w.ButtonX1.PerformClick()
                                                                                      End Sub))
                                         r.Button4.PerformClick()
                                     End Sub)
        Assert.Equal(2, CInt(Bill(p_strBillNo)("BillState")))
        ' The 82 must land on the temporary order's line with BListNo 0, not BListNo 1 as in
        ' ChargedToRoom.
        Assert.Equal(82D, CDec(Scalar("SELECT Item_Value FROM TR_Consume_List WHERE Bill_No=@p0 AND Order_No='T2026010100001' AND BListNo=0", p_strBillNo)))
    End Sub
End Class
