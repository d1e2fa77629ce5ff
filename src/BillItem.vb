''' <summary>
''' A control that shows one bill line, with its data held in public fields and drawn into a bitmap
''' that becomes the control's BackgroundImage. Load, focus and click events update the private
''' focus flag or the public selection flag, then call RefreshSuit, which rebuilds the whole picture
''' from the current field values. Setting a field does not repaint anything, so callers that change
''' fields or call ClearAll must call RefreshSuit afterwards to see the change.
''' </summary>
Public Class BillItem
    Public m_intSuitID As Integer                   '明细套序号
    Public m_intIndex As Integer                   '序号
    Public m_strItemNo As String                    '编号
    Public m_strItemName As String                  '名称
    Public m_strItemUnite As String                 '单位
    Public m_fltItemPrice As Double                 '单价
    Public m_strItemType As String                  '类别
    Public m_fltItemCount As Double                 '数量
    Public m_fltItemValue As Double               '金额
    ''' <summary>
    ''' RefreshSuit shows values 0 to 4 as a one-character status. Any other value shows the same
    ''' character as an item with no order number.
    ''' </summary>
    Public m_intPrintFlag As Integer             '标志(0)-在单未出单 ,1-已出单待缓存,2-已缓存未印刷.3-已完工.4-已划单
    Public m_strRemarks As String                     '备注
    ''' <summary>
    ''' "0" or empty both count as not yet on an order. In that case the name is drawn blue when
    ''' unfocused, and the status shows the temporary mark whatever m_intPrintFlag holds.
    ''' </summary>
    Public m_strListNo As String                    '订单号
    Public m_blnPriceFlag As Boolean                '即时变价标志
    ''' <summary>
    ''' A value of 1 gives a cyan fill when unfocused and a blue timing label. Values above 1 show
    ''' the end label. Any value above 0 hides the weighing label.
    ''' </summary>
    Public m_intTimeFlag As Integer                 '是否计量工时？0-不计，1，已计时
    '是否需要称重
    Public m_intLiftFlag As Integer             '0,-不需要，1-需要
    Public m_strPCListNo As String        '配菜单号
    ''' <summary>
    ''' Only the Load and focus handlers and ClearAll write this flag. RefreshSuit uses it to pick
    ''' the border, fill and text colours.
    ''' </summary>
    Private m_blnIsFocused As Boolean                    '得到焦点
    ''' <summary>
    ''' Click toggles this flag. RefreshSuit draws it as a 4-pixel red strip on the right edge.
    ''' </summary>
    Public m_blnSeleced As Boolean                  '是否已选
    '置为单元记录数0的状态
    Public Sub ClearAll(Optional ByVal p_blnIsClear As Boolean = False)
        If p_blnIsClear = False Then
            m_blnIsFocused = False
        End If
        m_intIndex = 0
        m_strItemNo = ""
        m_strItemName = ""
        m_strItemUnite = ""
        m_fltItemPrice = 0
        m_strItemType = ""
        m_fltItemCount = 0
        m_fltItemValue = 0
        m_intPrintFlag = 0
        m_strRemarks = ""
        m_strListNo = "0"
        m_blnSeleced = False
        m_blnPriceFlag = False
        m_intTimeFlag = 0
        m_intLiftFlag = 0
        m_strPCListNo = "0"
    End Sub
    Private Sub BillItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Any error is cleared and ignored. The selection flag may already be toggled even if the
        ' redraw failed.
        On Error GoTo L0
        If m_blnSeleced = True Then
            m_blnSeleced = False
        Else
            m_blnSeleced = True
        End If
        Call RefreshSuit()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub BillItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnIsFocused = False

    End Sub

    Private Sub BillItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
        Call RefreshSuit()
    End Sub
    Private Sub BillItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
        Call RefreshSuit()
    End Sub

    Private Sub BillItem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub
    '刷新画面
    Public Sub RefreshSuit()
        On Error GoTo L0
        Dim m_bmpItem As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim m_grpDraw As Graphics = Graphics.FromImage(m_bmpItem) '绑定图层
        Dim m_penBorder As Pen = New Pen(Color.DarkSlateGray)
        Dim m_intTempW As Integer
        Dim m_fltTempL, m_fltTempY As Single
        Dim m_brsItem As SolidBrush = New SolidBrush(Color.Black)
        Dim m_fotItem As Font = New Font("宋体", 10)
        Dim m_fotItemBold As Font = New Font("宋体", 10, FontStyle.Bold)
        Dim m_strItem As String
        Dim m_pthRbr As Drawing2D.GraphicsPath
        Dim m_rectTempBorder As Rectangle
        m_grpDraw.Clear(Me.BackColor)
        ' Focused means a red border on a linen fill. Otherwise the border is silver, and the fill
        ' is cyan while timing is on or white when it is not.
        If m_blnIsFocused = True Then
            m_penBorder.Color = Color.Red
            m_brsItem.Color = Color.Linen
        Else
            m_penBorder.Color = Color.Silver
            If m_intTimeFlag = 1 Then
                m_brsItem.Color = Color.Cyan
            Else
                m_brsItem.Color = Color.White
            End If
        End If

        ' GetRoundedRectPath shifts this rectangle back by one pixel, so the path spans 0 to
        ' Width. A radius of 2 gives 1x1 corner arcs, which are almost square.
        m_rectTempBorder = New Rectangle(1, 1, Me.Width, Me.Height)
        m_pthRbr = GetRoundedRectPath(m_rectTempBorder, 2)         '填充圆角的背景和边框
        m_grpDraw.FillPath(m_brsItem, m_pthRbr)
        m_grpDraw.DrawPath(m_penBorder, m_pthRbr)
        m_pthRbr.Dispose()
        m_rectTempBorder = New Rectangle()
        ' Layout: index at (4,15), item number at (25,23), name at (25,6), count at x 77, amount
        ' at x 140, timing or weighing label at x 225, remarks from x 222, status at Width-25.
        m_fltTempY = 15
        m_brsItem.Color = Color.SlateBlue
        m_strItem = Trim(m_intIndex.ToString)
        m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, 4, m_fltTempY)
        m_fltTempY = 23
        m_grpDraw.DrawString(m_strItemNo, m_fotItem, m_brsItem, 25, m_fltTempY)
        m_brsItem.Color = IIf(m_blnIsFocused = True, Color.Red, Color.Black)
        m_fltTempY = 6
        If (m_strListNo = "0" Or m_strListNo = "") AndAlso m_blnIsFocused = False Then
            m_brsItem.Color = Color.Blue
        End If
        m_grpDraw.DrawString(m_strItemName, m_fotItem, m_brsItem, 25, m_fltTempY) : m_fltTempY = 23
        m_brsItem.Color = IIf(m_blnIsFocused = True, Color.Black, Color.Gray)
        m_strItem = ""
        ' For example, a count of 2 with an empty unit reads "2 份" and is drawn bold because it is
        ' above 1. A count of 1 uses the regular font.
        m_strItem = Trim(m_fltItemCount.ToString())
        If Trim(m_strItemUnite).Length > 0 Then
            m_strItem &= " " & m_strItemUnite
        Else
            m_strItem &= " 份"
        End If
        m_brsItem.Color = Color.Black
        If m_fltItemCount > 1 Then
            m_grpDraw.DrawString(m_strItem, m_fotItemBold, m_brsItem, 77, m_fltTempY)
        Else
            m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, 77, m_fltTempY)
        End If


        m_brsItem.Color = IIf(m_blnIsFocused = True, Color.Black, Color.Gray)
        m_strItem = "金额:"
        m_strItem &= Trim(m_fltItemValue.ToString())
        m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, 140, m_fltTempY)
        ' The brush colour left by this block is also used for the remarks and the status
        ' character. After a label it becomes red when focused and gray otherwise; otherwise it
        ' stays at the colour set just before.
        If m_intTimeFlag > 0 Then
            If m_intTimeFlag > 1 Then
                m_strItem = "结束"
            Else
                m_strItem = "计时"
                m_brsItem.Color = Color.Blue
            End If
            m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, 225, m_fltTempY)
            If m_intTimeFlag = 1 Then
                If m_blnIsFocused = False Then
                    m_brsItem.Color = Color.Gray
                Else
                    m_brsItem.Color = Color.Red
                End If
            End If
        ElseIf m_intLiftFlag = 1 Then       '需要称重
            m_strItem = "称重"
            m_brsItem.Color = Color.Blue
            m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, 225, m_fltTempY)
            If m_blnIsFocused = False Then
                m_brsItem.Color = Color.Gray
            Else
                m_brsItem.Color = Color.Red
            End If
        End If
        m_fltTempY = 6
        m_fltTempL = 222
        '备注内容

        m_strItem = Trim(m_strRemarks)
        If m_strItem.Length > 0 Then
            Dim m_strFormat As StringFormat = New StringFormat
            m_strFormat.Alignment = StringAlignment.Near  'Alignment水平对齐方式 LineAlignment垂直对齐
            m_strFormat.LineAlignment = StringAlignment.Near
            ' The width stops 30 pixels short of the right edge, so wrapped remarks do not run
            ' into the status character. For example, a control 300 wide gives a box 48 pixels
            ' wide.
            m_intTempW = Me.Width - m_fltTempL - 30
            Dim tl As Rectangle = New Rectangle(m_fltTempL, m_fltTempY, m_intTempW, Me.Height - 7)  '设置所要填充矩形的大小和位置
            m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, tl, m_strFormat)
            tl = New Rectangle()           '解放
            m_strFormat.Dispose()
            m_strFormat = Nothing     '解放
        End If

        '订单标志
        m_fltTempY = 15
        ' The status colour carries over from the remarks step. Only an unfocused item with print
        ' flag 1 is forced to black.
        If m_strListNo = "0" Or m_strListNo = "" Then
            m_strItem = "临"
            If m_blnIsFocused = False Then
                m_brsItem.Color = Color.Blue
            End If
        Else
            Select Case m_intPrintFlag
                Case 0
                    m_strItem = "起"
                Case 1
                    m_strItem = "缓"
                Case 2
                    m_strItem = "出"
                Case 3
                    m_strItem = "印"
                Case 4
                    m_strItem = "划"
                Case Else
                    m_strItem = "临"
            End Select
            If m_intPrintFlag = 1 And m_blnIsFocused = False Then
                m_brsItem.Color = Color.Black
            End If
        End If
        m_grpDraw.DrawString(m_strItem, m_fotItem, m_brsItem, Me.Width - 25, m_fltTempY)
        '是否选中标记
        If m_blnSeleced = True Then
            '画框
            m_brsItem.Color = Color.Red
            ' The strip is drawn last, so it lies over anything already drawn at the right edge.
            m_grpDraw.FillRectangle(m_brsItem, Me.Width - 4, 0, 4, Me.Height - 1)
        End If
        ' The old bitmap is disposed before the swap so each refresh releases the previous image.
        ' The new bitmap stays owned by the control and is not disposed here.
        If Me.BackgroundImage IsNot Nothing Then            '处理背景窗体的问题
            Me.BackgroundImage.Dispose()
        End If
        Me.BackgroundImage = m_bmpItem                      '贴图到背景
        '解放对象
        m_grpDraw.Dispose()
        m_penBorder.Dispose()
        m_brsItem.Dispose()
        m_fotItem.Dispose()
        m_fotItemBold.Dispose()
        m_penBorder = Nothing
        m_brsItem = Nothing
        m_fotItem = Nothing
        m_fotItemBold = Nothing
        Exit Sub
