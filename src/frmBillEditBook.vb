''' <summary>
''' A dialog for viewing and editing one booking bill, the bill whose number the caller puts in
''' m_strBillNo before showing the form. On load it fills the service-staff combo, reads the bill
''' header into labels and inputs, and enables the save, receive and cancel buttons only when the
''' stored bill state is 0. Save writes the edited fields back with an UPDATE. Receive and cancel
''' each run TCP_SaveBookBillDo with a different action code, and cancel first refuses if the bill
''' has any payment or item totals. All queries share the module-level sqlstr and mds, and each
''' successful action sets the public flags and closes the form so the caller can tell what
''' happened.
''' </summary>
Public Class frmBillEditBook
    ''' <summary>
    ''' Set to True after any successful save, receive or cancel and reset to False on load, so the
    ''' caller should read it only after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set by receive and cancel but not by a plain save, which lets the caller tell a state change
    ''' from a field edit.
    ''' </summary>
    Public m_blnCheckInFlag As Boolean
    ''' <summary>
    ''' Must be assigned before the form loads, because the header query and every button's SQL
    ''' filter on it.
    ''' </summary>
    Public m_strBillNo As String '=订单号

    ''' <summary>
    ''' Starts at 1 and is replaced by the stored BillState. If no row is found or the state is
    ''' null, it stays 1 and every edit button stays disabled.
    ''' </summary>
    Private m_intBillState As Integer

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA4.Click
        Me.Close()
    End Sub

    Private Sub frmBillEditBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during load is cleared silently, so the form still opens showing whatever
        ' fields were filled before the failure.
        On Error GoTo L0

        ' The combo is filled first so InitBillInform can select the stored server name in it.
        LoadServerManCombox(ComboBox1, True)

        Call InitBillInform()
        ' Must run after InitBillInform, because it reads the m_intBillState value that
        ' InitBillInform sets.
        Call RefreshCommand()

        m_blnUpdateFlag = False
        m_blnCheckInFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '初始化表头信息
    Private Sub InitBillInform()
        On Error GoTo L0

        Dim tmpDateTime As Date

        m_intBillState = 1

        ' These defaults remain visible when no row matches the bill number.
        LabelB1.Text = "No."
        LabelB2.Text = "班次："
        LabelB3.Text = "开单："
        LabelB4.Text = ""
        LabelB7.Text = "经办：" + Trim(main_ParamList.m_strUserName)
        DateTimePicker1.Value = Now
        IntegerInput1.Value = 1

        TextBoxA1.Text = ""
        TextBoxA4.Text = ""
        sqlstr = "SELECT Bill_No,TradeTime,TradeMan,RunName,TableNo,ManCount,CustomName,Remarks,FastModle,BillState,ServerMan,WillComTime FROM TCP_Bill_Inform WHERE Bill_No='" + Replace(Trim(m_strBillNo), "'", "''") + "'"
        ' mds is shared, so it is emptied before being reassigned with the new result.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Bill_No")) Then
                    LabelB1.Text = "No." & mds.Tables(0).Rows(0)("Bill_No")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("RunName")) Then
                    LabelB2.Text = "班次：" & mds.Tables(0).Rows(0)("RunName")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                    tmpDateTime = mds.Tables(0).Rows(0)("TradeTime")
                    LabelB3.Text = "开单：" + tmpDateTime.ToString("yyyy-MM-dd HH:mm")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("TableNo")) Then
                    LabelB4.Text = mds.Tables(0).Rows(0)("TableNo")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then
                    LabelB7.Text = "经办：" & mds.Tables(0).Rows(0)("TradeMan")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ManCount")) Then
                    IntegerInput1.Value = mds.Tables(0).Rows(0)("ManCount")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("CustomName")) Then
                    TextBoxA1.Text = mds.Tables(0).Rows(0)("CustomName")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                    TextBoxA4.Text = mds.Tables(0).Rows(0)("Remarks")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then
                    m_intBillState = mds.Tables(0).Rows(0)("BillState")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ServerMan")) Then
                    ' Text is assigned again afterwards with the untrimmed stored value, so that
                    ' value is what the box finally shows.
                    DisplayComboxText(ComboBox1, Trim(mds.Tables(0).Rows(0)("ServerMan")))
                    ComboBox1.Text = mds.Tables(0).Rows(0)("ServerMan")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("WillComTime")) Then
                    DateTimePicker1.Value = mds.Tables(0).Rows(0)("WillComTime")
                End If
            End If
            ' Emptying the shared dataset keeps this bill's rows from lingering for the next
            ' query.
            mds.Clear()
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub RefreshCommand()
        On Error GoTo L0

        ' Only state 0 allows saving, receiving or cancelling.
        If m_intBillState = 0 Then
            ButtonA1.Enabled = True
            ButtonA2.Enabled = True
            ButtonA3.Enabled = True
        Else
            ButtonA1.Enabled = False
            ButtonA2.Enabled = False
            ButtonA3.Enabled = False
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA3.Click
        On Error GoTo L0

        Dim tmpSumPayVal As Double = 0
        Dim tmpSumValue As Double = 0

        ' Two single-row selects are unioned and summed into one row. For example, payments of 50
        ' and no items give SumPayVal 50 and SumValue 0. If neither table has rows, both sums are
        ' null and the IsDBNull checks keep the totals at 0.
        sqlstr = "SELECT SUM(SumPayVal)AS SumPayVal,SUM(SumValue)AS SumValue FROM ("
        sqlstr += " SELECT Sum(PayForVal)AS SumPayVal,0 AS SumValue FROM TCP_Bill_PayFor Where Bill_No='" + Replace(m_strBillNo, "'", "''") + "'"
        sqlstr += " UNION SELECT 0 AS SumPayVal,Sum(ItemValue)AS SumValue FROM TCP_Bill_Item Where Bill_No= '" + Replace(m_strBillNo, "'", "''") + "')t"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then
                    tmpSumPayVal = mds.Tables(0).Rows(0)("SumPayVal")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                    tmpSumValue = mds.Tables(0).Rows(0)("SumValue")
                End If
            End If
            mds.Clear()
        End If

        ' Any nonzero total blocks cancelling, including a negative one. The message then shows
        ' both totals.
        If tmpSumPayVal <> 0 Or tmpSumValue <> 0 Then
            MsgBox("该单据存在账目信息，不能取消！" + vbCrLf + "付款金额：" + Trim(tmpSumPayVal.ToString) + vbCrLf + "消费金额：" + Trim(tmpSumValue.ToString), MsgBoxStyle.Information, "提示")
            Exit Sub
        End If


        If MsgBox("确实要取消该预订信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' Action code 2 is sent with the operator name and the currently selected run name.
            sqlstr = "EXECUTE TCP_SaveBookBillDo '" + Replace(m_strBillNo, "'", "''") + "',2,'" + Replace(Trim(main_ParamList.m_strUserName), "'", "''") + "','" + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelRunsName), "'", "''") + "'"
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                m_blnCheckInFlag = True
                Me.Close()
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        On Error GoTo L0

        If MsgBox("确实要将该预订信息接待吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' Same call as cancel except for action code 1.
            sqlstr = "EXECUTE TCP_SaveBookBillDo '" + Replace(m_strBillNo, "'", "''") + "',1,'" + Replace(Trim(main_ParamList.m_strUserName), "'", "''") + "','" + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelRunsName), "'", "''") + "'"
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                m_blnCheckInFlag = True
                Me.Close()
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo L0

        Dim tmpManCount As Integer = IntegerInput1.Value

        sqlstr = "UPDATE TCP_Bill_Inform Set ManCount=" + Trim(tmpManCount.ToString) + ",CustomName='" + Replace(Trim(TextBoxA1.Text), "'", "''")
        ' Minutes precision only; any seconds picked are dropped.
        sqlstr += "',WillComTime='" + DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm")
        sqlstr += "',Remarks='" + Replace(Trim(TextBoxA4.Text), "'", "''") + "',ServerMan='" + Replace(Trim(ComboBox1.Text), "'", "''")
        sqlstr += "' Where Bill_No='" + Replace(m_strBillNo, "'", "''") + "'"

        ' On success the toast shows for 1000 ms before closing. m_blnCheckInFlag stays False
        ' here.
        If RunCommSql(sqlstr, True, False, False) Then
            ShowTostMessage(Me, "保存数据成功！", 1000, True)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
