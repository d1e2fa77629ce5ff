''' <summary>
''' A dialog for editing one bill item's price and count. Before showing it, the caller sets the
''' public fields. Load copies those fields into labels and text boxes, and the price box is
''' editable only when m_blnCanPrice is True. Confirming parses both boxes back into m_fltItemPrice
''' and m_fltItemCount and sets m_blnUpdateFlag. Cancelling leaves the flag False.
''' </summary>
Public Class frmBillItemEdit
    ''' <summary>
    ''' Load resets this to False, and only a confirm that parses both boxes sets it True. Closing
    ''' by Escape or Button2 leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strItemNo As String
    Public m_strItemName As String
    Public m_strItemUnite As String
    Public m_fltItemCount As Double
    Public m_fltItemPrice As Double
    Public m_blnCanPrice As Boolean

    Private Sub Button2_Click(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmBillItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 confirms and Escape cancels, each only while its button is enabled.
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBillItemEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR
        Me.LabelT1.Text = Trim$(m_strItemNo)
        Me.LabelT2.Text = Trim$(m_strItemName)
        Me.LabelT3.Text = Trim$(m_strItemUnite)
        Me.TextBox1.Text = Trim$(Me.m_fltItemPrice.ToString)
        Me.TextBox2.Text = Trim$(Me.m_fltItemCount.ToString)
        If Me.m_blnCanPrice = True Then
            Me.TextBox1.Enabled = True
        Else
            Me.TextBox1.Enabled = False
        End If
        ' Timer1_Tick sets the first focus later and disables the timer, so it runs only once.
        Me.Timer1.Enabled = True
        m_blnUpdateFlag = False
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo PROC_ERR
        If Me.Button1.Enabled = False Then Exit Sub
        ' Disabling first ignores a repeated confirm. On a parse error the form stays open with
        ' the button re-enabled, and a price parsed before a failing count is kept.
        Me.Button1.Enabled = False
        Me.m_fltItemPrice = main_ParamList.StringToDouble(Me.TextBox1.Text)
        Me.m_fltItemCount = main_ParamList.StringToDouble(Me.TextBox2.Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
PROC_ERR:
        Me.Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the price box moves to the count box, and Enter in the count box confirms.
        If e.KeyCode = Keys.Enter Then
            If Me.TextBox2.Enabled = True Then
                Me.TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        If Me.TextBox1.Enabled = True Then
            Me.TextBox1.Focus()
        ElseIf Me.TextBox2.Enabled = True Then
            Me.TextBox2.Focus()
        End If
    End Sub
End Class
