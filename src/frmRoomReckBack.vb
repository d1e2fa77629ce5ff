''' <summary>
''' Shows the room bill and order linked to one selected consumption record, and lets the user
''' reverse that record through the TR_RoomScoreReckBack stored procedure. The caller fills the
''' public fields (bill number, table number, amount and the selected ListNo) before showing the
''' form. Afterwards it reads m_blnUpdateFlag, which is True only after a successful reversal. Load
''' clears the controls and starts Timer1. Its first tick runs GetRoomBillListNo and then
''' GetRoomInform, in that order, because the second reads m_strBListNo and m_strRoomOrderNo, which
''' the first sets. Every query result passes through the one m_mds dataset, and the Disposed
''' handler releases it.
''' </summary>
Public Class frmRoomReckBack
    Public m_blnUpdateFlag As Boolean
    Public m_strBillNo As String
    Public m_strTableNo As String
    Public m_fltPayForVal As Double
    Public m_strSelCBListNo As String
    ''' <summary>
    ''' Scratch dataset reused for every query. Each reader replaces it with the new result and
    ''' clears it once the values are copied into controls or locals.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Room bill list number found for the selected record. "0" means none, and the lookup and the
    ''' reversal both test for that sentinel.
    ''' </summary>
    Private m_strBListNo As String
    Private m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' Order number of the selected record. GetRoomBillListNo sets it to an empty string before its
    ''' query, so it is not Nothing by the time GetRoomInform and ButtonX1_Click read its Length.
    ''' </summary>
    Private m_strRoomOrderNo As String


    ''' <summary>
    ''' Clears and disposes the dataset, then drops the reference. Any error is swallowed so that
    ''' disposing the form cannot fail here.
    ''' </summary>
    Private Sub RelealseMDS()
        On Error GoTo L0
        If (m_mds Is Nothing = False) Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub


    Private Sub frmRoomReckBack_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo L0
        RelealseMDS()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape works like the close button. F1 runs the reversal only while ButtonX1 is enabled, so
    ''' the key cannot bypass a disabled button.
    ''' </summary>
    Private Sub frmRoomReckBack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX1.Enabled = True Then
                ButtonX1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmRoomReckBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        mdlPublic.SetFormIcon(Me)
        ClearControl()
        ' The lookups are not run here but on Timer1's first tick, after Load has returned.
        Timer1.Enabled = True
        m_blnIsFristRef = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Empties every display box and shows the caller's table number, bill number and amount in the
    ''' labels. It also resets m_strBListNo to "0" so nothing is reversed before a lookup succeeds.
    ''' </summary>
    Private Sub ClearControl()
        On Error GoTo L0
        TextBoxX1.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX7.Text = ""
        TextBoxX8.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX2.Text = ""
        TextBoxX9.Text = ""
        TextBoxX10.Text = ""
        TextBoxX11.Text = ""
        TextBoxX12.Text = ""
        TextBoxX13.Text = ""
        TextBoxX14.Text = ""
        LabelT2.Text = Trim(m_strTableNo)
        LabelT1.Text = Trim(m_strBillNo)
        LabelT3.Text = Trim(m_fltPayForVal.ToString)
        m_strBListNo = "0"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can be embedded between quotes in SQL text, e.g.
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Emits the trimmed value only if it parses as a Long, else "0"; e.g. " 42 " gives "42" and
    ''' "12a" gives "0", so numeric SQL positions always receive a number.
    ''' </summary>
    Private Function SqlNumber(ByVal strValue As String) As String
        Dim lngValue As Long
        If Long.TryParse(Trim(strValue), lngValue) Then
            Return lngValue.ToString
        End If
        Return "0"
    End Function

    ''' <summary>
    ''' Finds the room bill list number and order number of the selected record. The result is left
    ''' in fields rather than in the return value, and both fields are reset first, so a failed or
    ''' empty lookup leaves "0" and "".
    ''' </summary>
    Private Function GetRoomBillListNo() As Boolean
        On Error GoTo L0
        m_strBListNo = "0"
        m_strRoomOrderNo = ""
        ' A blank selection is normalised to "0", so the check in ButtonX1_Click also rejects it.
        If Trim(m_strSelCBListNo) = "" Then
            m_strSelCBListNo = "0"
        End If
        If Trim(m_strSelCBListNo) = "0" Then
            Exit Function
        End If
        sqlstr = "SELECT BListNo,Order_No FROM TR_Consume_List WHERE ListNo=" & SqlNumber(m_strSelCBListNo)
        If (m_mds Is Nothing = False) Then
            m_mds.Clear()
        End If
        m_mds = GetDateSet(sqlstr, True, False)
        If (m_mds Is Nothing = False) Then
            If (m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0) Then
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("BListNo")) = False Then
                    m_strBListNo = Trim(m_mds.Tables(0).Rows(0).Item("BListNo").ToString)
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                    m_strRoomOrderNo = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Order_No")))
                End If
            End If
            m_mds.Clear()
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Fills the display boxes from the room bill or the order, then computes two sets of totals:
    ''' one for this room bill only, and one for the whole order.
    ''' </summary>
    Private Function GetRoomInform() As Boolean
        On Error GoTo L0
        ' Nothing is shown when there is neither a room bill list nor an order number of at least
        ' 10 characters.
        If Trim(m_strBListNo) = "0" And m_strRoomOrderNo.Length < 10 Then
            Exit Function
        End If
        Dim dtmDateTemp As DateTime
        Dim strTemp As String
        Dim dblRoomPrice As Double
        ' strTemp starts as the stored order number and is replaced by the Order_No of the fetched
        ' row. The totals queries below use it.
        strTemp = Trim(m_strRoomOrderNo)
        ' With a room bill, the query joins the order to its room line, which must be in bill
        ' state 2. The order must be in state 0 or 1 and belong to the current chain.
        If Trim(m_strBListNo) <> "0" Then
            sqlstr = "SELECT b.ListNo,a.Order_No,b.Man_Name,a.Custom_Name,a.Custom_Company,b.Room_No,b.RoomPrice," & _
            "b.SelectRoomTime,b.Cancel_Date FROM TR_Order_Inform a,TR_Order_Room_List b "
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.ListNo='" & SqlText(Trim(m_strBListNo)) & "'" & _
            " AND (a.Order_State=0 OR a.Order_State=1) AND b.Room_BillState=2 AND a.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        Else
            ' Without a room bill, only the order header is read. ListNo and RoomPrice are fixed
            ' at 0, Room_No is a fixed label, and the customer name stands in for Man_Name. This
            ' query has no SelectRoomTime or Cancel_Date, which is why those columns are read only
            ' in the bill branch below.
            sqlstr = "SELECT 0 AS ListNo,Order_No,Custom_Name AS Man_Name,Custom_Name,Custom_Company,'主单' AS Room_No,0 AS RoomPrice FROM TR_Order_Inform"
            sqlstr = sqlstr & " WHERE Order_No='" & SqlText(m_strRoomOrderNo) & "' And (Order_State=0 OR Order_State=1)" & _
            " AND Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        End If
        If (m_mds Is Nothing = False) Then
            m_mds.Clear()
        End If
        m_mds = GetDateSet(sqlstr, True, False)
        If (m_mds Is Nothing = False) Then
            If (m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0) Then
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Man_Name")) = False Then
                    TextBoxX3.Text = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Man_Name")))
                Else
                    TextBoxX3.Text = ""
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                    TextBoxX1.Text = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Room_No")))
                Else
                    TextBoxX1.Text = ""
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                    strTemp = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Order_No")))
                    TextBoxX4.Text = strTemp
                Else
                    TextBoxX4.Text = ""
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Name")) = False Then
                    TextBoxX7.Text = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Custom_Name")))
                Else
                    TextBoxX7.Text = ""
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Company")) = False Then
                    TextBoxX8.Text = Trim(CStr(m_mds.Tables(0).Rows(0).Item("Custom_Company")))
                Else
                    TextBoxX8.Text = ""
                End If

                If Trim(m_strBListNo) <> "0" Then
                    If IsDBNull(m_mds.Tables(0).Rows(0).Item("SelectRoomTime")) = False Then
                        dtmDateTemp = CDate(m_mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                        TextBoxX5.Text = dtmDateTemp.ToString("yyyy-MM-dd HH:mm")
                    Else
                        TextBoxX5.Text = ""
                    End If
                    If IsDBNull(m_mds.Tables(0).Rows(0).Item("Cancel_Date")) = False Then
                        dtmDateTemp = CDate(m_mds.Tables(0).Rows(0).Item("Cancel_Date"))
                        TextBoxX6.Text = dtmDateTemp.ToString("yyyy-MM-dd HH:mm")
                    Else
                        TextBoxX6.Text = ""
                    End If
                Else
                    TextBoxX5.Text = ""
                    TextBoxX6.Text = ""
                End If
                If IsDBNull(m_mds.Tables(0).Rows(0).Item("RoomPrice")) = False Then
                    dblRoomPrice = CDbl(m_mds.Tables(0).Rows(0).Item("RoomPrice"))
                    TextBoxX2.Text = Trim(dblRoomPrice.ToString)
                Else
                    TextBoxX2.Text = ""
                End If
            End If
            m_mds.Clear()
        End If
        '显示计算该客房账号的应付款选项
        If (m_strBListNo.Length > 0 And m_strBListNo <> "0") Or (m_strBListNo = "0" And m_strRoomOrderNo.Length >= 10) Then
            Dim fltPayVal As Double = 0
            Dim fltPayForVal As Double = 0
            Dim fltSumCreditVal As Double = 0
            If (m_strBListNo.Length > 0 And m_strBListNo <> "0") Then
                ' Each UNION branch yields one row: consumption sums with zero credit, and zero
                ' sums with the temporary credit total. The outer SUM merges them into one row.
                ' UNION could only merge the two rows if both were all zeros, and then the totals
                ' are still zero.
                sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
                sqlstr = sqlstr & " SELECT Sum(a.PayFor_Value)As SumPayFor,Sum(a.Item_Value)As SumValue,0 AS SumCreditVal"
                sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.BListNo=" & SqlNumber(m_strBListNo) & " AND b.Order_No='" & SqlText(strTemp) & "'"
                '临时信用额
                sqlstr = sqlstr & " UNION SELECT 0 As SumPayFor,0 As SumValue,SUM(CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List"
                sqlstr = sqlstr & " WHERE BListNo=" & SqlNumber(m_strBListNo) & " AND OrderNo='" & SqlText(strTemp) & "' AND Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "')t"
                If (m_mds Is Nothing = False) Then
                    m_mds.Clear()
                End If
                m_mds = GetDateSet(sqlstr, False, False)
                If (m_mds Is Nothing = False) Then
                    If (m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0) Then
                        If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumPayFor")) = False Then
                            fltPayVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumPayFor"))
                        Else
                            fltPayVal = 0
                        End If
                        If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                            fltPayForVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumValue"))
                        Else
                            fltPayForVal = 0
                        End If
                        If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumCreditVal")) = False Then
                            fltSumCreditVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumCreditVal"))
                        Else
                            fltSumCreditVal = 0
                        End If
                    End If
                    m_mds.Clear()
                End If
                ' Worked example: SumPayFor 500, SumValue 320 and credit 100 give 180 in
                ' TextBoxX10 and 280 in TextBoxX11, each rounded to 2 decimals.
                TextBoxX9.Text = Trim(fltSumCreditVal.ToString)
                TextBoxX10.Text = Trim(System.Math.Round(fltPayVal - fltPayForVal, 2).ToString)
                TextBoxX11.Text = Trim(System.Math.Round(fltPayVal + fltSumCreditVal - fltPayForVal, 2).ToString)
            End If
            ' The totals are reset before the order-wide query, so bill-level figures do not carry
            ' over when that query returns no row or fails.
            fltPayVal = 0
            fltPayForVal = 0
            fltSumCreditVal = 0
            ' Same shape as the bill-level query but filtered only by order number. The results
            ' fill TextBoxX12 to TextBoxX14 using the same formulas.
            sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
            sqlstr = sqlstr & " SELECT Sum(PayFor_Value)As SumPayFor,Sum(Item_Value)As SumValue,0 AS SumCreditVal"
            sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & SqlText(strTemp) & "'"
            '临时信用额
            sqlstr = sqlstr & " UNION SELECT 0 As SumPayFor,0 As SumValue,SUM(CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List"
            sqlstr = sqlstr & " WHERE OrderNo='" & SqlText(strTemp) & "' AND Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "')t"
            If (m_mds Is Nothing = False) Then
                m_mds.Clear()
            End If
            m_mds = GetDateSet(sqlstr, False, False)
            If (m_mds Is Nothing = False) Then
                If (m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0) Then
                    If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumPayFor")) = False Then
                        fltPayVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumPayFor"))
                    Else
                        fltPayVal = 0
                    End If
                    If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                        fltPayForVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumValue"))
                    Else
                        fltPayForVal = 0
                    End If
                    If IsDBNull(m_mds.Tables(0).Rows(0).Item("SumCreditVal")) = False Then
                        fltSumCreditVal = CDbl(m_mds.Tables(0).Rows(0).Item("SumCreditVal"))
                    Else
                        fltSumCreditVal = 0
                    End If
                End If
                m_mds.Clear()
            End If
            TextBoxX12.Text = Trim(fltSumCreditVal.ToString)
            TextBoxX13.Text = Trim(System.Math.Round(fltPayVal - fltPayForVal, 2).ToString)
            TextBoxX14.Text = Trim(System.Math.Round(fltPayVal + fltSumCreditVal - fltPayForVal, 2).ToString)
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reverses the selected record. It refuses when no record was selected or when neither a room
    ''' bill nor a valid order number was found.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        If m_strSelCBListNo = "0" Then
            MsgBox("获取交易记录失败！不能做撤销交易操作！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If m_strBListNo = "0" And m_strRoomOrderNo.Length < 10 Then
            MsgBox("房账不存在或房间已退房！不能做撤销交易操作！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' When only an order number exists, 0 is passed as the bill list argument. Otherwise the
        ' bill list number is passed. The selected ListNo and the current user name are passed in
        ' both cases.
        If m_strBListNo = "0" And m_strRoomOrderNo.Length > 10 Then
            sqlstr = "EXECUTE TR_RoomScoreReckBack 0," & SqlNumber(m_strSelCBListNo) & _
                ",'" & SqlText(Trim(main_ParamList.m_strUserName)) & "'"
        Else
            sqlstr = "EXECUTE TR_RoomScoreReckBack " & SqlNumber(m_strBListNo) & "," & SqlNumber(m_strSelCBListNo) & _
                ",'" & SqlText(Trim(main_ParamList.m_strUserName)) & "'"
        End If
        ' The update flag is set and the form closed only when the command reports success. On
        ' failure the form stays open with its data unchanged.
        If RunCommSql(sqlstr, True, False, False) = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The timer is switched off first so the lookups run only once per showing of the form. Focus
    ''' then moves to the room number box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0
        Timer1.Enabled = False
        GetRoomBillListNo()
        GetRoomInform()
        TextBoxX1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
