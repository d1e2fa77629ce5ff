' Runs the reception, main-table, cancel-undo, SMS and deposit-refund actions of the booking edit
' form, all keyed by the booking number m_strListNo. Reads go through GetDateSet into the shared
' mds dataset and writes go through RunCommSql, both built in the shared sqlstr field, so each
' step clears mds before reusing it. Reception checks run in a fixed order: main table when
' deposits exist, idle tables, bill state, same date, same shift, and only then the stored
' procedure. The two SMS buttons call SendBookSMS, then merge the sent message type into
' m_intSMSSendState, recolour the buttons and store the state in intSMS. The refund parses a
' merchant bill number out of a bracketed marker and passes it through main_payItem to
' RunPayForDoWith.
Imports DevComponents.DotNetBar

Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '=0未知 1发送预订成功短信 2发送预订取消短信 3两样都已发送

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Any runtime error jumps to ErrorHandler, which clears the error and leaves without a
        ' message, so a failed query simply ends the reception attempt.
        On Error GoTo ErrorHandler

        ' Every check and the final update run only after the user answers Yes.
        If MsgBox("确实要接待完成该预订单吗？", MsgBoxStyle.YesNo + vbQuestion, "提示") = MsgBoxResult.Yes Then

            Dim i As Integer
            Dim intPayCount As Integer
            Dim intTabCount As Integer
            Dim dtBillDate As Date
            Dim strBillRuns As String
            Dim intBillState As Integer
            Dim dtServerTime As Date

            ' Both counters start at 0, so a missing or null result reads as no main table and no
            ' deposits, which passes the first check.
            intTabCount = 0
            intPayCount = 0

            '##########################是否指定主帐台号判断##############################
            sqlstr = "SELECT SUM(TableCount)AS TableCount,SUM(PayCount)AS PayCount FROM ("
            ' The UNION returns the deposit count and the main-table count in separate rows, each
            ' with 0 in the other column, and the outer SUM folds them into one row; e.g. 2
            ' deposits and 1 main table give rows (0,2) and (1,0), summed to (1,2). UNION dropping
            ' duplicates is harmless, because the two rows can only be equal when both are (0,0).
            sqlstr = sqlstr + " SELECT 0 AS TableCount,COUNT(ListNo) AS PayCount FROM TCP_Book_PayFor Where BListNo=" & Trim(m_strListNo)
            sqlstr = sqlstr + " UNION SELECT COUNT(ListNo)AS TableCount,0 AS PayVal FROM TCP_Book_Table Where BListNo=" & Trim(m_strListNo) & " And MainFlag>0) t"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("TableCount")) Then
                            intTabCount = Trim(mds.Tables(0).Rows(0).Item("TableCount"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayCount")) Then
                            intPayCount = mds.Tables(0).Rows(0).Item("PayCount")
                        End If
                    End If
                    mds.Clear()
                End If
            End If
            ' Reception is blocked only when deposits exist and no booked table has MainFlag above
            ' 0; e.g. TableCount 0 and PayCount 1 shows the message and stops, while a booking
            ' with no deposits needs no main table.
            If intTabCount < 1 And intPayCount > 0 Then
                MsgBox("该预订单有押金信息，必须指定主账台号！", MsgBoxStyle.Exclamation, "预订接待提示")
                Exit Sub
            End If
            '##########################台号非空闲判断##############################
            Dim strTableNo As String
            Dim intTableState As Integer
            Dim strAllTable As String

            strAllTable = ""

            ' Lists this booking's tables that belong to the currently selected department and
            ' whose TableState is above 0, meaning not idle, ordered by table number.
            sqlstr = "SELECT b.TableNo,b.TableState FROM TCP_Table_Type a,TCP_Table_Inform b,TCP_Book_Table c Where b.TypeListNo=a.ListNo And a.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            sqlstr = sqlstr + " And b.TableNo=c.TableNo And c.BListNo=" & Trim(m_strListNo) & " And b.TableState>0 Order By b.TableNo ASC"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        For i = 0 To mds.Tables(0).Rows.Count - 1
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TableNo")) Then
                                strTableNo = Trim(mds.Tables(0).Rows(i).Item("TableNo"))
                            Else
                                strTableNo = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("TableState")) Then
                                intTableState = mds.Tables(0).Rows(i).Item("TableState")
                            Else
                                intTableState = 0
                            End If
                            ' States 1 to 4 get a readable label appended; any other non-zero
                            ' state lists the table number without a label.
                            Select Case intTableState
                                Case 1
                                    strTableNo = strTableNo & ":使用中"
                                Case 2
                                    strTableNo = strTableNo & ":维修"
                                Case 3
                                    strTableNo = strTableNo & ":被预订"
                                Case 4
                                    strTableNo = strTableNo & ":脏房"
                            End Select
                            ' Each entry ends with vbCrLf, which is what the length test below
                            ' relies on.
                            strAllTable = strAllTable & strTableNo & vbCrLf
                        Next
                    End If
                    mds.Clear()
                End If
            End If
            ' Any listed table adds at least the two characters of vbCrLf, so even a row with a
            ' null table number makes the length exceed 1 and blocks reception.
            If strAllTable.Length > 1 Then
                MsgBox("如下台号非空闲状态，无法接待！" & vbCrLf & strAllTable, MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            '##########################预订单接待判断##############################
            dtBillDate = Now()
            strBillRuns = ""
            intBillState = 0
            dtServerTime = Now()
            ' GetDate() is read in the same query, so the arrival date is compared with the
            ' server's clock, not the client's.
            sqlstr = "SELECT BillDate,BillRuns,BillState,GetDate()AS ServerTime FROM TCP_Book_Bill Where ListNo=" & Trim(m_strListNo)
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillDate")) Then
                            dtBillDate = Trim(mds.Tables(0).Rows(0).Item("BillDate"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillRuns")) Then
                            strBillRuns = mds.Tables(0).Rows(0).Item("BillRuns")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillState")) Then
                            intBillState = mds.Tables(0).Rows(0).Item("BillState")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                            dtServerTime = Trim(mds.Tables(0).Rows(0).Item("ServerTime"))
                        End If
                    End If
                    mds.Clear()
                End If
            End If
            ' State 1 or 2 means already received, 3 means cancelled, and anything above 3 is
            ' unknown; only 0 or a negative value goes on.
            If intBillState = 1 Or intBillState = 2 Then
                MsgBox("单据已接待完成，不能重复接待！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            If intBillState = 3 Then
                MsgBox("单据已取消，不能接待！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            If intBillState > 3 Then
                MsgBox("单据状态未知" & Trim(intBillState.ToString) & "，不能接待！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            ' Only calendar dates are compared, so a booking for any other day is refused even
            ' when it is minutes away.
            If dtBillDate.Date <> dtServerTime.Date Then
                MsgBox("预订到店日期是：" & dtBillDate.ToString("yyyy-MM-dd") & vbCrLf & "当前服务器日期：" & dtServerTime.ToString("yyyy-MM-dd") & vbCrLf & "日期不同不能继续接待！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            ' The shift check applies only when both the bill and the current session have a shift
            ' name; if either is empty it is skipped.
            If strBillRuns.Length > 0 And main_ParamList.m_SelDepartName.m_strSelRunsName.Length > 0 Then
                If strBillRuns <> main_ParamList.m_SelDepartName.m_strSelRunsName Then
                    MsgBox("预订到店班次是：" & strBillRuns & vbCrLf & "当前系统班次是：" & main_ParamList.m_SelDepartName.m_strSelRunsName & vbCrLf & "班次不一致不能继续接待！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
            End If

            ' The user name has embedded quotes doubled so it stays a single SQL string literal
            ' for the stored procedure.
            sqlstr = "EXECUTE TCP_BookSetOkDoWith " & Trim(m_strListNo) & ",'" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "'"
            ' The labels change only when the procedure succeeds; the completion time shown is the
            ' client's local time.
            If RunCommSql(sqlstr, True, False, False) Then
                LabelT3.Text = "完成"
                Label4.Text = "完成时间："
                Label5.Text = "完 成 人："
                LabelT4.Text = Now.ToString("yyyy-MM-dd HH:mm")
                LabelT5.Text = Trim(main_ParamList.m_strUserName)

                WriteUsedInform("预订接待完成," & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " " & Trim(Me.ComboBox1.Text))

                ' Set after each successful change in this file to record that the booking was
                ' modified.
                m_blnUpdateFlag = True

                RefreshEnable()
            End If
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo ErrorHandler

        ' Opens the print form modally for this booking and disposes it once it closes.
        Dim frmPrint As New frmPOSBookPrint
        frmPrint.m_strBListNo = Trim(m_strListNo)
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo ErrorHandler
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要将台号 " & Trim(ListView1.SelectedItems(0).SubItems(1).Text) & " 设置为主账台号吗？", MsgBoxStyle.YesNo + vbQuestion, "提示") = MsgBoxResult.Yes Then
                    ' The selected row's Tag is passed through StringToLong and kept as text for
                    ' building the procedure call.
                    Dim lngListNo As String = main_ParamList.StringToLong(CStr(ListView1.SelectedItems(0).Tag))
                    ' On success the booking table list is reloaded from the database, so the
                    ' display follows what the procedure stored.
                    sqlstr = "EXECUTE TCP_BookTableRefreshMain " & Trim(m_strListNo) & "," & Trim(lngListNo.ToString)
                    If RunCommSql(sqlstr, True, False, False) Then
                        RefreshBookTableList()
                    End If
                End If
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error GoTo ErrorHandler
        If MsgBox("确实要撤销预订单的取消状态吗？", MsgBoxStyle.YesNo + vbQuestion, "提示") = MsgBoxResult.Yes Then
            ' Puts BillState back to 0, the only non-negative state reception accepts, stamping
            ' the server time and the current user.
            sqlstr = "UPDATE TCP_Book_Bill Set BillState=0,DoWithDate=GetDate(),DoWithMan='" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "' Where ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) Then

                WriteUsedInform("撤销预订取消," & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " " & Trim(Me.ComboBox1.Text))

                m_blnUpdateFlag = True
                ' After a successful undo the form closes.
                Me.Close()

            End If
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonSMS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSMS1.Click
        On Error GoTo ErrorHandler

        ' The button is disabled while sending and re-enabled at the end, so a second click during
        ' a send is ignored.
        If ButtonSMS1.Enabled = False Then Exit Sub


        ButtonSMS1.Enabled = False

        If TextBox2.Enabled Then
            TextBox2.Focus()
        End If

        ' On False nothing else changes: the state, colours and intSMS stay as they were.
        If SendBookSMS(True) Then

            ' Per the class comment the state is 0 none, 1 success sent, 2 cancel sent, 3 both;
            ' sending the success message turns 0 into 1 and 2 into 3, and leaves 1 or 3 as is.
            If m_intSMSSendState = 0 Then
                m_intSMSSendState = 1
            ElseIf m_intSMSSendState = 2 Then
                m_intSMSSendState = 3
            End If

            ShowTostMessage(Me, "已发送预订成功短信！", 1000, True)

            RefreshSMSButton()

            ' The merged state is stored only after a successful send, once the buttons are
            ' recoloured.
            sqlstr = "UPDATE TCP_Book_Bill SET intSMS=" + m_intSMSSendState.ToString() + " WHERE ListNo=" + Trim(m_strListNo)
            RunCommSql(sqlstr, True, True, False)

        End If

        ButtonSMS1.Enabled = True

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonSMS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSMS2.Click
        On Error GoTo ErrorHandler

        If ButtonSMS2.Enabled = False Then Exit Sub


        ButtonSMS2.Enabled = False

        If TextBox2.Enabled Then
            TextBox2.Focus()
        End If

        If SendBookSMS(False) Then

            ' Mirror of the success button: sending the cancel message turns 0 into 2 and 1 into
            ' 3.
            If m_intSMSSendState = 0 Then
                m_intSMSSendState = 2
            ElseIf m_intSMSSendState = 1 Then
                m_intSMSSendState = 3
            End If

            ShowTostMessage(Me, "已发送预订取消短信！", 1000, True)

            RefreshSMSButton()

            sqlstr = "UPDATE TCP_Book_Bill SET intSMS=" + m_intSMSSendState.ToString() + " WHERE ListNo=" + Trim(m_strListNo)
            RunCommSql(sqlstr, True, True, False)

        End If

        ButtonSMS2.Enabled = True

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Blue marks a message type already sent: state 1 colours the first button, 2 the second, 3
    ''' both, and any other value leaves both black.
    ''' </summary>
    Private Sub RefreshSMSButton()

        If m_intSMSSendState = 1 Then
            ButtonSMS1.TextColor = Color.Blue
            ButtonSMS2.TextColor = Color.Black
        ElseIf m_intSMSSendState = 2 Then
            ButtonSMS1.TextColor = Color.Black
            ButtonSMS2.TextColor = Color.Blue
        ElseIf m_intSMSSendState = 3 Then
            ButtonSMS1.TextColor = Color.Blue
            ButtonSMS2.TextColor = Color.Blue
        Else
            ButtonSMS1.TextColor = Color.Black
            ButtonSMS2.TextColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the phone number has at least 10 characters, the chosen template
    ''' exists, is enabled and has at least 5 characters, and the insert succeeds; p_blnOK picks the
    ''' success template, otherwise the cancel template.
    ''' </summary>
    Private Function SendBookSMS(ByVal p_blnOK As Boolean) As Boolean

        On Error GoTo ErrorHandler

        Dim intNumOfPerson As Integer           '预订人数
        Dim intNumOfTables As Integer           '预订台数
        Dim dblPayForVal As Double              '预订押金

        '客户手机
        Dim strTelPhone, strStartTime, strScheduled, strBuffetType As String

        Dim i, z As Integer
        Dim strSMSText As String
        Dim intSMSEnabledFlag As Integer

        '客户手机
        strTelPhone = Trim(TextBox2.Text)
        ' A short phone number returns before any query is run.
        If strTelPhone.Length < 10 Then
            Return False
        End If
        strSMSText = ""
        intSMSEnabledFlag = 0                   '短信模版启用状态

        If p_blnOK Then
            sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='部门预订成功'"
        Else
            sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='部门预订取消'"
        End If

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) Then
                        strSMSText = mds.Tables(0).Rows(0).Item("Item_Temp")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EnabledFlag")) Then
                        intSMSEnabledFlag = mds.Tables(0).Rows(0).Item("EnabledFlag")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' A missing template row leaves the flag at 0 and the text empty, so it returns False
        ' here.
        If intSMSEnabledFlag = 0 Then
            Return False
        End If

        If strSMSText.Length < 5 Then
            Return False
        End If

        '预订人数
        intNumOfPerson = IntegerInput1.Value
        '预订台数
        intNumOfTables = IntegerInput2.Value

        dblPayForVal = 0

        '到店日期
        strStartTime = Me.DateTime1.Value.ToString("yyyy-MM-dd")

        '到店时间
        strScheduled = Me.DateTime2.Value.ToString("HH:mm")

        '就餐时段
        strBuffetType = Trim(Me.ComboBox1.Text)

        ' Table numbers and names come from ListView1 columns 1 and 2, skipping the total row
        ' whose first column is "合计:"; e.g. rows A01/Hall and A02/Room give "A01,A02" and
        ' "Hall,Room".
        z = ListView1.Items.Count

        Dim strAllTabstr As String
        Dim strTable As String
        Dim strTableName As String

        strTable = ""
        strTableName = ""

        For i = 0 To z - 1

            strAllTabstr = Trim(ListView1.Items(i).Text)

            If strAllTabstr <> "合计:" Then

                If strTable.Length > 0 Then
                    strTable = strTable & "," & Trim(ListView1.Items(i).SubItems(1).Text)
                Else
                    strTable = strTable + Trim(ListView1.Items(i).SubItems(1).Text)
                End If

                If strTableName.Length > 0 Then
                    strTableName = strTableName & "," & Trim(ListView1.Items(i).SubItems(2).Text)
                Else
                    strTableName = strTableName + Trim(ListView1.Items(i).SubItems(2).Text)
                End If

            End If

        Next

        '##########################################
        sqlstr = "SELECT Sum(PayForVal)AS SumVal FROM TCP_Book_PayFor WHERE BListNo=" & m_strListNo
        ' Sums every deposit row of the booking; with no rows the sum is null and the deposit
        ' stays 0.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumVal")) Then
                        dblPayForVal = mds.Tables(0).Rows(0).Item("SumVal")   '预订押金
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Each placeholder is replaced wherever it occurs; placeholders the template lacks are
        ' ignored, and any other bracketed token stays in the text unchanged.
        strSMSText = strSMSText.Replace("[%宾客名称%]", Trim(TextBox1.Text))
        strSMSText = strSMSText.Replace("[%到店日期%]", strStartTime)
        strSMSText = strSMSText.Replace("[%到店时间%]", strScheduled)
        strSMSText = strSMSText.Replace("[%预订台号%]", strTable)
        strSMSText = strSMSText.Replace("[%台号名称%]", strTableName)
        strSMSText = strSMSText.Replace("[%预订时段%]", strBuffetType)
        strSMSText = strSMSText.Replace("[%到店人数%]", Trim(intNumOfPerson.ToString))
        strSMSText = strSMSText.Replace("[%预订台数%]", Trim(intNumOfTables.ToString))
        ' The deposit uses the default Double formatting, e.g. 200 becomes "200" and 12.5 becomes
        ' "12.5".
        strSMSText = strSMSText.Replace("[%预订押金%]", Trim(dblPayForVal.ToString))
        strSMSText = strSMSText.Replace("[%客户类型%]", Trim(Me.ComboBox3.Text))

        strSMSText = strSMSText.Replace("[%部门名称%]", main_ParamList.m_SelDepartName.m_strSelDepartName)
        strSMSText = strSMSText.Replace("[%部门电话%]", main_ParamList.m_SelDepartName.m_strSelDepartTelNo)
        strSMSText = strSMSText.Replace("[%部门地址%]", main_ParamList.m_SelDepartName.m_strSelDepartAddress)

        strSMSText = strSMSText.Replace("[%分店名称%]", main_ParamList.m_strSelChainName)
        strSMSText = strSMSText.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
        strSMSText = strSMSText.Replace("[%分店地址%]", main_ParamList.m_strCurrentChainAddres)

        ' Both inserts have the same columns and values except that Remarks ends in 预订成功 or 预订取消;
        ' the row starts with SMS_State 0 and SMS_IsGroup 1, and the phone number and text have
        ' quotes doubled.
        If p_blnOK Then
            '发送预订成功短信
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,VIP_SubNo,VIP_SubName,Remarks,"
            sqlstr = sqlstr + "BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup) VALUES(GETDATE(),0,'" + strTelPhone.Replace("'", "''") + "'"
            sqlstr = sqlstr + ",'" + strSMSText.Replace("'", "''") + "',GETDATE(),'" + main_ParamList.m_strCurrentChainNo.Replace("'", "''") + "','','','" + main_ParamList.m_SelDepartName.m_strSelDepartName.Replace("'", "''") + "预订成功','',0,'','','',1)"
        Else
            '发送预订取消短信
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,VIP_SubNo,VIP_SubName,Remarks,"
            sqlstr = sqlstr + "BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup) VALUES(GETDATE(),0,'" + strTelPhone.Replace("'", "''") + "'"
            sqlstr = sqlstr + ",'" + strSMSText.Replace("'", "''") + "',GETDATE(),'" + main_ParamList.m_strCurrentChainNo.Replace("'", "''") + "','','','" + main_ParamList.m_SelDepartName.m_strSelDepartName.Replace("'", "''") + "预订取消','',0,'','','',1)"
        End If

        ' The usage log is written only when the insert succeeds, and True is returned after it.
        If RunCommSql(sqlstr, True, False, False) Then
            If p_blnOK Then
                WriteUsedInform("发送预订成功短信")
            Else
                WriteUsedInform("发送预订取消短信")
            End If
            Return True
        End If

        Return False

ErrorHandler:
        ' Any error returns False, so the calling button keeps its state and shows no toast.
        Err.Clear()
        Return False
    End Function

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        On Error GoTo ErrorHandler

        ' Refunds are possible only while Button3 is enabled.
        If Button3.Enabled = False Then Exit Sub

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                Dim strPayForType As String = Trim(ListView2.SelectedItems(0).SubItems(3).Text)
                ' Only scan-code payments qualify; column 4 holds the amount, column 5 the
                ' merchant bill text, and Tag the deposit row number.
                If strPayForType = "扫码支付" Then

                    Dim strListNo As String = Trim(ListView2.SelectedItems(0).Tag)
                    Dim dblPayForVal As Double = main_ParamList.StringToDouble(ListView2.SelectedItems(0).SubItems(4).Text)
                    Dim strMchBillNo As String = Trim(ListView2.SelectedItems(0).SubItems(5).Text)
                    Dim strMchBillNoAll As String = ""

                    ' A row needs a positive amount and merchant text longer than 10 characters; a
                    ' refunded row has its amount set to 0 below, so it cannot be refunded twice
                    ' from here.
                    If dblPayForVal > 0 And strMchBillNo.Length > 10 Then
                        If MsgBox("确实要将选择的扫码支付预订押金退款吗？", MsgBoxStyle.YesNo + vbQuestion, "提示") = MsgBoxResult.Yes Then

                            Dim strSQL As String = Trim(strMchBillNo)
                            Dim i1 As Integer
                            Dim i2 As Integer

                            ' Takes the text between the first "[/" and the next "/]" after it;
                            ' e.g. "x[/1234567890123456/]" yields the 16 characters inside. Text
                            ' of 15 characters or fewer, or a missing marker, leaves
                            ' strMchBillNoAll empty and the refund ends silently.
                            i1 = InStr(strSQL, "[/")
                            i2 = InStr(strSQL, "/]")
                            If i1 > 0 Then
                                strSQL = Mid(strSQL, i1 + 2)
                                i1 = InStr(strSQL, "/]")
                                If i1 > 0 Then
                                    strSQL = Mid(strSQL, 1, i1 - 1)
                                    If strSQL.Length > 15 Then
                                        strMchBillNoAll = strSQL
                                    End If
                                End If
                            End If

                            If strMchBillNoAll.Length > 10 Then
                                Dim blnPayFore As Boolean
                                Dim strRetDereText As String = ""

                                ' The shared main_payItem is cleared before filling; the order
                                ' number is "TCP", a 14-digit local timestamp and the booking
                                ' number.
                                main_payItem.ClearAll()
                                main_payItem.m_strItemName = "TCP退预订押金"
                                main_payItem.m_strOrderNo = "TCP" & Now.ToString("yyyyMMddHHmmss") & m_strListNo
                                main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName & "|" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
                                ' The amount is sent negative in cents; e.g. a deposit of 12.50
                                ' becomes -1250.
                                main_payItem.m_lngPayForVal = CInt(-dblPayForVal * 100)
                                main_payItem.m_strMchBillNo = strMchBillNoAll
                                RunPayForDoWith()
                                ' RunPayForDoWith reports through m_intReturnID: 1 is success, 2
                                ' means the payment service was not found, and any other value is
                                ' a failed refund.
                                If main_payItem.m_intReturnID = 1 Then
                                    blnPayFore = True
                                    strRetDereText = main_payItem.m_strReturnText
                                ElseIf main_payItem.m_intReturnID = 2 Then
                                    blnPayFore = False
                                    MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示——退款失败")
                                Else
                                    blnPayFore = False
                                    MsgBox("退款支付失败！", MsgBoxStyle.Exclamation, "提示——退款失败")
                                End If

                                ' After a successful refund the deposit row is kept with PayForVal
                                ' set to 0, and the payment list is reloaded.
                                If blnPayFore Then
                                    sqlstr = "UPDATE TCP_Book_PayFor SET PayForVal=0 WHERE ListNo=" + strListNo
                                    If RunCommSql(sqlstr, True, False, False) Then
                                        RefreshBookPayList()
                                        m_blnUpdateFlag = True
                                    End If
                                End If

                            End If
                        End If
                    End If

                End If
            End If
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

End Class
