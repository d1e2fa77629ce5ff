' Draws one run entry as a control whose picture is rebuilt off screen: RefreshSuit paints the
' index, name and a time range into a bitmap and installs it as the BackgroundImage. Callers set
' the public fields or reset them with ClearAll, then call RefreshSuit, because changing a field
' does not repaint. Focus events flip a private flag and repaint, which switches the border, fill
' and name colors.
Imports System.Drawing.Drawing2D

Public Class RunItem

    Public m_intSuitID As Integer
    Public m_intIndex As Integer
    Public m_strRunName As String
    Public m_strStartTime As String
    Public m_strEndTime As String

    Private m_blnIsFocused As Boolean

    ''' <summary>
    ''' Passing True keeps the focus flag, so a focused item that is refilled stays highlighted;
    ''' m_intSuitID is not reset.
    ''' </summary>
    Public Sub ClearAll(Optional ByVal p_blnIsClear As Boolean = False)
        If Not p_blnIsClear Then
            m_blnIsFocused = False
        End If
        m_intIndex = 0
        m_strRunName = ""
        m_strStartTime = ""
        m_strEndTime = ""
    End Sub

    ''' <summary>
    ''' Repaints on click; any error is cleared and dropped.
    ''' </summary>
    Private Sub RunItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        On Error GoTo ErrorHandler

        RefreshSuit()
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub RunItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_blnIsFocused = False
    End Sub

    ''' <summary>
    ''' The flag is set before repainting because RefreshSuit reads it to choose its colors.
    ''' </summary>
    Private Sub RunItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
        RefreshSuit()
    End Sub

    Private Sub RunItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
        RefreshSuit()
    End Sub

    Private Sub RunItem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Public Sub RefreshSuit()

        On Error GoTo ErrorHandler
        Dim bitImage As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim bitGraph As Graphics = Graphics.FromImage(bitImage)
        Dim fltYpt As Single
        Dim brushString As SolidBrush
        Dim lineBoarder As Pen = New Pen(Color.DarkSlateGray)
        Dim fntTextView As Font

        Dim fntTextView1 As Font
        Dim fntTextView2 As Font

        brushString = New SolidBrush(Color.Black)
        fntTextView = New Font("微软雅黑", 10)
        fntTextView1 = New Font("微软雅黑", 14)
        fntTextView2 = New Font("微软雅黑", 12)

        bitGraph.Clear(Me.BackColor)
        If m_blnIsFocused Then
            lineBoarder.Color = Color.Red
            brushString.Color = Color.Linen
        Else
            lineBoarder.Color = Color.Silver
            brushString.Color = Color.White
        End If

        ' GetRoundedRectPath shifts this back one pixel, so the outline spans (0,0) to
        ' (Width,Height); a 300×40 control gets 1×1 corner arcs at x 0 and 298, y 0 and 38.
        Dim rectBroad As New Rectangle(1, 1, Me.Width, Me.Height)
        Dim grapicPath As GraphicsPath = GetRoundedRectPath(rectBroad, 2)

        bitGraph.FillPath(brushString, grapicPath)
        bitGraph.DrawPath(lineBoarder, grapicPath)
        grapicPath.Dispose()

        rectBroad = Nothing

        ' One row at fixed x offsets: the index at 8 in 12pt, the name at 30 in 14pt, and the
        ' range at 120 in 10pt, e.g. "08:00 至 09:30".
        fltYpt = 10
        Dim strName As String
        brushString.Color = Color.SlateBlue
        strName = Trim(m_intIndex.ToString())
        bitGraph.DrawString(strName, fntTextView2, brushString, 8, fltYpt)

        If m_blnIsFocused Then
            brushString.Color = Color.Red
        Else
            brushString.Color = Color.Black
        End If

        fltYpt = 8
        bitGraph.DrawString(m_strRunName, fntTextView1, brushString, 30, fltYpt)

        fltYpt = 13
        strName = m_strStartTime & " 至 " & m_strEndTime
        bitGraph.DrawString(strName, fntTextView, brushString, 120, fltYpt)
        bitGraph.Dispose()

        ' Each call allocates a new bitmap, so the old one is disposed before the swap; the new
        ' one then belongs to the control.
        If Me.BackgroundImage IsNot Nothing Then
            Me.BackgroundImage.Dispose()
        End If
        Me.BackgroundImage = bitImage

        lineBoarder.Dispose()
        brushString.Dispose()

        fntTextView.Dispose()
        fntTextView1.Dispose()
        fntTextView2.Dispose()

        lineBoarder = Nothing
        brushString = Nothing

        fntTextView = Nothing
        fntTextView1 = Nothing
        fntTextView2 = Nothing

        Exit Sub
' On failure the control is left with no background image, every object created so far is released
' and the error is cleared, so callers get no signal.
ErrorHandler:
        Me.BackgroundImage = Nothing
        If grapicPath IsNot Nothing Then grapicPath.Dispose()
        If bitGraph IsNot Nothing Then bitGraph.Dispose()
        If lineBoarder IsNot Nothing Then lineBoarder.Dispose()
        If brushString IsNot Nothing Then brushString.Dispose()
        If fntTextView IsNot Nothing Then fntTextView.Dispose()
        If fntTextView1 IsNot Nothing Then fntTextView1.Dispose()
        If fntTextView2 IsNot Nothing Then fntTextView2.Dispose()
        If bitImage IsNot Nothing Then bitImage.Dispose()
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Builds a closed path of four quarter arcs, clockwise from the top-left, each in a
    ''' (radius−1)-square box at a corner of rect after a one-pixel shift up and left. Rectangle is
    ''' a structure, so the shift changes only this copy. The caller disposes the path.
    ''' </summary>
    Private Function GetRoundedRectPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
        '带圆角的矩形路径
        rect.Offset(-1, -1)
        GetRoundedRectPath = New GraphicsPath()
        Dim pt As Point = rect.Location
        Dim arcRect As Rectangle = New Rectangle(pt, New Size(radius - 1, radius - 1))
        GetRoundedRectPath.AddArc(arcRect, 180, 90)
        arcRect.X = rect.Right - radius
        GetRoundedRectPath.AddArc(arcRect, 270, 90)
        arcRect.Y = rect.Bottom - radius
        GetRoundedRectPath.AddArc(arcRect, 0, 90)
        arcRect.X = rect.Left
        GetRoundedRectPath.AddArc(arcRect, 90, 90)
        GetRoundedRectPath.CloseFigure()
    End Function

    ''' <summary>
    ''' Draws an outline straight onto the screen at half the control's size, one fifth in from the
    ''' top-left, with radius 30; a 300×40 control gets a 150×20 box at (60,8).
    ''' </summary>
    Private Sub DrawingRect()

        Dim g As Graphics
        g = Me.CreateGraphics()
        Dim p1 As New Pen(Brushes.DarkRed, 2)

        Dim intHeight As Integer = Me.Height
        Dim intWidth As Integer = Me.Width
        Dim rect As Rectangle = New Rectangle(Int(intWidth / 5), Int(intHeight / 5), Int(intWidth / 2), Int(intHeight / 2))

        g.Clear(Me.BackColor)
        g.DrawPath(p1, GetRoundedRectPath(rect, 30))
    End Sub

    ''' <summary>
    ''' Draws on the live surface, not into the bitmap: orange when the mouse is in and the back
    ''' color otherwise, from (1,1) to (Width−3, Height−3). It is skipped while focused so the focus
    ''' border stays.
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
