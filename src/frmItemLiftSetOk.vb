''' <summary>
''' Dialog that asks for a quantity, rounds it to one decimal place and, on confirmation, stores it
''' in public fields for the caller to read once the form closes. Callers should check
''' m_blnUpdateFlag before trusting m_fltNewItemCount, because closing any other way leaves the flag
''' unset.
''' </summary>
Public Class frmItemLiftSetOk
    Public m_blnUpdateFlag As Boolean
    Public m_fltNewItemCount As Double

    Private Sub frmTableEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        Else
            If e.KeyCode = Windows.Forms.Keys.Escape Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBillSetRate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_frmBillSetRate_Load

        ' Reset on load so a cancelled dialog reports zero.
        m_fltNewItemCount = 0
        TextBoxX1.Text = ""

        TextBoxX1.Focus()

        Exit Sub

Err_frmBillSetRate_Load:
        Err.Clear()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltValue As Double

        On Error GoTo Err_Button1_Click

        ' For example, "2.36" becomes 2.4, while "0.04" rounds to 0 and is rejected below.
        fltValue = Math.Round(main_ParamList.StringToDouble(TextBoxX1.Text), 1)
        If fltValue <= 0 Then
            Call ShowTostMessage(Me, "请输入称重数量！", 1500, True)
            TextBoxX1.Focus()
            Exit Sub
        End If

        m_fltNewItemCount = fltValue
        m_blnUpdateFlag = True

        Me.Close()

        Exit Sub

Err_Button1_Click:
        Err.Clear()
    End Sub

End Class
