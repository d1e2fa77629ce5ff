''' <summary>
''' Shows the program's version number against the one set in the database
''' (VIP_Config.DepartAppVerNo) and lets an administrator set the database one. The caller opens it
''' only for users with the men_bar1111 right.
''' </summary>
Public Class frmSysVerNo
    ''' <summary>
    ''' Database value read at load, kept only so the save can log the change as old-&gt;new; it
    ''' stays 0 when the VIP_Config row is missing or DepartAppVerNo is NULL.
    ''' </summary>
    Private m_lngOldVerNo As Long

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmSysVerNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 follows the button's enabled state, so the shortcut cannot save when load found
            ' no row to update.
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSysVerNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to L0 and is cleared silently; an error before the row is read leaves
        ' Button1 disabled and Timer1 off.
        On Error GoTo L0
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim(main_ParamList.m_lngVIPAppVerListNo.ToString)
        Me.TextBoxX1.Text = ""
        m_lngOldVerNo = 0
        ' Without the VIP_Config row there is nothing to set.
        Me.Button1.Enabled = False
        sqlstr = "SELECT DepartAppVerNo FROM VIP_Config WHERE ListNo=1"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("DepartAppVerNo")) Then m_lngOldVerNo = mds.Tables(0).Rows(0)("DepartAppVerNo")
                Me.Button1.Enabled = True
            End If
            mds.Clear()
        End If
        ' The box starts with the database number, or "0" when there was none.
        Me.TextBoxX1.Text = Trim(m_lngOldVerNo.ToString)
        ' Timer1 fires once, after the form is shown, to select and focus the box.
        Timer1.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Copies the program's own number into the box so it can be saved as the database number.
        Me.TextBoxX1.Text = Trim(main_ParamList.m_lngVIPAppVerListNo.ToString)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim lngVerNo As Long
        ' IsNumeric alone also lets through text like "-3"; the positive check below rejects zero
        ' and negatives.
        If Not IsNumeric(Trim(Me.TextBoxX1.Text)) Then
            ShowTostMessage(Me, "请输入正确的版本号！", 1000, True)
            Exit Sub
        End If
        lngVerNo = main_ParamList.StringToLong(Me.TextBoxX1.Text)
        If lngVerNo <= 0 Then
            ShowTostMessage(Me, "请输入正确的版本号！", 1000, True)
            Exit Sub
        End If
        sqlstr = "UPDATE VIP_Config SET DepartAppVerNo=@p0 WHERE ListNo=1"
        ' lngVerNo is bound to @p0; only a successful update changes the in-memory new number,
        ' logs the change (e.g. old 5, new 6 gives "5->6") and closes the form.
        If RunCommSql(sqlstr, True, False, False, lngVerNo) Then
            main_ParamList.m_lngVIPAppNewVerListNo = lngVerNo
            WriteUsedInform("设置系统版本号:" & Trim(m_lngOldVerNo.ToString) & "->" & Trim(lngVerNo.ToString))
            Me.Close()
        Else
            ShowTostMessage(Me, "保存数据失败！", 1000, True)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the box submits like the save button.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.SelectAll()
        Me.TextBoxX1.Focus()
    End Sub
End Class
