''' <summary>
''' Edits price, quantity and remarks of a dish pre-ordered on a booking. No database work: the
''' caller saves TCP_Book_Item when m_blnUpdateFlag is True.
''' </summary>
Public Class frmBookItemEdit
    ''' <summary>
    ''' Load sets this False and only Button1 sets it True, so closing by Esc or Button2 leaves it
    ''' False and the m_ fields keep the values the caller passed in.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strItemNo As String = ""
    Public m_strItemName As String = ""
    Public m_strItemUnite As String = ""
    Public m_fltItemPrice As Double
    Public m_fltItemCount As Double
    Public m_strRemarks As String = ""

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmBookItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Esc closes whether or not Button2 is enabled, while F1 saves only while Button1 is
            ' enabled.
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBookItemEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = Trim$(m_strItemNo)
        Me.LabelT2.Text = Trim$(m_strItemName)
        Me.LabelT3.Text = Trim$(m_strItemUnite)
        ' The numbers are shown with plain ToString, and Button1 reads them back through
        ' StringToDouble.
        Me.TextBox1.Text = Trim$(Me.m_fltItemPrice.ToString)
        Me.TextBox2.Text = Trim$(Me.m_fltItemCount.ToString)
        Me.TextBox3.Text = Trim$(m_strRemarks)
        m_blnUpdateFlag = False
        ' Timer1 moves focus once the form is shown, and its first tick turns it off again.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An error here is cleared without a message, so the form stays open and the flag stays
        ' False; the price may already have been overwritten if the count conversion failed.
        On Error GoTo PROC_ERR
        Me.m_fltItemPrice = main_ParamList.StringToDouble(Me.TextBox1.Text)
        Me.m_fltItemCount = main_ParamList.StringToDouble(Me.TextBox2.Text)
        Me.m_strRemarks = Trim(Me.TextBox3.Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter moves focus from price to quantity to remarks; the remarks box has no Enter
        ' handler.
        If e.KeyCode = Keys.Enter Then
            Me.TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.TextBox3.Focus()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        ' The quantity text is selected first, so typing replaces the current count.
        Me.TextBox2.SelectAll()
        Me.TextBox2.Focus()
    End Sub
End Class
