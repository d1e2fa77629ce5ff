''' <summary>
''' Reads a member card number. Card readers type the number into the box like a keyboard and
''' end with Enter; the number can also be typed by hand. The caller sets m_strDefSubNo and reads
''' m_strSelSubNo when m_blnUpdateFlag is True.
''' </summary>
Public Class frmVIPReadCard
    Public m_blnUpdateFlag As Boolean
    Public m_strDefSubNo As String = ""
    Public m_strSelSubNo As String = ""

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmVIPReadCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPReadCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.TextBoxX1.Text = Trim(m_strDefSubNo)
        m_strSelSubNo = ""
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' A magnetic track arrives framed by its start and end sentinels, e.g. ";12345?"; they are
    ''' dropped so only the card number stays.
    ''' </summary>
    Private Function GetCardNo(ByVal p_strText As String) As String
        Dim strCardNo As String = Trim(p_strText)
        strCardNo = strCardNo.TrimStart(";"c, "%"c).TrimEnd("?"c)
        Return Trim(strCardNo)
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strSubNo As String = GetCardNo(Me.TextBoxX1.Text)
        If strSubNo.Length < 1 Then
            ShowTostMessage(Me, "请刷卡或输入会员卡号！", 1000, True)
            Exit Sub
        End If
        Dim blnFind As Boolean = False
        sqlstr = "SELECT Sub_No FROM VIP_Item WHERE Sub_No=@p0"
        mds = GetDateSet(sqlstr, True, False, strSubNo)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                blnFind = True
            End If
            mds.Clear()
        End If
        If blnFind = False Then
            ShowTostMessage(Me, "会员卡 " & strSubNo & " 不存在！", 1500, True)
            Me.TextBoxX1.SelectAll()
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        m_strSelSubNo = strSubNo
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.SelectAll()
        Me.TextBoxX1.Focus()
    End Sub
End Class
