''' <summary>
''' Lays out a grid of TableSuit tiles in ViewPanel, fills them with the selected department's
''' tables from the database and shows one page of tables at a time, with previous/next buttons and
''' one filter button per table type. LoadTableViewConfig must run first: it creates or reuses as
''' many tiles as fit the panel, sets the per-page tile count in m_intSumRoomFixCount and builds the
''' type buttons. RefreshRoomView then loads table rows, open bills and today's booking counts into
''' the three DataSet fields and copies one page of them onto the tiles, or repaints the page from
''' those cached sets when only paging. Tile mouse handlers store the tile's position in
''' m_intSelectIndex before raising this control's own events, so listeners can read the selection
''' through GetSelectTableNo. Most methods catch errors with On Error handlers and return False,
''' zero or an empty value instead of throwing.
''' </summary>
Public Class TableView
    ''' <summary>
    ''' Table rows from the last full RefreshRoomView. Page-only refreshes read it again without
    ''' requerying, and GetTableCountAll also replaces it.
    ''' </summary>
    Private m_mds As New DataSet      '声明数据集
    ''' <summary>
    ''' Open bills (BillState below 2), one row per bill in Bill_No order, searched by GetBillValue.
    ''' </summary>
    Private m_rst As New DataSet      '声明订单数据集
    ''' <summary>
    ''' One row per table with the number of today's bookings in state 0, searched by
    ''' GetTableBookCount.
    ''' </summary>
    Private m_bst As New DataSet      '声明预订单数据集
    Private m_sql As String
    ''' <summary>
    ''' Tiles per page. It is set only by LoadTableViewConfig and is the divisor of the page
    ''' arithmetic in RefreshRoomView.
    ''' </summary>
    Private m_intSumRoomFixCount As Int32  '算定的数量
    ''' <summary>
    ''' After LoadTableViewConfig it is the number of tiles in the panel. After RefreshRoomView it
    ''' is the number of tiles filled on the current page, which bounds every m_intSelectIndex
    ''' check.
    ''' </summary>
    Private m_intNowRoomCount As Int32     '当前的包厢数
    ''' <summary>
    ''' Position in ViewPanel.Controls of the last tile clicked or pressed, copied from that tile's
    ''' m_intSuitIndex.
    ''' </summary>
    Private m_intSelectIndex As Int32
    Private m_blnLaseClickIsRef As Boolean = False     '=TRUE已经刷新过一次了

    ''' <summary>
    ''' Zero-based page index, clamped into range by RefreshRoomView.
    ''' </summary>
    Private m_intNowPageIndex As Int32 = 0  '当前页
    ''' <summary>
    ''' Page count from the last refresh. It is at least 1 whenever the table rows were loaded.
    ''' </summary>
    Private m_intPageCount As Int32       '总页面数
    Public Event MyClick As MyClickEventHandler
    Public Event MyMouseUp As MyMouseUpEventHandler
    Public Event MyMouseDown As MyMouseDownEventHandler
    Public Event MyDoubleClick As MyDoubleClickEventHandler
    Public Event MyKeyDown As MyKeyDownEventHandler
    ''' <summary>
    ''' Type name of the checked type button, or empty for all types. A full reload called without a
    ''' filter rebuilds the TypeName condition from it.
    ''' </summary>
    Private m_strSelTableType As String = ""
    Public Delegate Sub MyClickEventHandler(ByVal sender As TableSuit)
    Public Delegate Sub MyMouseUpEventHandler(ByVal sender As TableSuit, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Delegate Sub MyMouseDownEventHandler(ByVal sender As TableSuit, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Delegate Sub MyDoubleClickEventHandler(ByVal sender As TableSuit, ByVal e As System.EventArgs)
    Public Delegate Sub MyKeyDownEventHandler(ByVal sender As TableSuit, ByVal keyCode As Keys)

    Private propertyValue As ContextMenuStrip
    ''' <summary>
    ''' Assigned to every tile as its ContextMenuStrip, but only inside LoadTableViewConfig, so it
    ''' has to be set before that call.
    ''' </summary>
    Public Property MyPopupMenu() As ContextMenuStrip
        Get
            Return propertyValue
        End Get
        Set(ByVal value As ContextMenuStrip)
            propertyValue = value
        End Set
    End Property

    Private m_lngViewPanelHeight As Long = 100

    ''' <summary>
    ''' Empties and releases the three cached datasets; any error is cleared so nothing escapes the
    ''' Disposed event.
    ''' </summary>
    Private Sub TableView_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo errl
        '释放资源
        If (m_mds IsNot Nothing) Then
            m_mds.Clear()
        End If
        m_mds.Dispose()
        m_mds = Nothing
        If (m_rst IsNot Nothing) Then
            m_rst.Clear()
        End If
        m_rst.Dispose()
        m_rst = Nothing

        If (m_bst IsNot Nothing) Then
            m_bst.Clear()
        End If
        m_bst.Dispose()
        m_bst = Nothing
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub TableView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Focus is handed to the selected tile only when its index lies within the tiles filled on
        ' the current page.
        If (m_intSelectIndex >= 0 And m_intSelectIndex < m_intNowRoomCount) Then
            ViewPanel.Controls(m_intSelectIndex).Focus()
        End If
    End Sub

    Private Sub ViewPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewPanel.Click
        If (m_intSelectIndex >= 0 And m_intSelectIndex < m_intNowRoomCount) Then
            ViewPanel.Controls(m_intSelectIndex).Focus()
        End If
    End Sub

    Private Sub TableView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo errl
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Counts every table in the selected department, joined through its type to reach the
    ''' department, and LoadTableViewConfig uses the count to decide how many tiles to create. It
    ''' returns 0 when there is no row, when the count is null or when the query fails.
    ''' </summary>
    Private Function GetTableCountAll() As Int32
        On Error GoTo errl
        Dim intRecordCount As Int32 = 0        '记录数
        Dim intRtn = 0
        m_sql = "SELECT COUNT(a.ListNo)AS TableCount From TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo " _
                & "And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        If (m_mds IsNot Nothing) Then m_mds.Clear()
        m_mds = GetDateSet(m_sql, True, False)
        If (m_mds IsNot Nothing) Then
            If (m_mds.Tables.Count > 0) AndAlso (m_mds.Tables(0).Rows.Count > 0) Then
                '放入数据表中
                If (IsDBNull(m_mds.Tables(0).Rows(0)("TableCount")) = False) Then
                    intRtn = m_mds.Tables(0).Rows(0)("TableCount")
                End If
            End If
            mds.Clear()
        End If
        Return intRtn
errl:
        Err.Clear()
        Return intRecordCount
    End Function

    ''' <summary>
    ''' Flows tiles left to right and wraps to a new row when a tile would pass the panel's right
    ''' edge. It stops when every table has a tile or when the next row would not fit the panel
    ''' height. Example: width 100, spacing 5 and panel width 320 give lefts of 5, 110 and 215;
    ''' 215+100+4=319 fits, but the fourth tile would need 424, so it wraps.
    ''' </summary>
    Public Function LoadTableViewConfig() As Boolean
        On Error GoTo errl
        Dim blnDo As Boolean
        Dim lngRowI, lngColI As Long
        Dim lngTop, lngLeft, lngSpaceX As Long
        Dim ts As TableSuit
        Dim intRoomCount = GetTableCountAll()    '获取桌台数
        ' Tiles already in the panel are reused by position up to this count, and further tiles
        ' are created.
        m_intNowRoomCount = ViewPanel.Controls.Count

        ' TableSuit1 serves as the size template for every tile.
        TableSuit1.Width = main_ParamList.m_lngTableStateViewSuitWidth
        TableSuit1.Height = main_ParamList.m_lngTableStateViewSuitHeight

        lngSpaceX = 5
        blnDo = True
        Dim suitWidth As Long = TableSuit1.Width
        Dim suitHeight As Long = TableSuit1.Height
        lngRowI = 0          '起点
        lngColI = 0         '起点
        Dim intI As Int32 = 0               '多少个桌台
        Do While blnDo
            If intI >= intRoomCount Then
                blnDo = False
                Exit Do
            End If
            lngLeft = lngColI * (suitWidth + lngSpaceX) + lngSpaceX
            lngTop = lngRowI * (suitHeight + lngSpaceX) + lngSpaceX
            If (lngLeft + suitWidth + 4) > ViewPanel.Width Then
                lngColI = 0
                lngRowI += 1
                lngLeft = lngSpaceX
                ' lngTop was computed for the old row, so adding one row step gives the same value
                ' the formula yields for the new row.
                lngTop += suitHeight + lngSpaceX
            End If
            ' The 20-pixel margin below the last row is kept free. A layout that fits no tile
            ' leaves the tile count at whatever the panel already held.
            If (lngTop + suitHeight + 20) > ViewPanel.Height Then blnDo = False : Exit Do '空白区域不足,不能生成
            intI = intI + 1

            ' intI has already been incremented, so it is a one-based count here and the existing
            ' tile sits at intI-1.
            If intI > m_intNowRoomCount Then
                ts = New TableSuit()
                ts.Visible = False
                ViewPanel.Controls.Add(ts)

                ' New tiles get only MouseDown, routed to TableSuit1_Click, so pressing them
                ' raises MyClick.
                AddHandler ts.MouseDown, AddressOf TableSuit1_Click

                ts.Left = lngLeft
                ts.Top = lngTop
                ts.Width = suitWidth
                ts.Height = suitHeight
            Else                                             '原有的模块
                ts = ViewPanel.Controls(intI - 1)
                ts.Visible = False
                ts.Left = lngLeft
                ts.Top = lngTop
                ts.Width = suitWidth
                ts.Height = suitHeight
            End If

            lngColI += 1
        Loop

        ' The loop only adds or reuses tiles and never removes any, so this count includes every
        ' tile the panel holds.
        m_intNowRoomCount = ViewPanel.Controls.Count

        m_intSumRoomFixCount = m_intNowRoomCount      '设置一页的固定盒数

        ' The panel is hidden while tiles are renumbered, given the popup menu and refreshed.
        ' Tiles stay hidden until RefreshRoomView fills them.
        ViewPanel.Visible = False
        For intI = 0 To m_intNowRoomCount - 1
            ts = ViewPanel.Controls(intI)
            ts.TabIndex = intI
            ' m_intSuitIndex must equal the tile's position in ViewPanel.Controls, because the
            ' mouse handlers copy it into m_intSelectIndex and later code indexes Controls with
            ' it.
            ts.m_intSuitIndex = intI
            ts.ContextMenuStrip = MyPopupMenu
            ts.RefreshSuit()
            ts.Visible = False
        Next
        ViewPanel.Visible = True

        ' Type buttons are built after the tiles. Each call adds one button per type.
        LoadTableType()           '加载桌台类型

        Return True
errl:
        Err.Clear()
        Return False
    End Function

    Public Function SetRoomStateColor(ByVal p_mds As DataSet) As Boolean
        ' The result of SetRoomViewStateColor is returned unchanged.
        Return main_ObjPart.SetRoomViewStateColor(p_mds)
    End Function

    ''' <summary>
    ''' p_strSql is an extra condition ANDed into the table query. p_blnOnlyPageRef=True skips every
    ''' query and repaints the current page from the cached datasets. Returns False when no table
    ''' rows are available or an error occurs.
    ''' </summary>
    Public Function RefreshRoomView(Optional ByVal p_strSql As String = "", Optional ByVal p_blnOnlyPageRef As Boolean = False) As Boolean
        On Error GoTo errl
        Dim blnDo As Boolean
        Dim intCount, intI, intI2, intRecordIndex, intState, intBillIndex As Int32
        Dim strNextKey, strRoomNo As String   '桌台号

        Dim intBillCount As Int32

        blnDo = False
        '获取数据集
        If (p_strSql.Length < 1) AndAlso (m_strSelTableType.Length > 0) Then
            p_strSql = "b.TypeName='" & Replace(m_strSelTableType, "'", "''") & "'"  '设置类型
        End If
        If (p_blnOnlyPageRef = False) Then   '是否只是刷新分页按钮
            Dim m_client_datetime As DateTime
            ' The client's date, not the server's, bounds today's bookings below.
            m_client_datetime = Now            '获取客户端时间
            m_sql = "EXECUTE TCP_TableStateErrorDo " & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) '这个过程用于检查TCP_Table_Inform里的桌台状态和
            ' Run before the table query so the states read next already reflect its corrections.
            RunCommSql(m_sql, False, False, False)
            '在TCP_Bill_Inform当中该桌台开台状态不一致的，自动根据TCP_Bill_Inform
            '当中的开台数据更新TCP_Table_Inform相关的桌台状态
            m_sql = "SELECT a.TableNo,a.TableName,a.TableState,b.TypeName,a.ManCount From TCP_Table_Inform a,TCP_Table_Type b"
            m_sql += " WHERE a.TypeListNo = b.ListNo And b.DListNo = " & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            If (p_strSql.Length > 0) Then
                m_sql += " And (" & p_strSql & ")"
            End If
            '增加排序
            m_sql += " Order By a.TableNo ASC"

            If (m_mds IsNot Nothing) Then m_mds.Clear()
            m_mds = GetDateSet(m_sql, True, False)

            '获取预订单统计
            m_sql = "SELECT b.TableNo,COUNT(b.TableNo)AS BillCount FROM TCP_Book_Bill a,TCP_Book_Table b Where b.BListNo=a.ListNo " _
                   & "And a.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            ' Only bookings in state 0 are counted, dated from midnight of the client's current
            ' date up to 23:59:59 that day.
            m_sql += " And a.BillDate>='" & m_client_datetime.ToString("yyyy-MM-dd") & "' And a.BillDate<'" & m_client_datetime.ToString("yyyy-MM-dd") & " 23:59:59' And a.BillState=0"
            m_sql += " GROUP BY b.TableNo Order By b.TableNo ASC"

            If (m_bst IsNot Nothing) Then m_bst.Clear()
            m_bst = GetDateSet(m_sql, True, False)

            '获取已开台订单
            m_sql = "SELECT t.TableNo,t.Bill_No,t.CustomName,CONVERT(varchar(16),t.TradeTime,120)AS CheckInTime,t.ManCount,t.Remarks,Sum(SumVal) AS SumVal," _
                   & "DateDiff(minute,t.TradeTime,GetDate())AS SumMinute,CONVERT(varchar(16),t.WillComTime,120)AS WillComTime FROM ("
            m_sql += "SELECT e.TableNo,e.Bill_No,e.CustomName,e.TradeTime,e.ManCount,e.Remarks,0 AS SumVal,e.WillComTime FROM TCP_Bill_Inform e Where e.DListNo="
            m_sql += Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And e.BillState<2"
            m_sql += " Union SELECT e.TableNo,e.Bill_No,e.CustomName,e.TradeTime,e.ManCount,e.Remarks,Sum(f.ItemValue)As SumVal,e.WillComTime"
            m_sql += " FROM TCP_Bill_Inform e,TCP_Bill_Item f Where e.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            m_sql += " And e.BillState<2 And f.Bill_No=e.Bill_No GROUP BY e.TableNo,e.Bill_No,e.CustomName,e.TradeTime,e.ManCount,e.Remarks,e.WillComTime) t"
            ' Ordered by Bill_No, so GetBillValue finds a table's lowest-numbered open bill first.
            m_sql += " GROUP BY t.TableNo,t.Bill_No,t.CustomName,t.TradeTime,t.ManCount,t.Remarks,t.WillComTime Order By t.Bill_No ASC"
            If (m_rst IsNot Nothing) Then m_rst.Clear()
            m_rst = GetDateSet(m_sql, True, False)
        End If


        m_intPageCount = 1
        If (m_mds IsNot Nothing) Then
            If (m_mds.Tables.Count = 0) Then
                Return False
            End If
            '求取总页数
            If (m_mds.Tables(0).Rows.Count > 0) Then
                ' At most one page is needed when the rows do not exceed the tiles per page.
                If (m_mds.Tables(0).Rows.Count > m_intSumRoomFixCount) Then          '总房间数大于固定房间数
                    ' This is the page count. For example, with 12 tiles per page and 30 tables,
                    ' Int(2.5) = 2 and 2 * 12 = 24 < 30, so one page is added and there are 3 pages. It needs
                    ' LoadTableViewConfig to have set m_intSumRoomFixCount above zero first.
                    m_intPageCount = Int(m_mds.Tables(0).Rows.Count / m_intSumRoomFixCount)   '至少是1页开始
                    If m_intPageCount * m_intSumRoomFixCount < m_mds.Tables(0).Rows.Count Then   '当前页的数量
                        m_intPageCount += 1
                    End If
                Else
                    m_intPageCount = 1
                End If
            End If
        Else
            Return False
        End If

        '加载本页面的资料
        m_intNowRoomCount = 0
        ' Clamps the page, for example after a type filter leaves fewer rows than the old page
        ' needs.
        If (m_intNowPageIndex > m_intPageCount - 1) Then
            m_intNowPageIndex = m_intPageCount - 1
        End If
        ' First record index of the page: page index times tiles per page.
        intI = m_intNowPageIndex * m_intSumRoomFixCount
        intI2 = 0
        If (m_mds.Tables.Count > 0) Then
            intCount = m_mds.Tables(0).Rows.Count
            intI2 = intCount
            If (intCount > 0) Then
                If (intCount > m_intSumRoomFixCount) Then    '大于2页
                    m_intNowRoomCount = m_intSumRoomFixCount
                Else                          '只有一页
                    m_intNowRoomCount = intCount
                    m_intNowPageIndex = 0   '调整到第一页
                    intI = 0
                End If
                intCount = intI2
                ' Example: 30 rows, 12 per page, page index 2 gives intI=24 and
                ' intCount=min(30,36)=30, so 6 tiles show records 24 to 29. Page index 1 shows
                ' records 12 to 23 on all 12 tiles.
                If (intCount > (m_intSumRoomFixCount * (m_intNowPageIndex + 1))) Then
                    intCount = m_intSumRoomFixCount * (m_intNowPageIndex + 1)
                End If
                m_intNowRoomCount = intCount - m_intSumRoomFixCount * m_intNowPageIndex
                intCount -= 1
                intI2 = 0
                For intRecordIndex = intI To intCount
                    If (IsDBNull(m_mds.Tables(0).Rows(intRecordIndex)("TableNo")) = False) Then
                        strRoomNo = m_mds.Tables(0).Rows(intRecordIndex)("TableNo")
                    Else
                        strRoomNo = ""
                    End If
                    strNextKey = strRoomNo

                    ' intI2 is the tile position on the page, starting at 0, while intRecordIndex
                    ' is the row index in the dataset.
                    Dim ts As TableSuit = ViewPanel.Controls(intI2)
                    '-----------------------------------------------------------------------------------------
                    ts.ClearAll(True)
                    ts.m_strRoomNo = strRoomNo
                    ' m_intSuitID carries the dataset row index, while m_intSuitIndex keeps the
                    ' tile position.
                    ts.m_intSuitID = intRecordIndex
                    intI2 += 1

                    '桌台名称
                    If (IsDBNull(m_mds.Tables(0).Rows(intRecordIndex)("TableName")) = False) Then
                        ts.m_strRoomName = Trim(m_mds.Tables(0).Rows(intRecordIndex)("TableName"))
                    Else
                        ts.m_strRoomName = ""
                    End If

                    '桌台类型
                    If (IsDBNull(m_mds.Tables(0).Rows(intRecordIndex)("TypeName")) = False) Then
                        ts.m_strRoomType = Trim(m_mds.Tables(0).Rows(intRecordIndex)("TypeName"))
                    Else
                        ts.m_strRoomType = ""
                    End If

                    '桌台状态
                    If (IsDBNull(m_mds.Tables(0).Rows(intRecordIndex)("TableState")) = False) Then
                        intState = m_mds.Tables(0).Rows(intRecordIndex)("TableState")
                    Else
                        intState = 0
                    End If
                    ' Maps the state code to its label: 1 in use, 2 repair, 3 booked, 4 dirty
                    ' room, and any other value or null to idle. strRoomNo is reused for the
                    ' label, so strNextKey keeps the table number.
                    Select Case intState
                        Case 1
                            strRoomNo = "使用"
                        Case 2
                            strRoomNo = "维修"
                        Case 3
                            strRoomNo = "预订"
                        Case 4
                            strRoomNo = "脏房"
                        Case Else
                            strRoomNo = "空闲"
                    End Select
                    ts.m_strRoomState = strRoomNo

                    '桌台人数
                    If (IsDBNull(m_mds.Tables(0).Rows(intRecordIndex)("ManCount")) = False) Then
                        ts.m_intManCount = m_mds.Tables(0).Rows(intRecordIndex)("ManCount")
                    Else
                        ts.m_intManCount = 0
                    End If

                    blnDo = False

                    ' Only tables in use or booked look up a bill. GetBillValue returns a
                    ' one-based row position, so 0 means none was found.
                    If (intState = 1 Or intState = 3) Then
                        intBillIndex = GetBillValue(strNextKey)        '获取订单信息2012.04.28

                        If intBillIndex > 0 Then
                            intBillIndex -= 1

                            '找到了订单
                            ts.m_strBillNo = Trim(m_rst.Tables(0).Rows(intBillIndex)("Bill_No"))
                            ts.m_strCustomName = Trim(m_rst.Tables(0).Rows(intBillIndex)("CustomName"))
                            ts.m_strCheckIn = Trim(m_rst.Tables(0).Rows(intBillIndex)("CheckInTime"))

                            ' Bill values replace the table's own man count when a bill is found.
                            ts.m_intManCount = m_rst.Tables(0).Rows(intBillIndex)("ManCount")

                            ts.m_strRemarks = Trim(m_rst.Tables(0).Rows(intBillIndex)("Remarks"))
                            ts.m_lngMinutes = CLng(m_rst.Tables(0).Rows(intBillIndex)("SumMinute"))
                            ts.m_fltScoreSum = CDbl(m_rst.Tables(0).Rows(intBillIndex)("SumVal"))
                            If IsDBNull(m_rst.Tables(0).Rows(intBillIndex)("WillComTime")) = False Then
                                ts.m_strWillComTime = Trim(m_rst.Tables(0).Rows(intBillIndex)("WillComTime"))
                            Else
                                ts.m_strWillComTime = ""
                            End If
                        End If
                    End If
                    '获取预订单情况
                    intBillCount = GetTableBookCount(strNextKey)
                    ts.m_intBookCount = intBillCount
                    ts.RefreshSuit()
                    ts.Visible = True
                Next
            End If
        End If
        ' Tiles past the filled ones, up to the page size, are cleared and hidden. With no rows at
        ' all, every page tile is hidden.
        If (m_intNowRoomCount < m_intSumRoomFixCount) Then                                         '处理无数据记录的桌号
            For intRecordIndex = m_intNowRoomCount To m_intSumRoomFixCount - 1                 'm_intNowRoomCount 数据集有的记录数
                Dim ts As TableSuit = ViewPanel.Controls(intRecordIndex)
                ts.ClearAll(True)
                ts.Visible = False
            Next
        End If

        RefreshPageButton()      '刷新分页按钮
        ' Reaching this point means the rows of the page were loaded.
        Return True
