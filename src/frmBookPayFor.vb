''' <summary>
''' Records one payment or deposit against a booking list number or a bill number, chosen by
''' m_blnIsBookFlag, either by inserting a row directly or after a member-card, scan-code or
''' on-account dialog chain. The caller sets m_strBListNo and m_blnIsBookFlag before showing the
''' form, then reads m_blnUpdateFlag once it closes. The amount comes from TextBox1, the remark from
''' TextBox2 and the payment type from ComboBox1, which InitBasic fills on Load. Each save path sets
''' m_blnUpdateFlag to True and closes the form only when RunCommSql reports success; otherwise the
''' form stays open. String values placed inside SQL quotes are passed through SqlText.
''' </summary>
Public Class frmBookPayFor
    ''' <summary>
    ''' Load resets this to False, and only a successful save sets it to True, so the caller can
    ''' tell a saved payment from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean             '更新标志
    ''' <summary>
    ''' Holds the booking list number when m_blnIsBookFlag is True and the bill number otherwise.
    ''' The booking inserts write it as a bare number, while the bill insert and the stored
    ''' procedures take it quoted. Every save path turns an empty value into "0" and then refuses
    ''' "0".
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Chooses TCP_Book_PayFor over TCP_Bill_PayFor, or passes 1 instead of 0 to
    ''' TCP_SaveBillBookPayFor. Load also hides Button4 when it is True.
    ''' </summary>
    Public m_blnIsBookFlag As Boolean
    Public m_strTableNo As String

    Private Sub frmBookPayFor_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The F1 and Escape shortcuts call the button handlers only while those buttons are
        ' enabled, so a disabled button cannot be triggered from the keyboard.
        If e.KeyCode = Keys.F1 Then                '确定
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then      '取消
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBookPayFor_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Clears the amount and remark so that a reused form instance starts empty.
        TextBox1.Text = ""
        TextBox2.Text = ""
        LabelT1.Text = Now.ToString("yyyy-MM-dd HH:mm:ss")
        LabelT2.Text = Trim(main_ParamList.m_strUserName)
        Call InitBasic()
        ' On-account payment is offered only for bills, so Button4 is hidden for bookings.
        If m_blnIsBookFlag Then
            Button4.Visible = False
        Else
            Button4.Visible = True
        End If
        m_blnUpdateFlag = False
        ' Focus is moved to TextBox1 by the timer rather than here, because a control cannot take
        ' focus before the form is shown.
        Timer1.Enabled = True
    End Sub
    '初始化基础信息
    Private Sub InitBasic()
        ' On any error the handler clears the error and returns, which can leave ComboBox1 partly
        ' filled and the default text unset.
        On Error GoTo errProc
        Dim loopi As Long
        Dim loopj As Long
        Dim loopstr As String
        '付款方式
        ComboBox1.Items.Clear()
        ' A blank first entry lets the user clear the selection, which Button2_Click then rejects
        ' as no payment type chosen.
        ComboBox1.Items.Add("")
        ' Loads payment-type items for the current chain plus the shared items whose Chain_No is
        ' empty. They are ordered by OrderNo, then by name.
        sqlstr = "SELECT Item_Name,OrderNo FROM TR_Basic_Item Where Item_Type='CP付款方式' And (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' Or Chain_No='')"
        sqlstr = sqlstr & " ORDER BY OrderNo ASC,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                loopi = mds.Tables(0).Rows.Count
                If loopi > 0 Then
                    ' The row count becomes the last index, so three rows give loopj from 0 to 2.
                    loopi = loopi - 1
                    For loopj = 0 To loopi
                        ' A NULL name is added as an empty string, so each returned row still
                        ' yields one combo entry.
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(loopj))("Item_Name")) Then
                            loopstr = Trim(CStr(mds.Tables(0).Rows(CInt(loopj))("Item_Name")))
                        Else
                            loopstr = ""
                        End If
                        ComboBox1.Items.Add(loopstr)
                    Next
                End If
            End If
            ' Empties the shared mds dataset after reading, so a later caller does not see these
            ' rows.
            mds.Clear()
        End If
        ' Sets the cash type as the default text whether or not the query returned that item.
        ComboBox1.Text = "现金"
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    '返回上一步
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    '保存付款方式
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Saves the payment type chosen in ComboBox1 directly. Unlike the other save handlers, it
        ' does not disable the buttons while it runs.
        On Error GoTo errProc
        Dim strPayForType As String
        Dim fltPayForVal As Double
        Dim strPayForExplain As String
        strPayForType = Trim(ComboBox1.Text)
        fltPayForVal = main_ParamList.StringToDouble(TextBox1.Text)
        strPayForExplain = Trim(TextBox2.Text)
        ' Apostrophes are removed from the remark here, in addition to the quote doubling that
        ' SqlText applies later.
        strPayForExplain = Replace(strPayForExplain, "'", "")
        ' A blank or whitespace-only type shows a toast and returns focus to the combo without
        ' saving.
        If strPayForType.Length < 1 Then
            ShowTostMessage(Me, "请选择付款方式！", 1000, True)
            If ComboBox1.Enabled Then
                ComboBox1.Focus()
            End If
            Exit Sub
        End If
        ' Empty and "0" are treated alike, so a form opened without a list number can never save.
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        If m_strBListNo = "0" Then
            ShowTostMessage(Me, "保存预订押金失败！", 1000, True)
            Exit Sub
        End If
        If m_blnIsBookFlag Then '预订台位
            ' Booking deposits go to TCP_Book_PayFor with the server time from GetDate(). Bill
            ' payments go to TCP_Bill_PayFor, with ReckonFlag, HListNo and SendFlag set to 0 and
            ' Sub_No left empty.
            sqlstr = "INSERT INTO TCP_Book_PayFor(BListNo,TradeTime,TradeMan,PayForType,PayForVal,Remarks) Values(" & m_strBListNo & ",GetDate(),'" & SqlText(Trim(main_ParamList.m_strUserName))
            sqlstr = sqlstr & "','" & SqlText(strPayForType) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "')"
            ' The usage log entry, the flag and the close all happen only after the insert
            ' succeeds; on failure the user can retry.
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("保存预订押金！" & strPayForType & ":" & Trim(fltPayForVal.ToString))
                m_blnUpdateFlag = True
                Me.Close()
            End If
        Else
            sqlstr = "INSERT INTO TCP_Bill_PayFor(Bill_No,TradeTime,TradeMan,PayForType,PayForVal,Remarks,ReckonFlag,Sub_No,HListNo,SendFlag) Values('" & SqlText(m_strBListNo) & "',GetDate(),'" & SqlText(Trim(main_ParamList.m_strUserName))
            sqlstr = sqlstr & "','" & SqlText(strPayForType) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "',0,'',0,0)"
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("保存付款信息,单号:" & m_strBListNo & "," & strPayForType & ":" & Trim(fltPayForVal.ToString))
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes it fire once, as a deferred focus move after Load.
        Timer1.Enabled = False
        If TextBox1.Enabled Then
            TextBox1.Focus()
        End If
    End Sub
    '会员卡支付
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Member-card payment: the user reads a card, confirms it in an info form, and the save
        ' then goes through TCP_SaveBillBookPayFor rather than a direct insert.
        On Error GoTo errProc
        Dim strPayForType As String
        Dim fltPayForVal As Double
        Dim strPayForExplain As String
        Dim p_strSubNo As String
        Dim frmII As frmVIPReadCard
        Dim blnOK As Boolean
        Dim iForm As frmVIPReadInform
        Dim blnIsIntegDowith As Boolean
        Dim strVipSubName As String
        strPayForType = "会员卡"
        fltPayForVal = main_ParamList.StringToDouble(TextBox1.Text)
        strPayForExplain = Trim(TextBox2.Text)
        strPayForExplain = strPayForExplain.Replace("'", "")
        ' The buttons are disabled while the modal card dialogs are open and re-enabled on both
        ' the normal exit and the error exit.
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        If m_strBListNo = "0" Then
            ShowTostMessage(Me, "保存预订押金失败！", 1000, True)
        Else
            p_strSubNo = ""
            frmII = New frmVIPReadCard
            frmII.m_strDefSubNo = ""
            frmII.ShowDialog()
            ' A card number is taken only when the read dialog reports an update; on cancel
            ' p_strSubNo stays empty and nothing is saved.
            If frmII.m_blnUpdateFlag Then
                p_strSubNo = Trim(frmII.m_strSelSubNo)
            End If
            frmII.Dispose()
            frmII = Nothing
            If p_strSubNo.Length > 0 Then
                blnOK = False
                blnIsIntegDowith = False
                strVipSubName = ""
                iForm = New frmVIPReadInform
                ' Opens the info form in payment-only mode with the amount pre-filled and the
                ' integration option hidden.
                iForm.m_blnOnlyPayFor = True
                iForm.m_fltDefScoreVal = fltPayForVal
                iForm.m_strVIPSubNo = p_strSubNo
                iForm.m_blnShowIntegDoFlag = False
                iForm.ShowDialog()
                If iForm.m_blnUpdateFlag Then
                    ' The card number confirmed in the info form replaces the one that was read.
                    p_strSubNo = iForm.m_strVIPSubNo
                    blnIsIntegDowith = iForm.m_blnIsIntegDowith
                    strVipSubName = Trim(iForm.m_strVIPSubName)
                    blnOK = True
                End If
                iForm.Dispose()
                iForm = Nothing
                If blnOK Then
                    ' A remark longer than one character is kept after the member prefix. A
                    ' one-character remark such as "x" is dropped, leaving only "会员:" plus the
                    ' card number, "|" and the holder name.
                    If strPayForExplain.Length > 1 Then
                        strPayForExplain = "会员:" & p_strSubNo & "|" & strVipSubName & "," & strPayForExplain
                    Else
                        strPayForExplain = "会员:" & p_strSubNo & "|" & strVipSubName
                    End If
                    If m_blnIsBookFlag Then
                        ' Procedure arguments are the mode (1 for booking, 0 for bill), the list
                        ' number, the user, the card number, the amount, the remark and the
                        ' selected department's list number, which is passed unquoted.
                        sqlstr = "EXECUTE TCP_SaveBillBookPayFor 1,'" & SqlText(m_strBListNo) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & "','" & SqlText(p_strSubNo) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "'," & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
                        If RunCommSql(sqlstr, True, False, False) Then
                            WriteUsedInform("保存预订押金！" & strPayForType & ":" & Trim(fltPayForVal.ToString))
                            m_blnUpdateFlag = True
                            Me.Close()
                        End If
                    Else
                        sqlstr = "EXECUTE TCP_SaveBillBookPayFor 0,'" & SqlText(m_strBListNo) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & "','" & SqlText(p_strSubNo) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "'," & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
                        If RunCommSql(sqlstr, True, False, False) Then
                            WriteUsedInform("保存付款信息,单号:" & m_strBListNo & "," & strPayForType & ":" & Trim(fltPayForVal.ToString))
                            m_blnUpdateFlag = True
                            Me.Close()
                        End If
                    End If
                End If
            End If
        End If
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Exit Sub
errProc:
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Err.Clear()
    End Sub
    '扫码支付
    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        ' Scan-code payment: builds a payment request in the shared main_payItem, runs
        ' RunPayForDoWith, and records the payment only when it reports success.
        On Error GoTo errProc
        Dim strPayForType As String
        Dim fltPayForVal As Double
        Dim strPayForExplain As String
        Dim blnOK As Boolean
        strPayForType = "扫码支付"
        fltPayForVal = main_ParamList.StringToDouble(TextBox1.Text)
        strPayForExplain = Trim(TextBox2.Text)
        strPayForExplain = strPayForExplain.Replace("'", "")
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        If m_strBListNo = "0" Then
            ShowTostMessage(Me, "保存预订押金失败！", 1000, True)
        Else
            ' Zero and negative amounts are both refused, because the amount becomes a positive
            ' charge.
            If fltPayForVal <= 0 Then
                ShowTostMessage(Me, "扫码支付不允许收负数！", 1000, True)
            Else
                blnOK = False
                Dim strOrderNo As String = ""
                main_payItem.ClearAll()
                main_payItem.m_strItemName = "预订押金"
                ' The merchant order number is "TCP" followed by a 14-digit timestamp and the list
                ' number, so list number 57 ends the order number with those digits followed by
                ' 57.
                main_payItem.m_strOrderNo = "TCP" & Now.ToString("yyyyMMddHHmmss") & m_strBListNo '自动定义单号
                main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName & "|" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName) & ",预订押金"
                ' The amount is converted to whole cents, so 12.5 becomes 1250.
                main_payItem.m_lngPayForVal = CInt(fltPayForVal * 100)
                main_payItem.m_strMchBillNo = "" '此处，可以设置一个其他Item，用于区分识别支付金额，与订单中业务显示的支付金额不一样
                RunPayForDoWith() '自动完成下单、加载弹出付款二维码
                ' A return ID of 1 means success, with the order number in m_strReturnText. A
                ' return ID of 2 shows a message. Any other value saves nothing and shows nothing.
                If main_payItem.m_intReturnID = 1 Then
                    strOrderNo = main_payItem.m_strReturnText
                    blnOK = True
                ElseIf main_payItem.m_intReturnID = 2 Then
                    MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示-支付失败")
                End If
                If blnOK Then
                    ' Shows the scan-code type in the combo, adding it as an item if the database
                    ' list lacks it.
                    Call DisplayCustomType(strPayForType)
                    If strPayForExplain.Length > 1 Then
                        ' The order number is wrapped in [/ and /] inside the remark so that it
                        ' can be picked out of the remark text.
                        strPayForExplain = "预订押金,商户单号:[/" & strOrderNo & "/]," & strPayForExplain
                    Else
                        strPayForExplain = "预订押金,商户单号:[/" & strOrderNo & "/]"
                    End If
                    If m_blnIsBookFlag Then
                        sqlstr = "INSERT INTO TCP_Book_PayFor(BListNo,TradeTime,TradeMan,PayForType,PayForVal,Remarks) Values(" & m_strBListNo & ",GetDate(),'" & SqlText(Trim(main_ParamList.m_strUserName))
                        sqlstr = sqlstr & "','" & SqlText(strPayForType) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "')"
                        If RunCommSql(sqlstr, True, False, False) Then
                            WriteUsedInform("保存预订押金！" & strPayForType & ":" & Trim(fltPayForVal.ToString))
                            m_blnUpdateFlag = True
                            Me.Close()
                        End If
                    Else
                        sqlstr = "INSERT INTO TCP_Bill_PayFor(Bill_No,TradeTime,TradeMan,PayForType,PayForVal,Remarks,ReckonFlag,Sub_No,HListNo,SendFlag) Values('" & SqlText(m_strBListNo) & "',GetDate(),'" & SqlText(Trim(main_ParamList.m_strUserName))
                        sqlstr = sqlstr & "','" & SqlText(strPayForType) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "',0,'',0,0)"
                        If RunCommSql(sqlstr, True, False, False) Then
                            WriteUsedInform("保存付款信息,单号:" & m_strBListNo & "," & strPayForType & ":" & Trim(fltPayForVal.ToString))
                            m_blnUpdateFlag = True
                            Me.Close()
                        End If
                    End If
                End If
            End If
        End If
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Exit Sub
errProc:
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Err.Clear()
    End Sub
    '手工改变定义协议
    Private Sub DisplayCustomType(ByVal p_strItem As String)
        ' Selects p_strItem in ComboBox1, appending it first only if no existing item matches
        ' after trimming. Repeated calls therefore never add duplicates.
        On Error GoTo errProc
        Dim ii As Int32
        Dim iCount As Int32
        Dim blnFind As Boolean
        p_strItem = Trim(p_strItem)
        blnFind = False
        iCount = ComboBox1.Items.Count
        If iCount > 0 Then
            For ii = 0 To iCount - 1
                If Trim(CStr(ComboBox1.Items(ii))) = p_strItem Then '数据已经存在，不重复添加
                    blnFind = True
                    Exit For
                End If
            Next
        End If
        If Not blnFind Then '未找到，需要新增
            ComboBox1.Items.Add(p_strItem)
        End If
        ' Setting Text after the possible add means the value always shows, whether it was found
        ' or newly added.
        ComboBox1.Text = Trim(p_strItem)
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    '挂账操作
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' On-account payment: the user picks a customer unit, passes its password check, and the
        ' amount is saved through TCP_SaveReckonPayForHang.
        On Error GoTo errProc
        Dim strPayForType As String
        Dim fltPayForVal As Double
        Dim strPayForExplain As String
        Dim strCustomNo As String
        Dim strCustomName As String
        Dim strReckonText As String
        Dim blnOK As Boolean
        Dim frmII As frmCustomSelList
        Dim iForm As frmCustomPswdCheck
        ' Repeats the enabled check so that a call made while the button is disabled does nothing.
        If Button4.Enabled = False Then Exit Sub
        strPayForType = "挂账"
        fltPayForVal = main_ParamList.StringToDouble(TextBox1.Text)
        strPayForExplain = Trim(TextBox2.Text)
        strPayForExplain = strPayForExplain.Replace("'", "") '过滤
        If m_strBListNo = "" Then
            m_strBListNo = "0"
        End If
        ' Re-enables the buttons before leaving on a missing list number, because this early exit
        ' skips the common re-enable at the end.
        If m_strBListNo = "0" Then
            ShowTostMessage(Me, "保存预订押金失败！", 1000, True)
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Exit Sub
        End If
        '开始
        blnOK = False
        strCustomNo = ""
        strCustomName = ""
        strReckonText = ""
        '选择对接单位信息
        frmII = New frmCustomSelList
        frmII.m_strDefText = ""
        frmII.ShowDialog()
        ' The password check runs only after a unit is selected. It receives that unit's hang
        ' permission, limit, running totals and password so it can judge the amount.
        If frmII.m_blnUpdateFlag Then
            strCustomNo = Trim(frmII.m_strSelCustomNo)
            strCustomName = Trim(frmII.m_strSelCustomName)
            '密码效验
            iForm = New frmCustomPswdCheck
            iForm.m_fltDoWithValue = fltPayForVal    '结算金额

            iForm.m_blnSelCanHangFlag = frmII.m_blnSelCanHangFlag  '是否可以挂账标志
            iForm.m_fltSelLimitValue = frmII.m_fltSelLimitValue   '挂账限制金额
            iForm.m_fltSelSumHangVal = frmII.m_fltSelSumHangVal   '累计挂账金额
            iForm.m_fltSelSumScoreVal = frmII.m_fltSelSumScoreVal  '累计消费积分
            iForm.m_strSelCustomNo = frmII.m_strSelCustomNo     '单位编号
            iForm.m_strSelCustomName = frmII.m_strSelCustomName  '单位名称
            iForm.m_strSelCustomPswd = frmII.m_strSelCustomPswd  '密码
            iForm.m_strSelCustomType = frmII.m_strSelCustomType   '单位类型
            iForm.m_strSelRemarks = frmII.m_strSelRemarks       '备注信息  
            iForm.ShowDialog()
            ' Only a passed check sets blnOK; the remark text from the check is captured here for
            ' the saved remark.
            If iForm.m_blnUpdateFlag Then '密码效验通过
                strReckonText = iForm.m_strSelNewReckText   '密码校验的备注
                blnOK = True
            End If
            iForm.Dispose()
            iForm = Nothing
        End If
        frmII.Dispose()
        frmII = Nothing
        ' The check's remark is appended after the user's remark, so "late" plus "ok" becomes
        ' "late,ok", before the unit prefix is added.
        If strReckonText.Length > 0 Then
            If strPayForExplain.Length > 0 Then
                strPayForExplain = strPayForExplain & "," & strReckonText
            Else
                strPayForExplain = strReckonText
            End If
        End If
        If blnOK Then

            If strPayForExplain.Length > 1 Then

                ' The unit number and name are placed before the remark, in the same way as the
                ' member-card remark.
                strPayForExplain = "挂账:" & strCustomNo & "|" & strCustomName & "," & strPayForExplain

            Else
                strPayForExplain = "挂账:" & strCustomNo & "|" & strCustomName
            End If
            '保存等待结算
            If m_blnIsBookFlag Then

            Else

                ' Arguments are the bill number, the user, the unit number, the amount and the
                ' remark.
                sqlstr = "EXECUTE TCP_SaveReckonPayForHang '" & SqlText(m_strBListNo) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & "','" & SqlText(strCustomNo) & "'," & Trim(fltPayForVal.ToString) & ",'" & SqlText(strPayForExplain) & "'"

                If RunCommSql(sqlstr, True, False, False) Then
                    WriteUsedInform("保存付款信息,单号:" & m_strBListNo & "," & strPayForType & ":" & Trim(fltPayForVal.ToString))
                    m_blnUpdateFlag = True
                    Me.Close()
                End If

            End If
        End If

        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Exit Sub
errProc:
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Err.Clear()
    End Sub
    'SQL 字符串文字中的单引号加倍
    Private Function SqlText(ByVal p_strValue As String) As String
        ' A Nothing input becomes an empty string, so callers can concatenate the result without
        ' checking.
        If p_strValue Is Nothing Then
            Return ""
        End If
        ' Doubling each single quote keeps a value inside its SQL literal, so a'b becomes a''b.
        Return p_strValue.Replace("'", "''")
    End Function
End Class
