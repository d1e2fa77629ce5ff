''' <summary>
''' Shows the current chain's temporary orders (Order_State 1, TempFlag 1) in a list and lets the
''' user pick one. On load, RefreshOrderTemp first runs an aggregate query into m_mds for each
''' order's consumption totals, then lists the orders themselves. For each row it asks
''' GetOrderScoreVal for that order's totals, which also removes the matching m_mds row. Choosing an
''' order with Button2 or a double-click stores its number in m_strOrderNo, sets m_blnUpdateFlag and
''' closes the form, while Button1 closes it with both left as Load set them. Every procedure
''' discards its errors and simply exits.
''' </summary>
Public Class frmRoomTemp
    ''' <summary>
    ''' True only when Button2_Click accepted a row just before closing; reset to False in Load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds the accepted order number, and stays an empty string unless a row was accepted.
    ''' </summary>
    Public m_strOrderNo As String
    ''' <summary>
    ''' Per-order consumption totals, filled by RefreshOrderTemp and drained one row at a time by
    ''' GetOrderScoreVal.
    ''' </summary>
    Private m_mds As New DataSet
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PROC_ERR
        If (ListView1.Items.Count > 0) Then
            If (ListView1.SelectedItems.Count > 0) Then
                Dim p_strOrderNo As String
                p_strOrderNo = Trim(ListView1.SelectedItems(0).Text)
                ' Only a trimmed text longer than 10 characters is accepted, so a blank
                ' placeholder row (" ") or shorter text leaves the form open with no result.
                If (p_strOrderNo.Length > 10) Then
                    m_strOrderNo = Trim(p_strOrderNo)
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            End If
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' Any error is discarded and the click has no effect.
        Err.Clear()
        Resume PROC_EXIT
    End Sub
    Private Sub frmRoomTemp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call RefreshOrderTemp()
        ' The fields are reset after the list is filled; GetOrderScoreVal uses its own local
        ' m_strOrderNo, so refreshing never changes this field.
        m_strOrderNo = ""
        m_blnUpdateFlag = False
    End Sub
    Private Sub RefreshOrderTemp()
        On Error GoTo PROC_ERR
        Dim i As Integer, p_index As Integer, p_intResCount As Integer
        Dim p_itmX As ListViewItem
        Dim MadeTime As Date
        Dim p_strSelRoomFlag As String
        Dim p_fltPayFor As Double, p_fltSumValue As Double, p_fltSubValue As Double

        ' p_index defaults to 0 so a fresh load selects the first row; otherwise the old
        ' selection's position is restored after reloading, e.g. index 4 is reselected only if at
        ' least 5 rows come back.
        p_index = 0
        If (ListView1.SelectedItems.Count > 0) Then p_index = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()

        ' Because this is an inner join, orders without TR_Consume_List rows get no totals row and
        ' later show blank amount columns.
        sqlstr = "SELECT b.Order_No,SUM(c.Item_Value)AS SumValue,SUM(c.PayFor_Value)AS SumPayFor"
        sqlstr = sqlstr & " FRom TR_Order_Inform b,"
        sqlstr = sqlstr & " TR_Consume_List c"
        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = sqlstr & " WHERE c.Order_No=b.Order_No AND b.Order_State=1 AND b.TempFlag=1 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " GROUP BY b.Order_No ORDER BY b.Order_No ASC"
        m_mds = GetDateSet(sqlstr, True, False)

        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,SelRoomState,Book_LinkMan,Book_LinkTel,"
        sqlstr = sqlstr & "Vip_SubNo,Custom_No,Custom_Company,Remarks FROM TR_Order_Inform WHERE Order_State=1 AND TempFlag=1 AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Order_No ASC"
        ' Both queries use the same filters and sort by Order_No, so totals rows line up with the
        ' listed orders.
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                p_intResCount = mds.Tables(0).Rows.Count
                If (p_intResCount > 0) Then
                    p_intResCount = p_intResCount - 1
                    For i = 0 To p_intResCount
                        p_itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            p_itmX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            p_itmX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) Then
                            MadeTime = CType(mds.Tables(0).Rows(i).Item("MadeTime"), Date)
                            ' Mid from position 3 drops the two century digits, leaving yy-MM-dd
                            ' HH:mm.
                            p_itmX.SubItems.Add(Mid(MadeTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Name")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If
                        ' Codes 0, 1 and 2 get their status labels, while NULL or any other code
                        ' leaves a single space.
                        p_strSelRoomFlag = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelRoomState")) Then
                            Select Case mds.Tables(0).Rows(i).Item("SelRoomState")
                                Case 0
                                    p_strSelRoomFlag = "未选房"
                                Case 1
                                    p_strSelRoomFlag = "已选房"
                                Case 2
                                    p_strSelRoomFlag = "已离店"
                            End Select
                        End If
                        p_itmX.SubItems.Add(p_strSelRoomFlag)


                        Dim p_strOrderNo As String
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            p_strOrderNo = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            p_strOrderNo = ""
                        End If
                        ' The arguments bind by position: the second receives the SumValue total
                        ' and the third the SumPayFor total.
                        If GetOrderScoreVal(p_strOrderNo, p_fltPayFor, p_fltSumValue) = True Then
                            p_itmX.SubItems.Add(Trim(p_fltPayFor.ToString))
                            p_itmX.SubItems.Add(Trim(p_fltSumValue.ToString))
                            ' The difference of the two returned values is rounded to two places,
                            ' e.g. 150.5 minus 100.25 gives 50.25.
                            p_fltSubValue = Math.Round(p_fltSumValue - p_fltPayFor, 2)
                        Else
                            p_fltSubValue = 0
                            p_itmX.SubItems.Add(" ")
                            p_itmX.SubItems.Add(" ")
                        End If

                        ' A zero difference, including the not-found case, is shown as blank
                        ' rather than 0.
                        If (p_fltSubValue = 0) Then
                            p_itmX.SubItems.Add(" ")
                        Else
                            p_itmX.SubItems.Add(Trim(p_fltSubValue.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Vip_SubNo")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_No")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Company")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Company")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            p_itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            p_itmX.SubItems.Add(" ")
                        End If
                        ' Every row is drawn red, and UseItemStyleForSubItems makes its sub-items
                        ' use the same colour.
                        p_itmX.ForeColor = Color.Red
                        p_itmX.UseItemStyleForSubItems = True
                        ListView1.Items.Add(p_itmX)
                    Next i
                End If
            End If
            ' Empties the rows of the shared mds after use, while the DataSet object itself
            ' remains.
            mds.Clear()
        End If
        If (ListView1.Items.Count > p_index) Then
            ListView1.Items(p_index).Selected = True
        End If
PROC_EXIT:
        Exit Sub
' An error mid-loop keeps the rows added so far and skips restoring the selection.
PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub
    Private Function GetOrderScoreVal(ByVal p_strOrderNo As String, _
                ByRef p_fltScore As Double, ByRef p_fltPayFor As Double) As Boolean
        On Error GoTo PROC_ERR
        Dim i As Integer, p_intResCount As Integer
        ' This local shadows the form's public m_strOrderNo, so the search loop never overwrites
        ' the selected order.
        Dim m_strOrderNo As String
        ' Returns False when m_mds is missing or empty or has no row for this order, and the ByRef
        ' outputs are then left as they were.
        GetOrderScoreVal = False
        If (m_mds Is Nothing) Then Exit Function
        If (m_mds.Tables.Count <= 0) Then Exit Function

        p_intResCount = m_mds.Tables(0).Rows.Count
        If (p_intResCount <= 0) Then Exit Function
        For i = 0 To p_intResCount - 1
            If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("Order_No")) Then
                m_strOrderNo = Trim(m_mds.Tables(0).Rows(i).Item("Order_No"))
            Else
                m_strOrderNo = ""
            End If
            If (m_strOrderNo = p_strOrderNo) Then
                If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("SumValue")) Then
                    p_fltScore = CType(m_mds.Tables(0).Rows(i).Item("SumValue"), Double)
                Else
                    p_fltScore = 0
                End If
                If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("SumPayFor")) Then
                    p_fltPayFor = CType(m_mds.Tables(0).Rows(i).Item("SumPayFor"), Double)
                Else
                    p_fltPayFor = 0
                End If
                ' Removing the matched row shortens later searches, and because both lists follow
                ' Order_No order the next order's row usually sits at index 0. A repeated order
                ' number finds no row the second time.
                m_mds.Tables(0).Rows.RemoveAt(i)
                Return True
            End If
        Next i
PROC_EXIT:
        Exit Function
PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Function
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo PROC_ERR
        ' These are the same guards Button2_Click applies before its own length check.
        If (ListView1.Items.Count <= 0) Then Exit Sub
        If (ListView1.SelectedItems.Count <= 0) Then Exit Sub
        Call Button2_Click(sender, e)
PROC_EXIT:
        Exit Sub
PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub
End Class
