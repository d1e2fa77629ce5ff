' Maintains per-department product entries and the item types linked to each one, against the
' TCP_Product_List and TCP_Product_Type tables. ListView2 holds the product rows for the
' department chosen in ComboDepart, and ListView1 holds the types linked to the selected product
' row. Loading is deferred to the first Timer1 tick. Until that tick finishes, m_blnIsFristRefresh
' stops combo and list selection events from reloading anything. Adds and edits go through modal
' dialogs, and the lists reload only when a dialog reports an update. Deletes run SQL directly.
' Queries pass results through the shared sqlstr and mds variables.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Public Class frmItemProduct
    ''' <summary>
    ''' Stays True until the first Timer1 tick has loaded both lists; while True, ComboDepart and
    ''' ListView2 selection changes do not trigger reloads.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Routes Escape to the same handler as the close button.
    ''' </summary>
    Private Sub frmItemProduct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Call Buttonx5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Stretches the group boxes and lists to fill the client area; any error raised while sizing
    ''' is cleared and ignored.
    ''' </summary>
    Private Sub frmItemProduct_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo L0

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        GroupBox3.Height = Me.ClientSize.Height - GroupBox3.Top

        GroupBox4.Width = GroupBox2.Width

        ' The small subtractions keep each list inside its group box border rather than flush with
        ' the client edge.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2      '设置列表的宽度
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3    '设置列表的高度

        ListView2.Height = GroupBox3.Height - ListView2.Top - 3    '设置列表的高度


Exit_L0:
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Only fills the department combo and resets the detail label here; both lists are loaded on
    ''' Timer1's first tick.
    ''' </summary>
    Private Sub frmItemProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        Call LoadDepartCombox(ComboDepart, True)

        LabelT1.Text = "出品名称："
        LabelT1.Tag = "0"

        Timer1.Enabled = True   '启动定时器
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        ' Disabled first so the tick body runs once.
        Timer1.Enabled = False

        ' Both refreshes are called explicitly because the selection events that would chain them
        ' are still suppressed by m_blnIsFristRefresh.
        Call RefreshTableType()
        Call RefreshTableList()

        ' From here on, department and product selection changes reload the lists through their
        ' event handlers.
        m_blnIsFristRefresh = False

        ListView2.Focus()
