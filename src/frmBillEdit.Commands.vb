' Runs the command actions of the bill-editing form: creating a bill header, changing the
' discount, settling by member card, copying an item list between bills, clearing a table, picking
' a customer, and opening the deposit, temporary-item and reprint dialogs. Most handlers build a
' SQL command in the shared sqlstr field, doubling single quotes inside every quoted text value,
' and run it through RunCommSql or GetDateSet. Query results go into the shared mds DataSet, which
' is cleared before it is reused and again after it is read. Each dialog is shown modally, its
' public fields are read only when its m_blnUpdateFlag is set, and it is then disposed. Every
' routine jumps to an errdeal label that only clears the error, so a runtime failure ends the
' routine with no message.
Imports DevComponents.DotNetBar
Imports TDepartPos.mdlPublic

Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

    '更新标记
    '编辑的单号
    '编辑的台号
    '编辑的台号名称
    '新建单据标记

    Private Function SaveBillMainBook() As Boolean
        ' Creates the bill header through TCP_SaveBillMainBook and reads the RetCode it returns. A
        ' value longer than 10 characters becomes the new bill number, and a shorter value is a
        ' status code shown to the user. The function returns True only on that success path;
        ' every other exit, including one through errdeal, leaves the default False.
        On Error GoTo errdeal
        Dim l_strRetBillNo As String = ""
        Dim l_strErr As String
        ' CInt rounds the input's value to a whole number before it is passed as the time-state
        ' argument.
        Dim l_intTimeState As Integer = CInt(Me.IntegerInput1.Value)

        ' The department list number goes in without quotes, as a bare SQL value. Text arguments
        ' are quoted, and any single quote inside them is doubled.
        sqlstr = "EXECUTE TCP_SaveBillMainBook " & main_ParamList.m_SelDepartName.m_strSelDepartListNo & ",'" & Replace(Trim(m_strTableNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
        ' TextBoxA3 and TextBoxA2 supply their Tag, not their Text. ButtonBM1_Click puts the
        ' selected customer number into TextBoxA3.Tag.
        sqlstr = sqlstr & ",'" & Replace(Trim(main_ParamList.m_SelDepartName.m_strSelRunsName), "'", "''") & "'," & Trim(l_intTimeState.ToString) & ",'" & Replace(Trim(Me.TextBoxA1.Text), "'", "''") & "','" & Replace(Trim(Me.TextBoxA3.Tag), "'", "''") & "'"
        ' The picker's time is sent only to the minute. For example, 2:05 pm is written as 14:05,
        ' and seconds are dropped.
        sqlstr = sqlstr & ",'" & Replace(Trim(Me.TextBoxA2.Tag), "'", "''") & "','" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "','" & Replace(Trim(Me.TextBoxA4.Text), "'", "''") & "','" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        ' Only the RetCode column of the first row of the first table is read.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0).Item("RetCode"))) Then
                        l_strRetBillNo = Trim(mds.Tables(0).Rows(0).Item("RetCode"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        If (l_strRetBillNo.Length > 0) Then
            ' The length test separates a bill number from a status code. For example, "3" is
            ' treated as a code, while an 11-character value is adopted as m_strBillNo.
            If (l_strRetBillNo.Length > 10) Then
                m_strBillNo = Trim(l_strRetBillNo)
                ' The form now treats the bill as existing rather than new, and it tells the
                ' caller that data changed.
                m_blnIsNewFlag = False
                m_blnUpdateFlag = True
                SaveBillMainBook = True
                WriteUsedInform("创建预订单:" & m_strBillNo & ",台号:" & m_strTableNo)
            Else
                ' This default message keeps the raw code for any value not matched below, such as
                ' "5".
                l_strErr = "创建订单失败，未知:" & Trim(l_strRetBillNo)

                ' Codes 1 to 4 report the table as in use, under repair, already booked or dirty;
                ' code 9 reports a general failure.
                Select Case Trim(l_strRetBillNo)
                    Case "1"
                        l_strErr = "桌台在使用中，不能重复创建单据！"
                    Case "2"
                        l_strErr = "桌台在维修中，不能创建单据！"
                    Case "3"
                        l_strErr = "桌台已被预订，不能创建单据！"
                    Case "4"
                        l_strErr = "桌台脏房状态，不能创建单据！"
                    Case "9"
                        l_strErr = "创建订单失败！"
                End Select

                MsgBox(l_strErr, vbExclamation, "提示")
                Exit Function
            End If
        Else
            ' An empty RetCode is reported as a general save failure. This covers no DataSet, no
            ' table, no rows or a null value.
            MsgBox("保存单据失败！", vbExclamation, "提示")
            Exit Function
        End If
        Exit Function
errdeal:
        Err.Clear()
    End Function

    Private Sub TextBoxC6_Click(sender As Object, e As EventArgs) Handles TextBoxC6.Click
        ' Lets the user change the discount in TextBoxC6 through frmAllBillRate. The amount due in
        ' TextBoxC5 is then recomputed as the sale total in TextBoxC4 minus the new discount.
        On Error GoTo errdeal
        ' ButtonB1_Click runs before the three amounts are read from their text boxes.
        Me.ButtonB1_Click(sender, e)
        Dim l_fltsellMony As Double = main_ParamList.StringToDouble(TextBoxC4.Text)
        Dim l_fltDebtMony As Double = main_ParamList.StringToDouble(TextBoxC5.Text)
        Dim l_fltFreeMony As Double = main_ParamList.StringToDouble(TextBoxC6.Text)
        Dim l_FrmAllBillRate As New frmAllBillRate
        l_FrmAllBillRate.m_fltPayForVal = main_ParamList.StringToDouble(TextBoxC6.Text)
        l_FrmAllBillRate.ShowDialog()
        If (l_FrmAllBillRate.m_blnUpdateFlag) Then
            l_fltFreeMony = l_FrmAllBillRate.m_fltPayForVal
            Me.TextBoxC6.Text = Trim(l_fltFreeMony.ToString)
            ' The result is rounded to 2 decimals. For example, a sale of 128.50 with a discount
            ' of 20 gives 108.5 due.
            l_fltDebtMony = Math.Round(CDbl(l_fltsellMony) - CDbl(l_fltFreeMony), 2)
            Me.TextBoxC5.Text = Trim(l_fltDebtMony.ToString)
            ' This flag is set only when the dialog confirmed a new discount value.
            Me.m_blnHaveFixAllBillRateVal = True
        End If
        l_FrmAllBillRate.Dispose()
        l_FrmAllBillRate = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonB7_Click(sender As Object, e As EventArgs) Handles ButtonB7.Click
        ' Settles the bill with a member card. The steps are: read the card, save or refresh the
        ' items, stop any timed items, apply the member rebate, then ask for confirmation in
        ' frmVIPReadInform. Depending on that answer, the handler either reassigns the bill's
        ' member, records the settlement, or applies the rebate again with its final argument set
        ' to 1.
        On Error GoTo errdeal
        Dim l_strSubNo As String = ""
        Dim l_RsReadCard As New frmVIPReadCard
        l_RsReadCard.m_strDefSubNo = Trim(Me.TextBoxA2.Tag)
        l_RsReadCard.ShowDialog()
        If (l_RsReadCard.m_blnUpdateFlag) Then
            l_strSubNo = Trim(l_RsReadCard.m_strSelSubNo)
        End If
        l_RsReadCard.Dispose()
        l_RsReadCard = Nothing
        ' A cancelled card read leaves an empty member number, and the handler ends before any
        ' database change.
        If (l_strSubNo.Length < 1) Then Exit Sub
        Dim l_blnHaveRefBill As Boolean = False
        ' Unsaved items are written first. In temp mode the bill header must save successfully, or
        ' the handler stops here.
        If (Me.m_blnHaveNoSaveFlag) Then
            If (Me.m_blnIsTempModle) Then
                If (Me.SaveBillMain() = False) Then Exit Sub
            End If
            Me.SaveBillItem()
            l_blnHaveRefBill = True
        Else
            Me.RefHadItemList()
        End If
        ' For bills with timed items, TCP_BillStopAllTimeItem runs before the rebate is applied.
        If (Me.m_blnHaveTimeFlag) Then
            sqlstr = "EXECUTE TCP_BillStopAllTimeItem '" & Replace(Trim(Me.m_strBillNo), "'", "''") & "'"
            Call RunCommSql(sqlstr, True, False, False)
            l_blnHaveRefBill = True
        End If
        ' The rebate is applied with final argument 0 so the list refreshed below shows the
        ' rebated amounts.
        sqlstr = "EXECUTE TCP_VIPSetBillRebate '" & Replace(Trim(Me.m_strBillNo), "'", "''") & "','" & Replace(Trim(l_strSubNo), "'", "''") & "',0"
        Call RunCommSql(sqlstr, True, False, False)
        Me.RefHadItemList()
        Dim l_fltFavTotal As Double = main_ParamList.StringToDouble(Me.TextBoxC6.Text)
        Dim l_fltFavOne As Double = main_ParamList.StringToDouble(Me.TextBoxC7.Text)
        ' The amount to pay is TextBoxC6 minus the already-paid value in TextBoxC7. For example,
        ' 300 - 100 = 200, which is passed to the dialog as its default value.
        Dim l_fltNeedPay As Double = l_fltFavTotal - l_fltFavOne
        ' From here on, l_blnHaveRefBill only records whether frmVIPReadInform was confirmed.
        l_blnHaveRefBill = False
        Dim l_blnIsIntegDowith As Boolean = False
        Dim l_blnIsSaveBillFlag As Boolean = False
        Dim l_frmVIPReadInform As New frmVIPReadInform
        l_frmVIPReadInform.m_blnOnlyPayFor = True
        l_frmVIPReadInform.m_fltDefScoreVal = l_fltNeedPay
        l_frmVIPReadInform.m_strVIPSubNo = l_strSubNo
        l_frmVIPReadInform.m_blnShowIntegDoFlag = True
        l_frmVIPReadInform.ShowDialog()
        If (l_frmVIPReadInform.m_blnUpdateFlag) Then
            l_strSubNo = l_frmVIPReadInform.m_strVIPSubNo
            l_blnIsIntegDowith = l_frmVIPReadInform.m_blnIsIntegDowith
            l_blnHaveRefBill = True
        End If
        l_frmVIPReadInform.Dispose()
        l_frmVIPReadInform = Nothing
        ' If the dialog returns its integration choice, only the bill's Sub_No is updated. No
        ' settlement is recorded and nothing is printed.
        If (l_blnIsIntegDowith = True) Then
            sqlstr = "UPDATE TCP_Bill_Inform Set Sub_No='" & Replace(Trim(l_strSubNo), "'", "''") & "' Where Bill_No='" & Replace(Trim(Me.m_strBillNo), "'", "''") & "'"
            Call RunCommSql(sqlstr, True, False, False)
        Else
            If (l_blnHaveRefBill) Then
                ' TCP_SaveReckonAll records the settlement with the member number and
                ' l_fltNeedPay. Its remaining positional arguments are empty strings and zeros.
                Dim l_strsqlText As String = "EXECUTE TCP_SaveReckonAll '" & Replace(Trim(Me.m_strBillNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',0"
                l_strsqlText = l_strsqlText & ",'',0,'" & Replace(Trim(l_strSubNo), "'", "''") & "'," & Trim(l_fltNeedPay.ToString)
                l_strsqlText = l_strsqlText & ",'',0,'',0,'',0,'',0,'',0,'','',0"
                ' Only a successful command marks the bill as settled, and that flag drives the
                ' printing and reset below.
                If RunCommSql(l_strsqlText, True, False, False) Then
                    WriteUsedInform("单号:" & Trim(m_strBillNo) & "会员卡结账:会员号" & l_strSubNo)
                    Me.m_blnUpdateFlag = True
                    l_blnIsSaveBillFlag = True
                End If
            Else
                ' A cancelled confirmation repeats the rebate call with final argument 1 and
                ' refreshes the item list.
                sqlstr = "EXECUTE TCP_VIPSetBillRebate '" & Replace(Trim(Me.m_strBillNo), "'", "''") & "','" & Replace(Trim(l_strSubNo), "'", "''") & "',1"
                Call RunCommSql(sqlstr, True, False, False)
                Me.RefHadItemList()
            End If
            If (l_blnIsSaveBillFlag = True) Then
                ' After settlement the consumption record is printed. In temp mode the form starts
                ' a new bill on the table returned by GetFastModleTableNo; otherwise the form
                ' closes.
                Me.ShowConsumePrint(True)

                Me.m_blnUpdateFlag = True
                If (Me.m_blnIsTempModle) Then
                    Me.m_blnIsNewFlag = True
                    Me.m_strBillNo = ""
                    '获取快速新建单据台号 
                    Me.m_strTableNo = GetFastModleTableNo(Me.m_strTableNo)

                    Me.m_intBillState = 1
                    Me.m_blnHaveNoSaveFlag = False
                    Me.LabelB1.Text = ""
                    Me.LabelB3.Text = "开单：" & Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm")

                    Me.LabelB4.Text = Trim(Me.m_strTableNo)
                    If (Me.m_strTableName.Length > 0) Then Me.LabelB4.Text = Me.LabelB4.Text & "-" & Me.m_strTableName


                    ' The new bill starts with TextBoxC3 reset to "100".
                    Me.TextBoxC3.Text = "100"
                    Me.RefHadItemList()
                Else
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        ' Focus goes back to the item view only when it is enabled.
        If Me.ItemView1.Enabled Then Me.ItemView1.SetInputFocus()
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub RefreshBottomText(Optional p_blnFrist As Boolean = False)
        ' Updates the bottom status labels. The user name, start clock and table number are
        ' written only when p_blnFrist is True; the current date and time are written on every
        ' call.
        On Error GoTo errdeal

        If p_blnFrist Then
            LabelBT1.Text = Trim(main_ParamList.m_strUserName)
            LabelBT2.Text = Now.ToString("HH:mm:ss")
            LabelBT3.Text = Trim(m_strTableNo)
        End If
        LabelBT4.Text = "当前时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "  "

        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub TimerT_Tick(sender As Object, e As EventArgs) Handles TimerT.Tick
        ' Each timer tick refreshes only the current-time label, because p_blnFrist is left False.
        On Error GoTo errdeal
        RefreshBottomText()
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ItemView1_MyTempItemOrder() Handles ItemView1.MyTempItemOrder
        ' Adds a one-off item entered in frmBillOrderTemp. SaveOrderItem receives item number
        ' "00000", and the flags True, False, True sit in the same places as RateFlag, TimeFlag
        ' and PriceFlag in ButtonD1_Click.
        On Error GoTo errdeal
        Dim l_frmBillOrderTemp As New frmBillOrderTemp
        l_frmBillOrderTemp.ShowDialog()
        If (l_frmBillOrderTemp.m_blnUpdateFlag) Then
            Dim l_strItemName As String = Trim(l_frmBillOrderTemp.m_strItemName)
            Dim l_strItemUnite As String = Trim(l_frmBillOrderTemp.m_strItemUnite)
            Dim l_fltItemCount As Double = l_frmBillOrderTemp.m_fltItemCount
            Dim l_fltItemPrice As Double = l_frmBillOrderTemp.m_fltItemPrice
            Dim l_strItemType As String = Trim(l_frmBillOrderTemp.m_strItemType)
            Dim l_strTypeListNo As String = Trim(l_frmBillOrderTemp.m_strTypeListNo)
            Dim l_strItemSpell As String = Trim(l_frmBillOrderTemp.m_strItemSpell)
            Dim l_strItemRemarks As String = Trim(l_frmBillOrderTemp.m_strRemarks)
            Call SaveOrderItem("00000", l_strItemName, l_strItemUnite, l_fltItemPrice, l_fltItemCount, l_strItemType, True, False, True, l_strItemSpell, l_strItemRemarks, l_strTypeListNo)
        End If
        l_frmBillOrderTemp.Dispose()
        l_frmBillOrderTemp = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub TextBoxC7_Click(sender As Object, e As EventArgs) Handles TextBoxC7.Click
        On Error GoTo errdeal
        ' A bill number shorter than 10 characters, including the empty one of an unsaved bill,
        ' skips the deposit dialog.
        If (Trim(Me.m_strBillNo).Length < 10) Then Exit Sub
        Dim l_BillHadPayForList As New frmBillHadPayForList
        l_BillHadPayForList.m_strBillNo = Trim(Me.m_strBillNo)
        l_BillHadPayForList.m_strTableNo = Trim(Me.m_strTableNo)
        l_BillHadPayForList.ShowDialog()
        If (l_BillHadPayForList.m_blnUpdateFlag) Then
            ' After a confirmed change, the paid amount is reloaded from the database rather than
            ' taken from the dialog.
            Me.TextBoxC7.Text = GetHavePayForVal(Me.m_strBillNo)
        End If
        l_BillHadPayForList.Dispose()
        l_BillHadPayForList = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonC1_Click(sender As Object, e As EventArgs) Handles ButtonC1.Click
        ' If the bill has items, the button is only hidden. Only an empty bill can be cleared, and
        ' only after the user confirms and the paid amount in TextBoxC7 is zero.
        On Error GoTo errdeal
        If (Me.ListView1.Items.Count > 0) Then
            Me.ButtonC1.Visible = False
        Else
            If (MsgBox("确实要清除 " & Me.m_strTableNo & " 的单据信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No) Then Exit Sub
            '检查押金
            Dim l_fltHavePayForVal As Double = main_ParamList.StringToDouble(Me.TextBoxC7.Text)
            If l_fltHavePayForVal <> 0 Then
                ShowTostMessage(Me, "该账单存在押金，无法清台！", 1000, True)
                Exit Sub
            End If

            ' TCP_BillCancelDo cancels the bill under the current user. The action is logged, the
            ' update flag is set, and the form closes.
            sqlstr = "EXECUTE TCP_BillCancelDo '" & Replace(Trim(Me.m_strBillNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            Call RunCommSql(sqlstr, True, False, False)
            WriteUsedInform("桌台清台:" & Me.m_strBillNo & ",台号:" & Me.m_strTableNo)
            Me.m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonD1_Click(sender As Object, e As EventArgs) Handles ButtonD1.Click
        ' Copies one bill's item list to another through
        ' main_ParamList.m_strCopyBillItemToNewBill, which holds a bill number and outlives this
        ' form. A stored value longer than 10 characters means a copy is pending. If it equals
        ' this bill, the user can cancel the copy; otherwise the user can import those items. With
        ' nothing stored, the user can mark this bill as the copy source.
        On Error GoTo errdeal

        Dim l_strCopyBillItemToNewBill As String

        l_strCopyBillItemToNewBill = Trim(main_ParamList.m_strCopyBillItemToNewBill)
        If (l_strCopyBillItemToNewBill.Length) > 10 Then
            If (l_strCopyBillItemToNewBill = Me.m_strBillNo) Then
                If (MsgBox("确实要撤销当前台号 已点菜品 的 复制状态 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                    main_ParamList.m_strCopyBillItemToNewBill = ""
                    Me.ButtonD1.Text = "1 复制菜单"
                    Me.ButtonD1.ForeColor = Color.Black
                    Me.ButtonD1.Checked = False
                End If
            Else
                If (MsgBox("确实要 导入已复制的菜单 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                    sqlstr = "SELECT a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,a.ItemType,a.RateFlag,a.TimeFlag,a.PriceFlag,SUM(a.ItemCount)AS ItemCount,a.TypeListNo"
                    ' Items are read only from a source bill whose BillState is 1 or 9.
                    sqlstr = sqlstr & " FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And (b.BillState=1 OR b.BillState=9) And b.Bill_No='" & Replace(l_strCopyBillItemToNewBill, "'", "''") & "'"
                    ' Grouping merges identical lines and sums their counts. For example, rows
                    ' with counts 1 and 2 of the same item become one row with count 3.
                    sqlstr = sqlstr & " GROUP BY a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,a.ItemType,a.RateFlag,a.TimeFlag,a.PriceFlag,a.TypeListNo ORDER BY a.ItemNo ASC"
                    If Not (mds Is Nothing) Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If Not (mds Is Nothing) Then
                        If (mds.Tables.Count > 0) Then
                            Dim l_intRowcount As Integer = mds.Tables(0).Rows.Count
                            If (l_intRowcount > 0) Then
                                Dim l_intRows As Integer
                                For l_intRows = 0 To l_intRowcount - 1
                                    Dim l_strItemNo As String
                                    Dim l_strItemName As String
                                    Dim l_strItemUnite As String
                                    Dim l_strItemType As String
                                    Dim l_fltItemPrice As Double
                                    Dim l_fltItemCount As Double

                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemNo"))) Then
                                        l_strItemNo = Trim(mds.Tables(0).Rows(l_intRows).Item("ItemNo"))
                                    Else
                                        l_strItemNo = ""
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemName"))) Then
                                        l_strItemName = Trim(mds.Tables(0).Rows(l_intRows).Item("ItemName"))
                                    Else
                                        l_strItemName = ""
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemUnite"))) Then
                                        l_strItemUnite = Trim(mds.Tables(0).Rows(l_intRows).Item("ItemUnite"))
                                    Else
                                        l_strItemUnite = ""
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemType"))) Then
                                        l_strItemType = Trim(mds.Tables(0).Rows(l_intRows).Item("ItemType"))
                                    Else
                                        l_strItemType = ""
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemPrice"))) Then
                                        l_fltItemPrice = mds.Tables(0).Rows(l_intRows).Item("ItemPrice")
                                    Else
                                        l_fltItemPrice = 0
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("ItemCount"))) Then
                                        l_fltItemCount = mds.Tables(0).Rows(l_intRows).Item("ItemCount")
                                    Else
                                        l_fltItemCount = 0
                                    End If
                                    Dim l_blnRateFlag As Boolean = False
                                    Dim l_blnTimeFlag As Boolean = False
                                    Dim l_blnPriceFlag As Boolean = False
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("RateFlag"))) Then
                                        ' Each flag column counts as True when its value is
                                        ' greater than 0; a null value counts as False.
                                        If (mds.Tables(0).Rows(l_intRows).Item("RateFlag") > 0) Then l_blnRateFlag = True
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("TimeFlag"))) Then
                                        If (mds.Tables(0).Rows(l_intRows).Item("TimeFlag") > 0) Then l_blnTimeFlag = True
                                    End If
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("PriceFlag"))) Then
                                        If (mds.Tables(0).Rows(l_intRows).Item("PriceFlag") > 0) Then l_blnPriceFlag = True
                                    End If

                                    Dim l_strTypeListNo As String
                                    If Not (IsDBNull(mds.Tables(0).Rows(l_intRows).Item("TypeListNo"))) Then
                                        l_strTypeListNo = Trim(mds.Tables(0).Rows(l_intRows).Item("TypeListNo").ToString)
                                    Else
                                        ' A null TypeListNo is passed on as "0".
                                        l_strTypeListNo = "0"
                                    End If

                                    ' Rows with no item number, or with a summed count of zero,
                                    ' are skipped. For example, counts of 2 and -2 sum to 0, so
                                    ' that item is not imported.
                                    If (l_strItemNo.Length > 0) And (l_fltItemCount <> 0) Then
                                        Call SaveOrderItem(l_strItemNo, l_strItemName, l_strItemUnite, l_fltItemPrice, l_fltItemCount, l_strItemType, l_blnRateFlag, l_blnTimeFlag, l_blnPriceFlag, "", "", l_strTypeListNo)
                                    End If
                                Next
                            End If
                        End If
                        mds.Clear()
                    End If


                    ' Disabling the button after an import keeps this form from importing the same
                    ' list twice.
                    Me.ButtonD1.Enabled = False
                End If
            End If
            ' Both branches exit here, so the copy prompt below is reached only when no copy is
            ' pending.
            Exit Sub
        End If
        If (MsgBox("确实要复制当前台号已点菜单吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
            ' Storing this bill number lets a form opened on another bill offer the import.
            main_ParamList.m_strCopyBillItemToNewBill = Trim(Me.m_strBillNo)
            Me.ButtonD1.Text = "3 撤销复制"
            Me.ButtonD1.ForeColor = Color.Red
            Me.ButtonD1.Checked = True
        End If
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonBM1_Click(sender As Object, e As EventArgs) Handles ButtonBM1.Click
        ' Lets the user pick a customer in frmCustomSelList. The customer number is put into both
        ' the Text and the Tag of TextBoxA3, because SaveBillMainBook reads the Tag. The customer
        ' name goes into TextBoxA1.
        On Error GoTo errdeal

        Dim l_frmCustomSelList As New frmCustomSelList
        l_frmCustomSelList.m_blnDisplayClear = True
        l_frmCustomSelList.m_blnSelCanHangFlag = True
        l_frmCustomSelList.ShowDialog()
        If (l_frmCustomSelList.m_blnUpdateFlag) Then
            Dim l_strCustomName As String = Trim(l_frmCustomSelList.m_strSelCustomName)
            Dim l_strCustomNo As String = Trim(l_frmCustomSelList.m_strSelCustomNo)
            Dim l_strCustomListNo = Trim(l_frmCustomSelList.m_strSelListNo)
            Me.TextBoxA3.Text = l_strCustomNo
            Me.TextBoxA3.Tag = l_strCustomNo
            Me.TextBoxA1.Text = l_strCustomName
        End If
        l_frmCustomSelList.Dispose()
        l_frmCustomSelList = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

    Private Sub ButtonPB_Click(sender As Object, e As EventArgs) Handles ButtonPB.Click
        ' Opens the reprint dialog for this bill and table. When the dialog reports success, a
        ' confirmation toast is shown for 500 ms.
        On Error GoTo errdeal
        Dim frmBPrint As New frmBillEditPrintBD
        frmBPrint.m_strBillNo = Me.m_strBillNo
        frmBPrint.m_strTableNo = Me.m_strTableNo
        frmBPrint.m_strTableName = Me.m_strTableName
        frmBPrint.ShowDialog()
        If frmBPrint.m_blnUpdateFlag Then
            ShowTostMessage(Me, "补打指令提交成功", 500, True)
        End If
        frmBPrint.Dispose()
        frmBPrint = Nothing
        Exit Sub
errdeal:
        Err.Clear()
    End Sub

End Class
