''' <summary>
''' Checks that the agreement customer picked in frmCustomSelList may take this charge: the
''' customer must be allowed to charge, the charge must stay within the credit limit, and the
''' customer's password must be given when one is set. It writes nothing; the caller posts the
''' charge and adds m_strSelNewReckText (the signer) to the payment remarks.
''' </summary>
Public Class frmCustomPswdCheck
    Public m_blnUpdateFlag As Boolean
    Public m_fltDoWithValue As Double
    Public m_blnSelCanHangFlag As Boolean
    Public m_fltSelLimitValue As Double
    Public m_fltSelSumHangVal As Double
    Public m_fltSelSumScoreVal As Double
    Public m_strSelCustomNo As String = ""
    Public m_strSelCustomName As String = ""
    Public m_strSelCustomPswd As String = ""
    Public m_strSelCustomType As String = ""
    Public m_strSelRemarks As String = ""
    Public m_strSelNewReckText As String = ""

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmCustomPswdCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmCustomPswdCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim(m_strSelCustomNo) & "|" & Trim(m_strSelCustomName)
        Me.LabelT2.Text = Trim(m_strSelCustomType)
        ' A limit of 0 means no limit.
        If m_fltSelLimitValue > 0 Then
            Me.LabelT3.Text = Trim(m_fltSelLimitValue.ToString)
        Else
            Me.LabelT3.Text = "不限"
        End If
        Me.LabelT4.Text = Trim(m_fltSelSumHangVal.ToString)
        Me.LabelT5.Text = Trim(m_fltDoWithValue.ToString)
        Me.TextBoxX1.Text = ""
        Me.TextBoxX2.Text = ""
        ' Without a password on the customer the box has nothing to check.
        Me.TextBoxX1.Enabled = (Trim(m_strSelCustomPswd).Length > 0)
        m_strSelNewReckText = ""
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        If m_blnSelCanHangFlag = False Then
            ShowTostMessage(Me, "该单位不允许挂账！", 1500, True)
            Exit Sub
        End If
        ' Example: limit 1000, already charged 900, this charge 150 gives 1050 and is refused.
        If m_fltSelLimitValue > 0 And Math.Round(m_fltSelSumHangVal + m_fltDoWithValue, 2) > m_fltSelLimitValue Then
            ShowTostMessage(Me, "超出挂账限额！" & vbCrLf & vbCrLf & "可挂账金额：" & Trim(Math.Round(m_fltSelLimitValue - m_fltSelSumHangVal, 2).ToString), 2000, True)
            Exit Sub
        End If
        If Trim(m_strSelCustomPswd).Length > 0 Then
            If Me.TextBoxX1.Text <> Trim(m_strSelCustomPswd) Then
                ShowTostMessage(Me, "密码错误！", 1000, True)
                Me.TextBoxX1.SelectAll()
                Me.TextBoxX1.Focus()
                Exit Sub
            End If
        End If
        If Trim(Me.TextBoxX2.Text).Length > 0 Then
            m_strSelNewReckText = "签单人:" & Trim(Me.TextBoxX2.Text)
        Else
            m_strSelNewReckText = ""
        End If
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If Me.TextBoxX1.Enabled Then
            Me.TextBoxX1.Focus()
        Else
            Me.TextBoxX2.Focus()
        End If
    End Sub
End Class
