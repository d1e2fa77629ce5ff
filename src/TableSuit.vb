' Renders one room or table as a tile whose picture is built in RefreshSuit and set as the
' BackgroundImage. The public fields describe the room, and callers set them or reset them with
' ClearAll, then call RefreshSuit to show them. The back color comes from
' main_ObjPart.GetStateColor for m_strRoomState, and the same state string chooses which detail
' lines are drawn. Focus events toggle a private flag and repaint, swapping the bevel for a red
' outline.
Imports System.Drawing.Drawing2D

Public Class TableSuit

    Public m_intSuitID As Integer
    Public m_intSuitIndex As Integer
    Private m_blnIsFocused As Boolean

    Public m_strRoomNo As String
    Public m_strRoomName As String
    Public m_strRoomType As String
    Public m_strRoomState As String
    Public m_strBillNo As String
    Public m_intManCount As Integer
    Public m_strCustomName As String
    Public m_strCheckIn As String
    Public m_fltScoreSum As Double
    Public m_strRemarks As String
    Public m_lngMinutes As Long
    Public m_strWillComTime As String
    Public m_intBookCount As Integer

    ''' <summary>
    ''' Passing True keeps the focus flag; m_intSuitID and m_intSuitIndex are not reset, and the old
    ''' picture stays until RefreshSuit is called.
    ''' </summary>
    Public Sub ClearAll(Optional ByVal p_blnIsClear As Boolean = False)

        If Not p_blnIsClear Then
            m_blnIsFocused = False
        End If

        m_strBillNo = ""
        m_strRoomNo = ""
        m_strRoomName = ""
        m_strRoomType = ""
        m_strRoomState = ""
        m_intManCount = 0
        m_strCheckIn = ""
        m_lngMinutes = 0
        m_strWillComTime = ""
        m_intBookCount = 0

        m_strCustomName = ""
        m_fltScoreSum = 0
        m_strRemarks = ""
    End Sub

    Private Sub TableSuit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_blnIsFocused = False
    End Sub

    ''' <summary>
    ''' The flag is set before repainting because RefreshSuit reads it to choose the border.
    ''' </summary>
    Private Sub TableSuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
        RefreshSuit()
    End Sub

    Private Sub TableSuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
        RefreshSuit()
    End Sub

    Private Sub TableSuit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Public Sub RefreshSuit()

        On Error GoTo ErrorHandler

        Dim blnWorked As Boolean = False

        Dim bitImage As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim bitGraph As Graphics = Graphics.FromImage(bitImage)

        Dim lineBoarder As Pen = New Pen(Color.DarkSlateGray)
        Dim brushString As SolidBrush
        Dim fntTextView As Font
        Dim fntTextView1 As Font
        Dim fntTextView2 As Font
        Dim fntTextView3 As Font
        Dim fntTextView4 As Font

        Dim fltYpt As Single

        Dim intUint As Integer

        brushString = New SolidBrush(Color.Black)
        fntTextView = New Font("宋体", 11)
        fntTextView1 = New Font("宋体", 9)
        fntTextView2 = New Font("宋体", 10)
        fntTextView3 = New Font("宋体", 14, FontStyle.Bold)
        fntTextView4 = New Font("宋体", 12, FontStyle.Bold)

        ' The back color is recomputed from the state on every refresh, so a state change shows
        ' only after this call; the bitmap is then cleared to that color.
        Me.BackColor = main_ObjPart.GetStateColor(m_strRoomState)
        bitGraph.Clear(Me.BackColor)

        fltYpt = 12
        ' Up to three green booking bars, 8px high and 12px above the bottom, share the width
        ' minus 30 with 10px gaps; Width 120 gives intUint 30 and bars at x 6, 40 and 80. A count
        ' above 3 still draws three.
        intUint = CInt((Me.Width - 30) / 3)
        If m_intBookCount > 0 Then
            brushString.Color = Color.MediumSeaGreen
            bitGraph.FillRectangle(brushString, 6, Me.Height - fltYpt, intUint, 8)
        End If
        If m_intBookCount > 1 Then
            bitGraph.FillRectangle(brushString, intUint + 10, Me.Height - fltYpt, intUint, 8)
        End If
        If m_intBookCount > 2 Then
            bitGraph.FillRectangle(brushString, 2 * (intUint + 10), Me.Height - fltYpt, intUint, 8)
        End If

        Dim strTxt As String
        brushString.Color = Color.Gray
        fltYpt = 5

        strTxt = Trim(m_strRoomType)
        If strTxt.Length > 0 Then
            bitGraph.DrawString(strTxt, fntTextView1, brushString, 80, fltYpt)
        End If

        ' fltYpt becomes 28 only when a name is shown; with a blank name the state lines start
        ' 22px below y 5 instead of below y 28.
        strTxt = Trim(m_strRoomName)
        If strTxt.Length > 0 Then
            fltYpt = 28
            brushString.Color = Color.Black
            bitGraph.DrawString(strTxt, fntTextView4, brushString, 4, fltYpt)
            brushString.Color = Color.Gray
        End If

        ' The state string picks the detail block: "空闲" shows the state and any head count, "使用"
        ' adds the amount and elapsed time, and "预订" adds the expected time. Any other value
        ' leaves only the header.
        If m_strRoomState = "空闲" Then
            fltYpt += 22
            strTxt = m_strRoomState
            bitGraph.DrawString(strTxt, fntTextView1, brushString, 4, fltYpt)

            If m_intManCount > 0 Then
                strTxt = Trim(m_intManCount.ToString()) + "人"
                bitGraph.DrawString(strTxt, fntTextView1, brushString, 50, fltYpt)
            End If
        ElseIf m_strRoomState = "使用" Then
            brushString.Color = Color.DimGray
            fltYpt += 22
            strTxt = Trim(m_intManCount.ToString()) + "人"
            bitGraph.DrawString(strTxt, fntTextView2, brushString, 4, fltYpt)

            brushString.Color = Color.Blue
            strTxt = "¥" & Trim(m_fltScoreSum.ToString())
            bitGraph.DrawString(strTxt, fntTextView2, brushString, 40, fltYpt)

            brushString.Color = Color.DimGray
            fltYpt += 20
            strTxt = MinuteToString(m_lngMinutes)
            bitGraph.DrawString(strTxt, fntTextView1, brushString, 4, fltYpt)

        ElseIf m_strRoomState = "预订" Then
            brushString.Color = Color.DimGray
            fltYpt += 22
            strTxt = Trim(m_intManCount.ToString()) + "人"
            bitGraph.DrawString(strTxt, fntTextView2, brushString, 4, fltYpt)

            fltYpt += 20
            ' Mid is 1-based, so for text laid out as yyyy-MM-dd HH:mm it takes characters 6–7 as
            ' the month, 9–10 as the day and everything from 12 onward as the time. A value of 15
            ' characters or fewer draws an empty line.
            If m_strWillComTime.Length > 15 Then
                strTxt = Mid(m_strWillComTime, 6, 2) + "月" + Mid(m_strWillComTime, 9, 2) + "日 " + Mid(m_strWillComTime, 12)
            Else
                strTxt = ""
            End If

            bitGraph.DrawString(strTxt, fntTextView1, brushString, 4, fltYpt)

        ElseIf m_strRoomState = "维修" Then

        End If

        ' A dashed silver rule at y 22 separates the room-number header from the details.
        lineBoarder.Color = Color.Silver
        If Not blnWorked Then
            lineBoarder.DashStyle = Drawing2D.DashStyle.Dash
            bitGraph.DrawLine(lineBoarder, 3, 22, Me.Width - 3, 22)
        End If
        lineBoarder.DashStyle = Drawing2D.DashStyle.Solid

        ' A focused tile gets a 2px red outline; otherwise white top and left edges with dim gray
        ' bottom and right edges give a raised bevel.
        If m_blnIsFocused Then
            lineBoarder.Color = Color.Red
            lineBoarder.Width = 2
            bitGraph.DrawRectangle(lineBoarder, 1, 1, Me.Width - 2, Me.Height - 2)
        Else
            lineBoarder.Width = 1
            lineBoarder.DashStyle = Drawing2D.DashStyle.Solid

            lineBoarder.Color = Color.White
            bitGraph.DrawLine(lineBoarder, 0, 0, Me.Width, 0)
            bitGraph.DrawLine(lineBoarder, 0, Me.Height, 0, 0)

            lineBoarder.Color = Color.DimGray
            bitGraph.DrawLine(lineBoarder, Me.Width - 1, Me.Height - 1, 1, Me.Height - 1)
            bitGraph.DrawLine(lineBoarder, Me.Width - 1, 0, Me.Width - 1, Me.Height - 1)

        End If

        ' The room number is drawn last, so it sits above the rule and the border.
        brushString.Color = Color.Black
        bitGraph.DrawString(m_strRoomNo, fntTextView3, brushString, 3, 2)

        ' Each call allocates a bitmap, so the previous one is disposed before the swap; bitImage
        ' then belongs to the control, and only the drawing objects are released.
        If Me.BackgroundImage IsNot Nothing Then
            Me.BackgroundImage.Dispose()
        End If
        Me.BackgroundImage = bitImage

        bitGraph.Dispose()
        lineBoarder.Dispose()
        brushString.Dispose()

        fntTextView.Dispose()
        fntTextView1.Dispose()
        fntTextView2.Dispose()
        fntTextView3.Dispose()
        fntTextView4.Dispose()

        lineBoarder = Nothing
        brushString = Nothing

        fntTextView = Nothing
        fntTextView1 = Nothing
        fntTextView2 = Nothing
        fntTextView3 = Nothing
        fntTextView4 = Nothing

        Exit Sub
' On failure the tile drops and disposes its current background image, releases whatever drawing
' objects exist and clears the error, leaving only the back color showing.
ErrorHandler:
        Dim imgOld As Image = Me.BackgroundImage
        Me.BackgroundImage = Nothing
        If imgOld IsNot Nothing Then imgOld.Dispose()
        If bitGraph IsNot Nothing Then bitGraph.Dispose()
        If bitImage IsNot Nothing Then bitImage.Dispose()
        If lineBoarder IsNot Nothing Then lineBoarder.Dispose()
        If brushString IsNot Nothing Then brushString.Dispose()
        If fntTextView IsNot Nothing Then fntTextView.Dispose()
        If fntTextView1 IsNot Nothing Then fntTextView1.Dispose()
        If fntTextView2 IsNot Nothing Then fntTextView2.Dispose()
        If fntTextView3 IsNot Nothing Then fntTextView3.Dispose()
        If fntTextView4 IsNot Nothing Then fntTextView4.Dispose()
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Int floors the division, so 135 gives "2小时15分钟" and 45 gives "45分钟". For -30, the hour
    ''' floors to -1 and the remainder is 30, so the result is "30分钟" because the hour is not
    ''' positive. An error returns the empty string set first.
    ''' </summary>
    Private Function MinuteToString(ByVal p_lngMinute As Long) As String

        On Error GoTo ErrorHandler

        Dim lngHour, lngMinute As Long
        MinuteToString = ""

        lngHour = Int(p_lngMinute / 60)
        lngMinute = p_lngMinute - lngHour * 60

        If lngHour > 0 Then
            Return Trim(lngHour.ToString()) + "小时" + Trim(lngMinute.ToString()) + "分钟"
        End If
        Return Trim(lngMinute.ToString()) + "分钟"

ErrorHandler:
        Err.Clear()
        Return MinuteToString

    End Function

    ''' <summary>
    ''' Draws on the live surface rather than into the bitmap: orange on mouse-in and the back color
    ''' otherwise, from (1,1) to (Width−3, Height−3). It does nothing while focused so the red
    ''' outline stays.
    ''' </summary>
    Private Sub RefreshBroad(ByVal p_blnMouseIn As Boolean)
        '主要用于键盘点击或鼠标移动改变图像颜色。
        If m_blnIsFocused Then
            Exit Sub
        End If
        Dim g As Graphics
        g = Me.CreateGraphics()
        Dim p1 As Pen = New Pen(Color.DarkSlateGray)
        p1.DashStyle = Drawing2D.DashStyle.Solid
        p1.Width = 1
        If p_blnMouseIn Then
            p1.Color = Color.DarkOrange
            g.DrawRectangle(p1, 1, 1, Me.Width - 4, Me.Height - 4)
        Else
            p1.Color = Me.BackColor
            g.DrawRectangle(p1, 1, 1, Me.Width - 4, Me.Height - 4)
        End If
        p1.Dispose()
        p1 = Nothing
    End Sub

End Class
