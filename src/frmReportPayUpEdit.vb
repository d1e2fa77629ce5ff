''' <summary>
''' Shows one pay-up record, its start and end times and its amounts under nine payment types, and
''' either submits it as a new record or lets a permitted user mark an existing one as checked. The
''' caller fills the public fields and then shows the form, because Load reads them to choose
''' between the new-record and the existing-record layout and to fill the labels. In new mode a
''' countdown disables confirmation when it runs out. Confirming first checks the total against the
''' unsettled payment details and then runs the save procedure. m_blnUpdateFlag tells the caller
''' whether a save or check succeeded.
''' </summary>
Public Class frmReportPayUpEdit
    ''' <summary>
    ''' Set True only after the save or the check update succeeds, just before the form closes, so
    ''' the caller can tell whether to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strListNo As String
    ''' <summary>
    ''' Selects the layout in Load: True means a new submission with a countdown and confirm
    ''' enabled, False means viewing a stored record with an optional check button.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    Public m_strUserName As String
    Public m_datStartTime As Date
    Public m_datEndTime As Date
    ''' <summary>
    ''' The nine amount fields are summed in the same order in Load to fill LabelVA, and that label
    ''' text is what JudgePayUpSameList compares against the detail total.
    ''' </summary>
    Public m_fltCashVal As Double
    Public m_fltCreditVal As Double
    Public m_fltVIPVal As Double
    Public m_fltHangVal As Double
    Public m_fltTicketVal As Double
    Public m_fltAliPayVal As Double
    Public m_fltWeiXinVal As Double
    Public m_fltBarCodeVal As Double
    Public m_fltOtherVal As Double
    Public m_blnCheckFlag As Boolean
    Public m_datCheckTime As Date
    Public m_strCheckMan As String
    Public m_strRemarks As String
    ''' <summary>
    ''' Ticks left before confirming is disabled; with 10, the label counts down to 0 and the
    ''' eleventh tick disables Button1.
    ''' </summary>
    Private m_intLeaveTimes As Integer = 10
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_trap
        ' A tick that finds the counter already at 0 falls through and stops the timer, so the
        ' disabling happens only once.
        If m_intLeaveTimes > 0 Then
            m_intLeaveTimes -= 1
            Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString()) & " 秒"
            Exit Sub
        End If
        Timer1.Enabled = False
        Button1.Enabled = False
        Label13.Enabled = False
GoTo exit_here
err_trap:
        Err.Clear()
exit_here:
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_trap
        '先判断是否已经添加了重复的交款
        If Not JudgePayUpSameList() Then Exit Sub
        ' The procedure arguments are positional: department list number (unquoted), user name
        ' with quotes doubled, start and end times, the nine amounts in field order, and then the
        ' remarks text.
        sqlstr = "EXECUTE TCP_SavePayUpList " & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr &= "','" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "',"
        sqlstr &= Trim(m_fltCashVal.ToString()) & "," & Trim(m_fltCreditVal.ToString()) & "," & Trim(m_fltVIPVal.ToString()) & ","
        sqlstr &= Trim(m_fltHangVal.ToString()) & "," & Trim(m_fltTicketVal.ToString()) & "," & Trim(m_fltAliPayVal.ToString()) & ","
        sqlstr &= Trim(m_fltWeiXinVal.ToString()) & "," & Trim(m_fltBarCodeVal.ToString()) & "," & Trim(m_fltOtherVal.ToString()) & ",'" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        ' On success the action is logged, the update flag is set and the form closes. On failure
        ' the form stays open so the user can retry while Button1 is still enabled.
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("交款确认,营业日:" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "至" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss"))
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("提交交款确认失败！", MsgBoxStyle.Exclamation, "提示")
        End If
GoTo exit_here
' Any runtime error is cleared and ignored, leaving the form open with no message.
err_trap:
        Err.Clear()
exit_here:
    End Sub
    ''' <summary>
    ''' 判断是否已经添加了相同的交款信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Function JudgePayUpSameList() As Boolean
        On Error GoTo err_trap
        Dim dblSumPayForVal As Double, dblPayUpVal As Double
        dblSumPayForVal = 0
        sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor FROM ("
        ' The first branch sums bill payments for bills with BillState 2 that have no pay-up list
        ' yet (PUListNo 0 or NULL), grouped by reckoner and payment type. Only the end time bounds
        ' the rows; the start time is not used here.
        sqlstr &= "SELECT b.ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2 And (b.PUListNo=0 OR b.PUListNo IS NULL)"
        sqlstr &= " And b.ReckonTime<='" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr &= " Group By b.ReckonMan,a.PayForType"
        ' The second branch adds booking payments not yet on a pay-up list, bounded by TradeTime.
        ' The outer SUM then totals both grouped sets into one figure.
        sqlstr &= " UNION ALL SELECT a.TradeMan AS ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor FROM TCP_Book_PayFor a,TCP_Book_Bill b WHERE a.BListNo=b.ListNo And (a.PUListNo=0 Or a.PUListNo IS NULL)"
        sqlstr &= " And a.TradeTime<='" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "' And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr &= " Group By a.TradeMan,a.PayForType) t"
        ' mds is a shared dataset and is cleared before it is replaced, and cleared again after
        ' reading.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ' A NULL sum, which occurs when no rows match, leaves the detail total at 0.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumPayFor")) Then
                    dblSumPayForVal = CType(mds.Tables(0).Rows(0).Item("SumPayFor"), Double)
                End If
            End If
            mds.Clear()
        End If
        '判断交款是否和累计明细金额是否一致
        dblPayUpVal = main_ParamList.StringToDouble(LabelVA.Text)
        ' Exact comparison of doubles. For example, cash 100 and AliPay 50 give a label total of
        ' 150; a detail total of 150 passes, but 149.5 shows both figures and returns False.
        If dblPayUpVal <> dblSumPayForVal Then
            MsgBox("交款金额和交款明细不一致，请重新提交交款！" & vbCrLf & vbCrLf & "交款金额：" & Trim(dblPayUpVal.ToString) & vbCrLf & "明细金额：" & Trim(dblSumPayForVal.ToString), MsgBoxStyle.Exclamation, "交款验证——提示")
            Exit Function
        End If
        JudgePayUpSameList = True
        Exit Function
err_trap:
        Err.Clear()
    End Function
    Private Sub frmReportPayUpEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' After the countdown disables Button1, F1 does nothing, so keyboard confirmation
            ' follows the same time limit as the button.
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmReportPayUpEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_trap
        ' Every display label is blanked first so no text from the designer survives in either
        ' mode.
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelV1.Text = ""
        LabelV2.Text = ""
        LabelV3.Text = ""
        LabelV4.Text = ""
        LabelV5.Text = ""
        LabelV6.Text = ""
        LabelV7.Text = ""
        LabelV8.Text = ""
        LabelV9.Text = ""
        LabelVA.Text = ""
        If m_blnIsNewFlag Then
            LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            ' In new mode the operator shown is the current user, because that is the name Button1
            ' sends when saving.
            LabelT4.Text = Trim(main_ParamList.m_strUserName)
            LabelT6.Text = ""
            LabelT7.Text = ""
            LabelV1.Text = Trim(m_fltCashVal.ToString())
            LabelV2.Text = Trim(m_fltCreditVal.ToString())
            LabelV3.Text = Trim(m_fltVIPVal.ToString())
            LabelV4.Text = Trim(m_fltHangVal.ToString())
            LabelV5.Text = Trim(m_fltTicketVal.ToString())
            LabelV6.Text = Trim(m_fltAliPayVal.ToString())
            LabelV7.Text = Trim(m_fltWeiXinVal.ToString())
            LabelV8.Text = Trim(m_fltBarCodeVal.ToString())
            LabelV9.Text = Trim(m_fltOtherVal.ToString())
            LabelVA.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltAliPayVal + m_fltWeiXinVal + m_fltBarCodeVal + m_fltOtherVal).ToString())
            Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString()) & " 秒"
            Timer1.Enabled = True
            Label13.Visible = True
            ' The check button is hidden for new records, since there is no stored ListNo to
            ' update yet.
            Button3.Visible = False
            Button1.Enabled = True
        Else
            Timer1.Enabled = False
            Label13.Visible = False
            Button1.Enabled = False
            ' Checking is offered only once. It is disabled when the record is already checked,
            ' and it is visible only when GetUserLimits returns True for "men_bar1207".
            If Not m_blnCheckFlag Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If
            If GetUserLimits("men_bar1207") Then
                Button3.Visible = True
            Else
                Button3.Visible = False
            End If
            LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT4.Text = Trim(m_strUserName)
            ' A check time whose year is 1900 is shown blank instead of as a date.
            If m_datCheckTime.Year = 1900 Then
                LabelT6.Text = ""
            Else
                LabelT6.Text = m_datCheckTime.ToString("yyyy-MM-dd HH:mm:ss")
            End If
            LabelT7.Text = Trim(m_strCheckMan)
            LabelV1.Text = Trim(m_fltCashVal.ToString())
            LabelV2.Text = Trim(m_fltCreditVal.ToString())
            LabelV3.Text = Trim(m_fltVIPVal.ToString())
            LabelV4.Text = Trim(m_fltHangVal.ToString())
            LabelV5.Text = Trim(m_fltTicketVal.ToString())
            LabelV6.Text = Trim(m_fltAliPayVal.ToString())
            LabelV7.Text = Trim(m_fltWeiXinVal.ToString())
            LabelV8.Text = Trim(m_fltBarCodeVal.ToString())
            LabelV9.Text = Trim(m_fltOtherVal.ToString())
            LabelVA.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltAliPayVal + m_fltWeiXinVal + m_fltBarCodeVal + m_fltOtherVal).ToString())
            TextBox1.Text = Trim(m_strRemarks)
        End If
GoTo exit_here
err_trap:
        Err.Clear()
exit_here:
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_trap
        ' These guards repeat the Load conditions, so the update cannot run for a new record or an
        ' already-checked one.
        If m_blnIsNewFlag Then Exit Sub
        If Not Button3.Enabled Then Exit Sub
        If MsgBox("确实要审核本次交款记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "审核——提示") = MsgBoxResult.Yes Then
            ' CheckTime comes from the database server's GETDATE(), not the client clock. ListNo
            ' is inserted unquoted from m_strListNo.
            sqlstr = "UPDATE TCP_PayUp_List SET CheckFlag=1,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo)
            ' If the update fails, no message is shown and the form stays open.
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
GoTo exit_here
err_trap:
        Err.Clear()
exit_here:
    End Sub
End Class