Exit_L0:
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reloads ListView2 with the product rows of the selected department, sets the add/edit/delete
    ''' buttons from the "men_bar1209" permission, and reselects the row at the previously selected
    ''' index. When that reselection happens after the first load, ListView2_SelectedIndexChanged
    ''' reloads ListView1.
    ''' </summary>
    Private Sub RefreshTableType()
        On Error GoTo L0
        Dim intItemNo As Integer
        Dim lsvItem As ListViewItem
        Dim i As Long
        Dim strTemp As String
        Dim strDListNo As String

        ' Maps the combo text to the department number used in the query.
        strDListNo = GetDepartListNo(Trim(ComboDepart.Text))

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        If GetUserLimits("men_bar1209") = True Then
            ButtonX1.Enabled = True
            ButtonX2.Enabled = True
            ButtonX3.Enabled = True
        Else
            ButtonX1.Enabled = False
            ButtonX2.Enabled = False
            ButtonX3.Enabled = False
        End If

        ' Remembers the selected position before clearing so the same index can be reselected
        ' after the reload.
        intItemNo = 0
        If ListView2.SelectedItems.Count > 0 Then
            intItemNo = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()

        sqlstr = "SELECT ListNo,ProductName,PrinterName,AllPrint,Remarks FROM TCP_Product_List WHERE DListNo="
        ' Val then CLng forces a number into the SQL; for example "12" gives 12, while blank or
        ' non-numeric text gives 0.
        sqlstr = sqlstr & CLng(Val(Trim(strDListNo)))
        sqlstr = sqlstr & " Order By ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count

                If i > 0 Then
                    ' i is reused as the loop bound; For evaluates "0 To i" once at the start, so
                    ' 4 rows give i = 3 and the loop visits rows 0 to 3.
                    i = i - 1

                    For i = 0 To i
                        lsvItem = New ListViewItem()
                        '第一列
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ProductName")) = False Then
                            lsvItem.Text = Trim(mds.Tables(0).Rows(i).Item("ProductName"))
                        Else
                            lsvItem.Text = " "
                        End If
                        '第二列
                        strTemp = "分单"
                        ' A null, zero or negative AllPrint shows "分单"; only a positive value
                        ' shows "整单".
                        If IsDBNull(mds.Tables(0).Rows(i).Item("AllPrint")) = False Then
                            If mds.Tables(0).Rows(i).Item("AllPrint") > 0 Then
                                strTemp = "整单"
                            End If
                        End If
                        lsvItem.SubItems.Add(strTemp)
                        '第三列
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            lsvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lsvItem.SubItems.Add(" ")
                        End If
                        '第四列
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PrinterName")) = False Then
                            lsvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PrinterName")))
                        Else
                            lsvItem.SubItems.Add(" ")
                        End If

                        ' The row key kept in Tag is what edit, delete and RefreshTableList read;
                        ' a null key becomes "0".
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            lsvItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            lsvItem.Tag = "0"
                        End If

                        ListView2.Items.Add(lsvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' If the reload returns fewer rows than the remembered index (say row 5 was selected and 3
        ' rows come back), nothing is selected.
        If ListView2.Items.Count > intItemNo Then ListView2.Items(intItemNo).Selected = True

        UcWaiterFor1.CloseWaitFor()
        lsvItem = Nothing

        ' With nothing selected no selection event fires, so the detail list and label are
        ' refreshed directly to match.
        If ListView2.SelectedItems.Count = 0 Then
            Call RefreshTableList()
        End If

Exit_L0:
        Exit Sub
' The error path also closes the wait indicator so it is not left showing.
L0:
        lsvItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reloads ListView1 with the item types linked to the selected ListView2 row. It also writes
    ''' that row's name into LabelT1 and its key into LabelT1.Tag.
    ''' </summary>
    Private Sub RefreshTableList()
        On Error GoTo L0
        Dim intItemNo As Integer
        Dim lsvItem As ListViewItem
        Dim i As Long
        Dim strPListNo As String
        Dim strProductName As String

        strProductName = ""
        strPListNo = "0"
        strProductName = ""
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strPListNo = Trim(ListView2.SelectedItems(0).Tag)
                strProductName = Trim(ListView2.SelectedItems(0).Text)
            End If
        End If

        LabelT1.Text = "出品名称：" & strProductName
        LabelT1.Tag = strPListNo

        intItemNo = 0
        If ListView1.SelectedItems.Count > 0 Then
            intItemNo = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Exits only when the selected row's key trims to empty; with no selection the key is "0"
        ' and the query still runs.
        If strPListNo.Length < 1 Then Exit Sub

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        'Sql语句
        sqlstr = "SELECT a.ListNo,b.TypeName,a.TypeListNo FROM TCP_Product_Type a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And a.PListNo="
        sqlstr = sqlstr & CLng(Val(strPListNo))
        sqlstr = sqlstr & " Order By b.TypeName ASC"

        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count

                If i > 0 Then
                    i = i - 1

                    For i = 0 To i
                        lsvItem = New ListViewItem()
                        '第一列
                        lsvItem.Text = Trim((i + 1).ToString)
                        '第二列
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) = False Then
                            lsvItem.SubItems.Add(mds.Tables(0).Rows(i).Item("TypeName"))
                        Else
                            lsvItem.SubItems.Add(" ")
                        End If

                        ' Tag holds the TCP_Product_Type key that ButtonT3 deletes by, and the
                        ' type subitem's Tag holds the linked TypeListNo.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            lsvItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            lsvItem.Tag = "0"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TypeListNo")) = False Then
                            lsvItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("TypeListNo").ToString)
                        Else
                            lsvItem.SubItems(1).Tag = "0"
                        End If

                        ListView1.Items.Add(lsvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reselects by position, as in RefreshTableType.
        If ListView1.Items.Count > intItemNo Then ListView1.Items(intItemNo).Selected = True

        UcWaiterFor1.CloseWaitFor()

        lsvItem = Nothing


Exit_L0:
        Exit Sub
L0:
        lsvItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshTableType()
    End Sub
    ''' <summary>
    ''' Opens the editor in new mode with the current department number; the product list reloads
    ''' only if the dialog sets m_blnUpdateFlag.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim fc As frmItemProductEdit
        Dim strDListNo As String

        strDListNo = GetDepartListNo(Trim(ComboDepart.Text))

        fc = New frmItemProductEdit()
        fc.m_strListNo = ""
        fc.m_strDListNo = strDListNo
        fc.m_blnNewFlag = True
        fc.ShowDialog()

        If fc.m_blnUpdateFlag = True Then
            Call RefreshTableType()
        End If
        fc.Dispose()
        fc = Nothing
    End Sub

    ''' <summary>
    ''' Opens the editor for the selected row's key; nothing happens without a selection.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim fc As frmItemProductEdit

        If ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的出品信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        fc = New frmItemProductEdit()
        fc.m_blnNewFlag = False
        fc.m_strListNo = Trim(ListView2.SelectedItems(0).Tag)
        fc.ShowDialog()

        If fc.m_blnUpdateFlag = True Then
            Call RefreshTableType()
        End If
        fc.Dispose()
        fc = Nothing

    End Sub

    ''' <summary>
    ''' Deletes the selected product after confirmation, then reloads the lists and logs the key and
    ''' name.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0
        Dim strTemp As String
        Dim strListNo As String

        If ListView2.SelectedItems.Count > 0 Then
            strTemp = Trim(ListView2.SelectedItems(0).Text)
            strListNo = Trim(ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的出品名称！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Rows whose name was null show a single space, which trims to empty, so they stop at this
        ' message.
        If Trim(strTemp) = "" Then
            MsgBox("请选择要删除的出品名称！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的出品名称信息吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete From TCP_Product_List WHERE ListNo="
        sqlstr = sqlstr & CLng(Val(Trim(strListNo)))

        If RunCommSql(sqlstr, True, False, False) = True Then
            Call RefreshTableType()
            Call WriteUsedInform("删除出品名称:" & strListNo & "|" & strTemp)
        End If

Exit_L0:
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Hands ListView1, the type list of the current product, to the print dialog with a subtitle
    ''' built from branch, operator and current time.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim fc As frmListViewPrintSet
        '打印菜谱信息
        fc = New frmListViewPrintSet
        fc.m_objListView = ListView1
        fc.m_strReportTitle = "分单出品信息"
        fc.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & _
                                ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        fc.ShowDialog()
        fc.Dispose()
        fc = Nothing
    End Sub

    ''' <summary>
    ''' Double-click edits only when the permission check in RefreshTableType has enabled ButtonX2.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If ButtonX2.Enabled = True Then Call ButtonX2_Click(sender, e)
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' The Count check skips the deselect event that fires when the selection moves, so the
        ' detail list reloads once for the newly selected row.
        If m_blnIsFristRefresh = False Then
            If ListView2.SelectedItems.Count > 0 Then Call RefreshTableList()
        End If
    End Sub

    ''' <summary>
    ''' Opens the type selection dialog in add mode (0) for the selected product; a missing or "0"
    ''' key is refused first.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        Dim strPListNo As String
        Dim fc As frmItemTypeSelList

        strPListNo = ""
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strPListNo = Trim(ListView2.SelectedItems(0).Tag)
            End If
        End If

        If strPListNo = "" Then strPListNo = "0"

        If strPListNo = "0" Then
            MsgBox("请先选择要添加出品项目的出品名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        fc = New frmItemTypeSelList
        fc.m_strPListNo = Trim(strPListNo)
        fc.m_intDoWithType = 0          '添加
        fc.ShowDialog()

        If fc.m_blnUpdateFlag = True Then
            Call RefreshTableList()

        End If

        fc.Dispose()
        fc = Nothing
    End Sub

    ''' <summary>
    ''' Deletes one linked type row, using the type name from subitem 1 for the prompt and the log.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click
        On Error GoTo L0
        Dim strTemp As String
        Dim strListNo As String

        If ListView1.SelectedItems.Count > 0 Then
            strTemp = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的出品项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Trim(strTemp) = "" Then
            MsgBox("请选择要删除的出品项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的 " & strTemp & " 信息吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        sqlstr = "Delete From TCP_Product_Type WHERE ListNo="
        sqlstr = sqlstr & CLng(Val(Trim(strListNo)))

        ' Reloads through RefreshTableType: its reselection of the product row raises the
        ' selection event, which then rebuilds ListView1.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call RefreshTableType()
            Call WriteUsedInform("删除出品项目:" & strListNo & "," & strTemp)
        End If

Exit_L0:
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Switching department reloads the product list once the first load has finished.
    ''' </summary>
    Private Sub ComboDepart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDepart.SelectedIndexChanged
        If m_blnIsFristRefresh = False Then
            Call RefreshTableType()
        End If
    End Sub
End Class
