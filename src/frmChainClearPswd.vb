''' <summary>
''' Asks the signed-in user for their password before frmConfig wipes the department's business
''' data. The password is checked against User_QuanXian.Use_Pswd, which holds CipherString of it.
''' m_blnUpdateFlag is True only when it matched.
''' </summary>
Public Class frmChainClearPswd
    ''' <summary>
    ''' Load resets this to False, so the caller sees True only after a matching password closes the
    ''' form.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmChainClearPswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainClearPswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim(main_ParamList.m_strUserName)
        Me.TextBoxX1.Text = ""
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        ' blnFind tells a missing user row apart from a stored empty password, and both cases go
        ' through the same failure branch.
        Dim blnFind As Boolean = False
        Dim strPswd As String = ""
        sqlstr = "SELECT Use_Pswd FROM User_QuanXian WHERE Use_No=@p0"
        mds = GetDateSet(sqlstr, True, False, Trim(main_ParamList.m_strUserNo))
        ' If the query returns Nothing, the click does nothing and shows no message.
        If mds Is Nothing Then Exit Sub
        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            blnFind = True
            If Not IsDBNull(mds.Tables(0).Rows(0)("Use_Pswd")) Then strPswd = Trim(mds.Tables(0).Rows(0)("Use_Pswd").ToString)
        End If
        mds.Clear()
        ' The typed text is ciphered without trimming, while the stored value is trimmed, so
        ' leading or trailing spaces in the input cause a mismatch.
        If blnFind = False Or CipherString(Me.TextBoxX1.Text) <> strPswd Then
            ShowTostMessage(Me, "密码错误！", 1000, True)
            ' Selecting the text lets the user type the retry over it.
            Me.TextBoxX1.SelectAll()
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the password box submits, just as F1 does.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' One tick puts focus in the password box after the form shows, then the timer stays off.
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
