' Presents a settings dialog that loads values from main_ParamList into its controls, lets the
' user edit them, and writes them back through SaveSysConfig. That save updates main_ParamList,
' persists changed business options with SaveTRConfigItemToDB, and then stores the rest with
' SaveParamInfor. A grid of table states is filled from TCP_Table_State. Each state's color is
' shown in its row header and can be changed through ColorPickerDropDown1, which writes straight
' to the database. Permission checks run in Load and gate the buttons that clear department data
' and set the version number, while other buttons run stored procedures on the selected
' department.
Imports DevComponents.DotNetBar

Public Class frmConfig
    ''' <summary>
    ''' Set to True only after the F1/save button's SaveSysConfig call succeeds; the save-all and
    ''' reset buttons close the form without setting it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Grid row whose state color the picker edits; 99 means no row yet, which falls outside the 0
    ''' to 9 range the color handler accepts.
    ''' </summary>
    Dim m_intSelRowIndex As Integer
    ''' <summary>
    ''' True while RowEnter pushes a row's color into the picker, so the picker's change event does
    ''' not write that color back to the database.
    ''' </summary>
    Dim m_blnIsAutoRefresh As Boolean
    ''' <summary>
    ''' Set when a state color was written to TCP_Table_State successfully; it is public so the
    ''' change can be seen after the form closes.
    ''' </summary>
    Public m_blnColorUpdate As Boolean = False

    ''' <summary>
    ''' F1 saves and Escape closes, each only when its button is enabled, so permission or state
    ''' rules on the buttons also apply to the keys.
    ''' </summary>
    Private Sub frmConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ButtonX1.Enabled = True Then
                ButtonX1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If ButtonX2.Enabled = True Then
                ButtonX2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' 99 keeps color changes from touching the grid until the user enters a row, because the
        ' color handler only accepts indexes 0 to 9.
        m_intSelRowIndex = 99
        '根据权限管理设置部分控件是否可见
        If GetUserLimits("men_bar1157") Then
            ' Both data-clearing buttons depend on the same permission.
            ButtonX6.Enabled = True
            ButtonS1.Enabled = True
        Else
            ButtonX6.Enabled = False
            ButtonS1.Enabled = False
        End If
        If GetUserLimits("men_bar1111") Then
            ' The version-number button and SuperTabControlPanel5 are gated together by a second
            ' permission.
            ButtonX4.Enabled = True
            SuperTabControlPanel5.Enabled = True
        Else
            ButtonX4.Enabled = False
            SuperTabControlPanel5.Enabled = False
        End If
        '-------------------------------------------
        Call InitControl()
        Call InitGridView()
        m_blnUpdateFlag = False
        ' The selected department name goes into the caption so the user can see which department
        ' ButtonS1 will clear.
        ButtonS1.Text = "清空 " + main_ParamList.m_SelDepartName.m_strSelDepartName + " 库存营业数据"
    End Sub


    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
    '保存所有参数值
        On Error GoTo Err_
        ' False saves only the items that changed; the form stays open if saving fails so the
        ' error message can be acted on.
        If SaveSysConfig(False) Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub



    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo Err_
        ' Copies the selected tab's caption into the heading label; errors such as a null
        ' SelectedTab are ignored.
        Label1.Text = SuperTabControl1.SelectedTab.Text
        Label1.Refresh()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub InitControl()
        On Error GoTo Err_
        '初始化其他参数
        IPManCard1.Items.Add("")
        ' The list starts with an empty entry so "no reader type" can be selected; Text is set
        ' after the items are added so a stored value matching an item is shown as that item.
        IPManCard1.Items.Add("新中新116D")
        IPManCard1.Items.Add("神思SS628")
        IPManCard1.Items.Add("神思S002U")
        IPManCard1.Items.Add("华旭二代证")
        IPManCard1.Items.Add("华视CVR100UD")
        IPManCard1.Items.Add("普天二代证")
        IPManCard1.Items.Add("精轮二代证")
        IPManCard1.Text = Trim(main_ParamList.m_strManIDCardType)
        '-------------------------------------------
        IPManCard2.Items.Add("0")
        IPManCard2.Items.Add("1")
        IPManCard2.Items.Add("2")
        IPManCard2.Items.Add("3")
        IPManCard2.Items.Add("4")
        IPManCard2.Items.Add("5")
        IPManCard2.Items.Add("6")
        IPManCard2.Items.Add("7")
        IPManCard2.Items.Add("8")
        IPManCard2.Items.Add("9")
        ' Offers small port numbers 0 to 9 and the range 1001 to 1018.
        IPManCard2.Items.Add("1001")
        IPManCard2.Items.Add("1002")
        IPManCard2.Items.Add("1003")
        IPManCard2.Items.Add("1004")
        IPManCard2.Items.Add("1005")
        IPManCard2.Items.Add("1006")
        IPManCard2.Items.Add("1007")
        IPManCard2.Items.Add("1008")
        IPManCard2.Items.Add("1009")
        IPManCard2.Items.Add("1010")
        IPManCard2.Items.Add("1011")
        IPManCard2.Items.Add("1012")
        IPManCard2.Items.Add("1013")
        IPManCard2.Items.Add("1014")
        IPManCard2.Items.Add("1015")
        IPManCard2.Items.Add("1016")
        IPManCard2.Items.Add("1017")
        IPManCard2.Items.Add("1018")
        ' The stored port number is appended so it can still be picked when it isn't one of the
        ' fixed values.
        IPManCard2.Items.Add(Trim(main_ParamList.m_lngManIDPortNo.ToString))
        IPManCard2.Text = Trim(main_ParamList.m_lngManIDPortNo.ToString)
        ' Refreshes the local chain name from the database before it is shown, so the label shows
        ' the current name, not a cached one.
        main_ParamList.m_strLocalChainName = main_ParamList.GetChainNameFromDB(main_ParamList.m_strLocalChainNo)
        '初始化及服务参数
        IPServer1.Text = "分店名称: " + Trim(main_ParamList.m_strLocalChainNo) + "|" + Trim(main_ParamList.m_strLocalChainName)
        IPServer2.Text = "服务器IP: " + Trim(main_ParamList.m_strLocalServerName)
        Dim strURL As String = webGXIFService.Endpoint.Address.ToString
        Dim intPos As Integer
        intPos = InStr(strURL, ":59881")
        If intPos > 0 Then
            strURL = Mid(strURL, 1, intPos - 1)
        End If
        IPServer3.Text = "服务地址: " + strURL

        If main_ParamList.m_intDataSourceType = 1 Then
            IPServer4.Text = "连接方式: 远程服务器方式"
        Else
            IPServer4.Text = "连接方式: 本地数据库方式"
        End If
        '-------------------------------------------
        IPServer5.Text = "当前部门: " + Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
        '初始话营业参数部分
        CheckBoxA2.Checked = main_ParamList.m_blnStockBillCanNoOrderNo
        CheckBoxA1.Checked = main_ParamList.m_blnPayOtherReSetUserNo
        ' Maps the stored scan type to a radio button: 1 selects CheckR2, 2 selects CheckR3, and
        ' any other value selects CheckR1. SaveSysConfig maps the buttons back the same way.
        Select Case main_ParamList.m_intTelScanType
            Case 1
                CheckR2.Checked = True
            Case 2
                CheckR3.Checked = True
            Case Else
                CheckR1.Checked = True
        End Select
        CheckBox1.Checked = main_ParamList.m_blnExitAppShowMsg
        ' Card types 0 to 5 map to RButton1 through RButton6; an out-of-range value falls back to
        ' RButton1.
        Select Case main_ParamList.m_intVIPCardType
            Case 0 : RButton1.Checked = True
            Case 1 : RButton2.Checked = True
            Case 2 : RButton3.Checked = True
            Case 3 : RButton4.Checked = True
            Case 4 : RButton5.Checked = True
            Case 5 : RButton6.Checked = True
            Case Else : RButton1.Checked = True
        End Select
        IPLock1.Text = Trim(main_ParamList.m_strLockServerName)
        IPLock2.Text = Trim(main_ParamList.m_strLockUserName)
        IPLock3.Text = Trim(main_ParamList.m_strLockUserPswd)
        IPLock4.Text = Trim(main_ParamList.m_strLockRoomBuild)
        IPLock5.Text = Trim(main_ParamList.m_strLockType)
        IPLock6.Text = Trim(main_ParamList.m_strLockComPortNo)
        IPLock7.Text = Trim(main_ParamList.m_strLockBaudRate)
        IPLockCheck1.Checked = main_ParamList.m_blnLockHaveUsed
        TextBoxD1.Text = Trim(main_ParamList.m_strWeiXinPayUrl)
        TextBoxRT1.Text = Trim(main_ParamList.m_lngTableStateViewSuitHeight.ToString)
        TextBoxRT2.Text = Trim(main_ParamList.m_lngTableStateViewSuitWidth.ToString)
        If main_ParamList.m_blnCanMaxMinForm Then
            CheckBoxA3.Checked = True
        Else
            CheckBoxA3.Checked = False
        End If
        If main_ParamList.m_blnUsedReportCalcFlag Then
            CheckBoxA4.Checked = True
        Else
            CheckBoxA4.Checked = False
        End If
        ' Only slot 2 of the report-check flag array is edited by this form.
        If main_ParamList.m_blnReportCheckFlag(2) Then
            CheckBoxA5.Checked = True
        Else
            CheckBoxA5.Checked = False
        End If
        CheckRD2.Checked = main_ParamList.m_blnPrinterDefPagSize
        If main_ParamList.m_blnLoginCanSelUserFlag Then
            CheckBoxA6.Checked = True
        Else
            CheckBoxA6.Checked = False
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Function SaveSysConfig(ByVal p_blnAllItem As Boolean) As Boolean
        ' The result stays False unless every step reaches the end, so an error partway through
        ' tells callers not to close the form.
        SaveSysConfig = False
        On Error GoTo Err_
        '保存所有参数值
        ProgressBar1.Maximum = 100
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        '设置主机连接方式
        If CheckR2.Checked Then
            main_ParamList.m_intTelScanType = 1
        ElseIf CheckR3.Checked Then
            main_ParamList.m_intTelScanType = 2
        Else
            main_ParamList.m_intTelScanType = 0
        End If
        '设置集线器参数
        main_ParamList.m_strLockServerName = Trim(IPLock1.Text)
        main_ParamList.m_strLockUserName = Trim(IPLock2.Text)
        main_ParamList.m_strLockUserPswd = Trim(IPLock3.Text)
        main_ParamList.m_strLockRoomBuild = Trim(IPLock4.Text)
        main_ParamList.m_strLockType = Trim(IPLock5.Text)
        main_ParamList.m_strLockComPortNo = Trim(IPLock6.Text)
        main_ParamList.m_strLockBaudRate = Trim(IPLock7.Text)
        main_ParamList.m_blnLockHaveUsed = IPLockCheck1.Checked
        main_ParamList.m_strManIDCardType = Trim(IPManCard1.Text)
        ' Port and view-size text go through StringToLong rather than CLng, so the form itself
        ' does no format check on these boxes.
        main_ParamList.m_lngManIDPortNo = main_ParamList.StringToLong(IPManCard2.Text)
        main_ParamList.m_lngTableStateViewSuitHeight = main_ParamList.StringToLong(TextBoxRT1.Text)
        main_ParamList.m_lngTableStateViewSuitWidth = main_ParamList.StringToLong(TextBoxRT2.Text)
        ' Height and width below 10 are replaced with defaults. For example, a height typed as "5"
        ' (or one that converts to 0) is saved as 86, and such a width is saved as 98.
        If main_ParamList.m_lngTableStateViewSuitHeight < 10 Then
            main_ParamList.m_lngTableStateViewSuitHeight = 86
        End If
        If main_ParamList.m_lngTableStateViewSuitWidth < 10 Then
            main_ParamList.m_lngTableStateViewSuitWidth = 98
        End If
        '设置营业参数
        If main_ParamList.m_blnPayOtherReSetUserNo <> CheckBoxA1.Checked Or p_blnAllItem Then
            main_ParamList.m_blnPayOtherReSetUserNo = CheckBoxA1.Checked
            If main_ParamList.m_blnPayOtherReSetUserNo Then
                ' Boolean options are stored in the database as "1" or "0" text under their TCP:
                ' item name.
                main_ParamList.SaveTRConfigItemToDB("TCP:交班自动切换工号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("TCP:交班自动切换工号", "0")
            End If
        End If
        ' The progress bar moves one step per database-backed item and is capped at Maximum so the
        ' assignment cannot go out of range.
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + 1
        End If
        If main_ParamList.m_blnStockBillCanNoOrderNo <> CheckBoxA2.Checked Or p_blnAllItem Then
            main_ParamList.m_blnStockBillCanNoOrderNo = CheckBoxA2.Checked
            If main_ParamList.m_blnStockBillCanNoOrderNo Then
                main_ParamList.SaveTRConfigItemToDB("TCP:库存单据允许无原始单号", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("TCP:库存单据允许无原始单号", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + 1
        End If
        ' The URL is compared and stored untrimmed, unlike most other text fields on this form.
        If main_ParamList.m_strWeiXinPayUrl <> TextBoxD1.Text Or p_blnAllItem Then
            main_ParamList.m_strWeiXinPayUrl = TextBoxD1.Text
            main_ParamList.SaveTRConfigItemToDB("TCP:微信应用RUL", main_ParamList.m_strWeiXinPayUrl)
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + 1
        End If
        If main_ParamList.m_blnUsedReportCalcFlag <> CheckBoxA4.Checked Or p_blnAllItem Then
            main_ParamList.m_blnUsedReportCalcFlag = CheckBoxA4.Checked
            If main_ParamList.m_blnUsedReportCalcFlag Then
                main_ParamList.SaveTRConfigItemToDB("TCP:是否启用统计计算模式", "1")
            Else
                main_ParamList.SaveTRConfigItemToDB("TCP:是否启用统计计算模式", "0")
            End If
        End If
        If ProgressBar1.Value < ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Value + 1
        End If
        ' These options are only put into main_ParamList here; they reach storage through
        ' SaveParamInfor below.
        main_ParamList.m_blnPrinterDefPagSize = CheckRD2.Checked
        main_ParamList.m_blnExitAppShowMsg = CheckBox1.Checked
        If CheckBoxA3.Checked Then
            main_ParamList.m_blnCanMaxMinForm = True
        Else
            main_ParamList.m_blnCanMaxMinForm = False
        End If
        If CheckBoxA5.Checked Then
            main_ParamList.m_blnReportCheckFlag(2) = True
        Else
            main_ParamList.m_blnReportCheckFlag(2) = False
        End If
        If CheckBoxA6.Checked Then
            main_ParamList.m_blnLoginCanSelUserFlag = True
        Else
            main_ParamList.m_blnLoginCanSelUserFlag = False
        End If
        ' Must run after m_blnLoginCanSelUserFlag is assigned above, because it reads the flag to
        ' choose the SQL.
        SaveLoginNoShowUser()
        ' Runs last, after all fields of main_ParamList are updated, so the whole parameter set is
        ' saved at once.
        main_ParamList.SaveParamInfor(False)
        SaveSysConfig = True
        Exit Function
Err_:
        ' Any failure shows the error text and leaves the result False; settings already assigned
        ' to main_ParamList before the failure are not rolled back.
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Function

    Private Sub SaveLoginNoShowUser()
        On Error GoTo Err_
        If main_ParamList.m_blnLoginCanSelUserFlag Then
            ' NoShowUser is the inverse of the flag: allowing user selection writes 0, otherwise
            ' 1. Single quotes in the chain number are doubled so it stays inside the SQL string
            ' literal.
            sqlstr = "UPDATE Chain_Infor SET NoShowUser=0 WHERE Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        Else
            sqlstr = "UPDATE Chain_Infor SET NoShowUser=1 WHERE Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        End If
        ' Its outcome is not checked, and an error only clears Err, so the settings save continues
        ' either way.
        RunCommSql(sqlstr, True, False, False)
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub InitGridView()
        On Error GoTo Err_
        Dim intCount, intRowIndex As Integer
        Dim strValue As String
        Dim pStateColor As System.Drawing.Color
        sqlstr = "SELECT State_Name,State_Color,Remarks FROM TCP_Table_State Order By ListNo ASC"
        ' mds and sqlstr are shared variables, so leftover content is cleared before the new
        ' result set is loaded.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' Adds all rows in one call and then fills them by index, so grid row i
                    ' matches result row i in ListNo order.
                    DataGridView1.Rows.Add(intCount)
                    For intRowIndex = 0 To intCount - 1
                        ' Null database values become empty strings so Trim and the cell
                        ' assignment don't fail.
                        If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("State_Name")) Then
                            DataGridView1.Rows(intRowIndex).Cells(0).Value = Trim(mds.Tables(0).Rows(intRowIndex).Item("State_Name"))
                        Else
                            DataGridView1.Rows(intRowIndex).Cells(0).Value = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("State_Color")) Then
                            strValue = Trim(mds.Tables(0).Rows(intRowIndex).Item("State_Color"))
                        Else
                            strValue = ""
                        End If
                        ' The color is worked out before the remarks are read and is then applied
                        ' to the row header, not to a data cell.
                        pStateColor = StringToColor(strValue)
                        If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("Remarks")) Then
                            DataGridView1.Rows(intRowIndex).Cells(1).Value = Trim(mds.Tables(0).Rows(intRowIndex).Item("Remarks"))
                        Else
                            DataGridView1.Rows(intRowIndex).Cells(1).Value = ""
                        End If
                        DataGridView1.Rows(intRowIndex).HeaderCell.Style.BackColor = pStateColor
                    Next
                End If
            End If
            ' Clears the shared data set after use so the rows are not kept until the next query.
            mds.Clear()
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads a color stored as a signed ARGB integer in text, the same form the picker handler
    ''' writes with ToArgb. Empty text or text that CInt cannot convert gives Linen, through the
    ''' error path.
    ''' </summary>
    Private Function StringToColor(ByVal p_strColor As String) As System.Drawing.Color
        On Error GoTo Err_
        Dim pStateColor As System.Drawing.Color = System.Drawing.Color.Linen
        If p_strColor.Length > 0 Then
            StringToColor = System.Drawing.Color.FromArgb(CInt(p_strColor))
        Else
            StringToColor = pStateColor
        End If
        Exit Function
