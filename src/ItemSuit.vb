''' <summary>
''' A Windows Forms control that shows one sale item as a rounded tile, with the item's name,
''' number, price and unit held in public fields. RefreshSuit draws these fields into a new
''' off-screen bitmap and installs it as the control's background image. The GotFocus and LostFocus
''' handlers set the focus flag and redraw, so focus switches the tile between red-on-peach and
''' silver-on-linen colours. Changing a field directly shows nothing until RefreshSuit runs again.
''' GetRoundedRectPath supplies the outline, and ClearAll resets the fields without redrawing.
''' </summary>
Public Class ItemSuit
    Public m_intSuitID As Integer

    ''' <summary>
    ''' Set by the Load and focus handlers. RefreshSuit reads it to pick colours, and RefreshBroad
    ''' draws nothing while it is True.
    ''' </summary>
    Private m_blnIsFocused As Boolean

    Public m_strItemNo As String
    Public m_strItemName As String
    Public m_strItemUnite As String
    Public m_fltItemPrice As Double
    Public m_strItemType As String

    Public m_blnRateFlag, m_blnPriceFlag, m_blnTimeFlag As Boolean   '是否可改价，可否折扣，可否改时价
    ''' <summary>
    ''' When this is below 1, RefreshSuit draws a blue marker in the top-right corner. ClearAll sets
    ''' it to 999, which keeps the marker hidden.
    ''' </summary>
    Public m_intSellClearCount As Integer   '市场量
    Public m_blnShowMsgFlag As Boolean    '是否显示备注信息

    ''' <summary>
    ''' Passing True keeps the current focus flag, so a cleared tile still draws in focus colours on
    ''' the next refresh.
    ''' </summary>
    Public Sub ClearAll(Optional p_blnIsClear As Boolean = False)
        If Not p_blnIsClear Then m_blnIsFocused = False

        m_strItemNo = ""
        m_strItemName = ""
        m_strItemUnite = ""
        m_fltItemPrice = 0
        m_strItemType = ""

        m_blnRateFlag = False
        m_blnPriceFlag = False
        m_blnTimeFlag = False
        m_intSellClearCount = 999
        m_blnShowMsgFlag = False
    End Sub
    Private Sub ItemSuit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnIsFocused = False
    End Sub

    Private Sub ItemSuit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
        RefreshSuit()
    End Sub

    Private Sub ItemSuit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
        RefreshSuit()
    End Sub


    Private Sub ItemSuit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub


    ''' <summary>
    ''' Any runtime error jumps to L0, which leaves the tile without an image and clears the error,
    ''' so callers never see an exception.
    ''' </summary>
    Public Sub RefreshSuit()
        On Error GoTo L0
        Dim intTextLocationLeft As Integer = 5

        Dim l_bitMain As New Bitmap(Width, Height)

        Dim g As Graphics

        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim myFont As Font
        myPen = New Pen(Drawing.Color.DarkSlateGray)
        g = Graphics.FromImage(l_bitMain)

        myBrush = New SolidBrush(Drawing.Color.Black)
        myFont = New Font("宋体", 10)


        g.Clear(BackColor)

        If m_blnIsFocused Then
            myPen.Color = Drawing.Color.Red
            myBrush.Color = Color.PeachPuff
        Else
            myPen.Color = Drawing.Color.Silver
            myBrush.Color = Color.Linen
        End If

        ' The rectangle starts at (1,1) at full size, and GetRoundedRectPath shifts it back by one
        ' pixel. For a 100x60 control this gives (0,0,100,60), and the right-hand arcs start at
        ' X=88 with size 11, so they end at 99 inside the bitmap.
        Dim l_rect As Rectangle = New Rectangle(1, 1, Width, Height)

        Dim b_path As Drawing2D.GraphicsPath = GetRoundedRectPath(l_rect, 12)

        g.FillPath(myBrush, b_path)
        g.DrawPath(myPen, b_path)


        l_rect = New Rectangle(0, 0, 0, 0)


        If m_blnIsFocused Then
            myBrush.Color = Drawing.Color.Red
        Else
            myBrush.Color = Drawing.Color.Black
        End If

        Dim sngCharLocationTop As Single = 6

        Dim l_strShowText As String

        l_strShowText = Trim(m_strItemName)
        ' The name is drawn only when it is not blank. It is centred vertically in a 34-pixel band
        ' starting at y=6, and it wraps within Width-5.
        If (l_strShowText.Length > 0) Then
            Dim p_drawFormat As New StringFormat()
            p_drawFormat.LineAlignment = StringAlignment.Center
            l_rect = New Rectangle(intTextLocationLeft, CInt(sngCharLocationTop), Width - 5, 34)
            g.DrawString(l_strShowText, myFont, myBrush, l_rect, p_drawFormat)

            l_rect = New Rectangle(0, 0, 0, 0)
            p_drawFormat.Dispose()
            p_drawFormat = Nothing
        End If

        ' The second row sits at y=40, with the item number at x=5 and the price at x=60. For
        ' example, a price of 12.5 and a unit of kg give "12.5/kg".
        sngCharLocationTop = 40

        l_strShowText = Trim(m_strItemNo)
        g.DrawString(l_strShowText, myFont, myBrush, 5, sngCharLocationTop)

        l_strShowText = Trim(m_fltItemPrice.ToString()) & "/" & Trim(m_strItemUnite)
        g.DrawString(l_strShowText, myFont, myBrush, 60, sngCharLocationTop)

        If m_intSellClearCount < 1 Then
            myBrush.Color = Drawing.Color.Blue
            g.DrawString("◎", myFont, myBrush, Me.Width - 18, 4)
        End If

        ' The old image is disposed before it is replaced, so repeated refreshes release each
        ' previous bitmap.
        If Not Me.BackgroundImage Is Nothing Then
            Me.BackgroundImage.Dispose()
        End If

        Me.BackgroundImage = l_bitMain

        myPen.Dispose()
        myBrush.Dispose()
        myFont.Dispose()
        b_path.Dispose()
        g.Dispose()

        myPen = Nothing
        myBrush = Nothing
        myFont = Nothing
        Exit Sub
