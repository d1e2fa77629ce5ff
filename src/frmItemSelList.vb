' Implements an item picker dialog that lists items of the currently selected department, filtered
' by type and a search text, and hands the chosen item back through its public fields. Load resets
' every result field except m_blnIsStockFlag, fills the type combo (InitBasic), then fills the
' list (RefreshItemList); the Enter key, the refresh button and a type change all re-run that
' query. Confirming (button, double-click or Enter in the list) copies the selected row's columns
' and Tags into the fields, sets m_blnUpdateFlag and closes. A caller sets m_blnIsStockFlag before
' showing the form and reads the fields only when m_blnUpdateFlag is True afterwards.
Imports DevComponents
Public Class frmItemSelList
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Not reset on Load, so it must be set before the form is shown; True lists items with
    ''' OrderFlag=0, False those with OrderFlag=1.
    ''' </summary>
    Public m_blnIsStockFlag As Boolean = False
    Public m_strItemNo As String
    Public m_strItemName As String
    Public m_strItemUnite As String
    Public m_strItemSpell As String
    Public m_strItemType As String
    Public m_strTypeListNo As String
    Public m_fltItemPrice As Double
    Public m_blnRateFlag As Boolean
    Public m_blnIntegFlag As Boolean
    Public m_strListNo As String = "0"
    ''' <summary>
    ''' True only while Load runs, so that the type-combo change raised while InitBasic sets
    ''' ComboBox1.Text does not trigger a second list refresh before the first one.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Escape acts as cancel and F1 as confirm, each only while the matching button is enabled.
    ''' </summary>
    Private Sub frmItemSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button2.Enabled = True Then Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnIsFristRefresh = True
        TextBox1.Text = ""
        m_strItemNo = ""
        m_strItemName = ""
        m_strItemUnite = ""
        m_strItemSpell = ""
        m_strItemType = ""
        m_strTypeListNo = "0"
        m_fltItemPrice = 0
        m_blnRateFlag = False
        m_blnIntegFlag = False
        m_strListNo = "0"
        Call InitBasic()
        Call RefreshItemList()
        m_blnIsFristRefresh = False
        ' Cleared after both fills so a caller sees True only after an explicit confirm.
        m_blnUpdateFlag = False
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo lnkError
        If e.KeyCode = Keys.Enter Then
            Call RefreshItemList()
        End If

        Exit Sub
