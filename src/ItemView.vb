''' <summary>
''' Dish picker of frmBillEdit: pages of ItemSuit tiles for the department's orderable items, a row
''' of type buttons, and a quick-code box that filters by item number, name, pinyin initials or
''' bar code. LoadItemViewConfig must run before RefreshRoomView, because the page arithmetic
''' divides by the tile count it sets.
''' </summary>
Public Class ItemView
    Private m_mds As New DataSet      '菜品数据集
    Private m_sql As String
    Private m_intSumRoomFixCount As Int32  '一页的菜品数
    Private m_intNowRoomCount As Int32     '当前页的菜品数
    ''' <summary>
    ''' Position of the clicked tile in ViewPanel.Controls; -1 until a tile is clicked, so
    ''' GetSelectItemNo returns "" before that.
    ''' </summary>
    Private m_intSelectIndex As Int32 = -1
    Private m_intNowPageIndex As Int32 = 0  '当前页
    Private m_intPageCount As Int32       '总页面数
    Private m_strSelItemType As String = ""

    Public Event MyClick(ByVal sender As ItemSuit)
    Public Event MyKeyCodeDo(ByVal p_intDoID As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MyShowKey(ByVal p_blnCheck As Boolean)
    Public Event MyShowPackage()
    Public Event MyTempItemOrder()

    Private propertyValue As ContextMenuStrip
    Public Property MyPopupMenu() As ContextMenuStrip
        Get
            Return propertyValue
        End Get
        Set(ByVal value As ContextMenuStrip)
            propertyValue = value
        End Set
    End Property

    Private Sub ItemView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo errl
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lays out as many tiles as the panel holds (reusing the ones already there) and loads the
    ''' type buttons first, since their rows set the height left for the tiles.
    ''' </summary>
    Public Function LoadItemViewConfig() As Boolean
        On Error GoTo errl
        Dim ts As ItemSuit
        Dim intI As Int32
        LoadItemType()
        ' With 121x58 tiles 5 pixels apart, a 428-pixel panel takes 3 columns.
        Dim intCols As Int32 = Math.Max(1, (ViewPanel.Width - 5) \ (ItemSuit1.Width + 5))
        Dim intRows As Int32 = Math.Max(1, (ViewPanel.Height - 5) \ (ItemSuit1.Height + 5))
        m_intSumRoomFixCount = intCols * intRows
        ViewPanel.Visible = False
        For intI = 0 To Math.Max(m_intSumRoomFixCount, ViewPanel.Controls.Count) - 1
            If intI < ViewPanel.Controls.Count Then
                ts = ViewPanel.Controls(intI)
            Else
                ts = New ItemSuit()
                ViewPanel.Controls.Add(ts)
                AddHandler ts.MouseDown, AddressOf ItemSuit1_MouseDown
            End If
            ts.SetBounds(5 + (intI Mod intCols) * (ItemSuit1.Width + 5), 5 + (intI \ intCols) * (ItemSuit1.Height + 5), ItemSuit1.Width, ItemSuit1.Height)
            ts.TabIndex = intI
            ' ItemSuit has no index field of its own, so m_intSuitID holds the tile's position.
            ts.m_intSuitID = intI
            ts.ContextMenuStrip = MyPopupMenu
            ts.ClearAll(True)
            ts.Visible = False
        Next
        ViewPanel.Visible = True
        Return True
errl:
        Err.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Same contract as TableView.RefreshRoomView: p_strSql is an extra WHERE fragment, and a
    ''' page-only refresh reuses the rows of the last full one. The selected type and the quick
    ''' code always filter a full refresh.
    ''' </summary>
    Public Function RefreshRoomView(Optional ByVal p_strSql As String = "", Optional ByVal p_blnOnlyPageRef As Boolean = False) As Boolean
        On Error GoTo errl
        Dim intI As Int32
        Dim ts As ItemSuit
        Dim r As DataRow
        If (p_blnOnlyPageRef = False) Then
            Dim strCode As String = Trim(TextBox1.Text)
            m_sql = "SELECT a.ItemNo,a.ItemName,a.ItemUnite,a.ItemPrice,a.RateFlag,a.PriceFlag,a.TimeFlag,a.SellClearFlag,a.SellClearCount,a.ShowMsgFlag,b.TypeName" _
                  & " FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo AND b.DListNo=@p0 AND a.OrderFlag>0 AND a.DisEnabled=0"
            If (m_strSelItemType.Length > 0) Then m_sql += " AND b.TypeName=@p1"
            ' The number matches by prefix, name and pinyin initials anywhere, the bar code exactly.
            If (strCode.Length > 0) Then m_sql += " AND (a.ItemNo LIKE @p2 OR a.ItemName LIKE @p3 OR a.ItemSpell LIKE @p3 OR a.BarCode=@p4)"
            If (p_strSql.Length > 0) Then m_sql += " AND (" & p_strSql & ")"
            m_sql += " ORDER BY a.ItemNo ASC"
            If (m_mds IsNot Nothing) Then m_mds.Clear()
            m_mds = GetDateSet(m_sql, True, False, Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo), m_strSelItemType, strCode & "%", "%" & strCode & "%", strCode)
        End If
        If (m_mds Is Nothing) OrElse (m_mds.Tables.Count = 0) Then Return False

        Dim intCount As Int32 = m_mds.Tables(0).Rows.Count
        ' For example 30 items at 24 tiles a page give 2 pages, the second showing 6.
        m_intPageCount = Math.Max(1, (intCount + m_intSumRoomFixCount - 1) \ m_intSumRoomFixCount)
        If (m_intNowPageIndex >= m_intPageCount) Then m_intNowPageIndex = m_intPageCount - 1
        m_intNowRoomCount = Math.Max(0, Math.Min(m_intSumRoomFixCount, intCount - m_intNowPageIndex * m_intSumRoomFixCount))
        For intI = 0 To m_intSumRoomFixCount - 1
            ts = ViewPanel.Controls(intI)
            ts.ClearAll(True)
            If (intI < m_intNowRoomCount) Then
                r = m_mds.Tables(0).Rows(m_intNowPageIndex * m_intSumRoomFixCount + intI)
                ts.m_strItemNo = Trim(r("ItemNo").ToString)
                ts.m_strItemName = Trim(r("ItemName").ToString)
                ts.m_strItemUnite = Trim(r("ItemUnite").ToString)
                ts.m_fltItemPrice = main_ParamList.StringToDouble(r("ItemPrice").ToString)
                ts.m_strItemType = Trim(r("TypeName").ToString)
                ts.m_blnRateFlag = (Val(r("RateFlag").ToString) > 0)
                ts.m_blnPriceFlag = (Val(r("PriceFlag").ToString) > 0)
                ts.m_blnTimeFlag = (Val(r("TimeFlag").ToString) > 0)
                ts.m_blnShowMsgFlag = (Val(r("ShowMsgFlag").ToString) > 0)
                ' Only an item under a sold-out limit carries its remaining count (rounded up, so
                ' 0.5 left still orders); others keep ClearAll's 999. Below 1 the caller refuses.
                If (Val(r("SellClearFlag").ToString) > 0) Then ts.m_intSellClearCount = Math.Ceiling(main_ParamList.StringToDouble(r("SellClearCount").ToString))
                ts.RefreshSuit()
            End If
            ts.Visible = (intI < m_intNowRoomCount)
        Next
        RefreshPageButton()
        Return True
errl:
        Err.Clear()
        Return False
    End Function

    Private Sub LoadItemType()                                                          '加载菜品类型
        On Error GoTo errl
        Dim btnX As DevComponents.DotNetBar.ButtonX
        Dim intI, intCols As Int32
        ' Loaded once; later calls only re-lay the tiles.
        If (PanelType.Controls.Count > 1) Then Exit Sub
        ' Types kept for stock only are not offered for ordering.
        Dim ds As DataSet = GetDateSet("SELECT TypeName FROM TCP_Item_Type WHERE DListNo=@p0 AND (StockOnly=0 OR StockOnly IS NULL) ORDER BY TypeNo,TypeName", True, False, Val(main_ParamList.m_SelDepartName.m_strSelDepartListNo))
        intCols = Math.Max(1, (PanelType.Width - 5) \ (ButtonT1.Width + 5))
        If (ds IsNot Nothing) AndAlso (ds.Tables.Count > 0) Then
            For Each r As DataRow In ds.Tables(0).Rows
                If (Trim(r("TypeName").ToString).Length > 0) Then
                    ' Buttons follow ButtonT1 left to right and wrap to new rows.
                    intI = PanelType.Controls.Count
                    btnX = New DevComponents.DotNetBar.ButtonX
                    btnX.Text = Trim(r("TypeName").ToString)
                    btnX.Checked = False
                    btnX.SetBounds(5 + (intI Mod intCols) * (ButtonT1.Width + 5), 5 + (intI \ intCols) * (ButtonT1.Height + 5), ButtonT1.Width, ButtonT1.Height)
                    btnX.Font = ButtonT1.Font
                    btnX.ColorTable = ButtonT1.ColorTable
                    btnX.Style = ButtonT1.Style
                    btnX.TabStop = False
                    btnX.FocusCuesEnabled = False
                    AddHandler btnX.Click, AddressOf ButtonT1_Click
                    PanelType.Controls.Add(btnX)
                End If
            Next
            ds.Dispose()
        End If
        ' The bottom panel grows so every row of type buttons shows.
        intI = (PanelType.Controls.Count + intCols - 1) \ intCols
        Panel1.Height = Math.Max(Panel1.Height, intI * (ButtonT1.Height + 5) + 6)
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        On Error GoTo errl
        Dim dtX As DevComponents.DotNetBar.ButtonX = CType(sender, DevComponents.DotNetBar.ButtonX)
        ' "所有类型" clears the filter. PanelType holds only ButtonX controls.
        If (Trim(dtX.Text) <> "所有类型") Then m_strSelItemType = Trim(dtX.Text) Else m_strSelItemType = ""
        For Each btn As DevComponents.DotNetBar.ButtonX In PanelType.Controls
            btn.Checked = (btn Is dtX)
        Next
        m_intNowPageIndex = 0
        RefreshRoomView("", False)
        SetInputFocus()
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo errl
        If (m_intNowPageIndex > 0) Then
            m_intNowPageIndex -= 1
            RefreshRoomView("", True)
        End If
        RefreshPageButton()
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        On Error GoTo errl
        If (m_intNowPageIndex < (m_intPageCount - 1)) Then
            m_intNowPageIndex += 1
            RefreshRoomView("", True)
        End If
        RefreshPageButton()
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub RefreshPageButton()     '刷新分页按钮之状态
        ButtonA1.Enabled = (m_intNowPageIndex > 0)
        ButtonA2.Enabled = (m_intNowPageIndex < m_intPageCount - 1)
    End Sub

    ''' <summary>
    ''' Each press orders once, so a quick second tap on a dish is not swallowed as a double
    ''' click. The right button is left to the pop-up menu.
    ''' </summary>
    Private Sub ItemSuit1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ItemSuit1.MouseDown
        On Error GoTo errl
        If (e.Button <> MouseButtons.Left) Then Exit Sub
        m_intSelectIndex = sender.m_intSuitID
        RaiseEvent MyClick(sender)                               '通知触发了
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the clicked tile's item number and fills the ByRef values from it; the state is the
    ''' remaining sold-out count (999 when not limited). With no valid selection, "" is returned and
    ''' the ByRef arguments are left unchanged.
    ''' </summary>
    Public Function GetSelectItemNo(ByRef p_strItemName As String, ByRef p_strItemUnite As String, ByRef p_fltItemPrice As Double, _
        ByRef p_strItemType As String, ByRef p_blnRateFlag As Boolean, ByRef p_blnTimeFlag As Boolean, ByRef p_blnPriceFlag As Boolean, _
        ByRef p_intState As Integer, ByRef p_blnIsMore As Boolean) As String
        On Error GoTo errl
        GetSelectItemNo = ""
        If (m_intSelectIndex > -1) And (m_intSelectIndex < m_intNowRoomCount) Then
            Dim c As ItemSuit = ViewPanel.Controls(m_intSelectIndex)
            GetSelectItemNo = c.m_strItemNo
            p_strItemName = c.m_strItemName
            p_strItemUnite = c.m_strItemUnite
            p_fltItemPrice = c.m_fltItemPrice
            p_strItemType = c.m_strItemType
            p_blnRateFlag = c.m_blnRateFlag
            p_blnTimeFlag = c.m_blnTimeFlag
            p_blnPriceFlag = c.m_blnPriceFlag
            p_intState = c.m_intSellClearCount
            p_blnIsMore = c.m_blnShowMsgFlag
        End If
        Exit Function
errl:
        Err.Clear()
    End Function

    Public Sub SetPackageEnabled(ByVal p_blnEnabled As Boolean)
        ButtonP.Enabled = p_blnEnabled
    End Sub

    Public Sub SetInputFocus()
        On Error Resume Next
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Typing filters the dishes. "+0" to "+7" are the bill commands whose codes frmBillEdit shows
    ''' beside its buttons: 折扣, 结账, 会员卡, 打印账单, 改抬头, 出品打印, 保存点单, 退出.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim strText As String = Trim(TextBox1.Text)
        If (strText Like "+[0-7]") Then
            TextBox1.Text = ""
            RaiseEvent MyKeyCodeDo(CInt(strText.Substring(1)), sender, e)
        ElseIf (strText <> "+") Then
            m_intNowPageIndex = 0
            RefreshRoomView("", False)
        End If
    End Sub

    ''' <summary>
    ''' Enter orders the first dish the code found and clears the box.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo errl
        If (e.KeyCode = Keys.Enter) Then
            e.SuppressKeyPress = True
            If (Trim(TextBox1.Text).Length > 0) And (m_intNowRoomCount > 0) Then
                m_intSelectIndex = 0
                RaiseEvent MyClick(ViewPanel.Controls(0))
                TextBox1.Text = ""
            End If
        End If
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub ButtonK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonK.Click
        ButtonK.Checked = Not ButtonK.Checked
        RaiseEvent MyShowKey(ButtonK.Checked)
    End Sub

    Private Sub ButtonP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP.Click
        RaiseEvent MyShowPackage()
    End Sub

    Private Sub ButtonL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonL.Click
        RaiseEvent MyTempItemOrder()
    End Sub
End Class
