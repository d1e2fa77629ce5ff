' Lets the user order a set package for a bill in the currently selected department, choosing the
' required number of optional items before the order is saved. Loading the form fills ListView2
' with the department's packages, and the selected package's rows then fill ListView1. Users tick
' optional rows in ListView1, which are those whose SelFlag column (sub-item 7) is not "X".
' Button1 checks the ordered quantity, the choice count and sold-out stock, marks unchosen
' optional rows through TempFlag, and saves through a stored procedure. The methods share the
' sqlstr and mds variables, so each query overwrites the previous one's text and data set.
Imports DevComponents.DotNetBar

Public Class frmPackageOrder

    ''' <summary>
    ''' Set to True only after TCP_SaveBillPackage runs successfully, so a caller can tell, after
    ''' the form closes, whether an order was saved.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Must be set by the caller before Button1 is clicked, because it is passed as the bill number
    ''' argument of TCP_SaveBillPackage.
    ''' </summary>
    Public m_strBillNo As String

    ''' <summary>
    ''' Stays True while the form is loading, so selection changes made by RefreshType during
    ''' loading do not trigger a second RefreshItemList call.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmPackageOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RefreshType()

        ' The ordered package quantity defaults to 1; Button1 accepts only values from 1 to 1000.
        TextBox1.Text = "1"
        m_blnUpdateFlag = False
        ' Cleared only after the first RefreshType has run, which already refreshed ListView1
        ' itself.
        m_blnIsFristRefresh = False

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Reloads ListView1 only when a package is actually selected, so deselecting (Count = 0)
        ' leaves the item list as it is.
        If m_blnIsFristRefresh = False Then
            If ListView2.SelectedItems.Count > 0 Then
                RefreshItemList()
            End If
        End If
    End Sub

    Private Sub RefreshType()
        On Error GoTo DbError

        Dim lngCpt As Long
        Dim intIdx As Integer
        Dim intTmpIndex As Integer
        Dim li As ListViewItem

        ' Remembers the selected row position, not the package, so after a reload the same index
        ' is selected again even if the sort order has moved a different package there.
        intTmpIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intTmpIndex = ListView2.SelectedItems.Item(0).Index
        End If

        ListView2.Items.Clear()

        ' Column order in ListView2 is name, ItemCount, ItemValue, SelFlag mark, SelCount,
        ' Remarks; Button1 reads SelCount from sub-item 4, so that position must be kept.
        sqlstr = "SELECT ListNo,ItemName,ItemValue,ItemCount,SelFlag,SelCount,Remarks FROM TCP_Package" & _
                 " WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        sqlstr = sqlstr & " Order By ItemName ASC"
        '读取数据
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCpt = mds.Tables(0).Rows.Count
                If lngCpt > 0 Then
                    ' Rows.Count is turned into the last index for the inclusive For loop; for 3
                    ' rows the loop runs 0 to 2.
                    lngCpt = lngCpt - 1
                    For index As Long = 0 To lngCpt
                        li = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemName")) Then
                            li.Text = Trim(mds.Tables(0).Rows(index)("ItemName"))
                        Else
                            li.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemCount")) Then
                            intIdx = mds.Tables(0).Rows(index)("ItemCount")
                            li.SubItems.Add(Trim(intIdx.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemValue")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(index)("ItemValue").ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        Dim strTmp As String
                        strTmp = " "
                        If Not IsDBNull(mds.Tables(0).Rows(index)("SelFlag")) Then
                            ' Packages with SelFlag above zero get a "√" mark, showing that they
                            ' have optional items.
                            If mds.Tables(0).Rows(index)("SelFlag") > 0 Then
                                strTmp = "√"
                            End If
                        End If
                        li.SubItems.Add(strTmp)

                        If Not IsDBNull(mds.Tables(0).Rows(index)("SelCount")) Then
                            intIdx = mds.Tables(0).Rows(index)("SelCount")
                            li.SubItems.Add(Trim(intIdx.ToString))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("Remarks")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(index)("Remarks")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        '设置标识
                        If Not IsDBNull(mds.Tables(0).Rows(index)("ListNo")) Then
                            ' The package's ListNo is stored in Tag and later used as PListNo in
                            ' RefreshItemList and Button1; "0" is used when it is null.
                            li.Tag = Trim(mds.Tables(0).Rows(index)("ListNo").ToString)
                        Else
                            li.Tag = "0"
                        End If

                        ListView2.Items.Add(li)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' If the list is now shorter than the remembered index, for example 2 items and index 4,
        ' nothing is selected.
        If ListView2.Items.Count > intTmpIndex Then
            ListView2.Items.Item(intTmpIndex).Selected = True
        End If

        li = Nothing

        '刷新项目
        RefreshItemList()

        ' A database error jumps to DbError, which clears the error silently, so ListView2 may be
        ' left partly filled.
        Exit Sub
DbError:
        li = Nothing
        Err.Clear()
    End Sub

    '根据当前选择的套餐,刷新项目列表
    Private Sub RefreshItemList()
        ' Fills ListView1 with the rows of the selected package and keeps the previous selected
        ' index where possible; sub-item positions matter because sub-item 7 (SelFlag) is what the
        ' click, check and order handlers use.
        On Error GoTo DbError

        Dim lngCpt As Long
        Dim intTmpIndex As Integer
        Dim strTmpPListNo As String
        Dim blnSelState As Boolean
        Dim li As ListViewItem

        ' With no package selected, the query still runs with PListNo=0.
        strTmpPListNo = "0"
        If ListView2.Items.Count > 0 AndAlso ListView2.SelectedItems.Count > 0 Then
            strTmpPListNo = Trim(ListView2.SelectedItems.Item(0).Tag)
        End If

        intTmpIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intTmpIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        ' Stops with ListView1 left empty when the selected package's Tag trims to an empty
        ' string.
        If strTmpPListNo.Length < 1 Then
            Exit Sub
        End If

        sqlstr = "SELECT * FROM TCP_Package_List" & _
                 " WHERE PListNo=" & strTmpPListNo & _
                 " Order By ItemNo ASC,ItemName ASC"
        '读取数据
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCpt = mds.Tables(0).Rows.Count
                If lngCpt > 0 Then
                    lngCpt = lngCpt - 1
                    For index As Long = 0 To lngCpt
                        li = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemNo")) Then
                            li.Text = Trim(mds.Tables(0).Rows(index)("ItemNo"))
                        Else
                            li.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemName")) Then
                            li.SubItems.Add(mds.Tables(0).Rows(index)("ItemName"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("TypeName")) Then
                            li.SubItems.Add(mds.Tables(0).Rows(index)("TypeName"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemUnite")) Then
                            li.SubItems.Add(mds.Tables(0).Rows(index)("ItemUnite"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("ItemPrice")) Then
                            li.SubItems.Add(mds.Tables(0).Rows(index)("ItemPrice").ToString)
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("RateFlag")) Then
                            ' RateFlag and IntegFlag become "√" when above zero, and "X" when
                            ' zero, negative or null.
                            If mds.Tables(0).Rows(index)("RateFlag") > 0 Then
                                li.SubItems.Add("√")
                            Else
                                li.SubItems.Add("X")
                            End If
                        Else
                            li.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("IntegFlag")) Then
                            If mds.Tables(0).Rows(index)("IntegFlag") > 0 Then
                                li.SubItems.Add("√")
                            Else
                                li.SubItems.Add("X")
                            End If
                        Else
                            li.SubItems.Add("X")
                        End If

                        ' blnSelState records whether this row is optional; it decides the row
                        ' colour below.
                        blnSelState = False
                        If Not IsDBNull(mds.Tables(0).Rows(index)("SelFlag")) Then
                            If mds.Tables(0).Rows(index)("SelFlag") > 0 Then
                                ' Only this "√" or "X" in sub-item 7 marks a row as optional or
                                ' fixed; the other handlers compare against the "X" text, not the
                                ' database value.
                                li.SubItems.Add("√")
                                blnSelState = True
                            Else
                                li.SubItems.Add("X")
                            End If
                        Else
                            li.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(index)("Remarks")) Then
                            li.SubItems.Add(mds.Tables(0).Rows(index)("Remarks"))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        '设置标识
                        If Not IsDBNull(mds.Tables(0).Rows(index)("ListNo")) Then
                            li.Tag = Trim(mds.Tables(0).Rows(index)("ListNo").ToString)
                        Else
                            li.Tag = "0"
                        End If
                        '设置标识
                        If Not IsDBNull(mds.Tables(0).Rows(index)("TypeListNo")) Then
                            ' The item's TypeListNo is kept on sub-item 1's Tag, separate from the
                            ' row's own ListNo in the item's Tag.
                            li.SubItems(1).Tag = Trim(mds.Tables(0).Rows(index)("TypeListNo").ToString)
                        Else
                            li.SubItems(1).Tag = "0"
                        End If
                        '变色
                        If blnSelState = False Then
                            ' Fixed rows (SelFlag null or not above zero) are shaded WhiteSmoke,
                            ' and UseItemStyleForSubItems makes the whole row use that colour.
                            li.BackColor = Color.WhiteSmoke
                        End If

                        li.UseItemStyleForSubItems = True

                        ListView1.Items.Add(li)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the previous selection by index, as RefreshType does for ListView2.
        If ListView1.Items.Count > intTmpIndex Then
            ListView1.Items.Item(intTmpIndex).Selected = True
        End If

        li = Nothing

        Exit Sub
DbError:
        li = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Clicking an optional row toggles its check box; fixed rows are left unchanged here.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error GoTo DbError

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems.Item(0).SubItems(7).Text <> "X" Then
                If ListView1.SelectedItems.Item(0).Checked Then
                    ListView1.SelectedItems.Item(0).Checked = False
                Else
                    ListView1.SelectedItems.Item(0).Checked = True
                End If
            End If
        End If

        Exit Sub
DbError:
        Err.Clear()
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo DbError

        ' Fixed rows are forced back to checked whenever their check state changes, so the user
        ' cannot untick them.
        If Trim(e.Item.SubItems(7).Text) = "X" Then
            e.Item.Checked = True
            Exit Sub
        End If

        ' Optional rows turn blue when ticked and black when unticked, making the current choices
        ' visible.
        If e.Item.Checked Then
            e.Item.ForeColor = Color.Blue
        Else
            e.Item.ForeColor = Color.Black
        End If

        Exit Sub
DbError:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the package order: checks the quantity, requires exactly the package's SelCount
    ''' optional choices, refuses if any relevant item is sold out, marks unchosen optional rows,
    ''' then calls TCP_SaveBillPackage.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo DbError

        Dim intSellCount As Integer
        intSellCount = main_ParamList.StringToLong(TextBox1.Text)
        ' StringToLong converts the text box value; anything below 1 or above 1000 shows a toast
        ' and nothing is saved.
        If intSellCount < 1 Or intSellCount > 1000 Then
            ShowTostMessage(Me, "请正确输入套餐数量！", 1000, True)
            Exit Sub
        End If


        If ListView2.Items.Count > 0 AndAlso ListView2.SelectedItems.Count > 0 Then
            Dim strTmpPListNo As String = Trim(ListView2.SelectedItems.Item(0).Tag)
            ' Sub-item 4 of the package row is the SelCount column, meaning the number of optional
            ' items that must be ticked.
            Dim intCount As Integer = main_ParamList.StringToLong(ListView2.SelectedItems.Item(0).SubItems(4).Text)

            Dim intSel As Integer = 0
            Dim strSelList As String = ""
            Dim i As Integer = ListView1.Items.Count
            If i > 0 Then
                For index As Integer = 0 To i - 1
                    ' Only optional rows are counted, so fixed rows, which are forced to checked,
                    ' never count toward the choices; for ticked rows with ListNo 12 and 15 the
                    ' list becomes ",12,15".
                    If Trim(ListView1.Items.Item(index).SubItems(7).Text) <> "X" Then
                        If ListView1.Items.Item(index).Checked Then
                            intSel += 1
                            strSelList = strSelList & "," & Trim(ListView1.Items.Item(index).Tag)
                        End If
                    End If
                Next
            End If
            '如果所选数量于需要数量不同，无法完成点单
            If intCount <> intSel Then
                MsgBox("套餐可选数量为 " & Trim(intCount.ToString) & ", 本次已选可选项 " & Trim(intSel.ToString) & "  不一致不能点单！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            ' Removes the leading comma, so ",12,15" becomes "12,15".
            If strSelList.Length > 1 Then
                strSelList = Mid(strSelList, 2)
            End If

            Dim strTmpMsg As String = ""
            Dim strTmpIdx As String = ""
            If strSelList.Length > 0 Then
                ' "12,15" becomes "12 OR c.ListNo=15", which completes the "c.ListNo=" condition
                ' below.
                strTmpIdx = strSelList.Replace(",", " OR c.ListNo=")
            End If
            '查询套餐的明细是否已经沽清
            sqlstr = "Select a.ItemNo,c.ItemName,c.ItemCount,a.SellClearCount From TCP_Item_List a,TCP_Item_Type b,TCP_Package_List c "
            ' This lists package rows whose item is marked sold out in this department and whose
            ' per-package count times the ordered quantity exceeds the remaining SellClearCount.
            sqlstr = sqlstr & " Where(a.TypeListNo = b.ListNo And b.DListNo =" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            sqlstr = sqlstr & " And a.SellClearFlag>0"
            ' A row counts as sold out when its per-package ItemCount times the ordered quantity
            ' is more than SellClearCount; for ItemCount 2, quantity 3 and SellClearCount 5, 6 > 5
            ' blocks the order.
            sqlstr = sqlstr & " And a.ItemNo = c.ItemNo And c.PListNo=" & strTmpPListNo & " And (c.ItemCount*" & Trim(intSellCount.ToString) & ") > a.SellClearCount)"
            If strTmpIdx.Length > 0 Then
                ' When some optional items are chosen, only fixed rows and the chosen optional
                ' rows are checked; with no choices there is no filter, so unchosen optional rows
                ' are checked too.
                sqlstr = sqlstr & " And (c.SelFlag=0 Or (c.SelFlag=1 And (c.ListNo=" & strTmpIdx & ")))"
            End If
            '读取数据
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            ' mds is cleared and replaced, so the data set from RefreshItemList is no longer
            ' available after this point.
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        i = mds.Tables(0).Rows.Count - 1
                        For index As Integer = 0 To i
                            ' Each sold-out row adds a numbered line with its item number, name
                            ' and per-package count to the message.
                            strTmpMsg = strTmpMsg & Trim((index + 1).ToString) & ". "
                            If Not IsDBNull(mds.Tables(0).Rows(index)("ItemNo")) Then
                                strTmpIdx = Trim(mds.Tables(0).Rows(index)("ItemNo"))
                            Else
                                strTmpIdx = ""
                            End If
                            strTmpMsg = strTmpMsg & "编号:" & strTmpIdx
                            If Not IsDBNull(mds.Tables(0).Rows(index)("ItemName")) Then
                                strTmpIdx = Trim(mds.Tables(0).Rows(index)("ItemName"))
                            Else
                                strTmpIdx = ""
                            End If
                            strTmpMsg = strTmpMsg & "    名称:" & strTmpIdx
                            If Not IsDBNull(mds.Tables(0).Rows(index)("ItemCount")) Then
                                strTmpIdx = Trim(mds.Tables(0).Rows(index)("ItemCount").ToString)
                            Else
                                strTmpIdx = "0"
                            End If
                            strTmpMsg = strTmpMsg & "    点单数量:" & strTmpIdx
                            strTmpMsg = strTmpMsg & vbCrLf
                        Next
                    End If
                End If
                mds.Clear()
            End If

            ' Any row adds at least "1. 编号:", which is longer than 5 characters, so one sold-out
            ' row is enough to stop the order.
            If strTmpMsg.Length > 5 Then
                MsgBox("以下项目已沽清，不能继续点单！" & vbCrLf & vbCrLf & strTmpMsg, MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            '设置状态
            sqlstr = "UPDATE TCP_Package_List Set TempFlag=0 Where PListNo=" & strTmpPListNo
            ' Every row of the package is reset to TempFlag=0 first, so marks left from an earlier
            ' order do not remain.
            RunCommSql(sqlstr, True, False, False)

            If strSelList.Length > 0 Then
                ' "12,15" becomes "12 And ListNo<>15", so only the optional rows that were not
                ' chosen get TempFlag=1.
                strSelList = strSelList.Replace(",", " And ListNo<>")
                sqlstr = "UPDATE TCP_Package_List Set TempFlag=1" & _
                                " Where PListNo=" & strTmpPListNo & " And SelFlag=1" & _
                                " And (ListNo<>" & strSelList & ")"
                RunCommSql(sqlstr, True, False, False)
            End If

            ' Single quotes in the bill number and user name are doubled for the SQL string; the
            ' package ListNo, the department's default order state and the quantity are passed as
            ' plain numbers.
            sqlstr = "EXECUTE TCP_SaveBillPackage '" & Replace(Me.m_strBillNo, "'", "''") & _
                     "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & _
                     "'," & strTmpPListNo & "," & Trim(main_ParamList.m_SelDepartName.m_intDefOrderState.ToString) & _
                     "," & Trim(intSellCount.ToString)

            ' The form closes and reports success only if the stored procedure call returns True;
            ' otherwise it stays open.
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                Me.Close()
            End If

        End If

        Exit Sub
' Any runtime error in the steps above is cleared without a message, and some TempFlag updates may
' already have run.
DbError:
        Err.Clear()
    End Sub
End Class
