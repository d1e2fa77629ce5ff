''' <summary>
''' Builds a pay-up (hand-over) report in ListView1 from grouped database totals. It runs in one of
''' two modes: a new pay-up covering settled records not yet assigned to any pay-up list up to the
''' DateTime1 cut-off, or a view of the records already stamped with list number m_strDefListNo.
''' Load restores the checkbox options and arms TimerRF, and the timer tick sets the cut-off and
''' department name before calling RefreshReport, which rebuilds every section and fills the
''' per-payment-type totals that Button4 hands to frmReportPayUpEdit. Button2 prints either
''' ListView1 directly or a POS copy that RefreshPOSPrintView builds in ListViewP. The options are
''' saved back to main_ParamList when the form closes. Handlers with an On Error jump go to their L0
''' label, clear the error and return, so a failure part-way through leaves whatever output was
''' built so far.
''' </summary>
Public Class frmReportPayUp

    ''' <summary>
    ''' Set to True only in Button4_Click after the edit form reports a saved pay-up, just before
    ''' the form closes, so the caller can tell whether a pay-up was recorded.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean = False
    ''' <summary>
    ''' Chooses the mode used throughout RefreshReport. True filters on rows whose pay-up list
    ''' number is 0 or NULL, and False filters on rows whose number equals Val(m_strDefListNo). It
    ''' also decides which buttons Load enables.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Goes into the SQL through Val, so a non-numeric value becomes 0. Load replaces a blank value
    ''' with "0".
    ''' </summary>
    Public m_strDefListNo As String
    ''' <summary>
    ''' Used as the cut-off only in view mode. The timer tick copies it into DateTime1 instead of
    ''' the server time.
    ''' </summary>
    Public m_datDefEndTime As Date
    ''' <summary>
    ''' In new mode GetLastPayUpTime overwrites it with the previous pay-up's end time. No query
    ''' filters on it; it only appears in print titles and is passed to the edit form as the start
    ''' time.
    ''' </summary>
    Public m_datDefStartTime As Date
    Public m_strDefUserName As String
    ''' <summary>
    ''' Used only in view mode, where the timer tick passes it to GetDepartName to get the
    ''' department name printed in report titles.
    ''' </summary>
    Public m_strDefDListNo As String                                            '默认原单据的单号

    ''' <summary>
    ''' Starts as the local clock in Load and is replaced in new mode by GetServerDate on every
    ''' timer tick or refresh.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Filled in the timer tick, either from the selected department or via GetDepartName. It is
    ''' used only for the print title and the POS header.
    ''' </summary>
    Private m_strDepartName As String                                           '部门名称
    ''' <summary>
    ''' These nine payment totals are reset and accumulated only in the first section of
    ''' RefreshReport, the combined cashier summary. Button4 passes them to frmReportPayUpEdit, so
    ''' they always reflect the most recent refresh. Amounts whose payment type matches none of the
    ''' listed names go into m_fltOtherVal.
    ''' </summary>
    Private m_fltCashVal As Double
    Private m_fltCreditVal As Double
    Private m_fltVIPVal As Double
    Private m_fltHangVal As Double
    Private m_fltTicketVal As Double
    Private m_fltAliPayVal As Double
    Private m_fltWeiXinVal As Double
    Private m_fltBarCodeVal As Double
    Private m_fltOtherVal As Double

    ''' <summary>
    ''' Stays True until the first timer tick completes. It stops the CheckedChanged events raised
    ''' while Load restores the checkboxes from triggering refreshes before the first one.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' Persists the checkbox options on every close, including the close after a successful pay-up
    ''' and Escape via Button3.
    ''' </summary>
    Private Sub frmReportPayUp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveOrReadConfig(True)
    End Sub

    ''' <summary>
    ''' With True, writes the five checkboxes into main_ParamList.m_strReportPayForConfig as one
    ''' flag character each, in positions 1 to 5 for CheckBox1 to CheckBox5. With False, reads them
    ''' back. For example, only CheckBox1 and CheckBox4 checked gives "10010".
    ''' </summary>
    Private Sub SaveOrReadConfig(ByVal p_blnSaveFlag As Boolean)
        On Error GoTo L0

        ' The first assignment uses = to restart the string and the rest use &= to append. The
        ' append order must match the Mid positions read in the Else branch.
        If p_blnSaveFlag Then
            If CheckBox1.Checked Then                                               '营业项目统计
                main_ParamList.m_strReportPayForConfig = "1"
            Else
                main_ParamList.m_strReportPayForConfig = "0"
            End If
            If CheckBox2.Checked Then                                               '营业项目类型统计
                main_ParamList.m_strReportPayForConfig &= "1"
            Else
                main_ParamList.m_strReportPayForConfig &= "0"
            End If
            If CheckBox3.Checked Then                                               '58mm格式
                main_ParamList.m_strReportPayForConfig &= "1"
            Else
                main_ParamList.m_strReportPayForConfig &= "0"
            End If
            If CheckBox4.Checked Then                                               '显示协议客户账目
                main_ParamList.m_strReportPayForConfig &= "1"
            Else
                main_ParamList.m_strReportPayForConfig &= "0"
            End If
            If CheckBox5.Checked Then                                               'POS格式
                main_ParamList.m_strReportPayForConfig &= "1"
            Else
                main_ParamList.m_strReportPayForConfig &= "0"
            End If
        Else
            ' Mid on a shorter string returns an empty string, so a missing position reads as
            ' unchecked. For example, a saved value of "11" restores CheckBox1 and CheckBox2 and
            ' clears the other three.
            If Mid(Trim(main_ParamList.m_strReportPayForConfig), 1, 1) = "1" Then   '营业项目统计
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If Mid(Trim(main_ParamList.m_strReportPayForConfig), 2, 1) = "1" Then  '营业项目类型统计
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
            If Mid(Trim(main_ParamList.m_strReportPayForConfig), 3, 1) = "1" Then   '58mm格式
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If
            If Mid(Trim(main_ParamList.m_strReportPayForConfig), 4, 1) = "1" Then   '显示协议客户账目  
                CheckBox4.Checked = True
            Else
                CheckBox4.Checked = False
            End If
            If Mid(Trim(main_ParamList.m_strReportPayForConfig), 5, 1) = "1" Then   'POS格式  
                CheckBox5.Checked = True
            Else
                CheckBox5.Checked = False
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape routes through Button3_Click, so it closes the form and the options are saved as on
    ''' any close.
    ''' </summary>
    Private Sub frmReportPayUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0

        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)                                                       '取消
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the options first so the checkboxes are set before any refresh. The CheckedChanged
    ''' events raised here are ignored because m_blnIsFristRefresh is still True.
    ''' </summary>
    Private Sub frmReportPayUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L0

        Call SaveOrReadConfig(False)
        m_datServerTime = Now()
        ' A temporary value only; the timer tick replaces it with the server time (new mode) or
        ' m_datDefEndTime (view mode).
        DateTime1.Value = m_datServerTime
        ' Makes Val give 0 for a blank list number in the view-mode queries.
        If Trim(m_strDefListNo) = "" Then m_strDefListNo = "0"
        ' In new mode, refresh is enabled and print is disabled until a pay-up is made, and the
        ' pay-up button follows the permission result GetUserLimits returns for the given key. In
        ' view mode only printing is enabled.
        If m_blnIsNewFlag = True Then
            Button1.Enabled = True
            Button2.Enabled = False
            If GetUserLimits("men_bar1204") Then
                Button4.Enabled = True
            Else
                Button4.Enabled = False
            End If
        Else
            Button2.Enabled = True
            Button1.Enabled = False
            Button4.Enabled = False
        End If
        ' Defers the queries to the timer so the form can finish loading and paint before the
        ' database work starts.
        TimerRF.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Acts as the single refresh entry point: the first timer tick, Button1 and the two checkbox
    ''' handlers all call it. It turns the timer off so the timer fires only once.
    ''' </summary>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo L0

        TimerRF.Enabled = False
        If m_blnIsNewFlag Then
            ' In new mode every call resets the cut-off to the current server time, so a manually
            ' edited DateTime1 is replaced whenever Refresh or a refreshing checkbox is used.
            ' Setting the value also raises DateTime1_ValueChanged, which may move it to the
            ' allowed day.
            m_datServerTime = GetServerDate()
            DateTime1.Value = m_datServerTime
            Call GetLastPayUpTime()
            m_strDepartName = Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
        Else
            DateTime1.Value = m_datDefEndTime
            ' View mode shows the stored end time of the existing pay-up and looks the department
            ' up from m_strDefDListNo.
            m_strDepartName = GetDepartName(m_strDefDListNo)
        End If
        Call RefreshReport()
        ListView1.Focus()
        ' Cleared only after the first refresh so later checkbox changes trigger refreshes.
        m_blnIsFristRefresh = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets m_datDefStartTime to the EndTime of the pay-up with the highest ListNo for the selected
    ''' department. With no earlier pay-up, or a NULL EndTime, the fixed default stays in place.
    ''' </summary>
    Private Sub GetLastPayUpTime()                                                          '取得上次付款时间
        On Error GoTo L0

        ' The string literal is converted to a Date implicitly by Visual Basic.
        m_datDefStartTime = "2001-01-01"
        sqlstr = "SELECT EndTime FROM TCP_PayUp_List WHERE ListNo=" & _
                 "(SELECT Max(ListNo) FROM TCP_PayUp_List WHERE DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ")"
        ' mds and sqlstr are shared with the other report methods, so each query clears and
        ' replaces the same DataSet.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                    m_datDefStartTime = mds.Tables(0).Rows(0).Item("EndTime")
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 from scratch in a fixed order of sections. The sections are: the cashier
    ''' payment summary with subtotals, bill totals, booking deposits, paid but unsettled bills,
    ''' totals per payment type, and optionally item types (CheckBox2), items (CheckBox1) and
    ''' agreement customers (CheckBox4). Sections are separated by blank rows tagged "--". Every row
    ''' gets exactly two sub-items, which RefreshPOSPrintView relies on.
    ''' </summary>
    Private Sub RefreshReport()                                                             '刷新数据
        On Error GoTo L0

        Dim i As Long
        Dim ii As Long
        Dim j As Double
        Dim strPayForName As String
        Dim objItem As ListViewItem
        Dim f_fltPayForVal As Double
        Dim f_fltSumPayFor As Double
        Dim f_fltSumItemCount As Double
        Dim f_fltSumItemVal As Double
        Dim f_strTradeMan As String
        Dim f_strPayForType As String
        Dim f_strReckonMan As String

        Dim l_intSelIndex = 0
        ' The selected row is remembered by position and reselected at the end if the new list
        ' still has that many rows.
        If ListView1.SelectedItems.Count > 0 Then l_intSelIndex = ListView1.SelectedItems(0).Index          '取得所选行

        ListView1.Items.Clear()
        ' The totals accumulate with +=, so they must be zeroed before the first section or a
        ' refresh would double them.
        m_fltCashVal = 0
        m_fltCreditVal = 0
        m_fltVIPVal = 0
        m_fltHangVal = 0
        m_fltTicketVal = 0
        m_fltAliPayVal = 0
        m_fltWeiXinVal = 0
        m_fltBarCodeVal = 0
        m_fltOtherVal = 0

        '--付款汇总
        f_strReckonMan = ""
        ' Starts section one. Its variables are shared with the later cashier-style sections and
        ' are reset again before each of them.
        strPayForName = ""
        f_strTradeMan = ""
        f_fltSumPayFor = 0                                                          '小计合计
        j = 0                                                                       '合计
        ' The inner UNION ALL combines payments on bills in state 2, grouped by ReckonMan, with
        ' booking payments grouped by TradeMan renamed to ReckonMan. The outer GROUP BY merges a
        ' cashier and payment type that appear in both. For example, cashier A with 300 cash from
        ' bills and 100 cash from bookings gives one row: A, cash, 400.
        sqlstr = "SELECT ReckonMan,PayForType,SUM(SumPayFor)AS SumPayFor FROM ("
        ' New mode picks rows not yet stamped with a pay-up list number (0 or NULL). View mode
        ' picks rows stamped with Val(m_strDefListNo).
        If m_blnIsNewFlag Then                                                      '结账交款
            sqlstr &= "SELECT b.ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Bill_PayFor a,TCP_Bill_Inform b " & _
                      "WHERE a.Bill_No=b.Bill_No And b.BillState=2 And (b.PUListNo=0 OR b.PUListNo IS NULL)"
        Else                                                                        '根据单号统计
            sqlstr &= "SELECT b.ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Bill_PayFor a,TCP_Bill_Inform b " & _
                      "WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.PUListNo=" & Val(m_strDefListNo)
        End If
        ' Only an upper time bound is applied, formatted as text with seconds. The department
        ' always comes from the currently selected department in main_ParamList, in both modes.
        sqlstr &= " And b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                  "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        '帐面金额
        sqlstr &= " Group By b.ReckonMan,a.PayForType"
        '以下添加收款
        If m_blnIsNewFlag Then                                                      '结账交款
            ' The booking half uses the payment row's own PUListNo and TradeTime, unlike the bill
            ' half, which uses the bill header's.
            sqlstr &= " UNION ALL SELECT a.TradeMan AS ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                      "WHERE a.BListNo=b.ListNo And (a.PUListNo=0 Or a.PUListNo IS NULL)"
        Else                                                                        '根据单号统计
            sqlstr &= " UNION ALL SELECT a.TradeMan AS ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                       "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                       "WHERE a.BListNo=b.ListNo And a.PUListNo=" & Val(m_strDefListNo)
        End If
        sqlstr &= " And a.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                 "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        '收欠款
        sqlstr &= " Group By a.TradeMan,a.PayForType) t Group By t.ReckonMan,t.PayForType Order By t.ReckonMan ASC,t.PayForType ASC"
        '按汇总
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' i is turned into the last row index for the inclusive For loop below. An empty
                ' result skips the whole section, including its total row.
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    ' The first row's cashier seeds the grouping key so the loop does not emit an
                    ' empty subtotal before the first cashier.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonMan")) Then       '员工
                        f_strReckonMan = Trim(mds.Tables(0).Rows(0).Item("ReckonMan"))
                    Else
                        f_strReckonMan = ""
                    End If
                    strPayForName = f_strReckonMan
                    For ii = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("ReckonMan")) Then       '员工
                            f_strTradeMan = Trim(mds.Tables(0).Rows(ii).Item("ReckonMan"))
                        Else
                            f_strTradeMan = ""
                        End If
                        ' Control-break logic that depends on the ORDER BY on ReckonMan. For rows
                        ' (A,cash,100), (A,card,50), (B,cash,30), the output is A cash 100, card
                        ' 50, subtotal 150, B cash 30, then subtotal 30 after the loop and a total
                        ' of 180.
                        If f_strTradeMan <> f_strReckonMan Then             '不是同一员工
                            objItem = New ListViewItem
                            objItem.Text = "小计: "                         '显示名称
                            objItem.SubItems.Add(" ")                       '付款方式
                            objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))  '付款金额
                            objItem.BackColor = Color.WhiteSmoke
                            objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                            ListView1.Items.Add(objItem)
                            f_fltSumPayFor = 0               '累加总数
                            f_strReckonMan = f_strTradeMan
                            strPayForName = f_strReckonMan
                        End If
                        objItem = New ListViewItem
                        ' The cashier name appears only on that cashier's first row; clearing
                        ' strPayForName leaves the name cell blank on the rows after it.
                        objItem.Text = strPayForName    '显示名称
                        If strPayForName.Length > 0 Then strPayForName = ""
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("PayForType")) Then       '付款类型
                            f_strPayForType = Trim(mds.Tables(0).Rows(ii).Item("PayForType"))
                            objItem.SubItems.Add(f_strPayForType)    '付款方式
                        Else
                            f_strPayForType = ""
                            objItem.SubItems.Add(" ")       '付款方式
                        End If
                        ' A NULL amount shows a blank cell and adds 0 to the subtotal, the total
                        ' and the matched payment-type total.
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumPayFor")) Then       '付款金额
                            f_fltPayForVal = mds.Tables(0).Rows(ii).Item("SumPayFor")
                            f_fltSumPayFor += f_fltPayForVal
                            j += f_fltPayForVal
                            objItem.SubItems.Add(Trim(f_fltPayForVal.ToString))     '付款金额
                        Else
                            f_fltPayForVal = 0
                            objItem.SubItems.Add(" ")   '付款金额
                        End If
                        ListView1.Items.Add(objItem)
                        ' Matches on the exact trimmed payment-type text. A NULL type becomes an
                        ' empty string and falls into the "other" total, as does any name not
                        ' listed.
                        Select Case f_strPayForType
                            Case "现金"
                                m_fltCashVal += f_fltPayForVal
                            Case "信用卡"
                                m_fltCreditVal += f_fltPayForVal
                            Case "会员卡"
                                m_fltVIPVal += f_fltPayForVal
                            Case "挂账"
                                m_fltHangVal += f_fltPayForVal
                            Case "抵用券"
                                m_fltTicketVal += f_fltPayForVal
                            Case "支付宝"
                                m_fltAliPayVal += f_fltPayForVal
                            Case "微信支付"
                                m_fltWeiXinVal += f_fltPayForVal
                            Case "扫码支付"
                                m_fltBarCodeVal += f_fltPayForVal
                            Case Else
                                m_fltOtherVal += f_fltPayForVal
                        End Select
                    Next
                    '小计
                    objItem = New ListViewItem
                    ' The loop only emits a subtotal when the cashier changes, so the last
                    ' cashier's subtotal is added here, followed by the grand total held in j.
                    objItem.Text = "小计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))  '付款金额
                    objItem.BackColor = Color.WhiteSmoke
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                    '合计
                    objItem = New ListViewItem
                    objItem.Text = "合计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(j.ToString))      '付款金额
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        '--单据合计统计
        sqlstr = "SELECT COUNT(Bill_No)AS BillCount,Sum(ManCount)AS ManCount,Sum(ItemValue)AS SumValue," & _
                 "Sum(ShouldValue)AS SumRateVal,Sum(FactValue)AS SumFactVal,Sum(AllBillRate)AS SumAllBillVal " & _
                 "FROM TCP_Bill_Inform"
        ' Returns one aggregate row, with the COUNT and sums over bills in state 2. New mode uses
        ' the same cut-off and department filter as above; view mode filters only on the pay-up
        ' list number.
        If m_blnIsNewFlag Then
            sqlstr &= " Where BillState=2 And ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                      "And (PUListNo=0 OR PUListNo IS NULL) And DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        Else
            sqlstr &= " Where BillState=2 And PUListNo=" & Val(m_strDefListNo)
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            ' An aggregate query without GROUP BY returns a row even when no bill matches, so this
            ' section normally shows with a count of 0. The NULL sums become 0.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                objItem = New ListViewItem
                objItem.Text = " "
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.Tag = "--"
                ListView1.Items.Add(objItem)
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                    ' j is reused here as a scratch value for the left-column figure of each of
                    ' the three rows.
                    j = mds.Tables(0).Rows(0).Item("BillCount")
                Else
                    j = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                    f_fltSumItemVal = mds.Tables(0).Rows(0).Item("SumValue")
                Else
                    f_fltSumItemVal = 0
                End If
                objItem = New ListViewItem
                ' The three rows pair bill count with consumption amount, person count with
                ' discounted amount, and summed AllBillRate with the actual received amount.
                objItem.Text = "单据数：" & Trim(j.ToString)
                objItem.SubItems.Add("消费金额")
                objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))
                ListView1.Items.Add(objItem)

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) Then
                    j = mds.Tables(0).Rows(0).Item("ManCount")
                Else
                    j = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumRateVal")) Then
                    f_fltSumItemVal = mds.Tables(0).Rows(0).Item("SumRateVal")
                Else
                    f_fltSumItemVal = 0
                End If
                objItem = New ListViewItem
                objItem.Text = "总人数：" & Trim(j.ToString)
                objItem.SubItems.Add("折后金额")
                objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))
                ListView1.Items.Add(objItem)

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillVal")) Then
                    j = mds.Tables(0).Rows(0).Item("SumAllBillVal")
                Else
                    j = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumFactVal")) Then
                    f_fltSumItemVal = mds.Tables(0).Rows(0).Item("SumFactVal")
                Else
                    f_fltSumItemVal = 0
                End If
                objItem = New ListViewItem
                objItem.Text = "抹零额：" & Trim(j.ToString)
                objItem.SubItems.Add("实收金额")
                objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))
                ListView1.Items.Add(objItem)
            End If
            mds.Clear()
        End If

        '--预订押金统计汇总
        f_strReckonMan = ""
        ' Section three lists booking payments on their own, in the same cashier and subtotal
        ' layout as section one. It does not touch the m_flt totals because these amounts are
        ' already counted through the UNION in section one, as the header text "已在交款中" states.
        strPayForName = ""
        f_strTradeMan = ""
        f_fltSumPayFor = 0                                                          '小计合计
        j = 0                                                                       '合计
        f_strPayForType = ""
        f_fltPayForVal = 0
        If m_blnIsNewFlag Then                                                      '结账交款
            ' Uses the same mode filter and time cut-off on the booking payment row as section
            ' one's booking half, so its rows match that half exactly.
            sqlstr = "SELECT a.TradeMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                     "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                     "WHERE a.BListNo=b.ListNo And (a.PUListNo=0 Or a.PUListNo IS NULL)"
        Else                                                                        '根据单号统计
            sqlstr = "SELECT a.TradeMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                     "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                     "WHERE a.BListNo=b.ListNo And a.PUListNo=" & Val(m_strDefListNo)
        End If
        sqlstr &= " And a.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
        "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        '收定金
        sqlstr &= " Group By a.TradeMan,a.PayForType Order By a.TradeMan ASC,a.PayForType ASC "
        '按汇总
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' The separator and header rows are added only when there is at least one
                    ' deposit row.
                    objItem = New ListViewItem
                    objItem.Text = " "
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.Tag = "--"
                    ListView1.Items.Add(objItem)
                    objItem = New ListViewItem
                    objItem.Text = "*预订押金*"
                    objItem.SubItems.Add("已在交款中")
                    objItem.SubItems.Add(" ")
                    ' Header rows take LabelT1's font, and RefreshPOSPrintView copies each row's
                    ' font into the POS list.
                    objItem.Font = LabelT1.Font
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)

                    i -= 1
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then       '员工
                        f_strReckonMan = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        f_strReckonMan = ""
                    End If
                    strPayForName = f_strReckonMan
                    ' Same control break on TradeMan as in section one; it relies on the ORDER BY
                    ' a.TradeMan.
                    For ii = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("TradeMan")) Then       '员工
                            f_strTradeMan = Trim(mds.Tables(0).Rows(ii).Item("TradeMan"))
                        Else
                            f_strTradeMan = ""
                        End If
                        If f_strTradeMan <> f_strReckonMan Then             '不是同一员工
                            objItem = New ListViewItem
                            objItem.Text = "小计: "                         '显示名称
                            objItem.SubItems.Add(" ")                       '付款方式
                            objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))              '付款金额
                            objItem.BackColor = Color.WhiteSmoke
                            objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                            ListView1.Items.Add(objItem)
                            f_fltSumPayFor = 0               '累加总数
                            f_strReckonMan = f_strTradeMan
                            strPayForName = f_strReckonMan
                        End If
                        objItem = New ListViewItem
                        objItem.Text = strPayForName    '显示名称
                        If strPayForName.Length > 0 Then strPayForName = ""
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("PayForType")) Then       '付款类型
                            f_strPayForType = Trim(mds.Tables(0).Rows(ii).Item("PayForType"))
                            objItem.SubItems.Add(f_strPayForType)    '付款方式
                        Else
                            f_strPayForType = ""
                            objItem.SubItems.Add(" ")       '付款方式
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumPayFor")) Then       '付款金额
                            f_fltPayForVal = mds.Tables(0).Rows(ii).Item("SumPayFor")
                            f_fltSumPayFor += f_fltPayForVal
                            j += f_fltPayForVal
                            objItem.SubItems.Add(Trim(f_fltPayForVal.ToString))     '付款金额
                        Else
                            f_fltPayForVal = 0
                            objItem.SubItems.Add(" ")   '付款金额
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                    '小计
                    objItem = New ListViewItem
                    ' Closes the last cashier's group and adds the deposit grand total.
                    objItem.Text = "小计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))  '付款金额
                    objItem.BackColor = Color.WhiteSmoke
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                    '合计
                    objItem = New ListViewItem
                    objItem.Text = "合计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(j.ToString))      '付款金额
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        '--未结账账目统计(预交款)
        f_strReckonMan = ""
        ' Section four shows payments on bills whose state is below 2, grouped by TradeMan. It has
        ' no pay-up list filter, so both modes show it. Its header marks the money as not part of
        ' this pay-up, so it feeds no pay-up totals.
        strPayForName = ""
        f_strTradeMan = ""
        f_fltSumPayFor = 0                                                          '小计合计
        j = 0                                                                       '合计
        f_strPayForType = ""
        f_fltPayForVal = 0
        sqlstr = "SELECT a.TradeMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                 "FROM TCP_Bill_PayFor a,TCP_Bill_Inform b " & _
                 "WHERE a.Bill_No=b.Bill_No And b.BillState<2"              '未结账
        ' The cut-off applies to the payment's TradeTime rather than the bill's ReckonTime,
        ' because these bills have no reckon step yet.
        sqlstr &= " And a.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                  "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        '未结账
        sqlstr &= " Group By a.TradeMan,a.PayForType Order By a.TradeMan ASC,a.PayForType ASC "
        '按汇总
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                objItem = New ListViewItem
                objItem.Text = " "
                objItem.SubItems.Add(" ")
                objItem.SubItems.Add(" ")
                objItem.Tag = "--"
                ListView1.Items.Add(objItem)
                objItem = New ListViewItem
                objItem.Text = "+已付未结账+"
                objItem.SubItems.Add("未在交款中")
                objItem.SubItems.Add("此款不交")
                objItem.Font = LabelT1.Font
                objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                ListView1.Items.Add(objItem)
                    i -= 1
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then       '员工
                        f_strReckonMan = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        f_strReckonMan = ""
                    End If
                    strPayForName = f_strReckonMan
                    ' Same control-break grouping as the earlier cashier sections, keyed on
                    ' TradeMan in sort order.
                    For ii = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("TradeMan")) Then       '员工
                            f_strTradeMan = Trim(mds.Tables(0).Rows(ii).Item("TradeMan"))
                        Else
                            f_strTradeMan = ""
                        End If
                        If f_strTradeMan <> f_strReckonMan Then             '不是同一员工
                            objItem = New ListViewItem
                            objItem.Text = "小计: "                         '显示名称
                            objItem.SubItems.Add(" ")                       '付款方式
                            objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))              '付款金额
                            objItem.BackColor = Color.WhiteSmoke
                            objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                            ListView1.Items.Add(objItem)
                            f_fltSumPayFor = 0               '累加总数
                            f_strReckonMan = f_strTradeMan
                            strPayForName = f_strReckonMan
                        End If
                        objItem = New ListViewItem
                        objItem.Text = strPayForName    '显示名称
                        If strPayForName.Length > 0 Then strPayForName = ""
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("PayForType")) Then       '付款类型
                            f_strPayForType = Trim(mds.Tables(0).Rows(ii).Item("PayForType"))
                            objItem.SubItems.Add(f_strPayForType)    '付款方式
                        Else
                            f_strPayForType = ""
                            objItem.SubItems.Add(" ")       '付款方式
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumPayFor")) Then       '付款金额
                            f_fltPayForVal = mds.Tables(0).Rows(ii).Item("SumPayFor")
                            f_fltSumPayFor += f_fltPayForVal
                            j += f_fltPayForVal
                            objItem.SubItems.Add(Trim(f_fltPayForVal.ToString))     '付款金额
                        Else
                            f_fltPayForVal = 0
                            objItem.SubItems.Add(" ")   '付款金额
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                    '小计
                    objItem = New ListViewItem
                    ' Final subtotal for the last cashier, then the section total in j.
                    objItem.Text = "小计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(f_fltSumPayFor.ToString))  '付款金额
                    objItem.BackColor = Color.WhiteSmoke
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                    '合计
                    objItem = New ListViewItem
                    objItem.Text = "合计: "                         '显示名称
                    objItem.SubItems.Add(" ")                       '付款方式
                    objItem.SubItems.Add(Trim(j.ToString))      '付款金额
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
       
        '--付款分类汇总
        Dim f_dblSumVal As Double
        ' Section five repeats section one's UNION without the cashier column. Each row's amount
        ' should therefore equal the sum of that payment type across all cashiers in section one.
        Dim f_dblAccVal As Double
        sqlstr = "SELECT PayForType,SUM(SumPayFor)AS SumPayFor FROM ("
        If m_blnIsNewFlag Then                                                      '结账交款
            sqlstr &= "SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Bill_PayFor a,TCP_Bill_Inform b " & _
                      "WHERE a.Bill_No=b.Bill_No And b.BillState=2 And (b.PUListNo=0 OR b.PUListNo IS NULL)"
        Else                                                                        '根据单号统计
            sqlstr &= "SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Bill_PayFor a,TCP_Bill_Inform b " & _
                      "WHERE a.Bill_No=b.Bill_No And b.BillState=2 And b.PUListNo=" & Val(m_strDefListNo)
        End If
        sqlstr &= " And b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                  "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr &= " Group By a.PayForType"
        If m_blnIsNewFlag Then                                                      '结账交款
            sqlstr &= " UNION ALL SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                      "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                      "WHERE a.BListNo=b.ListNo And (a.PUListNo=0 Or a.PUListNo IS NULL)"
        Else                                                                        '根据单号统计
            sqlstr &= " UNION ALL SELECT a.PayForType,Sum(a.PayForVal)AS SumPayFor " & _
                       "FROM TCP_Book_PayFor a,TCP_Book_Bill b " & _
                       "WHERE a.BListNo=b.ListNo And a.PUListNo=" & Val(m_strDefListNo)
        End If
        sqlstr &= " And a.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                  "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' The outer GROUP BY merges a payment type present in both bill and booking payments into
        ' one row.
        sqlstr &= " Group By a.PayForType) t Group By t.PayForType Order By t.PayForType ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    f_dblSumVal = 0
                    f_dblAccVal = 0
                    objItem = New ListViewItem
                    objItem.Text = " "
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.Tag = "--"
                    ListView1.Items.Add(objItem)
                    objItem = New ListViewItem
                    objItem.Text = "付款方式 "
                    objItem.SubItems.Add("付款金额")
                    objItem.SubItems.Add(" ")
                    objItem.Font = LabelT1.Font
                    objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                    ' i is not decremented in this section, so the loop runs to i - 1.
                    For ii = 0 To i - 1
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("PayForType")) Then       '付款方式
                            strPayForName = Trim(mds.Tables(0).Rows(ii).Item("PayForType"))
                            objItem.Text = strPayForName
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumPayFor")) Then       '付款金额
                            f_dblSumVal = mds.Tables(0).Rows(ii).Item("SumPayFor")
                            f_dblAccVal += f_dblSumVal
                            objItem.SubItems.Add(Trim(f_dblSumVal.ToString))     '付款金额
                        Else
                            objItem.SubItems.Add(" ")                       '付款金额
                        End If
                        ' Two-column rows put the amount in column 1, and this padding cell keeps
                        ' the two sub-items every row needs.
                        objItem.SubItems.Add(" ")
                        ListView1.Items.Add(objItem)
                    Next
                    ' This total row puts the amount in column 1 rather than column 2. Because
                    ' UseItemStyleForSubItems is False, the amount cell needs its own BackColor
                    ' set to match the row.
                    objItem = New ListViewItem
                    objItem.Text = "合计: "                         '显示名称
                    objItem.SubItems.Add(Trim(f_dblAccVal.ToString))  '付款金额
                    objItem.SubItems.Add(" ")
                    objItem.BackColor = Color.Linen
                    objItem.SubItems(1).BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = False          '改变后面的颜色
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        '--按项目类型统计
        If CheckBox2.Checked Then
            ' Runs only when CheckBox2 is checked. View mode filters on the pay-up list number
            ' alone, without the time or department conditions.
            f_fltSumItemVal = 0
            f_fltSumItemCount = 0
            sqlstr = "SELECT a.ItemType,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
            If m_blnIsNewFlag Then
                sqlstr &= " And b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                          "And (b.PUListNo=0 OR b.PUListNo IS NULL) " & _
                          "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            Else
                sqlstr &= " And b.PUListNo=" & Val(m_strDefListNo)
            End If
            sqlstr &= " Group By a.ItemType Order By a.ItemType ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count
                    If i > 0 Then
                        i -= 1
                        objItem = New ListViewItem
                        objItem.Text = " "
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.Tag = "--"
                        ListView1.Items.Add(objItem)
                        objItem = New ListViewItem
                        objItem.Text = "项目类型"
                        objItem.SubItems.Add("项目金额")
                        objItem.SubItems.Add("项目数量")
                        objItem.Font = LabelT1.Font
                        objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                        ListView1.Items.Add(objItem)
                        ' j is reused for both the amount and the count of each row, and the two
                        ' running totals sum them separately. Amount goes in column 1 and quantity
                        ' in column 2.
                        For ii = 0 To i
                            objItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("ItemType")) Then       '项目类型
                                objItem.Text = Trim(mds.Tables(0).Rows(ii).Item("ItemType"))
                            Else
                                objItem.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) Then       '项目金额
                                j = mds.Tables(0).Rows(ii).Item("SumValue")
                                f_fltSumItemVal += j
                                objItem.SubItems.Add(Trim(j.ToString))     '项目金额
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) Then       '项目数量
                                j = mds.Tables(0).Rows(ii).Item("SumCount")
                                f_fltSumItemCount += j
                                objItem.SubItems.Add(Trim(j.ToString))     '项目数量
                            Else
                                objItem.SubItems.Add(" ")                                       '项目数量
                            End If
                            ListView1.Items.Add(objItem)
                        Next
                        objItem = New ListViewItem
                        objItem.Text = "合计: "                         '显示名称
                        objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))  '项目金额
                        objItem.SubItems.Add(Trim(f_fltSumItemCount.ToString))   '项目数量
                        objItem.BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = True                  '改变后面的颜色
                        ListView1.Items.Add(objItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        '--按项目统计
        If CheckBox1.Checked Then
            ' Runs only when CheckBox1 is checked, with the same filters as the item-type section.
            f_fltSumItemVal = 0
            f_fltSumItemCount = 0
            sqlstr = "SELECT a.ItemType,a.ItemName,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
            If m_blnIsNewFlag Then
                sqlstr &= " And b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                          "And (b.PUListNo=0 OR b.PUListNo IS NULL) " & _
                          "And b.DListNo=" & Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            Else
                sqlstr &= " And b.PUListNo=" & Val(m_strDefListNo)
            End If
            ' Grouping by both type and name means the same item name under two types appears as
            ' two rows, and only the name is displayed.
            sqlstr &= " Group By a.ItemType,a.ItemName Order By a.ItemType ASC,a.ItemName ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count
                    If i > 0 Then
                        i -= 1
                        objItem = New ListViewItem
                        objItem.Text = " "
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.Tag = "--"
                        ListView1.Items.Add(objItem)
                        objItem = New ListViewItem
                        objItem.Text = "项目名称"
                        objItem.SubItems.Add("项目金额")
                        objItem.SubItems.Add("项目数量")
                        objItem.Font = LabelT1.Font
                        objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                        ListView1.Items.Add(objItem)
                        For ii = 0 To i
                            objItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("ItemName")) Then       '项目名称
                                objItem.Text = Trim(mds.Tables(0).Rows(ii).Item("ItemName"))
                            Else
                                objItem.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) Then       '项目金额
                                j = mds.Tables(0).Rows(ii).Item("SumValue")
                                f_fltSumItemVal += j
                                objItem.SubItems.Add(Trim(j.ToString))     '项目金额
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) Then       '项目数量
                                j = mds.Tables(0).Rows(ii).Item("SumCount")
                                f_fltSumItemCount += j
                                objItem.SubItems.Add(Trim(j.ToString))     '项目数量
                            Else
                                objItem.SubItems.Add(" ")                                       '项目数量
                            End If
                            ListView1.Items.Add(objItem)
                        Next
                        objItem = New ListViewItem
                        objItem.Text = "合计: "                         '显示名称
                        objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))  '项目金额
                        objItem.SubItems.Add(Trim(f_fltSumItemCount.ToString))   '项目数量
                        objItem.BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = True                  '改变后面的颜色
                        ListView1.Items.Add(objItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        '协议客户帐目统计
        Dim f_dblSumPayFor As Double
        ' Runs only when CheckBox4 is checked. Customer debt rows are matched by chain number and
        ' department name text, with single quotes doubled inside the literals. New mode takes
        ' rows with PayUpListNo 0 up to the cut-off; view mode takes rows stamped with the list
        ' number.
        Dim f_strCustomNo As String          '客户代码
        Dim f_strCustomName As String        '客户名称
        If CheckBox4.Checked Then                '可以查看协议客户帐目
            f_fltSumItemVal = 0
            f_dblSumPayFor = 0
            sqlstr = "SELECT b.CustomNo,b.CustomName,Sum(ScoreValue)AS SumValue,Sum(PayForValue)AS SumPayFor " & _
                     "FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
            If m_blnIsNewFlag Then
                sqlstr &= " Where a.CustomListNo=b.ListNo " & _
                          "And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' " & _
                          "And a.DepartName='" & Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartName), "'", "''") & "' " & _
                          "And a.PayUpListNo=0 " & _
                          "AND a.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr &= " Where a.CustomListNo=b.ListNo " & _
                          "And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' " & _
                          "And a.DepartName='" & Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartName), "'", "''") & "' " & _
                          "And a.PayUpListNo=" & Val(m_strDefListNo)
            End If
            sqlstr &= "GROUP BY b.CustomNo,b.CustomName Order By b.CustomNo ASC"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count
                    If i > 0 Then
                        i -= 1
                        objItem = New ListViewItem
                        objItem.Text = " "
                        objItem.SubItems.Add(" ")
                        objItem.SubItems.Add(" ")
                        objItem.Tag = "--"
                        ListView1.Items.Add(objItem)
                        objItem = New ListViewItem
                        objItem.Text = "协议客户"
                        objItem.SubItems.Add("挂账金额")
                        objItem.SubItems.Add("回款金额")
                        objItem.Font = LabelT1.Font
                        objItem.UseItemStyleForSubItems = True          '改变后面的颜色
                        ListView1.Items.Add(objItem)
                        ' Each row shows the summed debt amount and the summed repayment, and both
                        ' are totalled separately for the closing row.
                        For ii = 0 To i
                            objItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("CustomNo")) Then
                                f_strCustomNo = mds.Tables(0).Rows(ii).Item("CustomNo")                                     '客户代码
                            Else
                                f_strCustomNo = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("CustomName")) Then
                                f_strCustomName = mds.Tables(0).Rows(ii).Item("CustomName")
                            Else
                                f_strCustomName = ""
                            End If
                            ' The label combines whichever of code and name are present. For
                            ' example, "C01" and a name give "C01|name"; a code alone gives "C01";
                            ' otherwise just the name, possibly empty.
                            If f_strCustomNo.Length > 0 And f_strCustomName.Length > 0 Then       '客户代码|客户名称
                                objItem.Text = f_strCustomNo & "|" & f_strCustomName
                            ElseIf f_strCustomNo.Length > 0 Then
                                objItem.Text = f_strCustomNo
                            Else
                                objItem.Text = f_strCustomName
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) Then       '挂账金额
                                j = mds.Tables(0).Rows(ii).Item("SumValue")
                                f_fltSumItemVal += j
                                objItem.SubItems.Add(Trim(j.ToString))     '挂账金额
                            Else
                                objItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("SumPayFor")) Then       '回款金额
                                j = mds.Tables(0).Rows(ii).Item("SumPayFor")
                                f_dblSumPayFor += j
                                objItem.SubItems.Add(Trim(j.ToString))     '回款金额
                            Else
                                objItem.SubItems.Add(" ")                                       '回款金额
                            End If
                            ListView1.Items.Add(objItem)
                        Next
                        objItem = New ListViewItem
                        objItem.Text = "合计: "                         '显示名称
                        objItem.SubItems.Add(Trim(f_fltSumItemVal.ToString))       '挂账金额
                        objItem.SubItems.Add(Trim(f_dblSumPayFor.ToString))        '回款金额
                        objItem.BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = True                  '改变后面的颜色
                        ListView1.Items.Add(objItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' Reselects the row at the remembered position. If the rebuilt list is shorter, nothing is
        ' selected.
        If ListView1.Items.Count > l_intSelIndex Then                       '选择原来的行
            ListView1.Items(l_intSelIndex).Selected = True
        End If
        objItem = Nothing
        Exit Sub
L0:
        ' The error path also releases the current item; rows added before the error stay in the
        ' list.
        objItem = Nothing
        Err.Clear()
    End Sub


    ''' <summary>
    ''' With CheckBox5 checked, builds the POS copy and shows frmPOSPrinter with the form caption as
    ''' title. Otherwise it prints ListView1 through frmListViewPrintSet, with a subtitle holding
    ''' the start time, cut-off, operator and print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CheckBox5.Checked Then                                                    '打印POS格式
            Call RefreshPOSPrintView()
            Dim frmPrt = New frmPOSPrinter
            frmPrt.m_objListView = ListViewP
            frmPrt.m_strReportTitle = Me.Text
            frmPrt.ShowDialog()
            frmPrt.Dispose()
            frmPrt = Nothing
        Else
            Dim frmPrt As New frmListViewPrintSet
            frmPrt.m_strReportTitle = "营业交款报表——" & m_strDepartName
            frmPrt.m_strReportSubTitle = "开始时间:" & m_datDefStartTime.ToString("yyyy-MM-dd HH:mm:ss") & _
                                        ", 结束时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                                        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                        ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            frmPrt.m_objListView = ListView1
            ' All three width flags are False, so the printer form keeps the list's existing
            ' column widths.
            frmPrt.m_blnAutoPaygeWidth = False                        '按原来的宽度
            frmPrt.m_blnAutoPaygeWidth1 = False                       ' 主要是自动分栏的宽度
            frmPrt.m_blnAutoPaygeWidth2 = False                       '表格宽度
            frmPrt.ShowDialog()
            frmPrt.Dispose()
            frmPrt = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which saves the checkbox options.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reuses the timer handler, so in new mode Refresh also reloads the server time, the previous
    ''' start time and the department.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call TimerRF_Tick(sender, e)             '刷新
    End Sub

    ''' <summary>
    ''' Enter reruns RefreshReport directly, without resetting the cut-off or the start time.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Unless main_ParamList.m_blnReportFindLongDay is set, a value earlier than
    ''' m_datReportServerDay is moved to that day while keeping its time of day. For example,
    ''' picking an earlier day at 14:30:00 gives the allowed day at 14:30:00.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(sender As Object, e As EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0

        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date and time strings are joined and converted implicitly to a Date before
                ' assignment.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListViewP for POS printing. CheckBox3 selects the narrow 58mm widths and Label1's
    ''' font, otherwise wider widths and LabelT1's font. It adds a header block, then copies every
    ''' ListView1 row.
    ''' </summary>
    Private Sub RefreshPOSPrintView()   '刷新打印界面
        On Error GoTo L0
        Dim i As Integer
        Dim j As Integer
        Dim objItem As ListViewItem

        ListViewP.Items.Clear()
        If CheckBox3.Checked Then                                              '是否58mm纸打印
            ListViewP.Font = Label1.Font
            ListViewP.Columns.Item(0).Width = 92
            ListViewP.Columns.Item(1).Width = 52
            ListViewP.Columns.Item(2).Width = 50
        Else
            ListViewP.Font = LabelT1.Font
            ListViewP.Columns.Item(0).Width = 100
            ListViewP.Columns.Item(1).Width = 80
            ListViewP.Columns.Item(2).Width = 70
        End If
        ' Header block: start time, cut-off, department, print time and operator, each on its own
        ' row with the amount and note columns blank.
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = "开始时间：" & m_datDefStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = "结束时间：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = "所属部门：" & m_strDepartName
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = "打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss")
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = "打 印 人：" & Trim(main_ParamList.m_strUserName)
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem                                                      '报表标题
        objItem.Text = " "
        objItem.SubItems.Add(" ")                               '金额
        objItem.SubItems.Add(" ")                               '备注
        ' The "--" tag marks separator rows in both lists; copying the tag below carries that
        ' marker over from ListView1.
        objItem.Tag = "--"
        ListViewP.Items.Add(objItem)
        objItem = New ListViewItem
        objItem.Text = "收银员"
        objItem.SubItems.Add("付款方式")
        objItem.SubItems.Add("金额")
        objItem.UseItemStyleForSubItems = True          '改变后面的颜色
        ListViewP.Items.Add(objItem)
        ' Every row RefreshReport adds has two sub-items, so reading SubItems(1) and SubItems(2)
        ' holds for each copied row. Text, tag and font are copied; row colours are not.
        j = ListView1.Items.Count - 1
        For i = 0 To j
            objItem = New ListViewItem
            objItem.Text = ListView1.Items(i).Text
            objItem.SubItems.Add(ListView1.Items(i).SubItems(1).Text)
            objItem.SubItems.Add(ListView1.Items(i).SubItems(2).Text)
            objItem.Tag = ListView1.Items(i).Tag
            objItem.Font = ListView1.Items(i).Font
            ListViewP.Items.Add(objItem)
        Next
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Disables itself while the edit dialog is open. It passes the start time, cut-off, operator
    ''' and the nine payment totals from the last refresh, with list number "0" for a new pay-up.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click       '执行交款
        On Error GoTo L0

        Button4.Enabled = False
        ' Captures the dialog's result before the dialog is disposed so it can be tested
        ' afterwards.
        Dim blnValue = False

        Dim frmE As New frmReportPayUpEdit
        frmE.m_blnIsNewFlag = True
        frmE.m_datStartTime = m_datDefStartTime                 '开始时间
        frmE.m_datEndTime = DateTime1.Value                     '截止时间
        frmE.m_strUserName = Trim(main_ParamList.m_strUserName)
        frmE.m_fltCashVal = m_fltCashVal                        '现金
        frmE.m_fltCreditVal = m_fltCreditVal                    '信用卡
        frmE.m_fltVIPVal = m_fltVIPVal                          '会员卡
        frmE.m_fltHangVal = m_fltHangVal                        '挂账
        frmE.m_fltTicketVal = m_fltTicketVal                    '抵用券
        frmE.m_fltAliPayVal = m_fltAliPayVal                    '支付宝
        frmE.m_fltWeiXinVal = m_fltWeiXinVal                    '微信
        frmE.m_fltBarCodeVal = m_fltBarCodeVal                  '扫码支付
        frmE.m_fltOtherVal = m_fltOtherVal                      '其它
        frmE.m_strListNo = "0"
        frmE.m_strCheckMan = ""
        frmE.m_datCheckTime = Now()
        frmE.m_blnCheckFlag = False
        frmE.ShowDialog()
        If frmE.m_blnUpdateFlag = True Then
            blnValue = True
        End If
        frmE.Dispose()
        frmE = Nothing

        ' On a saved pay-up, enables Button2 and prints immediately using the current report
        ' contents, sets m_blnUpdateFlag and closes. Otherwise Button4 is re-enabled for another
        ' attempt.
        If blnValue = True Then             '交款成功
            Button1.Enabled = False         '刷新按钮
            Button2.Enabled = True          '打印
            Call Button2_Click(sender, e)   '闪现打印
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button4.Enabled = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Bound only to CheckBox1 and CheckBox2, whose sections are built during refresh. CheckBox3
    ''' and CheckBox5 affect only printing, and a CheckBox4 change shows up on the next refresh.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged, CheckBox1.CheckedChanged
        If m_blnIsFristRefresh Then Exit Sub
        Call TimerRF_Tick(sender, e)
    End Sub
End Class
