' Shows and prints the settlement receipt for one bill as a Crystal report. Load first restores
' the print options from main_ParamList. GetPrintInform then reads the bill header, VIP and
' customer data into private fields. InitPrintData builds the report from the bill items and those
' fields and places it in the viewer. Button1_Click prints whatever report the viewer holds, and
' FormClosing writes the options back to main_ParamList. Every query goes through the shared
' sqlstr and mds variables, so each step clears mds before reusing it.
Imports DevComponents.DotNetBar


''' <summary>
''' Callers set the public fields before showing the form. m_strBillNo selects the bill. The three
''' m_...Def values replace the amounts and pay type when the bill is not yet settled.
''' </summary>
Public Class frmConsumePrint

    '账单号码	
    Public m_strBillNo As String
    '系统默认折扣率
    Public m_fltDefRateValue As Double
    '系统默认折扣后金额
    Public m_fltDefFactValue As Double
    '系统默认结算方式名称
    Public m_strDefPayForType As String
    ''' <summary>
    ''' Starts the print timer on load only when the saved auto-print setting is also on.
    ''' </summary>
    Public m_blnAutoPrintFlag As Boolean = False
    ''' <summary>
    ''' When true, Load always starts the print timer and Button1_Click always closes the form after
    ''' printing, whatever the checkboxes say.
    ''' </summary>
    Public m_blnIsWXReckonFlag As Boolean = False

    '操作时间
    Private m_datServerTime As Date
    '账单客户编号
    Private m_strCustomNo As String
    '账单客户名称
    Private m_strCustomName As String
    '会员编号
    Private m_strVIPNo As String
    '会员名称
    Private m_strVIPName As String
    '会员余额
    Private m_fltVIPValue As Double
    '会员卡类型名称
    Private m_strVIPType As String
    '会员积分
    Private m_fltVIPIntegral As Double
    '餐台编号
    Private m_strTableNo As String
    '账单经营类型
    Private m_strRunName As String
    '开单时间
    Private m_strTradeTime As String
    '结账时间
    Private m_strReckonTime As String
    '账单折扣率
    Private m_fltRatePer As Double
    '账单折扣金额
    Private m_fltRateValue As Double
    '折算后金额
    Private m_fltFactValue As Double
    '折算后金额的大写
    Private m_strFactValDX As String
    '结算方式
    Private m_strPayType As String
    '账单客户
    Private m_strBillCustomName As String
    '就餐人数
    Private m_strManCount As String
    '结算人
    Private m_strReckonMan As String = ""
    '账单备注
    Private m_strRemarks As String = ""
    
    '消费折扣率名称
    Private strRateTypeName As String = ""
    '是否是第一次刷新
    Private m_blnIsFristRef As Boolean = True
    '是否已结账
    Private m_blnIsHadReckFlag As Boolean = False

    ''' <summary>
    ''' Saves the checkbox and page-count choices into main_ParamList so the next Load restores
    ''' them. Errors are cleared rather than shown, so a failure here never blocks the form from
    ''' closing.
    ''' </summary>
    Private Sub frmConsumePrint_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo lErrHand

        If CheckBox2.Checked = True Then
            main_ParamList.m_blnPrintAutoShowFlag = True
        Else
            main_ParamList.m_blnPrintAutoShowFlag = False
        End If

        ' Saved as entered; the next Load clamps it into 1..10.
        main_ParamList.m_intPrintCountJZD = PageCount.Value

        If CheckBoxA1.Checked = True Then
            main_ParamList.m_blnPrinterAutoPrint = True
        Else
            main_ParamList.m_blnPrinterAutoPrint = False
        End If

        If CheckBoxA2.Checked = True Then
            main_ParamList.m_blnPrintAutoClose = True
        Else
            main_ParamList.m_blnPrintAutoClose = False
        End If

        If CheckBoxA3.Checked = True Then
            main_ParamList.m_blnReportCheckFlag(0) = True
        Else
            main_ParamList.m_blnReportCheckFlag(0) = False
        End If

        ' Report type is encoded as R2 → 1, R3 → 2, anything else → 0, the same mapping Load reads
        ' back.
        If CheckBoxR2.Checked = True Then
            main_ParamList.m_intPrintTypeID = 1
        ElseIf CheckBoxR3.Checked = True Then
            main_ParamList.m_intPrintTypeID = 2
        Else
            main_ParamList.m_intPrintTypeID = 0
        End If

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Escape acts like the close button and F1 like the print button, but only while that button
    ''' is enabled.
    ''' </summary>
    Private Sub frmConsumePrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Order matters here. The controls are restored while m_blnIsFristRef is still true, so the
    ''' CheckedChanged handlers they fire do not rebuild the report. GetPrintInform fills the fields
    ''' before InitPrintData reads them. The flag is cleared on both exit paths, so later checkbox
    ''' changes refresh the report.
    ''' </summary>
    Private Sub frmConsumePrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo lErrHand
        '初始化窗体------------------------------------------------//
        If main_ParamList.m_blnPrintAutoShowFlag = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        If main_ParamList.m_blnPrintAutoClose = True Then
            CheckBoxA2.Checked = True
        Else
            CheckBoxA2.Checked = False
        End If

        If main_ParamList.m_blnReportCheckFlag(0) = True Then
            CheckBoxA3.Checked = True
        Else
            CheckBoxA3.Checked = False
        End If

        ' Only one of the three report-type boxes is set here; its CheckedChanged handler returns
        ' at once because m_blnIsFristRef is still true.
        If main_ParamList.m_intPrintTypeID = 1 Then
            CheckBoxR2.Checked = True
        ElseIf main_ParamList.m_intPrintTypeID = 2 Then
            CheckBoxR3.Checked = True
        Else
            CheckBoxR1.Checked = True
        End If

        ' Keeps the copy count within 1..10; for example, a stored 0 becomes 1 and a stored 15
        ' becomes 10 before it reaches PageCount.
        If main_ParamList.m_intPrintCountJZD < 1 Then
            main_ParamList.m_intPrintCountJZD = 1
        End If
        If main_ParamList.m_intPrintCountJZD > 10 Then
            main_ParamList.m_intPrintCountJZD = 10
        End If
        Me.PageCount.Value = main_ParamList.m_intPrintCountJZD

        ' Must run before InitPrintData, which passes these fields as report parameters.
        GetPrintInform()

        Call InitPrintData()

        main_ParamList.GetPaperSizeID()

        ' The "[typaper]" suffix marks that the default-page-size flag is on, the same flag
        ' InitPrintData uses to apply a paper size.
        If main_ParamList.m_blnPrinterDefPagSize = True Then
            Me.Text = "结账凭证打印   " & Trim(main_ParamList.m_strPrinterName) & "   [typaper]"
        Else
            Me.Text = "结账凭证打印   " & Trim(main_ParamList.m_strPrinterName)
        End If
        ' A WX settlement always prints through the timer, whatever the auto-print setting. It
        ' still restores CheckBoxA1 from the saved setting before leaving.
        If m_blnIsWXReckonFlag Then
            ' The checkbox still shows the saved auto-print setting, so FormClosing saves that
            ' setting back unchanged.
            CheckBoxA1.Checked = main_ParamList.m_blnPrinterAutoPrint
            TimerA1.Enabled = True
            m_blnIsFristRef = False
            Exit Sub
        End If

        ' On the normal path, printing starts automatically only when both the saved setting and
        ' the caller's m_blnAutoPrintFlag are true.
        If main_ParamList.m_blnPrinterAutoPrint = True Then
            CheckBoxA1.Checked = True

            ' The timer defers printing until after Load returns, so the first tick prints a
            ' report that is already in the viewer.
            If m_blnAutoPrintFlag Then Me.TimerA1.Enabled = True

        Else
            CheckBoxA1.Checked = False
        End If
        m_blnIsFristRef = False
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Resets every bill field and reads the single TCP_Bill_Inform row for m_strBillNo. It
    ''' combines the table number with the table name, then fills VIP and customer details. For
    ''' unsettled bills it substitutes the caller's defaults, then derives the uppercase amount and
    ''' the rate label. An error jumps to the handler, leaving fields read so far in place and the
    ''' rest at their reset values.
    ''' </summary>
    Private Sub GetPrintInform()
        On Error GoTo lErrHand

        Dim dateTemp As Date
        Dim strTemp As String

        ' Local clock as a fallback; it is replaced by the database server time when the query
        ' returns one.
        m_datServerTime = Now()
        m_strCustomNo = ""
        m_strCustomName = ""
        m_strVIPNo = ""
        m_strVIPName = ""
        m_fltVIPValue = 0
        m_strVIPType = ""
        m_fltVIPIntegral = 0
        m_strTableNo = ""
        m_strRunName = ""
        m_strTradeTime = ""
        m_strReckonTime = ""
        ' 100 means no bill-wide discount, which is the case that triggers the item-level check
        ' further down.
        m_fltRatePer = 100
        m_fltRateValue = 0
        m_fltFactValue = 0
        m_strFactValDX = ""
        m_strPayType = ""
        m_strReckonMan = ""
        m_strBillCustomName = ""
        m_strManCount = ""
        m_strRemarks = ""

        ' Stays 0 when no row is found, so the caller's defaults are applied below.
        Dim intBillState As Integer = 0

        strTemp = ""
        m_blnIsHadReckFlag = False

        ' GetDate() is evaluated by the database server, so the printed time follows the server
        ' clock rather than the workstation.
        sqlstr = "SELECT GetDate()AS ServerTime,CustomNo,CustomName,Sub_No,Bill_No,TableNo,TableName,RunName,TradeTime,ReckonTime,RateVal,ShouldValue,FactValue,PrintTemp,BillState,ReckonMan,Remarks"
        ' Single quotes are doubled so the bill number stays inside the SQL string literal.
        sqlstr = sqlstr + ",ManCount FROM TCP_Bill_Inform Where Bill_No='" + Replace(Trim(m_strBillNo), "'", "''") + "'"

        ' mds is shared with the other queries in this form, so old rows are cleared before the
        ' new result set is loaded.
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(mds.Tables(0).Rows(0)("ServerTime")) = False Then
                        m_datServerTime = CDate(mds.Tables(0).Rows(0)("ServerTime"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("CustomNo")) = False Then
                        m_strCustomNo = Trim(CStr(mds.Tables(0).Rows(0)("CustomNo")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("CustomName")) = False Then
                        ' The bill's own customer name goes to m_strBillCustomName;
                        ' m_strCustomName is filled separately from the customer table by
                        ' GetOrderVIPAndOther.
                        m_strBillCustomName = Trim(CStr(mds.Tables(0).Rows(0)("CustomName")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("Sub_No")) = False Then
                        ' Sub_No is the card number that GetOrderVIPAndOther uses to look up the
                        ' VIP name, type, balance and points.
                        m_strVIPNo = Trim(CStr(mds.Tables(0).Rows(0)("Sub_No")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("TableNo")) = False Then
                        m_strTableNo = Trim(CStr(mds.Tables(0).Rows(0)("TableNo")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("TableName")) = False Then
                        ' The table name is held in strTemp and merged with the table number after
                        ' the row is read.
                        strTemp = Trim(CStr(mds.Tables(0).Rows(0)("TableName")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("RunName")) = False Then
                        m_strRunName = Trim(CStr(mds.Tables(0).Rows(0)("RunName")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) = False Then
                        ' Converted through a string to Date and then reformatted. A value that is
                        ' not a valid date raises an error, which skips every column read after
                        ' it.
                        dateTemp = Trim(CStr(mds.Tables(0).Rows(0)("TradeTime")))
                        m_strTradeTime = dateTemp.ToString("yyyy-MM-dd HH:mm")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("ReckonTime")) = False Then
                        dateTemp = Trim(CStr(mds.Tables(0).Rows(0)("ReckonTime")))
                        m_strReckonTime = dateTemp.ToString("yyyy-MM-dd HH:mm")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("ReckonMan")) = False Then
                        m_strReckonMan = Trim(CStr(mds.Tables(0).Rows(0)("ReckonMan")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("PrintTemp")) = False Then
                        ' PrintTemp holds the pay-type text of a settled bill; for unsettled bills
                        ' it is overwritten with m_strDefPayForType below.
                        m_strPayType = Trim(CStr(mds.Tables(0).Rows(0)("PrintTemp")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("RateVal")) = False Then
                        ' The trimmed string is converted implicitly to Double; RateVal,
                        ' ShouldValue and FactValue all follow this pattern.
                        m_fltRatePer = Trim(CStr(mds.Tables(0).Rows(0)("RateVal")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("ShouldValue")) = False Then
                        m_fltRateValue = Trim(CStr(mds.Tables(0).Rows(0)("ShouldValue")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("FactValue")) = False Then
                        m_fltFactValue = Trim(CStr(mds.Tables(0).Rows(0)("FactValue")))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("BillState")) = False Then
                        ' State 2 marks the bill as settled. Only then does InitPrintData print
                        ' the pay-type text, and only then are the stored amounts kept.
                        intBillState = CInt(mds.Tables(0).Rows(0)("BillState"))
                        If intBillState = 2 Then
                            m_blnIsHadReckFlag = True
                        End If
                    End If
                    '取用餐人数
                    If IsDBNull(mds.Tables(0).Rows(0)("ManCount")) = False Then
                        ' ToString is used instead of CStr, so any column type is accepted.
                        m_strManCount = Trim(mds.Tables(0).Rows(0)("ManCount").ToString)
                    End If
                    '取账单备注信息
                    If IsDBNull(mds.Tables(0).Rows(0)("Remarks")) = False Then
                        m_strRemarks = Trim(CStr(mds.Tables(0).Rows(0)("Remarks")))
                    End If

                End If
            End If

            ' Releases the header rows before mds is reused by GetOrderVIPAndOther.
            mds.Clear()

        End If

        ' For example, number "A01" and name "Hall" give "A01-Hall". A name with no number gives
        ' just "Hall", and a number with no name stays "A01".
        If strTemp.Length > 0 Then
            If m_strTableNo.Length > 0 Then
                m_strTableNo = m_strTableNo & "-" & strTemp
            Else
                m_strTableNo = strTemp
            End If
        End If

        ' Relies on m_strVIPNo and m_strCustomNo, both read above.
        Call GetOrderVIPAndOther()

        '判断该账单是否已经结帐
        If intBillState < 2 Then
            ' Covers state 0 and 1, and also the case where no header row was found. The amounts
            ' shown then come from the caller rather than the database.
            m_fltRateValue = m_fltDefRateValue
            m_fltFactValue = m_fltDefFactValue
            m_strPayType = m_strDefPayForType
        End If

        ' The amount in words is derived from the final value, so it matches whichever amount
        ' (stored or default) is printed.
        m_strFactValDX = NumToDaXie(m_fltFactValue)
        ' For example, a rate of 85 gives the label "85%"; an undiscounted bill gives "100%"
        ' unless the item check below replaces it.
        strRateTypeName = Trim(m_fltRatePer.ToString) & "%"
        '检查是否优惠消费
        If m_fltRatePer = 100 Then
            ' With no bill-wide discount, counts item lines whose own rate is strictly between 0
            ' and 100. Rates of 0 or 100 do not count, so free items do not change the label.
            sqlstr = "SELECT COUNT(ListNo)AS RowsCount FROM TCP_Bill_Item WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "' And ItemRate<100 And ItemRate>0"

            If mds Is Nothing = False Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("RowsCount")) = False Then
                            ' Any such item switches the printed rate label to a fixed text
                            ' instead of "100%".
                            If mds.Tables(0).Rows(0)("RowsCount") > 0 Then
                                strRateTypeName = "优惠"

                            End If
                        End If

                    End If

                End If

                mds.Clear()

            End If

        End If

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Builds one text line per payment type with a non-zero total, in descending type order. For
    ''' example, Cash totalling 120 gives "Cash: 120" followed by a line break. The result is an
    ''' empty string when there are no payments.
    ''' </summary>
    Private Sub GetBillPayForTypeList()
        On Error GoTo lErrHand

        Dim strTemp As String
        Dim fltTemp As Double

        ' Reset first, so a failed query leaves no stale pay-type text.
        m_strPayType = ""

        sqlstr = "SELECT PayForType,Sum(PayForVal)AS PayValue FROM TCP_Bill_PayFor WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "' GROUP BY PayForType Order by PayForType DESC"

        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim intTempCount As Integer = mds.Tables(0).Rows.Count
                    For i As Integer = 0 To intTempCount - 1
                        If IsDBNull(mds.Tables(0).Rows(i)("PayForType")) = False Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(i)("PayForType")))
                        Else
                            strTemp = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("PayValue")) = False Then
                            fltTemp = Trim(CStr(mds.Tables(0).Rows(i)("PayValue")))
                        Else
                            fltTemp = 0
                        End If

                        ' Types whose entries sum to zero, such as a payment and its reversal, are
                        ' left out.
                        If fltTemp <> 0 Then
                            m_strPayType = m_strPayType & strTemp & ": " & Trim(fltTemp.ToString) & vbCrLf
                        End If

                    Next
                End If
            End If

            mds.Clear()

        End If

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Disabled before printing so the timer fires only once per enable.
    ''' </summary>
    Private Sub TimerA1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerA1.Tick
        Me.TimerA1.Enabled = False
        Button1_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Keeps ItemPanel1 pinned to the right edge at full height. The viewer fills the remaining
    ''' width to the panel's left, with one-pixel overlaps at the borders. Resize errors are
    ''' ignored.
    ''' </summary>
    Private Sub frmConsumePrint_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo lErrHand

        CrystalReportViewer1.Width = Me.ClientSize.Width - CrystalReportViewer1.Left - ItemPanel1.Width + 1
        CrystalReportViewer1.Height = Me.ClientSize.Height - CrystalReportViewer1.Top - 1
        ItemPanel1.Left = Me.ClientSize.Width - ItemPanel1.Width - 1
        ItemPanel1.Height = Me.ClientSize.Height - ItemPanel1.Top - 1

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Picks the report layout and item query from the report-type checkboxes and binds the item
    ''' rows. It fills every report parameter from the fields set by GetPrintInform, sets the
    ''' printer, then swaps the new report into the viewer. Errors are shown in a message box and
    ''' leave the viewer's previous report in place.
    ''' </summary>
    Private Sub InitPrintData()
        On Error GoTo lErrHand

        ' The typed report object is created here, but its FileName is replaced below, so the
        ' layout is loaded from the application's Reports folder.
        Dim m_Rpt As New TCP结账单
        Dim strTemp As String
        Dim strPrinterName As String
        '定义报表参数值变量
        Dim paramDiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramValues As CrystalDecisions.Shared.ParameterValues

        ' Holds the print time used as TradeTime in the merged-item query; strTemp is reused later
        ' for the customer label.
        strTemp = Now().ToString("yyyy-MM-dd HH:mm")

        ' The layout file follows the report-type checkboxes; R1, or no box checked, uses the
        ' plain receipt layout.
        If CheckBoxR2.Checked = True Then
            '账单分类明细
            m_Rpt.FileName = main_ParamList.m_strAppPath & "Reports\TCP结账单分类明细.rpt"
        ElseIf Me.CheckBoxR3.Checked = True Then
            '账单分类汇总
            m_Rpt.FileName = main_ParamList.m_strAppPath & "Reports\TCP结账单分类汇总.rpt"
        Else
            m_Rpt.FileName = main_ParamList.m_strAppPath & "Reports\TCP结账单.rpt"
        End If

        ' R3 takes precedence over A3. It groups items by ItemType, and the rate-adjusted sum is
        ' rate percent × price × count / 100, rounded to 2 places. For example, rate 90, price 20
        ' and count 3 give 54.00.
        If CheckBoxR3.Checked Then
            sqlstr = "SELECT ItemType,SUM(ItemCount)AS SumCount,SUM(ItemValue)AS SumValue,Round(SUM(ItemRate*ItemPrice*ItemCount*0.01),2)AS SumRateValue"
            sqlstr = sqlstr & " FROM TCP_Bill_Item WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' GROUP BY ItemType ORDER BY ItemType ASC"
            '账单内容汇总
        ElseIf CheckBoxA3.Checked Then
            '自动累计账单内容
            sqlstr = "SELECT ListNo,TradeTime,TradeMan,ItemCount,ItemPrice,ItemValue,ItemRate,ItemNo,ItemName,ItemUnite,ItemType,Remarks from ("
            ' Merges lines that share item number, name, unit, type, price and rate into one row
            ' with summed count and value. Merged rows get ListNo 0, the current time and the
            ' current user, since they no longer match a single order line.
            sqlstr = sqlstr & " SELECT 0 AS ListNo,'" & strTemp & "' AS TradeTime,'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' AS TradeMan,SUM(ItemCount)AS ItemCount,ItemPrice,Sum(ItemValue)AS ItemValue,ItemRate,ItemNo,ItemName,ItemUnite,ItemType,'' AS Remarks"
            sqlstr = sqlstr & " FROM TCP_Bill_Item WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
            ' Keeps rows whose count, value and price are all non-zero, plus free items (non-zero
            ' count with zero price and value). For example, an item ordered twice and returned
            ' twice nets to count 0 and is dropped.
            sqlstr = sqlstr & " GROUP BY ItemNo,ItemName,ItemUnite,ItemType,ItemPrice,ItemRate) t WHERE (t.ItemCount<>0 And t.ItemValue<>0 And t.ItemPrice<>0 OR (t.ItemCount<>0 And t.ItemValue=0 And t.ItemPrice=0))"
            sqlstr = sqlstr & " ORDER BY t.ItemName ASC"
        Else
            ' Default case: every item line as stored, sorted by name.
            sqlstr = "SELECT ListNo,TradeTime,TradeMan,ItemCount,ItemPrice,ItemValue,ItemRate,ItemNo,ItemName,ItemUnite,ItemType,Remarks FROM TCP_Bill_Item WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
            sqlstr = sqlstr & " ORDER BY ItemName ASC"
            '账单全部内容
        End If

        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        ' The report is bound to the first table only; if the query returned nothing, this line
        ' raises an error and the message box shows it.
        m_Rpt.SetDataSource(mds.Tables(0))

        paramDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        paramValues = New CrystalDecisions.Shared.ParameterValues

        paramDiscreteValue.Value = Trim(main_ParamList.m_strSelChainName)
        paramValues.Add(paramDiscreteValue)
        '给酒店名称赋值-----------------------------------------------------------------------------------------------//
        m_Rpt.DataDefinition.ParameterFields("mpHotelName").ApplyCurrentValues(paramValues)
        '取餐店电话---------------------------------------------------------------------------------------------------//
        paramDiscreteValue.Value = Trim(main_ParamList.m_SelDepartName.m_strSelDepartTelNo)
        '给餐店电话赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpHotelTel").ApplyCurrentValues(paramValues)
        '取餐店地址---------------------------------------------------------------------------------------------------//
        paramDiscreteValue.Value = Trim(main_ParamList.m_SelDepartName.m_strSelDepartAddress)
        '给餐店地址赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpHotelAddress").ApplyCurrentValues(paramValues)
        '取本系统操作时间---------------------------------------------------------------------------------------------//
        paramDiscreteValue.Value = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        '给打印时间赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbPrintDate").ApplyCurrentValues(paramValues)

        If m_strReckonMan.Length > 0 Then
            '取结账人姓名-------------------------------------------------------------------------------------------------//
            paramDiscreteValue.Value = m_strReckonMan
        Else
            '取用户姓名---------------------------------------------------------------------------------------------------//
            paramDiscreteValue.Value = Trim(main_ParamList.m_strUserName)
        End If
        '给用户姓名赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        ' The bill's recorded settler is preferred; the logged-in user is printed only when the
        ' bill has none.
        m_Rpt.DataDefinition.ParameterFields("mbUserName").ApplyCurrentValues(paramValues)
        strTemp = m_strCustomNo
        ' For example, number "C01" with name "Acme" prints "C01|Acme"; a number alone prints
        ' "C01". A name without a number leaves this parameter empty.
        If m_strCustomNo.Length > 0 And m_strCustomName.Length > 0 Then
            strTemp = strTemp & "|" & m_strCustomName
        End If
        paramDiscreteValue.Value = strTemp
        '给客户单位编号赋值-------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbCustomNo").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strBillCustomName
        '给账单客户名称赋值-------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbCustomName").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strVIPNo
        '给会员卡号赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbVIPNo").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strVIPName
        '给会员名称赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbVIPName").ApplyCurrentValues(paramValues)

        ' The VIP balance is passed as a Double, while the other amounts below are passed as text.
        paramDiscreteValue.Value = m_fltVIPValue
        '给会员余额赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mbVIPValue").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strBillNo
        '给账单编号赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpBillNo").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strTableNo
        '给餐台编号赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpTableNo").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strRunName
        '给餐台操作类型赋值-------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpRunsName").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strTradeTime
        '给开单时间赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpStartTime").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strReckonTime
        '给结账时间赋值-----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpReckonTime").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = strRateTypeName
        '给折扣率赋值-------------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpRatePer").ApplyCurrentValues(paramValues)

        ' Default Double formatting is used, so 120.5 prints as "120.5" rather than "120.50".
        paramDiscreteValue.Value = Trim(m_fltRateValue.ToString)
        '给折扣后金额赋值---------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpfltRateValue").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = Trim(m_fltFactValue.ToString)
        '给折算后金额赋值---------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpfltFactValue").ApplyCurrentValues(paramValues)

        paramDiscreteValue.Value = m_strFactValDX
        '给折算后的金额大写赋值---------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpFactValDX").ApplyCurrentValues(paramValues)

        If m_blnIsHadReckFlag = True Then
            ' Unsettled bills get a blank pay type, even though GetPrintInform filled m_strPayType
            ' from the caller's default.
            paramDiscreteValue.Value = m_strPayType
        Else
            paramDiscreteValue.Value = ""
        End If

        '给使用的结算方式及金额赋值---------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpPayForType").ApplyCurrentValues(paramValues)

        '给就餐人数赋值----------------------------------------------------------------------------------------------//
        paramDiscreteValue.Value = m_strManCount
        '给就餐人数赋值----------------------------------------------------------------------------------------------//
        paramValues.Add(paramDiscreteValue)
        m_Rpt.DataDefinition.ParameterFields("mpManCount").ApplyCurrentValues(paramValues)

        ' AddNewReportPart sets each of these parameters with its own value objects.
        Call AddNewReportPart(m_Rpt, "mpDepartName", Trim(main_ParamList.m_SelDepartName.m_strSelDepartName))
        '写账单备注
        Call AddNewReportPart(m_Rpt, "mpRemarks", Trim(m_strRemarks))


        ' Uses the shared printer setting, which ButtonX1 can change; the change reaches the
        ' report the next time this method runs.
        strPrinterName = main_ParamList.m_strPrinterName

        m_Rpt.PrintOptions.PrinterName = strPrinterName
        ' The paper size is forced only when the default-page-size flag is on; otherwise the
        ' layout's own paper setting stays.
        If main_ParamList.m_blnPrinterDefPagSize = True Then
            m_Rpt.PrintOptions.PaperSize = main_ParamList.m_intConsumePaperRowKind
        End If

        ' The old report is captured before the viewer is pointed at the new one, so it can be
        ' closed and disposed afterwards. The identity check keeps the new report from being
        ' disposed.
        Dim oOldRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Me.CrystalReportViewer1.ReportSource = m_Rpt
        If oOldRpt IsNot Nothing AndAlso oOldRpt IsNot m_Rpt Then
            oOldRpt.Close()
            oOldRpt.Dispose()
        End If

        Exit Sub
lErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Assigns one string value to the named report parameter. Errors are cleared, so a parameter
    ''' name the layout lacks leaves the report unchanged and does not abort InitPrintData.
    ''' </summary>
    Private Sub AddNewReportPart(ByVal p_oRpt As TCP结账单, ByVal p_strPartName As String, ByVal p_strPartVal As String)
        On Error GoTo lErrHand

        Dim paramDiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramValues As CrystalDecisions.Shared.ParameterValues

        paramDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        paramValues = New CrystalDecisions.Shared.ParameterValues

        paramDiscreteValue.Value = p_strPartVal
        paramValues.Add(paramDiscreteValue)

        p_oRpt.DataDefinition.ParameterFields(p_strPartName).ApplyCurrentValues(paramValues)

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Closing runs FormClosing, which saves the current options.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Prints the report currently in the viewer PageCount times. A WX settlement always closes the
    ''' form afterwards; otherwise the form closes only when CheckBoxA2 is checked. A print error
    ''' shows a message and keeps the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo lErrHand

        Dim i As Integer
        Dim j As Integer

        j = Me.PageCount.Value

        For i = 1 To j
            ' One collated copy of pages 1 to 200 per pass, so the copy count comes from the loop
            ' rather than the nCopies argument.
            CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Next

        '判断是否打印完单关闭窗体---------------------------------------------------------------------------//
        If m_blnIsWXReckonFlag Then
            ' Exits here so the auto-close checkbox is not consulted for WX settlements.
            Me.Close()
            Exit Sub
        End If

        '判断是否打印完单关闭窗体---------------------------------------------------------------------------//
        If CheckBoxA2.Checked = True Then
            Me.Close()
        End If

        Exit Sub
lErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Opens the printer dialog preselected with the report's current printer. On OK it stores the
    ''' choice in main_ParamList and the title. The report in the viewer keeps its old printer until
    ''' InitPrintData runs again. The new title also drops the "[typaper]" marker that Load may have
    ''' added.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo lErrHand

        Dim strPrinterName As String

        '获取报表缺省打印机名称---------------------------------------------------------------------------------------//
        strPrinterName = GetDefPrintName()
        '设置打印机对话框的默认打印机名称-----------------------------------------------------------------------------//
        Call SetDefPrinterName(strPrinterName)
        '打开打印机对话框---------------------------------------------------------------------------------------------//
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            '取选择的打印机名称---------------------------------------------------------------------------------------//
            strPrinterName = PrintDialog1.PrinterSettings.PrinterName
            '设置打印机对话框的默认打印机名称-------------------------------------------------------------------------//
            Call SetDefPrinterName(strPrinterName)
            Me.Text = "结账凭证打印    " & strPrinterName
            main_ParamList.m_strPrinterName = strPrinterName

        End If

        Exit Sub
lErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Returns the printer set on the viewer's report. When the viewer has no report, the error
    ''' path returns the empty string instead.
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo lErrHand

        Dim strPrinterName As String
        strPrinterName = ""

        ' Return leaves before the label, so the handler runs only when reading the printer name
        ' fails.
        Return Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
