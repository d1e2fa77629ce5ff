''' <summary>
''' Dialog for editing a single positive rate for a VIP type and item type. The caller sets the
''' three public values, and Load copies them into read-out boxes and clears m_blnUpdateFlag.
''' Confirming through Button1, F1 or Enter in the rate box parses TextBoxX3, stores it in
''' m_fltRateValue and sets the flag before closing. Escape or Button2 closes with the flag left
''' False.
''' </summary>
Public Class frmVIPTypeRateEdit
    '是否更新操作标志
    Public m_blnUpdateFlag As Boolean
    '现金赠送金额或者折扣率

    Public m_fltRateValue As Double
    Public m_strVIPTypeName As String
    Public m_strItemType As String

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        On Error GoTo Err_trap
        ' Disabling the timer first makes it fire only once, so focus moves to the rate box after
        ' Load has returned.
        Timer1.Enabled = False
        If (Me.TextBoxX3.Enabled) Then
            Me.TextBoxX3.Focus()
        End If
        Exit Sub
Err_trap:
        Err.Clear()
    End Sub

    Private Sub frmVIPTypeRateEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key code 112 is F1.
        If e.KeyCode = 112 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmVIPTypeRateEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_trap
        Me.TextBoxX1.Text = Trim(m_strItemType)
        Me.TextBoxX2.Text = Trim(m_strVIPTypeName)
        Me.TextBoxX3.Text = Trim(m_fltRateValue.ToString)
        ' Starts False, so the caller sees no change unless a valid value is confirmed.
        m_blnUpdateFlag = False
        Me.Timer1.Enabled = True
        Exit Sub
Err_trap:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_trap
        Dim v_fltItemValue As Double
        v_fltItemValue = main_ParamList.StringToDouble(Me.TextBoxX3.Text)
        ' Input such as "0" or "-5" is rejected, and the form stays open.
        If v_fltItemValue <= 0 Then
            ShowTostMessage(Me, "折扣率必须大于零！", 1000, True)
            Exit Sub
        End If
        m_fltRateValue = v_fltItemValue
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err_trap:
        Err.Clear()
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        On Error GoTo Err_trap
        ' Key code 13 is Enter.
        If e.KeyCode = 13 Then
            Call Button1_Click(sender, e)
        End If
        Exit Sub
Err_trap:
        Err.Clear()
    End Sub
End Class
