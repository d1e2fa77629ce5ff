Imports TDepartPos.mdlDataBase

'************************************************************
'* 主窗口: 系统启动、登录、部门与班次、功能菜单、退出
'************************************************************
Public Class frmMain

    ''' <summary>
    ''' Set only in ShowMainWindow. Until then, closing skips both the exit question and
    ''' ReleaseSystem, so a failed start ends quietly.
    ''' </summary>
    Private m_blnStartOk As Boolean = False
    Private m_frmMainBk As frmMainBk

    '功能菜单: 菜单组|标题|窗口名|窗口内检查的权限 (任一即可打开)
    Private ReadOnly m_strMenuList() As String = {
        "营业|营业收银|frmBillView|men_bar1166,men_bar1167,men_bar1168",
        "营业|预订管理|frmBookInform|men_bar1224,men_bar1226",
        "营业|房态预报统计|frmBookTableTJ|",
        "营业|营业交款记录表|frmReportPayUpList|",
        "营业|收银报告|frmReportPayFor|",
        "营业|分单出品打印记录|frmItemPrintList|",
        "营业|出品划单操作|frmItemLineList|",
        "营业|微信订单|frmWXBillList|men_bar580,men_bar581,men_bar582",
        "菜品|消费项目管理|frmItemList|men_bar1129,men_bar1130,men_bar1131,men_bar1132,men_bar1133,men_bar1134",
        "菜品|分单出品设置|frmItemProduct|men_bar1209",
        "菜品|套餐项目设置|frmPackage|men_bar1176,men_bar1177,men_bar1178",
        "菜品|折扣方案管理|frmRateType|",
        "菜品|成本卡片管理|frmItemStockList|men_bar1129,men_bar1130,men_bar1131",
        "菜品|项目沽清管理|frmItemSellClear|",
        "菜品|沽清项目列表|frmItemSellClearList|",
        "库存|移库单管理|frmStockMoveBill|men_bar1220,men_bar1221",
        "报表|结账记录查询|frmReckonList|",
        "报表|部门营业汇总表|frmReportDepartHZ|",
        "报表|营业项目统计表|frmReportItemTJ|",
        "报表|毛利分析报表|frmReportItemCost|",
        "报表|项目退单记录|frmReportItemDeleteList|",
        "报表|项目免单记录表|frmReportItemFreeList|",
        "报表|桌台分析报表|frmReportTableTJ|",
        "报表|销售提成报表|frmReportSaleTC|",
        "报表|客流量报表|frmReportFlow|",
        "报表|营业月报表|frmReportMonth|",
        "报表|营业年报表|frmReportYear|",
        "设置|营业部门信息设置|frmDepartInform|men_bar1125,men_bar1126,men_bar1127",
        "设置|桌台信息设置|frmTableInform|men_bar1136,men_bar1137,men_bar1138,men_bar1139,men_bar1140,men_bar1141",
        "设置|营业时段设置|frmRunsList|",
        "设置|点单人员管理|frmOrderManList|",
        "设置|基础信息设置|frmBasicTypeList|",
        "设置|系统参数配置|frmConfig|",
        "设置|切换分店|frmReSetCurrentChain|",
        "会员|充值凭证打印|frmVIPConsumeSelList|",
        "会员|会员类型折扣率|frmVIPTypeRateEdit|"}

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '启动或登录未完成即结束程序 (启动画面仍在时, 主窗口不能在 Load 之后关闭)
        If Not InitSystem() Then End
        ' The login dialog calls back into LoginUser through m_frmMain, and departments load only
        ' after the dialog returns OK.
        Dim p_frmLogin As New frmLogin
        p_frmLogin.m_frmMain = Me
        If p_frmLogin.ShowDialog(Me) <> DialogResult.OK OrElse Not LoadUserDepart() Then End
        p_frmLogin.Dispose()
        ShowMainWindow()
    End Sub

    '启动: 参数、数据库、版本、连锁店、系统配置、桌台颜色、授权天数
    Public Function InitSystem() As Boolean
        ' Order matters: parameters and the web service come first, then a trivial query probes
        ' the database. A Nothing result ends start-up with False.
        main_ParamList.LoadParamInfor()
        CreateWebService()
        If GetDateSet("SELECT 1 AS A", True, False) Is Nothing Then Return False
        main_ParamList.GetSystemVerNoAndUpdateURL()
        With main_ParamList
            ' Current and selected chain both start as the local chain; the selected name is
            ' copied only after GetTRConfigFromDB has run for that chain.
            .m_strCurrentChainNo = .m_strLocalChainNo
            .m_strSelChainNo = .m_strLocalChainNo
            .GetTRConfigFromDB(.m_strCurrentChainNo)
            .m_strSelChainName = .m_strCurrentChainName
            .m_strLocalChainName = .GetChainNameFromDB(.m_strLocalChainNo)
        End With
        LoadSystemConfigPart()
        ' A licence day count of 0 or less stops start-up, while 1 to 9 warns and continues. For
        ' example, 9 warns while 10 passes silently.
        If main_ParamList.m_intChainAccreditDays <= 0 Then
            MsgBox("本店系统使用授权已到期，请与系统供应商联系！", vbCritical, "系统授权")
            Return False
        ElseIf main_ParamList.m_intChainAccreditDays < 10 Then
            MsgBox("本店系统使用授权还有 " & main_ParamList.m_intChainAccreditDays & " 天到期，请及时与系统供应商联系！", vbExclamation, "系统授权")
        End If
        Return True
    End Function

    '登录: 校验密码, 加载用户、权限与报表查询天数
    Public Function LoginUser(ByVal p_strUserNo As String, ByVal p_strPswd As String) As Boolean
        ' Because of the inner join, a user whose group row is missing is treated like an unknown
        ' user.
        Dim p_ds As DataSet = GetDateSet("SELECT a.Use_No,a.Use_Name,a.Use_Pswd,a.Group_No,b.Chain_No,b.ReportFindLongDay,b.ReportFindDays " &
                                         "FROM User_QuanXian a INNER JOIN User_Group b ON a.Group_No=b.Group_No WHERE a.Use_No=@p0", True, False, Trim(p_strUserNo))
        If p_ds Is Nothing OrElse p_ds.Tables(0).Rows.Count = 0 Then Return False
        Dim p_row As DataRow = p_ds.Tables(0).Rows(0)
        ' The stored value is trimmed and compared with CipherString of the typed password, never
        ' with the typed text itself.
        If Trim(p_row("Use_Pswd") & "") <> CipherString(p_strPswd) Then Return False
        With main_ParamList
            .m_strUserNo = Trim(p_row("Use_No"))
            .m_strUserName = Trim(p_row("Use_Name"))
            .m_strUsrGroupNo = Trim(p_row("Group_No"))
            .m_strUserPswd = p_strPswd
            ' The literal "<所有>" in the group's Chain_No marks access to all chains.
            .m_blnIsAllChain = (Trim(p_row("Chain_No") & "") = "<所有>")
            .m_blnReportFindLongDay = (Val(p_row("ReportFindLongDay") & "") > 0)
            .m_lngReportFindDays = Val(p_row("ReportFindDays") & "")
        End With
        ' The group's permission rows go into main_user, and login succeeds only when this query
        ' returns a dataset.
        main_user = GetDateSet("SELECT Modul_Name,Use_Flag FROM User_Group_Limit WHERE Group_No=@p0", True, False, main_ParamList.m_strUsrGroupNo)
        Return Not main_user Is Nothing
    End Function

    '部门、部门操作员、班次、服务器日期
    Public Function LoadUserDepart() As Boolean
        '启动时选择连锁店代开 (blnLoadCanSelChain): 分店、部门与班次由切换分店窗口选定
        Dim p_blnChainSel As Boolean = False
        ' When the chain window reports a choice, the config is reloaded for the now-current
        ' chain, and LoadSelDepartConfig and SelectRunName are skipped. Otherwise the default
        ' department is loaded and SelectRunName runs below.
        If main_ParamList.m_blnLoadCanSelChain Then
            Dim p_frmChain As New frmReSetCurrentChain
            p_frmChain.ShowDialog(Me)
            p_blnChainSel = p_frmChain.m_blnUpdateFlag
            p_frmChain.Dispose()
            If p_blnChainSel Then main_ParamList.GetTRConfigFromDB(main_ParamList.m_strCurrentChainNo)
        End If
        If Not p_blnChainSel Then LoadSelDepartConfig(main_ParamList.m_strDefDepartName)
        ' The user must be an operator of the selected department; otherwise this returns False,
        ' and the caller ends the program or closes the window.
        If Not GetUserHaveLimitSoft(main_ParamList.m_strUserNo) Then
            MsgBox("您不是营业部门[" & main_ParamList.m_SelDepartName.m_strSelDepartName & "]的操作员，不能登录！", vbExclamation, "登录")
            Return False
        End If
        LoadDepartInform()
        If Not p_blnChainSel Then SelectRunName()
        ' The server date is read last, after department and shift are set.
        GetServerDate()
        Return True
    End Function

    Private Sub ShowMainWindow()
        ' Set first, so that from here on closing asks for confirmation and runs ReleaseSystem.
        m_blnStartOk = True
        BuildMenu()
        RefreshStatus()
        ' A frmMainBk is shown as an MDI child of this window.
        m_frmMainBk = New frmMainBk
        m_frmMainBk.MdiParent = Me
        m_frmMainBk.Show()
    End Sub

    ''' <summary>
    ''' Called after every function window closes, so changes of chain, user, department, shift or
    ''' date appear at once.
    ''' </summary>
    Public Sub RefreshStatus()
        With main_ParamList
            Me.Text = "餐饮收银系统 - " & .m_strCurrentChainName
            LabelUser.Text = "操作员: " & .m_strUserName
            LabelDepart.Text = "营业部门: " & .m_SelDepartName.m_strSelDepartName
            LabelRuns.Text = "班次: " & .m_SelDepartName.m_strSelRunsName
            LabelDate.Text = "日期: " & .m_datServerDate.ToString("yyyy-MM-dd")
        End With
    End Sub

    '按菜单表生成菜单; 无权限的菜单按配置隐藏或禁用
    Private Sub BuildMenu()
        ' Cleared first because BuildMenu also runs after a re-login, when permissions may differ.
        MenuStrip1.Items.Clear()
        For Each p_strLine As String In m_strMenuList
            Dim p_strPart() As String = p_strLine.Split("|"c)
            Dim p_menuGroup As ToolStripMenuItem = Nothing
            ' Groups are matched by their text, so they appear in the order of their first use in
            ' m_strMenuList.
            For Each p_item As ToolStripMenuItem In MenuStrip1.Items
                If p_item.Text = p_strPart(0) Then p_menuGroup = p_item
            Next
            If p_menuGroup Is Nothing Then
                p_menuGroup = New ToolStripMenuItem(p_strPart(0))
                MenuStrip1.Items.Add(p_menuGroup)
            End If
            Dim p_menuItem As New ToolStripMenuItem(p_strPart(1))
            ' The item's Name holds the window class name that MenuItem_Click passes to ShowForm.
            p_menuItem.Name = p_strPart(2)
            ' An empty permission field leaves the item always enabled. For example,
            ' "营业|房态预报统计|frmBookTableTJ|" splits into four parts with an empty last part.
            ' Otherwise any one granted code enables the item.
            p_menuItem.Enabled = (p_strPart(3) = "")
            For Each p_strCode As String In p_strPart(3).Split(","c)
                If p_strCode <> "" AndAlso GetUserLimits(p_strCode) Then p_menuItem.Enabled = True
            Next
            ' When m_blnReportCheckFlag(2) is set, items without permission are hidden; otherwise
            ' they stay visible but disabled.
            p_menuItem.Visible = p_menuItem.Enabled OrElse Not main_ParamList.m_blnReportCheckFlag(2)
            AddHandler p_menuItem.Click, AddressOf MenuItem_Click
            p_menuGroup.DropDownItems.Add(p_menuItem)
        Next
        Dim p_menuExit As New ToolStripMenuItem("退出系统")
        ' Closing runs through frmMain_FormClosing, so the exit question applies here too.
        AddHandler p_menuExit.Click, Sub() Me.Close()
        MenuStrip1.Items.Add(p_menuExit)
    End Sub

    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowForm(CType(sender, ToolStripMenuItem).Name)
    End Sub

    '按名称打开功能窗口
    Public Sub ShowForm(ByVal p_strFormName As String)
        ' The name is resolved as a class in the TDepartPos namespace, so each window name in
        ' m_strMenuList must match such a class.
        Dim p_frm As Form = CType(Activator.CreateInstance(Type.GetType("TDepartPos." & p_strFormName)), Form)
        ' For frmVIPTypeRateEdit a VIP type must be picked first; without one, the window is
        ' disposed without being shown.
        If TypeOf p_frm Is frmVIPTypeRateEdit AndAlso Not SelectVIPType(CType(p_frm, frmVIPTypeRateEdit)) Then
            p_frm.Dispose()
            Exit Sub
        End If
        p_frm.ShowDialog(Me)
        ' Follow-up work runs only after the modal window has closed.
        Select Case p_strFormName
            Case "frmBillView"
                '交班后自动切换工号: 重新登录 (部门与班次), 不登录则退出
                If CType(p_frm, frmBillView).m_blnReLoginFlag Then
                    Dim p_frmLogin As New frmLogin
                    p_frmLogin.m_frmMain = Me
                    ' After a shift hand-over the user logs in again; on success the menu is
                    ' rebuilt for the new permissions.
                    If p_frmLogin.ShowDialog(Me) = DialogResult.OK AndAlso LoadUserDepart() Then
                        BuildMenu()
                    Else
                        ' The close is posted with BeginInvoke so it runs after this handler
                        ' returns, and it still passes through frmMain_FormClosing.
                        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                    End If
                    p_frmLogin.Dispose()
                End If
            Case "frmConfig"
                ' Colour settings changed in frmConfig are reloaded.
                If CType(p_frm, frmConfig).m_blnColorUpdate Then LoadSystemConfigPart()
            Case "frmReSetCurrentChain"
                If CType(p_frm, frmReSetCurrentChain).m_blnUpdateFlag Then
                    main_ParamList.GetTRConfigFromDB(main_ParamList.m_strCurrentChainNo)
                    ' After switching chain, a user who is not an operator there only gets a
                    ' warning, and the session continues.
                    If Not GetUserHaveLimitSoft(main_ParamList.m_strUserNo) Then
                        MsgBox("您不是该营业部门的操作员！", vbExclamation, "切换分店")
                    End If
                End If
        End Select
        ' Every opened window is disposed here and the status bar is refreshed.
        p_frm.Dispose()
        RefreshStatus()
    End Sub

    '会员类型折扣率: 先选会员类型 (折扣率按会员类型, 未保存到任何表)
    Private Function SelectVIPType(ByVal p_frmRate As frmVIPTypeRateEdit) As Boolean
        Dim p_frmType As New frmVIPTypeList
        p_frmType.ShowDialog(Me)
        ' True only when the list reports a choice with a non-empty type name. The rate form's
        ' fields are filled either way, but the form is shown only on True.
        SelectVIPType = p_frmType.m_blnUpdateFlag AndAlso p_frmType.m_strSelVipType <> ""
        p_frmRate.m_strVIPTypeName = p_frmType.m_strSelVipType
        p_frmRate.m_fltRateValue = 100
        p_frmType.Dispose()
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The question appears only after a full start and when m_blnExitAppShowMsg is set; any
        ' answer other than Yes cancels the close.
        If m_blnStartOk AndAlso main_ParamList.m_blnExitAppShowMsg Then
            If MsgBox("确定要退出系统吗？", vbQuestion + vbYesNo, "退出系统") <> MsgBoxResult.Yes Then e.Cancel = True
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ReleaseSystem runs only when start-up completed.
        If m_blnStartOk Then ReleaseSystem()
    End Sub

End Class
