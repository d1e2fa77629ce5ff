' Shows and edits the line items of one bill in ListView1, and keeps the totals boxes, BillView1
' and the clear-table and print buttons in step with that list. RefHadItemList loads a saved
' bill's items from TCP_Bill_Item, newest first. SaveOrderItem adds an item picked in ItemView1 to
' the top of the list, or adds to the count of a matching unsaved row. Each path then calls
' RefreshTotleValue, BillView1.RefreshBillItem and DisplayClearTableButton, in that order. Row
' state lives in sub-item texts and in Tag strings at fixed column positions, so both writers must
' keep the same layout. Most handlers clear any runtime error and return without telling the user.
Partial Public Class frmBillEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ListView1 from the database for an existing bill. For a new bill it only clears the
    ''' list and the two flags, and leaves the totals as they were. Columns are item number (Text),
    ''' then name, unit, price, count, value, type, remarks, package list number and two blank
    ''' columns. SaveOrderItem writes the same layout.
    ''' </summary>
    Private Sub RefHadItemList()
        On Error GoTo ErrorHandle
        Dim dblVal As Double
        Dim cntCount As Integer, cntI As Integer
        Dim objItem As ListViewItem
        Dim fltDefAllBillVal As Double

        ' Both flags are reset before the loop because the loop only ever sets them to True; a row
        ' with a matching flag turns each one back on.
        m_blnHaveSendToPrinter = False
        Me.ListView1.Items.Clear()
        m_blnHaveTimeFlag = False
        If Not m_blnIsNewFlag Then
            sqlstr = "SELECT ListNo,TradeTime,ItemNo,ItemName,ItemUnite,ItemType,ItemCount,ItemPrice,ItemValue,ItemRate,PrintFlag,RateFlag,Remarks,PriceFlag,TimeFlag,ItemLift"
            ' Single quotes in the bill number are doubled to keep it inside the SQL literal.
            ' Sorting by ListNo DESC puts the newest row first, which matches SaveOrderItem
            ' inserting new rows at index 0.
            sqlstr = sqlstr + ",PackageListNo FROM TCP_Bill_Item Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' Order By ListNo DESC"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        cntCount = mds.Tables(0).Rows.Count
                        For cntI = 0 To cntCount - 1
                            objItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemNo")) Then
                                objItem.Text = Trim(mds.Tables(0).Rows(cntI)("ItemNo"))
                            Else
                                objItem.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemName")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(cntI)("ItemName")))
                            Else
                                objItem.SubItems.Add("")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemUnite")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(cntI)("ItemUnite")))
                            Else
                                objItem.SubItems.Add("")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemPrice")) Then
                                dblVal = mds.Tables(0).Rows(cntI)("ItemPrice")
                            Else
                                dblVal = 0
                            End If
                            ' Numbers missing in the database show as "0". For example, a NULL
                            ' ItemPrice shows as "0" rather than a blank cell.
                            objItem.SubItems.Add(Trim(dblVal.ToString))
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemCount")) Then
                                dblVal = mds.Tables(0).Rows(cntI)("ItemCount")
                            Else
                                dblVal = 0
                            End If
                            objItem.SubItems.Add(Trim(dblVal.ToString))
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemValue")) Then
                                dblVal = mds.Tables(0).Rows(cntI)("ItemValue")
                            Else
                                dblVal = 0
                            End If
                            objItem.SubItems.Add(Trim(dblVal.ToString))
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemType")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(cntI)("ItemType")))
                            Else
                                objItem.SubItems.Add("")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("Remarks")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(cntI)("Remarks")))
                            Else
                                objItem.SubItems.Add("")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("PackageListNo")) Then
                                objItem.SubItems.Add(Trim(mds.Tables(0).Rows(cntI)("PackageListNo").ToString))
                            Else
                                ' A missing PackageListNo defaults to "0", the same text
                                ' SaveOrderItem puts in this column for new rows.
                                objItem.SubItems.Add("0")
                            End If

                            ' Two blank columns pad the row to the width SaveOrderItem builds, so
                            ' the Tag indexes 8 and 9 below exist.
                            objItem.SubItems.Add("")
                            objItem.SubItems.Add("")

                            ' The row Tag holds the database ListNo. SaveOrderItem tags its rows
                            ' "0" instead.
                            objItem.Tag = Trim(mds.Tables(0).Rows(cntI)("ListNo").ToString())
                            ' "1" marks the row as loaded from the database. SaveOrderItem merges
                            ' a new pick only into rows marked "0", so saved rows never have their
                            ' counts changed.
                            objItem.SubItems(0 + 1).Tag = "1"
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemRate")) Then
                                ' A missing ItemRate defaults to "100", the same default
                                ' SaveOrderItem gives new rows.
                                objItem.SubItems(1 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("ItemRate").ToString())
                            Else
                                objItem.SubItems(1 + 1).Tag = "100"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("PrintFlag")) Then
                                objItem.SubItems(2 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("PrintFlag").ToString())
                                ' A PrintFlag of 2 or 3 on any row makes DisplayClearTableButton
                                ' show ButtonPB.
                                If mds.Tables(0).Rows(cntI)("PrintFlag") = 2 Or mds.Tables(0).Rows(cntI)("PrintFlag") = 3 Then
                                    m_blnHaveSendToPrinter = True
                                End If
                            Else
                                objItem.SubItems(2 + 1).Tag = "0"
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("RateFlag")) Then
                                objItem.SubItems(3 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("RateFlag").ToString())
                            Else
                                objItem.SubItems(3 + 1).Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("PriceFlag")) Then
                                objItem.SubItems(4 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("PriceFlag").ToString())
                            Else
                                objItem.SubItems(4 + 1).Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("TimeFlag")) Then
                                objItem.SubItems(5 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("TimeFlag").ToString())
                                ' One TimeFlag of 1 on any row is enough to set m_blnHaveTimeFlag
                                ' for the whole bill.
                                If mds.Tables(0).Rows(cntI)("TimeFlag") = 1 Then
                                    m_blnHaveTimeFlag = True
                                End If
                            Else
                                objItem.SubItems(5 + 1).Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(cntI)("ItemLift")) Then
                                objItem.SubItems(6 + 1).Tag = Trim(mds.Tables(0).Rows(cntI)("ItemLift").ToString())
                            Else
                                objItem.SubItems(6 + 1).Tag = "0"
                            End If
                            objItem.SubItems(7 + 1).Tag = "0"
                            objItem.SubItems(8 + 1).Tag = "0"
                            Me.ListView1.Items.Add(objItem)
                        Next
                    End If
                End If
                mds.Clear()
            End If
            fltDefAllBillVal = 0
            ' When a fixed whole-bill amount is active, the current TextBoxC5 value is passed on
            ' so the totals keep it. Otherwise 0 asks RefreshTotleValue to work out the amount
            ' itself.
            If m_blnHaveFixAllBillRateVal Then
                fltDefAllBillVal = main_ParamList.StringToDouble(Me.TextBoxC5.Text)
            End If
            RefreshTotleValue(fltDefAllBillVal)
        End If

        BillView1.RefreshBillItem(Me.ListView1)
        Call DisplayClearTableButton()

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' ButtonC1 shows only when the list is empty and the form is not read-only. ButtonPB follows
    ''' m_blnHaveSendToPrinter, which RefHadItemList sets.
    ''' </summary>
    Private Sub DisplayClearTableButton()
        On Error GoTo ErrorHandle
        If ListView1.Items.Count = 0 Then
            If m_blnReadOnly Then
                ButtonC1.Visible = False
            Else
                ButtonC1.Visible = True
            End If
        Else
            ButtonC1.Visible = False
        End If

        If m_blnHaveSendToPrinter Then
            ButtonPB.Visible = True
        Else
            ButtonPB.Visible = False
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stops both timers so their ticks do not run against a form that is closing.
    ''' </summary>
    Private Sub frmBillEdit_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo ErrorHandle

        Timer1.Enabled = False
        TimerT.Enabled = False

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape goes through the same path as ButtonM1, so the unsaved-items prompt still appears.
    ''' Any other key sends input focus to ItemView1, but only while it is enabled.
    ''' </summary>
    Private Sub frmBillEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error GoTo ErrorHandle

        If e.KeyCode = Keys.Escape Then
            Call ButtonM1_Click(sender, e)
        Else
            If ItemView1.Enabled Then
                Call ItemView1.SetInputFocus()
            End If
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub frmBillEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Maximized fills the screen only through a window manager, which Mono asks; without one the
        ' form keeps its designed width, too narrow for both button groups of BillItemEdit1.
        If Me.WindowState = FormWindowState.Maximized Then Me.Bounds = Screen.FromControl(Me).WorkingArea

        ' m_blnUpdateFlag starts False on each load.
        Timer1.Enabled = True

        m_blnUpdateFlag = False

    End Sub

    ''' <summary>
    ''' Saves the bill header and then switches to the item panel. The new-bill flag is copied
    ''' before SaveBillMain, so the item list is reloaded only when the bill was new at the time of
    ''' the click.
    ''' </summary>
    Private Sub ButtonA1_Click(sender As Object, e As EventArgs) Handles ButtonA1.Click
        On Error GoTo ErrorHandle
        Dim blnNewFlag As Boolean
        blnNewFlag = m_blnIsNewFlag
        If SaveBillMain() Then
            Call InitBillInform(True)
            Call RefreshCommand()
            If blnNewFlag Then
                Call RefHadItemList()
            End If
            ButtonA2.Enabled = True
            ' ButtonA2 is enabled first so the item panel can be reached afterwards as well.
            Call ButtonA2_Click(sender, e)
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggles between panel A and panel B. ButtonB2's Checked state records which one is showing:
    ''' checked means panel A, with the item picker hidden and disabled.
    ''' </summary>
    Private Sub ButtonB2_Click(sender As Object, e As EventArgs) Handles ButtonB2.Click
        On Error GoTo ErrorHandle
        If Me.ButtonB2.Checked = True Then
            Me.ButtonB2.Checked = False
            Me.PBillB.Visible = True
            Me.PBillA.Visible = False
            Me.ItemView1.Enabled = True
            Me.ItemView1.Visible = True
        Else
            Me.ButtonB2.Checked = True
            Me.PBillA.Visible = True
            Me.PBillB.Visible = False
            Me.ItemView1.Enabled = False
            Me.ItemView1.Visible = False
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Always shows panel B with the item picker, whatever ButtonB2 showed before, and puts the
    ''' input focus there.
    ''' </summary>
    Private Sub ButtonA2_Click(sender As Object, e As EventArgs) Handles ButtonA2.Click
        Me.PBillB.Visible = True
        Me.PBillA.Visible = False
        Me.ItemView1.Enabled = True
        Me.ItemView1.Visible = True
        Me.ButtonB2.Checked = False
        Call ItemView1.SetInputFocus()
    End Sub

    Private Sub ButtonM1_Click(sender As Object, e As EventArgs) Handles ButtonM1.Click
        On Error GoTo ErrorHandle
        If m_blnHaveNoSaveFlag Then '有未保存的点单信息，则要保存
            If MsgBox("存在未保存的点单信息，是否要保存点单信息！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                ' In temp mode the bill header is saved first. If that fails, the items are not
                ' saved and the form stays open.
                If m_blnIsTempModle Then
                    If Not SaveBillMain() Then Exit Sub
                End If
                Call SaveBillItem()
            End If
        End If
        ' Closing happens whether or not the user saves. A failed header save, or an error while
        ' saving, skips this line and leaves the form open.
        Me.Close()
        Exit Sub
ErrorHandle:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Returns True when the row was added or merged. An error jumps past Return True and the
    ''' function returns False. Merging needs the same item number, name and price and a row marked
    ''' unsaved ("0"). For example, an unsaved row with count 2 and price 12.5, given a count of 1,
    ''' becomes count 3 with value Math.Round(12.5*3, 2) = 37.5.
    ''' </summary>
    Private Function SaveOrderItem(p_strItemNo As String, p_strItemName As String, _
                                   p_strItemUnite As String, p_fltItemPrice As Double, _
                                   p_fltItemCount As Double, p_strItemType As String, _
                                   p_blnRateFlag As Boolean, p_blnTimeFlag As Boolean, _
                                   p_blnPriceFlag As Boolean, _
                                   Optional p_strSpell As String = "", Optional p_strRemarks As String = "", Optional ByVal p_strTypeListNo As String = "0") As Boolean

        On Error GoTo ErrorHandle
        Dim fltVal As Double
        Dim cntI, cntCount, intListIndex As Integer
        Dim p_objItem As ListViewItem
        Dim fltCount As Double

        ' intListIndex holds the matching row index plus one, so 0 can mean "no match".
        intListIndex = 0 '0，表示不存在点单信息
        cntCount = ListView1.Items.Count
        If cntCount > 0 Then
            For cntI = 0 To cntCount - 1
                If Trim(ListView1.Items(cntI).Text) = p_strItemNo And _
                    ListView1.Items(cntI).SubItems(1).Text = p_strItemName And _
                    main_ParamList.StringToDouble(ListView1.Items(cntI).SubItems(3).Text) = p_fltItemPrice And _
                    Trim(ListView1.Items(cntI).SubItems(1).Tag) = "0" Then
                    intListIndex = cntI + 1
                    Exit For
                End If
            Next
        End If
        If intListIndex > 0 Then
            ' Column 4 is the count and column 5 the value. The value is worked out again from the
            ' new total count, not added to the old value.
            fltCount = main_ParamList.StringToDouble(ListView1.Items(intListIndex - 1).SubItems(4).Text) + p_fltItemCount
            ListView1.Items(intListIndex - 1).SubItems(4).Text = Trim(fltCount.ToString)
            fltVal = Math.Round(p_fltItemPrice * fltCount, 2)
            ListView1.Items(intListIndex - 1).SubItems(5).Text = Trim(fltVal.ToString)
        Else
            fltVal = Math.Round(p_fltItemPrice * p_fltItemCount, 2)
            p_objItem = New ListViewItem
            p_objItem.Text = p_strItemNo
            p_objItem.SubItems.Add(p_strItemName)
            p_objItem.SubItems.Add(p_strItemUnite)
            p_objItem.SubItems.Add(Trim(p_fltItemPrice.ToString))
            p_objItem.SubItems.Add(Trim(p_fltItemCount.ToString))
            p_objItem.SubItems.Add(Trim(fltVal.ToString))
            p_objItem.SubItems.Add(Trim(p_strItemType))
            p_objItem.SubItems.Add(p_strRemarks)
            p_objItem.SubItems.Add("0")
            ' Row Tag "0" and sub-item 1 Tag "0" mark the row as not yet in the database. This
            ' lets later picks merge into it.
            p_objItem.Tag = "0"

            p_objItem.SubItems(0 + 1).Tag = "0"
            p_objItem.SubItems(1 + 1).Tag = "100"
            ' The print-state Tag starts as "1" only when the selected department's default order
            ' state is 1.
            If main_ParamList.m_SelDepartName.m_intDefOrderState = 1 Then
                p_objItem.SubItems(2 + 1).Tag = "1"
            Else
                p_objItem.SubItems(2 + 1).Tag = "0"
            End If

            If p_blnRateFlag Then
                p_objItem.SubItems(3 + 1).Tag = "1"
            Else
                p_objItem.SubItems(3 + 1).Tag = "0"
            End If

            If p_blnPriceFlag Then
                p_objItem.SubItems(4 + 1).Tag = "1"
            Else
                p_objItem.SubItems(4 + 1).Tag = "0"
            End If

            If p_blnTimeFlag Then
                p_objItem.SubItems(5 + 1).Tag = "1"
                m_blnHaveTimeFlag = True
            Else
                p_objItem.SubItems(5 + 1).Tag = "0"
            End If

            p_objItem.SubItems(6 + 1).Tag = "0"

            ' The spell text goes into column 9, after the remarks and the "0" package column, the
            ' same spot RefHadItemList leaves blank.
            p_objItem.SubItems.Add(Trim(p_strSpell))
            p_objItem.SubItems.Add("")
            p_objItem.SubItems(7 + 1).Tag = p_strTypeListNo '采用什么类型菜

            If p_strTypeListNo = "" Then p_strTypeListNo = "0"

            ' The flag in the sub-item 9 Tag is "1" for a non-zero type list number or for item
            ' number "00000", and "0" otherwise.
            If p_strTypeListNo <> "0" Then '属加彩菜
                p_objItem.SubItems(8 + 1).Tag = "1"
            ElseIf p_strItemNo = "00000" Then '属免彩菜
                p_objItem.SubItems(8 + 1).Tag = "1"
            Else
                p_objItem.SubItems(8 + 1).Tag = "0"
            End If


            ' Inserted at index 0 so the newest pick is at the top, matching the descending order
            ' of RefHadItemList.
            ListView1.Items.Insert(0, p_objItem)
        End If

        m_blnHaveNoSaveFlag = True
        ' Any change to the items drops the fixed whole-bill amount. RefreshTotleValue(0) then
        ' works out TextBoxC5 and TextBoxC6 again from the new total.
        m_blnHaveFixAllBillRateVal = False
        RefreshTotleValue(0)
        BillView1.RefreshBillItem(Me.ListView1)
        Call DisplayClearTableButton()

        Return True

ErrorHandle:
        Err.Clear()

    End Function

    '功能:刷新总计信息
    Private Sub RefreshTotleValue(p_fltDefAllBill As Double)
        On Error GoTo ErrorHandle
        Dim cntI, cntCount As Integer
        Dim fltSumCount, fltSumOriginalVal, fltSumFactVal As Double
        Dim dblTempVal As Double

        fltSumCount = 0
        fltSumOriginalVal = 0
        fltSumFactVal = 0

        If m_blnHaveNoSaveFlag Then
            cntCount = ListView1.Items.Count
            If cntCount > 0 Then
                For cntI = 0 To cntCount - 1
                    fltSumCount = fltSumCount + main_ParamList.StringToDouble(ListView1.Items(cntI).SubItems(4).Text)
                    fltSumOriginalVal = fltSumOriginalVal + main_ParamList.StringToDouble(ListView1.Items(cntI).SubItems(5).Text)
                    ' In the list branch count times price is added unrounded. The database branch
                    ' below rounds each row's product to one decimal place before summing.
                    fltSumFactVal = fltSumFactVal + main_ParamList.StringToDouble(ListView1.Items(cntI).SubItems(4).Text) * main_ParamList.StringToDouble(ListView1.Items(cntI).SubItems(3).Text)
                Next
            End If
        Else
            sqlstr = "SELECT SUM(ItemCount) AS SumCount,SUM(ItemValue) AS SumFactValue,SUM(ROUND(ItemCount * ItemPrice,1)) AS SumItemVal FROM TCP_Bill_Item Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumCount")) Then
                            fltSumCount = Trim(mds.Tables(0).Rows(0)("SumCount"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumFactValue")) Then
                            fltSumOriginalVal = Trim(mds.Tables(0).Rows(0)("SumFactValue"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumItemVal")) Then
                            fltSumFactVal = Trim(mds.Tables(0).Rows(0)("SumItemVal"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        TextBoxC1.Text = Trim(fltSumCount.ToString)
        TextBoxC2.Text = Trim(fltSumFactVal.ToString)
        TextBoxC4.Text = Trim(fltSumOriginalVal.ToString)
        ' With p_fltDefAllBill at 0, TextBoxC6 gets ReckonValueRoundDo of the value total and
        ' TextBoxC5 gets the difference. With a fixed amount, for example 5 against a total of
        ' 120, TextBoxC5 shows "5" and TextBoxC6 shows 115.
        If p_fltDefAllBill = 0 Then
            dblTempVal = ReckonValueRoundDo(fltSumOriginalVal)
            TextBoxC6.Text = Trim(dblTempVal.ToString)
            dblTempVal = Math.Round(fltSumOriginalVal - dblTempVal, 2)
            TextBoxC5.Text = Trim(dblTempVal.ToString)
        Else
            TextBoxC5.Text = Trim(p_fltDefAllBill.ToString)
            dblTempVal = Math.Round(fltSumOriginalVal - p_fltDefAllBill, 2)
            TextBoxC6.Text = Trim(dblTempVal.ToString)
        End If
        BillView1.RefreshTotle("合计: " & Trim(fltSumCount.ToString) & "项  " & "¥" & Trim(fltSumFactVal.ToString))
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the clicked item's details from ItemView1 through ByRef arguments, then passes them to
    ''' SaveOrderItem with a count of 1. If blnIsMore is set, a dialog asks for count and price
    ''' first.
    ''' </summary>
    Private Sub ItemView1_MyClick(sender As ItemSuit) Handles ItemView1.MyClick
        On Error GoTo ErrorHandle
        Dim blnRateFlag, blnTimeFlag, blnPriceFlag, blnIsMore As Boolean
        Dim fltPrice, fltCount As Double
        Dim intState As Integer
        Dim strItemNo, strItemName, strItemUnite As String
        Dim strtype As String '点单所属类型

        strItemNo = ""
        strItemName = ""
        strItemUnite = ""

        fltPrice = 0
        strtype = ""

        '是否允许折扣
        blnRateFlag = False
        '是否需要时间
        blnTimeFlag = False
        '是否允许改价
        blnPriceFlag = False

        intState = 0
        fltCount = 1

        blnIsMore = False
        strItemNo = ItemView1.GetSelectItemNo(strItemName, strItemUnite, fltPrice, strtype, blnRateFlag, blnTimeFlag, blnPriceFlag, intState, blnIsMore)
        ' A state below 1 blocks ordering and shows a two-second toast with the item name.
        If intState < 1 Then
            ShowTostMessage(Me, strItemName & "已沽清，不能点单！", 2000, True)
            Exit Sub
        End If

        If blnIsMore Then '数量
            Dim blnRst As Boolean
            blnRst = False
            Dim objItemEdit As New frmBillItemEdit
            objItemEdit.m_strItemNo = strItemNo
            objItemEdit.m_strItemName = strItemName
            objItemEdit.m_strItemUnite = strItemUnite
            objItemEdit.m_fltItemCount = fltCount
            objItemEdit.m_fltItemPrice = fltPrice
            objItemEdit.m_blnCanPrice = blnPriceFlag
            ' The dialog starts with count 1 and the listed price. Price editing is offered only
            ' when blnPriceFlag allows it. Closing without m_blnUpdateFlag set cancels the pick.
            objItemEdit.ShowDialog()
            If objItemEdit.m_blnUpdateFlag Then
                fltPrice = objItemEdit.m_fltItemPrice
                fltCount = objItemEdit.m_fltItemCount
                blnRst = True
            End If
            objItemEdit.Dispose()
            objItemEdit = Nothing
            If Not blnRst Then Exit Sub
        End If

        SaveOrderItem(strItemNo, strItemName, strItemUnite, fltPrice, fltCount, strtype, blnRateFlag, blnTimeFlag, blnPriceFlag, "", "", "0")


        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' While CheckBox1 is checked, ButtonA1, ButtonB1 and ButtonB2 are disabled. Unchecking enables
    ''' all three again.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo ErrorHandle
        If CheckBox1.Checked = True Then
            ButtonA1.Enabled = False
            ButtonB1.Enabled = False
            ButtonB2.Enabled = False
        Else
            ButtonA1.Enabled = True
            ButtonB1.Enabled = True
            ButtonB2.Enabled = True
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

End Class