Err_:
        Err.Clear()
        StringToColor = pStateColor
    End Function


    Private Sub ColorPickerDropDown1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.Click
        ' A click opens the full color dialog rather than only the drop-down palette.
        ColorPickerDropDown1.DisplayMoreColorsDialog()
    End Sub

    Private Sub ColorPickerDropDown1_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.SelectedColorChanged
        On Error GoTo Err_
        ' Skips changes made in code by RowEnter, so entering a row doesn't rewrite its color in
        ' the database.
        If m_blnIsAutoRefresh Then
            Exit Sub
        End If
        ' Only row indexes 0 to 9 are edited, so the initial 99 and rows beyond the tenth are
        ' ignored.
        If m_intSelRowIndex >= 0 And m_intSelRowIndex < 10 Then
            DataGridView1.Rows(m_intSelRowIndex).HeaderCell.Style.BackColor = ColorPickerDropDown1.SelectedColor
            ' The new color is saved as its ARGB integer text and matched by state name; the
            ' header color changes on screen even if the update then fails.
            sqlstr = "Update TCP_Table_State Set State_Color='" + ColorPickerDropDown1.SelectedColor.ToArgb.ToString + "' WHERE State_Name='" + Replace(Trim(DataGridView1.Rows(m_intSelRowIndex).Cells(0).Value), "'", "''") + "'"
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnColorUpdate = True
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        On Error GoTo Err_
        ' The row's current header color is read first and pushed into the picker while the guard
        ' flag is set.
        Dim pStateColor As System.Drawing.Color = DataGridView1.Rows(e.RowIndex).HeaderCell.Style.BackColor
        m_blnIsAutoRefresh = True
        ColorPickerDropDown1.SelectedColor = pStateColor
        ItemPanel1.Visible = True
        ' Places the picker panel next to the entered row assuming 23-pixel rows below a header.
        ' For example, row 0 gives Top + 21 and row 2 gives Top + 67.
        ItemPanel1.Top = DataGridView1.Top + ((e.RowIndex + 1) * 23 - 2)
        ' The selected index is set after the picker update, so the guarded change event has no
        ' effect on the row before it.
        m_intSelRowIndex = e.RowIndex
        m_blnIsAutoRefresh = False
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        '设置系统版本号
        Dim pForm As New frmSysVerNo
        ' Shown modally and disposed straight after, so nothing from that dialog is read back
        ' here.
        pForm.ShowDialog()
        pForm.Dispose()
        pForm = Nothing
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo Err_
        ' True rewrites every database-backed item whether or not it changed; m_blnUpdateFlag is
        ' left as it is.
        If SaveSysConfig(True) Then
            Me.Close()
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo Err_
        Dim blnChecked As Boolean = False
        ' A department list number of "0" or empty means no department is selected, so the clear
        ' is refused with a short message.
        If Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) = "0" Or Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) = "" Then
            ShowTostMessage(Me, "请先登录要操作的所属部门！", 2500, True)
            Exit Sub
        End If
        Dim pNormalScrPswdForm As New frmChainClearPswd
        pNormalScrPswdForm.ShowDialog()
        ' Clearing goes ahead only if the password dialog reports success through its
        ' m_blnUpdateFlag, and then only after a confirmation whose default button is No.
        If pNormalScrPswdForm.m_blnUpdateFlag Then
            blnChecked = True
        End If
        pNormalScrPswdForm.Dispose()
        pNormalScrPswdForm = Nothing
        If blnChecked = False Then
            Exit Sub
        End If
        If MsgBox("确实要清空本分店的所有营业数据吗？一旦清除将不可恢复！请谨慎使用！", vbQuestion + vbYesNo + vbDefaultButton2, "提示——谨慎使用") = vbYes Then
            '清空单位部门所有临时表、结果表数据，按日期方式清空
            sqlstr = "EXECUTE TCP_ClearTable '" + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo), "'", "''") + "',0"
            ' A log entry is written only when the command reports success.
            If RunCommSql(sqlstr, True, False, False) Then WriteUsedInform("清空部门数据:分店" + Trim(main_ParamList.m_strCurrentChainNo) + "|" + Trim(main_ParamList.m_strCurrentChainName) + ",部门:" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartName))
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo Err_
        Call VipCardLibShowPart()
        Exit Sub
