''' <summary>
''' Shows a member card (holder, type, balance, points) and confirms it for a payment of
''' m_fltDefScoreVal. It posts nothing itself: the caller settles with the returned card number.
''' In payment mode (m_blnOnlyPayFor) the balance must cover the amount unless the card may go
''' below zero (VIP_HangFlag). With m_blnShowIntegDoFlag the "points only" button returns
''' m_blnIsIntegDowith = True, and the caller only links the card to the bill.
''' </summary>
Public Class frmVIPReadInform
    Public m_blnUpdateFlag As Boolean
    Public m_strVIPSubNo As String = ""
    Public m_strVIPSubName As String = ""
    Public m_fltDefScoreVal As Double
    Public m_blnOnlyPayFor As Boolean
    Public m_blnShowIntegDoFlag As Boolean
    Public m_blnIsIntegDowith As Boolean
    ' The card whose data is shown; "" when none is.
    Private m_strLoadSubNo As String = ""
    Private m_strLoadSubName As String = ""
    Private m_fltLiftSum As Double
    Private m_intHangFlag As Integer
    Private m_blnChainOK As Boolean

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmVIPReadInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPReadInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnUpdateFlag = False
        m_blnIsIntegDowith = False
        Me.ButtonX1.Visible = m_blnShowIntegDoFlag
        Me.LabelT5.Text = Trim(m_fltDefScoreVal.ToString)
        Me.TextBoxX1.Text = Trim(m_strVIPSubNo)
        LoadVIPInform(Trim(m_strVIPSubNo))
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the card into the labels. A card whose type is limited to other chains
    ''' (VIP_Type.Type_All = 0 and no VIP_Type_Chain row for this chain) is shown but cannot pay.
    ''' </summary>
    Private Function LoadVIPInform(ByVal p_strSubNo As String) As Boolean
        On Error GoTo L0
        Dim strType As String = ""
        Dim intTypeAll As Integer = 1
        LoadVIPInform = False
        m_strLoadSubNo = ""
        m_strLoadSubName = ""
        m_fltLiftSum = 0
        m_intHangFlag = 0
        m_blnChainOK = False
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT4.Text = ""
        If p_strSubNo.Length < 1 Then Exit Function
        sqlstr = "SELECT a.Sub_No,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.VIP_HangFlag,c.Type_All" & _
                 " FROM VIP_Item a INNER JOIN VIP_Main b ON a.VIP_No=b.VIP_No LEFT JOIN VIP_Type c ON c.Type_Name=b.VIP_Type" & _
                 " WHERE a.Sub_No=@p0"
        mds = GetDateSet(sqlstr, True, False, p_strSubNo)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    m_strLoadSubNo = Trim(.Item("Sub_No").ToString)
                    If Not IsDBNull(.Item("Sub_Name")) Then m_strLoadSubName = Trim(.Item("Sub_Name").ToString)
                    If Not IsDBNull(.Item("VIP_Type")) Then strType = Trim(.Item("VIP_Type").ToString)
                    If Not IsDBNull(.Item("VIP_LiftSum")) Then m_fltLiftSum = .Item("VIP_LiftSum")
                    If Not IsDBNull(.Item("VIP_IntegVal")) Then Me.LabelT4.Text = Trim(.Item("VIP_IntegVal").ToString) Else Me.LabelT4.Text = "0"
                    If Not IsDBNull(.Item("VIP_HangFlag")) Then m_intHangFlag = .Item("VIP_HangFlag")
                    ' A type missing from VIP_Type is not limited to any chain.
                    If Not IsDBNull(.Item("Type_All")) Then intTypeAll = .Item("Type_All")
                End With
            End If
            mds.Clear()
        End If
        If m_strLoadSubNo.Length < 1 Then
            ShowTostMessage(Me, "会员卡 " & p_strSubNo & " 不存在！", 1500, True)
            Exit Function
        End If
        m_blnChainOK = True
        If intTypeAll < 1 Then
            m_blnChainOK = False
            sqlstr = "SELECT Type_Name FROM VIP_Type_Chain WHERE Type_Name=@p0 AND Chain_No=@p1"
            mds = GetDateSet(sqlstr, True, False, strType, Trim(main_ParamList.m_strCurrentChainNo))
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then m_blnChainOK = True
                mds.Clear()
            End If
        End If
        Me.LabelT1.Text = m_strLoadSubName
        Me.LabelT2.Text = strType
        Me.LabelT3.Text = Trim(m_fltLiftSum.ToString)
        Return True
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' A card number changed in the box is read first, so the checks below always apply to the
    ''' card on screen.
    ''' </summary>
    Private Function CheckCardLoaded() As Boolean
        CheckCardLoaded = False
        If Trim(Me.TextBoxX1.Text) <> m_strLoadSubNo Or m_strLoadSubNo.Length < 1 Then
            If LoadVIPInform(Trim(Me.TextBoxX1.Text)) = False Then Exit Function
        End If
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        If CheckCardLoaded() = False Then Exit Sub
        If m_blnOnlyPayFor Then
            If m_blnChainOK = False Then
                ShowTostMessage(Me, "该会员卡类型不能在本店使用！", 1500, True)
                Exit Sub
            End If
            ' Same rule as frmReckon.GetVIPLeaveIsOK: a card with VIP_HangFlag > 0 may go below zero.
            If m_intHangFlag < 1 And m_fltLiftSum < m_fltDefScoreVal Then
                ShowTostMessage(Me, "对不起，会员卡余额不足！" & vbCrLf & vbCrLf & "当前余额：" & Trim(m_fltLiftSum.ToString), 2000, True)
                Exit Sub
            End If
        End If
        m_strVIPSubNo = m_strLoadSubNo
        m_strVIPSubName = m_strLoadSubName
        m_blnIsIntegDowith = False
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        If CheckCardLoaded() = False Then Exit Sub
        m_strVIPSubNo = m_strLoadSubNo
        m_strVIPSubName = m_strLoadSubName
        m_blnIsIntegDowith = True
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoadVIPInform(Trim(Me.TextBoxX1.Text))
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Button1.Focus()
    End Sub
End Class
