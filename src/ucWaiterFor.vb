Option Strict Off
''' <summary>
''' 等待提示面板: the forms show it while a query runs on the UI thread and hide it when the query
''' is done (also on error paths). It starts hidden.
''' </summary>
Public Class ucWaiterFor

    ''' <summary>
    ''' Shows p_strText on top of the form and paints at once, because the query that follows
    ''' blocks the message loop. p_intFlag is 0 at every caller and changes nothing.
    ''' </summary>
    Public Sub ShowWaitFor(ByVal p_strText As String, ByVal p_intFlag As Integer)
        On Error GoTo L0
        Me.Label1.Text = p_strText
        Me.Visible = True
        Me.BringToFront()
        Me.Refresh()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '关闭等待提示
    Public Sub CloseWaitFor()
        On Error GoTo L0
        Me.Visible = False
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