lErrHand:
        Err.Clear()
        Return strPrinterName

    End Function

    ''' <summary>
    ''' Presets the dialog's printer; a name the dialog rejects is ignored and the dialog keeps its
    ''' own choice.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo lErrHand

        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the report without calling GetPrintInform, so header fields keep their load-time
    ''' values while item rows, printer and layout are re-read. The viewer is disabled during the
    ''' rebuild.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.Enabled = False

        Call InitPrintData()

        Me.CrystalReportViewer1.Enabled = True
        ' Also lets later checkbox changes trigger rebuilds if this runs before Load has cleared
        ' the flag.
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' One UNION query returns the VIP card row (MRID 1) and the customer row for the current chain
    ''' (MRID 2). The MRID value decides which fields each row fills. For customers the query
    ''' computes remaining credit as HangLimit − HangSumAll, for example 5000 − 1200 = 3800, but
    ''' only the name is read from that row.
    ''' </summary>
    Private Sub GetOrderVIPAndOther()
        On Error GoTo lErrHand

        Dim dblTemp As Double
        Dim intTemp As System.Int32

        sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(m_strVIPNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,CustomName AS Sub_Name,CustomType AS VIP_Type,(HangLimit-HangSumAll)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_Custom_Inform"
        sqlstr = sqlstr & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND CustomNo='" & Replace(Trim(m_strCustomNo), "'", "''") & "'"
        ' Sorting by MRID processes VIP rows before the customer row; if several rows share an
        ' MRID, the last one read wins.
        sqlstr = sqlstr & " ORDER BY MRID ASC"

        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For i As Integer = 0 To (mds.Tables(0).Rows.Count - 1)

                        If IsDBNull(mds.Tables(0).Rows(i)("MRID")) = False Then
                            intTemp = CInt(mds.Tables(0).Rows(i)("MRID"))
                        Else
                            intTemp = 0
                        End If

                        ' MRID 1 fills the VIP name, card type, balance and points; a null column
                        ' resets that field rather than keeping an old value.
                        If intTemp = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i)("Sub_Name")) = False Then
                                m_strVIPName = Trim(CStr(mds.Tables(0).Rows(i)("Sub_Name")))
                            Else
                                m_strVIPName = ""
                            End If

                            If IsDBNull(mds.Tables(0).Rows(i)("VIP_Type")) = False Then
                                m_strVIPType = Trim(CStr(mds.Tables(0).Rows(i)("VIP_Type")))
                            Else
                                m_strVIPType = ""
                            End If

                            If IsDBNull(mds.Tables(0).Rows(i)("VIP_LiftSum")) = False Then
                                dblTemp = Trim(CStr(mds.Tables(0).Rows(i)("VIP_LiftSum")))
                            Else
                                dblTemp = 0
                            End If

                            ' The balance is only printed; the points value is stored but not
                            ' passed to the report here.
                            m_fltVIPValue = dblTemp

                            If IsDBNull(mds.Tables(0).Rows(i)("VIP_IntegVal")) = False Then
                                m_fltVIPIntegral = Trim(CStr(mds.Tables(0).Rows(i)("VIP_IntegVal")))
                            Else
                                m_fltVIPIntegral = 0
                            End If

                        ElseIf intTemp = 2 Then
                            ' Only the customer name is taken from MRID 2. It feeds the
                            ' "number|name" customer label in InitPrintData.
                            If IsDBNull(mds.Tables(0).Rows(i)("Sub_Name")) = False Then
                                m_strCustomName = Trim(CStr(mds.Tables(0).Rows(i)("Sub_Name")))
                            Else
                                m_strCustomName = ""
                            End If
                        End If

                    Next
                End If
            End If

            mds.Clear()

        End If

        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Once the form has loaded, toggling the merge option rebuilds the report immediately.
    ''' </summary>
    Private Sub CheckBoxA3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxA3.CheckedChanged
        On Error GoTo lErrHand
        If m_blnIsFristRef Then Exit Sub
        ButtonX2_Click(sender, e)
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Only the handler of the box that becomes checked rebuilds, so switching from one report type
    ''' to another causes one rebuild, not two.
    ''' </summary>
    Private Sub CheckBoxR1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxR1.CheckedChanged
        On Error GoTo lErrHand
        If m_blnIsFristRef Then Exit Sub
        If CheckBoxR1.Checked = True Then ButtonX2_Click(sender, e)
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds with the category-detail layout once it is checked after load.
    ''' </summary>
    Private Sub CheckBoxR2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxR2.CheckedChanged
        On Error GoTo lErrHand
        If m_blnIsFristRef Then Exit Sub
        If CheckBoxR2.Checked = True Then ButtonX2_Click(sender, e)
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds with the category-summary layout and grouped query once it is checked after load.
    ''' </summary>
    Private Sub CheckBoxR3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxR3.CheckedChanged
        On Error GoTo lErrHand
        If m_blnIsFristRef Then Exit Sub
        If CheckBoxR3.Checked = True Then ButtonX2_Click(sender, e)
        Exit Sub
lErrHand:
        Err.Clear()

    End Sub

End Class
