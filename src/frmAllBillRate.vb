''' <summary>
''' A numeric keypad dialog that shows an amount due and collects a replacement amount, entered
''' through on-screen buttons or the keyboard. The caller sets m_fltPayForVal before showing the
''' form, and Load displays it and clears m_blnUpdateFlag. Confirming with Button1 or F1 parses the
''' entry into m_fltPayForVal, sets the flag and closes. Cancelling with Button2 or Escape closes
''' with the flag still False. Each handler clears and discards any runtime error.
''' </summary>
Public Class frmAllBillRate
    ''' <summary>
    ''' Callers check this after the form closes to know whether m_fltPayForVal now holds an entered
    ''' amount.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Serves as both input, the amount due shown on load, and output, the parsed entry after a
    ''' confirm.
    ''' </summary>
    Public m_fltPayForVal As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmAllBillRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHand
        If (e.KeyCode = Keys.Escape) Then
            Call Button2_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F1 AndAlso Button1.Enabled = True) Then
            ' F1 confirms only while Button1 is enabled.
            Call Button1_Click(sender, e)
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmAllBillRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelT1.Text = "应收金额：" + Trim(m_fltPayForVal.ToString)
        TextBoxR.Text = ""
        m_blnUpdateFlag = False
        ' Focus is deferred to one Timer1 tick, which disables itself first so it runs only once.
        Timer1.Enabled = True
    End Sub

    Private Sub ButC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B0.Click, B1.Click, B2.Click, B3.Click, B4.Click, B5.Click, B6.Click, B7.Click, B8.Click, B9.Click, BS.Click, BP.Click, BC.Click
        On Error GoTo ErrorHand
        Dim ButS As DevComponents.DotNetBar.ButtonX = sender
        ' Dispatch depends on the upper-cased control name, so renaming a button breaks its key.
        Dim StrTemp As String = UCase(ButS.Name)
        Select Case StrTemp
            Case "B0"
                TextBoxR.Text = TextBoxR.Text & "0"
            Case "B1"
                TextBoxR.Text = TextBoxR.Text & "1"
            Case "B2"
                TextBoxR.Text = TextBoxR.Text & "2"
            Case "B3"
                TextBoxR.Text = TextBoxR.Text & "3"
            Case "B4"
                TextBoxR.Text = TextBoxR.Text & "4"
            Case "B5"
                TextBoxR.Text = TextBoxR.Text & "5"
            Case "B6"
                TextBoxR.Text = TextBoxR.Text & "6"
            Case "B7"
                TextBoxR.Text = TextBoxR.Text & "7"
            Case "B8"
                TextBoxR.Text = TextBoxR.Text & "8"
            Case "B9"
                TextBoxR.Text = TextBoxR.Text & "9"
            Case "BP"
                TextBoxR.Text = TextBoxR.Text & "."
            Case "BC"
                TextBoxR.Text = ""
            Case "BS"
                If TextBoxR.Text.Length > 0 Then
                    ' Mid is 1-based, so "12.5" becomes "12.".
                    TextBoxR.Text = Mid(TextBoxR.Text, 1, TextBoxR.Text.Length - 1)
                Else
                    TextBoxR.Text = ""
                End If
        End Select
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHand
        ' Blank or whitespace-only input shows a toast and keeps the form open.
        If Trim(TextBoxR.Text).Length < 1 Then
            ShowTostMessage(Me, "请输入实收金额！", 1200, True)
            TextBoxR.Focus()
            Exit Sub
        End If
        ' If parsing raises an error, control jumps to ErrorHand before the flag is set, so the
        ' form stays open.
        m_fltPayForVal = main_ParamList.StringToDouble(TextBoxR.Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHand
        Timer1.Enabled = False
        TextBoxR.SelectionStart = 0
        ' Selecting all the text lets keyboard typing replace the whole entry.
        TextBoxR.SelectionLength = TextBoxR.Text.Length
        TextBoxR.Focus()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
