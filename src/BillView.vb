' Pages the rows of a ListView through a fixed set of BillItem row controls stacked in ViewPanel,
' with ButtonX1 and ButtonX2 moving one page back or forward. LoadItemViewConfig has to run first:
' it lays out as many rows as fit the panel and fixes the rows-per-page count. RefreshBillItem
' then binds a ListView and shows page one, and later page turns redraw through RefreshPageItem
' from the stored ListView. Mouse events on a row record the selected slot and are re-raised as
' this control's own events; GetSelectIndex and GetSelectedListNo read the selection back. Errors
' are caught and cleared, and the functions then return False or an empty result.
Imports Microsoft.VisualBasic.Compatibility

Public Class BillView
    ''' <summary>
    ''' Rows per page, set by LoadItemViewConfig to the number of row controls in ViewPanel.
    ''' </summary>
    Private m_intItemFixCount As Integer
    ''' <summary>
    ''' Holds the panel's control count after LoadItemViewConfig, but the bound ListView's item
    ''' count after RefreshBillItem.
    ''' </summary>
    Private m_intNowItemCount As Integer
    ''' <summary>
    ''' Slot position in ViewPanel.Controls of the last row clicked. It starts at 0, so before any
    ''' click the first slot counts as selected.
    ''' </summary>
    Private m_intSelectIndex As Integer
    ''' <summary>
    ''' Zero-based index of the page on show.
    ''' </summary>
    Private m_intNowPageIndex As Integer
    ''' <summary>
    ''' Total pages for the bound ListView, at least 1 once RefreshBillItem has run.
    ''' </summary>
    Private m_intItemPageCount As Integer

    ''' <summary>
    ''' Kept so that page turns can refill the rows without the ListView being passed again.
    ''' </summary>
    Private m_objListView As ListView

    Public Event MyClick(ByVal sender As BillItem)
    Public Event MyMouseUp(ByVal sender As BillItem, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Event MyMouseDown(ByVal sender As BillItem, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Event MyDoubleClick(ByVal sender As BillItem, ByVal e As System.EventArgs)
    Public Event MyKeyDown(ByVal sender As BillItem, ByVal keyCode As System.Windows.Forms.Keys)

    Private Sub BillView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        On Error GoTo L0
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes focus straight to the selected row, but only when the slot index lies inside the
    ''' current item count.
    ''' </summary>
    Private Sub BillView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        If m_intSelectIndex >= 0 And m_intSelectIndex < m_intNowItemCount Then
            ViewPanel.Controls(m_intSelectIndex).Focus()
        End If
    End Sub

    ''' <summary>
    ''' A click on the empty panel area puts focus back on the selected row.
    ''' </summary>
    Private Sub BillView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewPanel.Click
        If m_intSelectIndex >= 0 And m_intSelectIndex < m_intNowItemCount Then
            ViewPanel.Controls(m_intSelectIndex).Focus()
        End If
    End Sub

    Private Sub BillView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo L0
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lays rows top-down starting at BillItem1's position and size, reusing controls already in
    ''' the panel and creating new ones when the count runs out. It returns True on success and
    ''' False if any step raises an error.
    ''' </summary>
    Public Function LoadItemViewConfig() As Boolean
        On Error GoTo L0

        Dim p_iI As Integer
        Dim p_bytRet As Boolean
        Dim p_lngResult As Long
        Dim p_blnReturn As Boolean
        Dim p_objTableItem As BillItem
        Dim p_lngItemSpace As Long
        Dim p_lngItemLeft As Long
        Dim p_lngItemHeight As Long
        Dim p_lngItemWidth As Long
        Dim p_lngItemTop As Long

        p_blnReturn = False

        m_intNowItemCount = ViewPanel.Controls.Count

        ' A spacing of -1 makes each row overlap the one above by one pixel, so rows step down by
        ' height minus 1.
        p_lngItemSpace = -1
        p_bytRet = True

        p_lngItemWidth = BillItem1.Width
        p_lngItemHeight = BillItem1.Height

        p_lngItemTop = 0
        p_lngItemLeft = BillItem1.Left

        p_lngResult = 0
        p_iI = 0

        ' At least one row is always placed. Example with row height 30 and panel height 200: rows
        ' go at tops 0, 29, 58, 87, 116 and 145, then the next top 174 gives 174+30+5 = 209 > 200
        ' and the loop stops at six rows.
        While (p_bytRet)
            p_iI = p_iI + 1
            If p_iI > m_intNowItemCount Then
                p_objTableItem = New BillItem
                p_objTableItem.Visible = False
                ViewPanel.Controls.Add(p_objTableItem)
                ' Rows created here route MouseDown to BillItem1_Click, so pressing on them raises
                ' MyClick and records the selection.
                AddHandler p_objTableItem.MouseDown, AddressOf BillItem1_Click
                p_objTableItem.Left = p_lngItemLeft
                p_objTableItem.Top = p_lngItemTop
                p_objTableItem.Width = p_lngItemWidth
                p_objTableItem.Height = p_lngItemHeight
            Else
                p_objTableItem = ViewPanel.Controls(p_iI - 1)
                p_objTableItem.Visible = False
                p_objTableItem.Left = p_lngItemLeft
                p_objTableItem.Top = p_lngItemTop
                p_objTableItem.Width = p_lngItemWidth
                p_objTableItem.Height = p_lngItemHeight
            End If
            p_lngResult = p_lngResult + 1
            p_lngItemTop = p_lngItemTop + p_lngItemHeight + p_lngItemSpace
            If (p_lngItemTop + p_lngItemHeight + 5) > ViewPanel.Height Then
                p_bytRet = False
                Exit While
            End If
        End While
        ' Recounted after the loop so it includes any rows just created.
        m_intNowItemCount = ViewPanel.Controls.Count

        m_intItemFixCount = m_intNowItemCount

        ' The panel is hidden while every row gets its tab order and refresh, so the changes
        ' appear at once. All rows are left hidden until data is bound.
        ViewPanel.Visible = False
        For p_iI = 0 To m_intNowItemCount - 1
            p_objTableItem = ViewPanel.Controls(p_iI)
            p_objTableItem.TabIndex = p_iI
            p_objTableItem.RefreshSuit()
            p_objTableItem.Visible = False
        Next

        ViewPanel.Visible = True
        RefreshTotle("合计:")
        LoadItemViewConfig = True

        Exit Function
L0:
        Err.Clear()
        LoadItemViewConfig = p_blnReturn
    End Function

    ''' <summary>
    ''' Binds a ListView, recomputes the page count, resets to page one and fills the rows. It needs
    ''' LoadItemViewConfig to have set the rows-per-page count first.
    ''' </summary>
    Public Function RefreshBillItem(ByVal p_objListView As ListView) As Boolean
        On Error GoTo L0
        Dim p_iI As Integer
        Dim p_iJ As Integer
        Dim p_iTmp1 As Integer
        Dim p_iTmp2 As Integer
        Dim p_iTmp3 As Integer
        Dim p_strTmp As String
        Dim p_blnReturn As Boolean
        Dim p_objTableItem As BillItem
        p_blnReturn = False

        m_objListView = p_objListView

        m_intNowItemCount = m_objListView.Items.Count
        If m_intNowItemCount > m_intItemFixCount Then
            ' Example with 30 items and 14 rows: Int(30/14) gives 2 pages. The check after this
            ' adds a page while pages times rows is still short of the item count, giving 3.
            m_intItemPageCount = Int(m_intNowItemCount / m_intItemFixCount)
            If m_intItemPageCount * m_intItemFixCount < m_intNowItemCount Then
                m_intItemPageCount = m_intItemPageCount + 1
            End If
        Else
            m_intItemPageCount = 1
        End If

        ' Every new binding starts on the first page, and the page buttons are updated before the
        ' rows are filled.
        m_intNowPageIndex = 0
        RefreshPageButtonType()
        ' First ListView index on the page. For example, page index 2 with 14 rows starts at item
        ' 28.
        p_iTmp2 = m_intNowPageIndex * m_intItemFixCount
        If m_objListView.Items.Count > 0 Then
            p_iI = m_objListView.Items.Count
            ' Clamps the end to the list size. With 30 items on page index 2, the end stays 30
            ' rather than 42, so only items 28 and 29 are shown.
            If p_iI > m_intItemFixCount * (m_intNowPageIndex + 1) Then
                p_iI = m_intItemFixCount * (m_intNowPageIndex + 1)
            End If
            ' Number of rows filled on this page, 2 in that example. It stays 0 for an empty list,
            ' which hides every row below.
            p_iTmp1 = p_iI - m_intItemFixCount * m_intNowPageIndex
            p_iI = p_iI - 1

            For p_iJ = p_iTmp2 To p_iI
                ' Rows fill from slot 0 upward, independent of the ListView index.
                p_objTableItem = ViewPanel.Controls(p_iTmp3)
                p_objTableItem.Visible = False
                p_objTableItem.ClearAll(False)
                ' Column layout read here: text is the item number, then name in 1, unit in 2,
                ' price in 3, count in 4, value in 5, type in 6, remarks in 7 and the other list
                ' number in 8. The tags on 3, 5, 6 and 7 carry the flags, and the item tag carries
                ' the list number. Fewer than nine subitems raises an error, which returns False
                ' with the earlier rows already filled.
                p_strTmp = Trim(m_objListView.Items.Item(p_iJ).Text)
                p_objTableItem.m_strItemNo = p_strTmp
                p_objTableItem.m_strItemName = Trim(m_objListView.Items.Item(p_iJ).SubItems(1).Text)
                p_objTableItem.m_strItemType = Trim(m_objListView.Items.Item(p_iJ).SubItems(6).Text)
                p_objTableItem.m_strItemUnite = Trim(m_objListView.Items.Item(p_iJ).SubItems(2).Text)
                p_objTableItem.m_fltItemCount = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(4).Text)
                p_objTableItem.m_fltItemPrice = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(3).Text)
                p_objTableItem.m_fltItemValue = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(5).Text)
                ' One-based position in the whole ListView, which GetSelectIndex returns.
                p_objTableItem.m_intIndex = p_iJ + 1
                p_objTableItem.m_intPrintFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(3).Tag)
                p_objTableItem.m_strRemarks = Trim(m_objListView.Items.Item(p_iJ).SubItems(7).Text)
                p_objTableItem.m_strPCListNo = Trim(m_objListView.Items.Item(p_iJ).SubItems(8).Text)
                p_objTableItem.m_strListNo = Trim(m_objListView.Items.Item(p_iJ).Tag)

                ' Only a trimmed tag of exactly "1" sets the price flag.
                If Trim(m_objListView.Items.Item(p_iJ).SubItems(5).Tag) = "1" Then
                    p_objTableItem.m_blnPriceFlag = True
                Else
                    p_objTableItem.m_blnPriceFlag = False
                End If
                p_objTableItem.m_intTimeFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(6).Tag)
                p_objTableItem.m_intLiftFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(7).Tag)

                p_objTableItem.RefreshSuit()
                p_objTableItem.Visible = True
                p_iTmp3 = p_iTmp3 + 1
            Next
        End If
        ' Hides the leftover slots. With 2 rows filled and 14 per page, slots 2 to 13 are hidden.
        If p_iTmp1 < m_intItemFixCount Then
            For p_iJ = p_iTmp1 + 1 To m_intItemFixCount
                p_objTableItem = ViewPanel.Controls(p_iJ - 1)
                p_objTableItem.Visible = False
            Next
        End If
        RefreshBillItem = True
        Exit Function
