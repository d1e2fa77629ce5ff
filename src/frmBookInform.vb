' Lists the booking bills of one department in a ListView, filtered by a chosen date column, run,
' customer type, sales person, bill state and a free-text search, with pay totals and table
' numbers for each bill. Load fills the filter combos through InitBasic and enables TimerRF, whose
' single tick runs the first RefreshReportA. RefreshReportA runs three queries under the same
' filters: table rows into m_mdsT, per-bill pay sums into m_mds, and then the bills themselves.
' For each bill row it pulls the matching pay sums through GetBookBillValue and the table list
' through GetBookTableNos, and both of these delete the rows they consume from the shared data
' sets. The add, edit and delete buttons open an editor or run a delete, then refresh the list
' when something changed.
#Region "直接引用部件列表"
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
#End Region
Public Class frmBookInform
    ''' <summary>
    ''' Starts True and is set to False by TimerRF_Tick once the first timer-driven refresh has run.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Holds one row per bill with BListNo, PayVal1 (sum of positive payments) and PayVal2 (sum of
    ''' negative payments), loaded by RefreshReportA; GetBookBillValue removes each row it matches,
    ''' so the contents are only complete at the start of one refresh pass.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Holds ListNo, TableNo and TableName rows for the bills under the current filters;
    ''' GetBookTableNos removes rows as it matches them, so, like m_mds, it is used up by a single
    ''' refresh pass.
    ''' </summary>
    Private m_mdsT As New DataSet
    ''' <summary>
    ''' Empties and disposes both shared data sets when the form closes; any error raised here is
    ''' cleared, so closing the form does not surface it.
    ''' </summary>
    Private Sub frmBookInform_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error GoTo errProcess
        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If
        m_mds.Dispose()
        If Not m_mdsT Is Nothing Then
            m_mdsT.Clear()
        End If
        m_mdsT.Dispose()
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    Private Sub frmBookInform_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo errProcess
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape closes the form by reusing Button6's handler, but only while that button is enabled.
    ''' </summary>
    Private Sub frmBookInform_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo errProcess
        If e.KeyCode = Keys.Escape Then
            If Me.Button6.Enabled Then
                Me.Button6_Click(sender, e)
            End If
        End If
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    Private Sub frmBookInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The start picker begins at today's midnight.
        Me.DateTime1.Value = Today
        ' 23.9999 hours is 23 h plus 3599.64 s, so the end picker shows today at about 23:59:59;
        ' the queries later use only the date part of both pickers anyway.
        Me.DateTime2.Value = Me.DateTime1.Value.AddHours(23.9999)
        Me.TextBox1.Text = ""
        ' The filter combos must be filled before the first refresh reads their Text values;
        ' enabling TimerRF runs that refresh from the message loop once Load has returned, rather
        ' than inside Load.
        InitBasic()
        Call LoadDepartCombox(Me.ComboDepart, True)
        Me.TimerRF.Enabled = True
        ' When ReadReportConfigSub reports success the headers become clickable, which is what
        ' lets ListView1_ColumnClick sort the list; otherwise clicks on headers do nothing.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Button2 (new booking, handled by ButtonX1_Click) depends on right "men_bar1224" and
        ' Button4 (delete) on "men_bar1226"; Button3 (edit) is not gated here.
        If GetUserLimits("men_bar1224") Then
            '设置用户权限
            Me.Button2.Enabled = True
        Else
            Me.Button2.Enabled = False
        End If
        If GetUserLimits("men_bar1226") Then
            Me.Button4.Enabled = True
        Else
            Me.Button4.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fills every filter combo and selects its default; the default texts are the exact strings
    ''' RefreshReportA compares against when building its WHERE clauses.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo errProcess
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("所有预订")
        Me.ComboBox1.Items.Add("预订日期")
        Me.ComboBox1.Items.Add("到店日期")
        Me.ComboBox1.Items.Add("接待时间")
        Me.ComboBox1.Items.Add("取消时间")
        Me.ComboBox1.Text = "所有预订"

        ' The order of these state entries does not matter to the queries; RefreshReportA maps
        ' each text to a BillState value 0 to 3, and "<所有>" adds no state filter.
        Me.ComboBox5.Items.Clear()
        Me.ComboBox5.Items.Add("<所有>")
        Me.ComboBox5.Items.Add("预订")
        Me.ComboBox5.Items.Add("接待")
        Me.ComboBox5.Items.Add("完成")
        Me.ComboBox5.Items.Add("取消")

        ' "<所有>" is added first so it is always available even when the lookup query below fails
        ' or returns nothing.
        Me.ComboBox2.Items.Clear()
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox3.Items.Clear()
        Me.ComboBox3.Items.Add("<所有>")
        Me.ComboBox4.Items.Clear()
        Me.ComboBox4.Items.Add("<所有>")

        ' One UNION query loads all three lists: runs of the current department are tagged with
        ' ItemID '1', and basic items are tagged with their own Item_Type; items whose Chain_No is
        ' empty are included for every chain.
        sqlstr = "SELECT '1' AS ItemID,RunName,RunStart FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " UNION SELECT Item_Type AS ItemID,Item_Name AS RunName,'2001-01-01'AS RunStart FROM TR_Basic_Item WHERE (Item_Type='CP营销员' Or Item_Type='CP客户类型')"
        ' Sorting by ItemID groups each list together; runs are then ordered by RunStart, while
        ' basic items all share the same fixed RunStart and so end up ordered by name.
        sqlstr = sqlstr & " And (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' Or Chain_No='') Order By ItemID ASC,RunStart ASC,RunName ASC"
        ' If GetDateSet returns Nothing or a set with no tables, the three combos keep only their
        ' "<所有>" entry.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim rowcount As Long = mds.Tables(0).Rows.Count
                If rowcount > 0 Then
                    rowcount = rowcount - 1
                    Dim i As Long
                    Dim strType As String
                    Dim strName As String
                    For i = 0 To rowcount
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ItemID")) Then
                            strType = Trim(CStr(mds.Tables(0).Rows(i)("ItemID")))
                        Else
                            strType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RunName")) Then
                            strName = Trim(CStr(mds.Tables(0).Rows(i)("RunName")))
                        Else
                            strName = ""
                        End If
                        ' Rows are routed by their tag; a NULL ItemID becomes "" and, like any
                        ' other unmatched type, is dropped.
                        Select Case strType
                            Case "1"
                                Me.ComboBox2.Items.Add(strName)
                            Case "CP客户类型"
                                Me.ComboBox3.Items.Add(strName)
                            Case "CP营销员"
                                Me.ComboBox4.Items.Add(strName)
                        End Select
                    Next
                End If
            End If
            ' The shared mds set is emptied once the names have been copied into the combos.
            mds.Clear()
        End If

        ' "<所有>" tells RefreshReportA to skip that column's filter.
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有>"
        Me.ComboBox4.Text = "<所有>"

        ' With state "预订" the first refresh shows only bills whose BillState is 0.
        Me.ComboBox5.Text = "预订"

        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
' The wait indicator is closed on the error path too, so a failed lookup does not leave it on
' screen.
errProcess:
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The timer disables itself before refreshing, so each enable of TimerRF yields exactly one
    ''' refresh.
    ''' </summary>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo errProcess
        Me.TimerRF.Enabled = False
        Call RefreshReportA()
        m_blnIsFristRefresh = False
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 to the right edge and GroupBoxA1 to the bottom-right corner, keeping the
    ''' list slightly inset; with a client height of 700 and GroupBoxA1.Top of 120, the group box is
    ''' 580 high and the list 570.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo errProcess
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBoxA1.Width = Me.GroupBox1.Width
        Me.GroupBoxA1.Height = Me.ClientSize.Height - Me.GroupBoxA1.Top
        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        Exit Sub
errProcess:
        Err.Clear()
    End Sub
    Private Sub frmBookInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.ReSizeForm()
    End Sub
    ''' <summary>
    ''' Looks up the pay sums for one bill in m_mds by a linear scan; it returns True with PayVal1
    ''' and the negated PayVal2, or False with both outputs at 0 when no row matches. A bill whose
    ''' ListNo was NULL (passed as 0) matches only a row whose BListNo is also NULL.
    ''' </summary>
    Private Function GetBookBillValue(ByVal p_lngBListNo As Long, ByRef p_fltValue1 As Double, ByRef p_fltValue2 As Double) As Boolean
        On Error GoTo errProcess
        GetBookBillValue = False
        p_fltValue1 = 0
        p_fltValue2 = 0
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                Dim I_Count As Integer
                Dim i As Integer
                Dim lngBListNo As Long
                I_Count = m_mds.Tables(0).Rows.Count
                If I_Count > 0 Then
                    I_Count = I_Count - 1
                    For i = 0 To I_Count
                        If Not IsDBNull(m_mds.Tables(0).Rows(i)("BListNo")) Then
                            lngBListNo = CLng(m_mds.Tables(0).Rows(i)("BListNo"))
                        Else
                            lngBListNo = 0
                        End If
                        ' On a match both outputs are reset and then filled, so NULL sums come
                        ' back as 0.
                        If lngBListNo = p_lngBListNo Then
                            p_fltValue1 = 0
                            p_fltValue2 = 0
                            If Not IsDBNull(m_mds.Tables(0).Rows(i)("PayVal1")) Then
                                p_fltValue1 = CDbl(m_mds.Tables(0).Rows(i)("PayVal1"))
                            Else
                                p_fltValue1 = 0
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(i)("PayVal2")) Then
                                p_fltValue2 = CDbl(m_mds.Tables(0).Rows(i)("PayVal2"))
                            Else
                                p_fltValue2 = 0
                            End If
                            ' PayVal2 is a sum of negative amounts; negating it gives a positive
                            ' refund figure, e.g. -150.456 becomes 150.46.
                            p_fltValue2 = Math.Round(0 - p_fltValue2, 2)
                            GetBookBillValue = True
                            ' Removing the matched row shortens later scans in the same pass; Exit
                            ' For follows at once, so the loop never reads past the shortened
                            ' collection, and a second lookup for the same bill returns False.
                            m_mds.Tables(0).Rows.RemoveAt(i)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        Exit Function
