''' <summary>
''' Reads a room number for frmRoomWrite. A door-lock card reader types the room number into the
''' box like a keyboard and ends with Enter; the number can also be typed by hand.
''' </summary>
Public Class frmRoomReader
    ''' <summary>
    ''' Set True only by Button1_Click, once a non-blank room number has been stored in m_strRoomNo;
    ''' on Escape or Button2 it stays False, so the caller can tell a confirmed read from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strRoomNo As String = ""

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRoomReader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.TextBoxX1.Text = ""
        m_strRoomNo = ""
        m_blnUpdateFlag = False
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Input that is blank or only spaces keeps the form open with nothing stored.
        If Trim(Me.TextBoxX1.Text).Length < 1 Then
            ShowTostMessage(Me, "请刷房卡或输入房号！", 1000, True)
            Exit Sub
        End If
        m_strRoomNo = Trim(Me.TextBoxX1.Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to the box one tick after Load, once the form is on screen, so a card swipe lands
    ''' there; the timer turns itself off, so this happens once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.TextBoxX1.Focus()
    End Sub
End Class