L0:
        Err.Clear()
        RefreshBillItem = p_blnReturn
    End Function

    ''' <summary>
    ''' Refills the rows for m_intNowPageIndex from the stored ListView, using the same column
    ''' layout and paging arithmetic as RefreshBillItem, but without recomputing the page count or
    ''' the page index. An unbound ListView makes it return False.
    ''' </summary>
    Public Function RefreshPageItem() As Boolean
        On Error GoTo L0
        Dim p_iI As Integer
        Dim p_iJ As Integer
        Dim p_iTmp1 As Integer
        Dim p_iTmp2 As Integer
        Dim p_iTmp3 As Integer
        Dim p_strTmp As String
        Dim p_blnReturn As Boolean
        Dim p_objTableItem As BillItem
        p_blnReturn = False

        p_iTmp2 = m_intNowPageIndex * m_intItemFixCount
        If m_objListView.Items.Count > 0 Then
            p_iI = m_objListView.Items.Count
            If p_iI > m_intItemFixCount * (m_intNowPageIndex + 1) Then
                p_iI = m_intItemFixCount * (m_intNowPageIndex + 1)
            End If
            p_iTmp1 = p_iI - m_intItemFixCount * m_intNowPageIndex
            p_iI = p_iI - 1

            For p_iJ = p_iTmp2 To p_iI
                p_objTableItem = ViewPanel.Controls(p_iTmp3)
                p_objTableItem.Visible = False
                p_objTableItem.ClearAll(False)
                p_strTmp = Trim(m_objListView.Items.Item(p_iJ).Text)
                p_objTableItem.m_strItemNo = p_strTmp
                p_objTableItem.m_strItemName = Trim(m_objListView.Items.Item(p_iJ).SubItems(1).Text)
                p_objTableItem.m_strItemType = Trim(m_objListView.Items.Item(p_iJ).SubItems(6).Text)
                p_objTableItem.m_strItemUnite = Trim(m_objListView.Items.Item(p_iJ).SubItems(2).Text)
                p_objTableItem.m_fltItemCount = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(4).Text)
                p_objTableItem.m_fltItemPrice = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(3).Text)
                p_objTableItem.m_fltItemValue = main_ParamList.StringToDouble(m_objListView.Items.Item(p_iJ).SubItems(5).Text)
                p_objTableItem.m_intIndex = p_iJ + 1
                p_objTableItem.m_intPrintFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(3).Tag)
                p_objTableItem.m_strRemarks = Trim(m_objListView.Items.Item(p_iJ).SubItems(7).Text)
                p_objTableItem.m_strPCListNo = Trim(m_objListView.Items.Item(p_iJ).SubItems(8).Text)
                p_objTableItem.m_strListNo = Trim(m_objListView.Items.Item(p_iJ).Tag)

                If Trim(m_objListView.Items.Item(p_iJ).SubItems(5).Tag) = "1" Then
                    p_objTableItem.m_blnPriceFlag = True
                Else
                    p_objTableItem.m_blnPriceFlag = False
                End If
                p_objTableItem.m_intTimeFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(6).Tag)
                p_objTableItem.m_intLiftFlag = main_ParamList.StringToLong(m_objListView.Items.Item(p_iJ).SubItems(7).Tag)

                p_objTableItem.RefreshSuit()
                p_objTableItem.Visible = True
                p_iTmp3 = p_iTmp3 + 1
            Next
        End If
        If p_iTmp1 < m_intItemFixCount Then
            For p_iJ = p_iTmp1 + 1 To m_intItemFixCount
                p_objTableItem = ViewPanel.Controls(p_iJ - 1)
                p_objTableItem.Visible = False
            Next
        End If
        RefreshPageItem = True
        Exit Function
L0:
        Err.Clear()
        RefreshPageItem = p_blnReturn
    End Function

    ''' <summary>
    ''' ButtonX1 is back and ButtonX2 is forward. With three pages, index 0 enables only forward,
    ''' index 1 enables both, and index 2 enables only back.
    ''' </summary>
    Private Sub RefreshPageButtonType()
        On Error GoTo L0
        If m_intNowPageIndex > 0 Then
            ButtonX1.Enabled = True
            If m_intNowPageIndex < m_intItemPageCount - 1 Then
                ButtonX2.Enabled = True
            Else
                ButtonX2.Enabled = False
            End If
        Else
            ButtonX1.Enabled = False
            If m_intItemPageCount > 1 Then
                ButtonX2.Enabled = True
            Else
                ButtonX2.Enabled = False
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Steps back one page and redraws. Staying at zero or above depends on RefreshPageButtonType
    ''' disabling this button on the first page.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        If m_intItemPageCount > 0 Then
            m_intNowPageIndex = m_intNowPageIndex - 1
            Call RefreshPageItem()
        Else
            m_intNowPageIndex = 0
        End If
        RefreshPageButtonType()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Steps forward only when not on the last page, and otherwise pins the index to the last page.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        If m_intNowPageIndex < m_intItemPageCount - 1 Then
            m_intNowPageIndex = m_intNowPageIndex + 1
            Call RefreshPageItem()
        Else
            m_intNowPageIndex = m_intItemPageCount - 1
        End If
        RefreshPageButtonType()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the selected row's fields into the ByRef arguments and returns its one-based ListView
    ''' position. It returns 0, leaving the arguments untouched, when the slot is out of range.
    ''' </summary>
    Public Function GetSelectIndex(ByRef p_strItemNo As String, ByRef p_strItemName As String, _
        ByRef p_strItemUnite As String, ByRef p_fltItemPrice As Double, ByRef p_strItemType As String, _
        ByRef p_strRemarks As String) As Integer
        On Error GoTo L0
        Dim p_objTParams As BillItem
        Dim p_iReturn As Integer
        p_iReturn = 0
        If (m_intSelectIndex > -1) And (m_intSelectIndex < m_intNowItemCount) Then
            p_objTParams = ViewPanel.Controls(m_intSelectIndex)
            p_iReturn = p_objTParams.m_intIndex
            p_strItemNo = p_objTParams.m_strItemNo
            p_strItemName = p_objTParams.m_strItemName
            p_strItemUnite = p_objTParams.m_strItemUnite
            p_fltItemPrice = p_objTParams.m_fltItemPrice
            p_strItemType = p_objTParams.m_strItemType
            p_strRemarks = p_objTParams.m_strRemarks
        End If
        GetSelectIndex = p_iReturn
        Exit Function
