''' <summary>
''' WeChat orders (WX_Bill_Inform) that are neither completed nor cancelled. The chosen order opens
''' in frmWXBillEdit, and the list is read again when that form reports a change.
''' </summary>
Public Class frmWXBillList

    ''' <summary>
    ''' KeyPreview is on, so Esc and F1 work from any control.
    ''' </summary>
    Private Sub frmWXBillList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmWXBillList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Call RefreshWXBillList()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Call RefreshWXBillList()
    End Sub

    ''' <summary>
    ''' Lists the orders in state 0 (unpaid), 1 (paid) or 2 (accepted); each row keeps its order
    ''' number in Tag. The first row is selected.
    ''' </summary>
    Private Sub RefreshWXBillList()
        On Error GoTo lnkError
        Dim Item As ListViewItem
        Dim ds As DataSet
        Dim intState As Integer
        ListView1.Items.Clear()
        sqlstr = "SELECT Bill_No,BillState,TableNo,ManCount,ItemCount,ItemValue,ReceiveMan,ReceiveTel FROM WX_Bill_Inform" _
               & " WHERE BillState<3 ORDER BY Bill_No ASC"
        ds = GetDateSet(sqlstr, True, False)
        If ds Is Nothing = False Then
            If ds.Tables.Count > 0 Then
                For Each r As DataRow In ds.Tables(0).Rows
                    Item = New ListViewItem(Trim(r("Bill_No").ToString))
                    intState = Val(r("BillState").ToString)
                    If intState = 1 Then
                        Item.SubItems.Add("已支付")
                    ElseIf intState = 2 Then
                        Item.SubItems.Add("已接单")
                    Else
                        Item.SubItems.Add("未支付")
                    End If
                    Item.SubItems.Add(Trim(r("TableNo").ToString))
                    Item.SubItems.Add(Trim(r("ManCount").ToString))
                    Item.SubItems.Add(Trim(r("ItemCount").ToString))
                    Item.SubItems.Add(main_ParamList.StringToDouble(r("ItemValue").ToString).ToString)
                    Item.SubItems.Add(Trim(r("ReceiveMan").ToString))
                    Item.SubItems.Add(Trim(r("ReceiveTel").ToString))
                    Item.Tag = Trim(r("Bill_No").ToString)
                    ListView1.Items.Add(Item)
                Next
            End If
        End If
        If ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        Exit Sub
lnkError:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListView1.SelectedItems.Count < 1 Then Exit Sub
        Dim objForm As New frmWXBillEdit
        objForm.m_strBillNo = CStr(ListView1.SelectedItems(0).Tag)
        objForm.ShowDialog()
        If objForm.m_blnUpdateFlag = True Then Call RefreshWXBillList()
        objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Double-click and Enter open the order exactly as F1 does.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then Call Button2_Click(sender, e)
    End Sub

End Class