L0:     Me.BackgroundImage = Nothing
        Err.Clear()
    End Sub

    '得到封闭曲线：圆角矩形
    '   rect：源矩形，
    '  radius：圆角直径；
    '   return：圆角矩形的曲线；
    '
    Private Function GetRoundedRectPath(ByVal rect As Rectangle, ByVal radius As Integer) As Drawing2D.GraphicsPath
        '矩形偏移，不偏移会出现锯齿
        rect.Offset(-1, -1)
        ' Each corner arc uses a square of side radius-1. The square is moved to each corner in
        ' turn, clockwise from the top-left at 180 degrees, and each arc sweeps 90 degrees.
        Dim point As Point = rect.Location
        Dim size As Size = New Size(radius - 1, radius - 1)
        '创建一个矩形，它的定义为第一个参数为左上点，
        '第二个参数为宽度和高度,其实我们画的圆角矩形就是一个用给定的一个矩形的4个角的圆弧连接组成的
        Dim arcRectangle As Rectangle = New Rectangle(point, size)


        '创建一个图形路径，路径就是一条或多条直线或者是曲线线段  
        Dim path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

        '向图形路径中添加一段椭圆曲线，这个椭圆是用前面定义的矩形构成的
        path.AddArc(arcRectangle, 180, 90)

        arcRectangle.X = rect.Right - radius
        path.AddArc(arcRectangle, 270, 90)

        arcRectangle.Y = rect.Bottom - radius
        path.AddArc(arcRectangle, 0, 90)

        arcRectangle.X = rect.Left
        path.AddArc(arcRectangle, 90, 90)

        '向路径中添加一条首尾相连的直线 
        path.CloseFigure()

        Return path
    End Function

    '   绘制圆角矩形
    Private Sub DrawingRect()
        Dim g As Graphics = Me.CreateGraphics()
        Dim myPen As Pen = New Pen(System.Drawing.Brushes.DarkRed, 2)

        ' The rectangle starts at one fifth of the control's size and is half its size. For a
        ' 100x60 control this gives (20,12,50,30).
        Dim p_intWidth As Integer = Me.Height
        Dim p_intHeight As Integer = Me.Width
        Dim r As Rectangle = New Rectangle(Int(p_intHeight / 5), Int(p_intWidth / 5), Int(p_intHeight / 2), Int(p_intWidth / 2))

        g.Clear(Me.BackColor)
        g.DrawPath(myPen, GetRoundedRectPath(r, 30))
    End Sub
    '绘画选中框
    Private Sub RefreshBroad(p_blnMouseIn As Boolean)


        ' The hover border is drawn straight onto the control's surface. The mouse-out case
        ' redraws the same rectangle in BackColor to erase it.
        If m_blnIsFocused Then Exit Sub

        Dim g As Graphics = Me.CreateGraphics()

        Dim myPen As Pen = New Pen(Drawing.Color.DarkSlateGray)
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        myPen.Width = 1

        If p_blnMouseIn Then
            myPen.Color = Drawing.Color.DarkOrange
            g.DrawRectangle(myPen, 1, 1, Me.Width - 4, Me.Height - 4)
        Else
            myPen.Color = Me.BackColor
            g.DrawRectangle(myPen, 1, 1, Me.Width - 4, Me.Height - 4)
        End If


        myPen.Dispose()
        myPen = Nothing
    End Sub

End Class
