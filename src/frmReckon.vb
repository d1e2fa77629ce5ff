' Runs the checkout dialog for one bill. Public fields carry in the bill number, table number,
' amount due and default customer and member numbers. They carry out m_blnUpdateFlag, m_strReckSql
' and m_blnNotPrintFlag. The amount is split over fixed payment rows (cash, credit card, charge
' account, member card), configured payment rows and electronic vouchers, and RefreshLeaveValue
' keeps the remaining balance, the cash row and the change box in step after each edit. Confirming
' checks that the split adds up, links customer and member numbers, checks the bill state and
' builds a TCP_SaveReckonAll call. Scan payment, room charge and suspend build their own calls,
' and each call is run here only when the bill number is longer than ten characters; otherwise it
' goes back in m_strReckSql.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar.Controls

Public Class frmReckon

    ''' <summary>
    ''' The length of this number picks the path in every save button: more than ten characters runs
    ''' the stored procedure here, otherwise the command text is returned. It is also the key for
    ''' every BillState query and the scan-payment order number.
    ''' </summary>
    Public m_strBillNo As String = ""      '单据编号
    Public m_strTableNo As String = ""     '台号
    ''' <summary>
    ''' Load resets this to False, and it becomes True only on the paths that finish a checkout,
    ''' room charge or suspend, so cancelling leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean      '是否正确结账
    Public m_fltFactValue As Double        '应收金额
    ''' <summary>
    ''' Passed as the preselected value to the customer selection dialog when a charge-account
    ''' amount needs a customer.
    ''' </summary>
    Public m_strDefCustomNo As String = "" '默认客户账户
    ''' <summary>
    ''' When non-empty, SelectVIPSubItem skips card reading and goes straight to the payment dialog;
    ''' Button1 stores the first member number used so later member payments in this form skip the
    ''' card step too.
    ''' </summary>
    Public m_strDefVipSubNo As String = "" '默认VIP会员付款 
    ''' <summary>
    ''' Filled only when the bill number has ten or fewer characters; it then holds the complete
    ''' EXECUTE text, with the literal '*+*' in the bill-number position for the checkout and
    ''' suspend calls.
    ''' </summary>
    Public m_strReckSql As String = ""     '传回的结账存储过程
    ''' <summary>
    ''' Only the suspend button sets this; every other path leaves it False.
    ''' </summary>
    Public m_blnNotPrintFlag As Boolean = False '不打印标识
    ''' <summary>
    ''' While True, TextBoxR_TextChanged returns at once, so text put into the editor by code is not
    ''' written back to a row; it starts True, so nothing is written before the first row is
    ''' selected.
    ''' </summary>
    Private m_blnIsAutoRef As Boolean = True    '是否处于自动刷新金额
    ''' <summary>
    ''' Row index parsed from TextBoxR.Tag, shared by the TextBoxR handlers and written again each
    ''' time one of them runs.
    ''' </summary>
    Private m_intRowIndex As Integer            '当前行号
    ''' <summary>
    ''' Copy of m_fltFactValue made at load; the outstanding amount used by the totals is this minus
    ''' m_fltHadPayVal.
    ''' </summary>
    Private m_fltThisSumVal As Double           '本次应收款项
    ''' <summary>
    ''' Worked out again from scratch on each RefreshLeaveValue call, so the value set at load is
    ''' only a starting point.
    ''' </summary>
    Private m_fltThisLeave As Double            '本次剩余应收款项
    Private m_fltHadPayVal As Double            '已经支付金额
    ''' <summary>
    ''' Receives the digits from the on-screen keypad; it follows focus among TextBoxR, TextBoxP1
    ''' and TextBoxV1 and starts on TextBoxR.
    ''' </summary>
    Private m_objTextBox As TextBoxX

    ''' <summary>
    ''' F1 confirms only while Button1 is enabled, and Button1 is disabled while a checkout is in
    ''' progress, so a second F1 during its dialogs does nothing. Escape behaves exactly like the
    ''' cancel button.
    ''' </summary>
    Private Sub frmTableEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then 'F1确定
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then '取消操作
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the already-paid amount and m_fltThisSumVal must be set before
    ''' InitBasicItem, because the cash row is prefilled with their difference. RefreshLeaveValue
    ''' then derives the balance shown in TextBox2. If any step raises an error, it is cleared and
    ''' the rest of the load is skipped.
    ''' </summary>
    Private Sub frmReckon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_

        '初始化变量
        m_strReckSql = ""
        m_fltHadPayVal = GetHavePayForVal(m_strBillNo)       '获取已经支付金额
        m_fltThisSumVal = m_fltFactValue                     '初始化本次应收款项
        m_fltThisLeave = m_fltFactValue - m_fltHadPayVal     '初始化剩余金额
        '初始化基本付款项目
        Call InitBasicItem()
        TextBox1.Text = Trim(m_fltFactValue.ToString)       '初始化应收款项
        TextBox2.Text = ""                                  '本次应付款项
        TextBox3.Text = Trim(m_fltHadPayVal.ToString)       '已经支付金额
        TextBoxD1.Text = ""

        Call RefreshLeaveValue()

        m_objTextBox = TextBoxR
        m_blnNotPrintFlag = False
        m_blnUpdateFlag = False
        ' Focus and row selection are left to the first timer tick, so they take effect after the
        ' form is on screen.
        Timer1.Enabled = True
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Fires once, because it disables itself first. Selecting row 0 raises SelectedIndexChanged,
    ''' which opens the amount editor over the cash row.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo Err_

        Timer1.Enabled = False
        ListView1.Focus()     '设置焦点到结账选择栏
        '将第一行选中
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    '初始化基本信息
    Private Sub InitBasicItem()
        On Error GoTo Err_

        Dim intListCount As Integer
        Dim intForI As Integer

        '初始化显示的结账类型
        '现金、信用卡、挂账、会员卡、其他
        ListView1.Items.Clear()

        Dim myItem_ As New ListViewItem
        '现金项目
        myItem_.Text = "现金"
        myItem_.Tag = ""    '用于标识
        ' The cash row starts with the whole outstanding amount; for example, 120 due with 20
        ' already paid shows "100", marked in use.
        myItem_.SubItems.Add(Trim((m_fltThisSumVal - m_fltHadPayVal).ToString))
        myItem_.SubItems.Add("√")       '强制启用
        myItem_.BackColor = Color.FloralWhite
        ListView1.Items.Add(myItem_)

        '信用卡项目
        myItem_ = New ListViewItem
        myItem_.Text = "信用卡"
        myItem_.SubItems.Add(" ")
        myItem_.SubItems.Add(" ")
        myItem_.Tag = ""    '用于标识
        ListView1.Items.Add(myItem_)

        '挂账
        myItem_ = New ListViewItem
        myItem_.Text = "挂账"
        myItem_.SubItems.Add(" ")
        myItem_.SubItems.Add(" ")
        myItem_.Tag = ""    '用于标识
        ListView1.Items.Add(myItem_)

        '会员卡付款
        myItem_ = New ListViewItem
        myItem_.Text = "会员卡"
        myItem_.SubItems.Add(" ")
        myItem_.SubItems.Add(" ")
        myItem_.Tag = ""    '用于标识
        ListView1.Items.Add(myItem_)

        '其他项目
        sqlstr = "SELECT Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='') AND Item_Type='CP付款方式' AND Item_Name<>'现金' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' AND Item_Name<>'信用卡' AND Item_Name<>'扫码支付' AND Item_Name<>'客房签单' And Item_Name<>'电子券'"
        sqlstr = sqlstr & " ORDER BY OrderNo ASC,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intListCount = mds.Tables(0).Rows.Count
                If intListCount > 0 Then
                    intListCount = intListCount - 1
                    For intForI = 0 To intListCount
                        myItem_ = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intForI)("Item_Name")) Then
                            myItem_.Text = Trim(mds.Tables(0).Rows(intForI)("Item_Name"))
                        Else
                            ' A null name becomes a single space rather than empty text, so
                            ' selecting that row still opens the amount editor.
                            myItem_.Text = " "
                        End If
                        myItem_.SubItems.Add(" ")
                        myItem_.SubItems.Add(" ")
                        myItem_.Tag = ""    '用于标识
                        ListView1.Items.Add(myItem_)
                    Next
                End If
            End If
            ' The shared dataset is cleared after each read; the other queries in this form do the
            ' same before and after use.
            mds.Clear()
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter on the list moves into the amount editor when one is open for the selected row.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo Err_

        If e.KeyCode = Keys.Enter Then
            If TextBoxR.Visible Then TextBoxR.Focus()
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the inline amount editor and its three helper buttons over the selected row, or hides
    ''' them all when nothing usable is selected.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedItems.Count > 0 Then
            '如果选择新付款方式不为空白，则显示出金额编辑框
            If ListView1.SelectedItems(0).Text <> "" Then
                ' Lines the editor up with the selected row, using a fixed offset of 11 from the
                ' row's Y position.
                TextBoxR.Top = ListView1.SelectedItems(0).Position.Y + 11
                '获取 已经付款金额写入编辑框，获取初始行号
                m_blnIsAutoRef = True
                TextBoxR.Text = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                m_blnIsAutoRef = False
                ' The row index is stored as text; TextChanged and LostFocus parse it back, and
                ' the values "2" and "3" select the charge-account and member-card handling.
                TextBoxR.Tag = Trim(ListView1.SelectedItems(0).Index.ToString)
                TextBoxR.Visible = True

                ' Both branches place the three helper buttons one pixel above the editor and show
                ' them, so every payment row gets the same fill, clear and take-all buttons.
                If Trim(ListView1.SelectedItems(0).Text) = "会员卡" Or Trim(ListView1.SelectedItems(0).Text) = "挂账" Then
                    ButtonT1.Top = TextBoxR.Top - 1
                    ButtonT1.Visible = True

                    ButtonT2.Top = ButtonT1.Top
                    ButtonT2.Visible = True

                    ButtonT3.Top = ButtonT1.Top
                    ButtonT3.Visible = True
                Else
                    ButtonT1.Top = TextBoxR.Top - 1
                    ButtonT1.Visible = True

                    ButtonT2.Top = ButtonT1.Top
                    ButtonT2.Visible = True

                    ButtonT3.Top = ButtonT1.Top
                    ButtonT3.Visible = True
                End If
            Else
                ' With no usable selection the Tag is emptied as well as the editor hidden.
                TextBoxR.Tag = ""
                TextBoxR.Visible = False

                ButtonT1.Visible = False
                ButtonT2.Visible = False
                ButtonT3.Visible = False
            End If
        Else
            TextBoxR.Tag = ""
            TextBoxR.Visible = False

            ButtonT1.Visible = False
            ButtonT2.Visible = False
            ButtonT3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This and the next two GotFocus handlers only redirect the keypad to whichever box last
    ''' received focus.
    ''' </summary>
    Private Sub TextBoxR_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxR.GotFocus
        On Error GoTo Err_

        m_objTextBox = TextBoxR
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    Private Sub TextBoxP1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxP1.GotFocus
        On Error GoTo Err_

        m_objTextBox = TextBoxP1
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    Private Sub TextBoxV1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxV1.GotFocus
        On Error GoTo Err_

        m_objTextBox = TextBoxV1
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter closes the editor and returns focus to the list, which raises LostFocus below and may
    ''' open the customer or member dialogs.
    ''' </summary>
    Private Sub TextBoxR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxR.KeyDown
        On Error GoTo Err_

        If e.KeyCode = Keys.Enter Then
            TextBoxR.Visible = False
            ButtonT1.Visible = False
            ButtonT2.Visible = False
            ButtonT3.Visible = False
            ListView1.Focus()
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Empty text does nothing. For the charge row and member row, a nonzero amount with no linked
    ''' number opens the matching selection dialogs when the editor loses focus. If they are
    ''' cancelled, clearing the text makes TextChanged blank that row.
    ''' </summary>
    Private Sub TextBoxR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxR.LostFocus
        On Error GoTo Err_

        Dim fltValue As Double

        If Trim(TextBoxR.Text).Length = 0 Then Exit Sub

        '挂账行，弹出选择客户账户
        If Trim(TextBoxR.Tag) = "2" Then
            fltValue = main_ParamList.StringToDouble(TextBoxR.Text)
            m_intRowIndex = main_ParamList.StringToLong(TextBoxR.Tag)
            '设置焦点到结账选择栏
            ListView1.Focus()

            ' An empty row Tag means no customer is linked yet. TextChanged empties the Tag on
            ' every edit, so changing the amount forces a new selection, and an amount of 0 never
            ' asks.
            If fltValue <> 0 And Trim(ListView1.Items(m_intRowIndex).Tag).Length = 0 Then
                If Not SelectCustomHang(fltValue, m_intRowIndex) Then
                    TextBoxR.Text = ""
                End If
                Exit Sub
            End If
        ElseIf Trim(TextBoxR.Tag) = "3" Then
            fltValue = main_ParamList.StringToDouble(TextBoxR.Text)
            m_intRowIndex = main_ParamList.StringToLong(TextBoxR.Tag)
            '设置焦点到结账选择栏
            ListView1.Focus()

            ' Member-card row: same rule as the charge row, but SelectVIPSubItem links a member
            ' number instead of a customer number.
            If fltValue <> 0 And Trim(ListView1.Items(m_intRowIndex).Tag).Length = 0 Then
                If Not SelectVIPSubItem(fltValue, m_intRowIndex) Then
                    TextBoxR.Text = ""
                End If
            End If
        End If

        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the editor text into the selected row's amount cell, updates its check mark and
    ''' colour, unlinks it and recalculates the balance.
    ''' </summary>
    Private Sub TextBoxR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxR.TextChanged
        On Error GoTo Err_

        If m_blnIsAutoRef Then Exit Sub

        m_intRowIndex = main_ParamList.StringToLong(TextBoxR.Tag)
        ' Only the exact text "0" is stored as blank; a blank amount leaves the row unchecked and
        ' skipped by the totals, while text such as "0.00" is kept as typed.
        If Trim(TextBoxR.Text) = "0" Then
            ListView1.Items(m_intRowIndex).SubItems(1).Text = ""
        Else
            ListView1.Items(m_intRowIndex).SubItems(1).Text = TextBoxR.Text
        End If

        If ListView1.Items(m_intRowIndex).SubItems(1).Text = "" Then
            ListView1.Items(m_intRowIndex).SubItems(2).Text = ""
            ListView1.Items(m_intRowIndex).BackColor = Color.White
        Else
            ListView1.Items(m_intRowIndex).SubItems(2).Text = "√"
            ListView1.Items(m_intRowIndex).BackColor = Color.FloralWhite
        End If

        '清空关联项目
        ListView1.Items(m_intRowIndex).Tag = ""
        '重新计算剩余金额
        RefreshLeaveValue()

        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' A change in the voucher total hides the editor and recalculates with the voucher flag set,
    ''' which only refills the cash row.
    ''' </summary>
    Private Sub TextBoxD1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxD1.TextChanged
        On Error GoTo Err_

        TextBoxR.Visible = False
        RefreshLeaveValue(False, True)

        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    '刷新剩余金额值
    Private Sub RefreshLeaveValue(Optional ByVal p_blnHand As Boolean = False, Optional ByVal p_blnVoucherFlag As Boolean = False)
        On Error GoTo Err_

        Dim fltCheckValue As Double
        Dim intListCount As Integer
        Dim intForI As Integer

        fltCheckValue = main_ParamList.StringToDouble(TextBoxD1.Text)
        '重新计算剩余金额
        m_fltThisLeave = m_fltThisSumVal - fltCheckValue - m_fltHadPayVal

        intListCount = ListView1.Items.Count
        If intListCount > 0 Then
            Dim intStartLine As Integer
            If main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash And p_blnHand = False Then
                intStartLine = 1
            Else
                intStartLine = 0
            End If

            For intForI = intStartLine To intListCount - 1
                If ListView1.Items(intForI).SubItems(1).Text <> "" Then
                    ' Rounding at each step to two decimals keeps floating-point leftovers such as
                    ' 0.0000001 out of TextBox2, which Button1 requires to be exactly 0.
                    m_fltThisLeave = Math.Round(m_fltThisLeave - main_ParamList.StringToDouble(ListView1.Items(intForI).SubItems(1).Text), 2)
                End If
            Next
        End If

        ' The voucher path ends here, after refilling the cash row (blank when the remainder is
        ' 0), without updating the change box.
        If p_blnVoucherFlag Then
            If main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash Then
                '现金重新赋值
                If m_fltThisLeave = 0 Then
                    ListView1.Items(0).SubItems(1).Text = ""
                Else
                    ListView1.Items(0).SubItems(1).Text = Trim(m_fltThisLeave.ToString)
                End If
                TextBox2.Text = ""
            End If
            Exit Sub
        End If

        ' With auto-cash on and a non-cash row selected, the remainder is written into the cash
        ' row and TextBox2 is cleared. With the cash row itself selected, the typed cash is
        ' subtracted and any difference is left in TextBox2 as unallocated. With no row selected,
        ' neither box changes.
        If main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash And p_blnHand = False Then '自动计算剩余金额到现金
            If ListView1.SelectedItems.Count > 0 Then
                If ListView1.SelectedItems(0).Index > 0 Then
                    If m_fltThisLeave = 0 Then
                        ListView1.Items(0).SubItems(1).Text = ""
                    Else
                        ListView1.Items(0).SubItems(1).Text = Trim(m_fltThisLeave.ToString)
                    End If
                    TextBox2.Text = ""
                Else
                    ' Example: the other rows leave 50 and 45 is typed as cash, so TextBox2 shows
                    ' "5" and the checkout is refused until it reaches 0.
                    m_fltThisLeave = Math.Round(m_fltThisLeave - main_ParamList.StringToDouble(ListView1.Items(0).SubItems(1).Text), 2)
                    TextBox2.Text = Trim(m_fltThisLeave.ToString)
                End If
            End If
        Else
            ' Without auto-cash, or when the cash row is counted by hand, TextBox2 shows the full
            ' unallocated remainder.
            TextBox2.Text = Trim(m_fltThisLeave.ToString)
        End If

        ' The change is recalculated last, because the cash row may just have been rewritten.
        Call RefreshPayReturnVal()
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs two dialogs in a row: the customer list, then a check dialog that receives the amount
    ''' and everything the list reported about the chosen customer. It returns True only when both
    ''' confirm. The row Tag then holds the customer number, and the amount cell's Tag holds the
    ''' text returned by the second dialog, which Button1 passes as the remarks argument. Cancelling
    ''' or an error returns False and changes no row.
    ''' </summary>
    Private Function SelectCustomHang(ByVal p_fltValue As Double, ByVal p_intRowIndex As Integer) As Boolean
        On Error GoTo Err_

        SelectCustomHang = False
        Dim blnUpdateFlag As Boolean = False
        Dim strSelCustomNo As String = ""
        Dim strReckNewText As String = ""

        Dim fm As New frmCustomSelList
        fm.m_strDefText = Trim(m_strDefCustomNo)
        fm.ShowDialog()
        If fm.m_blnUpdateFlag Then
            strSelCustomNo = Trim(fm.m_strSelCustomNo)
            Dim fm1 As New frmCustomPswdCheck
            fm1.m_fltDoWithValue = p_fltValue
            fm1.m_blnSelCanHangFlag = fm.m_blnSelCanHangFlag
            fm1.m_fltSelLimitValue = fm.m_fltSelLimitValue
            fm1.m_fltSelSumHangVal = fm.m_fltSelSumHangVal
            fm1.m_fltSelSumScoreVal = fm.m_fltSelSumScoreVal
            fm1.m_strSelCustomNo = fm.m_strSelCustomNo
            fm1.m_strSelCustomName = fm.m_strSelCustomName
            fm1.m_strSelCustomPswd = fm.m_strSelCustomPswd
            fm1.m_strSelCustomType = fm.m_strSelCustomType
            fm1.m_strSelRemarks = fm.m_strSelRemarks
            fm1.ShowDialog()
            If fm1.m_blnUpdateFlag Then
                strReckNewText = fm1.m_strSelNewReckText
                blnUpdateFlag = True
            End If
            fm1.Dispose()
            fm1 = Nothing
        End If
        fm.Dispose()
        fm = Nothing

        If blnUpdateFlag Then
            ListView1.Items(p_intRowIndex).Tag = Trim(strSelCustomNo)  '记录挂账编号
            ListView1.Items(p_intRowIndex).SubItems(1).Tag = strReckNewText
            Return True
        End If
        Exit Function
Err_:
        Call Err.Clear()
    End Function

    ''' <summary>
    ''' Links a member number to the given row and returns True only when the payment dialog
    ''' confirms; cancelling at any step, or an error, returns False and leaves the row unlinked.
    ''' </summary>
    Private Function SelectVIPSubItem(ByVal p_fltValue As Double, ByVal p_intRowIndex As Integer) As Boolean
        On Error GoTo Err_

        SelectVIPSubItem = False
        Dim blnUpdateFlag As Boolean = False
        Dim strVIPSubNo As String = ""

        ' When a default member number is known, card reading is skipped and the payment dialog
        ' opens directly for that number and amount.
        If m_strDefVipSubNo.Length > 0 Then
            strVIPSubNo = Trim(m_strDefVipSubNo)
            Dim fm As New frmVIPReadInform
            fm.m_blnOnlyPayFor = True
            fm.m_fltDefScoreVal = p_fltValue
            fm.m_strVIPSubNo = strVIPSubNo
            fm.ShowDialog()
            If fm.m_blnUpdateFlag Then
                strVIPSubNo = fm.m_strVIPSubNo
                blnUpdateFlag = True
            End If
            fm.Dispose()
            fm = Nothing
        Else
            ' Otherwise the card is read first, and its number is then passed to the same payment
            ' dialog. The number stored is the one the payment dialog returns, which may differ
            ' from the one read.
            Dim fm1 As New frmVIPReadCard
            fm1.m_strDefSubNo = Trim(m_strDefVipSubNo)
            fm1.ShowDialog()
            If fm1.m_blnUpdateFlag Then
                strVIPSubNo = Trim(fm1.m_strSelSubNo)
                Dim fm As New frmVIPReadInform
                fm.m_blnOnlyPayFor = True
                fm.m_fltDefScoreVal = p_fltValue
                fm.m_strVIPSubNo = strVIPSubNo
                fm.ShowDialog()
                If fm.m_blnUpdateFlag Then
                    strVIPSubNo = fm.m_strVIPSubNo
                    blnUpdateFlag = True
                End If
                fm.Dispose()
                fm = Nothing
            End If
            fm1.Dispose()
            fm1 = Nothing
        End If

        If blnUpdateFlag Then
            ListView1.Items(p_intRowIndex).Tag = Trim(strVIPSubNo)  '记录会员卡编号
            Return True
        End If
        Exit Function
Err_:
        Call Err.Clear()
    End Function

    ''' <summary>
    ''' Fills the selected row with whatever the other rows and the vouchers have not covered.
    ''' Example: 100 due, nothing paid, vouchers 10, cash 40 elsewhere; selecting credit card fills
    ''' 100 − (10 + 40) = 50.
    ''' </summary>
    Private Sub ButtonT1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonT1.Click
        On Error GoTo Err_

        Dim fltCheckValue As Double
        Dim fltAllNoPayValue As Double
        Dim fltNoCashVal As Double
        Dim intListCount As Integer
        Dim intSelIndex As Integer
        Dim intForI As Integer

        ' The voucher total is rounded to a whole number here (0 digits), so 10.4 counts as 10.
        fltCheckValue = Math.Round(main_ParamList.StringToDouble(TextBoxD1.Text), 0)
        fltAllNoPayValue = 0        '其他支付金额
        fltNoCashVal = fltCheckValue

        intListCount = ListView1.Items.Count
        If intListCount > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                fltAllNoPayValue = m_fltThisSumVal - m_fltHadPayVal
                intSelIndex = ListView1.SelectedItems(0).Index
                For intForI = 0 To intListCount - 1
                    If intForI <> intSelIndex Then
                        fltNoCashVal = fltNoCashVal + main_ParamList.StringToDouble(ListView1.Items(intForI).SubItems(1).Text)
                    End If
                Next
                ' The loop skips the selected row, so its current amount does not reduce its own
                ' fill value.
                fltNoCashVal = Math.Round(fltAllNoPayValue - fltNoCashVal, 2)

                '设置自助值
                If fltNoCashVal = 0 Then
                    TextBoxR.Text = ""
                Else
                    ' Setting the editor text raises TextChanged, which writes the row, unlinks it
                    ' and recalculates the balance.
                    TextBoxR.Text = Trim(fltNoCashVal.ToString)
                End If

                '设置焦点
                If TextBoxR.Visible And TextBoxR.Enabled Then TextBoxR.Focus()
            End If
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Clears the selected row's amount; TextChanged does a first recalculation. When the cash row
    ''' is selected, the second call passes p_blnHand True, so the remainder lands in TextBox2
    ''' instead of being put back into the cash row just cleared.
    ''' </summary>
    Private Sub ButtonT2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonT2.Click
        On Error GoTo Err_

        TextBoxR.Text = ""
        Dim blnHand As Boolean = False

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If ListView1.SelectedItems(0).Index = 0 Then
                    blnHand = True
                End If
            End If
        End If
        Call RefreshLeaveValue(blnHand)

        '设置焦点
        If TextBoxR.Visible And TextBoxR.Enabled Then TextBoxR.Focus()
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Puts the whole outstanding amount on the selected row: every other row loses its amount,
    ''' check mark and colour, and the selected row gets due − rounded voucher total − already paid.
    ''' </summary>
    Private Sub ButtonT3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonT3.Click
        On Error GoTo Err_

        Dim fltCheckValue As Double
        Dim intListCount As Integer
        Dim intSelIndex As Integer
        Dim intForI As Integer

        fltCheckValue = Math.Round(main_ParamList.StringToDouble(TextBoxD1.Text), 0)

        intListCount = ListView1.Items.Count
        If intListCount > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                intSelIndex = ListView1.SelectedItems(0).Index
                For intForI = 0 To intListCount - 1
                    If intForI <> intSelIndex Then
                        ' These cells are set directly, not through TextChanged, so the other rows
                        ' keep their Tags; the balance is recalculated once the editor text is set
                        ' below.
                        ListView1.Items(intForI).SubItems(1).Text = ""
                        ListView1.Items(intForI).SubItems(2).Text = ""
                        ListView1.Items(intForI).BackColor = Color.White
                    End If
                Next
                '赋值所有金额
                TextBoxR.Text = Trim((m_fltFactValue - fltCheckValue - m_fltHadPayVal).ToString)
                '设置焦点
                If TextBoxR.Visible And TextBoxR.Enabled Then TextBoxR.Focus()
            End If
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    '判断结账于付款项是否已经分配完全
    Private Function JudgReckonPayFor() As Boolean
        On Error GoTo Err_

        Dim fltAllPayValue As Double
        Dim intListCount As Integer
        Dim intForI As Integer

        JudgReckonPayFor = False
        fltAllPayValue = main_ParamList.StringToDouble(TextBoxD1.Text)
        intListCount = ListView1.Items.Count
        If intListCount > 0 Then
            For intForI = 0 To intListCount - 1
                If ListView1.Items(intForI).SubItems(1).Text <> "" Then
                    fltAllPayValue = fltAllPayValue + main_ParamList.StringToDouble(ListView1.Items(intForI).SubItems(1).Text)
                End If
            Next
        End If
        If Math.Round(m_fltThisSumVal - m_fltHadPayVal, 2) = Math.Round(fltAllPayValue, 2) Then
            Return True
        End If
        Exit Function
Err_:
        Call Err.Clear()
    End Function

    ''' <summary>
    ''' Keypad handler shared by 13 buttons, told apart by the upper-cased control Name, so renaming
    ''' a button silently detaches its case. Digits and the point are appended to m_objTextBox, BC
    ''' empties it and BS removes one character. Each change raises that box's TextChanged.
    ''' </summary>
    Private Sub ButC_Click(sender As System.Object, e As System.EventArgs) Handles B1.Click, B2.Click, B3.Click, B0.Click, B4.Click, B5.Click, B6.Click, B7.Click, B8.Click, B9.Click, BC.Click, BP.Click, BS.Click
        On Error GoTo Err_

        Dim objButton As DevComponents.DotNetBar.ButtonX
        Dim strName As String

        objButton = sender
        strName = UCase(objButton.Name)

        Select Case strName
            Case "B0"
                m_objTextBox.Text = m_objTextBox.Text & "0"
            Case "B1"
                m_objTextBox.Text = m_objTextBox.Text & "1"
            Case "B2"
                m_objTextBox.Text = m_objTextBox.Text & "2"
            Case "B3"
                m_objTextBox.Text = m_objTextBox.Text & "3"
            Case "B4"
                m_objTextBox.Text = m_objTextBox.Text & "4"
            Case "B5"
                m_objTextBox.Text = m_objTextBox.Text & "5"
            Case "B6"
                m_objTextBox.Text = m_objTextBox.Text & "6"
            Case "B7"
                m_objTextBox.Text = m_objTextBox.Text & "7"
            Case "B8"
                m_objTextBox.Text = m_objTextBox.Text & "8"
            Case "B9"
                m_objTextBox.Text = m_objTextBox.Text & "9"
            Case "BP"
                m_objTextBox.Text = m_objTextBox.Text & "."
            Case "BC"
                m_objTextBox.Text = ""
            Case "BS"
                If m_objTextBox.Text.Length > 0 Then
                    ' Keeps all but the last character: "12.5" becomes "12.".
                    m_objTextBox.Text = Mid(m_objTextBox.Text, 1, m_objTextBox.Text.Length - 1)
                Else
                    m_objTextBox.Text = ""
                End If
        End Select
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without touching m_blnUpdateFlag, so the checkout is reported as not done.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Confirm. Button1 is disabled first, so repeated clicks or F1 presses during the dialogs
    ''' below do nothing; most rejection paths enable it again before leaving.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_

        Dim blnPayCountOK As Boolean
        Dim fltCashVal As Double
        Dim fltCheckValue As Double
        Dim fltHangVal As Double
        Dim fltMemberVal As Double
        Dim lngPayValue() As Double
        Dim intForI As Integer
        Dim intPayItemCount As Integer
        Dim intForNum As Integer
        Dim intPayCount As Integer
        Dim intLeavePayCount As Integer
        Dim intGoodType As Integer
        Dim intBilState As Integer
        Dim strHangNo As String
        Dim strHangText As String
        Dim strMemberSubNo As String
        Dim strRemarks As String
        Dim strVoucherString As String = ""
        Dim fltVoucherValue As Double
        Dim strVouchers() As String
        Dim strMyReckSql As String
        Dim strPayName As String
        Dim fltVoucherPrintValue As Double

        If Not Button1.Enabled Then Exit Sub
        Button1.Enabled = False

        ' TextBox2 holds the amount still unallocated and must be exactly 0.
        fltCheckValue = main_ParamList.StringToDouble(TextBox2.Text)
        If fltCheckValue <> 0 Then
            Call ShowTostMessage(Me, "本次应付金额,未分配完成！不能继续结账！", 3000, True)
            Button1.Enabled = True
            Exit Sub
        End If
        If Not JudgReckonPayFor() Then  '结账于付款项全部分配
            Call ShowTostMessage(Me, "结账金额未完全分配，不能继续结账！", 2000, True)
            Button1.Enabled = True
            Exit Sub
        End If

        '判断电子券，是否使用了
        fltVoucherValue = main_ParamList.StringToDouble(TextBoxD1.Text)
        If fltVoucherValue > 0 Then
            intPayItemCount = ListView2.Items.Count
            If intPayItemCount > 0 Then
                For intForI = 0 To intPayItemCount - 1
                    strVoucherString = strVoucherString & "," & Trim(ListView2.Items(intForI).Tag) 'ListNo
                Next
            End If
        End If
        If strVoucherString.Length > 1 Then strVoucherString = Mid(strVoucherString, 2)

        If strVoucherString.Length > 0 Then
            intGoodType = 0

            ' The replacement turns "15,16" into "ListNo=15 OR ListNo=16". The query counts the
            ' listed vouchers whose Item_State is not 1 and whose EndTime is later than one day
            ' before the server time; any count above zero stops the checkout.
            sqlstr = "SELECT COUNT(ListNo)AS MyCount FROM TR_Vouchers_Item Where Item_State<>1 And EndTime>DateADD(Day,-1,GetDate()) And (ListNo=" & Replace(strVoucherString, ",", " OR ListNo=") & ")" '不能超过一天过期
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("MyCount")) Then intGoodType = mds.Tables(0).Rows(0)("MyCount")
                    End If
                End If
                mds.Clear()
            End If
            If intGoodType > 0 Then
                Call MsgBox("您选择的电子券，存在已被使用或已过期的！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If
        End If

        '复原初始值
        ReDim strVouchers(0 To 4)
        ReDim lngPayValue(0 To 4)

        intPayCount = 5
        blnPayCountOK = True
        strHangText = ""

        '获取所有分配金额
        '现金
        fltCashVal = main_ParamList.StringToDouble(ListView1.Items(0).SubItems(1).Text)
        If fltCashVal <> 0 Then
            strRemarks = "现金:" & Trim(fltCashVal.ToString)
        Else
            strRemarks = ""
        End If

        '挂账
        strHangNo = Trim(ListView1.Items(2).Tag)
        fltHangVal = main_ParamList.StringToDouble(ListView1.Items(2).SubItems(1).Text)
        strHangText = Trim(ListView1.Items(2).SubItems(1).Tag)
        If fltHangVal <> 0 Then
            If strHangNo = "" Then
                If Not SelectCustomHang(fltHangVal, 2) Then
                    Button1.Enabled = True
                    Exit Sub
                Else
                    '重新获取数据
                    strHangNo = Trim(ListView1.Items(2).Tag)
                    strHangText = Trim(ListView1.Items(2).SubItems(1).Tag)
                    If strHangNo = "" Then
                        strHangText = ""
                        Button1.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            strRemarks = strRemarks & "," & "挂账:" & Trim(fltHangVal.ToString)
        End If
        ' Without a customer the returned text is dropped, so stale text from an earlier selection
        ' is not sent.
        If strHangNo.Length < 1 Then strHangText = ""

        '会员卡
        strMemberSubNo = Trim(ListView1.Items(3).Tag)
        fltMemberVal = main_ParamList.StringToDouble(ListView1.Items(3).SubItems(1).Text)
        If fltMemberVal <> 0 Then
            If strMemberSubNo = "" Then
                If Not SelectVIPSubItem(fltMemberVal, 3) Then
                    Button1.Enabled = True
                    Exit Sub
                Else
                    '重新获取数据
                    strMemberSubNo = Trim(ListView1.Items(3).Tag)
                    If strMemberSubNo = "" Then
                        Button1.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            strRemarks = strRemarks & "," & "会员:" & Trim(fltMemberVal.ToString)
            If m_strDefVipSubNo.Length = 0 Then m_strDefVipSubNo = strMemberSubNo
            If Not GetVIPLeaveIsOK(strMemberSubNo, fltMemberVal) Then '判断会员卡余额是否不足
                Button1.Enabled = True
                Exit Sub
            End If
        End If

        ' Slots open to the other payment types: 5, or 4 when vouchers are present.
        intLeavePayCount = intPayCount  '还剩下的可用付款
        If strVoucherString.Length > 0 Then intLeavePayCount = intLeavePayCount - 1
        '开始赋值5种项目付款
        intForNum = 0
        intPayItemCount = ListView1.Items.Count
        If intPayItemCount > 3 Then    '付款项目大于3,现金、挂账、会员
            ' Row 1 (credit card) and every row from index 4 fill the slots in list order, taking
            ' only nonzero amounts. Example: with vouchers and five such rows filled, the first
            ' four take slots 0–3 and the fifth sets blnPayCountOK False, so the checkout is
            ' refused.
            For intForI = 1 To intPayItemCount - 1
                If intForI <> 2 And intForI <> 3 Then '排除挂账、会员卡
                    strPayName = Trim(ListView1.Items(intForI).Text)    '获取付款名称
                    fltVoucherPrintValue = main_ParamList.StringToDouble(ListView1.Items(intForI).SubItems(1).Text)
                    If fltVoucherPrintValue <> 0 Then
                        If intForNum < intLeavePayCount Then
                            strVouchers(intForNum) = strPayName  '获取名称
                            lngPayValue(intForNum) = fltVoucherPrintValue '付款金额
                            intForNum = intForNum + 1
                            strRemarks = strRemarks & "," & strPayName & ":" & Trim(fltVoucherPrintValue.ToString)
                        Else
                            blnPayCountOK = False
                        End If
                    End If
                End If
            Next
        End If
        If Not blnPayCountOK Then
            Call MsgBox("组合付款项目,不能超过5种付款方式(不含现金、信用卡、挂账)！", MsgBoxStyle.Exclamation, "结账——提示")
            Button1.Enabled = True
            Exit Sub
        End If
        '补充后续可用付款方式设置为""
        For intForI = intForNum To intPayCount - 1
            strVouchers(intForI) = ""
            lngPayValue(intForI) = 0
        Next
        '赋值部分
        If strVoucherString.Length > 0 Then
            strVouchers(4) = "电子券"
            lngPayValue(4) = main_ParamList.StringToDouble(TextBoxD1.Text)
        End If

        '判断扣会员卡：金额不能0,又没有钱，强制填写会员卡编号
        If fltMemberVal <> 0 And Trim(strMemberSubNo).Length = 0 Then
            Call MsgBox("没有关联会员号,清关联会员号！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If '挂账
        If fltHangVal <> 0 And Trim(strHangNo).Length = 0 Then
            Call MsgBox("没有关联客户编号,清关联客户编号！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If

        '判断单据状态
        intBilState = 0

        sqlstr = "SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then intBilState = mds.Tables(0).Rows(0)("BillState")
                End If
            End If
            mds.Clear()
        End If
        If intBilState = 3 Then
            Call MsgBox("对不起，单据已取消，不能继续结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If intBilState = 2 Then
            Call MsgBox("对不起，单据已结账，不能重复结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' The value in TextBoxV1 becomes the last argument.
        fltCheckValue = main_ParamList.StringToDouble(TextBoxV1.Text) '获取开票金额
        ' Argument order: bill, user, cash, customer number, charge amount, member number, member
        ' amount, five name and amount pairs, customer text, voucher list, invoice amount. On
        ' success the remarks (for example "现金:40,挂账:30") are logged, the copy-bill field is
        ' cleared and the form closes. On failure it falls through and enables Button1 again.
        If m_strBillNo.Length > 10 Then
            strMyReckSql = "EXECUTE TCP_SaveReckonAll '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & _
                           Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(fltCashVal.ToString) '现金
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strHangNo), "'", "''") & "'," & Trim(fltHangVal.ToString) '挂账
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strMemberSubNo), "'", "''") & "'," & Trim(fltMemberVal.ToString) '会员卡
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(0)), "'", "''") & "'," & Trim(lngPayValue(0).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(1)), "'", "''") & "'," & Trim(lngPayValue(1).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(2)), "'", "''") & "'," & Trim(lngPayValue(2).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(3)), "'", "''") & "'," & Trim(lngPayValue(3).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(4)), "'", "''") & "'," & Trim(lngPayValue(4).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strHangText), "'", "''") & "','" & Replace(strVoucherString, "'", "''") & "'," & Trim(fltCheckValue.ToString) '备注、电子券，开票金额
            If RunCommSql(strMyReckSql, True, False, False) Then
                Call WriteUsedInform("单号:" & Trim(m_strBillNo) & "结账;" & strRemarks)
                m_blnUpdateFlag = True
                main_ParamList.m_strCopyBillItemToNewBill = ""
                Me.Close()
                Exit Sub
            End If
        Else
            ' Same argument list with '*+*' as the bill number; it is not run here but handed back
            ' in m_strReckSql, and the form closes with the update flag set.
            strMyReckSql = "EXECUTE TCP_SaveReckonAll '*+*','" & _
                           Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(fltCashVal.ToString)
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strHangNo), "'", "''") & "'," & Trim(fltHangVal.ToString) '挂账
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strMemberSubNo), "'", "''") & "'," & Trim(fltMemberVal.ToString) '会员卡
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(0)), "'", "''") & "'," & Trim(lngPayValue(0).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(1)), "'", "''") & "'," & Trim(lngPayValue(1).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(2)), "'", "''") & "'," & Trim(lngPayValue(2).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(3)), "'", "''") & "'," & Trim(lngPayValue(3).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strVouchers(4)), "'", "''") & "'," & Trim(lngPayValue(4).ToString) '5种付款
            strMyReckSql = strMyReckSql & ",'" & Replace(Trim(strHangText), "'", "''") & "','" & Replace(strVoucherString, "'", "''") & "'," & Trim(fltCheckValue.ToString) '备注、电子券，开票金额
            m_strReckSql = strMyReckSql
            m_blnUpdateFlag = True
            main_ParamList.m_strCopyBillItemToNewBill = ""
            Me.Close()
            Exit Sub
        End If
        Button1.Enabled = True
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    '判断VIP会员卡余额是否不足
    Private Function GetVIPLeaveIsOK(ByVal p_strSubNo As String, ByVal p_fltDoVal As Double) As Boolean
        On Error GoTo Err_

        Dim fltVIPLeaveVal As Double
        Dim intVIPHangFlag As Integer

        GetVIPLeaveIsOK = False
        fltVIPLeaveVal = 0
        intVIPHangFlag = 0
        sqlstr = "SELECT a.VIP_LiftSum,a.VIP_HangFlag FROM VIP_Main a,VIP_Item b WHERE a.VIP_No=b.VIP_No And b.Sub_No='" & Replace(p_strSubNo, "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_LiftSum")) Then fltVIPLeaveVal = mds.Tables(0).Rows(0)("VIP_LiftSum")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_HangFlag")) Then intVIPHangFlag = mds.Tables(0).Rows(0)("VIP_HangFlag")
                End If
            End If
            mds.Clear()
        End If
        '判断可以挂账，结账则不判断余额
        If intVIPHangFlag > 0 Then
            Return True
        End If
        '判断余额，不可挂账
        If fltVIPLeaveVal >= p_fltDoVal Then
            Return True
        Else
            '余额不足
            Call ShowTostMessage(Me, "对不起，会员卡余额不足！" & vbCrLf & vbCrLf & "当前余额：" & Trim(fltVIPLeaveVal.ToString), 2000, True)
            Exit Function
        End If
        Exit Function
Err_:
        Call Err.Clear()
    End Function

    '扫码支付
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_

        Dim blnUpdateFlag As Boolean = False
        Dim fltFactValue As Double
        Dim intBillState As Integer
        Dim strReturnText As String = ""

        If Not Button3.Enabled Then Exit Sub
        Button3.Enabled = False
        Button2.Enabled = False

        ' Example: 88.8 due and 0 paid gives 88.8; an outstanding amount of 0 stops with a
        ' message.
        fltFactValue = Math.Round(m_fltFactValue - m_fltHadPayVal, 2)
        If fltFactValue = 0 Then
            Call ShowTostMessage(Me, "无支付金额！", 1000, True)
            Button2.Enabled = True
            Button3.Enabled = True
            Exit Sub
        End If

        '判断单据状态
        intBillState = 0

        sqlstr = "SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then intBillState = mds.Tables(0).Rows(0)("BillState")
                End If
            End If
            mds.Clear()
        End If
        If intBillState = 3 Then
            Call MsgBox("对不起，单据已取消，不能继续结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If intBillState = 2 Then
            Call MsgBox("对不起，单据已结账，不能重复结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        '发起支付
        main_payItem.ClearAll()
        main_payItem.m_strItemName = "TCP结账"
        main_payItem.m_strOrderNo = m_strBillNo
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName & "|" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
        main_payItem.m_lngPayForVal = CInt(fltFactValue * 100)
        main_payItem.m_strMchBillNo = ""
        Call RunPayForDoWith()
        If main_payItem.m_intReturnID = 1 Then
            strReturnText = main_payItem.m_strReturnText
            blnUpdateFlag = True
        ElseIf main_payItem.m_intReturnID = 2 Then
            Call MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示-支付失败")
        End If

        Dim fltCheckValue As Double
        fltCheckValue = main_ParamList.StringToDouble(TextBoxV1.Text) '获取开票金额

        If blnUpdateFlag Then
            If m_strBillNo.Length > 10 Then
                ' Same procedure as Button1: cash 0, no customer or member, slot 0 "扫码支付" with the
                ' full amount, the other four slots empty, empty customer text and voucher list,
                ' then the invoice amount.
                Dim strMyReckSql = "EXECUTE TCP_SaveReckonAll '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & _
                Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',0" '现金
                strMyReckSql = strMyReckSql & ",'',0,'',0,'" & "扫码支付" & "'," & Trim(fltFactValue.ToString) '5种付款
                strMyReckSql = strMyReckSql & ",'',0,'',0,'',0,'',0,'"
                strMyReckSql = strMyReckSql & "',''," & Trim(fltCheckValue.ToString) '备注、电子券，开票金额
                If RunCommSql(strMyReckSql, True, False, False) Then
                    ' After saving, the returned text is written into Remarks of the payment rows
                    ' that match this bill, the scan type, the same amount and a trade time within
                    ' the last minute.
                    sqlstr = "Update TCP_Bill_PayFor Set Remarks='商户单号:[/" & Replace(strReturnText, "'", "''") & "/]' Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''")
                    sqlstr = sqlstr & "' And PayForType='扫码支付' And PayForVal=" & Trim(fltFactValue.ToString) & " And TradeTime>DateAdd(minute,-1,GetDate())"
                    Call RunCommSql(sqlstr, True, False, False)
                    Call WriteUsedInform("单号:" & Trim(m_strBillNo) & "结账:扫码支付")
                    m_blnUpdateFlag = True
                    main_ParamList.m_strCopyBillItemToNewBill = ""
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' For a short bill number the call goes back unrun, and the Remarks update is not
                ' done here.
                Dim strMyReckSql = "EXECUTE TCP_SaveReckonAll '*+*','" & _
                Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',0"  '现金
                strMyReckSql = strMyReckSql & ",'',0,'',0,'" & "扫码支付" & "'," & Trim(fltFactValue.ToString) '5种付款
                strMyReckSql = strMyReckSql & ",'',0,'',0,'',0,'',0,'"
                strMyReckSql = strMyReckSql & "',''," & Trim(fltCheckValue.ToString) '备注、电子券，开票金额

                m_strReckSql = strMyReckSql
                m_blnUpdateFlag = True
                main_ParamList.m_strCopyBillItemToNewBill = ""
                Me.Close()
                Exit Sub
            End If
        End If
        Button2.Enabled = True
        Button3.Enabled = True
        Exit Sub
' The error path enables both buttons again so the dialog stays usable.
Err_:
        Button2.Enabled = True
        Button3.Enabled = True
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Room charge of the whole outstanding amount. frmRoomWrite returns an order number, a room
    ''' number and a list number. The call is TCP_SaveReckonRoom with bill, table, user, order
    ''' number, room number, amount and list number.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_

        Dim blnUpdateFlag As Boolean = False
        Dim fltFactValue As Double
        Dim intBillState As Integer

        If Not Button4.Enabled Then Exit Sub
        Button4.Enabled = False
        Button2.Enabled = False

        fltFactValue = Math.Round(m_fltFactValue - m_fltHadPayVal, 2)
        If fltFactValue = 0 Then
            Call ShowTostMessage(Me, "无支付金额！", 1000, True)
            Button2.Enabled = True
            Button4.Enabled = True
            Exit Sub
        End If

        '判断单据状态
        intBillState = 0

        sqlstr = "SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then intBillState = mds.Tables(0).Rows(0)("BillState")
                End If
            End If
            mds.Clear()
        End If
        If intBillState = 3 Then
            Call MsgBox("对不起，单据已取消，不能继续结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If intBillState = 2 Then
            Call MsgBox("对不起，单据已结账，不能重复结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        blnUpdateFlag = False
        Dim strOrderNo As String = ""
        Dim strRoomNo As String = ""
        Dim lngBListNo As Long = 0

        Dim fm As New frmRoomWrite
        fm.m_strBillNo = Trim(m_strBillNo)
        fm.m_strTableNo = Trim(m_strTableNo)
        fm.m_fltPayForVal = fltFactValue
        fm.ShowDialog()
        If fm.m_blnUpdateFlag Then
            strOrderNo = fm.m_strOrderNo
            strRoomNo = fm.m_strRoomNo
            lngBListNo = fm.m_lngBListNo
            blnUpdateFlag = True
        End If
        fm.Dispose()
        fm = Nothing

        If blnUpdateFlag Then
            If m_strBillNo.Length > 10 Then
                Dim strMyReckSql = "EXECUTE TCP_SaveReckonRoom '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & _
                                   Replace(Trim(m_strTableNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                strMyReckSql = strMyReckSql & ",'" & Replace(strOrderNo, "'", "''") & "','" & Replace(strRoomNo, "'", "''") & "'," & _
                                Trim(fltFactValue.ToString) & "," & _
                                Trim(lngBListNo.ToString)
                If RunCommSql(strMyReckSql, True, False, False) Then
                    Call WriteUsedInform("单号:" & Trim(m_strBillNo) & "结账:客房签单,房号:" & strRoomNo & ",单号:" & strOrderNo)
                    m_blnUpdateFlag = True
                    main_ParamList.m_strCopyBillItemToNewBill = ""
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' Unlike the other short-number paths, the real bill number is passed here, not
                ' '*+*', and the text is returned in m_strReckSql.
                Dim strMyReckSql = "EXECUTE TCP_SaveReckonRoom '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & _
                                   Replace(Trim(m_strTableNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                strMyReckSql = strMyReckSql & ",'" & Replace(strOrderNo, "'", "''") & "','" & Replace(strRoomNo, "'", "''") & "'," & _
                                Trim(fltFactValue.ToString) & "," & _
                                Trim(lngBListNo.ToString)
                m_strReckSql = strMyReckSql
                m_blnUpdateFlag = True
                main_ParamList.m_strCopyBillItemToNewBill = ""
                Me.Close()
                Exit Sub
            End If
        End If
        Button2.Enabled = True
        Button4.Enabled = True
        Exit Sub
Err_:
        Button2.Enabled = True
        Button4.Enabled = True
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Removes all vouchers. Clearing TextBoxD1 raises its TextChanged, which recalculates and
    ''' refills the cash row. Nothing happens when the list is already empty.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        On Error GoTo Err_

        If ListView2.Items.Count > 0 Then
            ListView2.Items.Clear()
            If TextBoxD1.Text.Length > 0 Then TextBoxD1.Text = ""
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' The voucher dialog returns a comma-separated list of ListNo values. Each loaded voucher
    ''' whose Item_No is not already listed is appended with Item_No as text, the value as a subitem
    ''' ("0" when null), and ListNo as Tag, which Button1 later collects.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        On Error GoTo Err_

        Dim blnUpdateFlag As Boolean = False
        Dim strVListNo As String = ""
        Dim strRemarks As String = ""
        Dim fltSumVal As Double = 0

        Dim fm As New frmVoucherPayFor
        fm.m_strDefSubNo = ""
        fm.ShowDialog()
        If fm.m_blnUpdateFlag Then
            strVListNo = fm.m_strVListNo  '返回客户选中的ListNo
            strRemarks = fm.m_strRemarks '返回客户描述    --ItemNo
            fltSumVal = fm.m_fltSumVal  '返回总金额
            blnUpdateFlag = True
        End If
        fm.Dispose()
        fm = Nothing

        If blnUpdateFlag Then
            ' "3,7" becomes "3 OR ListNo=7", so the filter reads (ListNo=3 OR ListNo=7).
            strVListNo = strVListNo.Replace(",", " OR ListNo=")
            sqlstr = "SELECT ListNo,Item_No,Item_Value From TR_Vouchers_Item Where (ListNo=" & strVListNo & ")"
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        Dim intListCount As Integer
                        Dim intForI As Integer
                        Dim myItem_ As ListViewItem
                        Dim strItemNo As String

                        intListCount = mds.Tables(0).Rows.Count - 1
                        For intForI = 0 To intListCount
                            If Not IsDBNull(mds.Tables(0).Rows(intForI)("Item_No")) Then
                                strItemNo = Trim(mds.Tables(0).Rows(intForI)("Item_No"))
                            Else
                                strItemNo = ""
                            End If
                            ' Duplicates are recognised by Item_No, so choosing the same voucher
                            ' twice adds it once.
                            If Not JudgeByItemNo(strItemNo) Then
                                myItem_ = New ListViewItem
                                myItem_.Text = strItemNo
                                If Not IsDBNull(mds.Tables(0).Rows(intForI)("Item_Value")) Then
                                    myItem_.SubItems.Add(Trim(mds.Tables(0).Rows(intForI)("Item_Value").ToString))
                                Else
                                    myItem_.SubItems.Add("0")
                                End If
                                myItem_.Tag = Trim(mds.Tables(0).Rows(intForI)("ListNo").ToString)
                                ListView2.Items.Add(myItem_)
                            End If
                        Next
                    End If
                End If
            End If

            ' The amount box is filled with the total of all listed vouchers. Setting it fires
            ' TextBoxD1_TextChanged, which refills the cash row.
            Dim fltSumAllValue As Double '总金额
            Dim intItemCount As Integer
            Dim intForItemI As Integer

            fltSumAllValue = 0
            intItemCount = ListView2.Items.Count
            If intItemCount > 0 Then
                For intForItemI = 0 To intItemCount - 1
                    fltSumAllValue += main_ParamList.StringToDouble(ListView2.Items(intForItemI).SubItems(1).Text)
                Next
            End If

            '赋值给金额编辑框
            TextBoxD1.Text = Trim(Math.Round(fltSumAllValue, 2).ToString)
        End If
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True when any voucher row's trimmed text equals p_strItemNo; an empty list or an
    ''' error returns False.
    ''' </summary>
    Private Function JudgeByItemNo(ByVal p_strItemNo As String) As Boolean
        On Error GoTo Err_

        Dim intListCount As Integer
        Dim intForI As Integer

        JudgeByItemNo = False
        intListCount = ListView2.Items.Count
        If intListCount > 0 Then
            For intForI = 0 To intListCount - 1
                If Trim(ListView2.Items(intForI).Text) = p_strItemNo Then
                    Return True
                End If
            Next
        End If
        Exit Function
