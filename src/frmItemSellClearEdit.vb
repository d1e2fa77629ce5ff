Imports System.Windows.Forms
Public Class frmItemSellClearEdit
    ''' <summary>
    ''' Set True by Button1_Click once the count is stored, so a caller can tell confirm from cancel
    ''' after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_fltItemCount As Double
    Private Sub frmItemSellClearEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled Then
                ' F1 confirms only while Button1 is enabled, as a mouse click would.
                Button1_Click(sender, e)
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmItemSellClearEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo fError
        Me.TextBoxX1.Text = ""
        ' Focus and the default text are applied on the first tick rather than here, after Load
        ' has finished.
        Me.Timer1.Enabled = True
        Exit Sub
fError:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo fError
        ' If the conversion raises an error, control jumps to fError, so the flag stays unset and
        ' the form stays open.
        m_fltItemCount = main_ParamList.StringToDouble(TextBoxX1.Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
fError:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo fError
        ' Disabled first so this setup runs only once.
        Timer1.Enabled = False
        TextBoxX1.Focus()
        ' A count of 1 is pre-filled and selected, so typing replaces it.
        TextBoxX1.Text = "1"
        TextBoxX1.SelectAll()
        Exit Sub
fError:
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        On Error GoTo fError
        If e.KeyCode = Keys.Enter Then
            ' Enter confirms without the Button1 enabled check that F1 uses.
            Button1_Click(sender, e)
        End If
        Exit Sub
fError:
        Err.Clear()
    End Sub
End Class
