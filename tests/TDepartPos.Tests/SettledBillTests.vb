Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlPublic

''' <summary>
''' Settled bills, reopening, suspended bills, shift hand-over and the cashier report. Bills are
''' opened on tables of its own, S03 and S06, (department 1) and order 2 x 0201 宫保鸡丁 (76.00); the room
''' charge goes to the seeded guest in room 8201 (order R2026010100001).
''' </summary>
Public Class SettledBillTests

    ''' <summary>
    ''' Settles a bill on S03, then works it through the settled-bill list. It searches by cashier
    ''' and table, ticks the bill and groups it (ButtonF1), sets its invoice value to 88 (ButtonX1)
    ''' and reprints it (Button3). The results are then checked against the database and the printed
    ''' PDF.
    ''' </summary>
    <Fact>
    Public Sub SettledBillSearchFlagsEditsInvoiceAndReprints()
        Assert.True(SignIn())
        ' 50 cash plus 26 on 信用卡 makes the 76.00 of the two dishes, so the bill carries two
        ' payment rows.
        Dim p_strBill = SettleBill("S03", 50, 26)
        ' Taken before any reprint, so PrintedText only looks at PDFs written from this moment on.
        Dim p_datPrint = Now
        Dim p_strGroupRow As String = ""
        Ui.Run(Sub()
                   Dim f As New frmReckonList
                   f.Show()
                   ' Gives the new form 300 ms of message loop before the filter fields are typed
                   ' in.
                   Ui.Pump(300)
                   f.ComboBox2.Text = "管理员"
                   f.TextBox1.Text = "S03"
                   f.Button1.PerformClick()
                   Dim p_item = FindRow(f.ListView1, p_strBill)
                   p_item.Checked = True
                   ' Registered before ButtonF1 is clicked, because each OnDialog answer fires
                   ' once, for the next frmReckonListGroup that becomes visible.
                   Ui.OnDialog(Of frmReckonListGroup)(Sub(g)
                                                          ' The first row's second and third columns are kept
                                                          ' for the check after the UI run, where they must
                                                          ' read " |S03".
                                                          p_strGroupRow = g.ListView1.Items(0).SubItems(1).Text & "|" & g.ListView1.Items(0).SubItems(2).Text
                                                          ' The click is queued rather than made at once, so
                                                          ' it runs from the dialog's own message loop after
                                                          ' the row has been read.
                                                          g.BeginInvoke(New MethodInvoker(Sub() g.Button1.PerformClick()))
                                                      End Sub)
                   f.ButtonF1.PerformClick()
                   ' The row is looked up again by bill number before each action, so a bill
                   ' missing from the list fails here with a null reference.
                   FindRow(f.ListView1, p_strBill).Selected = True
                   Ui.OnDialog(Of frmReckonInvocieEdit)(Sub(g)
                                                            g.TextBoxX1.Text = "88"
                                                            g.Button1.PerformClick()
                                                        End Sub)
                   f.ButtonX1.PerformClick()
                   FindRow(f.ListView1, p_strBill).Selected = True
                   ' The reprint dialog clicks Button1 and then closes itself, so
                   ' f.Button3.PerformClick returns and the run can go on.
                   Ui.OnDialog(Of frmConsumePrint)(Sub(g) g.BeginInvoke(New MethodInvoker(Sub()
                                                                                               g.Button1.PerformClick()
                                                                                               g.Close()
                                                                                           End Sub)))
                   f.Button3.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal(" |S03", p_strGroupRow)
        ' @p0 is bound to the first extra argument, here the bill number.
        Dim p_row = Query("SELECT CheckFlag,InvoiceVal FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill).Rows(0)
        Assert.Equal(1, CInt(p_row("CheckFlag")))
        Assert.Equal(88D, CDec(p_row("InvoiceVal")))
        ' The PDF must hold both the cash payment type and the bill-number line; PrintedText waits
        ' up to 60 s for it.
        Assert.Contains("现金", PrintedText(p_datPrint, "mpBillNo = " & p_strBill))
    End Sub

    ''' <summary>
    ''' After a reopen, the bill must be back in state 1 with the reason noted in its remarks, the
    ''' table must be in state 1 again and all payment rows must be gone. Paying again in full cash
    ''' must then settle the bill (state 2) and free the table (state 0).
    ''' </summary>
    <Fact>
    Public Sub SettledBillIsReopenedFromTheCashierScreenAndSettledAgain()
        Assert.True(SignIn())
        Dim p_strBill = SettleBill("S03", 50, 26)
        ReopenInBillView(p_strBill, "点错菜")
        Dim p_row = Query("SELECT BillState,Remarks FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill).Rows(0)
        Assert.Equal(1, CInt(p_row("BillState")))
        Assert.Contains("返单:点错菜", p_row("Remarks").ToString())
        Assert.Equal(1, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='S03'")))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Bill_PayFor WHERE Bill_No=@p0", p_strBill)))
        PayInReckon(p_strBill, "S03", 76, 0)
        Assert.Equal(2, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
        Assert.Equal(0, CInt(Scalar("SELECT TableState FROM TCP_Table_Inform WHERE TableNo='S03'")))
    End Sub

    ''' <summary>
    ''' A bill left in frmReckon through Button7 must appear on the bill view's ButtomMA3 tab with
    ''' its table in column 1 and 76 in column 13.
    ''' </summary>
    <Fact>
    Public Sub SuspendedBillIsListedOnItsTab()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("S06")
        Ui.Run(Sub()
                   Dim f As New frmReckon
                   f.m_strBillNo = p_strBill
                   f.m_strTableNo = "S06"
                   f.m_fltFactValue = 76
                   f.Show()
                   f.Button7.PerformClick()
                   ' Disposed rather than closed, so the form's resources go at once while the
                   ' bill stays open.
                   f.Dispose()
               End Sub)
        Dim p_strRow As String = Nothing
        Ui.Run(Sub()
                   Dim f As New frmBillView
                   f.Show()
                   Ui.Pump(300)
                   Ui.Raise(f.ButtomMA3, "OnClick")
                   Dim p_item = FindRow(f.ListViewA1, p_strBill)
                   ' When the bill is not listed, p_strRow stays Nothing, so the assertion reports
                   ' the mismatch instead of the run throwing.
                   If p_item IsNot Nothing Then p_strRow = p_item.SubItems(1).Text & "|" & p_item.SubItems(13).Text
                   f.Close()
               End Sub)
        ' The bill is paid before the assertion, so S06 is freed even when the check fails.
        PayInReckon(p_strBill, "S06", 76, 0)
        Assert.Equal("S06|76", p_strRow)
    End Sub

    ''' <summary>
    ''' Hands over a shift from the bill view, with a cash booking deposit included. It checks that
    ''' the bill is stamped with the new ListNo and that the saved totals match the payments. It
    ''' also checks the amounts shown on the edit dialog and the printed slip. Finally the hand-over
    ''' is reopened from the list, read back and deleted.
    ''' </summary>
    <Fact>
    Public Sub HandOverIsSavedAuditedListedPrintedAndDeleted()
        Assert.True(SignIn())
        ' 60 cash plus 16 on 信用卡 makes 76.00.
        Dim p_strBill = SettleBill("S06", 60, 16)
        ' A booking deposit in cash by the same cashier that adds up to the bills' cash: both sums count.
        Dim p_decGap = CDec(Scalar("SELECT IFNULL((SELECT SUM(a.PayForVal) FROM TCP_Bill_PayFor a JOIN TCP_Bill_Inform b ON a.Bill_No=b.Bill_No WHERE b.BillState=2 AND IFNULL(b.PUListNo,0)=0 AND b.DListNo=1 AND b.ReckonMan='管理员' AND a.PayForType='现金'),0)" &
                                   "-IFNULL((SELECT SUM(a.PayForVal) FROM TCP_Book_PayFor a JOIN TCP_Book_Bill b ON a.BListNo=b.ListNo WHERE IFNULL(a.PUListNo,0)=0 AND b.DListNo=1 AND a.TradeMan='管理员' AND a.PayForType='现金'),0)"))
        ' The deposit gets the amount p_decGap, dated one minute back. For example, if 60 of cash
        ' on bills and 0 of cash deposits await hand-over, the deposit is 60. The hand-over's cash
        ' must then count both the bills and the deposits.
        Ui.Run(Sub()
                   Assert.True(RunCommSql("INSERT INTO TCP_Book_Bill (DListNo,BillDate) VALUES (1,'2020-01-01')", True, False, False))
                   ' MAX(ListNo) is taken to be the booking bill inserted on the line above, which
                   ' holds when ListNo grows with each insert.
                   Assert.True(RunCommSql("INSERT INTO TCP_Book_PayFor (BListNo,TradeTime,TradeMan,PayForType,PayForVal) SELECT MAX(ListNo),NOW()-INTERVAL 1 MINUTE,'管理员','现金',@p0 FROM TCP_Book_Bill", True, False, False, p_decGap))
               End Sub)
        Dim p_strShown As String = ""
        Ui.Run(Sub()
                   Dim f As New frmBillView
                   f.Show()
                   Ui.Pump(300)
                   ' The hand-over form is answered when Button2 opens it. Checking CheckBox5 and
                   ' queuing Button4 leads to the edit dialog, whose saving leads to the printer
                   ' dialog. Both of these answers are registered before Button4 runs.
                   Ui.OnDialog(Of frmReportPayUp)(Sub(g)
                                                      Ui.Pump(300)
                                                      g.CheckBox5.Checked = True
                                                      Ui.OnDialog(Of frmReportPayUpEdit)(Sub(h)
                                                                                             ' The three amounts as shown, compared after the run
                                                                                             ' with the saved cash, credit and sum.
                                                                                             p_strShown = h.LabelV1.Text & "|" & h.LabelV2.Text & "|" & h.LabelVA.Text
                                                                                             h.TextBox1.Text = "午市交款"
                                                                                             h.BeginInvoke(New MethodInvoker(Sub() h.Button1.PerformClick()))
                                                                                         End Sub)
                                                      ' ButtonX2 is clicked on the printer dialog, which
                                                      ' prints the slip looked for at the end of this
                                                      ' part.
                                                      Ui.OnDialog(Of frmPOSPrinter)(Sub(h) h.BeginInvoke(New MethodInvoker(Sub() h.ButtonX2.PerformClick())))
                                                      g.BeginInvoke(New MethodInvoker(Sub() g.Button4.PerformClick()))
                                                  End Sub)
                   f.Button2.PerformClick()
                   f.Close()
               End Sub)
        ' The remark typed into the edit dialog is how the new hand-over row is found.
        Dim p_up = Query("SELECT ListNo,PayUp_Cash,PayUp_Credit,PayUp_Sum,EndTime FROM TCP_PayUp_List WHERE Remarks='午市交款'").Rows(0)
        Dim p_strListNo = p_up("ListNo").ToString()
        Assert.Equal(p_strListNo, Scalar("SELECT PUListNo FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill).ToString())
        ' PaidSince adds bill payments and booking deposits that carry this ListNo. The saved cash
        ' must therefore include the deposit inserted above.
        Assert.Equal(PaidSince(p_strListNo, "现金"), CDec(p_up("PayUp_Cash")))
        Assert.Equal(PaidSince(p_strListNo, "信用卡"), CDec(p_up("PayUp_Credit")))
        ' CDbl drops trailing zeros, so a saved 60.00 compares as "60", the way the labels show
        ' it.
        Assert.Equal(CDbl(p_up("PayUp_Cash")) & "|" & CDbl(p_up("PayUp_Credit")) & "|" & CDbl(p_up("PayUp_Sum")), p_strShown)
        Dim p_datEnd = CDate(p_up("EndTime"))
        ' The search window opens five seconds before EndTime. The slip must name the report and
        ' carry the end time in the same format.
        Assert.Contains("现金", PrintedText(p_datEnd.AddSeconds(-5), "营业交款", "结束时间：" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss")))

        ' Defaults to True, so the deletion check fails if the UI run stops before setting it.
        Dim p_strRemarks As String = ""
        Dim p_blnListedAfterDelete As Boolean = True
        Ui.Run(Sub()
                   Dim f As New frmReportPayUpList
                   f.Show()
                   Ui.Pump(300)
                   ' Hand-overs are matched on the ListNo kept in each row's Tag, not on the row
                   ' text.
                   FindRow(f.ListView1, p_strListNo, True).Selected = True
                   ' Opening the selected hand-over with Button2 shows its edit dialog. The remark
                   ' is read there, and Button3 leaves the dialog without saving anything asserted
                   ' here.
                   Ui.OnDialog(Of frmReportPayUpEdit)(Sub(h)
                                                          p_strRemarks = h.TextBox1.Text
                                                          h.BeginInvoke(New MethodInvoker(Sub() h.Button3.PerformClick()))
                                                      End Sub)
                   f.Button2.PerformClick()
                   ' "<所有>" widens the filter before the list is refreshed with Button1, so the
                   ' row is found again for deletion with Button4.
                   f.ComboBox1.Text = "<所有>"
                   f.Button1.PerformClick()
                   FindRow(f.ListView1, p_strListNo, True).Selected = True
                   f.Button4.PerformClick()
                   p_blnListedAfterDelete = FindRow(f.ListView1, p_strListNo, True) IsNot Nothing
                   f.Close()
               End Sub)
        Assert.Equal("午市交款", p_strRemarks)
        Assert.False(p_blnListedAfterDelete)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_PayUp_List WHERE ListNo=@p0", p_strListNo)))
        ' Deleting the hand-over sets the bill's PUListNo back to 0, so the bill counts as not
        ' handed over again.
        Assert.Equal(0, CInt(Scalar("SELECT PUListNo FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
    End Sub

    ''' <summary>
    ''' A bill is settled under the cashier account. The report is then opened as administrator,
    ''' filtered on that cashier, and its rows must match the database sums for today per payment
    ''' type. The printed report is checked too.
    ''' </summary>
    <Fact>
    Public Sub CashierReportShowsPaymentsPerCashierAndMethod()
        Assert.True(SignIn("002", "456"))
        SettleBill("S06", 70, 6)
        Assert.True(SignIn())
        ' The sums cover every bill that cashier settled in department 1 since midnight, so bills
        ' from earlier runs on the same day are counted as well.
        Dim p_expected = Query("SELECT a.PayForType,SUM(a.PayForVal) AS V FROM TCP_Bill_PayFor a JOIN TCP_Bill_Inform b ON a.Bill_No=b.Bill_No " &
                               "WHERE b.BillState=2 AND b.DListNo=1 AND b.ReckonMan='收银员' AND b.ReckonTime>=CURDATE() GROUP BY a.PayForType ORDER BY a.PayForType")
        Dim p_strRows As String = ""
        Dim p_datPrint = Now
        Ui.Run(Sub()
                   Dim f As New frmReportPayFor
                   f.Show()
                   Ui.Pump(300)
                   f.ComboBox2.Text = "收银员"
                   f.Button1.PerformClick()
                   For Each p_item As ListViewItem In f.ListView1.Items
                       ' Only the detail rows are compared; the first subtotal row ends the list.
                       If p_item.Text.StartsWith("小计") Then Exit For
                       p_strRows &= p_item.Text & "," & p_item.SubItems(1).Text & "," & p_item.SubItems(2).Text & ";"
                   Next
                   ' The printer dialog is answered with ButtonX2 before Button2 prints, and the
                   ' resulting PDF is checked at the end.
                   Ui.OnDialog(Of frmPOSPrinter)(Sub(h) h.BeginInvoke(New MethodInvoker(Sub() h.ButtonX2.PerformClick())))
                   f.Button2.PerformClick()
                   f.Close()
               End Sub)
        Dim p_strExpected As String = ""
        For Each p_row As DataRow In p_expected.Rows
            ' Only the first row carries the cashier's name. For example, 现金 70 and 信用卡 6 in that
            ' order give "收银员,现金,70;,信用卡,6;".
            p_strExpected &= If(p_strExpected = "", "收银员", "") & "," & p_row("PayForType").ToString() & "," & CDbl(p_row("V")) & ";"
        Next
        Assert.Equal(p_strExpected, p_strRows)
        Assert.Contains("现金", PrintedText(p_datPrint, "收银报告", "收 银 员：收银员"))
    End Sub

    ''' <summary>
    ''' A reopen is refused twice: first while another bill holds S03, then once a hand-over has
    ''' taken in the settled bill. Each refusal is read from the toast, and the bill must stay
    ''' settled.
    ''' </summary>
    <Fact>
    Public Sub ReopenIsRefusedWhileTheTableIsInUseOrTheBillIsHandedOver()
        Assert.True(SignIn())
        Dim p_strBill = SettleBill("S03", 76, 0)
        ' The second bill occupies S03, which the reopen must not take back.
        Dim p_strOther = OpenBill("S03")
        ReopenInBillView(p_strBill, "换桌")
        Assert.Contains("台号 S03 被占用，不能继续返单！", LastToast())
        ' Settles the blocking bill so S03 is free for the second attempt.
        PayInReckon(p_strOther, "S03", 76, 0)

        ' Saves a hand-over with zero amounts from 2001 up to the server's current time. The
        ' refusal checked next shows that it takes in the settled bill.
        Ui.Run(Sub() RunCommSql("EXECUTE TCP_SavePayUpList 1,'管理员','2001-01-01 00:00:00','" & GetServerDate().ToString("yyyy-MM-dd HH:mm:ss") & "',0,0,0,0,0,0,0,0,0,'返单测试'", True, False, False))
        Dim p_strListNo = Scalar("SELECT ListNo FROM TCP_PayUp_List WHERE Remarks='返单测试'").ToString()
        ReopenInBillView(p_strBill, "换桌")
        Assert.Contains("该单据已交班交款，不能继续返单！", LastToast())
        ' The hand-over is deleted again, and the bill must still be in state 2 after both
        ' refusals.
        Ui.Run(Sub() RunCommSql("EXECUTE TCP_DeletePayUpList " & p_strListNo, True, False, False))
        Assert.Equal(2, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
    End Sub

    ''' <summary>
    ''' Charges a bill to the seeded guest's room, then tries a reopen twice. When the room reversal
    ''' is cancelled, the reopen is refused and the bill stays settled. When the reversal is
    ''' confirmed, the room consumption row goes away and the bill is open again.
    ''' </summary>
    <Fact>
    Public Sub RoomChargeIsReversedBeforeTheBillIsReopened()
        Assert.True(SignIn())
        Dim p_strBill = OpenBill("S06")
        ' Settles the bill as a 76.00 room charge to order R2026010100001 in room 8201.
        Ui.Run(Sub() Assert.True(RunCommSql("EXECUTE TCP_SaveReckonRoom '" & p_strBill & "','S06','管理员','R2026010100001','8201',76,1", True, False, False)))
        Dim p_strRoom As String = ""
        ' The room reversal cancelled: the bill stays settled.
        Ui.OnDialog(Of frmRoomReckBack)(Sub(g) g.BeginInvoke(New MethodInvoker(Sub() g.ButtonX3.PerformClick())))
        ReopenInBillView(p_strBill, "挂错房")
        Assert.Contains("客房签单未撤销，不能返单！", LastToast())
        Assert.Equal(2, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
        ' On the second try the dialog is given 300 ms to load before the room number is read and
        ' ButtonX1 confirms the reversal.
        Ui.OnDialog(Of frmRoomReckBack)(Sub(g)
                                            Ui.Pump(300)
                                            p_strRoom = g.TextBoxX1.Text
                                            g.BeginInvoke(New MethodInvoker(Sub() g.ButtonX1.PerformClick()))
                                        End Sub)
        ReopenInBillView(p_strBill, "挂错房")
        Assert.Equal("8201", p_strRoom)
        ' No consumption row may remain for the bill in TR_Consume_List after the reversal.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TR_Consume_List WHERE Bill_No=@p0", p_strBill)))
        Assert.Equal(1, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBill)))
        ' Settles the reopened bill so S06 is left free.
        PayInReckon(p_strBill, "S06", 76, 0)
    End Sub

    ''' <summary>
    ''' Reopens the bill while the hand-over form is open, after it has read its totals. Saving must
    ''' then be refused with a message box, and no hand-over row may be added.
    ''' </summary>
    <Fact>
    Public Sub HandOverIsRefusedWhenTheTotalsChangedMeanwhile()
        Assert.True(SignIn())
        Dim p_strBill = SettleBill("S03", 76, 0)
        Dim p_lngBefore = CLng(Scalar("SELECT COUNT(*) FROM TCP_PayUp_List"))
        Ui.Run(Sub()
                   Dim f As New frmReportPayUp
                   ' Both fields are set before Show, so the form reads them when it loads.
                   f.m_blnIsNewFlag = True
                   f.m_strDefListNo = "0"
                   f.Show()
                   Ui.Pump(300)
                   ' Another till reopens the bill after the totals were read.
                   RunCommSql("EXECUTE TCP_ReckonBackDo '" & p_strBill & "','S03','加菜','管理员'", True, False, False)
                   ' Saves with Button1 and then closes the edit dialog, so Button4 returns
                   ' whether or not the save goes through.
                   Ui.OnDialog(Of frmReportPayUpEdit)(Sub(h) h.BeginInvoke(New MethodInvoker(Sub()
                                                                                                   h.Button1.PerformClick()
                                                                                                   h.Close()
                                                                                               End Sub)))
                   f.Button4.PerformClick()
                   f.Close()
               End Sub)
        ' Ui records each message box's text before closing it, so the refusal is read from there.
        Assert.Contains("交款金额和交款明细不一致", Ui.LastMessage())
        Assert.Equal(p_lngBefore, CLng(Scalar("SELECT COUNT(*) FROM TCP_PayUp_List")))
        ' Settles the bill the simulated other till reopened, so S03 is free again.
        PayInReckon(p_strBill, "S03", 76, 0)
    End Sub

    ''' <summary>
    ''' With m_blnPayOtherReSetUserNo on, saving a hand-over must ask for a new login. Signing in as
    ''' the cashier there must change the current user and the main window's label.
    ''' </summary>
    <Fact>
    Public Sub SavedHandOverAsksForTheNextLoginWhenSwitchIsOn()
        Assert.True(SignIn())
        Dim p_strUser As String = ""
        Ui.Run(Sub()
                   ' Turned on before the bill view opens, and turned off again once it is back,
                   ' so later tests run without it.
                   main_ParamList.m_blnPayOtherReSetUserNo = True
                   ' Answers are one-shot and matched by form type, so they can all be registered
                   ' before Main.ShowForm opens the chain of dialogs.
                   Ui.OnDialog(Of frmBillView)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub() f.Button2.PerformClick())))
                   Ui.OnDialog(Of frmReportPayUp)(Sub(g)
                                                      Ui.Pump(300)
                                                      g.CheckBox5.Checked = True
                                                      g.BeginInvoke(New MethodInvoker(Sub() g.Button4.PerformClick()))
                                                  End Sub)
                   Ui.OnDialog(Of frmReportPayUpEdit)(Sub(h)
                                                          h.TextBox1.Text = "换班"
                                                          h.BeginInvoke(New MethodInvoker(Sub() h.Button1.PerformClick()))
                                                      End Sub)
                   ' ButtonX3 answers the printer dialog with something other than the ButtonX2
                   ' click the other tests use.
                   Ui.OnDialog(Of frmPOSPrinter)(Sub(h) h.BeginInvoke(New MethodInvoker(Sub() h.ButtonX3.PerformClick())))
                   Ui.OnDialog(Of frmLogin)(Sub(l)
                                                l.ComboUser.Text = "002 收银员"
                                                l.TextPswd.Text = "456"
                                                l.BeginInvoke(New MethodInvoker(Sub() l.ButtonOK.PerformClick()))
                                            End Sub)
                   ' Double-clicking the first tile of the frmRunNameSel dialog chooses a run
                   ' after the new login.
                   Ui.OnDialog(Of frmRunNameSel)(Sub(r) Ui.Raise(r.PView.Controls(0), "OnDoubleClick"))
                   Main.ShowForm("frmBillView")
                   main_ParamList.m_blnPayOtherReSetUserNo = False
                   p_strUser = main_ParamList.m_strUserName & "|" & Main.LabelUser.Text
                   ' The hand-over is found by its remark and deleted, so it does not stay stamped
                   ' on bills.
                   RunCommSql("EXECUTE TCP_DeletePayUpList " & Scalar("SELECT ListNo FROM TCP_PayUp_List WHERE Remarks='换班'").ToString(), True, False, False)
               End Sub)
        Assert.Equal("收银员|操作员: 收银员", p_strUser)
    End Sub

    ' ----- helpers -----

    ''' <summary>Opens a bill on the table as frmBillEdit does and orders 2 x 宫保鸡丁 (76.00) through mdlBillInform.</summary>
    Private Function OpenBill(ByVal p_strTable As String) As String
        ' TCP_SaveBillMain returns the new bill number in RetCode. A value of ten characters or
        ' fewer is treated as a refusal and shown in the assertion message.
        Dim p_strBill As String = ""
        EnsureTable(p_strTable)
        Ui.Run(Sub()
                   p_strBill = GetDateSet("EXECUTE TCP_SaveBillMain 1,'" & p_strTable & "','" & main_ParamList.m_strUserName & "'", True, False).Tables(0).Rows(0)("RetCode").ToString()
                   Assert.True(p_strBill.Length > 10, "table " & p_strTable & ": " & p_strBill)
                   ' The dish is added at 38 each, quantity 2, which gives the 76.00 that
                   ' PayInReckon assumes.
                   Assert.True(mdlBillInform.SaveItemToBill(p_strBill, "0201", "宫保鸡丁", 38, 2, ""))
               End Sub)
        Return p_strBill
    End Function

    ''' <summary>Settles an open bill of 76.00 in frmReckon with cash and 信用卡.</summary>
    Private Sub PayInReckon(ByVal p_strBill As String, ByVal p_strTable As String, ByVal p_fltCash As Double, ByVal p_fltCard As Double)
        ' m_fltFactValue is always 76. Cash goes into the first payment row and 信用卡 into the
        ' second, and a zero card amount is left blank. m_blnUpdateFlag set by Button1 shows that
        ' the bill was settled.
        Ui.Run(Sub()
                   Dim f As New frmReckon
                   f.m_strBillNo = p_strBill
                   f.m_strTableNo = p_strTable
                   f.m_fltFactValue = 76
                   f.Show()
                   f.ListView1.Items(0).SubItems(1).Text = p_fltCash.ToString()
                   f.ListView1.Items(1).SubItems(1).Text = If(p_fltCard = 0, "", p_fltCard.ToString())
                   f.Button1.PerformClick()
                   Assert.True(f.m_blnUpdateFlag, "settle " & p_strBill)
                   f.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Opens and pays a bill in one step; cash and card must add up to 76.00.
    ''' </summary>
    Private Function SettleBill(ByVal p_strTable As String, ByVal p_fltCash As Double, ByVal p_fltCard As Double) As String
        Dim p_strBill = OpenBill(p_strTable)
        PayInReckon(p_strBill, p_strTable, p_fltCash, p_fltCard)
        Return p_strBill
    End Function

    ''' <summary>Reason typed into frmReckonBackDo; shared, so an answer left by a refused reopening types the current one.</summary>
    Private Shared s_strReason As String

    ''' <summary>Reopens the bill from the settled tab of the cashier screen (结账返单) with a reason.</summary>
    Private Sub ReopenInBillView(ByVal p_strBill As String, ByVal p_strReason As String)
        ' Set before the UI run, because the handler reads the shared field only when a
        ' frmReckonBackDo dialog actually appears.
        s_strReason = p_strReason
        Ui.Run(Sub()
                   Dim f As New frmBillView
                   f.Show()
                   Ui.Pump(300)
                   ' Raising ButtomMA2's click shows the settled tab, where the bill is selected
                   ' before Button4 asks for the reason.
                   Ui.Raise(f.ButtomMA2, "OnClick")
                   FindRow(f.ListView1, p_strBill).Selected = True
                   Ui.OnDialog(Of frmReckonBackDo)(Sub(g)
                                                       g.TextBoxX1.Text = s_strReason
                                                       g.BeginInvoke(New MethodInvoker(Sub()
                                                                                           g.Button1.PerformClick()
                                                                                           g.Close()
                                                                                       End Sub))
                                                   End Sub)
                   f.Button4.PerformClick()
                   f.Close()
               End Sub)
    End Sub

    ''' <summary>The row whose text (or Tag) is the value; Nothing when not listed.</summary>
    Private Shared Function FindRow(ByVal p_lv As ListView, ByVal p_strValue As String, Optional ByVal p_blnByTag As Boolean = False) As ListViewItem
        ' VB string comparison treats a Nothing Tag as "", so an empty value would match an
        ' untagged row.
        Return p_lv.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) If(p_blnByTag, CStr(i.Tag), i.Text) = p_strValue)
    End Function

    Private Shared Function LastToast() As String
        ' The shared message list is locked while it is read. LastOrDefault gives Nothing when no
        ' toast has been shown.
        SyncLock DevComponents.DotNetBar.ToastNotification.Messages
            Return DevComponents.DotNetBar.ToastNotification.Messages.LastOrDefault()
        End SyncLock
    End Function

    ''' <summary>Payments of one type on the bills and booking deposits stamped with the hand-over.</summary>
    Private Shared Function PaidSince(ByVal p_strListNo As String, ByVal p_strType As String) As Decimal
        ' @p0 and @p1 are each used in both subqueries, and IFNULL turns an empty sum into 0
        ' before the two parts are added.
        Return CDec(Scalar("SELECT IFNULL((SELECT SUM(a.PayForVal) FROM TCP_Bill_PayFor a JOIN TCP_Bill_Inform b ON a.Bill_No=b.Bill_No WHERE b.PUListNo=@p0 AND a.PayForType=@p1),0)" &
                           "+IFNULL((SELECT SUM(PayForVal) FROM TCP_Book_PayFor WHERE PUListNo=@p0 AND PayForType=@p1),0)", p_strListNo, p_strType))
    End Function

    ''' <summary>Waits for a PDF printed since p_datFrom whose text holds all the parts, and returns its text ("" if none comes).</summary>
    Private Shared Function PrintedText(ByVal p_datFrom As Date, ParamArray p_strParts() As String) As String
        ' The search polls every 500 ms for up to 60 s. Each pass converts the newest matching
        ' PDFs first with pdftotext -layout and returns the first text that contains every part.
        Dim p_end = Date.Now.AddSeconds(60)
        While Date.Now < p_end
            For Each p_file In New IO.DirectoryInfo("/var/spool/cups-pdf/out").GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= p_datFrom).OrderByDescending(Function(f) f.LastWriteTime)
                Dim p_info As New ProcessStartInfo("pdftotext", "-layout """ & p_file.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
                Using p_proc = Process.Start(p_info)
                    Dim p_text = p_proc.StandardOutput.ReadToEnd()
                    p_proc.WaitForExit()
                    If p_strParts.All(Function(s) p_text.Contains(s)) Then Return p_text
                End Using
            Next
            Threading.Thread.Sleep(500)
        End While
        Return ""
    End Function
End Class
