''' <summary>
''' Changes the invoice amount (TCP_Bill_Inform.InvoiceVal) of a settled bill. The caller passes
''' the bill, table and current amount, and reads the new amount from m_fltBillVal when
''' m_blnUpdateFlag is True.
''' </summary>
Public Class frmReckonInvocieEdit
    ''' <summary>
    ''' Load resets this flag. It becomes True only after the UPDATE succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strBillNo As String = ""
    Public m_strTableNo As String = ""
    ''' <summary>
    ''' This is the current amount passed in, shown in LabelT3 and as the editable default. On
    ''' success it is overwritten with the new rounded amount, after the log line has recorded the
    ''' old one.
    ''' </summary>
    Public m_fltBillVal As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmReckonInvocieEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmReckonInvocieEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim(m_strBillNo)
        Me.LabelT2.Text = Trim(m_strTableNo)
        Me.LabelT3.Text = Trim(m_fltBillVal.ToString)
        Me.TextBoxX1.Text = Trim(m_fltBillVal.ToString)
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim fltNewVal As Double
        If Not IsNumeric(Trim(Me.TextBoxX1.Text)) Then
            ShowTostMessage(Me, "请输入正确的开票金额！", 1000, True)
            Exit Sub
        End If
        ' The amount is rounded before the negative check. For example, 12.3456 becomes 12.35, and
        ' -0.001 rounds to zero and is accepted.
        fltNewVal = Math.Round(main_ParamList.StringToDouble(Me.TextBoxX1.Text), 2)
        If fltNewVal < 0 Then
            ShowTostMessage(Me, "开票金额不能小于0！", 1000, True)
            Exit Sub
        End If
        sqlstr = "UPDATE TCP_Bill_Inform SET InvoiceVal=@p0 WHERE Bill_No=@p1"
        ' The update is keyed by bill number only. The table number appears only in the log.
        If RunCommSql(sqlstr, True, False, False, fltNewVal, Trim(m_strBillNo)) Then
            WriteUsedInform("修改开票金额:单号" & Trim(m_strBillNo) & ",台号" & Trim(m_strTableNo) & "," & Trim(m_fltBillVal.ToString) & "->" & Trim(fltNewVal.ToString))
            m_fltBillVal = fltNewVal
            m_blnUpdateFlag = True
            Me.Close()
        Else
            ShowTostMessage(Me, "保存数据失败！", 1000, True)
        End If
        Exit Sub
' Errors are cleared silently, leaving the form open and the flag False.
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
        ' The whole amount is selected, so typing replaces it rather than appending.
        Me.TextBoxX1.SelectAll()
        Me.TextBoxX1.Focus()
    End Sub
End Class
