''' <summary>
''' Edits one bill item: RefreshItem loads the item's values, GetTimeInform reads its timing and
''' weighing state from TCP_Bill_Item, and RefreshDisplay turns these into labels, text boxes and
''' button states. Price, count and remarks edits stay in the text boxes until Button6 raises
''' MySave. Other buttons either raise events for the host to act on or run stored procedures and
''' updates directly. Permissions from RefreshQuanXian and the public m_blnIsTempModle flag are read
''' only inside RefreshDisplay, so they must be set before RefreshItem or ClearItem to take effect.
''' Every handler clears its own errors, so a failure leaves the control as it was, without any
''' message.
''' </summary>
Public Class BillItemEdit
    Public Event MyClose()
    Public Event MyHuanCai()
    Public Event MyJiaoQi()
    Public Event MyTuiCai(p_strItemNo As String, p_intIndex As Integer)
    ''' <summary>
    ''' The second argument, p_blnItemCount, carries the rounded count as a Double, not a Boolean.
    ''' </summary>
    Public Event MySave(p_fltPrice As Double, p_blnItemCount As Double, p_strRemarks As String, p_intIndex As Integer, p_blnIsFreeFlag As Boolean, p_blnRemarksToAllItem As Boolean)
    Public Event MyStopItemTime()
    Public Event MySetItemLiftOk(p_strItemNo As String, p_intIndex As Integer, p_fltItemCount As Double)
    Public Event MyTuiCaiAll()

    ''' <summary>
    ''' Button7 uses this and does nothing when it is shorter than 10 characters.
    ''' </summary>
    Private m_strBillNo As String
    Private m_strItemNo As String
    Private m_strItemName As String
    Private m_strItemUnite As String
    Private m_fltItemPrice As Double
    Private m_fltItemCount As Double
    Private m_intPrintFlag As Integer
    Private m_strRemarks As String
    ''' <summary>
    ''' The value "0" marks an item with no saved row: no database lookup, no timing or weighing
    ''' actions, and the button states for a temporary order.
    ''' </summary>
    Private m_strListNo As String
    Private m_intIndex As Integer
    Private m_blnPriceFlag As Boolean
    Private m_intTimeFlag As Integer
    Private m_intLiftFlag As Integer            '称重数量确认标志 0-无称重数量 1-称重数量待确认 2-称重数量已确认
    Private m_strItemType As String
    ''' <summary>
    ''' "0" means the item belongs to no package; equal to m_strListNo means the package row itself;
    ''' any other value means a line inside a package.
    ''' </summary>
    Private m_strPCListNo As String

    ''' <summary>
    ''' Public so the host can set it before RefreshItem; when True, RefreshDisplay hides Button4,
    ''' Button5, Button7 and Button2.
    ''' </summary>
    Public m_blnIsTempModle As Boolean = False      '是否是临时下单模式
    Private m_strTimeText As String = ""                '计时生成时间及历时

    Private m_blnCanDelItemFlag As Boolean = False          '是否有权限退菜
    Private m_blnCanFreeItemFlag As Boolean = False         '是否有权限免单

    ''' <summary>
    ''' RefreshItem resets this and ButtonM1 fills it. ClearItem leaves it unchanged.
    ''' </summary>
    Public m_strFreeDoRemarks As String = ""                    '免单说明

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RaiseEvent MyClose()
    End Sub

    ''' <summary>
    ''' GetTimeInform must run before RefreshDisplay, because the display reads m_strTimeText and
    ''' m_intLiftFlag, which only GetTimeInform sets.
    ''' </summary>
    Public Sub RefreshItem(ByVal p_strItemNo As String, ByVal p_strItemName As String,
                           ByVal p_strItemUnite As String, ByVal p_fltItemPrice As Double, ByVal p_fltItemCount As Double,
                           ByVal p_intPrintFlag As Integer, ByVal p_strRemarks As String, ByVal p_strListNo As String,
                           ByVal p_intIndex As Integer, ByVal p_blnPriceFlag As Boolean, ByVal p_intTimeFlag As Integer,
                           ByVal p_strItemType As String, ByVal p_strBillNo As String, ByVal p_strPCListNo As String)
        ' If any step fails, the error is cleared and the display may not be refreshed, so fields
        ' can hold new values while the screen still shows the old item.
        On Error GoTo Error_Handle

        m_strItemNo = p_strItemNo
        m_strItemName = p_strItemName
        m_strItemUnite = p_strItemUnite
        m_fltItemPrice = p_fltItemPrice
        m_fltItemCount = p_fltItemCount
        m_intPrintFlag = p_intPrintFlag
        m_strRemarks = p_strRemarks
        m_strListNo = p_strListNo
        m_intIndex = p_intIndex
        m_blnPriceFlag = p_blnPriceFlag
        m_intTimeFlag = p_intTimeFlag
        m_strItemType = p_strItemType
        m_strBillNo = p_strBillNo
        m_strFreeDoRemarks = ""
        m_strPCListNo = p_strPCListNo

        ' A blank or whitespace list number becomes "0", so every later check treats the item as
        ' unsaved.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        '提取计时项目计时时间相关信息
        GetTimeInform()

        RefreshDisplay()

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    '提取计时项目计时时间相关信息
    Private Sub GetTimeInform()
        On Error GoTo Error_Handle

        ' Resetting first stops timing text or a weighing flag from the previous item from staying
        ' on screen for an unsaved item, or when the query returns no row.
        m_strTimeText = ""
        m_intLiftFlag = 0

        If m_strListNo = "0" Then Exit Sub

        If mds Is Nothing = False Then mds.Clear()
        ' The list number is placed into the SQL as it stands, so it must be numeric text.
        ' SumMinute is the number of whole minutes from TradeTime to the server's current time.
        sqlstr = "SELECT TradeTime,DATEDIFF(Minute,TradeTime,GetDate()) AS SumMinute,TimeP1,TimeP2,TimeP3,TimeP4,TimeFlag,Remarks,ItemLift FROM TCP_Bill_Item WHERE ListNo=" & m_strListNo
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim l_dtmTime As Date
                    Dim l_intTimeFlag As Integer
                    ' A null TimeFlag counts as 0, which takes the elapsed-time branch.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TimeFlag")) = False Then l_intTimeFlag = CInt(mds.Tables(0).Rows(0).Item("TimeFlag")) Else l_intTimeFlag = 0

                    ' Flags 0 and 1 show the start time plus the elapsed time. Any higher flag
                    ' shows the stored Remarks text instead, or leaves the text empty when Remarks
                    ' is null.
                    If l_intTimeFlag < 2 Then
                        Dim l_lngSumMinute As Long
                        If IsDBNull(mds.Tables(0).Rows(0).Item("SumMinute")) = False Then l_lngSumMinute = CLng(mds.Tables(0).Rows(0).Item("SumMinute")) Else l_lngSumMinute = 0
                        ' When TradeTime is null, the text holds only the elapsed part.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then l_dtmTime = CDate(mds.Tables(0).Rows(0).Item("TradeTime")) : m_strTimeText = l_dtmTime.ToString("yyyy-MM-dd HH:mm")

                        ' Splits minutes into hours and minutes; for example, 135 minutes gives 2
                        ' hours and 135 - 120 = 15 minutes.
                        Dim l_lngHou As Long = Int(l_lngSumMinute / 60)
                        l_lngSumMinute = l_lngSumMinute - l_lngHou * 60
                        m_strTimeText &= "    历时：" & Trim(l_lngHou.ToString) & " 小时," & Trim(l_lngSumMinute.ToString) & " 分钟"
                    ElseIf IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        m_strTimeText = CStr(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If

                    ' ItemLift is read whatever the timing flag, and a null counts as 0 (no
                    ' weighed quantity).
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemLift")) = False Then m_intLiftFlag = CInt(mds.Tables(0).Rows(0).Item("ItemLift")) Else m_intLiftFlag = 0
                End If
            End If

            mds.Clear()
        End If

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the control to a blank unsaved state. Bill number, free-item remarks and permissions
    ''' are kept.
    ''' </summary>
    Public Sub ClearItem()
        On Error GoTo Error_Handle

        m_strItemNo = ""
        m_strItemName = ""
        m_strItemUnite = ""
        m_fltItemPrice = 0
        m_fltItemCount = 0
        m_intPrintFlag = 0
        m_strRemarks = ""
        m_strListNo = "0"
        m_intIndex = 0
        m_blnPriceFlag = False
        m_intTimeFlag = 0
        m_strTimeText = ""
        m_strItemType = ""
        m_intLiftFlag = 0
        m_strPCListNo = "0"

        RefreshDisplay()

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order of blocks matters: the print-flag block enables ButtonM2 and ButtonM3, and the
    ''' later timing and weighing blocks may disable them again. For example, print flag 1 with time
    ''' flag 1 ends with both disabled.
    ''' </summary>
    Private Sub RefreshDisplay()
        On Error GoTo Error_Handle

        LabelT1.Text = m_strItemName
        ' Shows the price alone, or price/unit when a unit is set; for example, 38 and a unit give
        ' "38/" followed by the unit.
        If m_strItemUnite.Length > 0 Then LabelT2.Text = Trim(m_fltItemPrice.ToString) & "/" & m_strItemUnite Else LabelT2.Text = Trim(m_fltItemPrice.ToString)

        ' Compares the package list number with this item's own list number to decide which
        ' package text LabelP1 shows.
        If m_strPCListNo <> "0" Then
            If m_strPCListNo = m_strListNo Then
                LabelP1.Text = "套餐项目"
            Else
                LabelP1.Text = "套餐内明细项目"
            End If
        Else
            LabelP1.Text = ""
        End If

        LabelT5.Text = Trim(m_strItemType)
        LabelT4.Text = m_strTimeText

        If m_blnIsTempModle Then
            Button4.Visible = False
            Button5.Visible = False
            Button7.Visible = False
            Button2.Visible = False
        Else
            Button4.Visible = True
            Button5.Visible = True
            Button7.Visible = True
            Button7.Enabled = True
            Button2.Visible = True
        End If
        ' Enabled here on every refresh; the permission check below may disable it again.
        ButtonM1.Enabled = True

        ' Unsaved items cannot use Button2, but their count can still be stepped.
        If m_strListNo = "0" Then
            LabelT3.Text = "临时点单"
            Button2.Enabled = False
            ButtonM2.Enabled = True
            ButtonM3.Enabled = True
        Else
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False

            ' Print flag 1 and unknown values allow count changes. Flags 2 and 3 allow Button2.
            ' Flag 4 allows neither.
            Select Case m_intPrintFlag
                Case 1
                    LabelT3.Text = "缓菜"
                    Button2.Enabled = False
                    ButtonM2.Enabled = True
                    ButtonM3.Enabled = True
                Case 2
                    LabelT3.Text = "已下单"
                    Button2.Enabled = True
                Case 3
                    LabelT3.Text = "已出品"
                    Button2.Enabled = True
                Case 4
                    LabelT3.Text = "已上菜"
                    Button2.Enabled = False
                Case Else
                    LabelT3.Text = "点单"
                    Button2.Enabled = False
                    ButtonM2.Enabled = True
                    ButtonM3.Enabled = True
            End Select
        End If

        ' The price box is editable only when the item's price flag is set. ButtonM1 can still
        ' write "0" into it.
        If m_blnPriceFlag Then
            TextBoxT1.Enabled = True
        Else
            TextBoxT1.Enabled = False
        End If
        TextBoxT1.Text = Trim(m_fltItemPrice.ToString)
        TextBoxT2.Text = Trim(m_fltItemCount.ToString)
        TextBoxT3.Text = Trim(m_strRemarks)
        ' Resetting the tag to "0" stops an apply-to-all choice from a previous item carrying over
        ' to this item's save.
        TextBoxT3.Tag = "0"
        ' ButtonM5_Click chooses its action from the text set here, so these texts must stay
        ' identical to the one it compares with.
        If m_intTimeFlag = 1 Then
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False
            ButtonM4.Enabled = False
            TextBoxT2.Enabled = False

            ' Timing actions need a saved row, so ButtonM5 stays hidden for unsaved items.
            If m_strListNo = "0" Then
                ButtonM5.Visible = False
            Else
                ButtonM5.Visible = True
            End If

            ButtonM5.Text = "结束计时"
            ButtonM5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ElseIf m_intTimeFlag = 2 Then
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False
            ButtonM4.Enabled = False
            TextBoxT2.Enabled = False

            If m_strListNo = "0" Then
                ButtonM5.Visible = False
            Else
                ButtonM5.Visible = True
            End If

            ButtonM5.Text = "恢复计时"
            ButtonM5.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Else
            TextBoxT2.Enabled = True
            ButtonM5.Visible = False
        End If

        '权限控制
        If m_blnCanFreeItemFlag = False Then
            ButtonM1.Enabled = False
        End If

        '权限控制
        Button3.Enabled = True
        ' Unsaved items can always use Button3. Saved ones need the delete permission.
        If m_strListNo <> "0" Then
            If m_blnCanDelItemFlag = False Then
                Button3.Enabled = False
            End If
        End If

        '处理称重数量操作按钮
        ButtonM4.Visible = False
        ' ButtonM4 appears only while a weighed quantity is waiting for confirmation (flag 1).
        ' After confirmation (flag 2) it stays hidden and the count stays locked.
        If m_intLiftFlag = 1 Then
            ButtonM4.Visible = True
            ButtonM4.Enabled = True
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False
            TextBoxT2.Enabled = False
        ElseIf m_intLiftFlag = 2 Then
            ButtonM4.Enabled = False
            ButtonM2.Enabled = False
            ButtonM3.Enabled = False
            TextBoxT2.Enabled = False
        End If

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        RaiseEvent MyHuanCai()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        RaiseEvent MyJiaoQi()
    End Sub

    Private Sub ButtonM2_Click(sender As Object, e As EventArgs) Handles ButtonM2.Click
        On Error GoTo Error_Handle

        ' Adds one to whatever the count box holds; for example, "2.5" becomes "3.5". Nothing is
        ' saved until Button6.
        TextBoxT2.Text = Trim((main_ParamList.StringToDouble(Me.TextBoxT2.Text) + 1).ToString)

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonM3_Click(sender As Object, e As EventArgs) Handles ButtonM3.Click
        On Error GoTo Error_Handle

        ' Subtracts one from the count box with no lower limit applied here; the result is only
        ' sent when Button6 is pressed.
        TextBoxT2.Text = Trim((main_ParamList.StringToDouble(Me.TextBoxT2.Text) - 1).ToString)

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the message dialog as type 2. On confirmation it keeps only the remarks and sets the
    ''' price text to "0". Button6 then reports the item as free if its loaded price was above zero.
    ''' </summary>
    Private Sub ButtonM1_Click(sender As Object, e As EventArgs) Handles ButtonM1.Click
        On Error GoTo Error_Handle

        Dim l_frmForm As New frmSendPrintMsg
        l_frmForm.m_intTypeID = 2
        l_frmForm.ShowDialog()

        If l_frmForm.m_blnUpdateFlag Then
            '只记录免单说明
            m_strFreeDoRemarks = l_frmForm.m_strRemarks
            TextBoxT1.Text = "0"
        End If
        l_frmForm.Dispose()

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo Error_Handle

        ' Passes the item number and its index so the host can find which row to remove.
        RaiseEvent MyTuiCai(m_strItemNo, m_intIndex)

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        On Error GoTo Error_Handle

        RaiseEvent MyTuiCaiAll()

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Collects the edited values and raises MySave; it writes nothing to the database itself.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        On Error GoTo Error_Handle

        Dim l_fltPrice As Double
        Dim l_fltCount As Double
        Dim l_strRemarks As String
        Dim l_blnIsFreeFlag As Boolean

        l_fltPrice = main_ParamList.StringToDouble(Me.TextBoxT1.Text)
        ' The count is rounded to one decimal with .NET's default rounding to even; for example,
        ' 2.25 becomes 2.2.
        l_fltCount = Math.Round(main_ParamList.StringToDouble(Me.TextBoxT2.Text), 1)
        l_strRemarks = Trim(Me.TextBoxT3.Text)

        l_blnIsFreeFlag = False
        Dim l_blnRemarksToAllItem As Boolean = False

        ' The tag is "1" only after ButtonM6 confirmed remarks for all items since the last
        ' refresh.
        If Trim(Me.TextBoxT3.Tag) = "1" Then l_blnRemarksToAllItem = True

        ' Free means the loaded price was positive and the entered price is zero; for example, 38
        ' then "0" gives True, while a loaded price of 0 gives False.
        If m_fltItemPrice > 0 And l_fltPrice = 0 Then
            l_blnIsFreeFlag = True
        End If

        RaiseEvent MySave(l_fltPrice, l_fltCount, l_strRemarks, m_intIndex, l_blnIsFreeFlag, l_blnRemarksToAllItem)

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' After a Yes, the stored procedure runs with 1 to resume timing or 0 to stop it. The host is
    ''' told through MyStopItemTime only if the command succeeds.
    ''' </summary>
    Private Sub ButtonM5_Click(sender As Object, e As EventArgs) Handles ButtonM5.Click
        On Error GoTo Error_Handle

        If Trim(ButtonM5.Text) = "恢复计时" Then
            If MsgBox("确实要恢复计时吗，一旦恢复计时 原来产生的费用将自动撤销！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                sqlstr = "EXECUTE TCP_StopTimeItem " & m_strListNo & ",1"
                If RunCommSql(sqlstr, True, False, False) Then
                    RaiseEvent MyStopItemTime()
                End If
            End If
        Else
            If MsgBox("确实要结束计时吗，一旦结束计时将自动生成当前计时费用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                sqlstr = "EXECUTE TCP_StopTimeItem " & m_strListNo & ",0"
                If RunCommSql(sqlstr, True, False, False) Then
                    RaiseEvent MyStopItemTime()
                End If
            End If
        End If

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The parameters are untyped and are stored as they are. They take effect only on the next
    ''' RefreshDisplay, which runs through RefreshItem or ClearItem.
    ''' </summary>
    Public Sub RefreshQuanXian(p_blnCanDelItemFlag, p_blnCanFreeItemFlag)
        m_blnCanDelItemFlag = p_blnCanDelItemFlag
        m_blnCanFreeItemFlag = p_blnCanFreeItemFlag
    End Sub

    Private Sub ButtonM4_Click(sender As Object, e As EventArgs) Handles ButtonM4.Click
        On Error GoTo Error_Handle

        ' Weighing confirmation needs a saved row.
        If m_strListNo = "0" Then Exit Sub

        Dim l_fltNewItemCount As Double = 0

        Dim l_frmForm As New frmItemLiftSetOk
        l_frmForm.ShowDialog()
        If l_frmForm.m_blnUpdateFlag Then
            l_fltNewItemCount = l_frmForm.m_fltNewItemCount
        End If
        l_frmForm.Dispose()
        l_frmForm = Nothing
        ' A cancelled dialog leaves the count at 0, so nothing is written.
        If l_fltNewItemCount > 0 Then
            ' The update applies only while the row is still pending (ItemLift=1). It marks the
            ' row confirmed and recomputes the value as count × price × rate percent, rounded to 2
            ' places; for example, 1.5 × 40 × 100 × 0.01 = 60.00.
            sqlstr = "UPDATE TCP_Bill_Item Set ItemLift=2,ItemCount=" & Trim(l_fltNewItemCount.ToString) & ",ItemValue=Round(" & Trim(l_fltNewItemCount.ToString) & " * ItemPrice * ItemRate * 0.01,2) Where ItemLift=1 And ListNo=" & m_strListNo
            If RunCommSql(sqlstr, True, False, False) Then
                TextBoxT2.Text = Trim(l_fltNewItemCount.ToString)
                RaiseEvent MySetItemLiftOk(m_strItemNo, m_intIndex, l_fltNewItemCount)
            Else
                ShowTostMessage(Me, "保存称重数量失败！", 2000, True)
            End If
        End If

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The button is disabled at once so it cannot be pressed again while the dialog is open. After
    ''' a successful send it stays disabled; on cancel or failure it is enabled again.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo Error_Handle

        Button2.Enabled = False

        Dim l_strMsg As String = ""

        Dim l_frmForm As New frmSendPrintMsg
        l_frmForm.m_intTypeID = 1

        l_frmForm.ShowDialog()

        If l_frmForm.m_blnUpdateFlag Then
            l_strMsg = l_frmForm.m_strRemarks

            ' Sends an empty bill number with this item's list number, so the request targets just
            ' this item. Single quotes in the user name and message are doubled so they stay
            ' inside the SQL strings.
            sqlstr = "EXECUTE TCP_PrintAllBillComm '',"
            sqlstr &= Trim(m_strListNo)
            sqlstr &= ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(l_strMsg, "'", "''") & "'"

            If RunCommSql(sqlstr, True, False, False) Then
                ShowTostMessage(Me, "发送催菜请求成功！", 2000, True)
                l_frmForm.Dispose()
                Exit Sub
            End If
        End If

        l_frmForm.Dispose()
        l_frmForm = Nothing

        Button2.Enabled = True

        Exit Sub
Error_Handle:
        Button2.Enabled = True
        If l_frmForm IsNot Nothing Then l_frmForm.Dispose()
        Err.Clear()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        On Error GoTo Error_Handle

        ' Also runs before the button is disabled, so a short bill number leaves the button
        ' unchanged.
        If m_strBillNo.Length < 10 Then Exit Sub

        Button7.Enabled = False

        Dim l_strMsg As String = ""

        Dim l_frmForm As New frmSendPrintMsg
        l_frmForm.m_intTypeID = 0

        l_frmForm.ShowDialog()

        If l_frmForm.m_blnUpdateFlag Then
            l_strMsg = l_frmForm.m_strRemarks

            ' Sends the bill number with list number 0, so the message covers the whole bill
            ' instead of one item.
            sqlstr = "EXECUTE TCP_PrintAllBillComm '"
            sqlstr &= Trim(m_strBillNo)
            sqlstr &= "',0,'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(l_strMsg, "'", "''") & "'"

            If RunCommSql(sqlstr, True, False, False) Then
                ShowTostMessage(Me, "发送整桌说明成功！", 2000, True)
                l_frmForm.Dispose()
                Exit Sub
            End If
        End If

        l_frmForm.Dispose()
        l_frmForm = Nothing

        Button7.Enabled = True

        Exit Sub
Error_Handle:
        Button7.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the dialog as type 3. It either appends the chosen remarks with a comma or replaces
    ''' them; for example, "A" plus "B" gives "A,B". The tag records the apply-to-all choice for
    ''' Button6.
    ''' </summary>
    Private Sub ButtonM6_Click(sender As Object, e As EventArgs) Handles ButtonM6.Click
        On Error GoTo Error_Handle

        Dim l_frmForm As New frmSendPrintMsg
        l_frmForm.m_intTypeID = 3

        l_frmForm.ShowDialog()

        If l_frmForm.m_blnUpdateFlag Then
            Dim l_blnToAllItem As Boolean = l_frmForm.m_blnToAllItem

            If l_frmForm.m_blnAddItemFlag Then
                If Trim(Me.TextBoxT3.Text).Length > 0 Then
                    Me.TextBoxT3.Text = Trim(Me.TextBoxT3.Text) & "," & l_frmForm.m_strRemarks
                Else
                    Me.TextBoxT3.Text = l_frmForm.m_strRemarks
                End If
            Else
                Me.TextBoxT3.Text = l_frmForm.m_strRemarks
            End If

            If l_blnToAllItem Then
                Me.TextBoxT3.Tag = "1"
            Else
                Me.TextBoxT3.Tag = "0"
            End If
        End If

        l_frmForm.Dispose()
        l_frmForm = Nothing

        Exit Sub
Error_Handle:
        Err.Clear()
    End Sub
End Class
