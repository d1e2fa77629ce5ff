''' <summary>
''' Form for picking a room account, or a temporary main order, to charge a bill to. It shows the
''' guest details and remaining credit and returns the choice through its public fields. Callers set
''' m_strBillNo, m_strTableNo and m_fltPayForVal before showing it, and read m_blnUpdateFlag,
''' m_strOrderNo, m_strRoomNo and m_lngBListNo after it closes.
''' </summary>
Public Class frmRoomWrite
  ''' <summary>
  ''' Only ButtonX1_Click sets this to True, just before closing. Closing through Escape or ButtonX3
  ''' leaves it False, so the caller sees the form as cancelled.
  ''' </summary>
  Public m_blnUpdateFlag As Boolean '返回更新标志
  Public m_strBillNo As String '单号
  Public m_strTableNo As String '台号
  ''' <summary>
  ''' Shown in LabelT3, and at confirmation copied into m_fltSumScoreValue for the credit checks.
  ''' </summary>
  Public m_fltPayForVal As Double '金额
  Public m_strOrderNo As String  '客房账号
  Public m_strRoomNo As String '客房签单的客房
  ''' <summary>
  ''' Taken from the ListNo column in the room branch of GetRoomInform. It is forced to 0 for a main
  ''' order and whenever TextBoxX1 changes, so a nonzero value means the current room lookup found
  ''' an account.
  ''' </summary>
  Public m_lngBListNo As Long  '账务类型编码(1为住客单号,2为临时账务单号)
  ''' <summary>
  ''' Every query in GetRoomInform reuses this set, and each GetDateSet result replaces it;
  ''' RelealseMDS releases it when the form is disposed.
  ''' </summary>
  Private m_mds As New DataSet '数据集合对象
  ''' <summary>
  ''' Filled from m_fltPayForVal only when the user confirms. Both credit checks compare against
  ''' this value plus m_fltRoomPrice.
  ''' </summary>
  Private m_fltSumScoreValue As Double
  ''' <summary>
  ''' Stays True until Load has cleared the controls, so the TextBoxX1 TextChanged reset does not
  ''' run during initialisation.
  ''' </summary>
  Private m_blnIsFristRef As Boolean = True
  ''' <summary>
  ''' Room price of the last account looked up. ClearControl resets it to 0, and it stays 0 for main
  ''' orders because their query returns a constant 0 price.
  ''' </summary>
  Private m_fltRoomPrice As Double
#Region "数据集合处理"
  '释放数据集合
  Private Sub RelealseMDS()
    ' Errors are swallowed so that releasing the set never raises during form disposal.
    On Error GoTo errH
    If m_mds IsNot Nothing Then
      m_mds.Clear()
      m_mds.Dispose()
    End If
    ' Once this is Nothing, GetRoomInform's Nothing checks skip the Clear call and a later lookup
    ' assigns a fresh set.
    m_mds = Nothing
    Exit Sub
