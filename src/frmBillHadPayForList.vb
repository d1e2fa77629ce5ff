''' <summary>
''' Shows the payment records of one bill and lets the user add a payment or refund one, depending
''' on the bill's state. On load, GetBillState reads the state and enables or disables Button1,
''' Button2 and Button4, then RefreshBookPayList fills ListView2 from TCP_Bill_PayFor. Adding opens
''' frmBookPayFor as a dialog. Refunding takes a platform serial number from the remarks column,
''' sends a negative amount through main_payItem and RunPayForDoWith, and zeroes the record's amount
''' on success. Both paths reload the list and set m_blnUpdateFlag, and every query reuses the
''' shared sqlstr and mds variables.
''' </summary>
Public Class frmBillHadPayForList
    ''' <summary>
    ''' Bill number used in every query here, so it must be set before the form loads.
    ''' </summary>
    Public m_strBillNo As String
    Public m_strTableNo As String
    ''' <summary>
    ''' Reset to False on load and set True only after an add or refund actually changed records, so
    ''' the opener can tell whether to reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmBillHadPayForList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lngBillState As Integer
        lngBillState = GetBillState()
        ' GetBillState maps a stored 9 to 1 and returns 9 when no state could be read, so states
        ' 0, 1 and unreadable enable the buttons while a state such as 3 disables them.
        If lngBillState < 2 Or lngBillState = 9 Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
        Else
            Button1.Enabled = False
            Button2.Enabled = False
            Button4.Enabled = False
        End If
        Call RefreshBookPayList()
        ' Cleared after the initial fill so that merely opening the form never reports a change.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from scratch with the highest ListNo first; any error jumps to L0 and
    ''' leaves the list as far as it got.
    ''' </summary>
    Private Sub RefreshBookPayList()
        On Error GoTo L0

        Dim m_ldtTradeTime As Date
        Dim m_dblPayForVal As Double

        Dim ListItem As ListViewItem
        Dim ii As Long
        Dim lngSelIndex As Integer

        ' The selection is remembered by position, not by record: if row 3 was selected and the
        ' reload returns only 2 rows, nothing is selected afterwards.
        lngSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            lngSelIndex = ListView2.SelectedItems(0).Index
        End If


        ListView2.Items.Clear()
        ' Single quotes in the bill number are doubled so they cannot end the SQL string literal.
        sqlstr = "SELECT * FROM TCP_Bill_PayFor Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' Order By ListNo DESC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For ii = 0 To mds.Tables(0).Rows.Count - 1 Step 1
                        ListItem = New ListViewItem
                        ' The first column is a 1-based display counter, not the record's ListNo.
                        ListItem.Text = Trim((ii + 1).ToString)

                        ' Column order matters because Button4_Click reads SubItems(3) as type,
                        ' (4) as amount and (5) as remarks; null values show as a space, or as "0"
                        ' for the amount.
                        If Not IsDBNull(mds.Tables(0).Rows(ii)("TradeTime")) Then
                            m_ldtTradeTime = CDate(mds.Tables(0).Rows(ii)("TradeTime"))
                            ListItem.SubItems.Add(m_ldtTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ii)("TradeMan")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii)("TradeMan")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ii)("PayForType")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii)("PayForType")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ii)("PayForVal")) Then
                            m_dblPayForVal = mds.Tables(0).Rows(ii)("PayForVal")
                            ListItem.SubItems.Add(Trim(m_dblPayForVal.ToString))
                        Else
                            ListItem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ii)("Remarks")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii)("Remarks")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ' ListNo is kept in Tag as the key for the refund UPDATE.
                        ListItem.Tag = Trim(mds.Tables(0).Rows(ii)("ListNo").ToString)
                        ListView2.Items.Add(ListItem)

                    Next ii
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > lngSelIndex Then
            ListView2.Items(lngSelIndex).Selected = True
        End If
        ListItem = Nothing

        Exit Sub

L0:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        Exit Sub

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Defaults to 9, which stays when there is no row, the state is null or an error occurs; Load
    ''' treats that 9 as editable, but Button1_Click's "&gt; 1" check rejects it.
    ''' </summary>
    Private Function GetBillState() As Integer
        On Error GoTo L0

        GetBillState = 9
        sqlstr = "SELECT BillState FROM TCP_Bill_Inform Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then
                        If mds.Tables(0).Rows(0)("BillState") = 9 Then
                            GetBillState = 1
                        Else
                            GetBillState = mds.Tables(0).Rows(0)("BillState")
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If
        Exit Function

L0:
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        ' The state is read again at click time rather than trusting the button state set on load.
        If GetBillState() > 1 Then
            ShowTostMessage(Me, "单据状态不允许增加付款项目！", 1500, True)

        Else
            Dim frmWin As frmBookPayFor
            frmWin = New frmBookPayFor

            frmWin.m_strBListNo = m_strBillNo
            frmWin.m_strTableNo = m_strTableNo
            frmWin.m_blnIsBookFlag = False
            frmWin.ShowDialog()
            ' The list is reloaded only when the dialog reports that it saved something.
            If frmWin.m_blnUpdateFlag Then
                Call RefreshBookPayList()
                m_blnUpdateFlag = True
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmWin.Dispose()
            frmWin = Nothing

        End If

        Exit Sub

L0:
        Err.Clear()
    End Sub
    '支付退款
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        ' The button is disabled while a refund runs so that a second click cannot send another
        ' refund; both exit paths re-enable it.
        If Not Button4.Enabled Then
            Exit Sub
        End If
        Button4.Enabled = False

        Dim strListNo As String
        Dim strTradeType As String
        Dim dblPayForVal As Double
        Dim strPayForMehNo As String
        Dim strMchBillNo As String

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strListNo = Trim(ListView2.SelectedItems(0).Tag)
                ' These indexes must match the column order built in RefreshBookPayList.
                strTradeType = Trim(ListView2.SelectedItems(0).SubItems(3).Text)
                dblPayForVal = main_ParamList.StringToDouble(ListView2.SelectedItems(0).SubItems(4).Text)
                strPayForMehNo = Trim(ListView2.SelectedItems(0).SubItems(5).Text)
                strMchBillNo = ""

                '退款
                If dblPayForVal > 0 And strPayForMehNo.Length > 10 Then
                    '获取支付平台流水号
                    Dim ss1 As String
                    Dim t1 As Integer
                    Dim t2 As Integer

                    ' The serial must sit between "[/" and "/]" in the remarks, e.g.
                    ' "x[/1234567890123456/]" yields the 16-character "1234567890123456"; anything
                    ' of 15 characters or fewer leaves strMchBillNo empty and the click does
                    ' nothing.
                    ss1 = Trim(strPayForMehNo)
                    t1 = InStr(ss1, "[/")
                    t2 = InStr(ss1, "/]")
                    If t1 > 0 Then
                        ss1 = Mid(ss1, t1 + 2)
                        t1 = InStr(ss1, "/]")
                        If t1 > 0 Then
                            ss1 = Mid(ss1, 1, t1 - 1)
                            If ss1.Length > 15 Then
                                strMchBillNo = ss1
                            End If
                        End If
                    End If

                    If strMchBillNo.Length > 10 Then
                        Dim blnReturnFlag As Boolean
                        Dim strMsg As String

                        strMsg = ""
                        main_payItem.ClearAll()
                        main_payItem.m_strItemName = "TCP退预订押金"
                        main_payItem.m_strOrderNo = m_strBillNo
                        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName & "|" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
                        ' The refund is sent as negative hundredths: 12.34 becomes -1234. An
                        ' amount too large for Integer raises an error that ends at L0 without
                        ' refunding.
                        main_payItem.m_lngPayForVal = CInt(-dblPayForVal * 100)

                        main_payItem.m_strMchBillNo = strMchBillNo
                        RunPayForDoWith()
                        ' Return code 1 means success with a text reply, 2 means the payment
                        ' service could not be found, and any other value is a failed refund.
                        If main_payItem.m_intReturnID = 1 Then
                            blnReturnFlag = True
                            strMsg = main_payItem.m_strReturnText
                        ElseIf main_payItem.m_intReturnID = 2 Then
                            blnReturnFlag = False
                            MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示——退款失败")
                        Else
                            blnReturnFlag = False
                            MsgBox("退款支付失败！", MsgBoxStyle.Exclamation, "提示——退款失败")
                        End If
                        If blnReturnFlag Then
                            ' The record is kept with PayForVal set to 0, so the "> 0" check above
                            ' stops the same payment from being refunded twice.
                            sqlstr = "UPDATE TCP_Bill_PayFor SET PayForVal=0 WHERE ListNo=" & strListNo
                            If RunCommSql(sqlstr, True, False, False) Then
                                Call RefreshBookPayList()
                                m_blnUpdateFlag = True
                            End If
                        End If
                    End If
                End If

            End If
        End If

        Button4.Enabled = True
        Exit Sub
L0:
        Button4.Enabled = True
        Err.Clear()
    End Sub
End Class
