''' <summary>
''' Lists the member top-ups (VIP_Consume_List), newest first, and opens the voucher of the chosen
''' one in frmVIPInputPayPrint.
''' </summary>
Public Class frmVIPConsumeSelList

    Private Sub frmVIPConsumeSelList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the voucher of the selected top-up; Escape closes the list.
            Call Me.Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Me.Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPConsumeSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call Me.RefreshList()
    End Sub

    ''' <summary>
    ''' Turns a DBNull column into "" and trims everything else, so the list and the voucher get
    ''' text for every field.
    ''' </summary>
    Private Function RowText(ByVal p_row As DataRow, ByVal p_strName As String) As String
        If IsDBNull(p_row(p_strName)) Then Return ""
        Return Trim(p_row(p_strName).ToString)
    End Function

    ''' <summary>Each item keeps its row in Tag for the voucher.</summary>
    Private Sub RefreshList()
        ' An error ends the fill silently, keeping only the items already added.
        On Error GoTo labErrHandler
        Dim p_ds As DataSet
        Dim myLvi As ListViewItem
        Me.ListView1.Items.Clear()
        ' The LEFT JOIN keeps top-ups whose Sub_No has no VIP_Item row; their Sub_Name and VIP_No
        ' come back NULL and show as "".
        p_ds = GetDateSet("SELECT a.List_No,a.TradeTime,a.Sub_No,b.Sub_Name,b.VIP_No,a.VIP_ChainNo,a.PayType,a.PayFor,a.PayFree,a.LeaveSum,a.SalerName" &
                          " FROM VIP_Consume_List a LEFT JOIN VIP_Item b ON b.Sub_No=a.Sub_No Order By a.List_No DESC", True, False)
        If p_ds Is Nothing Then Exit Sub
        For Each p_row As DataRow In p_ds.Tables(0).Rows
            myLvi = New ListViewItem(RowText(p_row, "List_No"))
            If IsDBNull(p_row("TradeTime")) Then
                ' A single space keeps the later columns in place when TradeTime is NULL.
                myLvi.SubItems.Add(" ")
            Else
                myLvi.SubItems.Add(CDate(p_row("TradeTime")).ToString("yyyy-MM-dd HH:mm"))
            End If
            myLvi.SubItems.Add(RowText(p_row, "Sub_No"))
            myLvi.SubItems.Add(RowText(p_row, "Sub_Name"))
            myLvi.SubItems.Add(RowText(p_row, "PayType"))
            ' Amounts show with two decimals, e.g. 100 becomes "100.00".
            myLvi.SubItems.Add(Format(p_row("PayFor"), "0.00"))
            myLvi.SubItems.Add(Format(p_row("PayFree"), "0.00"))
            ' The whole row is kept because the voucher also needs LeaveSum, VIP_No, VIP_ChainNo
            ' and SalerName, which have no column in the list.
            myLvi.Tag = p_row
            Me.ListView1.Items.Add(myLvi)
        Next
        ' Preselects the newest top-up so F1 or Enter works at once.
        If Me.ListView1.Items.Count > 0 Then Me.ListView1.Items(0).Selected = True
        Exit Sub
labErrHandler:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.ListView1.SelectedItems.Count = 0 Then
            MsgBox("请选择要操作的项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim p_row As DataRow = CType(Me.ListView1.SelectedItems(0).Tag, DataRow)
        Dim p_frmPrint As New frmVIPInputPayPrint
        With p_frmPrint
            .m_strListNo = RowText(p_row, "List_No")
            .m_strPayType = RowText(p_row, "PayType")
            .m_strPayFor = Format(p_row("PayFor"), "0.00")
            .m_strPayFree = Format(p_row("PayFree"), "0.00")
            .m_strVIPLeave = Format(p_row("LeaveSum"), "0.00")
            .m_strVIPNo = RowText(p_row, "VIP_No")
            ' Both the holder name and the sub-card name are filled from Sub_Name.
            .m_strVIPName = RowText(p_row, "Sub_Name")
            .m_strVIPSubNo = RowText(p_row, "Sub_No")
            .m_strVIPSubName = RowText(p_row, "Sub_Name")
            .m_strVIPChainNo = RowText(p_row, "VIP_ChainNo")
            .m_strSalerName = RowText(p_row, "SalerName")
            ' With a NULL TradeTime the voucher keeps its own default date.
            If Not IsDBNull(p_row("TradeTime")) Then .m_datPayForDate = CDate(p_row("TradeTime"))
            ' Modal; the voucher form is disposed as soon as it closes.
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row does the same as the open button.
        Call Me.Button1_Click(sender, e)
    End Sub
End Class