errH:
    Err.Clear()
  End Sub

  ''' <summary>
  ''' Ties the release of the data set to the disposal of the form.
  ''' </summary>
  Private Sub frmRoomWrite_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    On Error GoTo errH
    Call RelealseMDS()
    Exit Sub
errH:
     Err.Clear()
  End Sub
#End Region
  Private Sub frmRoomWrite_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Escape behaves like the close button.
    If e.KeyCode = Keys.Escape Then  '返回上一菜单
        Call ButtonX3_Click(sender, e)
    ElseIf e.KeyCode = Keys.F1 Then
        ' F1 confirms only while ButtonX1 is enabled, so a disabled confirm button also blocks the
        ' shortcut.
        If ButtonX1.Enabled = True Then
            Call ButtonX1_Click(sender, e)
        End If
    End If
  End Sub

  Private Sub frmRoomWrite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    On Error GoTo errH
    Call SetFormIcon(Me)
    ' ClearControl runs while m_blnIsFristRef is still True, so emptying TextBoxX1 does not
    ' trigger the TextChanged reset; the flag is dropped only afterwards.
    Call ClearControl()
    m_blnIsFristRef = False
    ' The timer defers setting focus and opening the card reader until the form has been shown.
    Timer1.Enabled = True
    ' ButtonX4 opens the card reader dialog and is offered only when the global parameter reports
    ' that locks are in use.
    If main_ParamList.m_blnLockHaveUsed = True Then
      ButtonX4.Enabled = True
    Else
      ButtonX4.Enabled = False
    End If
    Exit Sub
errH:
    Err.Clear()
  End Sub
  '清除控件值
  Private Sub ClearControl()
    ' Empties every detail and balance box and shows the caller-supplied table number, bill number
    ' and amount in the labels. It also resets the room price and account type so that no stale
    ' lookup can be confirmed.
    On Error GoTo errH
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

    Me.LabelT2.Text = Trim(Me.m_strTableNo)
    Me.LabelT1.Text = Trim(Me.m_strBillNo)
    Me.LabelT3.Text = Trim(Me.m_fltPayForVal.ToString)
    m_fltRoomPrice = 0
    m_lngBListNo = 0

    Exit Sub
errH:
    Err.Clear()
  End Sub
  '查询指定客房消费金额和信用额度以及预计的离店消费总额
  Private Function GetRoomInform(ByVal p_strRoomNo As String, Optional ByVal p_blnIsTemp As Boolean = False) As Boolean
    Dim ldtmStartDate As Date
    Dim lngBListNo As Long
    Dim lfltValue As Double
    Dim lstrOrderNo As String = ""
    Dim lfltItemValue As Double
    Dim lfltPayForVal As Double
    Dim lfltCreditVal As Double

    On Error GoTo errH
    ' Blank input returns at once, leaving every field and m_lngBListNo as they were.
    If Trim(p_strRoomNo) = "" Then Exit Function

    If p_blnIsTemp = False Then
      sqlstr = "SELECT b.ListNo,a.Order_No,b.Man_Name,a.Custom_Name,a.Custom_Company,b.Room_No,b.RoomPrice,b.SelectRoomTime,b.Cancel_Date FROM TR_Order_Inform a,TR_Order_Room_List b "
      ' Matches only orders in state 0 or 1 for the current chain whose room has bill state 2.
      ' When several rows match, only the first is read.
      sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "' AND (a.Order_State=0 OR a.Order_State=1) AND b.Room_BillState=2 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

      If m_mds IsNot Nothing Then m_mds.Clear()
      m_mds = GetDateSet(sqlstr, True, False)

      If Not (m_mds Is Nothing) Then
        If m_mds.Tables.Count > 0 Then
          If m_mds.Tables(0).Rows.Count > 0 Then

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Man_Name")) Then
              Me.TextBoxX3.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Man_Name"), String))
            Else
              Me.TextBoxX3.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("ListNo")) Then
              ' ListNo is read as text and converted to Long. When it is null, lngBListNo stays 0,
              ' and both balance queries below are skipped.
              lngBListNo = Trim(m_mds.Tables(0).Rows(0).Item("ListNo").ToString)
            End If
            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Order_No")) Then
              lstrOrderNo = Trim(CType(m_mds.Tables(0).Rows(0).Item("Order_No"), String))
              Me.TextBoxX4.Text = lstrOrderNo
            Else
              Me.TextBoxX4.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Name")) Then
              Me.TextBoxX7.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Custom_Name"), String))
            Else
              Me.TextBoxX7.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Company")) Then
              Me.TextBoxX8.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Custom_Company"), String))
            Else
              Me.TextBoxX8.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
              ldtmStartDate = CType(m_mds.Tables(0).Rows(0).Item("SelectRoomTime"), Date)
              Me.TextBoxX5.Text = ldtmStartDate.ToString("yyyy-MM-dd HH:mm")
            Else
              Me.TextBoxX5.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Cancel_Date")) Then
              ldtmStartDate = CType(m_mds.Tables(0).Rows(0).Item("Cancel_Date"), Date)
              Me.TextBoxX6.Text = ldtmStartDate.ToString("yyyy-MM-dd HH:mm")
            Else
              Me.TextBoxX6.Text = ""
            End If

            '房价
            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("RoomPrice")) Then
              lfltItemValue = CType(m_mds.Tables(0).Rows(0).Item("RoomPrice"), Double)
              Me.m_fltRoomPrice = lfltItemValue
              Me.TextBoxX2.Text = Trim(lfltItemValue.ToString)
            Else
              Me.TextBoxX2.Text = ""
            End If

          End If
        End If
        m_mds.Clear()
      End If

      ' Stored even when no row matched, so an unknown room leaves m_lngBListNo at 0 and
      ' ButtonX1_Click refuses to confirm it.
      m_lngBListNo = lngBListNo

      If lngBListNo > 0 Then
        '******************************************************************************************************
        '1、客房账
        lfltPayForVal = 0
        lfltValue = 0
        lfltCreditVal = 0
        ' The outer SUM merges the two UNION branches into one row: the first branch carries
        ' payments and consumption for this account, the second the pre-credit, each with zeros in
        ' the other columns. Example: payments 1000, consumption 600 and credit 200 give TextBoxX9
        ' = 200, TextBoxX10 = 1000 - 600 = 400, and TextBoxX11 = 1000 + 200 - 600 = 600, rounded
        ' to 2 places.
        sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
        sqlstr = sqlstr & " SELECT Sum(a.PayFor_Value)As SumPayFor,Sum(a.Item_Value)As SumValue,0 AS SumCreditVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.BListNo=" & Trim(lngBListNo.ToString) & " AND b.Order_No='" & Replace(lstrOrderNo, "'", "''") & "'"
        '消费挂帐金额
        sqlstr = sqlstr & " UNION SELECT 0 As SumPayFor,0 As SumValue,SUM(CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List"
        sqlstr = sqlstr & " WHERE BListNo=" & Trim(lngBListNo.ToString) & " AND OrderNo='" & Replace(lstrOrderNo, "'", "''") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')t"

        If m_mds IsNot Nothing Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)

        If Not (m_mds Is Nothing) Then
          If m_mds.Tables.Count > 0 Then
            If m_mds.Tables(0).Rows.Count > 0 Then

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumPayFor")) Then
                lfltPayForVal = CType(m_mds.Tables(0).Rows(0).Item("SumPayFor"), Double)
              Else
                lfltPayForVal = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumValue")) Then
                lfltValue = CType(m_mds.Tables(0).Rows(0).Item("SumValue"), Double)
              Else
                lfltValue = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumCreditVal")) Then
                lfltCreditVal = CType(m_mds.Tables(0).Rows(0).Item("SumCreditVal"), Double)
              Else
                lfltCreditVal = 0
              End If
            End If
          End If
          ' Cleared after each query so its rows do not linger until the next GetDateSet call.
          m_mds.Clear()
        End If

        '客账信用额度
        Me.TextBoxX9.Text = Trim(lfltCreditVal.ToString)

        '客账消费额度剩余

        Me.TextBoxX10.Text = Trim(Math.Round(lfltPayForVal - lfltValue, 2).ToString)
        '客账预计消费额度剩余
        Me.TextBoxX11.Text = Trim(Math.Round(lfltPayForVal + lfltCreditVal - lfltValue, 2).ToString)

        '******************************************************************************************************
        '2、主单账
        lfltPayForVal = 0
        lfltValue = 0
        lfltCreditVal = 0
        ' Same calculation for the whole order, without the BListNo filter, so every account of
        ' the order is counted. The results fill TextBoxX12 to TextBoxX14, which ButtonX1_Click
        ' reads as the main-account balance.
        sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
        sqlstr = sqlstr & " SELECT Sum(PayFor_Value)As SumPayFor,Sum(Item_Value)As SumValue,0 AS SumCreditVal"
        sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(lstrOrderNo, "'", "''") & "'"
        '消费挂帐金额
        sqlstr = sqlstr & " UNION SELECT 0 As SumPayFor,0 As SumValue,SUM(CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List"
        sqlstr = sqlstr & " WHERE OrderNo='" & Replace(lstrOrderNo, "'", "''") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')t"

        If m_mds IsNot Nothing Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)

        If Not (m_mds Is Nothing) Then
          If m_mds.Tables.Count > 0 Then
            If m_mds.Tables(0).Rows.Count > 0 Then

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumPayFor")) Then
                lfltPayForVal = CType(m_mds.Tables(0).Rows(0).Item("SumPayFor"), Double)
              Else
                lfltPayForVal = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumValue")) Then
                lfltValue = CType(m_mds.Tables(0).Rows(0).Item("SumValue"), Double)

              Else
                lfltValue = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumCreditVal")) Then
                lfltCreditVal = CType(m_mds.Tables(0).Rows(0).Item("SumCreditVal"), Double)
              Else
                lfltCreditVal = 0
              End If

            End If
          End If
          m_mds.Clear()

        End If
        '客账信用额度
        Me.TextBoxX12.Text = Trim(lfltCreditVal.ToString)

        '客账消费额度剩余

        Me.TextBoxX13.Text = Trim(Math.Round(lfltPayForVal - lfltValue, 2).ToString)
        '客账预计消费额度剩余
        Me.TextBoxX14.Text = Trim(Math.Round(lfltPayForVal + lfltCreditVal - lfltValue, 2).ToString)
      End If

    Else
      ' Main orders have no room account, so the account type stays 0.
      m_lngBListNo = 0
      ' Writing the marker text fires TextChanged, which empties all detail fields, including the
      ' order number ButtonX2 had placed in TextBoxX4. The code below refills them from the query.
      ' ButtonX1_Click tests for this exact text.
      Me.TextBoxX1.Text = "主单"

      ' Matches only temporary main orders (TempFlag 1) in state 1. Custom_Name serves as the
      ' guest name, and the room price is a constant 0.
      sqlstr = "SELECT Order_No,Custom_Name AS Man_Name,Custom_Name,Custom_Company,'' AS Room_No,0 AS RoomPrice FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "'"
      sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND Order_State=1 AND TempFlag=1"

      If m_mds IsNot Nothing Then m_mds.Clear()
      m_mds = GetDateSet(sqlstr, True, False)

      If Not (m_mds Is Nothing) Then
        If m_mds.Tables.Count > 0 Then
          If m_mds.Tables(0).Rows.Count > 0 Then

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Man_Name")) Then
              Me.TextBoxX3.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Man_Name"), String))
            Else
              Me.TextBoxX3.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Order_No")) Then
              lstrOrderNo = Trim(CType(m_mds.Tables(0).Rows(0).Item("Order_No"), String))
              Me.TextBoxX4.Text = lstrOrderNo
            Else
              Me.TextBoxX4.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Name")) Then
              Me.TextBoxX7.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Custom_Name"), String))
            Else
              Me.TextBoxX7.Text = ""
            End If

            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("Custom_Company")) Then
              Me.TextBoxX8.Text = Trim(CType(m_mds.Tables(0).Rows(0).Item("Custom_Company"), String))
            Else
              Me.TextBoxX8.Text = ""
            End If

            ' A main order has no check-in or departure time to show.
            Me.TextBoxX5.Text = ""

            Me.TextBoxX6.Text = ""

            '房价
            If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("RoomPrice")) Then
              lfltItemValue = CType(m_mds.Tables(0).Rows(0).Item("RoomPrice"), Double)
              Me.m_fltRoomPrice = lfltItemValue
              Me.TextBoxX2.Text = Trim(lfltItemValue.ToString)
            Else
              Me.TextBoxX2.Text = ""
            End If

          End If
        End If
        m_mds.Clear()
      End If
      ' Balances are queried only when the order number is longer than 10 characters; otherwise
      ' all six balance boxes stay empty after the TextChanged reset.
      If p_strRoomNo.Length > 10 Then
        lfltCreditVal = 0
        lfltValue = 0
        lfltPayForVal = 0
        lstrOrderNo = p_strRoomNo
        lfltCreditVal = 0
        lfltValue = 0
        lfltPayForVal = 0
        ' One order-level query feeds both sets of boxes below, so the room and main-account
        ' figures are identical for a main order.
        sqlstr = "SELECT SUM(SumPayFor)AS SumPayFor,SUM(SumValue)AS SumValue,SUM(SumCreditVal) AS SumCreditVal FROM("
        sqlstr = sqlstr & " SELECT Sum(PayFor_Value)As SumPayFor,Sum(Item_Value)As SumValue,0 AS SumCreditVal"
        sqlstr = sqlstr & " FROM TR_Consume_List WHERE Order_No='" & Replace(p_strRoomNo, "'", "''") & "'"
        '消费挂帐金额
        sqlstr = sqlstr & " UNION SELECT 0 As SumPayFor,0 As SumValue,SUM(CreditVal)AS SumCreditVal FROM TR_RoomCreditPre_List"
        sqlstr = sqlstr & " WHERE OrderNo='" & Replace(lstrOrderNo, "'", "''") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')t"

        If m_mds IsNot Nothing Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)

        If Not (m_mds Is Nothing) Then
          If m_mds.Tables.Count > 0 Then
            If m_mds.Tables(0).Rows.Count > 0 Then

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumPayFor")) Then
                lfltPayForVal = CType(m_mds.Tables(0).Rows(0).Item("SumPayFor"), Double)
              Else
                lfltPayForVal = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumValue")) Then
                lfltValue = CType(m_mds.Tables(0).Rows(0).Item("SumValue"), Double)

              Else
                lfltValue = 0
              End If

              If Not IsDBNull(m_mds.Tables(0).Rows(0).Item("SumCreditVal")) Then
                lfltCreditVal = CType(m_mds.Tables(0).Rows(0).Item("SumCreditVal"), Double)
              Else
                lfltCreditVal = 0
              End If

            End If
          End If
          m_mds.Clear()

        End If
        '客账信用额度
        Me.TextBoxX12.Text = Trim(lfltCreditVal.ToString)

        '客账消费额度剩余
        Me.TextBoxX13.Text = Trim(Math.Round(lfltPayForVal - lfltValue, 2).ToString)
        '客账预计消费额度剩余
        Me.TextBoxX14.Text = Trim(Math.Round(lfltPayForVal + lfltCreditVal - lfltValue, 2).ToString)
        '客账信用额度
        Me.TextBoxX9.Text = Trim(lfltCreditVal.ToString)

        '客账消费额度剩余
        Me.TextBoxX10.Text = Trim(Math.Round(lfltPayForVal - lfltValue, 2).ToString)
        '客账预计消费额度剩余
        Me.TextBoxX11.Text = Trim(Math.Round(lfltPayForVal + lfltCreditVal - lfltValue, 2).ToString)

      End If

    End If
    Exit Function
errH:
    Err.Clear()
  End Function

  Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
    On Error GoTo errH
    Dim lblnUpdateFlag As Boolean = False

    ' Opens the temporary main order picker. A confirmed order number goes to TextBoxX4 and is
    ' then looked up as a main order.
    Dim lfrmLogin As New frmRoomTemp
    Call lfrmLogin.ShowDialog()

    If lfrmLogin.m_blnUpdateFlag = True Then
      Me.TextBoxX4.Text = lfrmLogin.m_strOrderNo
      lblnUpdateFlag = True
    End If
    ' The dialog is disposed before the lookup, once its result has been copied into the local
    ' flag and TextBoxX4.
    Call lfrmLogin.Dispose()
    lfrmLogin = Nothing
    If lblnUpdateFlag = True Then
      Call GetRoomInform(Trim(Me.TextBoxX4.Text), True)
    End If
    Exit Sub
errH:
    Err.Clear()
  End Sub

  Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
    Me.Close()
  End Sub

  Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
    ' Validates that an account was found and reads the two projected remaining balances. It asks
    ' the user whenever either balance is at or below the bill plus the room price, then publishes
    ' the selection and closes.
    On Error GoTo errH
    Dim lstrRoomNo As String
    Dim lstrOrderNo As String
    Dim lfltCreditValue As Double
    Dim lfltCreditPreValue As Double
    lstrRoomNo = Trim(Me.TextBoxX1.Text)
    lstrOrderNo = Trim(Me.TextBoxX4.Text)
    ' In both branches the order number must have at least 10 characters. A main order needs no
    ' account number; a room also needs a nonzero m_lngBListNo, which only a successful room
    ' lookup sets.
    If lstrRoomNo = "主单" Then
      If lstrOrderNo.Length < 10 Or lstrRoomNo.Length = 0 Or lstrRoomNo = "" Then
        MsgBox("请选择要客房签单的客房账！", MsgBoxStyle.Exclamation, "提示")
        Exit Sub
      End If
    Else
      If lstrOrderNo.Length < 10 Or lstrRoomNo.Length = 0 Or Me.m_lngBListNo = 0 Or lstrRoomNo = "" Then
        MsgBox("请选择要客房签单的客房账！", MsgBoxStyle.Exclamation, "提示")
        Exit Sub
      End If
    End If

    ' Val takes the leading number of the text and gives 0 for empty text, so balances that were
    ' never filled compare as 0.
    lfltCreditPreValue = Val(Me.TextBoxX11.Text)
    lfltCreditValue = Val(Me.TextBoxX14.Text)

    ' The warning fires when the remaining credit is less than or equal to m_fltSumScoreValue plus
    ' the room price, so an exact match also asks. With 500 remaining, a bill of 100 and a room
    ' price of 300, nothing is shown. With 400 remaining, the question is asked.
    m_fltSumScoreValue = m_fltPayForVal
    ' This check uses the room account's projected balance from TextBoxX11.
    If lfltCreditPreValue <= m_fltSumScoreValue + m_fltRoomPrice Then
      If MsgBox("客房账当前信用额不足,是否继续客房签单？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
    End If

    ' This second check uses the whole order's projected balance from TextBoxX14. Answering
    ' anything but Yes to either prompt leaves the form open and publishes nothing.
    If lfltCreditValue <= m_fltSumScoreValue + m_fltRoomPrice Then
      If MsgBox("客房 主单账户 信用额不足,是否继续客房签单？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
    End If

    Me.m_strOrderNo = lstrOrderNo
    Me.m_strRoomNo = lstrRoomNo
    Me.m_lngBListNo = m_lngBListNo
    ' The flag is set only after both checks pass or are accepted, just before the form closes.
    Me.m_blnUpdateFlag = True
    Me.Close()
    Exit Sub
errH:
    Err.Clear()
  End Sub

  Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
    ' Only Enter runs a room lookup; typing alone just clears the fields through TextChanged.
    If e.KeyCode = Keys.Enter Then
      Call GetRoomInform(Trim(Me.TextBoxX1.Text), False)
    End If
  End Sub

  Private Sub TextBoxX1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX1.TextChanged
    ' Any edit of the room number invalidates the last lookup. Every detail and balance box is
    ' emptied and the account type reset, so ButtonX1_Click cannot confirm data that belongs to
    ' another room.
    If m_blnIsFristRef = True Then Exit Sub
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
    m_lngBListNo = "0"
  End Sub

  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    On Error GoTo errH
    ' The timer disables itself on the first tick, so focus and the card reader call happen only
    ' once after load.
    Timer1.Enabled = False
    TextBoxX1.Focus()
    If ButtonX4.Enabled = True Then
      Call ButtonX4_Click(sender, e)
    End If
    Exit Sub
errH:
    Err.Clear()
  End Sub

  Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
    On Error GoTo errH
    Dim lblnUpdateFlag As Boolean = False
    ' Opens the card reader dialog. A returned room number is written to TextBoxX1, which clears
    ' the old fields via TextChanged.
    Dim lfrmLogin As New frmRoomReader
    Call lfrmLogin.ShowDialog()

    If lfrmLogin.m_blnUpdateFlag = True Then
      Me.TextBoxX1.Text = lfrmLogin.m_strRoomNo
      lblnUpdateFlag = True
    End If
    ' The dialog is disposed first; the room lookup then refills the fields for the new room.
    Call lfrmLogin.Dispose()
    lfrmLogin = Nothing
    If lblnUpdateFlag = True Then
      Call GetRoomInform(Trim(Me.TextBoxX1.Text), False)
    End If
    Exit Sub
errH:
    Err.Clear()
  End Sub
End Class