Err_:
        Err.Clear()
    End Sub


    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        On Error GoTo Err_
        If MsgBox("确实要将当前日期时间相关的参数初始化为系统默认吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
            ' Deletes only TCP: items of the current chain whose stored value is exactly 16
            ' characters long, so the other TCP: items are kept.
            sqlstr = "DELETE FROM TR_Config where chain_no='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' And Item_Name Like 'TCP:%' AND len(item_value)=16"
            RunCommSql(sqlstr, True, False, False)
            '重新加载
            main_ParamList.GetTRConfigFromDB(Trim(main_ParamList.m_strCurrentChainNo))
            ' Both combo lists are cleared first because InitControl adds its items again and
            ' would otherwise duplicate them.
            IPManCard1.Items.Clear()
            IPManCard2.Items.Clear()
            InitControl()
            ' A full save writes the reloaded values back to every database-backed item, and the
            ' form closes on success.
            If SaveSysConfig(True) Then
                Me.Close()
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.Click
        On Error GoTo Err_
        ' Unlike ButtonX6, this clear needs only a confirmation, with no password step and no
        ' department check.
        If MsgBox("确实要清空当前部门 " + main_ParamList.m_SelDepartName.m_strSelDepartName + " 库存营业数据吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
            sqlstr = "EXECUTE TCP_ClearTable '" + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo), "'", "''") + "',1"
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("清空部门库存数据:分店" + Trim(main_ParamList.m_strCurrentChainNo) + "|" + Trim(main_ParamList.m_strCurrentChainName) + ",部门:" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartName))
                ShowTostMessage(Me, "清空库存数据完成！", 2000, True)
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub


    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo Err_
        ' Runs TCP_StockAutoScanItem for the selected department after confirmation, then logs the
        ' run and shows a message only if the command succeeded.
        If MsgBox("确实要执行库存项目单位和类型变更引起的账目吗吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
            sqlstr = "EXECUTE TCP_StockAutoScanItem '" + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo), "'", "''") + "'"
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("库存项目单位和类型变更引起的账目扫描:分店" + Trim(main_ParamList.m_strCurrentChainNo) + "|" + Trim(main_ParamList.m_strCurrentChainName) + ",部门:" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartName))
                ShowTostMessage(Me, "扫描完成！", 2000, True)
            End If
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub
End Class
