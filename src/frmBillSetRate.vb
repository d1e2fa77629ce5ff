' A dialog for choosing a bill discount in one of two ways: a direct rate from a combo box, or a
' saved rate scheme from a list. On load it fills the combo from configured discount items and
' shows the current rate. A one-shot timer then fills the scheme list and, when that list has
' rows, the detail list for the selected scheme. Confirming sets public fields that the caller
' reads after the form closes. m_blnIsFristRefresh keeps the selection handler from reloading
' details while that first fill runs.
Imports DevComponents.DotNetBar.Controls
Public Class frmBillSetRate

    ''' <summary>
    ''' Set to True only by the two confirm paths; nothing in this form sets it back to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Percentage of the bill to charge: 100 means no discount, 0 means free, and 85 stands for
    ''' "85折". It is read on load to preset the combo and written on a direct-rate confirm.
    ''' </summary>
    Public m_fltSelRate As Double

    ''' <summary>
    ''' Set to 1 by a direct-rate confirm and to 2 by the scheme button, which sets it even when it
    ''' then declines to close.
    ''' </summary>
    Public m_intSelDoTypeID As Integer = 0
    ''' <summary>
    ''' Holds the ListNo tag of the chosen scheme. Load clears it, so a value can only come from
    ''' Button3.
    ''' </summary>
    Public m_strSelRateListNo As String

    ''' <summary>
    ''' Stays True until the timer's first fill finishes, so selection changes made by RefreshType
    ''' do not trigger RefreshItemList.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' F1 confirms the direct rate only while Button1 is enabled. Escape closes without setting the
    ''' update flag.
    ''' </summary>
    Private Sub frmTableEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBillSetRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error ends the routine silently, which can leave the combo partly filled or its text
        ' unset.
        On Error GoTo OnError

        m_blnIsFristRefresh = True
        Call InitRateList()

        ' Maps the rate to the combo's item format; for example, 85 becomes "85折", which
        ' Button1_Click turns back into 85.
        If m_fltSelRate = 100 Then
            ComboBox1.Text = "无折扣"
        ElseIf m_fltSelRate = 0 Then
            ComboBox1.Text = "免单"
        Else
            ComboBox1.Text = Trim(m_fltSelRate.ToString()) & "折"
        End If

        m_strSelRateListNo = ""
        ' Lists are filled on the timer's tick rather than here, and the tick disables the timer,
        ' so the fill runs once.
        Timer1.Enabled = True

        Exit Sub
OnError:
        Err.Clear()
    End Sub

    Private Sub InitRateList()

        On Error GoTo OnError

        Dim blnHaveList As Boolean = False
        Dim intLoop As Integer
        Dim intCount As Integer
        Dim intDisValue As Integer
        Dim strRateString As String

        ComboBox1.Items.Clear()

        ComboBox1.Items.Add("无折扣")

        ' Takes discount items for the current chain plus those with an empty Chain_No. Quotes are
        ' doubled to keep the literal intact, and the names sort as text, so "9" comes after "85".
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP折扣率%' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) Then
                            strRateString = Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name"))
                            ' Only values from 1 to 99 are added, because 100 and 0 already have
                            ' the fixed "无折扣" and "免单" entries. Duplicate values are not filtered.
                            intDisValue = main_ParamList.StringToLong(strRateString)
                            If intDisValue > 0 And intDisValue < 100 Then
                                ComboBox1.Items.Add(Trim(intDisValue.ToString()) & "折")
                                blnHaveList = True
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' With no usable configured item, every whole rate from 99 down to 1 is offered instead.
        If Not blnHaveList Then
            For intLoop = 99 To 1 Step -1
                ComboBox1.Items.Add(Trim(intLoop.ToString()) & "折")
            Next
        End If

        ' The free-bill entry is always last, after either the configured list or the fallback
        ' list.
        ComboBox1.Items.Add("免单")

        Exit Sub
OnError:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo OnError

        Dim fltSelRate As Double
        Dim strSelRate As String = Trim(ComboBox1.Text)

        ' Reverses the combo format: the two fixed texts map to 100 and 0, and anything else has
        ' "折" removed and is parsed, so "85折" gives 85.
        If strSelRate = "无折扣" Then
            fltSelRate = 100
        ElseIf strSelRate = "免单" Then
            fltSelRate = 0
        Else
            strSelRate = strSelRate.Replace("折", "")
            fltSelRate = main_ParamList.StringToDouble(strSelRate)
        End If

        m_intSelDoTypeID = 1
        m_fltSelRate = fltSelRate
        m_blnUpdateFlag = True
        Me.Close()

        Exit Sub
OnError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the scheme list for the selected department and restores the previous selection by
    ''' position. If the new list is shorter, nothing is selected.
    ''' </summary>
    Private Sub RefreshType()

        On Error GoTo OnError

        Dim intCount As Integer
        Dim intLoop As Long
        Dim itmT As ListViewItem
        Dim intSelIndex As Integer

        intSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intSelIndex = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()

        ' Val turns a non-numeric department ListNo into 0, so the query still runs.
        sqlstr = "SELECT ListNo,DListNo,RateTypeName,RateUFlag,Remarks FROM TCP_Rate_Type WHERE DListNo=" & Val(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)).ToString()
        sqlstr = sqlstr & " Order By RateTypeName ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        itmT = New ListViewItem()

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("RateTypeName")) Then
                            itmT.Text = Trim(mds.Tables(0).Rows(intLoop).Item("RateTypeName"))
                        Else
                            itmT.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("RateUFlag")) Then
                            ' A positive RateUFlag shows "√" in column 1. Button3_Click checks
                            ' that mark to accept a scheme.
                            If mds.Tables(0).Rows(intLoop).Item("RateUFlag") > 0 Then
                                itmT.SubItems.Add("√")
                            Else
                                itmT.SubItems.Add("X")
                            End If
                        Else
                            itmT.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Remarks")) Then
                            itmT.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Remarks")))
                        Else
                            itmT.SubItems.Add(" ")
                        End If

                        ' The Tag carries the scheme's ListNo, which both RefreshItemList and
                        ' Button3_Click read.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ListNo")) Then
                            itmT.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        Else
                            itmT.Tag = "0"
                        End If

                        ListView2.Items.Add(itmT)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > intSelIndex Then
            ListView2.Items.Item(intSelIndex).Selected = True
        End If

        itmT = Nothing
        Exit Sub
OnError:
        itmT = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the detail list with the item-type rates of the scheme selected in ListView2, again
    ''' restoring the previous selection by position.
    ''' </summary>
    Private Sub RefreshItemList()

        On Error GoTo OnError

        Dim intCount As Integer
        Dim intLoop As Long
        Dim itmT As ListViewItem
        Dim intSelIndex As Integer
        Dim strType As String

        ' Defaults to "0" when no scheme is selected, so the query then looks for TListNo 0; only
        ' an empty Tag reaches the early exit below.
        strType = "0"
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                strType = Trim(ListView2.SelectedItems(0).Tag)
            End If
        End If
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The detail list is already cleared here, so an empty Tag leaves it blank.
        If strType.Length < 1 Then
            Exit Sub
        End If

        ' Joins each rate row to its item type through TypeListNo and filters by the scheme's
        ' ListNo. Val makes a non-numeric Tag 0.
        sqlstr = "SELECT a.ListNo,a.Rate_Val,a.Rate_Flag,b.TypeName,b.TypeNo FROM TCP_Rate_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And a.TListNo=" & Val(strType).ToString()
        sqlstr = sqlstr & " Order By b.TypeNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        itmT = New ListViewItem()

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("TypeNo")) Then
                            itmT.Text = Trim(mds.Tables(0).Rows(intLoop).Item("TypeNo"))
                        Else
                            itmT.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("TypeName")) Then
                            itmT.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("TypeName"))
                        Else
                            itmT.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Rate_Flag")) Then
                            If mds.Tables(0).Rows(intLoop).Item("Rate_Flag") > 0 Then
                                itmT.SubItems.Add("√")
                            Else
                                itmT.SubItems.Add("X")
                            End If
                        Else
                            itmT.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Rate_Val")) Then
                            ' The stored value is shown as a percentage; for example, 90 appears
                            ' as "90%".
                            itmT.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Rate_Val").ToString) & "%")
                        Else
                            itmT.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ListNo")) Then
                            itmT.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        Else
                            itmT.Tag = "0"
                        End If

                        ListView1.Items.Add(itmT)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If

        itmT = Nothing
        Exit Sub
OnError:
        itmT = Nothing
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo OnError

        ' Disabled first so the tick runs only once, even if a refresh below raises an error.
        Timer1.Enabled = False

        Call RefreshType()
        If ListView2.Items.Count > 0 Then
            Call RefreshItemList()
        End If

        ' From here on, user selections in ListView2 reload the detail list.
        m_blnIsFristRefresh = False

        Exit Sub
OnError:
        Err.Clear()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' The count check skips the event that fires when a selection is removed.
        If m_blnIsFristRefresh Then Exit Sub
        If ListView2.SelectedItems.Count > 0 Then
            Call RefreshItemList()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error GoTo OnError

        ' Only a selected scheme marked "√" is accepted. A disabled one shows a 1.5-second toast
        ' and keeps the form open, with the type ID and ListNo already changed but the update flag
        ' unset. With no selection, the button does nothing further.
        m_intSelDoTypeID = 2
        If ListView2.Items.Count > 0 AndAlso ListView2.SelectedItems.Count > 0 Then
            m_strSelRateListNo = Trim(ListView2.SelectedItems(0).Tag)
            If Trim(ListView2.SelectedItems(0).SubItems(1).Text) <> "√" Then 'ColumnHeader16
                ShowTostMessage(Me, "选择的方案已停用！", 1500, True)
                Exit Sub
            End If
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
OnError:
        Err.Clear()
    End Sub

End Class
