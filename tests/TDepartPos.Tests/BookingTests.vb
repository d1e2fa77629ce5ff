Imports TDepartPos.mdlDataBase

''' <summary>
''' Table bookings (预订管理): frmBookEdit as frmBookInform opens it, with its table, dish, deposit,
''' print, SMS, receive, cancel and restore steps. Tables: V01/V02 are received today (left in use),
''' other bookings lie on later days (V01-V03). Shift: the first one (午市) that SignIn picks.
''' </summary>
Public Class BookingTests

    ''' <summary>A new booking as frmBookInform's 新建预订 opens it: guest, day, saved, then tables picked.</summary>
    Private Shared Function NewBooking(ByVal p_strName As String, ByVal p_datDay As Date, ByVal ParamArray p_strTables() As String) As frmBookEdit
        ' A new-flagged form with ListNo "0" has no saved booking yet. The tests read m_strListNo
        ' only after Button1 has saved it, and then use it as the key in their SQL queries.
        Dim p_frm As New frmBookEdit With {.m_blnIsNewFlag = True, .m_strListNo = "0"}
        p_frm.Show()
        p_frm.TextBox1.Text = p_strName
        p_frm.TextBox2.Text = "13800138000"
        p_frm.DateTime1.Value = p_datDay
        ' The header is saved before any table is picked. A blank guest name makes this save fail
        ' (see BookingWithoutGuestNameIsRefused), so callers must pass a name.
        p_frm.Button1.PerformClick()
        ' With no tables given, the picker is skipped and the booking has no tables. The refusal
        ' test uses this to reach the missing-main-table message.
        If p_strTables.Length > 0 Then
            ' The dialog handler is set up before Button4, whose click opens frmBookSelTable.
            ' Because the handler comes first, it can act on the dialog once it is shown.
            Ui.OnDialog(Of frmBookSelTable)(Sub(f)
                                                For Each p_item As ListViewItem In f.ListView1.Items
                                                    ' Checked is assigned on every row, not just set on
                                                    ' matches, so unlisted tables end up unchecked. With
                                                    ' ("V01","V02"), row V03 is left unchecked, and only
                                                    ' exact text matches count.
                                                    p_item.Checked = p_strTables.Contains(p_item.Text)
                                                Next
                                                f.Button1.PerformClick()
                                            End Sub)
            p_frm.Button4.PerformClick()
        End If
        Return p_frm
    End Function

    ''' <summary>
    ''' Adds a dish in three steps: pick the item in frmItemSelList, enter its count in
    ''' frmBookItemEdit, then let ButtonM1 open that chain. Both handlers are set up before the
    ''' click, in the order the dialogs appear.
    ''' </summary>
    Private Shared Sub AddDish(ByVal p_frm As frmBookEdit, ByVal p_strItemNo As String, ByVal p_intCount As Integer)
        Ui.OnDialog(Of frmItemSelList)(Sub(f)
                                           For Each p_item As ListViewItem In f.ListView1.Items
                                               ' Selected is set on every row, so only rows whose
                                               ' number equals p_strItemNo are chosen. If nothing
                                               ' matches, no row is selected.
                                               p_item.Selected = (p_item.Text = p_strItemNo)
                                           Next
                                           f.Button2.PerformClick()
                                       End Sub)
        Ui.OnDialog(Of frmBookItemEdit)(Sub(f)
                                            ' The count goes in as text. For example, 2 becomes
                                            ' "2", and the first test then finds it stored as
                                            ' 2.000.
                                            f.TextBox2.Text = p_intCount.ToString()
                                            f.Button1.PerformClick()
                                        End Sub)
        p_frm.ButtonM1.PerformClick()
    End Sub

    ''' <summary>
    ''' Adds a cash deposit through frmBookPayFor's Button2. In the first test, 200 ends up as the
    ''' payment row "现金 200.00".
    ''' </summary>
    Private Shared Sub AddCash(ByVal p_frm As frmBookEdit, ByVal p_intValue As Integer)
        Ui.OnDialog(Of frmBookPayFor)(Sub(f)
                                          f.TextBox1.Text = p_intValue.ToString()
                                          f.Button2.PerformClick()
                                      End Sub)
        p_frm.Button3.PerformClick()
    End Sub

    ''' <summary>
    ''' Returns the booking's BillState. The tests expect 0 for an open booking, 2 after receiving
    ''' and 3 after cancelling.
    ''' </summary>
    Private Shared Function BookState(ByVal p_strNo As String) As Integer
        Return CInt(Scalar("SELECT BillState FROM TCP_Book_Bill WHERE ListNo=@p0", p_strNo))
    End Function

    ''' <summary>The text of the newest PDF printed since p_datStart that holds every needle (waits for cups-pdf).</summary>
    Friend Shared Function WaitForPdf(ByVal p_datStart As Date, ByVal ParamArray p_strNeedles() As String) As String
        ' Polls up to 60 times with a 500 ms pause, about 30 seconds plus the pdftotext time.
        ' After that it returns "", so the caller's Contains assertions fail instead of hanging.
        For p_intTry As Integer = 1 To 60
            ' Files written from one second before p_datStart are accepted, which allows for
            ' timestamp rounding. Newest files are checked first, so the latest matching print
            ' wins.
            For Each p_file In New IO.DirectoryInfo("/var/spool/cups-pdf/out").GetFiles("*.pdf").
                               Where(Function(x) x.LastWriteTime >= p_datStart.AddSeconds(-1)).OrderByDescending(Function(x) x.LastWriteTime)
                ' pdftotext with "-" writes the text to stdout, and -layout keeps each line's
                ' columns together. The path is quoted to survive spaces, and UTF-8 decoding lets
                ' Chinese needles match.
                Dim p_proc = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & p_file.FullName & """ -") With {
                                           .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
                ' Standard output is read to the end before WaitForExit. This stops the child
                ' process from blocking on a full output pipe.
                Dim p_strText = p_proc.StandardOutput.ReadToEnd()
                p_proc.WaitForExit()
                ' Every needle must be present. A PDF from another test that shares one needle but
                ' not the booking number is skipped.
                If p_strNeedles.All(Function(n) p_strText.Contains(n)) Then Return p_strText
            Next
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub BookingIsMadeWithTablesDishesAndDeposit()
        Assert.True(SignIn())
        Dim p_strNo As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("王先生", Today.AddDays(1), "V01", "V02")
                   AddDish(f, "0201", 2)
                   AddCash(f, 200)
                   p_strNo = f.m_strListNo
                   f.Close()
               End Sub)
        ' Rows(0) throws if no matching booking was saved, which fails the test before the field
        ' checks run.
        Dim p_row = Query("SELECT BillState,BillDate,BillRuns FROM TCP_Book_Bill WHERE ListNo=@p0 AND CustomName='王先生'", p_strNo).Rows(0)
        Assert.Equal(0, CInt(p_row("BillState")))
        ' The picker was set to midnight, yet the saved time is 10:30 on the chosen day, because
        ' 10.5 hours is added to the date.
        Assert.Equal(Today.AddDays(1).AddHours(10.5), CDate(p_row("BillDate")))
        Assert.Equal("午市", p_row("BillRuns"))
        Assert.Equal("V01,V02", Scalar("SELECT GROUP_CONCAT(TableNo ORDER BY TableNo) FROM TCP_Book_Table WHERE BListNo=@p0", p_strNo))
        ' 76.00 for two of item 0201 implies a unit price of 38.00, since 2 × 38.00 = 76.00.
        Assert.Equal("0201 2.000 76.00", Scalar("SELECT CONCAT(ItemNo,' ',ItemCount,' ',ItemValue) FROM TCP_Book_Item WHERE BListNo=@p0", p_strNo))
        Assert.Equal("现金 200.00", Scalar("SELECT CONCAT(PayForType,' ',PayForVal) FROM TCP_Book_PayFor WHERE BListNo=@p0", p_strNo))
    End Sub

    <Fact>
    Public Sub BookingShowsInTheListAndTheSevenDayForecast()
        Assert.True(SignIn())
        Dim p_strDay = Today.AddDays(1).ToString("yyyy-MM-dd")
        Dim p_lstRows As New List(Of String)
        Dim p_strCell As String = ""
        Ui.Run(Sub()
                   ' The list dialog's handler is set up before Main.ShowForm opens frmBookInform.
                   ' Button1 fills ListView1, and columns 4 and 15 hold the guest and the tables.
                   NewBooking("李女士", Today.AddDays(1), "V03").Close()
                   Ui.OnDialog(Of frmBookInform)(Sub(f)
                                                     f.Button1.PerformClick()
                                                     For Each p_item As ListViewItem In f.ListView1.Items
                                                         p_lstRows.Add(p_item.SubItems(4).Text & "@" & p_item.SubItems(15).Text)
                                                     Next
                                                     f.Close()
                                                 End Sub)
                   Main.ShowForm("frmBookInform")
                   Ui.OnDialog(Of frmBookTableTJ)(Sub(f)
                                                      ' The forecast column is found by a header equal to
                                                      ' tomorrow in yyyy-MM-dd. First throws if that day
                                                      ' or table V03 is missing.
                                                      Dim p_intCol = f.ListView1.Columns.Cast(Of ColumnHeader).First(Function(c) c.Text = p_strDay).Index
                                                      p_strCell = f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "V03").SubItems(p_intCol).Text
                                                      f.Close()
                                                  End Sub)
                   Main.ShowForm("frmBookTableTJ")
               End Sub)
        ' The tables column joins the table number and another text with "|".
        Assert.Contains("李女士@V03|梅花厅", p_lstRows)
        Assert.Equal("午市", p_strCell)
    End Sub

    <Fact>
    Public Sub BookingSlipPrintsToThePdfPrinter()
        Assert.True(SignIn())
        ' The start time is taken before printing, so WaitForPdf ignores PDFs left by earlier
        ' runs.
        Dim p_datStart = Date.Now
        Dim p_strNo As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("钱先生", Today.AddDays(4), "V02")
                   AddCash(f, 300)
                   p_strNo = f.m_strListNo
                   ' The print dialog handler is set up before Button6 opens frmPOSBookPrint.
                   Ui.OnDialog(Of frmPOSBookPrint)(Sub(p) p.Button1.PerformClick())
                   f.Button6.PerformClick()
                   f.Close()
               End Sub)
        ' The slip shows the booking number as "TP" plus the ListNo zero-padded to six digits. For
        ' example, "42" becomes TP000042.
        Dim p_strText = WaitForPdf(p_datStart, "mpBookNo = TP" & CLng(p_strNo).ToString("000000"), "钱先生")
        Assert.Contains("mpTableNos = V02,", p_strText)
        ' On the slip the cash amount appears without decimals, "现金300", unlike the 300.00 stored
        ' in the table.
        Assert.Contains("mpPayForText = 现金300,", p_strText)
    End Sub

    <Fact>
    Public Sub SmsConfirmationIsQueued()
        Assert.True(SignIn())
        Dim p_strNo As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("孙先生", Today.AddDays(5))
                   ' The phone is changed after the save to a number used only here. The queued
                   ' row is then found by this number with SMS_State 0.
                   f.TextBox2.Text = "13811112222"
                   f.ButtonSMS1.PerformClick()
                   p_strNo = f.m_strListNo
                   f.Close()
               End Sub)
        Assert.StartsWith("孙先生您好", CStr(Scalar("SELECT SMS_Text FROM Web_SMS_Item WHERE SMS_TelNo=@p0 AND SMS_State=0", "13811112222")))
        Assert.Equal(1, CInt(Scalar("SELECT intSMS FROM TCP_Book_Bill WHERE ListNo=@p0", p_strNo)))
    End Sub

    <Fact>
    Public Sub ReceivingOpensTheTablesWithTheDishesAndTheDeposit()
        Assert.True(SignIn())
        Dim p_strNo As String = "", p_strState As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("周先生", Today, "V01", "V02")
                   AddDish(f, "0201", 2)
                   AddCash(f, 200)
                   ' Button7 receives the booking. The booking is dated today because receiving on
                   ' another day is refused, as the refusal test shows.
                   f.Button7.PerformClick()
                   p_strNo = f.m_strListNo
                   p_strState = f.LabelT3.Text
                   f.Close()
               End Sub)
        ' Builds one text per open bill: table, table state, sum of dish values, and sum of cash
        ' payments. IFNULL turns a bill with no rows into 0.
        Dim p_bills = Query("SELECT CONCAT(b.TableNo,' ',t.TableState,' ',IFNULL((SELECT SUM(ItemValue) FROM TCP_Bill_Item i WHERE i.Bill_No=b.Bill_No),0)," &
                            "' ',IFNULL((SELECT SUM(PayForVal) FROM TCP_Bill_PayFor p WHERE p.Bill_No=b.Bill_No AND p.PayForType='现金'),0)) " &
                            "FROM TCP_Bill_Inform b JOIN TCP_Table_Inform t ON t.TableNo=b.TableNo WHERE b.CustomName='周先生' AND b.BillState=1 ORDER BY b.TableNo")
        ' Both tables are opened in state 1. The dishes and the deposit land only on V01's bill,
        ' so V02's bill shows 0.00 0.00.
        Assert.Equal({"V01 1 76.00 200.00", "V02 1 0.00 0.00"}, p_bills.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal("完成", p_strState)
        Assert.Equal(2, BookState(p_strNo))
    End Sub

    <Fact>
    Public Sub BookingIsCancelledAndRestored()
        Assert.True(SignIn())
        Dim p_strNo As String = ""
        Dim p_intCancelled As Integer
        Ui.Run(Sub()
                   Dim f = NewBooking("吴女士", Today.AddDays(3))
                   p_strNo = f.m_strListNo
                   ' The state is read inside Ui.Run, between cancelling with Button8 and
                   ' restoring, so the cancelled value 3 is captured before Button9 resets it.
                   f.Button8.PerformClick()
                   p_intCancelled = BookState(p_strNo)
                   ' A second form loads the existing booking by ListNo, so the restore is done
                   ' from a freshly opened form.
                   Dim g As New frmBookEdit With {.m_blnIsNewFlag = False, .m_strListNo = p_strNo}
                   g.Show()
                   g.Button9.PerformClick()
               End Sub)
        Assert.Equal(3, p_intCancelled)
        Assert.Equal(0, BookState(p_strNo))
    End Sub

    <Fact>
    Public Sub BookingWithoutGuestNameIsRefused()
        Assert.True(SignIn())
        Dim p_strToast As String = ""
        Ui.Run(Sub()
                   ' Only a phone is entered and no name, so the save is refused and the refusal
                   ' is read from the last toast message.
                   Dim f As New frmBookEdit With {.m_blnIsNewFlag = True, .m_strListNo = "0"}
                   f.Show()
                   f.TextBox2.Text = "13833334444"
                   f.Button1.PerformClick()
                   p_strToast = DevComponents.DotNetBar.ToastNotification.Messages.Last()
                   f.Close()
               End Sub)
        Assert.Equal("请输入宾客名称！", p_strToast)
        ' A count of zero for this phone shows that the refused save wrote no row.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Book_Bill WHERE CustomTel=@p0", "13833334444")))
    End Sub

    <Fact>
    Public Sub CancelWithDepositAndReceivingOnAnotherDayOrWithoutMainTableAreRefused()
        Assert.True(SignIn())
        Dim p_lstMsg As New List(Of String)
        Dim p_strNo1 As String = "", p_strNo2 As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("郑先生", Today)
                   ' This booking is for today and has a deposit but no tables. It is used twice:
                   ' cancelling is refused because of the deposit, and receiving is refused for
                   ' lack of a main table.
                   AddCash(f, 100)
                   f.Button8.PerformClick()
                   ' Ui.LastMessage is read right after each click, so p_lstMsg keeps the refusals
                   ' in click order.
                   p_lstMsg.Add(Ui.LastMessage())
                   f.Button7.PerformClick()
                   p_lstMsg.Add(Ui.LastMessage())
                   p_strNo1 = f.m_strListNo
                   f.Close()
                   ' Has no deposit and no tables but is dated tomorrow, so the date refusal is
                   ' the one reported for it.
                   Dim g = NewBooking("冯先生", Today.AddDays(1))
                   g.Button7.PerformClick()
                   p_lstMsg.Add(Ui.LastMessage())
                   p_strNo2 = g.m_strListNo
                   g.Close()
               End Sub)
        Assert.Contains("该订单存在押金，不能取消！", p_lstMsg(0))
        Assert.Contains("必须指定主账台号", p_lstMsg(1))
        Assert.Contains("日期不同不能继续接待", p_lstMsg(2))
        ' Both bookings stay in state 0, so none of the refused actions changed the state.
        Assert.Equal(0, BookState(p_strNo1))
        Assert.Equal(0, BookState(p_strNo2))
    End Sub

    <Fact>
    Public Sub MainTableFollowsTheChoiceAndTheDeletion()
        Assert.True(SignIn())
        Dim p_lstMain As New List(Of String)
        Ui.Run(Sub()
                   Dim f = NewBooking("陈先生", Today.AddDays(2), "V01", "V03")
                   ' Item 1 is V03 here, as the first recorded main table shows. Double-clicking
                   ' it, raised through Ui.Raise, makes it the main table.
                   f.ListView1.Items(1).Selected = True
                   Ui.Raise(f.ListView1, "OnDoubleClick")
                   p_lstMain.Add(CStr(Scalar("SELECT TableNo FROM TCP_Book_Table WHERE BListNo=@p0 AND MainFlag=1", f.m_strListNo)))
                   f.ListView1.Items(1).Selected = True
                   ' Deleting the main table with Button5 moves MainFlag back to the remaining
                   ' V01.
                   f.Button5.PerformClick()
                   p_lstMain.Add(CStr(Scalar("SELECT TableNo FROM TCP_Book_Table WHERE BListNo=@p0 AND MainFlag=1", f.m_strListNo)))
                   f.Close()
               End Sub)
        Assert.Equal({"V03", "V01"}, p_lstMain.ToArray())
    End Sub

    <Fact>
    Public Sub MemberCardDepositIsTakenAndUnpaidScanPayIsNot()
        Assert.True(SignIn())
        Dim p_strNo As String = ""
        Ui.Run(Sub()
                   ' Seeds a member with a balance of 300 and a card number that frmVIPReadCard
                   ' will look up. Paying 120 by card should leave 300 − 120 = 180.
                   RunCommSql("INSERT INTO VIP_Main (VIP_No,VIP_Type,VIP_LiftSum) VALUES ('VBOOK1','金卡会员',300)", False, False, False)
                   RunCommSql("INSERT INTO VIP_Item (Sub_No,VIP_No,Sub_Name) VALUES ('88885001','VBOOK1','预订卡')", False, False, False)
                   Dim f = NewBooking("褚先生", Today.AddDays(6))
                   ' Inside the pay dialog, the card-read and card-info handlers are set up first.
                   ' Button3 is queued with BeginInvoke, so it runs after this handler returns,
                   ' once the dialog is processing messages.
                   Ui.OnDialog(Of frmBookPayFor)(Sub(p)
                                                     p.TextBox1.Text = "120"
                                                     Ui.OnDialog(Of frmVIPReadCard)(Sub(c)
                                                                                        c.TextBoxX1.Text = "88885001"
                                                                                        c.Button1.PerformClick()
                                                                                    End Sub)
                                                     Ui.OnDialog(Of frmVIPReadInform)(Sub(c) c.Button1.PerformClick())
                                                     p.BeginInvoke(New MethodInvoker(Sub() p.Button3.PerformClick()))
                                                 End Sub)
                   f.Button3.PerformClick()
                   ' The second payment of 50 goes through ButtonX1, which reports that no payment
                   ' service was found. The dialog is then closed by hand, so only the 120 card
                   ' row is stored.
                   Ui.OnDialog(Of frmBookPayFor)(Sub(p)
                                                     p.TextBox1.Text = "50"
                                                     p.BeginInvoke(New MethodInvoker(Sub()
                                                                                         p.ButtonX1.PerformClick()
                                                                                         p.Close()
                                                                                     End Sub))
                                                 End Sub)
                   f.Button3.PerformClick()
                   p_strNo = f.m_strListNo
                   f.Close()
               End Sub)
        Assert.Equal("会员卡 120.00", Scalar("SELECT GROUP_CONCAT(CONCAT(PayForType,' ',PayForVal)) FROM TCP_Book_PayFor WHERE BListNo=@p0", p_strNo))
        Assert.Equal(180D, CDec(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='VBOOK1'")))
        Assert.Contains("未找到支付服务系统！", Ui.LastMessage())
    End Sub

    <Fact>
    Public Sub PreOrderedDishIsEditedThroughItsDialog()
        Assert.True(SignIn())
        Dim p_strNo As String = ""
        Ui.Run(Sub()
                   Dim f = NewBooking("卫女士", Today.AddDays(6))
                   AddDish(f, "0101", 1)
                   ' The first dish row is selected and the edit handler is set up before ButtonM2
                   ' opens frmBookItemEdit. Count 1.5 at a price of 15 gives 1.5 × 15.00 = 22.50.
                   f.ListView3.Items(0).Selected = True
                   Ui.OnDialog(Of frmBookItemEdit)(Sub(d)
                                                       d.TextBox1.Text = "15"
                                                       d.TextBox2.Text = "1.5"
                                                       d.TextBox3.Text = "少冰"
                                                       d.Button1.PerformClick()
                                                   End Sub)
                   f.ButtonM2.PerformClick()
                   ' A second edit that changes only the remark keeps the fractional count.
                   f.ListView3.Items(0).Selected = True
                   Ui.OnDialog(Of frmBookItemEdit)(Sub(d)
                                                       d.TextBox3.Text = "加冰"
                                                       d.Button1.PerformClick()
                                                   End Sub)
                   f.ButtonM2.PerformClick()
                   p_strNo = f.m_strListNo
                   f.Close()
               End Sub)
        ' The expected row shows the price and count from the first edit and the remark from the
        ' second, with the value still 22.50.
        Assert.Equal("0101 1.500 15.00 22.50 加冰", Scalar("SELECT CONCAT(ItemNo,' ',ItemCount,' ',ItemPrice,' ',ItemValue,' ',Remarks) FROM TCP_Book_Item WHERE BListNo=@p0", p_strNo))
    End Sub
End Class
