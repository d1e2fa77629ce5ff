''' <summary>
''' Reopens a settled bill (结账返单) with a reason. The caller has already refused a bill whose
''' table is in use or whose shift is handed over. A bill charged to a hotel room has the room
''' charge reversed first through frmRoomReckBack; the reopening itself is the procedure
''' TCP_ReckonBackDo (bill, table, reason, user), which refuses with an error when the bill may
''' not be reopened.
''' </summary>
Public Class frmReckonBackDo
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String = ""
    Public m_strTableNo As String = ""
    Public m_strRemarks As String = ""
    ' Payment type of a room charge, written by TCP_SaveReckonRoom.
    Private Const ROOM_PAY_TYPE As String = "客房签单"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmReckonBackDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmReckonBackDo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim(m_strOrderNo)
        Me.LabelT2.Text = Trim(m_strTableNo)
        Me.LabelT3.Text = Trim(m_strRemarks)
        Me.TextBoxX1.Text = ""
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the amount the bill charged to a room (0 when none) and, through
    ''' p_strConsumeListNo, the TR_Consume_List row of that charge ("0" when none is found).
    ''' </summary>
    Private Function GetRoomPayForVal(ByRef p_strConsumeListNo As String) As Double
        On Error GoTo L0
        Dim fltRoomVal As Double = 0
        p_strConsumeListNo = "0"
        GetRoomPayForVal = 0
        sqlstr = "SELECT SUM(PayForVal) AS SumPayVal FROM TCP_Bill_PayFor WHERE Bill_No=@p0 AND PayForType=@p1"
        mds = GetDateSet(sqlstr, True, False, Trim(m_strOrderNo), ROOM_PAY_TYPE)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then fltRoomVal = mds.Tables(0).Rows(0)("SumPayVal")
            End If
            mds.Clear()
        End If
        If fltRoomVal = 0 Then Return 0
        ' The latest charge row of the bill; a reversed charge has no positive row left.
        sqlstr = "SELECT ListNo FROM TR_Consume_List WHERE Bill_No=@p0 AND Item_Value>0 ORDER BY ListNo DESC"
        mds = GetDateSet(sqlstr, True, False, Trim(m_strOrderNo))
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                p_strConsumeListNo = Trim(mds.Tables(0).Rows(0)("ListNo").ToString)
            End If
            mds.Clear()
        End If
        Return fltRoomVal
L0:
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strReason As String = Trim(Me.TextBoxX1.Text)
        Dim strConsumeListNo As String = "0"
        Dim fltRoomVal As Double
        If strReason.Length < 1 Then
            ShowTostMessage(Me, "请输入返单原因！", 1000, True)
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        Me.Button1.Enabled = False
        fltRoomVal = GetRoomPayForVal(strConsumeListNo)
        If fltRoomVal <> 0 Then
            ' The room charge must be reversed before the bill can be reopened.
            Dim blnRoomBack As Boolean = False
            Dim objRoomBack As New frmRoomReckBack
            objRoomBack.m_strBillNo = Trim(m_strOrderNo)
            objRoomBack.m_strTableNo = Trim(m_strTableNo)
            objRoomBack.m_fltPayForVal = fltRoomVal
            objRoomBack.m_strSelCBListNo = strConsumeListNo
            objRoomBack.ShowDialog()
            blnRoomBack = objRoomBack.m_blnUpdateFlag
            objRoomBack.Dispose()
            objRoomBack = Nothing
            If blnRoomBack = False Then
                ShowTostMessage(Me, "客房签单未撤销，不能返单！", 1500, True)
                Me.Button1.Enabled = True
                Exit Sub
            End If
        End If
        sqlstr = "EXECUTE TCP_ReckonBackDo @p0,@p1,@p2,@p3"
        If RunCommSql(sqlstr, True, False, False, Trim(m_strOrderNo), Trim(m_strTableNo), strReason, Trim(main_ParamList.m_strUserName)) Then
            WriteUsedInform("返单:单号" & Trim(m_strOrderNo) & ",台号" & Trim(m_strTableNo) & ",原因:" & strReason)
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If
        Me.Button1.Enabled = True
        Exit Sub
L0:
        Me.Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
