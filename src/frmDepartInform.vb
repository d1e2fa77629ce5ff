''' <summary>
''' Maintains the department rows of TCP_Depart_Inform for the current chain number. The list view
''' shows every row, and selecting one copies it into the edit controls. The add, modify and delete
''' buttons turn those controls back into SQL statements and run them. Values with no visible column
''' ride in the Tags of the item and its sub-items, so the layout RefreshDepartList writes must
''' match the indexes RefreshDepartItem reads. Each successful change reloads the list and raises
''' m_blnUpdateFlag; on close, that flag and m_blnModifyNowDepart trigger the outside reloads, and
''' every handler ends silently on a runtime error.
''' </summary>
Public Class frmDepartInform
    ''' <summary>
    ''' Starts True and is set False at the end of the form's Load, after the first list fill.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Raised by any successful add, modify or delete; FormClosed then calls LoadDepartInform once,
    ''' however many changes were made.
    ''' </summary>
    Private m_blnUpdateFlag As Boolean = False
    ''' <summary>
    ''' Raised only when a modify saves the row whose ListNo equals the open department's list
    ''' number, so FormClosed reloads that department's configuration.
    ''' </summary>
    Private m_blnModifyNowDepart As Boolean = False

    ''' <summary>
    ''' Close button; Escape is routed here too through the form's KeyDown handler.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the outside reloads after the window has closed; an error in either is cleared and
    ''' closing still completes.
    ''' </summary>
    Private Sub frmDepartInform_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo L0

        If m_blnUpdateFlag = True Then LoadDepartInform()

        ' Reloads the open department by its name, which a save of that department has updated.
        If m_blnModifyNowDepart = True Then LoadSelDepartConfig(main_ParamList.m_SelDepartName.m_strSelDepartName)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Keys typed into a child control reach this handler only when the form's KeyPreview is on;
    ''' Escape then closes exactly as the close button does.
    ''' </summary>
    Private Sub frmDepartInform_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Escape Then Me.ButtonX1_Click(sender, e)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmDepartInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0

        ' InitControl runs first so the two ComboBox1 entries and the permission-based button
        ' states exist before RefreshDepartList selects the first row, which raises
        ' SelectedIndexChanged and fills the editors.
        Call InitControl()
        Call RefreshDepartList()
        m_blnIsFristRefresh = False
        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Enables the add, modify and delete buttons (ButtonX2, ButtonX3, ButtonX4) only when
    ''' GetUserLimits grants the matching right key, and fills the default-order-state combo with
    ''' its two fixed entries.
    ''' </summary>
    Private Sub InitControl()

        On Error GoTo L0

        Me.ComboBox1.Items.Clear()
        ' The save handlers compare the combo text with "缓菜" to store 1 and store 0 for anything
        ' else, so these exact texts matter, not their position.
        Me.ComboBox1.Items.Add("叫起")
        Me.ComboBox1.Items.Add("缓菜")
        If GetUserLimits("men_bar1125") = True Then
            Me.ButtonX2.Enabled = True
        Else
            Me.ButtonX2.Enabled = False
        End If
        If GetUserLimits("men_bar1126") = True Then
            Me.ButtonX3.Enabled = True
        Else
            Me.ButtonX3.Enabled = False
        End If
        If GetUserLimits("men_bar1127") = True Then
            Me.ButtonX4.Enabled = True
        Else
            Me.ButtonX4.Enabled = False
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal; for example
    ''' O'Hare becomes O''Hare, which the database reads back as O'Hare.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Reloads every department of the current chain, sorted by name, into ListView1 and reselects
    ''' the previously selected position. Item Text is DepartName with ListNo in its Tag; sub-items
    ''' 1 to 12 show DepartFlag, DepartTelNo, DepartAddress, Remarks, PrintFlag, the wxmall mark,
    ''' PriceVipType1 to 4, a blank and CancelDelFlag, while the Tags of sub-items 1 to 11 hold
    ''' RoundType, ReckAutoCalcCash, DefOrderState, StockBillOutAutoCheck, OrderSavePrint,
    ''' wxautoprint, wxonlytablebar, wxintegprice, wxbillshowtelno, wxCanPayFor and NumFSNoPrint.
    ''' </summary>
    Private Sub RefreshDepartList()   '刷新部门项目

        Dim intLoop As Integer
        Dim intLoopB As Integer
        Dim ltvItem As System.Windows.Forms.ListViewItem
        Dim intSIndex As Integer = 0
        On Error GoTo L0
        ' Only the position is kept, not the ListNo, so after a delete, or a rename that changes
        ' the sort order, the selection lands on whichever row now sits at that index.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' sqlstr and mds are the outer query text and data set, overwritten by every query in this
        ' form, so their contents hold only until the next query.
        sqlstr = "SELECT * FROM TCP_Depart_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' Order By DepartName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' Turns the row count into the last index; with zero rows the loop is skipped and
                ' the list stays empty.
                intLoopB = mds.Tables(0).Rows.Count
                If intLoopB > 0 Then
                    intLoopB = intLoopB - 1
                    For intLoop = 0 To intLoopB
                        ltvItem = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("DepartName")) = False Then
                            ltvItem.Text = Trim(mds.Tables(0).Rows(intLoop).Item("DepartName"))
                        Else
                            ' Null text columns become a single space and null flag columns become
                            ' "0", so the later Trim and StringToLong calls on the item never see
                            ' DBNull.
                            ltvItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("DepartFlag")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("DepartFlag")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("DepartTelNo")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("DepartTelNo")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("DepartAddress")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("DepartAddress")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("Remarks")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Remarks")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("PrintFlag")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("PrintFlag")))
                        Else
                            ltvItem.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("ListNo")) = False Then  '保存内码
                            ltvItem.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        Else
                            ltvItem.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("RoundType")) = False Then
                            ' A sub-item's Tag can be set only after that sub-item has been added,
                            ' so each Tag assignment must stay below the Add that creates its
                            ' index.
                            ltvItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("RoundType").ToString)
                        Else
                            ltvItem.SubItems(1).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("ReckAutoCalcCash")) = False Then
                            ltvItem.SubItems(2).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ReckAutoCalcCash").ToString)
                        Else
                            ltvItem.SubItems(2).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("DefOrderState")) = False Then
                            ltvItem.SubItems(3).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("DefOrderState").ToString)
                        Else
                            ltvItem.SubItems(3).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("StockBillOutAutoCheck")) = False Then
                            ltvItem.SubItems(4).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("StockBillOutAutoCheck").ToString)
                        Else
                            ltvItem.SubItems(4).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("OrderSavePrint")) = False Then
                            ltvItem.SubItems(5).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("OrderSavePrint").ToString)
                        Else
                            ltvItem.SubItems(5).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxmall")) = False Then
                            ' Any positive wxmall shows the check mark, while zero, negative or
                            ' null shows X; RefreshDepartItem reads that mark back for CheckBox5,
                            ' so both places must use the same symbol.
                            If mds.Tables(0).Rows(intLoop).Item("wxmall") > 0 Then
                                ltvItem.SubItems.Add("√")
                            Else
                                ltvItem.SubItems.Add("X")
                            End If
                        Else
                            ltvItem.SubItems.Add("X")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxautoprint")) = False Then
                            ltvItem.SubItems(6).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("wxautoprint").ToString)
                        Else
                            ltvItem.SubItems(6).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("PriceVipType1")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("PriceVipType1")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("PriceVipType2")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("PriceVipType2")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("PriceVipType3")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("PriceVipType3")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("PriceVipType4")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("PriceVipType4")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxonlytablebar")) = False Then
                            ltvItem.SubItems(7).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("wxonlytablebar").ToString)
                        Else
                            ltvItem.SubItems(7).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxintegprice")) = False Then
                            ltvItem.SubItems(8).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("wxintegprice").ToString)
                        Else
                            ltvItem.SubItems(8).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxbillshowtelno")) = False Then
                            ltvItem.SubItems(9).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("wxbillshowtelno").ToString)
                        Else
                            ltvItem.SubItems(9).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("wxCanPayFor")) = False Then
                            ltvItem.SubItems(10).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("wxCanPayFor").ToString)
                        Else
                            ltvItem.SubItems(10).Tag = "0"
                        End If
                        ' This blank column exists only so sub-item 11 is there to hold the
                        ' NumFSNoPrint Tag. Without it, that Tag assignment would be out of range
                        ' and the error handler would end the refresh with the list half filled.
                        ltvItem.SubItems.Add("")
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("NumFSNoPrint")) = False Then
                            ltvItem.SubItems(11).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("NumFSNoPrint").ToString)
                        Else
                            ltvItem.SubItems(11).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("CancelDelFlag")) = False Then
                            ltvItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("CancelDelFlag")))
                        Else
                            ltvItem.SubItems.Add(" ")
                        End If
                        Me.ListView1.Items.Add(ltvItem)
                    Next
                End If
            End If
            ' Empties the data set once its rows have been copied; from here on the list items
            ' carry everything the editors need.
            mds.Clear()
        End If
        ' Selecting raises SelectedIndexChanged, which fills the editors from that row. If the
        ' list shrank below the old index (for example, index 4 with only 4 rows left), nothing is
        ' selected and the editors keep their earlier contents.
        If Me.ListView1.Items.Count > intSIndex Then Me.ListView1.Items(intSIndex).Selected = True

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies one list row into the edit controls; p_intRowIndex is 1-based. A value of 0, or one
    ''' past the last row, only resets the text boxes, tags, LabelA1 and RadioX1, while the check
    ''' boxes and ComboBox1 keep their state.
    ''' </summary>
    Private Sub RefreshDepartItem(ByVal p_intRowIndex As Integer)

        Dim intLIndex As Integer
        Dim intRow As Integer
        Dim intValue As Integer

        On Error GoTo L0
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = ""
        Me.TextBoxX3.Text = ""
        Me.TextBoxX4.Text = ""
        Me.TextBoxX5.Text = ""
        ' TextBoxX1.Tag carries the selected ListNo to ButtonX3, whose "0" check refuses a modify
        ' when no row is loaded; TextBoxX2.Tag keeps the name before editing for the modify log.
        Me.TextBoxX1.Tag = "0"
        Me.TextBoxX2.Tag = ""
        Me.LabelA1.Text = "部门号："
        Me.RadioX1.Checked = True   '不处理
        Me.RadioX2.Checked = False
        Me.RadioX3.Checked = False
        Me.RadioX4.Checked = False

        intRow = p_intRowIndex
        ' Example: the third row has Index 2, arrives here as 3 and is read back at intLIndex 2.
        If intRow > 0 And intRow <= Me.ListView1.Items.Count Then
            intLIndex = intRow - 1
            Me.TextBoxX1.Text = Trim(Me.ListView1.Items(intLIndex).Text)
            Me.TextBoxX1.Tag = Trim(Me.ListView1.Items(intLIndex).Tag)

            Me.TextBoxX2.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(1).Text)
            Me.TextBoxX2.Tag = Trim(Me.ListView1.Items(intLIndex).Text)

            Me.TextBoxX3.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(2).Text)
            Me.TextBoxX4.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(3).Text)
            Me.TextBoxX5.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(4).Text)
            ' RoundType 1, 2 and 3 check RadioX2, RadioX3 and RadioX4; any other value, including
            ' a null stored as "0", checks RadioX1, the mapping the save handlers reverse.
            Select Case CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(1).Tag))
                Case 1 '四舍五入
                    Me.RadioX2.Checked = True
                    Me.RadioX1.Checked = False
                    Me.RadioX3.Checked = False
                    Me.RadioX4.Checked = False
                Case 2 '抹零
                    Me.RadioX3.Checked = True
                    Me.RadioX2.Checked = False
                    Me.RadioX1.Checked = False
                    Me.RadioX4.Checked = False
                Case 3 '入整
                    Me.RadioX4.Checked = True
                    Me.RadioX2.Checked = False
                    Me.RadioX3.Checked = False
                    Me.RadioX1.Checked = False
                Case Else '不处理
                    Me.RadioX1.Checked = True
                    Me.RadioX2.Checked = False
                    Me.RadioX3.Checked = False
                    Me.RadioX4.Checked = False
            End Select
            ' Any ReckAutoCalcCash above 0 checks CheckBox1; the save handlers write it back as
            ' exactly 1 or 0.
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(2).Tag))
            If intValue > 0 Then
                Me.CheckBox1.Checked = True
            Else
                Me.CheckBox1.Checked = False
            End If
            ' DefOrderState is compared as text, so only exactly "1" selects "缓菜" and a value such
            ' as "2" falls to "叫起".
            If Trim(Me.ListView1.Items(intLIndex).SubItems(3).Tag) = "1" Then  '点单默认项目状态
                Me.ComboBox1.Text = "缓菜"
            Else
                Me.ComboBox1.Text = "叫起"
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(4).Tag))  '库存单据主单自动审核
            If intValue > 0 Then
                Me.CheckBox2.Checked = True
            Else
                Me.CheckBox2.Checked = False
            End If
            ' CheckBox3 comes from the visible PrintFlag column (sub-item 5 Text), while CheckBox4
            ' comes from the OrderSavePrint value in the same sub-item's Tag.
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(5).Text))
            If intValue > 0 Then
                Me.CheckBox3.Checked = True
            Else
                Me.CheckBox3.Checked = False
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(5).Tag))
            If intValue > 0 Then
                Me.CheckBox4.Checked = True
            Else
                Me.CheckBox4.Checked = False
            End If
            ' Reads the mark that RefreshDepartList wrote rather than the stored number, so the
            ' list must keep writing exactly "√" for a checked mall flag.
            If Trim(Me.ListView1.Items(intLIndex).SubItems(6).Text) = "√" Then
                Me.CheckBox5.Checked = True
            Else
                Me.CheckBox5.Checked = False
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(6).Tag))
            If intValue > 0 Then
                Me.CheckBox6.Checked = True
            Else
                Me.CheckBox6.Checked = False
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(7).Tag))
            If intValue > 0 Then
                Me.CheckBox7.Checked = True
            Else
                Me.CheckBox7.Checked = False
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(8).Tag))
            If intValue > 0 Then
                Me.CheckBox8.Checked = True
            Else
                Me.CheckBox8.Checked = False
            End If
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(9).Tag))
            If intValue > 0 Then
                Me.CheckBox9.Checked = True
            Else
                Me.CheckBox9.Checked = False
            End If
            ' wxCanPayFor 1 checks RadioB0, 0 checks RadioB1, 2 checks RadioB2 and 3 checks
            ' RadioB3; any other value falls back to RadioB1, the same as 0.
            Select Case CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(10).Tag))
                Case 1 '允许手机支付
                    Me.RadioB0.Checked = True
                    Me.RadioB1.Checked = False
                    Me.RadioB2.Checked = False
                    Me.RadioB3.Checked = False
                Case 0 '未支付下单，手动接单
                    Me.RadioB0.Checked = False
                    Me.RadioB1.Checked = True
                    Me.RadioB2.Checked = False
                    Me.RadioB3.Checked = False
                Case 2 '不支付下，单仅允许自动接空闲台号
                    Me.RadioB0.Checked = False
                    Me.RadioB1.Checked = False
                    Me.RadioB2.Checked = True
                    Me.RadioB3.Checked = False
                Case 3
                    Me.RadioB0.Checked = False
                    Me.RadioB1.Checked = False
                    Me.RadioB2.Checked = False
                    Me.RadioB3.Checked = True
                Case Else
                    Me.RadioB0.Checked = False
                    Me.RadioB1.Checked = True
                    Me.RadioB2.Checked = False
                    Me.RadioB3.Checked = False
            End Select
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(11).Tag))
            If intValue > 0 Then
                Me.CheckBoxX1.Checked = True
            Else
                Me.CheckBoxX1.Checked = False
            End If
            ' CheckBoxX2 reflects CancelDelFlag from the last visible column, and the add and
            ' modify handlers write this box back into that same column.
            intValue = CInt(main_ParamList.StringToLong(Me.ListView1.Items(intLIndex).SubItems(12).Text))
            If intValue > 0 Then
                Me.CheckBoxX2.Checked = True
            Else
                Me.CheckBoxX2.Checked = False
            End If
            ' The price-type boxes take the visible texts of sub-items 7 to 10; the Tags of those
            ' sub-items hold unrelated wx flags.
            Me.TextBoxVP1.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(7).Text)
            Me.TextBoxVP2.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(8).Text)
            Me.TextBoxVP3.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(9).Text)
            Me.TextBoxVP4.Text = Trim(Me.ListView1.Items(intLIndex).SubItems(10).Text)
            ' Shows the ListNo of the loaded row, which is the row a modify will overwrite.
            Me.LabelA1.Text = "部门号：" & Trim(Me.ListView1.Items(intLIndex).Tag)
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A change that leaves no item selected also raises this event; the editors are then left as
    ''' they were.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        On Error GoTo L0
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' Index is 0-based and RefreshDepartItem expects 1-based, hence the + 1.
                RefreshDepartItem(Me.ListView1.SelectedItems(0).Index + 1)
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected department by the ListNo kept in its item's Tag, after a yes/no prompt;
    ''' with no selection, or on No, nothing happens.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click

        On Error GoTo L0
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择的项目 " & Trim(Me.ListView1.SelectedItems(0).Text) & " 的信息吗？一旦删除该部门下所有基础信息和营业信息都将自动删除！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' ListNo is numeric, so the Tag value goes in unquoted.
                    sqlstr = "Delete From TCP_Depart_Inform Where ListNo= " & Trim(Me.ListView1.SelectedItems(0).Tag)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ' The log line reads the selected item's name before RefreshDepartList
                        ' clears the list; moving it after the refresh would lose that name. None
                        ' of this runs unless RunCommSql reports success.
                        WriteUsedInform("删除部门:" & Trim(Me.ListView1.SelectedItems(0).Text) & ",该部门下所有基础信息和营业信息自动删除.")
                        RefreshDepartList()
                        ShowTostMessage(Me, "删除部门成功！", 1000, True)
                        m_blnUpdateFlag = True
                    End If
                End If
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Adds a department from the edit controls. It validates the name, maps the radio groups and
    ''' check boxes to codes or 0/1, rejects a name already used in the current chain, then inserts
    ''' and refreshes.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        On Error GoTo L0
        Dim strDepartName As String
        Dim strTDepartFlag As String
        Dim strTelNo As String
        Dim strAddress As String
        Dim strMemo As String
        Dim intRoundType As Integer
        Dim intAutoCalcCash As Integer
        Dim intPrintFlag As Integer
        Dim intPrintPanelFlag As Integer
        Dim intNotRepeat As Boolean
        Dim intStockBillOutAutoCheck As Integer
        Dim intOrderSavePrint As Integer
        Dim wxmall As Integer
        Dim wxautoprint As Integer

        Dim wxonlytablebar As Integer
        Dim wxintegprice As Integer
        Dim wxbillshowtelno As Integer
        Dim wxCanPayFor As Integer
        Dim NumFSNoPrint As Integer


        strDepartName = Trim(Me.TextBoxX1.Text)
        strTDepartFlag = Trim(Me.TextBoxX2.Text)
        strTelNo = Trim(Me.TextBoxX3.Text)
        strAddress = Trim(Me.TextBoxX4.Text)
        strMemo = Trim(Me.TextBoxX5.Text)
        intPrintFlag = 0
        intRoundType = 0
        intAutoCalcCash = 0
        wxmall = 0
        wxautoprint = 0
        intStockBillOutAutoCheck = 0
        intOrderSavePrint = 0

        wxonlytablebar = 0
        wxintegprice = 0
        wxbillshowtelno = 0
        wxCanPayFor = 0
        NumFSNoPrint = 0
        intPrintPanelFlag = 0

        ' CheckBoxX2 is stored in the CancelDelFlag column, the same column RefreshDepartItem
        ' reads back into this box.
        If CheckBoxX2.Checked = True Then intPrintPanelFlag = 1

        ' A name of only spaces trims to empty and is rejected here, before any query runs.
        If strDepartName.Length < 1 Then
            ShowTostMessage(Me, "请输入部门名称！", 1200, True)
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        ' Mirrors RefreshDepartItem: RadioX2 gives 1, RadioX3 gives 2, RadioX4 gives 3, otherwise
        ' 0.
        If Me.RadioX2.Checked = True Then    '四舍五入
            intRoundType = 1
        ElseIf Me.RadioX3.Checked = True Then     '抹零
            intRoundType = 2
        ElseIf Me.RadioX4.Checked = True Then     '全入整
            intRoundType = 3
        Else
            intRoundType = 0
        End If
        If Me.CheckBox1.Checked = True Then intAutoCalcCash = 1
        If Me.CheckBox2.Checked = True Then intStockBillOutAutoCheck = 1
        If Me.CheckBox3.Checked = True Then intPrintFlag = 1
        If Me.CheckBox4.Checked = True Then intOrderSavePrint = 1
        If Me.CheckBox5.Checked = True Then wxmall = 1
        If Me.CheckBox6.Checked = True Then wxautoprint = 1
        If Me.CheckBox7.Checked = True Then wxonlytablebar = 1
        If Me.CheckBox8.Checked = True Then wxintegprice = 1
        If Me.CheckBox9.Checked = True Then wxbillshowtelno = 1
        ' If no payment radio is checked, wxCanPayFor keeps its initial 0, the same value RadioB1
        ' gives.
        If Me.RadioB0.Checked = True Then
            wxCanPayFor = 1
        ElseIf Me.RadioB1.Checked = True Then   '不允许手机支付
            wxCanPayFor = 0
        ElseIf Me.RadioB2.Checked = True Then
            wxCanPayFor = 2
        ElseIf Me.RadioB3.Checked = True Then
            wxCanPayFor = 3
        End If
        If Me.CheckBoxX1.Checked = True Then NumFSNoPrint = 1
        intNotRepeat = True
        ' The duplicate check compares the trimmed name within the current chain number only, so
        ' the same name may exist under another chain.
        sqlstr = "SELECT DepartName From TCP_Depart_Inform Where Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And DepartName='" & SqlText(strDepartName) & "'"
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("DepartName")) = False Then
                        ' Any returned row with a non-null name counts as a duplicate.
                        intNotRepeat = False
                    End If
                End If
            End If
            mds.Clear()
        End If

        If intNotRepeat = False Then
            ShowTostMessage(Me, "已经存在部门 " & strDepartName & " 不能重复添加！", 1500, True)
            Exit Sub
        End If
        Dim defState As Integer = 0
        ' Only the exact text "缓菜" stores 1; "叫起", or anything typed into the combo, stores 0.
        If Trim(Me.ComboBox1.Text) = "缓菜" Then
            defState = 1
        End If

        ' The column list and the value list must stay in the same order. Text values go through
        ' SqlText inside quotes, flags and codes go in as bare numbers, and the last value, from
        ' CheckBoxX2, fills CancelDelFlag.
        sqlstr = "INSERT INTO TCP_Depart_Inform(Chain_No,DepartName,DepartFlag,DepartTelNo,DepartAddress,RoundType,Remarks,ReckAutoCalcCash,DefOrderState,StockBillOutAutoCheck,PrintFlag,OrderSavePrint,wxmall,wxautoprint"
        sqlstr = sqlstr & ",PriceVipType1,PriceVipType2,PriceVipType3,PriceVipType4,wxonlytablebar,wxintegprice,wxbillshowtelno,wxCanPayFor,NumFSNoPrint,CancelDelFlag)" & " Values('" & _
        Trim(main_ParamList.m_strCurrentChainNo) & "','" & SqlText(strDepartName) & "','" & SqlText(strTDepartFlag) & "','" & _
        SqlText(strTelNo) & "','" & SqlText(strAddress) & "'," & Trim(intRoundType.ToString) & ",'" & SqlText(strMemo) & "'," & Trim(intAutoCalcCash.ToString) & _
        "," & Trim(defState.ToString) & "," & Trim(intStockBillOutAutoCheck.ToString) & "," & Trim(intPrintFlag.ToString) & _
        "," & Trim(intOrderSavePrint.ToString) & "," & Trim(wxmall.ToString) & "," & Trim(wxautoprint.ToString) & _
        ",'" & SqlText(Trim(Me.TextBoxVP1.Text)) & "','" & SqlText(Trim(Me.TextBoxVP2.Text)) & "','" & SqlText(Trim(Me.TextBoxVP3.Text)) & "','" & SqlText(Trim(Me.TextBoxVP4.Text)) & "'," & Trim(wxonlytablebar.ToString) & _
        "," & Trim(wxintegprice.ToString) & "," & Trim(wxbillshowtelno.ToString) & "," & Trim(wxCanPayFor.ToString) & "," & Trim(NumFSNoPrint.ToString) & "," & Trim(intPrintPanelFlag.ToString) & ")"

        ' On success the reloaded list keeps the earlier selected position, so the new department
        ' is not necessarily the one selected afterwards.
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("添加部门:" & strDepartName)
            RefreshDepartList()
            ShowTostMessage(Me, "添加部门成功！", 1000, True)
            m_blnUpdateFlag = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Saves the edit controls over the row whose ListNo RefreshDepartItem stored in TextBoxX1.Tag,
    ''' using the same validation and value mapping as the add handler.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        On Error GoTo L0
        Dim strDepartName As String
        Dim strTDepartFlag As String
        Dim strTelNo As String
        Dim strAddress As String
        Dim strMemo As String
        Dim strListNo As String
        Dim intRoundType As Integer
        Dim intAutoCalcCash As Integer
        Dim intPrintFlag As Integer
        Dim intNotRepeat As Boolean
        Dim intStockBillOutAutoCheck As Integer
        Dim intOrderSavePrint As Integer
        Dim wxmall As Integer
        Dim wxautoprint As Integer

        Dim wxonlytablebar As Integer
        Dim wxintegprice As Integer
        Dim wxbillshowtelno As Integer
        Dim wxCanPayFor As Integer
        Dim NumFSNoPrint As Integer

        Dim pPrintPanelFlag As Integer

        strListNo = Trim(Me.TextBoxX1.Tag)
        ' An empty Tag is treated like "0", meaning no row has been loaded into the editors.
        If strListNo = "" Then strListNo = "0"
        If strListNo = "0" Then
            ShowTostMessage(Me, "请先选择要修改的部门行，然后编辑文字，再修改！", 2500, True)
            Exit Sub
        End If

        strDepartName = Trim(Me.TextBoxX1.Text)
        strTDepartFlag = Trim(Me.TextBoxX2.Text)
        strTelNo = Trim(Me.TextBoxX3.Text)
        strAddress = Trim(Me.TextBoxX4.Text)
        strMemo = Trim(Me.TextBoxX5.Text)
        intPrintFlag = 0
        intRoundType = 0
        intAutoCalcCash = 0
        wxmall = 0
        wxautoprint = 0
        intStockBillOutAutoCheck = 0
        intOrderSavePrint = 0

        wxonlytablebar = 0
        wxintegprice = 0
        wxbillshowtelno = 0
        wxCanPayFor = 0
        NumFSNoPrint = 0
        pPrintPanelFlag = 0
        If CheckBoxX2.Checked = True Then pPrintPanelFlag = 1
        ' This name check comes after the ListNo check, so with no row loaded the selection
        ' message is the one shown.
        If strDepartName.Length < 1 Then
            ShowTostMessage(Me, "请输入部门名称！", 1200, True)
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        If Me.RadioX2.Checked = True Then    '四舍五入
            intRoundType = 1
        ElseIf Me.RadioX3.Checked = True Then     '抹零
            intRoundType = 2
        ElseIf Me.RadioX4.Checked = True Then     '全入整
            intRoundType = 3
        Else
            intRoundType = 0
        End If
        Dim defState As Integer = 0
        If Trim(Me.ComboBox1.Text) = "缓菜" Then
            defState = 1
        End If
        If Me.CheckBox1.Checked = True Then intAutoCalcCash = 1
        If Me.CheckBox2.Checked = True Then intStockBillOutAutoCheck = 1
        If Me.CheckBox3.Checked = True Then intPrintFlag = 1
        If Me.CheckBox4.Checked = True Then intOrderSavePrint = 1
        If Me.CheckBox5.Checked = True Then wxmall = 1
        If Me.CheckBox6.Checked = True Then wxautoprint = 1
        If Me.CheckBox7.Checked = True Then wxonlytablebar = 1
        If Me.CheckBox8.Checked = True Then wxintegprice = 1
        If Me.CheckBox9.Checked = True Then wxbillshowtelno = 1
        If Me.CheckBoxX1.Checked = True Then NumFSNoPrint = 1
        If Me.RadioB0.Checked = True Then
            wxCanPayFor = 1
        ElseIf Me.RadioB1.Checked = True Then   '不允许手机支付
            wxCanPayFor = 0
        ElseIf Me.RadioB2.Checked = True Then
            wxCanPayFor = 2
        ElseIf Me.RadioB3.Checked = True Then
            wxCanPayFor = 3
        End If
        intNotRepeat = True
        ' Excluding the row's own ListNo lets a department be saved under its current name; only
        ' another row in the chain with the same name blocks the save.
        sqlstr = "SELECT DepartName From TCP_Depart_Inform Where Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And DepartName='" & SqlText(strDepartName) & "' And ListNo<>" & strListNo
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("DepartName")) = False Then
                        intNotRepeat = False
                    End If
                End If
            End If
            mds.Clear()
        End If
        If intNotRepeat = False Then
            ShowTostMessage(Me, "已经存在部门 " & strDepartName & " 不能重复！", 1500, True)
            Exit Sub
        End If

        ' Writes every editable column back, including CancelDelFlag from CheckBoxX2; the WHERE
        ' clause uses only ListNo, so the row's chain number stays as it was.
        sqlstr = "UPDATE TCP_Depart_Inform SET DepartName='" & SqlText(strDepartName) & "',DepartFlag='" & SqlText(strTDepartFlag) & _
        "',DepartTelNo='" & SqlText(strTelNo) & "',DepartAddress='" & SqlText(strAddress) & "',RoundType=" & Trim(intRoundType.ToString) & _
        ",Remarks='" & SqlText(strMemo) & "',ReckAutoCalcCash=" & Trim(intAutoCalcCash.ToString) & _
        ",DefOrderState=" & Trim(defState.ToString) & _
        ",StockBillOutAutoCheck=" & Trim(intStockBillOutAutoCheck.ToString) & ",PrintFlag=" & Trim(intPrintFlag.ToString) & _
        ",OrderSavePrint=" & Trim(intOrderSavePrint.ToString) & ",wxmall=" & Trim(wxmall.ToString) & _
        ",wxautoprint=" & Trim(wxautoprint.ToString) & _
        ",PriceVipType1='" & SqlText(Trim(Me.TextBoxVP1.Text)) & "',PriceVipType2='" & SqlText(Trim(Me.TextBoxVP2.Text)) & "',PriceVipType3='" & SqlText(Trim(Me.TextBoxVP3.Text)) & "',PriceVipType4='" & SqlText(Trim(Me.TextBoxVP4.Text)) & "',wxonlytablebar=" & Trim(wxonlytablebar.ToString) & _
        ",wxintegprice=" & Trim(wxintegprice.ToString) & ",wxbillshowtelno=" & Trim(wxbillshowtelno.ToString) & _
        ",wxCanPayFor=" & Trim(wxCanPayFor.ToString) & ",NumFSNoPrint=" & Trim(NumFSNoPrint.ToString) & ",CancelDelFlag=" & Trim(pPrintPanelFlag.ToString) & " Where ListNo=" & strListNo
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' TextBoxX2.Tag still holds the name the row had when it was loaded, which gives the
            ' log an old->new pair.
            WriteUsedInform("修改部门:" & Trim(Me.TextBoxX2.Tag) & "->" & strDepartName)
            RefreshDepartList()
            ShowTostMessage(Me, "修改部门成功！", 1000, True)
            m_blnUpdateFlag = True
            '更新打开的已修改部门信息
            If strListNo = Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) Then
                m_blnModifyNowDepart = True
                main_ParamList.m_SelDepartName.m_strSelDepartName = strDepartName
                If wxmall > 0 Then
                    main_ParamList.m_SelDepartName.m_blnWXMallFlag = True
                Else
                    main_ParamList.m_SelDepartName.m_blnWXMallFlag = False
                End If
                If wxautoprint > 0 Then
                    main_ParamList.m_SelDepartName.m_blnWXAutoPrintFlag = True
                Else
                    main_ParamList.m_SelDepartName.m_blnWXAutoPrintFlag = False
                End If
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the VIP type picker modally and copies its chosen type into TextBoxVP1 only when the
    ''' picker's m_blnUpdateFlag reports a choice, so cancelling keeps the old text. The picker is
    ''' disposed afterwards because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub ButtonVP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVP1.Click
        On Error GoTo L0
        Dim FormList As New frmVIPTypeList
        FormList.ShowDialog()
        If FormList.m_blnUpdateFlag = True Then
            Me.TextBoxVP1.Text = Trim(FormList.m_strSelVipType)
        End If
        FormList.Dispose()
        FormList = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same picker flow as ButtonVP1, filling TextBoxVP2, which is saved as PriceVipType2.
    ''' </summary>
    Private Sub ButtonVP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVP2.Click
        On Error GoTo L0
        Dim FormList As New frmVIPTypeList
        FormList.ShowDialog()
        If FormList.m_blnUpdateFlag = True Then
            Me.TextBoxVP2.Text = Trim(FormList.m_strSelVipType)
        End If
        FormList.Dispose()
        FormList = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same picker flow as ButtonVP1, filling TextBoxVP3, which is saved as PriceVipType3.
    ''' </summary>
    Private Sub ButtonVP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVP3.Click
        On Error GoTo L0
        Dim FormList As New frmVIPTypeList
        FormList.ShowDialog()
        If FormList.m_blnUpdateFlag = True Then
            Me.TextBoxVP3.Text = Trim(FormList.m_strSelVipType)
        End If
        FormList.Dispose()
        FormList = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same picker flow as ButtonVP1, filling TextBoxVP4, which is saved as PriceVipType4.
    ''' </summary>
    Private Sub ButtonVP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVP4.Click
        On Error GoTo L0
        Dim FormList As New frmVIPTypeList
        FormList.ShowDialog()
        If FormList.m_blnUpdateFlag = True Then
            Me.TextBoxVP4.Text = Trim(FormList.m_strSelVipType)
        End If
        FormList.Dispose()
        FormList = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the department user list modally and disposes it afterwards; unlike the other
    ''' handlers, it has no local error handler to clear an exception.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Dim FormList As New frmDepartUserList
        FormList.ShowDialog()
        FormList.Dispose()
        FormList = Nothing
    End Sub
End Class
