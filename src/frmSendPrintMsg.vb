' Lets the user pick or type a remark of one of four kinds, chosen by m_intTypeID, and hands it
' back to the caller through public fields. The caller sets m_intTypeID before the form loads.
' Load sets the title and which controls are active, then RefreshReport fills ListView1 with
' stored remark names for that kind. Clicking a row toggles its check, and every check change
' rebuilds TextBoxX1 from the checked rows. Button1 and Button3 validate the text, store it in
' m_strRemarks and set m_blnUpdateFlag before closing; Button3 also sets m_blnToAllItem.
Imports DevComponents.DotNetBar.Controls


Public Class frmSendPrintMsg
    ''' <summary>
    ''' Load resets this to False, and only a confirm that passes validation sets it True, so a
    ''' caller reading it after close can tell a cancel (Escape or Button2) from a confirm.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Selects title, query and validation prompt. Values 1, 2 and 3 each have their own branch,
    ''' and any other value, including the default 0, falls to the fourth kind.
    ''' </summary>
    Public m_intTypeID As Integer
    Public m_strRemarks As String
    ''' <summary>
    ''' Copied from CheckBoxX1 when a confirm passes validation.
    ''' </summary>
    Public m_blnAddItemFlag As Boolean = False
    Public m_blnToAllItem As Boolean = False

    ''' <summary>
    ''' F1 confirms only while Button1 is enabled; Escape closes without setting m_blnUpdateFlag.
    ''' </summary>
    Private Sub frmTableEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSendPrintMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_

        TextBoxX1.Text = ""
        ' The checkbox and Button3 start disabled and Button3 hidden; only type 3 turns them on
        ' below.
        CheckBoxX1.Enabled = False
        Button3.Enabled = False
        Button3.Visible = False

        If m_intTypeID = 1 Then
            Me.Text = "催菜说明"
        ElseIf m_intTypeID = 2 Then
            Me.Text = "免单原因"
        ElseIf m_intTypeID = 3 Then
            Me.Text = "点单说明"
            CheckBoxX1.Enabled = True
            Button3.Enabled = True
            Button3.Visible = True
        Else
            Me.Text = "整桌说明"
        End If

        ' Outputs are reset on every load, so values from an earlier showing of the same instance
        ' don't reach the caller.
        m_blnToAllItem = False
        m_strRemarks = ""

        Call RefreshReport()

        '返回更新标志
        m_blnUpdateFlag = False
Exit_Err_Handle:
        Exit Sub
' Any error is cleared and the handler just exits, so a failed load leaves the form open with
' whatever was set up before the error.
Err_:
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub

    ''' <summary>
    ''' Reloads ListView1 from TR_Basic_Item for the current kind, sorted by name; errors are
    ''' swallowed and leave the list as far as it got.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo Err_Handle

        Dim item As ListViewItem
        Dim lngCount As Long
        Dim i As Long

        '先清理原有数据
        ListView1.Items.Clear()

        If m_intTypeID = 1 Then
            ' Matches rows for the current chain and also rows whose Chain_No is empty. Single
            ' quotes in the chain number are doubled so they stay inside the SQL literal.
            sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP催菜说明' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        ElseIf m_intTypeID = 2 Then
            sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP赠菜理由' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        ElseIf m_intTypeID = 3 Then
            sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP点单说明' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        Else
            sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='CP整桌说明' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        End If

        sqlstr += " Order By Item_Name ASC"

        mds = GetDateSet(sqlstr, True, False)

        ' If the query gives Nothing or no tables, the list stays empty.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    For i = 0 To lngCount - 1
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            item.Text = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            ' A null name becomes one space so the row still shows; ItemChecked
                            ' trims it to an empty piece, so checking it adds an empty entry
                            ' between commas.
                            item.Text = " "
                        End If

                        ListView1.Items.Add(item)

                    Next i
                End If
            End If
            ' The shared data set is emptied once its rows are copied into the list.
            mds.Clear()
        End If
Exit_Err_Handle:
        item = Nothing
        Exit Sub
Err_Handle:
        item = Nothing
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        On Error GoTo Err_

        ' Changing Checked here raises ItemChecked, which rebuilds the text box.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Checked = True Then
                ListView1.SelectedItems(0).Checked = False
            Else
                ListView1.SelectedItems(0).Checked = True
            End If
        End If

Exit_Err_Handle:
        Exit Sub
Err_:
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo Err_

        Dim lngCount As Integer
        Dim strContent As String
        Dim i As Integer

        ' Rebuilds the text from all checked rows, overwriting anything typed. With rows A and C
        ' checked the loop gives ",A,C", and Mid from position 2 gives "A,C"; with none checked
        ' the box becomes empty.
        lngCount = ListView1.Items.Count
        If lngCount > 0 Then
            strContent = ""
            For i = 0 To lngCount - 1
                If ListView1.Items(i).Checked Then
                    strContent += "," & Trim(ListView1.Items(i).Text)
                End If
            Next i

            If strContent.Length > 0 Then strContent = Mid(strContent, 2)

            TextBoxX1.Text = strContent
        End If

Exit_Err_Handle:
        Exit Sub
Err_:
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_

        '获取文本域，长度判断
        Dim strContent As String

        ' Trimmed text shorter than 2 characters shows a 2-second toast with the prompt for the
        ' current kind and keeps the form open, leaving every output field unchanged.
        strContent = Trim(TextBoxX1.Text)
        If m_intTypeID = 1 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择催菜说明！", 2000, True)
                Exit Sub
            End If
        ElseIf m_intTypeID = 2 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择免单原因！", 2000, True)
                Exit Sub
            End If
        ElseIf m_intTypeID = 3 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择点单说明！", 2000, True)
                Exit Sub
            End If
        Else
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择整桌说明！", 2000, True)
                Exit Sub
            End If
        End If

        If CheckBoxX1.Checked = True Then
            m_blnAddItemFlag = True
        Else
            m_blnAddItemFlag = False
        End If

        ' The caller reads m_strRemarks, m_blnAddItemFlag and m_blnUpdateFlag after Close returns.
        m_strRemarks = strContent

        '返回更新标志
        m_blnUpdateFlag = True

        '调用父窗口的刷新
        Me.Close()
Exit_Err_Handle:
        Exit Sub
Err_:
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub

    ''' <summary>
    ''' Same validation and outputs as Button1, but it also sets m_blnToAllItem. The button is
    ''' visible and enabled only for type 3.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_

        '获取文本域，长度判断
        Dim strContent As String

        strContent = Trim(TextBoxX1.Text)
        If m_intTypeID = 1 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择催菜说明！", 2000, True)
                Exit Sub
            End If
        ElseIf m_intTypeID = 2 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择免单原因！", 2000, True)
                Exit Sub
            End If
        ElseIf m_intTypeID = 3 Then
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择点单说明！", 2000, True)
                Exit Sub
            End If
        Else
            If strContent.Length < 2 Then
                ShowTostMessage(Me, "请输入或选择整桌说明！", 2000, True)
                Exit Sub
            End If
        End If

        If CheckBoxX1.Checked = True Then
            m_blnAddItemFlag = True
        Else
            m_blnAddItemFlag = False
        End If

        '设置应用所有的标记
        m_blnToAllItem = True
        m_strRemarks = strContent

        '返回更新标志
        m_blnUpdateFlag = True

        '调用父窗口的刷新
        Me.Close()
Exit_Err_Handle:
        Exit Sub
Err_:
        Err.Clear()
        Resume Exit_Err_Handle
    End Sub
End Class
