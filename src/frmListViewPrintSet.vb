Option Strict Off
Imports System.Drawing.Printing
''' <summary>
''' 列表打印设置: prints every row of m_objListView page by page with title, subtitle, column
''' headers and page number. The user picks the printer, margins (1/100 inch), orientation and
''' which columns print at what width; "保存为默认" stores that layout under the list's key (the
''' key frmPOSPrinter uses) and sets m_blnSaveConfitFlag, after which callers apply it with
''' ReadReportConfigSub. The caller must set m_objListView before showing the form.
''' </summary>
Public Class frmListViewPrintSet
    ''' <summary>
    ''' The source list. Its columns, rows, row Tag and row Font decide what prints. It must be set
    ''' before Load, which reads its columns.
    ''' </summary>
    Public m_objListView As ListView
    Public m_strReportTitle As String = ""
    Public m_strReportSubTitle As String = ""
    Public m_blnAutoPaygeWidth As Boolean = True     '标题按页面宽度居中，否则按表格宽度
    Public m_blnAutoPaygeWidth1 As Boolean = True    '列宽按比例缩放到页面宽度，否则按原来的宽度
    Public m_blnAutoPaygeWidth2 As Boolean = True    '表格线画满页面宽度，否则按表格宽度
    ''' <summary>
    ''' Set only by ButtonX7 after a layout is saved; it stays False when the form closes without
    ''' saving.
    ''' </summary>
    Public m_blnSaveConfitFlag As Boolean

    ''' <summary>
    ''' Key under which ButtonX7 saves the layout, computed once in Load from m_objListView.
    ''' </summary>
    Private m_strConfigKey As String
    ''' <summary>
    ''' Index of the next source row to print. It carries over between PrintPage calls, so each page
    ''' continues where the last one stopped.
    ''' </summary>
    Private m_intPrintRow As Integer
    Private m_intPageNo As Integer
    ''' <summary>
    ''' Factor applied to text rectangles in DrawText; it is set per print job in BeginPrint.
    ''' </summary>
    Private m_sngTextScale As Single = 1

    ''' <summary>
    ''' Escape closes the form. F1 prints only while ButtonX2 is enabled, which needs at least one
    ''' installed printer.
    ''' </summary>
    Private Sub frmListViewPrintSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX2.Enabled Then ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmListViewPrintSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim p_strPrinter As String = ""
        ' Margins start at 50, half an inch, and keep that value unless ReadReportLayout supplies
        ' stored values.
        Dim p_dblTop As Double = 50, p_dblLeft As Double = 50
        Dim p_blnLandscape As Boolean = False
        Dim p_intWidths() As Integer = Nothing
        Dim p_intI As Integer
        Dim p_lvItem As ListViewItem

        SetFormIcon(Me)
        m_blnSaveConfitFlag = False
        Me.LabelReport1.Text = "[" & m_strReportTitle & "]" & "打印选项..."

        '列表中的列，宽度不大于3的列不打印
        For p_intI = 0 To m_objListView.Columns.Count - 1
            ' Each row of ListView1 mirrors the source column at the same index, with that
            ' column's width as the second sub-item. GetColumnWidths and DrawRow rely on this
            ' index match.
            p_lvItem = Me.ListView1.Items.Add(m_objListView.Columns(p_intI).Text)
            p_lvItem.SubItems.Add(m_objListView.Columns(p_intI).Width.ToString)
            p_lvItem.Checked = (m_objListView.Columns(p_intI).Width > 3)
        Next

        '保存过的打印机、边距和方向
        m_strConfigKey = GetListViewConfigKey(m_objListView)
        ReadReportLayout(m_strConfigKey, p_strPrinter, p_dblTop, p_dblLeft, p_blnLandscape, p_intWidths)
        Me.TextBox1.Text = p_dblTop.ToString
        Me.TextBox2.Text = p_dblLeft.ToString
        Me.CheckBox1.Checked = p_blnLandscape

        LoadPrinterList(p_strPrinter)
        ' With no printer installed, both print and preview stay disabled.
        Me.ButtonX2.Enabled = (Me.ComboBox1.Items.Count > 0)
        Me.ButtonX4.Enabled = Me.ButtonX2.Enabled
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '已安装的打印机，选中保存的打印机，否则选中默认打印机
    Private Sub LoadPrinterList(ByVal p_strPrinter As String)
        On Error GoTo L0
        Dim p_strName As String

        ' An empty stored name falls back to the printer that PrintDocument1 currently holds.
        If p_strPrinter = "" Then p_strPrinter = Me.PrintDocument1.PrinterSettings.PrinterName
        For Each p_strName In PrinterSettings.InstalledPrinters
            Me.ComboBox1.Items.Add(p_strName)
        Next
        If Me.ComboBox1.Items.Contains(p_strPrinter) Then
            Me.ComboBox1.SelectedItem = p_strPrinter
        ElseIf Me.ComboBox1.Items.Contains(Me.PrintDocument1.PrinterSettings.PrinterName) Then
            Me.ComboBox1.SelectedItem = Me.PrintDocument1.PrinterSettings.PrinterName
        ElseIf Me.ComboBox1.Items.Count > 0 Then
            Me.ComboBox1.SelectedIndex = 0
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If Me.ListView1.SelectedItems.Count < 1 Then
            Me.NumericUpDown1.Enabled = False
            Exit Sub
        End If
        ' The width text is clamped to the spinner's range, and text that Val cannot read becomes
        ' 0. Setting Value raises ValueChanged when the value differs, which writes the width back
        ' and sets the check box from it.
        Me.NumericUpDown1.Value = Math.Min(Math.Max(CInt(Val(Me.ListView1.SelectedItems(0).SubItems(1).Text)), 0), Me.NumericUpDown1.Maximum)
        Me.NumericUpDown1.Enabled = True
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If Me.ListView1.SelectedItems.Count < 1 Then Exit Sub
        ' Ties the check box to the width: a width of 3 or less, such as 2, unchecks the column,
        ' while 4 or more checks it.
        Me.ListView1.SelectedItems(0).SubItems(1).Text = CInt(Me.NumericUpDown1.Value).ToString
        Me.ListView1.SelectedItems(0).Checked = (Me.NumericUpDown1.Value > 3)
    End Sub

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        '勾选一个隐藏的列时给它一个宽度
        If e.Item.SubItems.Count < 2 Then Exit Sub
        ' Checking a column of width 3 or less gives it a width of 80, and also updates the
        ' spinner when that row is selected.
        If e.Item.Checked AndAlso Val(e.Item.SubItems(1).Text) <= 3 Then
            e.Item.SubItems(1).Text = "80"
            If e.Item.Selected Then Me.NumericUpDown1.Value = 80
        End If
    End Sub

    '各列的打印宽度，不打印的列为0
    Private Function GetColumnWidths() As Integer()
        ' One entry per row of ListView1, that is, per source column, with 0 for an unchecked
        ' column.
        Dim p_intWidths(Me.ListView1.Items.Count - 1) As Integer
        Dim p_intI As Integer

        For p_intI = 0 To Me.ListView1.Items.Count - 1
            If Me.ListView1.Items(p_intI).Checked Then
                ' A checked column gets at least 4 (for example "2" becomes 4), so DrawRow, which
                ' skips widths of 3 or less, still prints it.
                p_intWidths(p_intI) = Math.Max(CInt(Val(Me.ListView1.Items(p_intI).SubItems(1).Text)), 4)
            End If
        Next
        Return p_intWidths
    End Function

    '把选择的打印机、方向和边距交给打印文档
    Private Sub SetPrintDocument()
        ' Margins are read as whole 1/100-inch units: "50.6" gives 51, and text that Val cannot
        ' read gives 0.
        Dim p_intTop As Integer = CInt(Val(Me.TextBox1.Text))
        Dim p_intLeft As Integer = CInt(Val(Me.TextBox2.Text))

        If Me.ComboBox1.Text <> "" Then Me.PrintDocument1.PrinterSettings.PrinterName = Me.ComboBox1.Text
        Me.PrintDocument1.DocumentName = m_strReportTitle
        Me.PrintDocument1.DefaultPageSettings.Landscape = Me.CheckBox1.Checked
        ' Margins takes left, right, top and bottom, so the left value is used for both sides and
        ' the top value for both top and bottom.
        Me.PrintDocument1.DefaultPageSettings.Margins = New Margins(p_intLeft, p_intLeft, p_intTop, p_intTop)
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Counters restart for each job, so a preview followed by a real print both start at row 0
        ' and page 1.
        m_intPrintRow = 0
        m_intPageNo = 0
        'Mono 的打印页上文字坐标按磅(1/72英寸)计，线条按页面单位(1/100英寸)；预览不受影响
        m_sngTextScale = IIf(Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not Me.PrintDocument1.PrintController.IsPreview, 0.72F, 1.0F)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim p_objFontTitle As New Font("宋体", 14, FontStyle.Bold)
        Dim p_objFont As New Font("宋体", 9)
        Dim p_objFontBold As New Font("宋体", 9, FontStyle.Bold)
        Dim p_objPen As New Pen(Color.Black)
        Dim p_objFormat As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        ' All positions are in page units of 1/100 inch, inside the margins.
        Dim p_rctPage As Rectangle = e.MarginBounds
        Dim p_intWidths() As Integer = GetColumnWidths()
        Dim p_intTotal As Integer, p_intI As Integer, p_intPrinted As Integer
        Dim p_fltScale As Single = 1, p_fltY As Single, p_fltRow As Single, p_fltTable As Single, p_fltRule As Single
        Dim p_lvItem As ListViewItem
        Dim p_strTag As String

        Try
            p_objFormat.Trimming = StringTrimming.EllipsisCharacter
            p_objFormat.LineAlignment = StringAlignment.Center
            m_intPageNo += 1

            For p_intI = 0 To p_intWidths.Length - 1
                p_intTotal += p_intWidths(p_intI)
            Next
            ' Example: a page width of 750 with column widths 100, 200, 0 and 150 gives a total of
            ' 450 and a scale of 750/450, about 1.67, so the table spans the page. Without scaling
            ' the factor stays 1 and the table is 450 wide.
            If m_blnAutoPaygeWidth1 AndAlso p_intTotal > 0 Then p_fltScale = p_rctPage.Width / p_intTotal
            ' Never wider than the page, since DrawRow stops at the right margin.
            p_fltTable = Math.Min(p_intTotal * p_fltScale, p_rctPage.Width)
            p_fltRule = IIf(m_blnAutoPaygeWidth2, p_rctPage.Width, p_fltTable)
            ' Row height is the body font height plus 6 units of padding.
            p_fltRow = p_objFont.GetHeight(e.Graphics) + 6

            '标题、副标题
            p_fltY = p_rctPage.Top
            p_objFormat.Alignment = StringAlignment.Center
            DrawText(e.Graphics, m_strReportTitle, p_objFontTitle,
                                  New RectangleF(p_rctPage.Left, p_fltY, IIf(m_blnAutoPaygeWidth, p_rctPage.Width, p_fltTable), p_objFontTitle.GetHeight(e.Graphics) + 4), p_objFormat)
            p_fltY += p_objFontTitle.GetHeight(e.Graphics) + 8
            p_objFormat.Alignment = StringAlignment.Near
            DrawText(e.Graphics, m_strReportSubTitle, p_objFont, New RectangleF(p_rctPage.Left, p_fltY, p_rctPage.Width, p_fltRow), p_objFormat)
            p_fltY += p_fltRow

            '列标题
            e.Graphics.DrawLine(p_objPen, p_rctPage.Left, p_fltY, p_rctPage.Left + p_fltRule, p_fltY)
            DrawRow(e.Graphics, Nothing, p_intWidths, p_fltScale, p_rctPage, p_fltY, p_fltRow, p_objFontBold, p_objFormat)
            p_fltY += p_fltRow
            e.Graphics.DrawLine(p_objPen, p_rctPage.Left, p_fltY, p_rctPage.Left + p_fltRule, p_fltY)

            '表格行，每页至少一行；留出页码的一行
            While m_intPrintRow < m_objListView.Items.Count AndAlso (p_intPrinted = 0 OrElse p_fltY + p_fltRow <= p_rctPage.Bottom - p_fltRow)
                ' The loop test lets a row start at most two row heights above Bottom. For
                ' example, with Bottom 1050 and a row height of 20, a row starting at y=1010 still
                ' prints.
                p_lvItem = m_objListView.Items(m_intPrintRow)
                p_strTag = CStr(p_lvItem.Tag)
                ' Tag "--" draws a solid rule and "-*-" a dotted one instead of a row. Each takes
                ' only 0.4 of a row height (8 units for a 20-unit row) and counts as a printed
                ' row.
                If p_strTag = "--" Or p_strTag = "-*-" Then
                    p_objPen.DashStyle = IIf(p_strTag = "--", Drawing2D.DashStyle.Solid, Drawing2D.DashStyle.Dot)
                    e.Graphics.DrawLine(p_objPen, p_rctPage.Left, p_fltY + 2, p_rctPage.Left + p_fltRule, p_fltY + 2)
                    ' The pen is shared with later lines, so its dash style is set back to solid.
                    p_objPen.DashStyle = Drawing2D.DashStyle.Solid
                    p_fltY += p_fltRow * 0.4
                Else
                    ' Rows whose own font is bold print in the bold body font.
                    DrawRow(e.Graphics, p_lvItem, p_intWidths, p_fltScale, p_rctPage, p_fltY, p_fltRow, IIf(p_lvItem.Font.Bold, p_objFontBold, p_objFont), p_objFormat)
                    p_fltY += p_fltRow
                End If
                m_intPrintRow += 1
                p_intPrinted += 1
            End While
            e.Graphics.DrawLine(p_objPen, p_rctPage.Left, p_fltY, p_rctPage.Left + p_fltRule, p_fltY)

            '页码
            p_objFormat.Alignment = StringAlignment.Center
            ' The page number sits in the last row height above the bottom margin, which is the
            ' space the loop condition keeps free.
            DrawText(e.Graphics, "第 " & m_intPageNo & " 页", p_objFont, New RectangleF(p_rctPage.Left, p_rctPage.Bottom - p_fltRow, p_rctPage.Width, p_fltRow), p_objFormat)

            ' Another page is requested while source rows remain; m_intPrintRow carries the
            ' position into the next call.
            e.HasMorePages = (m_intPrintRow < m_objListView.Items.Count)
        Finally
            ' New fonts, a new pen and a new format are made for each page and released here, even
            ' when drawing throws.
            p_objFontTitle.Dispose()
            p_objFont.Dispose()
            p_objFontBold.Dispose()
            p_objPen.Dispose()
            p_objFormat.Dispose()
        End Try
    End Sub

    '画一行：p_lvItem 为 Nothing 时画列标题；超出页面右边的列不画
    Private Sub DrawRow(ByVal p_objGraphics As Graphics, ByVal p_lvItem As ListViewItem, ByVal p_intWidths() As Integer, ByVal p_fltScale As Single,
                        ByVal p_rctPage As Rectangle, ByVal p_fltY As Single, ByVal p_fltRow As Single, ByVal p_objFont As Font, ByVal p_objFormat As StringFormat)
        Dim p_fltX As Single = p_rctPage.Left, p_fltWidth As Single
        Dim p_intI As Integer
        Dim p_strText As String

        ' x advances only by the width actually drawn, so columns stay packed from left to right.
        For p_intI = 0 To p_intWidths.Length - 1
            If p_intWidths(p_intI) > 3 Then
                ' A column is cut off at the right margin, and once no room is left the remaining
                ' columns are dropped.
                p_fltWidth = Math.Min(p_intWidths(p_intI) * p_fltScale, p_rctPage.Right - p_fltX)
                If p_fltWidth <= 0 Then Exit For
                If p_lvItem Is Nothing Then
                    p_strText = m_objListView.Columns(p_intI).Text
                ElseIf p_intI < p_lvItem.SubItems.Count Then
                    p_strText = p_lvItem.SubItems(p_intI).Text
                Else
                    p_strText = ""
                End If
                ' Alignment follows the source column, and the change stays on the shared format
                ' for the next cell.
                Select Case m_objListView.Columns(p_intI).TextAlign
                    Case HorizontalAlignment.Right : p_objFormat.Alignment = StringAlignment.Far
                    Case HorizontalAlignment.Center : p_objFormat.Alignment = StringAlignment.Center
                    Case Else : p_objFormat.Alignment = StringAlignment.Near
                End Select
                DrawText(p_objGraphics, p_strText, p_objFont, New RectangleF(p_fltX, p_fltY, p_fltWidth, p_fltRow), p_objFormat)
                p_fltX += p_fltWidth
            End If
        Next
    End Sub

    '在矩形中画文字，裁剪到矩形 (文字本身不裁剪: Mono 打印页上的文字裁剪位置不对)
    Private Sub DrawText(ByVal p_objGraphics As Graphics, ByVal p_strText As String, ByVal p_objFont As Font, ByVal p_rctText As RectangleF, ByVal p_objFormat As StringFormat)
        ' The clip uses the unscaled rectangle, in page units like the lines, while the text
        ' rectangle is scaled. For example, with 0.72 an X of 100 becomes 72, which is one inch
        ' either way.
        p_objGraphics.SetClip(p_rctText)
        p_objGraphics.DrawString(p_strText, p_objFont, Brushes.Black, New RectangleF(p_rctText.X * m_sngTextScale, p_rctText.Y * m_sngTextScale,
                                 p_rctText.Width * m_sngTextScale, p_rctText.Height * m_sngTextScale), p_objFormat)
        ' The clip is removed so the following lines and text are not confined to this cell.
        p_objGraphics.ResetClip()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        ' Printer, orientation and margins are applied before printing. The form closes only when
        ' Print returns without error; otherwise a message is shown and the form stays open.
        SetPrintDocument()
        Me.PrintDocument1.Print()
        Me.Close()
        Exit Sub
L0:
        MsgBox("打印失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo L0
        ' Uses the same settings as a real print. The form stays open after the preview so the
        ' user can still print.
        SetPrintDocument()
        Me.PrintPreviewDialog1.ShowDialog(Me)
        Exit Sub
L0:
        MsgBox("打印预览失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo L0
        ' Margins are stored as the numbers Val reads, and widths as GetColumnWidths returns them,
        ' with 0 for columns that are not printed.
        SaveReportLayout(m_strConfigKey, Me.ComboBox1.Text, Val(Me.TextBox1.Text), Val(Me.TextBox2.Text), Me.CheckBox1.Checked, GetColumnWidths())
        m_blnSaveConfitFlag = True
        ShowTostMessage(Me, "已成功保存当前配置样式为默认格式！", 2000, True)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
End Class