errProcess:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Builds a comma-separated list of the tables booked on one bill, each written as TableNo or
    ''' TableNo|TableName, and removes the matched rows from m_mdsT. It returns "" when nothing
    ''' matches or the data set is empty.
    ''' </summary>
    Private Function GetBookTableNos(ByVal p_lngBListNo As Long) As String
        On Error GoTo errProcess
        GetBookTableNos = ""
        If Not m_mdsT Is Nothing Then
            If m_mdsT.Tables.Count > 0 Then
                Dim I_Count As Integer = m_mdsT.Tables(0).Rows.Count
                Dim I_Counta As Integer
                Dim lngListNo As Long
                Dim strTableNo, strTableName, strTableNos As String
                strTableNos = ""
                strTableNo = ""
                strTableName = ""
                If I_Count > 0 Then
                    I_Count = I_Count - 1
                    ' The scan runs backwards so RemoveAt only shifts rows that have already been
                    ' visited; as a result the tables come out in reverse of the query order, e.g.
                    ' rows (T1, Hall) and (T2, no name) give "T2,T1|Hall".
                    For I_Counta = I_Count To 0 Step -1
                        If Not IsDBNull(m_mdsT.Tables(0).Rows(I_Counta)("ListNo")) Then
                            lngListNo = CLng(m_mdsT.Tables(0).Rows(I_Counta)("ListNo"))
                        Else
                            lngListNo = 0
                        End If
                        If lngListNo = p_lngBListNo Then
                            If Not IsDBNull(m_mdsT.Tables(0).Rows(I_Counta)("TableNo")) Then
                                strTableNo = CStr(m_mdsT.Tables(0).Rows(I_Counta)("TableNo"))
                            Else
                                strTableNo = ""
                            End If
                            If Not IsDBNull(m_mdsT.Tables(0).Rows(I_Counta)("TableName")) Then
                                strTableName = CStr(m_mdsT.Tables(0).Rows(I_Counta)("TableName"))
                            Else
                                strTableName = ""
                            End If
                            ' Both branches append the same text; they differ only in whether a
                            ' leading comma is needed.
                            If strTableNos.Length > 0 Then
                                strTableNos = strTableNos & "," & strTableNo
                                If strTableName.Length > 0 Then
                                    strTableNos = strTableNos & "|" & strTableName
                                End If
                            Else
                                strTableNos = strTableNo
                                If strTableName.Length > 0 Then
                                    strTableNos = strTableNos & "|" & strTableName
                                End If

                            End If
                            ' Every matching row is removed, not only the first, because a bill
                            ' can have several tables.
                            m_mdsT.Tables(0).Rows.RemoveAt(I_Counta)
                        End If
                    Next
                    Return strTableNos
                End If
            End If
        End If
        Exit Function
errProcess:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Rebuilds the whole list. Three queries share identical filter clauses, so the pay sums and
    ''' table rows cover exactly the bills that the third query lists. The per-bill helpers then
    ''' take matching data out of m_mds and m_mdsT row by row, and a totals row is appended at the
    ''' end.
    ''' </summary>
    Private Sub RefreshReportA()
        On Error GoTo errProcess
        Dim celValue, strCelValue As String
        Dim listitem As ListViewItem
        Dim m_IntCount, i_row As Long
        Dim m_DepartListNo As String

        ' While the department combo is disabled, the current department's list number is used;
        ' otherwise the number is looked up from the name shown in the combo.
        If Not Me.ComboDepart.Enabled Then
            m_DepartListNo = main_ParamList.m_SelDepartName.m_strSelDepartListNo
        Else
            m_DepartListNo = GetDepartListNo(Trim(Me.ComboDepart.Text))
        End If

        Me.UcWaiterFor1.ShowWaitFor("正在获取数据,请稍后....", 0)
        ' Despite its name, this holds the index of the selected row, not a bill number; the same
        ' position is reselected after reloading, which can be a different bill if the result set
        ' changed.
        Dim lngOldSelBillListNo As Integer
        lngOldSelBillListNo = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngOldSelBillListNo = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()


        ' First query: one row per table booked on each bill of the department, later consumed by
        ' GetBookTableNos.
        sqlstr = "SELECT b.ListNo,a.TableNo,a.TableName FROM TCP_Book_Table a,TCP_Book_Bill b WHERE a.BListNo=b.ListNo And b.DListNo=" & m_DepartListNo
        ' The lower bound is the start date at midnight and the upper bound is the end date at
        ' 23:59:59, so the time parts of both pickers are ignored; "接待时间" and "取消时间" both filter
        ' DoWithDate, and "所有预订" adds no date filter.
        Select Case Trim(Me.ComboBox1.Text)
            Case "预订日期"
                sqlstr = sqlstr & " And b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "到店日期"
                sqlstr = sqlstr & " And b.BillDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.BillDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "接待时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "取消时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        End Select
        ' Quotes are doubled so the combo text stays inside the SQL literal; a "<所有>" selection
        ' adds nothing.
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.BillRuns='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.CustomType='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.SaleMan='" & Trim(Me.ComboBox4.Text).Replace("'", "''") & "'"
        End If
        ' State texts map to BillState 0 to 3; "<所有>" or any other text leaves the state
        ' unfiltered.
        Select Case Trim(Me.ComboBox5.Text)
            Case "预订"
                sqlstr = sqlstr & " And b.BillState=0"
            Case "接待"
                sqlstr = sqlstr & " And b.BillState=1"
            Case "完成"
                sqlstr = sqlstr & " And b.BillState=2"
            Case "取消"
                sqlstr = sqlstr & " And b.BillState=3"
        End Select

        ' The search text matches CustomName, CustomTel and Remarks as substrings, but CustomEmail
        ' only as an exact value; an empty box adds no condition.
        celValue = Trim(Me.TextBox1.Text).Replace("'", "''")
        If celValue.Length > 0 Then
            sqlstr = sqlstr & " And (b.CustomName Like '%" & celValue & "%' OR b.CustomTel Like '%" & celValue & "%' Or b.CustomEmail='" & celValue & "' Or b.Remarks Like '%" & celValue & "%')"
        End If
        sqlstr = sqlstr & " ORDER BY b.ListNo ASC,a.TableNo,a.TableName ASC"
        If Not m_mdsT Is Nothing Then
            m_mdsT.Clear()
        End If
        ' The previous table data is cleared and then replaced by the new result.
        m_mdsT = GetDateSet(sqlstr, True, False)
        ' Second query: the inner UNION sums positive PayForVal per bill into PayVal1 in one
        ' branch and negative PayForVal into PayVal2 in the other, and the outer GROUP BY merges
        ' them into one row per bill. For example, payments of 200, 100 and -50 give PayVal1 300
        ' and PayVal2 -50.
        sqlstr = "SELECT BListNo,SUM(PayVal1)AS PayVal1,SUM(PayVal2)AS PayVal2 FROM("
        sqlstr = sqlstr & "SELECT a.BListNo,SUM(a.PayForVal)AS PayVal1,0 AS PayVal2 FROM TCP_Book_PayFor a,TCP_Book_Bill b WHERE a.BListNo=b.ListNo And b.DListNo=" & m_DepartListNo & " And a.PayForVal>0"
        Select Case Trim(Me.ComboBox1.Text)
            Case "预订日期"
                sqlstr = sqlstr & " And b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "到店日期"
                sqlstr = sqlstr & " And b.BillDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.BillDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "接待时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "取消时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        End Select
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.BillRuns='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.CustomType='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.SaleMan='" & Trim(Me.ComboBox4.Text).Replace("'", "''") & "'"
        End If
        Select Case Trim(Me.ComboBox5.Text)
            Case "预订"
                sqlstr = sqlstr & " And b.BillState=0"
            Case "接待"
                sqlstr = sqlstr & " And b.BillState=1"
            Case "完成"
                sqlstr = sqlstr & " And b.BillState=2"
            Case "取消"
                sqlstr = sqlstr & " And b.BillState=3"
        End Select

        celValue = Trim(Me.TextBox1.Text).Replace("'", "''")
        If celValue.Length > 0 Then
            sqlstr = sqlstr & " And (b.CustomName Like '%" & celValue & "%' OR b.CustomTel Like '%" & celValue & "%' Or b.CustomEmail='" & celValue & "' Or b.Remarks Like '%" & celValue & "%')"
        End If
        ' This GROUP BY closes the positive-payment branch before the UNION.
        sqlstr = sqlstr & " GROUP BY a.BListNo "
        sqlstr = sqlstr & " UNION "
        sqlstr = sqlstr & " SELECT a.BListNo,0 AS PayVal1,SUM(a.PayForVal)AS PayVal2 FROM TCP_Book_PayFor a,TCP_Book_Bill b WHERE a.BListNo=b.ListNo And b.DListNo=" & m_DepartListNo & " And a.PayForVal<0"
        Select Case Trim(Me.ComboBox1.Text)
            Case "预订日期"
                sqlstr = sqlstr & " And b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "到店日期"
                sqlstr = sqlstr & " And b.BillDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.BillDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "接待时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "取消时间"
                sqlstr = sqlstr & " And b.DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And b.DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        End Select
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.BillRuns='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.CustomType='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.SaleMan='" & Trim(Me.ComboBox4.Text).Replace("'", "''") & "'"
        End If
        Select Case Trim(Me.ComboBox5.Text)
            Case "预订"
                sqlstr = sqlstr & " And b.BillState=0"
            Case "接待"
                sqlstr = sqlstr & " And b.BillState=1"
            Case "完成"
                sqlstr = sqlstr & " And b.BillState=2"
            Case "取消"
                sqlstr = sqlstr & " And b.BillState=3"
        End Select

        celValue = Trim(Me.TextBox1.Text).Replace("'", "''")
        If celValue.Length > 0 Then
            sqlstr = sqlstr & " And (b.CustomName Like '%" & celValue & "%' OR b.CustomTel Like '%" & celValue & "%' Or b.CustomEmail='" & celValue & "' Or b.Remarks Like '%" & celValue & "%')"
        End If
        ' This closes the negative-payment branch and the derived table t, then collapses each
        ' bill's two partial rows into one.
        sqlstr = sqlstr & " GROUP BY a.BListNo )t GROUP BY t.BListNo"
        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If
        ' Pay sums for this pass replace the previous ones; GetBookBillValue reads them from here.
        m_mds = GetDateSet(sqlstr, True, False)
        ' Third query: the bills themselves, filtered exactly like the two queries above.
        sqlstr = "SELECT ListNo,TradeTime,BillDate,BillRuns,BillState,CustomName,CustomTel,CustomCount,TableCount,CustomType,CustomEmail,TradeMan,SaleMan,Remarks"
        sqlstr = sqlstr & " FROM TCP_Book_Bill Where DListNo=" & m_DepartListNo
        Select Case Trim(Me.ComboBox1.Text)
            Case "预订日期"
                sqlstr = sqlstr & " And TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "到店日期"
                sqlstr = sqlstr & " And BillDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And BillDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "接待时间"
                sqlstr = sqlstr & " And DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            Case "取消时间"
                sqlstr = sqlstr & " And DoWithDate>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' And DoWithDate<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        End Select
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And BillRuns='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And CustomType='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And SaleMan='" & Trim(Me.ComboBox4.Text).Replace("'", "''") & "'"
        End If
        Select Case Trim(Me.ComboBox5.Text)
            Case "预订"
                sqlstr = sqlstr & " And BillState=0"
            Case "接待"
                sqlstr = sqlstr & " And BillState=1"
            Case "完成"
                sqlstr = sqlstr & " And BillState=2"
            Case "取消"
                sqlstr = sqlstr & " And BillState=3"
        End Select

        celValue = Trim(Me.TextBox1.Text).Replace("'", "''")
        If celValue.Length > 0 Then
            sqlstr = sqlstr & " And (CustomName Like '%" & celValue & "%' OR CustomTel Like '%" & celValue & "%' Or CustomEmail='" & celValue & "' Or Remarks Like '%" & celValue & "%')"
        End If
        ' Newest first by the date column being filtered on; with "所有预订" the list is ordered by
        ' BillDate.
        Select Case Trim(Me.ComboBox1.Text)
            Case "预订日期"
                sqlstr = sqlstr & " Order By TradeTime DESC"
            Case "到店日期"
                sqlstr = sqlstr & " Order By BillDate DESC"
            Case "接待时间"
                sqlstr = sqlstr & " Order By DoWithDate DESC"
            Case "取消时间"
                sqlstr = sqlstr & " Order By DoWithDate DESC"
            Case Else
                sqlstr = sqlstr & " Order By BillDate DESC"
        End Select

        ' Each bill becomes one row: index 0 holds TradeTime, followed by BillDate, run, state
        ' label, name, phone, guest count, table count, customer type, email, TradeMan and SaleMan
        ' at 1 to 11. Indexes 12 to 14 hold the three money columns, 15 the tables and 16 the
        ' remarks; Button4 relies on indexes 1 and 4.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_IntCount = mds.Tables(0).Rows.Count
                If m_IntCount > 0 Then
                    m_IntCount = m_IntCount - 1
                    Dim lngBillState As Integer
                    Dim datBillTime As Date
                    Dim lngBListNo As Long
                    Dim fltValue1, fltValue2, fltValue3 As Double
                    Dim fltTotal1, fltTotal2, fltTotal3 As Double
                    Dim strTableNos As String
                    fltTotal1 = 0
                    fltTotal2 = 0
                    fltTotal3 = 0
                    For i_row = 0 To m_IntCount
                        listitem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("TradeTime")) Then
                            datBillTime = CDate(mds.Tables(0).Rows(i_row)("TradeTime"))
                            listitem.Text = datBillTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' Empty cells get a single space rather than an empty string, here and
                            ' throughout the row.
                            listitem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("BillDate")) Then
                            datBillTime = CDate(mds.Tables(0).Rows(i_row)("BillDate"))
                            listitem.SubItems.Add(datBillTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("BillRuns")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("BillRuns"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        ' A NULL state, 0 or any unknown value is shown as "未接待".
                        lngBillState = 0
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("BillState")) Then
                            lngBillState = CInt(mds.Tables(0).Rows(i_row)("BillState"))
                        End If
                        strCelValue = "未接待"
                        Select Case lngBillState
                            Case 1
                                strCelValue = "接待"
                            Case 2
                                strCelValue = "完成"
                            Case 3
                                strCelValue = "取消"
                        End Select
                        listitem.SubItems.Add(strCelValue)
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("CustomName")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("CustomName"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("CustomTel")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("CustomTel"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("CustomCount")) Then
                            listitem.SubItems.Add(Trim(mds.Tables(0).Rows(i_row)("CustomCount").ToString))
                        Else
                            listitem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("TableCount")) Then
                            listitem.SubItems.Add(Trim(mds.Tables(0).Rows(i_row)("TableCount").ToString))
                        Else
                            listitem.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("CustomType")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("CustomType"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("CustomEmail")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("CustomEmail"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("TradeMan")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("TradeMan"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("SaleMan")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("SaleMan"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("ListNo")) Then
                            lngBListNo = CLng(mds.Tables(0).Rows(i_row)("ListNo"))
                        Else
                            lngBListNo = 0
                        End If
                        ' Money columns stay blank when the bill has no pay row; otherwise they
                        ' show payments, refunds and the net amount, e.g. 300 and 50 give 250.
                        ' Only bills that show figures are added to the totals.
                        If GetBookBillValue(lngBListNo, fltValue1, fltValue2) Then
                            If fltValue1 = 0 And fltValue2 = 0 Then
                                listitem.SubItems.Add(" ")
                                listitem.SubItems.Add(" ")
                                listitem.SubItems.Add(" ")
                            Else
                                fltValue3 = Math.Round(fltValue1 - fltValue2, 2)
                                fltTotal1 = fltTotal1 + fltValue1
                                fltTotal2 = fltTotal2 + fltValue2
                                fltTotal3 = fltTotal3 + fltValue3
                                listitem.SubItems.Add(Trim(fltValue1.ToString))
                                listitem.SubItems.Add(Trim(fltValue2.ToString))
                                listitem.SubItems.Add(Trim(fltValue3.ToString))
                            End If
                        Else
                            listitem.SubItems.Add(" ")
                            listitem.SubItems.Add(" ")
                            listitem.SubItems.Add(" ")
                        End If
                        ' Must be called once per bill, because the helper removes the rows it
                        ' uses.
                        strTableNos = GetBookTableNos(lngBListNo)
                        If strTableNos.Length > 0 Then
                            listitem.SubItems.Add(strTableNos)
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i_row)("Remarks")) Then
                            listitem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i_row)("Remarks"))))
                        Else
                            listitem.SubItems.Add(" ")
                        End If
                        ' The Tag carries the bill's ListNo as text; edit and delete read it back
                        ' from here rather than from any visible column.
                        listitem.Tag = Trim(lngBListNo.ToString)
                        ' Per-cell BackColor only shows when the item style is not applied to
                        ' sub-items; the three money cells are tinted this way.
                        listitem.UseItemStyleForSubItems = False
                        listitem.SubItems.Item(12).BackColor = Color.Snow
                        listitem.SubItems.Item(13).BackColor = Color.Snow
                        listitem.SubItems.Item(14).BackColor = Color.Snow
                        Me.ListView1.Items.Add(listitem)
                    Next

                    ' The totals row is added only when at least one bill was returned; its count
                    ' is m_IntCount + 1 because m_IntCount was reduced to the last index.
                    listitem = New ListViewItem
                    listitem.Text = "合计: " & Trim((m_IntCount + 1).ToString) & " 条"
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(Trim(Math.Round(fltTotal1, 2).ToString))
                    listitem.SubItems.Add(Trim(Math.Round(fltTotal2, 2).ToString))
                    listitem.SubItems.Add(Trim(Math.Round(fltTotal3, 2).ToString))
                    listitem.SubItems.Add(" ")
                    listitem.SubItems.Add(" ")
                    ' An empty Tag means the totals row carries no bill number.
                    listitem.Tag = ""
                    listitem.UseItemStyleForSubItems = True
                    listitem.BackColor = Color.Snow
                    Me.ListView1.Items.Add(listitem)
                End If
            End If
            ' The bill rows have been copied into the list, so the shared mds set is emptied.
            mds.Clear()
        End If

        ' The bounds check keeps reselection from failing when the new list is shorter than the
        ' old selected index.
        If Me.ListView1.Items.Count > lngOldSelBillListNo Then
            Me.ListView1.Items.Item(lngOldSelBillListNo).Selected = True
        End If
        listitem = Nothing
        ' The wait indicator is closed on both the normal and the error path.
        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
errProcess:
        Me.UcWaiterFor1.CloseWaitFor()
        listitem = Nothing
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProcess
        ' Sorting runs only when headers are clickable, which depends on the report configuration
        ' read in Load and after printing.
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print setup for the list, with a subtitle built from the date range, search text,
    ''' user name and current time. If the dialog saved a new column configuration, the
    ''' configuration is reread and the header style reset to match.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo errProcess
        Dim frm As New frmListViewPrintSet
        With frm
            .m_strReportSubTitle = "日期:" + Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") + "至" + Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") + ", 查询内容:" + Trim(TextBox1.Text) + ",打印:" + Trim(main_ParamList.m_strUserName) + ",时间:" + CStr(Now)
        End With
        frm.m_strReportTitle = Me.Text
        frm.m_objListView = Me.ListView1
        frm.ShowDialog()
        If frm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(frm.m_objListView) Then
                frm.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frm.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        Call frm.Dispose()
        frm = Nothing
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProcess
        Call RefreshReportA()
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same refresh as the query button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Unless long-range searches are allowed, a start date earlier than m_datReportServerDay is
    ''' moved forward to that day, keeping the picker's own time of day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProcess
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the editor in new mode with ListNo "0" and refreshes only when the editor reports that
    ''' it saved a change.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmBookEdit
        frm.m_blnIsNewFlag = True
        frm.m_strListNo = "0"
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            Call RefreshReportA()
        End If
        Call frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Edits the bill whose ListNo is stored in the selected row's Tag; nothing happens unless that
    ''' number is above zero.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errProcess
        Dim lngBillListNo As Long
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                lngBillListNo = main_ParamList.StringToLong(CStr(Me.ListView1.SelectedItems(0).Tag))
                If lngBillListNo > 0 Then
                    Dim frm As New frmBookEdit
                    frm.m_blnIsNewFlag = False
                    frm.m_strListNo = Trim(lngBillListNo.ToString)
                    frm.ShowDialog()
                    If frm.m_blnUpdateFlag Then
                        Call RefreshReportA()
                    End If
                    Call frm.Dispose()
                    frm = Nothing
                End If
            End If
        End If

        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected bill after confirmation and logs the action. The log text reads
    ''' BillDate and customer name from the selected row, so it has to run before RefreshReportA
    ''' clears the list.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errProcess
        Dim lngBillListNo As Long
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                lngBillListNo = main_ParamList.StringToLong(CStr(Me.ListView1.SelectedItems(0).Tag))
                If lngBillListNo > 0 Then
                    If MsgBox("确实要删除选择的预订单吗？", vbQuestion + vbYesNo, "提示") = MsgBoxResult.Yes Then
                        sqlstr = "DELETE FROM TCP_Book_Bill Where ListNo=" & Trim(lngBillListNo.ToString)
                        If RunCommSql(sqlstr, True, False, False) Then
                            Call WriteUsedInform("删除预订单,到店日期" & Trim(Me.ListView1.SelectedItems(0).SubItems.Item(1).Text) & ",宾客:" & Trim(Me.ListView1.SelectedItems(0).SubItems.Item(4).Text))
                            Call RefreshReportA()
                        End If
                    End If
                End If
            End If
        End If

        Exit Sub
errProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row acts like the edit button, but only while that button is enabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.Button3.Enabled Then
            Me.Button3_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' "所有预订" disables the date pickers and the state combo and forces the state to "预订", so that
    ''' view lists only BillState 0 bills for any date. The other modes enable the pickers and reset
    ''' the state to "&lt;所有&gt;".
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo errProcess
        If Trim(Me.ComboBox1.Text) = "所有预订" Then
            Me.DateTime1.Enabled = False
            Me.DateTime2.Enabled = False
            Me.ComboBox5.Enabled = False
            Me.ComboBox5.Text = "预订"
        Else
            Me.DateTime1.Enabled = True
            Me.DateTime2.Enabled = True
            Me.ComboBox5.Enabled = True
            Me.ComboBox5.Text = "<所有>"
        End If
        Exit Sub
errProcess:
        Err.Clear()
    End Sub

End Class