Err_:
        Call Err.Clear()
    End Function

    ''' <summary>
    ''' Editing the received-cash box recalculates the change.
    ''' </summary>
    Private Sub TextBoxP1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxP1.TextChanged
        On Error GoTo Err_

        Call RefreshPayReturnVal()
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Change = received − cash row, rounded to two decimals. For example, 100 received against
    ''' 86.5 cash shows 13.5; less received than the cash amount shows a negative value.
    ''' </summary>
    Private Sub RefreshPayReturnVal()
        On Error GoTo Err_

        Dim fltPayValue As Double '现金
        Dim fltReturnValue As Double '收取

        fltPayValue = main_ParamList.StringToDouble(ListView1.Items(0).SubItems(1).Text)  '取值 【现金】
        fltReturnValue = main_ParamList.StringToDouble(TextBoxP1.Text) '取值 【收取】金额
        fltReturnValue = Math.Round(fltReturnValue - fltPayValue, 2)  '找零 = 收取  - 现金
        TextBoxP2.Text = Trim(fltReturnValue.ToString)    '赋值 【找零】
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Suspends the bill. After the same bill-state check, it asks for confirmation and calls
    ''' TCP_SaveReckonNotAll with bill, user and the full m_fltFactValue, not reduced by amounts
    ''' already paid. It also sets the no-print flag.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        On Error GoTo Err_

        Dim intBillState As Integer

        If Not Button7.Enabled Then Exit Sub
        Button7.Enabled = False

        '判断单据状态
        intBillState = 0

        sqlstr = "SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then intBillState = mds.Tables(0).Rows(0)("BillState")
                End If
            End If
            mds.Clear()
        End If
        If intBillState = 3 Then
            Call MsgBox("对不起，单据已取消，不能继续结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If intBillState = 2 Then
            Call MsgBox("对不起，单据已结账，不能重复结账！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If MsgBox("确实要更改账单状态为 【暂挂】吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Dim strMyReckSql As String
            If m_strBillNo.Length > 10 Then
                strMyReckSql = "EXECUTE TCP_SaveReckonNotAll '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & _
                               Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(m_fltFactValue.ToString)
                If RunCommSql(strMyReckSql, True, False, False) Then
                    Call WriteUsedInform("单号:" & Trim(m_strBillNo) & "结账:暂挂")
                    m_blnUpdateFlag = True
                    m_blnNotPrintFlag = True    '判断不打印小票
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' For a short bill number only '*+*' and the user are passed, with no amount
                ' argument.
                strMyReckSql = "EXECUTE TCP_SaveReckonNotAll '*+*','" & _
                               Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                m_strReckSql = strMyReckSql
                m_blnUpdateFlag = True
                m_blnNotPrintFlag = True     '判断不打印小票
                Me.Close()
                Exit Sub
            End If
        End If
        Button7.Enabled = True
        Exit Sub
Err_:
        Call Err.Clear()
    End Sub

End Class
