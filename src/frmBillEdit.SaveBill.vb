' Saves a bill edited on this form and runs pricing, printing and settlement for it. SaveBillMain
' either creates the bill header through TCP_SaveBillMain and adopts the bill number it returns,
' or updates the existing header row. SaveBillItem then stores each unsaved ListView1 row,
' optionally frees items, sends print orders and rebuilds group-meal totals. The button handlers
' chain these calls: saving items, changing rates through RefreshItemRate or a rate package,
' pre-printing, and settling through frmReckon followed by ShowConsumePrint. Form fields such as
' m_strBillNo, m_blnIsNewFlag, m_blnHaveNoSaveFlag, m_blnUpdateFlag and the shared mds dataset
' carry results between calls, so a header must exist before any item can be stored. Every routine
' uses On Error GoTo L0, which clears the error; the two functions then return the current
' blnRetFlag.
Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

    '******************************************************************************************
    '过程名： SaveBillMain
    '功  能： 保存单据主信息
    '参  数： 
    '返回值： 布尔变量，是否保存成功
    '更新记录：创建 2012-02-21
    '******************************************************************************************
    Private Function SaveBillMain() As Boolean
        ' blnRetFlag is never set True in this function, so every success path returns True
        ' directly and any runtime error ends at L0 with False.
        On Error GoTo L0
        Dim blnRetFlag As Boolean = False   '返回结果标记
        Dim intManCount As Integer
        Dim intIsSubmitAllFlag As Integer

        ' The guest count from IntegerInput1 is sent as ManCount in both the create and the update
        ' branch.
        intManCount = Me.IntegerInput1.Value
        ' The checkbox is turned into 1 or 0 because the procedure takes the whole-bill submit
        ' flag as a number.
        If Me.CheckBox1.Checked = True Then
            intIsSubmitAllFlag = 1
        Else
            intIsSubmitAllFlag = 0
        End If


        Dim strBillNoParm As String
        Dim strMssgParm As String
        ' A new bill is created by the stored procedure, which also checks the table's state; an
        ' existing bill only has its header columns rewritten.
        If m_blnIsNewFlag = True Then
            '新单存储过程
            strBillNoParm = ""
            ' The argument order is fixed by TCP_SaveBillMain. It is department list number
            ' (unquoted), table number, user, run name, guest count, customer name, TextBoxA3.Tag,
            ' TextBoxA2.Tag, submit flag, ComboBox1, remarks and ComboBox2. Each text value is
            ' trimmed and has single quotes doubled to fit inside its quoted literal.
            sqlstr = "EXECUTE TCP_SaveBillMain " & main_ParamList.m_SelDepartName.m_strSelDepartListNo & ",'" & Replace(Trim(Me.m_strTableNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            sqlstr = sqlstr & ",'" & Replace(Trim(main_ParamList.m_SelDepartName.m_strSelRunsName), "'", "''") & "'"
            sqlstr = sqlstr & "," & Trim(intManCount.ToString)
            sqlstr = sqlstr & ",'" & Replace(Trim(Me.TextBoxA1.Text), "'", "''") & "','" & Replace(Trim(CType(Me.TextBoxA3.Tag, String)), "'", "''") & "'"
            sqlstr = sqlstr & ",'" & Replace(Trim(CType(Me.TextBoxA2.Tag, String)), "'", "''") & "'"                    '存入默认主题
            sqlstr = sqlstr & "," & Trim(intIsSubmitAllFlag.ToString)                               '全单提交打印标记
            sqlstr = sqlstr & ",'" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"              '主服务员
            sqlstr = sqlstr & ",'" & Replace(Trim(Me.TextBoxA4.Text), "'", "''") & "','" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"

            ' mds is a form-level dataset reused by several queries, so it is cleared before being
            ' replaced by the new result.
            If Not (mds Is Nothing) Then
                mds.Clear()
            End If
            ' The outcome is read from column RetCode of the first row. A missing table, a missing
            ' row or a DBNull leaves strBillNoParm empty, which falls through to the generic
            ' save-failed message.
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("RetCode")) = False Then
                            strBillNoParm = Trim(CType(mds.Tables(0).Rows(0)("RetCode"), String))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' The length of the returned code selects the outcome. More than ten characters is
            ' taken as the new bill number. One to ten characters is a status code; for example
            ' "2" shows the table-under-repair message.
            If strBillNoParm.Length > 0 Then
                If strBillNoParm.Length > 10 Then
                    '创建新单成功
                    m_strBillNo = Trim(strBillNoParm)
                    m_blnIsNewFlag = False
                    m_blnUpdateFlag = True
                    WriteUsedInform("创建订单:" & m_strBillNo & ",台号:" & m_strTableNo)
                    Return True
                Else
                    '创建新单失败，返回1或其他错误信息
                    strMssgParm = "创建订单失败，未知:" & Trim(strBillNoParm)
                    Select Case Trim(strBillNoParm)
                        Case "1"    '桌台在使用中，不能重复创建单据
                            strMssgParm = "桌台在使用中，不能重复创建单据！"
                        Case "2"    '桌台在维修中，不能创建单据
                            strMssgParm = "桌台在维修中，不能创建单据！"
                        Case "3"    '桌台已被预订，不能创建单据
                            strMssgParm = "桌台已被预订，不能创建单据！"
                        Case "4"    '桌台脏房状态，不能创建单据
                            strMssgParm = "桌台脏房状态，不能创建单据！"
                        Case "9"    '创建订单失败
                            strMssgParm = "创建订单失败！"
                    End Select
                    MsgBox(strMssgParm, MsgBoxStyle.Exclamation, "提示")
                    Return blnRetFlag
                End If
            Else
                MsgBox("保存单据失败！", MsgBoxStyle.Exclamation, "提示")
                Return blnRetFlag
            End If
        Else
            '老单修改存储过程
            sqlstr = "UPDATE TCP_Bill_Inform Set ManCount=" & Trim(intManCount.ToString) & ",CustomName='" & Replace(Trim(Me.TextBoxA1.Text), "'", "''") & "',CustomNo='" & Replace(Trim(CType(Me.TextBoxA3.Tag, String)), "'", "''")
            sqlstr = sqlstr & "',Sub_No='" & Replace(Trim(CType(Me.TextBoxA2.Tag, String)), "'", "''") & "',Remarks='" & Replace(Trim(Me.TextBoxA4.Text), "'", "''") & "',ServerMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "',SalerMan='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "' Where Bill_No='" & Replace(m_strBillNo, "'", "''") & "'"


            ' Only the RunCommSql result decides success. On False the function returns False and
            ' shows no message of its own.
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("修改订单:" & m_strBillNo & ",台号:" & m_strTableNo & ",协议:" & Trim(CType(Me.TextBoxA3.Tag, String)) & ",人数:" & Trim(intManCount.ToString) & ",宾客:" & Trim(Me.TextBoxA1.Text))
                ShowTostMessage(Me, "保存数据成功！", 1000, True)
                m_blnUpdateFlag = True
                Return True
            Else
                Return blnRetFlag
            End If
        End If
L0:
        Err.Clear()
        Return blnRetFlag
    End Function
    '******************************************************************************************
    '过程名： SaveBillItem
    '功  能： 保存点单
    '参  数： 
    '返回值： 布尔变量，是否保存成功
    '更新记录：创建 2012-02-21
    '******************************************************************************************
    Private Function SaveBillItem() As Boolean
        ' L0 returns blnRetFlag as it stands, so an error raised after blnRetFlag becomes True
        ' still reports success.
        On Error GoTo L0
        Dim blnRetFlag As Boolean = False   '返回结果标记

        ' Bill numbers produced by SaveBillMain are longer than ten characters. A shorter
        ' m_strBillNo means no header exists, so nothing is stored, m_blnHaveNoSaveFlag is left
        ' unchanged and the function returns False.
        If m_strBillNo.Length > 10 Then
            Dim intCount As Integer
            intCount = Me.ListView1.Items.Count
            If intCount > 0 Then
                Dim intIndex As Integer
                Dim blnIsPrinterFlag As Boolean     '是否待打印标记
                Dim strOtherMssg As String = ""     '其他提示
                Dim strPrFlag As String
                Dim strItemNo As String
                Dim strItemName As String
                Dim blnTimeFlag As Boolean
                Dim strItemUnite As String
                Dim fltItemPrice As Double
                Dim fltItemCount As Double
                Dim fltItemRate As Double
                Dim strFreeFlag As String
                Dim blnIsMustFlag As Boolean
                Dim blnIsTempFlag As Boolean
                Dim intIsQuickFlag As Integer               '是否是快点标记【0-普通点单；1-紧急快点】
                Dim strItemCusCode As String
                Dim strItemReMark As String
                Dim blnSaveOK As Boolean                    '单项保存完成标记
                Dim lngListNo As Long
                ' Rows are sent as quick orders (1) only outside temporary mode and only when the
                ' department's default order state is 1; otherwise they are sent as 0.
                intIsQuickFlag = 0
                If m_blnIsTempModle = False Then
                    If main_ParamList.m_SelDepartName.m_intDefOrderState = 1 Then
                        intIsQuickFlag = 1      '默认快点菜品
                    End If
                End If
                ' This flag turns True once any row is stored in this call, and it later gates
                ' both the print order and the True result.
                blnIsPrinterFlag = False
                For intIndex = 0 To intCount - 1
                    ' SubItems(1).Tag "0" marks a row not yet stored, and a successful save
                    ' changes it to "1". Calling again therefore skips rows already in the
                    ' database and retries only the failed ones.
                    If Trim(CType(Me.ListView1.Items(intIndex).SubItems(1).Tag, String)) = "0" Then
                        '待保存菜品
                        strItemNo = Trim(Me.ListView1.Items(intIndex).Text)
                        strItemName = Trim(Me.ListView1.Items(intIndex).SubItems(1).Text)
                        strItemUnite = Trim(Me.ListView1.Items(intIndex).SubItems(2).Text)
                        fltItemPrice = main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(3).Text)
                        fltItemCount = main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(4).Text)
                        strItemCusCode = Trim(Me.ListView1.Items(intIndex).SubItems(7).Text)
                        ' SubItems(4).Tag "1" marks a timed item. Only timed items carry their own
                        ' percentage rate in SubItems(2).Tag; all other rows are sent at 100.
                        If Trim(CType(Me.ListView1.Items(intIndex).SubItems(4).Tag, String)) = "1" Then
                            blnTimeFlag = True
                        Else
                            blnTimeFlag = False
                        End If
                        If blnTimeFlag Then
                            fltItemRate = main_ParamList.StringToDouble(CType(Me.ListView1.Items(intIndex).SubItems(2).Tag, String))       '特殊计时已将费率
                        Else
                            fltItemRate = 100       '普通菜品费率默认100%
                        End If
                        strItemReMark = Trim(Me.ListView1.Items(intIndex).SubItems(9).Text)
                        strFreeFlag = Trim(CType(Me.ListView1.Items(intIndex).SubItems(8).Tag, String))
                        strPrFlag = Trim(CType(Me.ListView1.Items(intIndex).SubItems(9).Tag, String))
                        If Trim(Me.ListView1.Items(intIndex).SubItems(10).Text) = "1" Then
                            blnIsMustFlag = True
                        Else
                            blnIsMustFlag = False
                        End If
                        blnSaveOK = False
                        '*************************调用入单存储过程
                        If strFreeFlag = "" Then strFreeFlag = "0"
                        ' SubItems(9).Tag "1" marks a temporary dish. It goes through
                        ' SaveItemTempToBill, which also takes the unit, free flag and remark. All
                        ' other rows use SaveItemToBill with their item number.
                        If strPrFlag = "1" Then
                            '临时菜入单
                            If SaveItemTempToBill(m_strBillNo, strItemName, fltItemPrice, fltItemCount, strItemCusCode, strItemUnite, strFreeFlag, strItemReMark, fltItemRate, intIsQuickFlag) Then
                                Me.ListView1.Items(intIndex).SubItems(1).Tag = "1"
                                blnIsPrinterFlag = True
                                blnSaveOK = True
                            Else
                                ' A failed row keeps its "0" tag and is added to the message shown
                                ' after the loop.
                                strOtherMssg = strOtherMssg & "临时菜品：" & strItemName & ",  数量：" & Trim(fltItemCount.ToString) & vbCrLf
                            End If
                        Else
                            '正常入单
                            If SaveItemToBill(m_strBillNo, strItemNo, strItemName, fltItemPrice, fltItemCount, strItemCusCode, fltItemRate, intIsQuickFlag) Then
                                Me.ListView1.Items(intIndex).SubItems(1).Tag = "1"
                                blnIsPrinterFlag = True
                                blnSaveOK = True
                            Else
                                strOtherMssg = strOtherMssg & "菜品：" & strItemNo & " | " & strItemName & ",  数量：" & Trim(fltItemCount.ToString) & vbCrLf
                            End If
                        End If
                        '*****************************************************
                        If blnSaveOK Then
                            ' Rows whose column 10 reads "1" are freed right after being stored.
                            ' The save calls do not return the new ListNo, so it is looked up. The
                            ' query takes the highest ListNo on this bill saved by this user in
                            ' the last minute with the same count, item number, name and unit.
                            If blnIsMustFlag Then
                                '需要免单
                                lngListNo = 0
                                sqlstr = "SELECT MAX(ListNo)AS CListNo FROM TCP_Bill_Item WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "' And TradeTime>DATEADD(MINUTE,-1,GetDate()) And TradeMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                                sqlstr = sqlstr & " And ItemCount=" & Trim(fltItemCount.ToString) & " And ItemNo='" & Replace(strItemNo, "'", "''") & "' And ItemName='" & Replace(strItemName, "'", "''") & "' And ItemUnite='" & Replace(strItemUnite, "'", "''") & "'"
                                If Not (mds Is Nothing) Then
                                    mds.Clear()
                                End If
                                mds = GetDateSet(sqlstr, True, False)
                                If Not (mds Is Nothing) Then
                                    If mds.Tables.Count > 0 Then
                                        If mds.Tables(0).Rows.Count > 0 Then
                                            If IsDBNull(mds.Tables(0).Rows(0)("CListNo")) = False Then
                                                lngListNo = CType(mds.Tables(0).Rows(0)("CListNo"), Long)
                                            End If
                                        End If
                                    End If
                                    mds.Clear()
                                End If
                                ' If no matching row is found, lngListNo stays 0 and the row is
                                ' left charged without any message.
                                If lngListNo > 0 Then
                                    '免单操作
                                    strItemCusCode = Trim(CType(Me.ListView1.Items(intIndex).SubItems(10).Tag, String))
                                    sqlstr = "EXECUTE TCP_BillFreeItem " & Trim(lngListNo.ToString) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(strItemCusCode), "'", "''") & "'"
                                    RunCommSql(sqlstr, True, False, False)
                                    ' The price and total cells are set to 0 in the list without
                                    ' regard to the RunCommSql result.
                                    Me.ListView1.Items(intIndex).SubItems(3).Text = "0"
                                    Me.ListView1.Items(intIndex).SubItems(5).Text = "0"
                                    WriteUsedInform("菜品免单！" & m_strBillNo & ",台号:" & m_strTableNo & "," & Me.ListView1.Items(intIndex).Text & "|" & Me.ListView1.Items(intIndex).SubItems(1).Text)
                                End If
                            End If
                        End If
                    End If
                Next

                ' Every failure line is longer than five characters, so the warning appears
                ' whenever at least one row failed to save.
                If strOtherMssg.Length > 5 Then
                    MsgBox("以下菜品保存点单失败：" & strOtherMssg & vbCrLf & vbCrLf & "如需要，请重新点单！", MsgBoxStyle.Exclamation, "网络错误")
                End If
                ' Printing and the True result need either a row stored in this call or a pending
                ' set meal. If nothing new was stored and no set meal is flagged, the function
                ' returns False. The print order is sent only when both department print flags are
                ' on; otherwise just the success toast is shown.
                If (blnIsPrinterFlag Or m_blnHadBookTaoCanFlag) Then
                    If (main_ParamList.m_SelDepartName.m_blnUsedPrintFlag And main_ParamList.m_SelDepartName.m_blnOderSaveAutoPrint) Then
                        sqlstr = "EXECUTE TCP_BillSendToPrint '" & Replace(Trim(m_strBillNo), "'", "''") & "'"
                        RunCommSql(sqlstr, True, False, False)
                        ShowTostMessage(Me, "已发送分单打印指令！", 1500, True)
                    Else
                        ShowTostMessage(Me, "保存点单出品成功！", 1500, True)
                    End If
                    m_blnUpdateFlag = True
                    blnRetFlag = True
                End If
                ' For a group-meal bill (state 9), the header totals are rebuilt from all stored
                ' rows. AllBillRate holds the gap between the rated total and the actual amount
                ' typed in TextBoxC6. Example: rows rated to 520.00 with an actual amount of 480
                ' give AllBillRate 40.00.
                If Me.m_intBillState = 9 Then
                    '聚餐服务费率修改
                    Dim fltCountFact As Double = 0
                    Dim fltValueFact As Double = 0
                    Dim fltShouldValue As Double = 0
                    Dim fltDifValue As Double = 0       '变化金额
                    ' TextBoxC6 holds the actual amount, which is compared with the database total
                    ' rather than with the list.
                    Dim fltFactValue As Double = main_ParamList.StringToDouble(Me.TextBoxC6.Text)
                    ' Each row's rated value is rounded to two decimals before summing, so
                    ' ShouldValue is a sum of rounded row amounts. TCP_Bill_Item supplies the
                    ' counts and prices, so rows saved in earlier calls are included.
                    sqlstr = "SELECT SUM(ItemCount) AS fltSubCount,SUM(ItemCount * ItemPrice)AS fltSubValue,Sum(Round(ItemCount * ItemPrice * ItemRate * 0.01,2)) AS fltSubRate FROM TCP_Bill_Item WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
                    If Not (mds Is Nothing) Then
                        mds.Clear()
                    End If
                    mds = GetDateSet(sqlstr, True, False)
                    If Not (mds Is Nothing) Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If IsDBNull(mds.Tables(0).Rows(0)("fltSubCount")) = False Then
                                    fltCountFact = CType(mds.Tables(0).Rows(0)("fltSubCount"), Double)
                                End If
                                If IsDBNull(mds.Tables(0).Rows(0)("fltSubValue")) = False Then
                                    fltValueFact = CType(mds.Tables(0).Rows(0)("fltSubValue"), Double)
                                End If
                                If IsDBNull(mds.Tables(0).Rows(0)("fltSubRate")) = False Then
                                    fltShouldValue = CType(mds.Tables(0).Rows(0)("fltSubRate"), Double)
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                    ' The difference is rounded to two decimals. It is negative when the actual
                    ' amount exceeds the rated total; for example, 480 rated against 500 actual
                    ' gives -20.
                    fltDifValue = Math.Round(fltShouldValue - fltFactValue, 2)

                    ' The BillState condition limits this rewrite to bills in state 1 or 9, so a
                    ' bill in any other state keeps its totals.
                    sqlstr = "UPDATE TCP_Bill_Inform SET ItemCount=" & Trim(fltCountFact.ToString) & ",ItemValue=" & Trim(fltValueFact.ToString) & ",ShouldValue=" & Trim(fltShouldValue.ToString) & ",AllBillRate=" & Trim(fltDifValue.ToString) & ",FactValue=" & Trim(fltFactValue.ToString) & " WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And (BillState=1 OR BillState=9)"
                    RunCommSql(sqlstr, True, False, False)
                    m_blnUpdateFlag = True
                End If
                ' Clearing the set-meal flag stops the next save from sending another print order
                ' unless new rows are stored.
                m_blnHadBookTaoCanFlag = False      '单据中已经添加套餐标记（用于判定是否需要自动分单）
            End If
            ' The unsaved flag is cleared whenever a valid bill number exists, even when some rows
            ' failed and still carry tag "0".
            m_blnHaveNoSaveFlag = False
        End If
        Return blnRetFlag

