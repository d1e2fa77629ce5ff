''' <summary>
''' A composite control that shows a four-digit number in Label1 to Label4 and a caption in Label5,
''' and re-raises clicks, double-clicks and mouse-downs from itself and its five labels as its own
''' events. Each re-raised event passes the control as sender. A mouse-down also gives the control
''' focus, and the focus handlers keep a flag so that Focus is called only while the control lacks
''' it.
''' </summary>
Public Class ButtomMA
    '事件处理函数
    Public Event MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event MyMouseDown(ByVal sender As System.Object, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Event MyDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' GotFocus sets this flag and LostFocus clears it. The mouse-down handler reads it to decide
    ''' whether to call Focus.
    ''' </summary>
    Dim m_blnIsFocused As Boolean = False       '是否得到焦点

    Private Sub RateItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
    End Sub

    Private Sub RateItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
    End Sub

    '单击事件
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click, Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click
        ' Me is passed instead of sender, so a click on any of the five labels reaches subscribers
        ' as a click on the whole control.
        RaiseEvent MyClick(Me, e)
    End Sub

    '双击事件
    Private Sub Label1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, Label1.DoubleClick, Label2.DoubleClick, Label3.DoubleClick, Label4.DoubleClick, Label5.DoubleClick
        RaiseEvent MyDoubleClick(Me, e)
    End Sub

    '单击鼠标按下
    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Label1.MouseDown, Label2.MouseDown, Label3.MouseDown, Label4.MouseDown, Label5.MouseDown
        ' Any error jumps to L1 and is cleared, and then focus is not requested. This includes an
        ' error thrown by a MyMouseDown subscriber.
        On Error GoTo L1
        ' X and Y are relative to whichever control got the press. A press on a label gives
        ' coordinates within that label, not within this control.
        RaiseEvent MyMouseDown(Me, e.X, e.Y)
        If m_blnIsFocused = False Then
            Me.Focus()
        End If
        Exit Sub
L1:
        Err.Clear()
    End Sub

    '设置选中状态
    Public Sub SetSelectState(ByVal p_blnSelFlag As Boolean)
        On Error GoTo L1
        If p_blnSelFlag = True Then
            ' The selected look makes P1 and P4 2 high and colours all labels and P1 to P4 blue.
            ' The Else branch sets height 1, black text and sienna.
            P1.Height = 2
            P4.Height = 2
            Label1.ForeColor = Color.Blue
            Label2.ForeColor = Color.Blue
            Label3.ForeColor = Color.Blue
            Label4.ForeColor = Color.Blue
            Label5.ForeColor = Color.Blue
            P1.BackColor = Color.Blue
            P2.BackColor = Color.Blue
            P3.BackColor = Color.Blue
            P4.BackColor = Color.Blue
        Else
            P1.Height = 1
            P4.Height = 1
            Label1.ForeColor = Color.Black
            Label2.ForeColor = Color.Black
            Label3.ForeColor = Color.Black
            Label4.ForeColor = Color.Black
            Label5.ForeColor = Color.Black
            P1.BackColor = Color.Sienna
            P2.BackColor = Color.Sienna
            P3.BackColor = Color.Sienna
            P4.BackColor = Color.Sienna
        End If
        Exit Sub
L1:
        Err.Clear()
    End Sub

    '设置文字
    Public Sub SetText(ByVal p_strText As String)
        On Error GoTo L1
        Label5.Text = Trim(p_strText)
        Exit Sub
L1:
        Err.Clear()
    End Sub

    '刷新文本框
    Public Sub RefreshNumText(ByVal p_lngNum As Long)
        On Error GoTo L1
        Dim l_temp As String
        ' The "0000" format pads to at least four digits, so 7 becomes "0007".
        l_temp = p_lngNum.ToString("0000")
        If l_temp.Length > 4 Then
            ' Longer strings keep only their last four characters. For 12345 the start is 5 - 3 =
            ' 2, giving "2345". For -5 the string is "-0005", giving "0005".
            l_temp = Mid(l_temp, l_temp.Length - 3, 4)
        End If
        Label1.Text = Mid(l_temp, 1, 1)
        Label2.Text = Mid(l_temp, 2, 1)
        Label3.Text = Mid(l_temp, 3, 1)
        Label4.Text = Mid(l_temp, 4, 1)
        Exit Sub
L1:
        Err.Clear()
    End Sub
End Class
