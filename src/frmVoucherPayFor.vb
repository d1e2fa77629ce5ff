''' <summary>
''' Picks e-vouchers (TR_Vouchers_Item) to pay with. Only vouchers in state 1 whose end time is
''' less than a day past are offered, the same rule frmReckon checks again before it settles.
''' A voucher number typed or scanned into the box and confirmed with Enter is ticked directly.
''' Returns the ticked ListNo values as "12,15" in m_strVListNo, their numbers in m_strRemarks and
''' their total in m_fltSumVal.
''' </summary>
Public Class frmVoucherPayFor
    ''' <summary>
    ''' Load resets this to False, and only Button1_Click sets it to True, after at least one
    ''' voucher is ticked. The caller should trust m_strVListNo, m_strRemarks and m_fltSumVal only
    ''' when this is True.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' The caller may set this before showing the form. Load copies it into the search box, so the
    ''' first list is already filtered by it.
    ''' </summary>
    Public m_strDefSubNo As String = ""
    Public m_strVListNo As String = ""
    Public m_strRemarks As String = ""
    Public m_fltSumVal As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmVoucherPayFor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 runs the OK handler only while Button1 is enabled. Esc closes the form without
        ' setting m_blnUpdateFlag.
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVoucherPayFor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.TextBoxX1.Text = Trim(m_strDefSubNo)
        ' The outputs are cleared before the list loads, so a cancelled form never returns values
        ' left over from an earlier use.
        m_strVListNo = ""
        m_strRemarks = ""
        m_fltSumVal = 0
        RefreshVoucherList()
        m_blnUpdateFlag = False
        ' Focus has no effect while Load runs because the form is not yet visible. The timer
        ' therefore focuses the search box once the form is shown, and Timer1_Tick turns itself
        ' off so this happens only once.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the offered vouchers for the search text. Ticked rows stay in the list whatever
    ''' the search, so a second search does not lose them. Returns the row whose number equals
    ''' the search text, or Nothing.
    ''' </summary>
    Private Function RefreshVoucherList() As ListViewItem
        ' Any error jumps to L0. The function then returns the Nothing set below, because Return
        ' objFind is skipped.
        On Error GoTo L0
        Dim strFind As String = Trim(Me.TextBoxX1.Text)
        Dim objItem As ListViewItem
        Dim objFind As ListViewItem = Nothing
        Dim i As Integer
        RefreshVoucherList = Nothing
        ' Rows are removed from the end backwards so that RemoveAt does not shift rows that have
        ' not been checked yet. Ticked rows stay in the list.
        For i = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(i).Checked = False Then Me.ListView1.Items.RemoveAt(i)
        Next
        ' @p1 is wrapped in % on both sides, so an empty search becomes "%%" and lists every
        ' voucher in state 1. A voucher whose EndTime was 23 hours ago is still listed; one 25
        ' hours ago is not.
        sqlstr = "SELECT ListNo,Item_No,Item_Value,EndTime FROM TR_Vouchers_Item WHERE Item_State=1 AND EndTime>@p0" & _
                 " AND Item_No LIKE @p1 ORDER BY EndTime,Item_No"
        ' This replaces the shared module DataSet mds. On failure GetDateSet shows the error and
        ' returns Nothing, and the list then keeps only the ticked rows.
        mds = GetDateSet(sqlstr, True, False, Now.AddDays(-1), "%" & strFind & "%")
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For Each objRow As DataRow In mds.Tables(0).Rows
                    Dim strListNo As String = Trim(objRow("ListNo").ToString)
                    objItem = Nothing
                    ' Rows are matched on the ListNo stored in Tag, so a ticked row kept from an
                    ' earlier search is reused rather than added a second time.
                    For Each objOld As ListViewItem In Me.ListView1.Items
                        If CStr(objOld.Tag) = strListNo Then objItem = objOld
                    Next
                    If objItem Is Nothing Then
                        objItem = New ListViewItem
                        objItem.Text = Trim(objRow("Item_No").ToString)
                        ' A null value shows as "0", so RefreshSumVal and Button1_Click add
                        ' nothing for that row.
                        If Not IsDBNull(objRow("Item_Value")) Then objItem.SubItems.Add(Trim(objRow("Item_Value").ToString)) Else objItem.SubItems.Add("0")
                        If Not IsDBNull(objRow("EndTime")) Then objItem.SubItems.Add(CDate(objRow("EndTime")).ToString("yyyy-MM-dd")) Else objItem.SubItems.Add(" ")
                        objItem.Tag = strListNo
                        Me.ListView1.Items.Add(objItem)
                    End If
                    ' LIKE can match several rows, but only an exact match is returned. Searching
                    ' "A100" lists both A100 and A1001, yet returns only A100; when several rows
                    ' are equal, the last one wins.
                    If strFind.Length > 0 And objItem.Text = strFind Then objFind = objItem
                Next
            End If
            mds.Clear()
        End If
        ' The total is computed again because unticked rows were removed and matched rows may have
        ' been added.
        RefreshSumVal()
        Return objFind
L0:
        Err.Clear()
    End Function

    Private Sub RefreshSumVal()
        Dim fltSum As Double = 0
        For Each objItem As ListViewItem In Me.ListView1.Items
            ' Column 1 holds the value text, so ticked rows of "10.5" and "20" make the label show
            ' 30.5.
            If objItem.Checked Then fltSum = fltSum + main_ParamList.StringToDouble(objItem.SubItems(1).Text)
        Next
        Me.LabelT1.Text = Trim(Math.Round(fltSum, 2).ToString)
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim objFind As ListViewItem = RefreshVoucherList()
        If Not objFind Is Nothing Then
            ' Setting Checked raises ItemChecked, which updates the total. The box is cleared only
            ' on an exact match, ready for the next scan; otherwise the typed text stays and keeps
            ' the list filtered.
            objFind.Checked = True
            Me.TextBoxX1.Text = ""
        End If
        Me.TextBoxX1.Focus()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ButtonX1_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        RefreshSumVal()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strListNo As String = ""
        Dim strItemNo As String = ""
        Dim fltSum As Double = 0
        For Each objItem As ListViewItem In Me.ListView1.Items
            If objItem.Checked Then
                ' Each entry is added with a leading comma, so two ticked rows give ",12,15";
                ' Mid(…, 2) below trims this to "12,15".
                strListNo = strListNo & "," & CStr(objItem.Tag)
                strItemNo = strItemNo & "," & objItem.Text
                fltSum = fltSum + main_ParamList.StringToDouble(objItem.SubItems(1).Text)
            End If
        Next
        ' With nothing ticked, a message appears, the form stays open and the outputs stay at
        ' their Load values.
        If strListNo.Length < 1 Then
            ShowTostMessage(Me, "请选择电子券！", 1000, True)
            Exit Sub
        End If
        m_strVListNo = Mid(strListNo, 2)
        m_strRemarks = Mid(strItemNo, 2)
        ' The total uses the same 2-place rounding as the label, so the caller gets the value the
        ' user saw.
        m_fltSumVal = Math.Round(fltSum, 2)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
