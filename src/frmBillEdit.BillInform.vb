' Prepares the bill-edit form on the first Timer1 tick, choosing between a fast layout (PBillB)
' and a guest-bill layout (PBillA). The choice comes from the FastFlag of the table's type in the
' database. The tick then loads the views and staff combo boxes, fills the bill header through
' InitBillInform, reads the user rights and sets button states through RefreshCommand. Order
' matters: InitBillInform sets m_intBillState and the rights flags are set before RefreshCommand
' reads them. Each routine jumps to L0 on any runtime error and clears it, so a failure silently
' skips the rest of that routine.
Imports DevComponents.DotNetBar

Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

#Region "加载数据"

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' After an error, L0 clears it and returns, so every later step is skipped, including
        ' enabling TimerT at the end.
        On Error GoTo L0
        ' The timer is switched off first, so the setup runs once for each time Timer1 is enabled.
        Timer1.Enabled = False
        ' PBillA fills PLeft less equal top and bottom margins (PLeft 600, top 10 gives 580), and
        ' PBillB copies its bounds so switching layouts only changes which panel is visible.
        PBillA.Height = PLeft.Height - (PBillA.Top * 2)
        PBillB.Top = PBillA.Top
        PBillB.Left = PBillA.Left
        PBillB.Height = PBillA.Height
        ' The mode is reset on every tick and only the first-run query can set it True, so later
        ' ticks always take the guest-bill branch.
        m_blnIsTempModle = False
        If m_blnIsFristFlag = True Then
            ' The query joins the table to its type for the selected department; single quotes in
            ' the table number are doubled so the SQL string literal stays intact.
            sqlstr = "Select a.ListNo,b.FastFlag From TCP_Table_Inform a,TCP_Table_Type b " _
                   & "Where a.TypeListNo=b.ListNo And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) _
                   & " And a.TableNo='" & Replace(Trim(m_strTableNo), "'", "''") & "'"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("FastFlag")) = False Then
                            ' Only the first row is read; a NULL or zero FastFlag, or no row at
                            ' all, leaves guest-bill mode.
                            If mds.Tables(0).Rows(0)("FastFlag") > 0 Then
                                m_blnIsTempModle = True       '该台位对应的属性为实体身份模式
                            End If
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        m_blnIsFristFlag = False
        If m_blnIsTempModle = True Then
            '快餐模式
            CheckBox1.Checked = True
            ' In fast mode a new bill disables ButtonA2 and ButtonB6; an existing bill only
            ' re-enables ButtonA2 here, and ButtonB6 is decided later by RefreshButtomEnabled.
            If m_blnIsNewFlag = True Then
                ButtonA2.Enabled = False      '宾客单暂不可作废
                ButtonB6.Enabled = False
            Else
                ButtonA2.Enabled = True
            End If
            ButtonB2.Enabled = False        '快餐模式下该按钮不可用
            PBillA.Visible = False
            PBillB.Visible = True
            ButtonB1.Visible = False        '快餐模式下该按钮不可用
            ButtonB2.Visible = False        '快餐模式下该按钮不可用
            ButtonB3.Visible = False        '快餐模式下该按钮不可用
            ButtonB6.Visible = False        '快餐模式下该按钮不可用
            BillItemEdit1.m_blnIsTempModle = True
            ItemView1.SetPackageEnabled(False)
        Else
            '宾客单模式
            BillItemEdit1.m_blnIsTempModle = False
            CheckBox1.Checked = False
            ' A new guest bill opens on the PBillA header panel with the item view hidden and
            ' focus on the guest count; an existing bill goes straight to PBillB with items.
            If m_blnIsNewFlag = True Then
                ButtonA2.Enabled = False        '宾客单暂不可作废
                PBillB.Visible = False
                PBillA.Visible = True
                ItemView1.Enabled = False
                ItemView1.Visible = False
                IntegerInput1.Focus()

                ButtonB6.Enabled = False        '新建单暂不可打印
            Else
                ButtonA2.Enabled = True
                PBillA.Visible = False
                PBillB.Visible = True

                ItemView1.Enabled = True
                ItemView1.Visible = True
            End If
            ItemView1.SetPackageEnabled(True)
        End If

        '初始化菜品折扣方案点菜品没反应了
        ItemView1.LoadItemViewConfig()
        ItemView1.RefreshRoomView("", False)
        BillView1.LoadItemViewConfig()

        '初始化服务员为--
        LoadServerManCombox(ComboBox1, True)
        ' The combo boxes are filled before InitBillInform, which then selects the stored server
        ' and saler names in them.
        LoadSalerManCombox(ComboBox2, True)

        '初始化已用标题金额
        InitBillInform(False)

        '初始化已点列表
        RefHadItemList()

        '装入键盘
        Keyboard1.Width = 800
        Keyboard1.Height = 300
        ' If the form is too narrow for the keyboard beside PItem, the keyboard is right-aligned 6
        ' px from the form edge: width 1024 and PItem.Left 300 gives 1024 < 1100, so Left = 1024 -
        ' 800 - 6 = 218.
        If Me.Width < Keyboard1.Width + PItem.Left Then
            Keyboard1.Left = Me.Width - Keyboard1.Width - 6
        Else
            Keyboard1.Left = PItem.Left + 6
        End If
        ' The keyboard's bottom edge sits 65 px above PItem's bottom edge.
        Keyboard1.Top = PItem.Top + PItem.Height - Keyboard1.Height - 65
        ' BillItemEdit1 is inset 4 px inside ItemView1 on every side, hence 8 px smaller in each
        ' direction.
        BillItemEdit1.Width = ItemView1.Width - 8
        BillItemEdit1.Height = ItemView1.Height - 8
        BillItemEdit1.Left = ItemView1.Left + 4
        BillItemEdit1.Top = ItemView1.Top + 4

        '优惠计算权限下载
        If GetUserLimits("men_bar1171") = True Then '优惠计算
            m_blnCanReckonFlag = True
        Else
            m_blnCanReckonFlag = False
        End If
        If GetUserLimits("men_bar1172") = True Then '调价、打折、减免.....
            m_blnCanRateFlag = True
        Else
            m_blnCanRateFlag = False
        End If
        If GetUserLimits("men_bar1169") = True Then '支持当日退菜
            m_blnCanDelItemFlag = True
        Else
            m_blnCanDelItemFlag = False
        End If
        If GetUserLimits("men_bar1170") = True Then '支持免单
            m_blnCanFreeItemFlag = True
        Else
            m_blnCanFreeItemFlag = False
        End If
        ' Each rights flag is set True or False on every run, and all four must be set before
        ' RefreshQuanXian and RefreshCommand read them.
        BillItemEdit1.RefreshQuanXian(m_blnCanDelItemFlag, m_blnCanFreeItemFlag)

        ' RefreshCommand depends on m_intBillState, which InitBillInform set above.
        RefreshCommand()
        RefreshBottomText(True)
        If m_blnIsNewFlag = False Then
            ' A new bill keeps the empty deposit box that InitBillInform left.
            TextBoxC7.Text = GetHavePayForVal(m_strBillNo)    '已付定金
        End If

        '电脑配置低显示不清。需要预留了2个空格
        LabelX2.Visible = ButtonB5.Visible
        ' Each label's visibility follows its button, so buttons hidden in fast mode, such as
        ' ButtonB3, also hide their label (LabelX4).
        LabelX3.Visible = ButtonB7.Visible
        LabelX4.Visible = ButtonB3.Visible
        LabelX5.Visible = ButtonB2.Visible
        LabelX6.Visible = ButtonB6.Visible
        LabelX7.Visible = ButtonB1.Visible
        LabelX8.Visible = ButtonM1.Visible
        ' A stored value longer than 10 characters counts as a copied bill number: if it is this
        ' bill, ButtonD1 offers to cancel the copy; if it is another bill, it offers paste;
        ' otherwise it offers copy. ButtonD1's enabled state is set separately by RefreshCommand.
        If main_ParamList.m_strCopyBillItemToNewBill.Length > 10 Then
            If Trim(main_ParamList.m_strCopyBillItemToNewBill) = m_strBillNo Then
                ButtonD1.Text = "3 撤销复制"
                ButtonD1.ForeColor = Color.Red
                ButtonD1.Checked = True
            Else
                ButtonD1.Text = "2 粘贴菜单"
                ButtonD1.ForeColor = Color.Blue
                ButtonD1.Checked = True
            End If
        Else
            ButtonD1.Text = "1 复制菜单"
            ButtonD1.ForeColor = Color.Black
            ButtonD1.Checked = False
        End If
        ' TimerT is started only when every step above has succeeded.
        TimerT.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs only for existing bills and narrows the button states that RefreshCommand chose.
    ''' </summary>
    Private Sub RefreshButtomEnabled()

        On Error GoTo L0
        If m_blnIsNewFlag = True Then Exit Sub

        ' ButtonB5 and ButtonB7 share the discount-calculation right, and ButtonB4 needs the rate
        ' right; all three need bill state 1 or 9.
        ButtonB5.Enabled = m_blnCanReckonFlag And (m_intBillState = 1 Or m_intBillState = 9)       '优惠计算
        ButtonB7.Enabled = m_blnCanReckonFlag And (m_intBillState = 1 Or m_intBillState = 9)                    '消费分布
        ButtonB4.Enabled = m_blnCanRateFlag And (m_intBillState = 1 Or m_intBillState = 9)
        ' ButtonB6 follows the department's print flag alone.
        If main_ParamList.m_SelDepartName.m_blnUsedPrintFlag = True Then   '条码联机
            ButtonB6.Enabled = True
        Else
            ButtonB6.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' With p_blnOnlyBill True the amount boxes TextBoxC1 to C7 keep their values; with False they
    ''' are cleared and the rate box is reset to 100.
    ''' </summary>
    Private Sub InitBillInform(ByVal p_blnOnlyBill As Boolean)
        On Error GoTo L0

        ' The state is reset to 1 before any lookup, so a new bill, a missing row or a NULL
        ' BillState all leave it at 1.
        m_intBillState = 1          '单状态 账单状态(1 营业未结算  2 营业已结算 3 预约未结算 4 预约已结算  9 宾客签单) 默认都为0
        LabelB1.Text = "No."
        LabelB2.Text = "班次："
        LabelB3.Text = "开单："
        LabelB4.Text = ""
        LabelB7.Text = "经办：" & Trim(main_ParamList.m_strUserName)
        LabelB8.Text = "宾客："
        ' The defaults are a time one hour ahead and one guest; for an existing bill, only
        ' non-NULL columns below replace them.
        DateTimePicker1.Value = Now.AddHours(1)
        IntegerInput1.Value = 1
        TextBoxA1.Text = ""
        TextBoxA2.Text = ""
        TextBoxA2.Tag = ""
        TextBoxA3.Text = ""
        TextBoxA3.Tag = ""
        TextBoxA4.Text = ""
        If p_blnOnlyBill = False Then
            TextBoxC1.Text = ""
            TextBoxC2.Text = ""
            TextBoxC3.Text = "100"
            TextBoxC4.Text = ""
            TextBoxC5.Text = ""
            TextBoxC6.Text = ""

            TextBoxC7.Text = ""
        End If
        ' An existing bill is read by its bill number, with single quotes doubled in the literal.
        If m_blnIsNewFlag = False Then      '修改数据时才查询其他信息在本函数中
            sqlstr = "SELECT Bill_No,TradeTime,TradeMan,RunName,TableNo,ManCount,CustomName,CustomNo,Sub_No," _
                   & "Remarks,FastModle,BillState,RateVal,ServerMan,SalerMan,TableName " _
                   & "FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Bill_No")) = False Then LabelB1.Text = "No." & mds.Tables(0).Rows(0)("Bill_No")

                        If IsDBNull(mds.Tables(0).Rows(0)("RunName")) = False Then LabelB2.Text = "班次：" & mds.Tables(0).Rows(0)("RunName")
                        If IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) = False Then
                            Dim tmpDate As DateTime = CDate(mds.Tables(0).Rows(0)("TradeTime"))
                            LabelB3.Text = "开单：" & tmpDate.ToString("yyyy-MM-dd HH:mm")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("TableName")) = False Then
                            ' The table label becomes number and name joined by a dash, for
                            ' example A01-Hall, or the number alone when the name is empty.
                            m_strTableName = Trim(mds.Tables(0).Rows(0)("TableName"))
                        Else
                            m_strTableName = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("TableNo")) = False Then LabelB4.Text = mds.Tables(0).Rows(0)("TableNo")
                        If m_strTableName.Length > 0 Then
                            LabelB4.Text = LabelB4.Text & "-" & m_strTableName
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("Sub_No")) = False Then
                            TextBoxA2.Tag = mds.Tables(0).Rows(0)("Sub_No")
                            TextBoxA2.Text = TextBoxA2.Tag
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("CustomNo")) = False Then
                            TextBoxA3.Tag = mds.Tables(0).Rows(0)("CustomNo")
                            TextBoxA3.Text = TextBoxA3.Tag
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) = False Then LabelB7.Text = "经办：" & mds.Tables(0).Rows(0)("TradeMan")
                        If IsDBNull(mds.Tables(0).Rows(0)("ManCount")) = False Then
                            IntegerInput1.Value = mds.Tables(0).Rows(0)("ManCount")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("CustomName")) = False Then TextBoxA1.Text = mds.Tables(0).Rows(0)("CustomName")
                        If IsDBNull(mds.Tables(0).Rows(0)("Remarks")) = False Then TextBoxA4.Text = mds.Tables(0).Rows(0)("Remarks")

                        If IsDBNull(mds.Tables(0).Rows(0)("BillState")) = False Then
                            m_intBillState = mds.Tables(0).Rows(0)("BillState")
                        End If

                        ' RateVal replaces the default of 100 only when it is not NULL.
                        If IsDBNull(mds.Tables(0).Rows(0)("RateVal")) = False Then
                            Dim tmpCheng As Double = mds.Tables(0).Rows(0)("RateVal")
                            TextBoxC3.Text = Trim(tmpCheng.ToString)
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("ServerMan")) = False Then
                            DisplayComboxText(ComboBox1, Trim(mds.Tables(0).Rows(0)("ServerMan")))
                            ComboBox1.Text = mds.Tables(0).Rows(0)("ServerMan")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("SalerMan")) = False Then
                            DisplayComboxText(ComboBox2, Trim(mds.Tables(0).Rows(0)("SalerMan")))
                            ComboBox2.Text = mds.Tables(0).Rows(0)("SalerMan")
                        End If
                    End If
                End If
                mds.Clear()
            End If
        ElseIf m_blnIsTempModle = True Then
            m_datServerTime = GetServerDate()
            LabelB1.Text = ""
            LabelB2.Text = "班次：" & Trim(main_ParamList.m_SelDepartName.m_strSelRunsName)
            LabelB3.Text = "开单：" & m_datServerTime.ToString("yyyy-MM-dd HH:mm")
            LabelB4.Text = Trim(m_strTableNo)
            If m_strTableName.Length > 0 Then
                LabelB4.Text = LabelB4.Text & "-" & m_strTableName
            End If
        End If
        ' When both the customer number and the name are present, they are shown as number|name,
        ' for example C12|Guest; a name alone is shown by itself, and a number without a name is
        ' not shown.
        If Trim(TextBoxA3.Text).Length > 0 And Trim(TextBoxA1.Text).Length > 0 Then
            LabelB8.Text = "宾客：" & Trim(TextBoxA3.Text) & "|" & Trim(TextBoxA1.Text)
        ElseIf Trim(TextBoxA1.Text).Length > 0 Then
            LabelB8.Text = "宾客：" & Trim(TextBoxA1.Text)
        Else
            LabelB8.Text = "宾客："
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub RefreshCommand()
        On Error GoTo L0
        ' A new bill allows no merge, table join, bill change or copy; ButtonB4, B5 and B7 are on
        ' only in fast mode.
        If m_blnIsNewFlag = True Then
            '新单
            ButtonB1.Enabled = False    '暂时没有并单
            ButtonB2.Enabled = False    '暂时没有拼台
            ButtonB3.Enabled = False    '暂时没有换单
            ButtonD1.Enabled = False    '没有复制菜单

            ButtonA3.Visible = True     '快速入单按钮可见
            If m_blnIsTempModle = True Then     '超轻入单模式
                ButtonB4.Enabled = True
                ButtonB5.Enabled = True
                ButtonB7.Enabled = True '消费分布
            Else
                ButtonB4.Enabled = False
                ButtonB5.Enabled = False
                ButtonB7.Enabled = False    '消费分布
            End If
        Else
            ButtonA3.Visible = False    '快速入单按钮不可见
            ButtonD1.Enabled = False            '没有复制菜单
            ' States 1 and 9 enable the same set of buttons; any other state keeps only ButtonB3,
            ' and ButtonD1 stays disabled from the line above.
            If m_intBillState = 1 Then
                ButtonB1.Enabled = True     '支持并单
                ButtonB2.Enabled = True     '支持拼台
                ButtonB3.Enabled = True     '支持换单
                ButtonB4.Enabled = True     '支持折扣
                ButtonB5.Enabled = True     '支持计算
                ButtonB7.Enabled = True     '消费分布 
                ButtonD1.Enabled = True     '支持复制菜单
                ButtonBM1.Enabled = True    '会员卡查询

            ElseIf m_intBillState = 9 Then
                ButtonB1.Enabled = True     '支持并单
                ButtonB2.Enabled = True     '支持拼台
                ButtonB3.Enabled = True     '支持换单
                ButtonB4.Enabled = True     '支持折扣
                ButtonB5.Enabled = True     '支持计算
                ButtonB7.Enabled = True     '消费分布 
                ButtonD1.Enabled = True     '支持复制菜单
                ButtonBM1.Enabled = True    '会员卡查询
            Else
                ButtonB1.Enabled = False     '支持并单
                ButtonB2.Enabled = False     '支持拼台
                ButtonB3.Enabled = True     '支持换单
                ButtonB4.Enabled = False     '支持折扣
                ButtonB5.Enabled = False     '支持计算
                ButtonB7.Enabled = False     '消费分布 
                ButtonBM1.Enabled = False    '会员卡查询
            End If
        End If
        ' For existing bills this runs last and sets B4, B5 and B7 from the user rights, only for
        ' bill states 1 and 9, and B6 from the print flag, whatever the bill state. For new bills it
        ' returns at once, so the fast-mode settings above stand without a rights check.
        RefreshButtomEnabled()
        Exit Sub
L0:
        Err.Clear()
    End Sub

#End Region

End Class
