' Handles the item-editing side of the bill editing form. It covers the popup editor's events for
' saving price, count and remarks, marking items free, holding or releasing them, and returning
' one item or the whole bill, along with split printing, package display and picking the next free
' fast-mode table. Each routine reads or writes TCP_Bill_Item through RunCommSql or GetDateSet,
' then brings ListView1 into line; each row's Tag holds the item ListNo, blank or "0" while
' unsaved. Most handlers use On Error GoTo with Err.Clear, so a runtime error ends the routine
' silently with whatever state it had reached. Form flags link the steps: m_blnHaveNoSaveFlag
' blocks or triggers a save, m_blnUpdateFlag records that the bill changed, and
' m_blnHaveFixAllBillRateVal is reset when items change.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar

Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

    '更新修改标志
    '主单帐单编号
    '主单台号
    '主单台名称
    '服务器当前时间
    '记录是否出现了未保存的项目
    '是否有预订单套餐
    '是否已经固定所有加菜的折扣、优惠等信息

    '得到快餐模式自动生成台号
    Private Function GetFastModleTableNo(ByVal p_strTableNo As String) As String
        ' Returns the TableNo of a free table (TableState=0) whose type has DListNo=1 and
        ' FastFlag>0, preferring the first one numbered after p_strTableNo. TRow 1 rows are those
        ' later tables, and the TRow 2 row is one free table of any number, so the ORDER BY puts
        ' this wrap-around choice last. Example: with free tables A03, A07 and A09 and input A05,
        ' A07 is returned. The comparison is on strings, so "10" sorts before "9". The same row
        ' also sets m_strTableName and m_datServerTime. Returns "" when nothing is free or the
        ' query fails.
        On Error GoTo ErrorHand
        GetFastModleTableNo = ""
        m_strTableName = ""

        sqlstr = "SELECT 1 AS TRow,a.TableNo,GetDate() AS ServerTime,a.TableName FROM TCP_Table_Inform a,TCP_Table_Type b " & _
                "Where a.TypeListNo=b.ListNo And b.DListNo=1 And b.FastFlag>0 And a.TableState=0 And a.TableNo>'" & Replace(p_strTableNo, "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT TOP 1 2 AS TRow,a.TableNo,GetDate() AS ServerTime,a.TableName FROM TCP_Table_Inform a,TCP_Table_Type b " & _
                "Where a.TypeListNo=b.ListNo And b.DListNo=1 And b.FastFlag>0 And a.TableState=0"
        sqlstr = sqlstr & " ORDER BY TRow ASC,a.TableNo ASC"
        ' mds is shared by every query in the form, so it is cleared before reuse and again after
        ' reading, and no result outlives the routine that fetched it.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TableNo")) Then
                        GetFastModleTableNo = Trim(CStr(mds.Tables(0).Rows(0).Item("TableNo")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TableName")) Then
                        m_strTableName = Trim(CStr(mds.Tables(0).Rows(0).Item("TableName")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        m_datServerTime = CDate(Trim(CStr(mds.Tables(0).Rows(0).Item("ServerTime"))))
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
ErrorHand:
        Err.Clear()
    End Function

    '改单项目列表响应键盘事件
    Private Sub ItemView1_MyKeyCodeDo(ByVal p_intDoID As Integer, ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemView1.MyKeyCodeDo
        ' Maps the list's key action codes 0 to 7 onto button handlers. Each handler is called
        ' only when its button is enabled, so the keyboard obeys the same enabled state as the
        ' mouse; any other code does nothing.
        On Error GoTo ErrHand
        Select Case p_intDoID
            Case 0
                If ButtonB4.Enabled Then ButtonB4_Click(sender, e)
            Case 1
                If ButtonB5.Enabled Then ButtonB5_Click(sender, e)
            Case 2
                If ButtonB7.Enabled Then ButtonB7_Click(sender, e)
            Case 3
                If ButtonB3.Enabled Then ButtonB3_Click(sender, e)
            Case 4
                If ButtonB2.Enabled Then ButtonB2_Click(sender, e)
            Case 5
                '分单打印
                If ButtonB6.Enabled Then ButtonB6_Click(sender, e)
            Case 6
                If ButtonB1.Enabled Then ButtonB1_Click(sender, e)
            Case 7
                If ButtonM1.Enabled Then ButtonM1_Click(sender, e)
        End Select
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows or hides the on-screen keyboard, then returns input focus to the item list unless the
    ''' list is disabled because the item editor is open.
    ''' </summary>
    Private Sub ItemView1_MyShowKey(ByVal p_blnCheck As Boolean) Handles ItemView1.MyShowKey
        '是否显示键盘
        On Error GoTo ErrHand
        If p_blnCheck Then
            Keyboard1.Visible = True
        Else
            Keyboard1.Visible = False
        End If
        If ItemView1.Enabled Then ItemView1.SetInputFocus()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '改单项目点击
    Private Sub BillView1_MyClick(ByVal sender As BillItem) Handles BillView1.MyClick
        Dim objBillItem As BillItem
        ' The item list stays disabled while the popup editor is open; BillItemEdit1_MyClose
        ' re-enables it, and most editor actions end by calling that close.
        ItemView1.Enabled = False
        BillItemEdit1.Visible = True
        objBillItem = CType(sender, BillItem)
        Dim l_strBillNo As String = ""
        ' A new bill has no saved number yet, so an empty string is passed to the editor in its
        ' place.
        If m_blnIsNewFlag = False Then l_strBillNo = m_strBillNo
        BillItemEdit1.RefreshItem(objBillItem.m_strItemNo, objBillItem.m_strItemName, objBillItem.m_strItemUnite, objBillItem.m_fltItemPrice, objBillItem.m_fltItemCount, objBillItem.m_intPrintFlag, objBillItem.m_strRemarks, objBillItem.m_strListNo, objBillItem.m_intIndex, objBillItem.m_blnPriceFlag, objBillItem.m_intTimeFlag, objBillItem.m_strItemType, l_strBillNo, objBillItem.m_strPCListNo)
    End Sub

    '关闭修改菜品
    Private Sub BillItemEdit1_MyClose() Handles BillItemEdit1.MyClose
        BillItemEdit1.Visible = False
        ItemView1.Enabled = True
        ItemView1.SetInputFocus()
    End Sub

    '设置缓菜
    Private Sub BillItemEdit1_MyHuanCai() Handles BillItemEdit1.MyHuanCai
        ' Holds the selected saved items by moving PrintFlag from 0 to 1. It needs an existing
        ' bill with nothing unsaved, since unsaved rows have no ListNo in the table.
        On Error GoTo ErrHand
        Dim strListNo As String
        If m_blnIsNewFlag Then Exit Sub
        If m_blnHaveNoSaveFlag Then
            '还存在未保存的项目
            ShowTostMessage(Me, "请先保存点单信息！", 1000, True)
            Exit Sub
        End If
        strListNo = BillView1.GetSelectedListNo
        ' The code drops the first character of the selection string and turns each comma into an
        ' OR; a length of 1 or less means nothing is selected. Example: ",12,15" becomes "12,15"
        ' and then "12 OR ListNo=15", which gives the filter (ListNo=12 OR ListNo=15).
        If strListNo.Length <= 1 Then Return
        strListNo = Mid(strListNo, 2)
        strListNo = strListNo.Replace(",", " OR ListNo=")
        sqlstr = "Update TCP_Bill_Item SET PrintFlag=1" & _
                " WHERE PrintFlag=0 And Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And (ListNo=" & strListNo & ")"
        If RunCommSql(sqlstr, True, False, False) Then
            ShowTostMessage(Me, "设置缓菜成功！", 1000, True)
            ' The list is reloaded from the database so it shows the new flags.
            Call RefHadItemList()
            m_blnUpdateFlag = True
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '设置缓菜叫起
    Private Sub BillItemEdit1_MyJiaoQi() Handles BillItemEdit1.MyJiaoQi
        ' Reverses the hold by moving selected items from PrintFlag 1 back to 0. It uses the same
        ' new-bill and unsaved-item checks and the same selection-to-filter conversion.
        On Error GoTo ErrHand
        Dim strListNo As String
        If m_blnIsNewFlag Then Exit Sub
        If m_blnHaveNoSaveFlag Then
            '还存在未保存的项目
            ShowTostMessage(Me, "请先保存点单信息！", 1000, True)
            Exit Sub
        End If
        strListNo = BillView1.GetSelectedListNo
        If strListNo.Length <= 1 Then Return
        strListNo = Mid(strListNo, 2)
        strListNo = strListNo.Replace(",", " OR ListNo=")

        sqlstr = "Update TCP_Bill_Item SET PrintFlag=0" & _
                " WHERE PrintFlag=1 And Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And (ListNo=" & strListNo & ")"
        If RunCommSql(sqlstr, True, False, False) Then
            ShowTostMessage(Me, "设置缓菜叫起成功！", 1000, True)
            Call RefHadItemList()
            m_blnUpdateFlag = True
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '保存单项信息
    Private Sub BillItemEdit1_MySave(ByVal p_fltPrice As Double, ByVal p_blnItemCount As Double, ByVal p_strRemarks As String, ByVal p_intIndex As Integer, ByVal p_blnIsFreeFlag As Boolean, ByVal p_blnRemarksToAllItem As Boolean) Handles BillItemEdit1.MySave
        ' Applies the editor's result to the row at 1-based p_intIndex, and also to the database
        ' when the row is saved. An index outside 1 to the row count exits without closing the
        ' editor.
        On Error GoTo ErrHand
        Dim blnFreeItemFlag As Boolean
        Dim l_intIndex As Integer
        Dim strListNo As String
        Dim blnReturnCount As Double
        Dim intPrintFlag As Integer
        Dim strFreeRemarks As String
        Dim intCount As Integer
        Dim intLoop As Integer
        Dim l_strPriceListNo As String

        blnFreeItemFlag = False
        l_intIndex = p_intIndex
        If l_intIndex <= 0 Or l_intIndex > ListView1.Items.Count Then Exit Sub
        l_intIndex -= 1

        '得到当前列表信息
        l_strPriceListNo = Trim(CStr(ListView1.Items(l_intIndex).Tag))
        If l_strPriceListNo = "" Then l_strPriceListNo = "0"
        blnReturnCount = main_ParamList.StringToDouble(ListView1.Items(l_intIndex).SubItems.Item(4).Text)
        intPrintFlag = main_ParamList.StringToLong(CStr(ListView1.Items(l_intIndex).SubItems.Item(3).Tag))
        If l_strPriceListNo <> "0" Then
            ' Freeing a saved item runs TCP_BillFreeItem with the ListNo, user name and free
            ' remarks, zeroes the shown price and value, and writes a usage log entry.
            If p_blnIsFreeFlag Then
                strFreeRemarks = Trim(BillItemEdit1.m_strFreeDoRemarks)
                '免单
                'EXECUTE TCP_BillFreeItem '序号','用户名','备注'
                sqlstr = "EXECUTE TCP_BillFreeItem " & l_strPriceListNo & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(strFreeRemarks), "'", "''") & "'"
                RunCommSql(sqlstr, True, False, False)
                ListView1.Items.Item(l_intIndex).SubItems.Item(3).Text = "0"
                ListView1.Items.Item(l_intIndex).SubItems.Item(5).Text = "0"
                blnFreeItemFlag = True
                '记录免单项目
                WriteUsedInform("菜品免单！" & m_strBillNo & ",台号:" & m_strTableNo & "," & ListView1.Items.Item(l_intIndex).Text & "|" & ListView1.Items.Item(l_intIndex).SubItems.Item(1).Text)
            End If
        Else
            '记录免单项目
            If p_blnIsFreeFlag Then
                ListView1.Items.Item(l_intIndex).SubItems.Item(10).Text = "1"
                ListView1.Items.Item(l_intIndex).SubItems.Item(10).Tag = Trim(BillItemEdit1.m_strFreeDoRemarks)
                WriteUsedInform("菜品免单，点单未保存前！" & m_strBillNo & ",台号:" & m_strTableNo & "," & ListView1.Items.Item(l_intIndex).Text & "|" & ListView1.Items.Item(l_intIndex).SubItems.Item(1).Text)
            End If
        End If
        '开始判断是否可修改数量和修改备注
        If intPrintFlag < 2 Then
            '!!!已打印，不能调整信息了
            If GetOneItemListIsPrint(l_strPriceListNo) Then
                ShowTostMessage(Me, "该项目已出品，未能更改信息！", 2500, True)
                If blnFreeItemFlag Then GoTo RefreshHand
                Exit Sub
            End If
        End If
        If Not l_strPriceListNo = "0" Then
            '已存在，修改数量和备注，价格的操作
            If intPrintFlag > 1 Then
                sqlstr = "UPDATE TCP_Bill_Item SET ItemValue=Round(ItemCount * " & Trim(p_fltPrice.ToString) & " * ItemRate * 0.01,2)"
                sqlstr = sqlstr & ",ItemPrice=" & Trim(p_fltPrice.ToString) & " WHERE ListNo=" & l_strPriceListNo
                '记录改价
                If mdlDataBase.RunCommSql(sqlstr, True, False, False) Then
                    m_blnUpdateFlag = True
                End If
                '已打印的只能调整价格了
                ShowTostMessage(Me, "该项目已出品，只能保存价格！", 1500, True)
            Else
                ' When the count is unchanged, price and remarks are written directly; a changed
                ' count goes through TCP_BillModifyItem instead.
                If blnReturnCount = p_blnItemCount Then
                    '存在，只调整价格和备注
                    sqlstr = "UPDATE TCP_Bill_Item SET ItemValue=Round(ItemCount * " & Trim(p_fltPrice.ToString) & " * ItemRate * 0.01,2)"
                    sqlstr = sqlstr & ",ItemPrice=" & Trim(p_fltPrice.ToString) & ",Remarks='" & Replace(Trim(p_strRemarks), "'", "''") & "'" & _
                            " WHERE ListNo=" & l_strPriceListNo
                    If RunCommSql(sqlstr, True, False, False) Then
                        m_blnUpdateFlag = True
                    End If
                Else
                    Dim RetCode As Integer = 0

                    'EXECUTE TCP_BillModifyItem '序号',数量,价格,'员工姓名','备注'
                    sqlstr = "EXECUTE TCP_BillModifyItem " & l_strPriceListNo & "," & Trim(p_blnItemCount.ToString) & "," & Trim(p_fltPrice.ToString) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(p_strRemarks), "'", "''") & "'"
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RetCode")) Then
                                    ' The procedure's RetCode is shifted up by one so that 0 can
                                    ' mean no answer: 0 becomes 1 (success), 1 becomes 2 (already
                                    ' printed) and 2 becomes 3 (sold out). With no row or a null
                                    ' code, RetCode stays 0, no branch matches, and the list is
                                    ' still updated below.
                                    RetCode = CInt(mds.Tables(0).Rows(0).Item("RetCode") + 1)
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                    If RetCode = 1 Then
                        m_blnUpdateFlag = True
                    ElseIf RetCode = 2 Then
                        ShowTostMessage(Me, "项目已出品打印，不能调整数量！", 2500, True)
                        If blnFreeItemFlag Then GoTo RefreshHand
                        Exit Sub
                    ElseIf RetCode = 3 Then
                        ShowTostMessage(Me, "项目已沽清，不能调整数量！", 2500, True)
                        If blnFreeItemFlag Then GoTo RefreshHand
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Prepends the remarks and a comma to every other item of the bill with PrintFlag below 3,
        ' excluding the current ListNo. Example: remarks "no chili" on an item whose remarks are
        ' "warm" give "no chili,warm".
        If p_blnRemarksToAllItem Then
            sqlstr = "UPDATE TCP_Bill_Item SET Remarks= '" & Replace(Trim(p_strRemarks), "'", "''") & ",' + Remarks WHERE Bill_No='" & Replace(m_strBillNo, "'", "''") & "' And PrintFlag<3 And ListNo<>" & l_strPriceListNo
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
            End If
            intCount = ListView1.Items.Count
            For intLoop = 0 To intCount - 1
                ' l_strPriceListNo is reused here to hold each row's print flag from the subitem 3
                ' Tag. Rows flagged 0, 1 or 2 mirror the PrintFlag<3 filter, and unsaved rows are
                ' included.
                l_strPriceListNo = Trim(CStr(ListView1.Items(intLoop).SubItems.Item(3).Tag))
                If l_strPriceListNo = "0" Or l_strPriceListNo = "1" Or l_strPriceListNo = "2" Then
                    If Trim(ListView1.Items(intLoop).SubItems.Item(7).Text).Length > 0 Then
                        ListView1.Items(intLoop).SubItems.Item(7).Text = Trim(p_strRemarks) & "," & ListView1.Items(intLoop).SubItems.Item(7).Text
                    Else
                        ListView1.Items(intLoop).SubItems.Item(7).Text = Trim(p_strRemarks)
                    End If
                End If
            Next
        End If
        ' The row display is brought in line with what was saved: the price always, the remarks
        ' and count only for rows with a flag below 2.
        ListView1.Items.Item(l_intIndex).SubItems.Item(3).Text = Trim(p_fltPrice.ToString)
        If intPrintFlag < 2 Then
            ListView1.Items.Item(l_intIndex).SubItems.Item(7).Text = Trim(p_strRemarks)
            If Not blnReturnCount = p_blnItemCount Then ListView1.Items.Item(l_intIndex).SubItems.Item(4).Text = Trim(p_blnItemCount.ToString)
        End If
        ' The value is recomputed locally as price times count times the rate in the subitem 2 Tag
        ' times 0.01, rounded to two places, which is the same formula the SQL uses.
        ListView1.Items.Item(l_intIndex).SubItems.Item(5).Text = Trim(CStr(Math.Round(p_fltPrice * main_ParamList.StringToDouble(ListView1.Items(l_intIndex).SubItems.Item(4).Text) * main_ParamList.StringToDouble(CStr(ListView1.Items(l_intIndex).SubItems.Item(2).Tag)) * 0.01, 2)))
' Shared exit: totals are recalculated, the bill view page is refreshed and the editor is closed.
RefreshHand:
        RefreshTotleValue(0)
        '更新缓存
        BillView1.RefreshPageItem()
        BillItemEdit1_MyClose()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '设置菜品调整成功
    Private Sub BillItemEdit1_MySetItemLiftOk(ByVal p_strItemNo As String, ByVal p_intIndex As Integer, ByVal p_fltItemCount As Double) Handles BillItemEdit1.MySetItemLiftOk
        On Error GoTo ErrHand
        ' Unsaved items are saved first; then the fixed-discount flag is reset, the list is
        ' reloaded from stored data, the bill is marked changed and the editor is closed.
        If m_blnHaveNoSaveFlag Then
            '如果没有保存将其保存
            SaveBillItem()
        End If
        m_blnHaveFixAllBillRateVal = False
        RefHadItemList()
        m_blnUpdateFlag = True
        BillItemEdit1_MyClose()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '设置停止计时菜品
    Private Sub BillItemEdit1_MyStopItemTime() Handles BillItemEdit1.MyStopItemTime
        On Error GoTo ErrHand
        ' Follows the same sequence as BillItemEdit1_MySetItemLiftOk: save pending items, reset
        ' the fixed-discount flag, reload, mark the bill changed and close the editor.
        If m_blnHaveNoSaveFlag Then
            '如果没有保存将其保存
            SaveBillItem()
        End If
        m_blnHaveFixAllBillRateVal = False
        RefHadItemList()
        m_blnUpdateFlag = True
        BillItemEdit1_MyClose()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '退菜
    Private Sub BillItemEdit1_MyTuiCai(ByVal p_strItemNo As String, ByVal p_intIndex As Integer) Handles BillItemEdit1.MyTuiCai
        ' Returns the item at 1-based p_intIndex; an out-of-range index exits with the editor
        ' still open.
        On Error GoTo ErrHand
        Dim l_intIndex As Integer
        Dim strLitNo As String
        Dim intPrintFlag As Integer
        l_intIndex = p_intIndex
        If l_intIndex <= 0 Or l_intIndex > ListView1.Items.Count Then Exit Sub
        l_intIndex -= 1

        strLitNo = Trim(CStr(ListView1.Items(l_intIndex).Tag))
        If strLitNo = "" Then strLitNo = "0"
        intPrintFlag = main_ParamList.StringToLong(CStr(ListView1.Items(l_intIndex).SubItems.Item(3).Tag))

        ' An unsaved row exists only in the list, so removing it is enough; the bill view and the
        ' clear-table button state are then refreshed.
        If strLitNo = "0" Then
            m_blnHaveFixAllBillRateVal = False
            '未点单前，直接删除即可
            ListView1.Items.Item(l_intIndex).Remove()
            BillView1.RefreshPageItem()
            DisplayClearTableButton()
        Else
            '点单后，就必须调整帐单中的项目，还要打印退菜单
            Dim frmDelete As New frmItemDelete
            frmDelete.m_strCBListNo = strLitNo
            frmDelete.m_strBillNo = Trim(m_strBillNo)
            frmDelete.m_strTableNo = Trim(m_strTableNo)
            frmDelete.ShowDialog()
            If frmDelete.m_blnUpdateFlag Then
                m_blnUpdateFlag = True
                m_blnHaveFixAllBillRateVal = False
                m_blnHaveNoSaveFlag = True
                RefHadItemList()
            End If
            ' The dialog is disposed whether or not it made a change.
            frmDelete.Dispose()
            frmDelete = Nothing
        End If
        BillItemEdit1_MyClose()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '整帐退单
    Private Sub BillItemEdit1_MyTuiCaiAll() Handles BillItemEdit1.MyTuiCaiAll
        ' The whole-bill return dialog is shown only when the list has rows, and the editor is
        ' closed either way.
        On Error GoTo ErrHand
        Dim frmCancel As frmBillCancelItemAll
        If ListView1.Items.Count > 0 Then
            frmCancel = New frmBillCancelItemAll
            frmCancel.m_strBillNo = Trim(m_strBillNo)
            frmCancel.m_strTableNo = Trim(m_strTableNo)
            frmCancel.ShowDialog()
            If frmCancel.m_blnUpdateFlag Then
                m_blnUpdateFlag = True
                m_blnHaveFixAllBillRateVal = False
                m_blnHaveNoSaveFlag = True
                RefHadItemList()
            End If
            frmCancel.Dispose()
            frmCancel = Nothing
        End If
        BillItemEdit1_MyClose()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '显示菜品明细套餐
    Private Sub ItemView1_MyShowPackage() Handles ItemView1.MyShowPackage
        ' Shows the package order dialog for this bill. When the dialog reports an update, the
        ' bill is recorded as having a booked package and the items are reloaded.
        On Error GoTo ErrHand
        Dim frmBook As frmPackageOrder
        frmBook = New frmPackageOrder
        frmBook.m_strBillNo = Trim(m_strBillNo)
        frmBook.ShowDialog()
        If frmBook.m_blnUpdateFlag Then
            m_blnHadBookTaoCanFlag = True
            RefHadItemList()
        End If
        frmBook.Dispose()
        frmBook = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the stored PrintFlag for one ListNo and returns True only when it is above 1. A blank
    ''' or "0" ListNo, a missing row, a null flag or a query error all give False.
    ''' </summary>
    Private Function GetOneItemListIsPrint(ByVal p_strListNo As String) As Boolean
        On Error GoTo ErrHand
        GetOneItemListIsPrint = False
        '明细表序号
        If Trim(p_strListNo) = "" Then p_strListNo = "0"
        If p_strListNo = "0" Then Exit Function
        sqlstr = "SELECT PrintFlag FROM TCP_Bill_Item Where ListNo=" & Trim(p_strListNo)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PrintFlag")) Then
                        If mds.Tables(0).Rows(0).Item("PrintFlag") > 1 Then
                            '已打印了，调整数量不允许
                            GetOneItemListIsPrint = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
ErrHand:
        Err.Clear()
    End Function

    '分单打印
    Private Sub ButtonB6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB6.Click
        ' The button is disabled while the command runs so repeat clicks are ignored, and it is
        ' re-enabled on both the normal path and the error path.
        On Error GoTo ErrHand
        If m_blnIsNewFlag Then Exit Sub
        If Not ButtonB6.Enabled Then Exit Sub
        ButtonB6.Enabled = False
        ' Pending items are saved first so TCP_BillSendToPrint can include them.
        If m_blnHaveNoSaveFlag Then SaveBillItem()
        '分单指令发送
        sqlstr = "EXECUTE TCP_BillSendToPrint '" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            ShowTostMessage(Me, "已发送分单打印指令！", 1500, True)
            Call RefHadItemList()
        End If
        ButtonB6.Enabled = True
        Exit Sub
ErrHand:
        ButtonB6.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The form closes only when SaveBillMainBook reports success; otherwise it stays open.
    ''' </summary>
    Private Sub ButtonA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA3.Click
        On Error GoTo ErrHand
        If SaveBillMainBook() Then
            '关闭帐单编辑界面
            Close()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

End Class