L0:
        ' On any failure the control shows no background picture instead of raising the error.
        Me.BackgroundImage = Nothing
        Err.Clear()
    End Sub
    '圆角区域
    Private Function GetRoundedRectPath(ByVal rect As Rectangle, ByVal radius As Int32) As Drawing2D.GraphicsPath
        Dim m_pthRbr As Drawing2D.GraphicsPath
        Dim m_rectTemp As Rectangle

        rect.Offset(-1, -1)     '要往矩形点内缩一个象素
        Dim location As Point = rect.Location
        Dim arcSize As Size = New Size(radius - 1, radius - 1)
        m_rectTemp = New Rectangle(location, arcSize)
        m_pthRbr = New Drawing2D.GraphicsPath  '创建矩形块
        ' 左上角
        m_pthRbr.AddArc(m_rectTemp, 180, 90)
        ' 右上角
        m_rectTemp.X = rect.Right - radius
        m_pthRbr.AddArc(m_rectTemp, 270, 90)
        ' 右下角
        m_rectTemp.Y = rect.Bottom - radius
        m_pthRbr.AddArc(m_rectTemp, 0, 90)
        ' 左下角
        m_rectTemp.X = rect.Left
        m_pthRbr.AddArc(m_rectTemp, 90, 90)
        m_pthRbr.CloseFigure()
        Return m_pthRbr
    End Function
    '画button的区域
    Private Sub DrawingRect()
        ' Draws straight onto the screen surface instead of the background bitmap. The rectangle
        ' starts at a fifth of the size and is half as large, for example (60,8,150,20) on a
        ' 300x40 control.
        Dim g As Graphics = Me.CreateGraphics()
        Dim y As Integer
        Dim x As Integer
        Dim penRect As Pen = New Pen(Brushes.DarkRed, 2.0F)
        Dim rect As Rectangle
        y = Me.Height
        x = Me.Width
        rect = New Rectangle(CInt(Int(x / 5)), CInt(Int(y / 5)), CInt(Int(x / 2)), CInt(Int(y / 2)))
        g.Clear(Me.BackColor)
        g.DrawPath(penRect, GetRoundedRectPath(rect, 30))
    End Sub
    ''' <summary>
    ''' Draws a hover border straight onto the screen, so the next repaint of the background can
    ''' cover it. A focused control is skipped to keep its red border. On leave, the same rectangle
    ''' is redrawn in BackColor to erase it.
    ''' </summary>
    Private Sub RefreshBroad(ByVal p_blnMouseIn As Boolean)       '栏目选择 p_blnMouseIn，鼠标进入
        If m_blnIsFocused = True Then        '已经是选择 退出
            Return
        End If
        Dim g As Graphics = Me.CreateGraphics() '创建句柄
        Dim penBorder As Pen = New Pen(Color.DarkSlateGray)
        penBorder.DashStyle = Drawing2D.DashStyle.Solid
        penBorder.Width = 1

        If p_blnMouseIn = True Then '鼠标进入
            penBorder.Color = Color.DarkOrange
            g.DrawRectangle(penBorder, 1, 1, Me.Width - 4, Me.Height - 4)
        Else
            penBorder.Color = Me.BackColor
            g.DrawRectangle(penBorder, 1, 1, Me.Width - 4, Me.Height - 4)
        End If
        penBorder.Dispose() '刷新绘画工具
        penBorder = Nothing
    End Sub

End Class