L0:
        Err.Clear()
        GetSelectIndex = p_iReturn
    End Function

    ''' <summary>
    ''' Each handler stores the sender's m_intSuitID as the selected slot before raising the
    ''' matching public event, so listeners can already read the selection. The sender is accessed
    ''' late-bound.
    ''' </summary>
    Private Sub BillItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BillItem1.Click
        On Error GoTo L0
        m_intSelectIndex = sender.m_intSuitID
        RaiseEvent MyClick(sender)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub BillItem1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BillItem1.MouseDoubleClick
        On Error GoTo L0
        m_intSelectIndex = sender.m_intSuitID
        RaiseEvent MyDoubleClick(sender, e)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub BillItem1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BillItem1.MouseDown
        On Error GoTo L0
        m_intSelectIndex = sender.m_intSuitID
        RaiseEvent MyMouseDown(sender, e.X, e.Y)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub BillItem1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BillItem1.MouseUp
        On Error GoTo L0
        m_intSelectIndex = sender.m_intSuitID
        RaiseEvent MyMouseUp(sender, e.X, e.Y)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Public Sub RefreshTotle(ByVal p_strText As String)
        On Error GoTo L0
        LabelT1.Text = p_strText
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the list numbers of the rows marked as selected on the current page. Each number is
    ''' prefixed with a comma, giving for example ",12,15", and the result is empty when none
    ''' qualify or an error occurs.
    ''' </summary>
    Public Function GetSelectedListNo() As String
        On Error GoTo L0
        GetSelectedListNo = ""
        Dim p_iMaxItemCount As Integer
        Dim p_iI As Integer
        Dim p_objTParams As BillItem
        Dim p_strTempListNo As String
        p_strTempListNo = ""

        ' Only the rows filled for the current page are scanned.
        p_iMaxItemCount = m_intNowItemCount - m_intNowPageIndex * m_intItemFixCount
        ' On page one with 30 items and 14 rows, 30 is clamped to 14.
        If p_iMaxItemCount > m_intItemFixCount Then
            p_iMaxItemCount = m_intItemFixCount
        End If
        For p_iI = 0 To p_iMaxItemCount - 1
            p_objTParams = ViewPanel.Controls(p_iI)
            ' Rows with an empty list number or "0" are left out even when selected.
            If p_objTParams.m_blnSeleced = True And p_objTParams.m_strListNo <> "" And p_objTParams.m_strListNo <> "0" Then
                p_strTempListNo = p_strTempListNo & "," & p_objTParams.m_strListNo
            End If
        Next
        GetSelectedListNo = p_strTempListNo
        Exit Function
L0:
        Err.Clear()
    End Function
End Class
