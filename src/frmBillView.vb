' Drives a restaurant table screen that switches between a live table map and three bill lists
' using four tab buttons, each with a count badge. Load reads three permission flags. A one-shot
' timer then lays out the panels, fills the shift and user filters, and opens the table tab. From
' then on, TimerM redraws the map and recounts bills on a cycle. Clicking a table either opens a
' bill editor based on the table's state, or, when Button0 is checked, collects two tables for a
' merge or a table change. The methods share the module-level sqlstr and mds, so each query
' overwrites the one before it.
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmBillView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Server date, not the local clock, that serves as "today" for the settled-bill count and the
    ''' date pickers. It is read at startup and read again every 101st TimerM tick, so the day
    ''' window eventually rolls past midnight.
    ''' </summary>
    Private m_datServerTime As DateTime
    ''' <summary>
    ''' Counts TimerM ticks from 0; when it passes 100 it is reset and the server date is re-read.
    ''' </summary>
    Private m_intScanTime As Integer
    ''' <summary>
    ''' Gates the settled-bills tab; when it is false the tab hides the map but shows no panel.
    ''' </summary>
    Private m_blnCanReportReckonList As Boolean
    ''' <summary>
    ''' Gates opening a new bill on an idle (空闲) table.
    ''' </summary>
    Private m_blnCanNewOrderFlag As Boolean
    ''' <summary>
    ''' Gates ordering on an in-use (使用) table; reserved tables are checked against neither flag.
    ''' </summary>
    Private m_blnCanOrderBillFlag As Boolean

    ''' <summary>
    ''' PView3 with TextBoxA1 forms the suspended-bill view, and PView4 with TextBoxB1 forms the
    ''' unsettled-bill view; their tab handlers show the panel and focus the box.
    ''' </summary>
    Friend WithEvents PView3 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxA1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtomMA4 As ButtomMA
    Friend WithEvents PView4 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxB1 As DevComponents.DotNetBar.Controls.TextBoxX

    Private Sub frmBillView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Permissions are read once per form instance, so changes take effect only when the form
        ' is reopened.
        m_blnCanNewOrderFlag = GetUserLimits("men_bar1166")       '开单
        m_blnCanOrderBillFlag = GetUserLimits("men_bar1167")      '点单
        m_blnCanReportReckonList = GetUserLimits("men_bar1168")   '查看结账记录
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot start, 20 ms after Load so the maximised layout is final: the three list panels
    ''' take the map's place, the filters and the map are loaded, the map is shown and the refresh
    ''' and clock timers start.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any failure jumps to err_, so the filters, the first refresh and the TimerM and Timer2
        ' start are all skipped without a message.
        On Error GoTo err_
        Timer1.Enabled = False
        PView2.Dock = DockStyle.Fill
        PView3.Dock = DockStyle.Fill
        PView4.Dock = DockStyle.Fill
        ' The hidden panels are laid out only when shown, so the lists are sized from the map,
        ' which fills the same area.
        ListView1.Size = New Size(TableView1.Width - ListView1.Left * 2, TableView1.Height - ListView1.Top - ListView1.Left)
        ListViewA1.Size = New Size(TableView1.Width - ListViewA1.Left * 2, TableView1.Height - ListViewA1.Top - ListViewA1.Left)
        ListViewB1.Size = New Size(TableView1.Width - ListViewB1.Left * 2, TableView1.Height - ListViewB1.Top - ListViewB1.Left)
        LabelT1.Text = main_ParamList.m_strUserName
        LabelT2.Text = main_ParamList.m_SelDepartName.m_strSelDepartName
        ButtomMA1.SetText("桌台")
        ButtomMA2.SetText("已结账单")
        ButtomMA3.SetText("暂挂账单")
        ButtomMA4.SetText("未结账单")
        ' m_datServerTime must be set before the first refresh at ButtomMA1_MyClick, because the
        ' settled-bill count builds its day window from it.
        m_datServerTime = GetServerDate()
        LabelD.Text = m_datServerTime.ToString("yyyy-MM-dd")
        DateTime1.Value = m_datServerTime.Date
        DateTime2.Value = m_datServerTime.Date
        InitRunInform()
        TableView1.LoadTableViewConfig()
        ' Calling the table tab handler directly gives the map and the badges their first values
        ' before the periodic timer starts.
        ButtomMA1_MyClick(ButtomMA1, e)
        TimerM.Enabled = True
        Timer2.Enabled = True
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmBillView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form disposes no component container, so the timers are stopped here.
        TimerM.Enabled = False
        Timer2.Enabled = False
    End Sub

    Private Sub frmBillView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so F5 refreshes from anywhere, as the button's "刷新 F5" says.
        If e.KeyCode = Keys.F5 Then ButtonX2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fills the shift filter (ComboBox1) and the user filter (ComboBox2) from one UNION query,
    ''' each after an "all" entry at index 0. On error the lists stay partly filled, and the "all"
    ''' text may be left unset.
    ''' </summary>
    Private Sub InitRunInform()
        On Error GoTo err_

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有班次>")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")

        ' The department number is concatenated without quotes, so it must be numeric; the chain
        ' number below is quoted, with its quotes doubled.
        sqlstr = "SELECT 1 AS MYID,RunName,RunStart FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' Users get a fixed RunStart so both halves share columns for the ORDER BY. UNION also
        ' drops duplicate rows, so two users with the same name appear once.
        sqlstr = sqlstr & " UNION SELECT 2 AS MYID,a.Use_Name AS RunName,'2010-01-01' AS RunStart FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        ' Sorting on MYID first puts all shifts, in start order, ahead of the user names.
        sqlstr = sqlstr & " Order By MYID ASC,RunStart ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intP As Integer
                Dim lngN As Long, lngI As Long
                lngN = mds.Tables(0).Rows.Count
                If lngN > 0 Then
                    lngN = lngN - 1
                    For lngI = 0 To lngN
                        ' A null MYID becomes 0, which is not 1, so such a row falls to the Else
                        ' branch and goes into ComboBox2.
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("MYID")) = False Then
                            intP = mds.Tables(0).Rows(lngI).Item("MYID")
                        Else
                            intP = 0
                        End If

                        If intP = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(lngI).Item("RunName")) = False Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("RunName")))
                            End If
                        Else
                            If IsDBNull(mds.Tables(0).Rows(lngI).Item("RunName")) = False Then
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("RunName")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = "<所有班次>"
        ComboBox2.Text = "<所有>"

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtomMA1_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtomMA1.MyClick
        On Error GoTo err_
        ' Only this tab enables Button0, the merge/change mode toggle; the settled tab disables it
        ' only when permitted, and the two list tabs leave it as is.
        ButtomMA1.SetSelectState(True)
        ButtomMA2.SetSelectState(False)

        ButtomMA3.SetSelectState(False)
        ButtomMA4.SetSelectState(False)

        TableView1.Visible = True
        PView2.Visible = False

        PView3.Visible = False
        PView4.Visible = False

        Button0.Enabled = True
        ' Unlike the list tabs, selecting the map also refreshes the badge counts.
        RefreshViewInform()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtomMA2_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtomMA2.MyClick
        On Error GoTo err_
        ButtomMA1.SetSelectState(False)
        ButtomMA2.SetSelectState(True)

        ButtomMA3.SetSelectState(False)
        ButtomMA4.SetSelectState(False)

        TableView1.Visible = False

        PView3.Visible = False
        PView4.Visible = False

        ' When permission is missing, the map is already hidden, so the user sees an empty area
        ' plus the toast.
        If m_blnCanReportReckonList = True Then
            PView2.Visible = True
            Button3_Click(sender, e)
            Button0.Enabled = False
        Else
            PView2.Visible = False
            ShowTostMessage(Me, "您无查看结账记录权限！", 2000, True)
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtomMA3_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtomMA3.MyClick
        On Error GoTo err_
        ButtomMA1.SetSelectState(False)
        ButtomMA2.SetSelectState(False)

        ButtomMA3.SetSelectState(True)
        ButtomMA4.SetSelectState(False)

        TableView1.Visible = False
        PView2.Visible = False

        PView3.Visible = True
        PView4.Visible = False
        ' The list is loaded before focus moves to TextBoxA1, so typing can start on a filled
        ' list.
        Call RefreshNotReckonList()
        TextBoxA1.Focus()

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtomMA4_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtomMA4.MyClick
        On Error GoTo err_
        ButtomMA1.SetSelectState(False)
        ButtomMA2.SetSelectState(False)

        ButtomMA3.SetSelectState(False)
        ButtomMA4.SetSelectState(True)

        TableView1.Visible = False
        PView2.Visible = False

        PView3.Visible = False
        PView4.Visible = True
        Call RefreshNotReckonListAll()
        TextBoxB1.Focus()

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Two modes. With Button0 checked, LabelD1 and LabelD2 hold the picked tables across clicks.
    ''' Example: click A12 (使用), then B03 (空闲) → 换台, so m_intSelDoType = 0; if B03 were in use it
    ''' would be 并台 with type 1. Unchecked, the table state picks the editor to open.
    ''' </summary>
    Private Sub TableView1_MyClick(ByVal sender As TableSuit) Handles TableView1.MyClick
        On Error GoTo err_
        Dim strT As String = ""
        Dim strTableNote As String = ""
        Dim strTableState As String = ""
        Dim strBillState As String = ""

        strT = TableView1.GetSelectTableNo(strTableState, strTableNote, strBillState)
        If Button0.Checked = True Then

            ' The first pick is accepted only for an in-use table; clicks on tables in other
            ' states are ignored.
            If Trim(LabelD1.Text).Length < 1 Then
                If strTableState = "使用" Then
                    LabelD1.Text = Trim(strT)
                    LabelD0.Text = ""
                    LabelD2.Text = ""
                    PanelTT.Visible = True
                End If
            Else
                If Trim(LabelD2.Text).Length < 1 Then
                    LabelD2.Text = Trim(strT)

                    If strTableState = "使用" Then
                        LabelD0.Text = "并台"
                    Else
                        LabelD0.Text = "换台"
                    End If
                    Dim strSelTable1 As String = Trim(LabelD1.Text)
                    Dim strSelTable2 As String = Trim(LabelD2.Text)
                    ' If the second click gave no table number, the dialog is skipped, but both
                    ' picks are still cleared below.
                    If strSelTable1.Length > 0 And strSelTable2.Length > 0 Then
                        Dim from As New frmTableToTableDo
                        If Trim(LabelD0.Text) = "并台" Then
                            from.m_intSelDoType = 1
                        Else
                            from.m_intSelDoType = 0
                        End If
                        from.m_strSelTableNo1 = strSelTable1
                        from.m_strSelTableNo2 = strSelTable2
                        from.ShowDialog()
                        ' The map refreshes only when the dialog reports an update; the picks are
                        ' cleared either way.
                        If from.m_blnUpdateFlag = True Then
                            Call RefreshViewInform()
                        End If

                        from.Dispose()
                        from = Nothing
                    End If
                    LabelD0.Text = ""
                    LabelD1.Text = ""
                    LabelD2.Text = ""
                    PanelTT.Visible = False
                End If
            End If
        Else
            If strTableState = "空闲" Then
                ' TimerM is paused so no refresh runs behind the modal editor; it is turned back
                ' on even when permission is denied.
                TimerM.Enabled = False
                If m_blnCanNewOrderFlag = True Then
                    If ShowBillEdit(Me, strT, "", True, False, False, strBillState) = True Then
                        Call RefreshViewInform()
                    End If
                Else
                    ShowTostMessage(Me, "您无开单权限！", 1000, True)
                End If
                TimerM.Enabled = True
            ElseIf strTableState = "使用" Then
                If m_blnCanOrderBillFlag = True Then
                    Dim strBillNo As String = ""
                    Dim blnIsFast As Boolean = False
                    ' Takes the newest bill in state 1 or 9 for this table in this department; the
                    ' DESC order makes row 0 the highest Bill_No.
                    sqlstr = "SELECT Bill_No,FastModle FROM TCP_Bill_Inform Where (BillState=1 OR BillState=9) And TableNo='" & Replace(strT, "'", "''") & "' And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By Bill_No DESC"
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                                    strBillNo = mds.Tables(0).Rows(0).Item("Bill_No")
                                End If
                                If IsDBNull(mds.Tables(0).Rows(0).Item("FastModle")) = False Then
                                    ' Any FastModle above 0 opens the editor in fast mode.
                                    If mds.Tables(0).Rows(0).Item("FastModle") > 0 Then
                                        blnIsFast = True
                                    End If
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                    ' A bill number shorter than 10 characters, including the empty string left
                    ' when no row came back, counts as no bill. The user is offered a reset of the
                    ' table to state 0.
                    If strBillNo.Length < 10 Then
                        If MsgBox("无订单信息，是否将该桌台更改为空闲状态？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            sqlstr = "EXECUTE TCP_TableSetState '" & Replace(strT, "'", "''") & "'," & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ",0"
                            If RunCommSql(sqlstr, True, False, False) Then
                                RefreshViewInform()
                            End If
                        End If
                        ' TimerM was not paused on this path, so leaving early needs no re-enable.
                        Exit Sub
                    Else
                        TimerM.Enabled = False
                        If ShowBillEdit(Me, strT, strBillNo, False, False, blnIsFast, strBillState) = True Then
                            Call RefreshViewInform()
                        End If
                    End If
                Else
                    ShowTostMessage(Me, "您无点单权限！", 1000, True)
                End If
                TimerM.Enabled = True
            ElseIf strTableState = "预订" Then
                Dim strBillNo As String = ""
                ' Reserved tables look for a bill in state 0 and open the booking editor; no
                ' permission flag is checked.
                sqlstr = "SELECT Bill_No,FastModle FROM TCP_Bill_Inform Where BillState=0 And TableNo='" & Replace(strT, "'", "''") & "' And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By Bill_No DESC"
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                                strBillNo = mds.Tables(0).Rows(0).Item("Bill_No")
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If strBillNo.Length < 10 Then
                    If MsgBox("无订单信息，是否将该桌台更改为空闲状态？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                        sqlstr = "EXECUTE TCP_TableSetState '" & Replace(strT, "'", "''") & "'," & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ",0"
                        If RunCommSql(sqlstr, True, False, False) Then
                            RefreshViewInform()
                        End If
                    End If
                Else
                    TimerM.Enabled = False
                    If ShowBillEditBook(Me, strBillNo) = True Then
                        Call RefreshViewInform()
                    End If
                    TimerM.Enabled = True
                End If
            End If
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The timer stops itself while working so a slow query cannot stack ticks, and both exit paths
    ''' start it again. When a list tab is showing, neither the map nor the badges are refreshed.
    ''' </summary>
    Private Sub TimerM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerM.Tick
        On Error GoTo err_
        TimerM.Enabled = False

        If TableView1.Visible = True Then
            RefreshViewInform()
        End If

        m_intScanTime += 1
        ' The counter runs 1, 2 … 101; at 101 it resets, so the server date is fetched on every
        ' 101st tick.
        If m_intScanTime > 100 Then
            m_intScanTime = 0
            m_datServerTime = GetServerDate()
        End If

        TimerM.Enabled = True
        Exit Sub
err_:
        TimerM.Enabled = True
        Err.Clear()
    End Sub

    Private Sub RefreshViewInform()
        ' The map is redrawn before the counts, so a failed count query still leaves the map
        ' current.
        TableView1.RefreshRoomView("", False)
        RefreshTotleBillCount()
    End Sub

    ''' <summary>
    ''' One query returns three counts for the department. A is bills in state 1, B is state-2 bills
    ''' whose ReckonTime falls on the server day, and C is state-9 bills. Each UNION branch fills
    ''' one column with zeros in the others, and the outer SUMs fold them into one row.
    ''' </summary>
    Private Sub RefreshTotleBillCount()
        On Error GoTo err_

        Dim intCountA As Integer = 0
        Dim intCountB As Integer = 0
        Dim intCountC As Integer = 0

        ' UNION would merge identical rows, but two branch rows can only match when both are all
        ' zeros, so the sums are unaffected.
        sqlstr = "SELECT SUM(BCountA)AS BCountA,SUM(BCountB)AS BCountB,SUM(BCountC)AS BCountC FROM("
        sqlstr = sqlstr & "SELECT Count(Bill_No)AS BCountA,0 AS BCountB,0 AS BCountC FROM TCP_Bill_Inform WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And BillState=1"
        sqlstr = sqlstr & " UNION SELECT 0 AS BCountA,Count(Bill_No)AS BCountB,0 AS BCountC FROM TCP_Bill_Inform WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' The window runs from 'yyyy-MM-dd' to 'yyyy-MM-dd 23:59:59' as string bounds on the
        ' server date, compared against ReckonTime by the database.
        sqlstr = sqlstr & " And ReckonTime>='" & m_datServerTime.ToString("yyyy-MM-dd") & "' And ReckonTime<='" & m_datServerTime.ToString("yyyy-MM-dd") & " 23:59:59' And BillState=2"
        sqlstr = sqlstr & " UNION SELECT 0 AS BCountA,0 AS BCountB,Count(Bill_No)AS BCountC FROM TCP_Bill_Inform WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And BillState=9) t"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        ' If no data set comes back, the badges are set to 0. If an error is raised instead, err_
        ' skips them and they keep their old values.
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BCountA")) = False Then
                        intCountA = mds.Tables(0).Rows(0).Item("BCountA")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BCountB")) = False Then
                        intCountB = mds.Tables(0).Rows(0).Item("BCountB")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BCountC")) = False Then
                        intCountC = mds.Tables(0).Rows(0).Item("BCountC")
                    End If
                End If
            End If
        End If

        ButtomMA1.RefreshNumText(intCountA)
        ButtomMA2.RefreshNumText(intCountB)
        ButtomMA3.RefreshNumText(intCountC)
        ' The unsettled tab badge reuses count A (state 1), the same number shown on the table
        ' tab.
        ButtomMA4.RefreshNumText(intCountA)
        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
