''' <summary>
''' Shows one WX bill, chosen by the caller through m_strBillNo, and lets the user cancel it, accept
''' it onto a table, or mark it finished. On load, InitWXBillInform copies the WX_Bill_Inform row
''' into the labels and keeps the bill state and table number in private fields. RefreshItemList
''' then fills the list from WX_Bill_Item, with each line's value computed as price times count. The
''' bill state, the men_bar580/581/582 rights and the department's m_intWXCanPayFor setting decide
''' which of Button1, Button3 and Button4 are enabled. Each action asks for confirmation, runs one
''' SQL statement, logs the action, sets m_blnUpdateFlag and closes; every method swallows errors
''' through On Error, so a failed query leaves the form partly filled instead of raising.
''' </summary>
Public Class frmWXBillEdit

    ''' <summary>
    ''' Must be set before the form loads; every query here filters on its trimmed value, with
    ''' single quotes doubled before it goes into the SQL text.
    ''' </summary>
    Public m_strBillNo As String
    ''' <summary>
    ''' Reset to False at the end of loading and set True only after a successful cancel, accept or
    ''' finish, just before the form closes, so it tells whether the bill was changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds BillState from the last InitWXBillInform run; it stays 0 when no row is found or the
    ''' column is null.
    ''' </summary>
    Private m_intWXBillState As Integer = 0
    ''' <summary>
    ''' Filled from the bill's TableNo; it stays empty when there is no row or the value is null,
    ''' and Button3_Click then refuses to accept.
    ''' </summary>
    Private m_strSelTableNo As String = ""

    Private Sub frmWXBillEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo eError

        ' Must run before the Button3 check below, because that check reads m_intWXBillState,
        ' which is set here.
        Call InitWXBillInform()
        Call RefreshItemList()

        ' This runs after InitWXBillInform, so it replaces the Button3 state set there. When
        ' m_intWXCanPayFor is 1, accepting stays off. Otherwise it is on only for state 0
        ' (unpaid) and a user with the accept right.
        If main_ParamList.m_SelDepartName.m_intWXCanPayFor <> 1 Then
            If m_intWXBillState < 1 And GetUserLimits("men_bar581") Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If
        Else
            Button3.Enabled = False
        End If
        ' Cleared after loading, so filling the form is never reported as a change.
        m_blnUpdateFlag = False

        Exit Sub
eError:
        Err.Clear()
    End Sub

    Private Sub frmCGSItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' 27 is the Escape key code, so Escape closes the form the same way Button2 does.
        If e.KeyCode = 27 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub InitWXBillInform()
        Dim intMemberType As Integer
        Dim dblTotalMoney As Double
        Dim datSCZFsj As DateTime
        Dim intItemCount As Integer
        Dim datFHsj As DateTime
        Dim datWCsj As DateTime
        Dim strMZXX As String

        On Error GoTo eError

        ' Clearing first means a missing row or a null column shows a blank instead of leftover
        ' text.
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT4.Text = ""
        Me.LabelT5.Text = ""
        Me.LabelT6.Text = ""
        Me.LabelT7.Text = ""
        Me.LabelT8.Text = ""
        Me.LabelT9.Text = ""
        Me.LabelT10.Text = ""
        Me.LabelT11.Text = ""
        Me.LabelT12.Text = ""
        Me.LabelT13.Text = ""
        Me.LabelT14.Text = ""
        Me.LabelT15.Text = ""
        Me.TextBox1.Text = ""

        intMemberType = 0

        ' mds and sqlstr are reused by every method here, so the dataset is cleared before each
        ' new query.
        If Not (mds Is Nothing) Then mds.Clear()
        sqlstr = "SELECT * FROM WX_Bill_Inform Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                        Me.LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BillState")) = False Then
                        ' Despite its name, intMemberType carries the bill's BillState and drives
                        ' both the status label and the buttons.
                        intMemberType = mds.Tables(0).Rows(0).Item("BillState")
                    Else
                        intMemberType = 0
                    End If

                    m_intWXBillState = intMemberType
                    ' BillState 1 to 4 get their own labels, and any other value, including a null
                    ' read as 0, gets the unpaid label; for example, 2 shows the accepted label.
                    Select Case intMemberType
                        Case 1
                            strMZXX = "已支付"
                        Case 2
                            strMZXX = "已接单"
                        Case 3
                            strMZXX = "已完成"
                        Case 4
                            strMZXX = "已取消"
                        Case Else
                            strMZXX = "未支付"
                    End Select
                    Me.LabelT2.Text = strMZXX

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) = False Then
                        Me.LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Sub_No"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) = False Then
                        intItemCount = mds.Tables(0).Rows(0).Item("ItemCount")
                    Else
                        intItemCount = 0
                    End If
                    ' A null ItemCount or ItemValue is shown as 0, not left blank like the other
                    ' fields.
                    Me.LabelT4.Text = Trim(intItemCount.ToString)
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ItemValue")) = False Then
                        dblTotalMoney = mds.Tables(0).Rows(0).Item("ItemValue")
                    Else
                        dblTotalMoney = 0
                    End If
                    Me.LabelT5.Text = Trim(dblTotalMoney.ToString)
                    If IsDBNull(mds.Tables(0).Rows(0).Item("PayForTime")) = False Then
                        datSCZFsj = mds.Tables(0).Rows(0).Item("PayForTime")
                        Me.LabelT6.Text = datSCZFsj.ToString("yyyy-MM-dd HH:mm:ss")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("PayForType")) = False Then
                        Me.LabelT7.Text = Trim(mds.Tables(0).Rows(0).Item("PayForType"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SendOutTime")) = False Then
                        datFHsj = mds.Tables(0).Rows(0).Item("SendOutTime")
                        Me.LabelT8.Text = datFHsj.ToString("yyyy-MM-dd HH:mm:ss")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SendOutMan")) = False Then
                        Me.LabelT9.Text = Trim(mds.Tables(0).Rows(0).Item("SendOutMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("FinishTime")) = False Then
                        datWCsj = mds.Tables(0).Rows(0).Item("FinishTime")
                        Me.LabelT10.Text = datWCsj.ToString("yyyy-MM-dd HH:mm:ss")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("FinishMan")) = False Then
                        Me.LabelT11.Text = Trim(mds.Tables(0).Rows(0).Item("FinishMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ReceiveTel")) = False Then
                        Me.LabelT12.Text = Trim(mds.Tables(0).Rows(0).Item("ReceiveTel"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ReceiveMan")) = False Then
                        Me.LabelT13.Text = Trim(mds.Tables(0).Rows(0).Item("ReceiveMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableNo")) = False Then
                        ' The trimmed table number is kept for Button3_Click as well as shown.
                        m_strSelTableNo = Trim(mds.Tables(0).Rows(0).Item("TableNo"))
                        Me.LabelT14.Text = m_strSelTableNo
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) = False Then
                        Me.LabelT15.Text = Trim(mds.Tables(0).Rows(0).Item("ManCount").ToString)
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("ReceiveAddr")) = False Then
                        Me.TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("ReceiveAddr"))
                    End If

                End If
            End If
            ' The dataset is emptied once the single row has been copied out.
            mds.Clear()
        End If

        ' Each known state enables at most one action: 0 enables Button1 (cancel), 1 enables
        ' Button3 (accept), 2 enables Button4 (finish), and 3 or 4 enables none.
        If intMemberType = 0 Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
        If intMemberType = 1 Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If
        If intMemberType = 2 Then
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If

        ' The rights checks run after the state checks, so they can only turn a button off, never
        ' on.
        If GetUserLimits("men_bar580") = False Then Me.Button1.Enabled = False
        If GetUserLimits("men_bar581") = False Then Me.Button3.Enabled = False
        If GetUserLimits("men_bar582") = False Then Me.Button4.Enabled = False

        Exit Sub
eError:
        Err.Clear()
    End Sub

    Private Sub RefreshItemList()
        Dim lvitem As ListViewItem
        Dim datItemValue As Double
        Dim datItemPrice As Double
        Dim datItemCount As Double
        Dim arynum(1) As Double
        Dim i As Long
        Dim intCurIndex As Integer
        Dim lngListCount As Long

        On Error GoTo eError

        ' The selected row index is saved so the same position can be reselected after the reload;
        ' it defaults to 0, which selects the first row.
        intCurIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intCurIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        lvitem = Nothing

        ' arynum(0) accumulates the total quantity and arynum(1) the total value over all lines.
        For i = 0 To 1
            arynum(i) = 0
        Next

        ' ItemValue is computed by the database as Item_Price * Item_Count; for example, 3 × 12.5
        ' gives 37.5.
        sqlstr = "SELECT ListNo,Item_No,Item_Name,wxitemtype,Item_Unite,Item_Price,Item_Count,(Item_Price * Item_Count)AS ItemValue,Remarks FROM WX_Bill_Item Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        sqlstr = sqlstr & "Order By Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngListCount = mds.Tables(0).Rows.Count
                If lngListCount > 0 Then
                    ' The row count becomes the last index, so the loop runs from 0 to count−1.
                    lngListCount = lngListCount - 1
                    For i = 0 To lngListCount
                        lvitem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) = False Then
                            lvitem.Text = Trim(mds.Tables(0).Rows(i).Item("Item_No"))
                        Else
                            ' A single space stands in for null values, so every row gets the same
                            ' eight columns in the same order.
                            lvitem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            lvitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("wxitemtype")) = False Then
                            lvitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("wxitemtype")))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) = False Then
                            lvitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Price")) = False Then
                            datItemPrice = mds.Tables(0).Rows(i).Item("Item_Price")
                            ' Trim is applied to the Double, so the price is shown in its default
                            ' string form, for example 12.5.
                            lvitem.SubItems.Add(Trim(datItemPrice))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Count")) = False Then
                            datItemCount = mds.Tables(0).Rows(i).Item("Item_Count")
                            arynum(0) = arynum(0) + datItemCount
                            lvitem.SubItems.Add(datItemCount.ToString)
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) = False Then
                            datItemValue = mds.Tables(0).Rows(i).Item("ItemValue")
                            arynum(1) = arynum(1) + datItemValue
                            lvitem.SubItems.Add(datItemValue.ToString)
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            lvitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvitem.SubItems.Add(" ")
                        End If
                        ' The Tag keeps the line's ListNo as text, identifying the row apart from
                        ' the displayed columns.
                        lvitem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Me.ListView1.Items.Add(lvitem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is reselected only if it still exists; for example, if row 5 was
        ' selected and only 3 rows come back, nothing is selected.
        If Me.ListView1.Items.Count > intCurIndex Then
            Me.ListView1.Items(intCurIndex).Selected = True
        End If

        lvitem = Nothing

        Exit Sub
eError:
        lvitem = Nothing
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo eError

        ' 6 is the Yes result, so any other answer leaves the bill untouched.
        If MsgBox("确实要设置订单为 取消 吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> 6 Then Exit Sub

        ' The BillState=0 condition limits the cancel to a bill that is still unpaid in the
        ' database; FinishTime takes the server's GetDate() and FinishMan the current user.
        sqlstr = "Update WX_Bill_Inform Set BillState=4,FinishTime=GetDate(),FinishMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And BillState=0"
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("微信点单取消:" & m_strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
eError:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim blnFindTable As Boolean
        Dim intTableState As Integer
        Dim strTableName As String
        Dim strRMBLNo As String

        On Error GoTo eError

        ' The table number is checked before asking for confirmation, because accepting needs a
        ' table to open or merge into.
        If Trim(m_strSelTableNo).Length < 1 Then
            ShowTostMessage(Me, "该单据未指定台号，不能接单！", 2000, True)
            Exit Sub
        End If

        If MsgBox("确实要设置订单为 已接单 状态 吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> 6 Then Exit Sub

        Dim strCHFOrderno As String = ""
        ' Looks for a TCP bill whose remarks contain this bill number as a substring, which shows
        ' the bill was already accepted.
        sqlstr = "SELECT Bill_No FROM TCP_Bill_Inform where remarks like '%" & Replace(Trim(m_strBillNo), "'", "''") & "%'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then strCHFOrderno = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                End If
            End If
            mds.Clear()
        End If

        ' Only a Bill_No longer than 10 characters counts as a match; a shorter or empty one lets
        ' the accept go ahead.
        If strCHFOrderno.Length > 10 Then
            MsgBox("该订单已经接待，系统单号：" & strCHFOrderno & " 不能重复接待！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        intTableState = 0
        strTableName = ""
        blnFindTable = False
        ' The table is looked up only among the selected department's table types, by matching the
        ' type's DListNo; the department list number is inserted without quotes.
        sqlstr = "SELECT TableState,a.TableName FROM TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And a.TableNo='" & Replace(m_strSelTableNo, "'", "''") & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableState")) = False Then
                        intTableState = mds.Tables(0).Rows(0).Item("TableState")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TableName")) = False Then
                        strTableName = Trim(mds.Tables(0).Rows(0).Item("TableName"))
                    End If
                    blnFindTable = True
                End If
            End If
            mds.Clear()
        End If

        strRMBLNo = ""
        If blnFindTable = True Then
            ' A TableState above 0 means the table is in use, so the user must agree to merge
            ' before the first open TCP bill on it (state 1 or 9) is looked up.
            If intTableState > 0 Then
                If MsgBox("台号：" & m_strSelTableNo & " 非空闲状态，此次点单是否并入到已有单据中？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> 6 Then Exit Sub
                sqlstr = "SELECT Bill_No FROM TCP_Bill_Inform WHERE TableNo='" & Replace(m_strSelTableNo, "'", "''") & "' And (BillState=1 OR BillState=9)"
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                                strRMBLNo = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
            End If
        Else
            ' A table number that matches nothing in this department stops the accept.
            MsgBox("未找到 台号：" & m_strSelTableNo & " 信息，不能接单开台！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' A bill number longer than 10 characters is passed as a fourth argument as the merge
        ' target; otherwise the call has three arguments. This also happens when the user agreed
        ' to merge but no open bill was found.
        If strRMBLNo.Length > 10 Then
            sqlstr = "EXECUTE WXG_WeiXinBillToTCP '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',1,'" & Replace(strRMBLNo, "'", "''") & "'"
        Else
            sqlstr = "EXECUTE WXG_WeiXinBillToTCP '" & Replace(Trim(m_strBillNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',1"
        End If
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("微信点单设置已接单:" & m_strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
eError:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo eError

        If MsgBox("确实要设置订单为 已完成 状态 吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> 6 Then Exit Sub

        ' The BillState=2 condition limits finishing to an accepted bill; this sets FinishTime and
        ' FinishMan, the same two columns the cancel sets.
        sqlstr = "Update WX_Bill_Inform Set BillState=3,FinishTime=GetDate(),FinishMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And BillState=2"
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("微信点单设置已完成:" & m_strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
eError:
        Err.Clear()
    End Sub

End Class