lnkError:
        Err.Clear()
    End Sub
    
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If m_blnIsFristRefresh = True Then Exit Sub
        Call RefreshItemList()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        On Error GoTo lnkError

        Call RefreshItemList()

        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBox1 as a placeholder entry meaning no type filter, followed by the
    ''' department's type names in name order; NULL names are skipped and duplicates are added as
    ''' returned.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo lnkError
        Dim strName As String
        Dim lngRow As Long
        Dim lngTemp As Long
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有类型>")
        ' Uses the shared sqlstr and mds, which RefreshItemList also overwrites.
        sqlstr = "SELECT TypeName FROM TCP_Item_Type WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By TypeName ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    lngTemp = lngTemp - 1
                    For lngRow = 0 To lngTemp
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("TypeName")) = False Then
                            strName = Trim(mds.Tables(0).Rows(lngRow).Item("TypeName"))

                            ComboBox1.Items.Add(strName)
                        End If
                    Next

                End If
            End If
            ' Empties the shared data set once its rows have been copied into the combo.
            mds.Clear()
        End If

        ' Selects the placeholder, which RefreshItemList reads back as no type filter.
        ComboBox1.Text = "<所有类型>"

        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from a join of items and types for the selected department, applying the
    ''' type and search filters, and tries to keep the previous selection position; any runtime
    ''' error ends it silently with whatever rows were already added.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo lnkError
        Dim lngTemp As Long
        Dim lngRow As Long
        Dim Item As ListViewItem
        Dim strType As String
        Dim intSelItem As Integer

        strType = Trim(ComboBox1.Text)
        If strType = "<所有类型>" Then
            strType = ""
        End If

        ' Remembers the selected row by position, not by item, defaulting to the first row.
        intSelItem = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelItem = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.ItemNo,a.ItemName,a.ItemUnite,a.ItemSpell,a.TypeListNo,b.TypeName,a.ItemPrice,a.IntegFlag,a.RateFlag FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo"
        If m_blnIsStockFlag = True Then
            sqlstr = sqlstr & " AND a.OrderFlag=0 AND b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        Else
            sqlstr = sqlstr & " AND a.OrderFlag=1 AND b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        End If
        If strType.Length > 0 Then
            ' Single quotes are doubled so a type name such as O'K becomes 'O''K' inside the
            ' literal.
            sqlstr = sqlstr & " And b.TypeName='" & Replace(strType, "'", "''") & "'"
        End If
        ' The search text matches an item number by prefix, a name or spelling anywhere, or a bar
        ' code exactly; for "AB" the number condition is a.ItemNo Like 'AB%'. The four tests are
        ' grouped in parentheses so the OR does not bypass the department and type conditions.
        If Trim(TextBox1.Text).Length > 0 Then
            sqlstr = sqlstr & " And (a.ItemNo Like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.ItemName Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.ItemSpell Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.BarCode ='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        sqlstr = sqlstr & " Order By a.ItemNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    lngTemp = lngTemp - 1
                    For lngRow = 0 To lngTemp
                        ' Visible columns are item number, name, unit, type name, spelling and a
                        ' blank; hidden values go in Tags: the row Tag holds the price and the
                        ' Tags of sub-items 1 to 4 hold type list number, rate flag, integ flag
                        ' and list number. Button2_Click reads them back by these same positions.
                        Item = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemNo")) = False Then
                            Item.Text = mds.Tables(0).Rows(lngRow).Item("ItemNo")
                        Else
                            Item.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("ItemName")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemUnite")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("ItemUnite")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("TypeName")) = False Then
                            ' Reuses strType, which is safe only because the type filter was
                            ' already written into sqlstr.
                            strType = Trim(mds.Tables(0).Rows(lngRow).Item("TypeName"))
                        Else
                            strType = ""
                        End If
                        Item.SubItems.Add(strType)
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemSpell")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow).Item("ItemSpell")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        Item.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ItemPrice")) = False Then
                            Item.Tag = Trim(mds.Tables(0).Rows(lngRow).Item("ItemPrice").ToString)
                        Else
                            Item.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("TypeListNo")) = False Then
                            Item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(lngRow).Item("TypeListNo").ToString)
                        Else
                            Item.SubItems(1).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("RateFlag")) = False Then
                            Item.SubItems(2).Tag = Trim(mds.Tables(0).Rows(lngRow).Item("RateFlag").ToString)
                        Else
                            Item.SubItems(2).Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("IntegFlag")) = False Then
                            Item.SubItems(3).Tag = Trim(mds.Tables(0).Rows(lngRow).Item("IntegFlag").ToString)
                        Else
                            Item.SubItems(3).Tag = "0"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngRow).Item("ListNo")) = False Then
                            Item.SubItems(4).Tag = Trim(mds.Tables(0).Rows(lngRow).Item("ListNo").ToString)
                        Else
                            Item.SubItems(4).Tag = "0"
                        End If

                        ListView1.Items.Add(Item)
                    Next

                End If
            End If
            mds.Clear()
        End If
        ' Restores the selection only if the new list is long enough: with index 5 remembered and
        ' 3 rows returned, nothing is selected; with 0 rows, nothing is selected either.
        If ListView1.Items.Count > intSelItem Then
            ListView1.Items(intSelItem).Selected = True
        End If

        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing unless a row is selected; otherwise it copies the row's visible texts and
    ''' hidden Tags into the result fields and closes with m_blnUpdateFlag set.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo lnkError

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                m_strItemNo = Trim(ListView1.SelectedItems(0).Text)
                m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                ' Spelling is column 4 and type name column 3, following the order in which
                ' RefreshItemList adds sub-items.
                m_strItemSpell = Trim(ListView1.SelectedItems(0).SubItems(4).Text)
                m_strItemType = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                m_strTypeListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
                m_fltItemPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).Tag)
                m_strListNo = Trim(ListView1.SelectedItems(0).SubItems(4).Tag)
                ' Only the exact stored text "1" counts as set; any other value, including the "0"
                ' used for NULL, gives False.
                If Trim(ListView1.SelectedItems(0).SubItems(2).Tag) = "1" Then
                    m_blnRateFlag = True
                Else
                    m_blnRateFlag = False
                End If
                If Trim(ListView1.SelectedItems(0).SubItems(3).Tag) = "1" Then
                    m_blnIntegFlag = True
                Else
                    m_blnIntegFlag = False
                End If

                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If

lnkError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row confirms it the same way as the confirm button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo lnkError
        ' Enter in the list confirms the selected row; without a selection Button2_Click leaves
        ' the form open.
        If e.KeyCode = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If

        Exit Sub
lnkError:
        Err.Clear()
    End Sub

End Class
