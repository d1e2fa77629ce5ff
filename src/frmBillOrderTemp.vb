' Collects one item entry through a modal form: a type picked from a type-selection dialog, a
' name, spell text derived from the name, a unit, a price, a count and remarks. Load clears the
' inputs, fills the unit list from TR_Basic_Item and starts a one-shot timer that sets the first
' focus. Enter moves focus from field to field, F1 confirms and Esc closes. On confirm the inputs
' are checked, copied into the public fields and m_blnUpdateFlag is set before the form closes, so
' confirm can be told apart from cancel.
Imports TDepartPos.mdlPublic
Imports TDepartPos.mdlDataBase
Public Class frmBillOrderTemp
    ''' <summary>
    ''' False from Load onward and set True only after Button1 passes every check; closing by
    ''' Button2, Esc or the window leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strItemName As String
    Public m_strItemUnite As String
    ''' <summary>
    ''' Count and price come from StringToDouble; when the flag is True the count is non-zero, but
    ''' the price may still be zero.
    ''' </summary>
    Public m_fltItemCount As Double
    Public m_fltItemPrice As Double
    Public m_strItemType As String
    ''' <summary>
    ''' Holds the type id taken from TextBox3.Tag, while m_strItemType holds the shown type name
    ''' from TextBox3.Text.
    ''' </summary>
    Public m_strTypeListNo As String
    Public m_strItemSpell As String
    Public m_strRemarks As String
    ''' <summary>
    ''' Stays True until the end of Load, so the TextChanged events raised while Load clears the
    ''' text boxes do not compute spell text.
    ''' </summary>
    Private m_blnFristRef As Boolean = True

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandler
        ' The button disables itself to block a second run from a double click or F1, so every
        ' early exit below must enable it again.
        If (Button1.Enabled = False) Then Exit Sub
        Button1.Enabled = False
        '------------------------------------------------------
        Dim strItemType As String
        strItemType = Trim(TextBox3.Tag)
        ' A blank Tag becomes "0", so both blank and "0" mean no type chosen; the type picker is
        ' then opened straight away.
        If (strItemType = "") Then strItemType = "0"
        If (strItemType = "0") Then
            Call ShowTostMessage(Me, "请选择项目类型！", 1000, True)
            Button1.Enabled = True
            If (Button3.Enabled = True) Then Call Button3_Click(sender, e)
            Exit Sub
        End If
        '----------------------------------------------
        If (Len(Trim(TextBox1.Text)) < 1) Then
            Call ShowTostMessage(Me, "请输入项目名称！", 1000, True)
            Button1.Enabled = True
            If (TextBox1.Enabled = True) Then TextBox1.Focus()
            Exit Sub
        End If
        '----------------------------------------------
        If (main_ParamList.StringToDouble(TextBox5.Text) = 0) Then
            Call ShowTostMessage(Me, "请输入项目数量！", 1000, True)
            Button1.Enabled = True
            If (TextBox5.Enabled = True) Then TextBox5.Focus()
            Exit Sub
        End If
        '------------------------------------------------------
        m_strItemName = Trim(TextBox1.Text)
        m_strItemSpell = Trim(TextBox2.Text)
        m_strItemType = Trim(TextBox3.Text)
        m_strTypeListNo = Trim(TextBox3.Tag)
        m_fltItemPrice = main_ParamList.StringToDouble(TextBox4.Text)
        m_fltItemCount = main_ParamList.StringToDouble(TextBox5.Text)
        m_strItemUnite = Trim(ComboBoxEx2.Text)
        m_strRemarks = Trim(TextBox6.Text)
        ' The flag is set before Close so that it is already True by the time the form closes.
        m_blnUpdateFlag = True
        Me.Close()
        '-------------------------------------------------------
        Exit Sub
ErrorHandler:
        ' Any runtime error is cleared without a message and the button is enabled again so the
        ' user can retry.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmBillOrderTemp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.F1) Then
            ' Keys go through the same Enabled checks as the buttons, so a disabled button cannot
            ' be fired from the keyboard.
            If (Button1.Enabled = True) Then Call Button1_Click(sender, e)
        End If
        If (e.KeyCode = Keys.Escape) Then
            If (Button2.Enabled = True) Then Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBillOrderTemp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        '------------------------------------------------------------------------
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox3.Tag = ""
        TextBox4.Text = ""
        ' A default count of 1 lets the count check pass without typing.
        TextBox5.Text = "1"
        TextBox6.Text = ""
        Call IntBasciInform()
        ' Focus is set from the timer, after loading has finished, rather than here.
        Timer1.Enabled = True
        '--------------------
        m_blnUpdateFlag = False
        m_blnFristRef = False
        '-------------------------------------------------------------------------
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub IntBasciInform()
        On Error GoTo ErrorHandler
        ComboBoxEx2.Items.Clear()
        ' The blank first entry lets the unit be left empty.
        ComboBoxEx2.Items.Add("")
        '---------------------------------------------------
        Dim intindex As Long
        '--------------------------------------------------------------------------
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='项目单位' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    For intindex = 0 To mds.Tables(0).Rows.Count - 1
                        '------------------------------------------------------------------------
                        If Not (IsDBNull(mds.Tables(0).Rows(intindex).Item("Item_Name"))) Then
                            ComboBoxEx2.Items.Add(Trim(mds.Tables(0).Rows(intindex).Item("Item_Name")))
                        End If
                        '------------------------------------------------------------------------
                    Next intindex
                End If
            End If
            mds.Clear()
        End If
        '--------------------------------------------------------------------------
        ComboBoxEx2.Text = "份"
        '--------------------------
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter chain: TextBox1, ComboBoxEx2, TextBox4, TextBox5, TextBox6; TextBox2 and TextBox3
        ' are skipped, as the type comes from the picker.
        If (e.KeyCode = Keys.Enter) Then
            If (ComboBoxEx2.Enabled = True) Then ComboBoxEx2.Focus()
        End If
    End Sub
    Private Sub ComboBoxEx2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxEx2.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (TextBox4.Enabled = True) Then TextBox4.Focus()
        End If
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (TextBox5.Enabled = True) Then TextBox5.Focus()
        End If
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (TextBox6.Enabled = True) Then TextBox6.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turned off first so the focus is set only once.
        Timer1.Enabled = False
        If (TextBox1.Enabled = True) Then
            TextBox1.Focus()
            Exit Sub
        End If
        '----------------------------------------------------
        If (TextBox4.Enabled = True) Then TextBox4.Focus()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo ErrorHandler
        '----------------------------------------------------------
        If (m_blnFristRef = True) Then Exit Sub
        ' Clearing the name also clears the spell text.
        If (Len(Trim(TextBox1.Text)) < 1) Then
            TextBox2.Text = ""
            Exit Sub
        End If
        '---------------------------------------------------------
        Dim strItemName As String
        Dim strItemSM As String
        '------------------------------
        strItemName = Trim(TextBox1.Text)
        ' The spell text is rebuilt on every name change, which overwrites any manual edit made in
        ' TextBox2.
        strItemSM = mdlChartSet.mHZtoSM.HZtoSMEx(strItemName)
        '-----------------------------------------------------------
        TextBox2.Text = strItemSM
        '-------------------------------------
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrorHandler
        Dim objTree As frmItemTypeSelList = New frmItemTypeSelList
        ' Opened with m_strPListNo "0" and m_intDoWithType 1; the result is used only when
        ' confirmed with a non-empty id, otherwise the earlier type is kept.
        objTree.m_strPListNo = "0"
        objTree.m_intDoWithType = 1
        objTree.ShowDialog()
        If objTree.m_blnUpdateFlag = True Then
            Dim strValue As String
            Dim strSelTypeName As String
            strValue = Trim(objTree.m_strSelTypeListNo)
            strSelTypeName = Trim(objTree.m_strSelTypeName)
            If (strValue.Length > 0) Then
                TextBox3.Text = strSelTypeName
                TextBox3.Tag = strValue
            End If
        End If
        ' Disposed only after its result fields have been read.
        objTree.Dispose()
        objTree = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonM6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM6.Click
        On Error GoTo ErrorHandler
        Dim objMsg As frmSendPrintMsg = New frmSendPrintMsg
        objMsg.m_intTypeID = 3
        objMsg.ShowDialog()
        If objMsg.m_blnUpdateFlag = True Then
            ' When confirmed, the remarks are replaced entirely by the dialog's text.
            TextBox6.Text = objMsg.m_strRemarks
        End If
        '----------------------------------------------------------------------------
        objMsg.Dispose()
        objMsg = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