L0:
        Err.Clear()
        Return blnRetFlag
    End Function

    '******************************************************************************************
    '过程名： ButtonB1_Click
    '功  能： 保存点单项目
    '参  数： 
    '返回值： 
    '更新记录：创建 2012-02-21
    '******************************************************************************************
    Private Sub ButtonB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        On Error GoTo L0
        ' New bills are skipped because SaveBillItem needs the bill number that only SaveBillMain
        ' provides.
        If Me.m_blnIsNewFlag = False Then
            ' The list is reloaded only when SaveBillItem returns True, which requires at least
            ' one stored row or a pending set meal.
            If SaveBillItem() Then
                RefHadItemList()
            End If
        End If
        ' Input focus returns to ItemView1 whether or not anything was saved.
        If Me.ItemView1.Enabled Then
            Me.ItemView1.SetInputFocus()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '******************************************************************************************
    '过程名： ButtonB4_Click
    '功  能： 设置费率
    '参  数： 
    '返回值： 
    '更新记录：创建 2012-02-21
    '******************************************************************************************
    Private Sub ButtonB4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB4.Click
        On Error GoTo L0
        Dim intDoType As Integer = 0        '操作结果类型【0-不设置费率；1-按人均消费调整整单费率；2-选择费率套餐并调用】
        Dim fltNewRateValue As Double = 100

        Dim strRateListNo As String = ""    '费率套餐流水号
        ' The dialog opens with the current rate from TextBoxC3. Its results are read only when it
        ' sets m_blnUpdateFlag; otherwise intDoType stays 0 and nothing changes.
        Dim objFrm As New frmBillSetRate      '选择费率套餐窗体：
        objFrm.m_fltSelRate = main_ParamList.StringToDouble(Me.TextBoxC3.Text)
        objFrm.ShowDialog()
        If objFrm.m_blnUpdateFlag Then
            intDoType = objFrm.m_intSelDoTypeID
            fltNewRateValue = objFrm.m_fltSelRate
            strRateListNo = Trim(objFrm.m_strSelRateListNo)
            m_blnHaveFixAllBillRateVal = False  '2012-03-10 增加
            m_blnUpdateFlag = True      '2012-03-10 增加
        End If
        objFrm.Dispose()
        objFrm = Nothing

        ' For type 1, RefreshItemRate applies the new rate to the list and also sends
        ' TCP_BillSetNewRate for a stored bill. Outside temporary mode, pending rows are then
        ' saved and the list reloaded.
        If intDoType = 1 Then
            '按人均消费调整整单费率
            Me.TextBoxC3.Text = Trim(fltNewRateValue.ToString)
            RefreshItemRate(fltNewRateValue)
            If Not m_blnIsTempModle Then    '临时模式下不更新数据库
                SaveBillItem()
                RefHadItemList()
            End If
        ElseIf intDoType = 2 Then
            '设置费率套餐调用
            If strRateListNo.Length > 0 Then
                Me.TextBoxC3.Text = "100"
                SaveBillItem()
                sqlstr = "EXECUTE TCP_BillSetNewRateType '" & Replace(Trim(m_strBillNo), "'", "''") & "'," & Trim(strRateListNo)
                RunCommSql(sqlstr, True, False, False)
                RefHadItemList()
            End If
        End If

        If Me.ItemView1.Enabled Then
            Me.ItemView1.SetInputFocus()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '******************************************************************************************
    '过程名： RefreshItemRate
    '功  能： 刷新本单所有菜品费率
    '参  数： p_fltRatePer-费率值
    '返回值： 
    '更新记录：创建 2012-03-07
    '******************************************************************************************
    Private Sub RefreshItemRate(ByVal p_fltRatePer As Double)
        On Error GoTo L0
        Dim intCount As Integer
        Dim intIndex As Integer
        Dim dluItemTotle As Double

        intCount = Me.ListView1.Items.Count
        If intCount > 0 Then
            For intIndex = 0 To intCount - 1
                ' A rate of 100 resets every row, while any other rate changes only timed rows
                ' (SubItems(4).Tag "1"). For example, price 25, count 2 and rate 80 give
                ' Round(25*2*80*0.01, 2) = 40 in column 5, and an untimed row keeps its total.
                If p_fltRatePer = 100 Then
                    Me.ListView1.Items(intIndex).SubItems(2).Tag = Trim(p_fltRatePer.ToString)
                    dluItemTotle = Math.Round(main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(3).Text) * main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(4).Text) * p_fltRatePer * 0.01, 2)
                    Me.ListView1.Items(intIndex).SubItems(5).Text = Trim(dluItemTotle.ToString)
                Else
                    '正常修改费率
                    If Trim(CType(Me.ListView1.Items(intIndex).SubItems(4).Tag, String)) = "1" Then
                        Me.ListView1.Items(intIndex).SubItems(2).Tag = Trim(p_fltRatePer.ToString)
                        dluItemTotle = Math.Round(main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(3).Text) * main_ParamList.StringToDouble(Me.ListView1.Items(intIndex).SubItems(4).Text) * p_fltRatePer * 0.01, 2)
                        Me.ListView1.Items(intIndex).SubItems(5).Text = Trim(dluItemTotle.ToString)
                    End If
                End If
            Next
        End If
        ' After the row totals change, the bill totals, the BillView1 copy of the list and the
        ' clear-table button are refreshed in that order.
        RefreshTotleValue(0)
        BillView1.RefreshBillItem(Me.ListView1)
        DisplayClearTableButton()
        ' Only a stored bill has the new rate written to the database; a new bill changes only in
        ' the list.
        If m_blnIsNewFlag = False Then
            sqlstr = "EXECUTE TCP_BillSetNewRate '" & Replace(Trim(m_strBillNo), "'", "''") & "'," & Trim(p_fltRatePer.ToString)
            RunCommSql(sqlstr, True, False, False)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '******************************************************************************************
    '过程名： ButtonB3_Click
    '功  能： 预打印
    '参  数： 
    '返回值： 
    '更新记录：创建 2012-02-21
    '******************************************************************************************
    Private Sub ButtonB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB3.Click
        On Error GoTo L0
        ' A new bill has no bill number yet, so there is nothing to pre-print.
        If m_blnIsNewFlag Then Exit Sub

        ' False opens the print dialog for manual use; settlement passes True instead.
        ShowConsumePrint(False)
        If Me.ItemView1.Enabled Then
            Me.ItemView1.SetInputFocus()
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '******************************************************************************************
    '过程名： ShowConsumePrint
    '功  能： 显示账单打印界面
    '参  数： 
    '         p_blnAutoFlag-自动打印标记
    '返回值： 
    '更新记录：创建 2012-02-29
    '******************************************************************************************
    Private Sub ShowConsumePrint(ByVal p_blnAutoFlag As Boolean)
        On Error GoTo L0
        Dim objFrm As New frmConsumePrint
        ' The print dialog receives the bill number, the amount in TextBoxC4 as the default rate
        ' value, the actual amount from TextBoxC6, and cash as the default payment type.
        objFrm.m_strBillNo = Trim(Me.m_strBillNo)
        objFrm.m_fltDefRateValue = main_ParamList.StringToDouble(Me.TextBoxC4.Text)
        objFrm.m_fltDefFactValue = main_ParamList.StringToDouble(Me.TextBoxC6.Text)
        objFrm.m_strDefPayForType = "现金"
        objFrm.m_blnAutoPrintFlag = p_blnAutoFlag
        objFrm.m_blnIsWXReckonFlag = False
        objFrm.ShowDialog()
        objFrm.Dispose()
        objFrm = Nothing

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '******************************************************************************************
    '过程名： ButtonB5_Click
    '功  能： 结算
    '参  数： 
    '返回值： 
    '更新记录：创建 2012-02-21
    '   审核：2012-05-25：修改在结算完成后使用快捷图标结算问题
    '******************************************************************************************
    Private Sub ButtonB5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB5.Click
        On Error GoTo L0
        ' With nothing pending, the list is reloaded first so that TextBoxC4 reflects stored data
        ' before its value is captured.
        If m_blnHaveNoSaveFlag = False Then
            RefHadItemList()
        End If

        Dim blnIsMustSaveFlag As Boolean = False        '是否必须更新界面标记
        ' Both amounts are captured before any save, so changes caused by saving or stopping
        ' timers can be detected below.
        Dim fltSaveFactValue As Double = main_ParamList.StringToDouble(Me.TextBoxC6.Text)      '实消金额【保存用】
        Dim fltOldShouldValue As Double = main_ParamList.StringToDouble(Me.TextBoxC4.Text)     '应消金额【原单】
        Dim fltNewShouldValue As Double = main_ParamList.StringToDouble(Me.TextBoxC4.Text)     '应消金额【发生变化后】

        ' In temporary mode the header is created first, and settlement is abandoned if that
        ' fails. The pending rows are then stored.
        If m_blnHaveNoSaveFlag Then
            If m_blnIsTempModle Then
                '临时点单模式
                If SaveBillMain() = False Then
                    Exit Sub
                End If
            End If
            SaveBillItem()
            blnIsMustSaveFlag = True
        End If
        ' Timed items are stopped through TCP_BillStopAllTimeItem so their charges are final
        ' before settlement.
        If m_blnHaveTimeFlag Then
            sqlstr = "EXECUTE TCP_BillStopAllTimeItem '" & Replace(Trim(m_strBillNo), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
            blnIsMustSaveFlag = True
        End If
        ' After saving or stopping timers, the list is reloaded and the due amount re-read. If it
        ' differs, for example 120 before and 126.5 after, settlement stops so the cashier can
        ' check. Otherwise TextBoxC6 is written back with the value captured before the reload.
        If blnIsMustSaveFlag Then
            RefHadItemList()
            fltNewShouldValue = main_ParamList.StringToDouble(Me.TextBoxC4.Text)
            If fltNewShouldValue <> fltOldShouldValue Then
                '结算金额发生变化
                MsgBox("金额有变化请确认收款金额！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                '金额未发生变化
                Me.TextBoxC6.Text = Trim(fltSaveFactValue.ToString)
            End If
        End If

        Dim objFrm As frmReckon
        Dim strReckSql As String = ""
        Dim blnReckFlag As Boolean = False
        Dim blnNotPrintFlag As Boolean = False
        ' frmReckon receives the bill, the table and the actual amount. Settlement counts as done
        ' only when the dialog sets m_blnUpdateFlag.
        objFrm = New frmReckon
        objFrm.m_strBillNo = Trim(Me.m_strBillNo)
        objFrm.m_strTableNo = Trim(Me.m_strTableNo)
        objFrm.m_strDefCustomNo = ""
        objFrm.m_strDefVipSubNo = ""
        objFrm.m_fltFactValue = main_ParamList.StringToDouble(Me.TextBoxC6.Text)
        objFrm.ShowDialog()
        If objFrm.m_blnUpdateFlag Then
            strReckSql = objFrm.m_strReckSql
            blnReckFlag = True
            blnNotPrintFlag = objFrm.m_blnNotPrintFlag
        End If
        objFrm.Dispose()
        objFrm = Nothing
        ' After settlement the bill is printed automatically unless frmReckon reported that
        ' printing should be skipped.
        If blnReckFlag Then
            If blnNotPrintFlag = False Then
                ShowConsumePrint(True)
            End If

            m_blnUpdateFlag = True
            ' In temporary mode the form is reset to a fresh new bill on the table returned by
            ' GetFastModleTableNo, so the next settlement creates a header through SaveBillMain
            ' again. Otherwise the form closes.
            If m_blnIsTempModle Then
                m_blnIsNewFlag = True
                m_strBillNo = ""
                m_strTableNo = GetFastModleTableNo(m_strTableNo)
                m_intBillState = 1
                m_blnHaveNoSaveFlag = False

                Me.LabelB1.Text = ""
                ' The opening label is built from m_datServerTime in yyyy-MM-dd HH:mm format, with
                ' the table name appended when one is set.
                Me.LabelB3.Text = "开单：" & m_datServerTime.ToString("yyyy-MM-dd HH:mm")
                Me.LabelB4.Text = Trim(m_strTableNo)
                If m_strTableName.Length > 0 Then
                    Me.LabelB4.Text = Me.LabelB4.Text & "-" & m_strTableName
                End If
                Me.TextBoxC3.Text = "100"      '默认百分比
                '刷新清空列表
                RefHadItemList()
            Else
                Me.Close()
            End If
        End If

        If Me.ItemView1.Enabled Then
            Me.ItemView1.SetInputFocus()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