errl:
        Err.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Linear search of m_bst for a row whose TableNo equals the parameter exactly. The parameter
    ''' is trimmed only for the blank check. Returns 0 for a blank table number, no match, a null
    ''' count or an error.
    ''' </summary>
    Private Function GetTableBookCount(ByVal p_strTableNo As String) As Int32
        On Error GoTo errl
        Dim intRtn As Int32 = 0                           '默认是0
        If (Trim(p_strTableNo).Length < 1) Then Return intRtn
        If (m_bst IsNot Nothing) AndAlso (m_bst.Tables.Count > 0) AndAlso (m_bst.Tables(0).Rows.Count > 0) Then
            Dim intI As Int32
            Dim strTable As String
            For intI = 0 To m_bst.Tables(0).Rows.Count - 1
                If (IsDBNull(m_bst.Tables(0).Rows(intI)("TableNo")) = False) Then
                    strTable = m_bst.Tables(0).Rows(intI)("TableNo")
                Else
                    strTable = ""
                End If
                If (strTable = p_strTableNo) Then
                    If (IsDBNull(m_bst.Tables(0).Rows(intI)("BillCount")) = False) Then
                        intRtn = m_bst.Tables(0).Rows(intI)("BillCount")
                        ' Each matched row is kept, so a page-only refresh, which does not
                        ' rerun the bookings query, still finds the count.
                        Exit For
                    End If
                End If

            Next

        End If
        Return intRtn
errl:
        Err.Clear()
        Return intRtn
    End Function

    ''' <summary>
    ''' Adds one button per non-empty type name to PanelType, in a row to the right of ButtonT1,
    ''' with ButtonT1's size and a 10-pixel gap. Example: ButtonT1 at left 10 and width 80 puts the
    ''' buttons at 100, 190 and so on. Every button shares ButtonT1_Click.
    ''' </summary>
    Private Sub LoadTableType()                                                          '加载桌台类型
        On Error GoTo errl
        sqlstr = "SELECT TypeName FROM TCP_Table_Type WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        If (mds IsNot Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, False, False)

        If (mds IsNot Nothing) Then
            If (mds.Tables.Count > 0) AndAlso (mds.Tables(0).Rows.Count > 0) Then
                Dim intRecordCount, intI As Int32
                Dim lngTop, lngLeft, lngWidth As Long
                lngTop = ButtonT1.Top
                lngLeft = ButtonT1.Left
                lngWidth = ButtonT1.Width

                intRecordCount = mds.Tables(0).Rows.Count                        '记录总数
                For intI = 0 To intRecordCount - 1
                    Dim strTypeName As String
                    If (IsDBNull(mds.Tables(0).Rows(intI)("TypeName")) = False) Then
                        strTypeName = mds.Tables(0).Rows(intI)("TypeName")
                    Else
                        strTypeName = ""
                    End If

                    ' Empty or null type names get no button and use no slot.
                    If (strTypeName.Length > 0) Then
                        lngLeft += lngWidth + 10
                        Dim btnX As New DevComponents.DotNetBar.ButtonX

                        btnX.Text = strTypeName
                        btnX.Checked = False

                        btnX.Width = ButtonT1.Width
                        btnX.Height = ButtonT1.Height
                        btnX.Top = lngTop
                        btnX.Left = lngLeft
                        btnX.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
                        btnX.TabStop = False
                        btnX.FocusCuesEnabled = False
                        AddHandler btnX.Click, AddressOf ButtonT1_Click
                        PanelType.Controls.Add(btnX)
                    End If
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks the clicked type button, stores its type as the filter and reloads fully. It then
    ''' unchecks every other button in PanelType whose caption differs. Example: caption VIP becomes
    ''' the condition b.TypeName='VIP', while the all-types caption clears the filter.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        On Error GoTo errl
        Dim dtX As DevComponents.DotNetBar.ButtonX
        Dim strCaption As String
        Dim strSql As String
        Dim intI, intCount As Int32
        dtX = CType(sender, DevComponents.DotNetBar.ButtonX)
        strCaption = Trim(dtX.Text)
        dtX.Checked = True
        strSql = ""
        If (strCaption <> "所有类型") Then
            m_strSelTableType = strCaption
            strSql = "b.TypeName='" & Replace(strCaption, "'", "''") & "'"       '设置类型
        Else
            m_strSelTableType = ""
        End If
        RefreshRoomView(strSql, False)                              '刷新主层

        intCount = PanelType.Controls.Count
        ' With a single control in PanelType, there is nothing to uncheck.
        If (intCount > 1) Then
            For intI = 0 To intCount - 1
                dtX = PanelType.Controls(intI)
                If (dtX.Text = strCaption) = False Then
                    If (dtX.Checked = True) Then
                        dtX.Checked = False
                    End If
                End If
            Next
        End If


        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Moves back one page. Page-only refreshes repaint from the cached datasets, so the data is as
    ''' of the last full reload.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo errl

        If (m_intNowPageIndex > 0) Then
            m_intNowPageIndex -= 1
            RefreshRoomView("", True)
        Else
            m_intNowPageIndex = 0
        End If

        '设置分页按钮状态
        RefreshPageButton()
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Moves forward one page when one exists; otherwise the index is held at the last page.
    ''' </summary>
    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click

        On Error GoTo errl
        If (m_intNowPageIndex < (m_intPageCount - 1)) Then
            m_intNowPageIndex += 1
            RefreshRoomView("", True)
        Else
            m_intNowPageIndex = m_intPageCount - 1
        End If
        RefreshPageButton()         '设置分页按钮状态
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Previous is enabled on every page but the first, and next on every page before the last.
    ''' Example: with 3 pages, index 2 enables previous only, and index 0 enables next only.
    ''' </summary>
    Private Sub RefreshPageButton()     '刷新分页按钮之状态
        On Error GoTo errl
        If (m_intNowPageIndex > 0) Then
            ButtonA1.Enabled = True
            If (m_intNowPageIndex < m_intPageCount - 1) Then
                ButtonA2.Enabled = True
            Else
                ButtonA2.Enabled = False
            End If
        Else
            ButtonA1.Enabled = False
            If m_intPageCount > 1 Then
                ButtonA2.Enabled = True
            Else
                ButtonA2.Enabled = False
            End If
        End If

        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the selected tile's table number and fills the state label, bill number and table
    ''' name through the ByRef arguments. With no valid selection it returns an empty string and
    ''' leaves the arguments untouched.
    ''' </summary>
    Public Function GetSelectTableNo(ByRef p_strStateName As String, ByRef p_strBillNo As String, ByRef p_strTableName As String) As String       '获取选择的桌号
        On Error GoTo errl
        GetSelectTableNo = ""
        If (m_intSelectIndex > -1) And (m_intSelectIndex < m_intNowRoomCount) Then
            Dim c As TableSuit
            c = ViewPanel.Controls(m_intSelectIndex)
            GetSelectTableNo = c.m_strRoomNo
            p_strStateName = c.m_strRoomState
            p_strBillNo = c.m_strBillNo
            p_strTableName = c.m_strRoomName
        End If
        Exit Function
errl:
        Err.Clear()
    End Function

    Public Function GetCurrentRoomCount() As Integer          '获取当前的桌台数
        On Error GoTo errl
        ' Number of tiles filled on the current page.
        Return m_intNowRoomCount
errl:
        Err.Clear()
    End Function

    Private Sub TableSuit1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TableSuit1.Click
        On Error GoTo errl
        ' sender is late-bound: m_intSuitIndex is read at run time. The selection is stored before
        ' the event is raised, so handlers can call GetSelectTableNo.
        m_intSelectIndex = sender.m_intSuitIndex
        RaiseEvent MyClick(sender)                               '通知触发了
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub TableSuit1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableSuit1.MouseDoubleClick
        On Error GoTo errl
        m_intSelectIndex = sender.m_intSuitIndex
        RaiseEvent MyDoubleClick(sender, e)                               '通知触发了
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub TableSuit1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableSuit1.MouseDown
        On Error GoTo errl
        m_intSelectIndex = sender.m_intSuitIndex
        RaiseEvent MyMouseDown(sender, e.X, e.Y)                               '通知触发了
        Exit Sub
errl:
        Err.Clear()
    End Sub

    Private Sub TableSuit1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableSuit1.MouseUp
        On Error GoTo errl
        m_intSelectIndex = sender.m_intSuitIndex
        RaiseEvent MyMouseUp(sender, e.X, e.Y)                               '通知触发了
        Exit Sub
errl:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the one-based position of the first open-bill row whose trimmed TableNo equals the
    ''' parameter. Example: a match in row 0 returns 1. It returns 0 when nothing matches or on
    ''' error.
    ''' </summary>
    Private Function GetBillValue(ByVal p_strTableNo As String) As Int32
        On Error GoTo errl
        GetBillValue = 0
        If (m_rst IsNot Nothing) AndAlso (m_rst.Tables.Count > 0) AndAlso (m_rst.Tables(0).Rows.Count > 0) Then
            Dim intCount = m_rst.Tables(0).Rows.Count - 1
            For intI As Int32 = 0 To intCount
                If Trim(m_rst.Tables(0).Rows(intI)("TableNo")) = p_strTableNo Then
                    GetBillValue = intI + 1
                    Exit For
                End If
            Next
        End If
        Exit Function
errl:
        Err.Clear()
        GetBillValue = 0
    End Function
End Class
