''' <summary>
''' Agreement-customer (挂账单位) picker over TR_Custom_Inform of the current chain. The caller reads
''' the m_strSel*/m_fltSel* fields, and should trust them only when m_blnUpdateFlag is True; with
''' m_blnDisplayClear the "清除协议" button returns True with every field empty.
''' </summary>
Public Class frmCustomSelList
    Public m_blnUpdateFlag As Boolean
    Public m_strDefText As String = ""              '默认查找内容
    Public m_blnDisplayClear As Boolean = False     '是否显示清除按钮
    Public m_strSelListNo As String = "0"           '单位序号
    Public m_strSelCustomNo As String = ""          '单位编号
    Public m_strSelCustomName As String = ""        '单位名称
    Public m_strSelCustomType As String = ""        '单位类型
    Public m_strSelCustomPswd As String = ""        '密码
    Public m_strSelRemarks As String = ""           '备注信息
    Public m_blnSelCanHangFlag As Boolean           '是否可以挂账
    Public m_fltSelLimitValue As Double             '挂账限制金额
    Public m_fltSelSumHangVal As Double             '累计挂账金额
    Public m_fltSelSumScoreVal As Double            '累计消费金额

    Private Sub frmCustomSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape cancels through Button1 and F1 confirms through Button2; each key does
            ' something only while its button is enabled, so the keys follow the same gating as
            ' the mouse.
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button2.Enabled = True Then Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmCustomSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Button3.Visible = m_blnDisplayClear
        ' Prefilling the search box with m_strDefText makes the first list already filtered by the
        ' caller's text.
        TextBox1.Text = Trim(m_strDefText)
        ' The list is filled before the flag is reset, so the reset is the last step of loading.
        Call RefreshCustomList()
        ' This stays False unless a selection or the clear button completes.
        m_blnUpdateFlag = False
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box only re-queries; choosing a customer needs Enter in the list, a
        ' double-click or Button2.
        If e.KeyCode = Keys.Enter Then Call RefreshCustomList()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Call RefreshCustomList()
    End Sub

    ''' <summary>
    ''' Lists the chain's customers whose number, name or type contains the search text; each row
    ''' keeps its DataRow in Tag for Button2_Click. The first row is selected.
    ''' </summary>
    Private Sub RefreshCustomList()
        On Error GoTo lnkError
        Dim Item As ListViewItem
        Dim ds As DataSet
        ListView1.Items.Clear()
        ' The charged total (累计消费) is the sum of the customer's debt rows.
        sqlstr = "SELECT a.ListNo,a.CustomNo,a.CustomName,a.CustomType,a.HangLimit,a.HangSumAll,a.HangFlag,a.CustomPswd,a.Remarks," _
               & "(SELECT SUM(d.ScoreValue) FROM TR_Custom_Dubt_List d WHERE d.CustomListNo=a.ListNo) AS SumScore" _
               & " FROM TR_Custom_Inform a WHERE a.Chain_No=@p0"
        ' @p1 wraps the text in % on both sides, so "A1" matches "XA12" in the number, name or
        ' type. With an empty box the clause is left out and every customer of the chain is
        ' listed.
        If Trim(TextBox1.Text).Length > 0 Then
            sqlstr = sqlstr & " AND (a.CustomNo LIKE @p1 OR a.CustomName LIKE @p1 OR a.CustomType LIKE @p1)"
        End If
        sqlstr = sqlstr & " ORDER BY a.CustomNo ASC"
        ' @p0 is the current chain number. @p1 is passed even when the SQL has no @p1.
        ds = GetDateSet(sqlstr, True, False, Trim(main_ParamList.m_strCurrentChainNo), "%" & Trim(TextBox1.Text) & "%")
        If ds Is Nothing = False Then
            If ds.Tables.Count > 0 Then
                For Each r As DataRow In ds.Tables(0).Rows
                    Item = New ListViewItem(Trim(r("CustomNo").ToString))
                    Item.SubItems.Add(Trim(r("CustomName").ToString))
                    Item.SubItems.Add(Trim(r("CustomType").ToString))
                    Item.SubItems.Add(main_ParamList.StringToDouble(r("HangLimit").ToString).ToString)
                    Item.SubItems.Add(main_ParamList.StringToDouble(r("HangSumAll").ToString).ToString)
                    Item.SubItems.Add(Trim(r("Remarks").ToString))
                    ' The list shows only six columns, but Button2_Click reads the whole row from
                    ' Tag, including the password, HangFlag and SumScore.
                    Item.Tag = r
                    ListView1.Items.Add(Item)
                Next
            End If
        End If
        ' Selecting the first row lets Enter, F1 or Button2 confirm straight away without a click.
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo lnkError
        ' With no row selected nothing happens and the form stays open, so m_blnUpdateFlag stays
        ' False.
        If ListView1.SelectedItems.Count > 0 Then
            Dim r As DataRow = ListView1.SelectedItems(0).Tag
            m_strSelListNo = Trim(r("ListNo").ToString)
            m_strSelCustomNo = Trim(r("CustomNo").ToString)
            m_strSelCustomName = Trim(r("CustomName").ToString)
            m_strSelCustomType = Trim(r("CustomType").ToString)
            m_strSelCustomPswd = Trim(r("CustomPswd").ToString)
            m_strSelRemarks = Trim(r("Remarks").ToString)
            ' HangFlag counts as allowed only when its text is a number above 0; Val of an empty
            ' or non-numeric value gives 0, so the flag ends up False.
            m_blnSelCanHangFlag = (Val(r("HangFlag").ToString) > 0)
            m_fltSelLimitValue = main_ParamList.StringToDouble(r("HangLimit").ToString)
            m_fltSelSumHangVal = main_ParamList.StringToDouble(r("HangSumAll").ToString)
            ' SumScore is a SQL SUM, which is NULL for a customer with no debt rows; it is read as
            ' text and converted like the other amounts.
            m_fltSelSumScoreVal = main_ParamList.StringToDouble(r("SumScore").ToString)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Takes the customer off: the caller gets m_blnUpdateFlag True with every field empty.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' "0" matches the field's starting value, so "no customer" looks the same whether the
        ' picker was never confirmed or was cleared.
        m_strSelListNo = "0"
        m_strSelCustomNo = ""
        m_strSelCustomName = ""
        m_strSelCustomType = ""
        m_strSelCustomPswd = ""
        m_strSelRemarks = ""
        m_blnSelCanHangFlag = False
        m_fltSelLimitValue = 0
        m_fltSelSumHangVal = 0
        m_fltSelSumScoreVal = 0
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click confirms exactly as Button2 does, using the row the click selected.
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Enter in the list confirms the highlighted row through Button2_Click.
        If e.KeyCode = Keys.Enter Then Call Button2_Click(sender, e)
    End Sub

End Class
