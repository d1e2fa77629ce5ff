Public Class frmPOSPrinter
    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads its parent chain, name and font.
    ''' </summary>
    Public m_objListView As System.Windows.Forms.ListView
    Public m_blnUpdateFlag As Boolean
    Public m_strReportTitle As String
    ''' <summary>
    ''' Config key: the name of the first ancestor whose name starts with "FRM", followed by the
    ''' list view name, e.g. "frmSales" + "lvBill" gives "frmSaleslvBill".
    ''' </summary>
    Private m_strReprotFormName As String
    ''' <summary>
    ''' Printer name read from the stored config; if none is stored, it holds the current printer's
    ''' name.
    ''' </summary>
    Private m_strDefPrinterName As String '缺省打印机名称

    Private m_lvOldFont As Font, m_lvNewFont As Font
    ''' <summary>
    ''' Set to True before Print so that the first PrintPage call clears its Static counters left
    ''' over from an earlier job.
    ''' </summary>
    Private m_blnStartPrint As Boolean = True

    ''' <summary>
    ''' Printable width and height after the fixed left/top offsets, recomputed on every PrintPage
    ''' call.
    ''' </summary>
    Private m_intNowPageWidth As Integer
    Private m_intNowPageHeight As Integer

    Private Sub frmPOSPrinter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form; F1 prints only while the print button is enabled.
            ButtonX3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX2.Enabled Then ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmPOSPrinter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key must be resolved before ReadReportConfigSub runs, since that method looks up the
        ' stored settings by this name.
        GetListViewConfigName()
        m_strReprotFormName = m_strReprotFormName & m_objListView.Name

        m_lvOldFont = m_objListView.Font

        ReadReportConfigSub()

        SetDefPrinterName()
        ' Runs after ReadReportConfigSub because the margins come from TextBox1 and TextBox2,
        ' which that method fills.
        InitPrinterPapeSet()
        DisplayCurrentPrinter()
    End Sub

    Private Sub SetDefPrinterName()
        On Error GoTo L0
        ' An empty name leaves the document on whatever printer it already uses; an invalid name
        ' raises an error that is cleared.
        If m_strDefPrinterName = "" Then Exit Sub
        PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub DisplayCurrentPrinter()
        On Error GoTo L0
        Me.LabelReport1.Text = "[" & m_strReportTitle & "]" & "打印选项..."
        Me.Text = "打印选项设置.." & "[" & Trim(Me.PrintDocument1.PrinterSettings.PrinterName) & "]"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub InitPrinterPapeSet()
        With Me.PrintDocument1.DefaultPageSettings
            .Landscape = False
            .Margins.Bottom = 1
            .Margins.Right = 0
            ' TextBox1 holds the top margin and TextBox2 the left margin, in hundredths of an
            ' inch, converted to the Integer Margins values.
            .Margins.Top = main_ParamList.StringToDouble(Me.TextBox1.Text)
            .Margins.Left = main_ParamList.StringToDouble(Me.TextBox2.Text)
        End With
    End Sub
    Private Sub ReadReportConfigSub()
        Dim intFind As Integer
        Dim strTemp, strLeft As String
        Dim dblValue As Double

        On Error GoTo L0

        m_strDefPrinterName = GetDefPrinterName()

        strLeft = Trim(ReadReportConfig(m_strReprotFormName))
        ' If nothing is stored, the defaults from the designer and the current printer remain.
        If Len(strLeft) < 1 Then Exit Sub

        intFind = InStr(1, strLeft, "/*/,", vbBinaryCompare)
        If intFind > 0 Then
            strTemp = Mid(strLeft, 1, intFind - 1)
        Else
            strTemp = ""
        End If
        m_strDefPrinterName = strTemp

        strLeft = Mid(strLeft, intFind + 4)

        ' Each numeric field needs at least a digit and a comma, so a remainder shorter than two
        ' characters stops parsing.
        If Len(strLeft) < 2 Then Exit Sub

        intFind = InStr(1, strLeft, ",", vbBinaryCompare)
        If intFind > 0 Then
            strTemp = Mid(strLeft, 1, intFind - 1)
        Else
            strTemp = "1"
        End If
        ' Val reads only the leading number, so non-numeric text becomes 0.
        dblValue = Val(strTemp)

        Me.TextBox1.Text = Trim(dblValue.ToString)

        strLeft = Mid(strLeft, intFind + 1)

        If Len(strLeft) < 2 Then Exit Sub

        intFind = InStr(1, strLeft, ",", vbBinaryCompare)
        If intFind > 0 Then
            strTemp = Mid(strLeft, 1, intFind - 1)
        Else
            strTemp = "1"
        End If
        dblValue = Val(strTemp)

        Me.TextBox2.Text = Trim(dblValue.ToString)

        strLeft = Mid(strLeft, intFind + 1)

        If Len(strLeft) < 2 Then Exit Sub

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub SaveReportConfigSub()
        Dim strText As String
        Dim dblValue As Double

        On Error GoTo L0

        ' The current document printer, including one chosen through ButtonX5, is what gets
        ' stored.
        m_strDefPrinterName = GetDefPrinterName()

        strText = ""


        strText = strText & m_strDefPrinterName & "/*/,"

        dblValue = Val(Me.TextBox1.Text)
        strText = strText & Trim(dblValue.ToString) & ","
        dblValue = Val(Me.TextBox2.Text)
        strText = strText & Trim(dblValue.ToString) & ","

        SaveReportConfig(m_strReprotFormName, strText)

        Exit Sub
L0:
        ' Errors are rethrown rather than cleared, so ButtonX7 can report the failure and skip
        ' applying the margins.
        Throw Err.GetException()
    End Sub

    Private Function GetDefPrinterName() As String
        On Error GoTo L0
        Dim strTemp As String = ""

        strTemp = Me.PrintDocument1.PrinterSettings.PrinterName
        ' If reading the printer name fails, the function returns an empty string instead.
        Return strTemp

L0:
        Err.Clear()

        Return ""
    End Function
    Private Sub GetListViewConfigName()
        On Error GoTo L0
        ' Climbs up to five parent levels looking for a name longer than three characters that
        ' starts with "FRM" in any case. If a parent is Nothing, the error handler leaves the last
        ' assigned name as the key.
        m_strReprotFormName = Trim(m_objListView.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then
                Exit Sub
            End If
        End If


        m_strReprotFormName = Trim(Me.m_objListView.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then
                Exit Sub
            End If
        End If


        m_strReprotFormName = Trim(Me.m_objListView.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then
                Exit Sub
            End If
        End If


        m_strReprotFormName = Trim(Me.m_objListView.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then
                Exit Sub
            End If
        End If


        m_strReprotFormName = Trim(Me.m_objListView.Parent.Parent.Parent.Parent.Parent.Name)
        If m_strReprotFormName.Length > 3 Then
            If UCase(Mid(m_strReprotFormName, 1, 3)) = "FRM" Then
                Exit Sub
            End If
        End If


        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        Try
            ' A failed save stops here, so the margins are applied and the toast is shown only
            ' after a successful write.
            SaveReportConfigSub()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.Text)
            Exit Sub
        End Try
        InitPrinterPapeSet()
        ShowTostMessage(Me, "已成功保存当前配置样式为默认格式！", 2000, True)
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        On Error GoTo L2

        ' Static values survive between PrintPage calls and are reset both at the start of a job
        ' and after each page.
        Static intListItemIndex As Integer = 0
        Static lngY_Diff As Long = 0
        Static fltNowRefuseLine As Single

        If Me.m_blnStartPrint Then
            intListItemIndex = 0
            lngY_Diff = 0
            fltNowRefuseLine = 0
            Me.m_blnStartPrint = False
        End If

        Dim objPenBlack As Pen
        Dim blnIsBold As Boolean
        Dim fltY As Single
        Dim lvFont As Font, lbFont As Font, lbFont_Bold As Font
        Dim intColCount As Integer, intRowCount As Integer, I As Integer, J As Integer
        Dim strTag As String
        Dim fltSingleColHeight As Single
        Dim fltSingleColShowCount As Single
        Dim lngNowColX As Long

        Dim fltLeftMar As Single = 1
        Dim fltTopMar As Single = 1

        lbFont = New Font("宋体", 13, FontStyle.Bold)
        lbFont_Bold = New Font("宋体", 9, FontStyle.Bold)
        lvFont = New Font("宋体", 9)
        objPenBlack = New Pen(Color.Black)
        Dim fltScale As Single
        Dim fltRowHeight As Single
        Dim fltXBeginLine As Single
        Dim fltUseTopMar As Single

        fltScale = 1

        Dim strItemText As String = "打印测试文字信息"
        fltTopMar = 20
        fltLeftMar = 1

        ' The margins affect MarginBounds, but drawing uses fixed offsets of x=1 and y=20, so only
        ' these size fields depend on them.
        Me.m_intNowPageWidth = e.MarginBounds.Width - fltLeftMar
        Me.m_intNowPageHeight = e.MarginBounds.Height - fltTopMar

        fltSingleColHeight = lbFont.GetHeight(e.Graphics)
        fltXBeginLine = 300
        fltY = fltTopMar
        e.Graphics.DrawString("    " & Me.m_strReportTitle, lbFont, Brushes.Black, fltLeftMar, fltY)
        ' The title line takes 1.5 heights of the 13pt title font before the first row.
        fltY = fltY + fltSingleColHeight * 1.5

        intRowCount = m_objListView.Items.Count
        intColCount = m_objListView.Columns.Count

        If intRowCount <= 0 Then
            GoTo L0ExitPage
        End If

        ' Row pitch is the 9pt font height plus 8 units of padding.
        fltSingleColHeight = lvFont.GetHeight(e.Graphics) + 8
        '取得一页可以显示的行数
        fltSingleColShowCount = e.MarginBounds.Height / fltSingleColHeight

        fltUseTopMar = 16 * fltScale + 2


        For I = 0 To intRowCount - 1
            strItemText = Me.m_objListView.Items(I).Text
            strTag = CStr(Me.m_objListView.Items(I).Tag)
            If m_objListView.Items(I).Font.Bold Then
                blnIsBold = True
            Else
                blnIsBold = False
            End If
            ' A Tag of "--" draws a solid rule and "-*-" draws a dotted rule, from x=1 to x=300, 2
            ' units above the current y. Each rule advances y by only 0.4 of a row.
            If strTag = "--" Then
                objPenBlack.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                fltRowHeight = 2
                e.Graphics.DrawLine(objPenBlack, fltLeftMar, fltY - fltRowHeight, fltXBeginLine, fltY - fltRowHeight)
                fltY = fltY + fltSingleColHeight * 0.4
            ElseIf strTag = "-*-" Then
                objPenBlack.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                fltRowHeight = 2
                e.Graphics.DrawLine(objPenBlack, fltLeftMar, fltY - fltRowHeight, fltXBeginLine, fltY - fltRowHeight)
                fltY = fltY + fltSingleColHeight * 0.4
            Else
                If blnIsBold Then
                    e.Graphics.DrawString(strItemText, lbFont_Bold, Brushes.Black, fltLeftMar, fltY)
                Else
                    e.Graphics.DrawString(strItemText, lvFont, Brushes.Black, fltLeftMar, fltY)
                End If
                If intColCount > 1 Then
                    '如果多于一个列需要输出后面的列内容
                    lngNowColX = fltLeftMar
                    ' Later columns start at the cumulative widths. Columns 3 units wide or
                    ' narrower are neither drawn nor counted: with widths 120, 2 and 80, the third
                    ' column prints at x=121.
                    lngNowColX = lngNowColX + Me.m_objListView.Columns(0).Width * fltScale
                    For J = 2 To intColCount
                        If Me.m_objListView.Columns(J - 1).Width > 3 Then
                            strItemText = Me.m_objListView.Items(I).SubItems(J - 1).Text
                            If blnIsBold Then
                                e.Graphics.DrawString(strItemText, lbFont_Bold, Brushes.Black, lngNowColX, fltY)
                            Else
                                e.Graphics.DrawString(strItemText, lvFont, Brushes.Black, lngNowColX, fltY)
                            End If
                            lngNowColX = lngNowColX + Me.m_objListView.Columns(J - 1).Width * fltScale
                        End If

                    Next
                End If

                '无论是否输出，都加一
                fltY = fltY + fltSingleColHeight

            End If
            intListItemIndex = intListItemIndex + 1
        Next
L0ExitPage:
        ' Every row is drawn on this one page, so the job always ends after a single page.
        e.HasMorePages = False

        intListItemIndex = 0
        lngY_Diff = 0
        fltNowRefuseLine = 0

        lvFont.Dispose()
        lvFont = Nothing

        lbFont_Bold.Dispose()
        lbFont_Bold = Nothing

        lbFont.Dispose()
        lbFont = Nothing

        objPenBlack.Dispose()
        objPenBlack = Nothing

        Exit Sub
L2:
        ' On any drawing error, the same GDI objects are disposed and the error is cleared, so the
        ' job ends without a message.
        lvFont.Dispose()
        lvFont = Nothing
        lbFont_Bold.Dispose()
        lbFont_Bold = Nothing
        lbFont.Dispose()
        lbFont = Nothing

        objPenBlack.Dispose()
        objPenBlack = Nothing


        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '进入打印阶段
        Me.m_blnStartPrint = True
        ' Mono's preview control leaves its preview controller on the document, so the printer's
        ' own controller is set back before printing.
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        PrintDocument1.Print()

        ' The form closes once Print returns, whether or not anything was drawn.
        Me.Close()
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' Starts the dialog from the document's current settings, so Cancel changes nothing.
        Me.PrintDialog1.PrinterSettings = Me.PrintDocument1.PrinterSettings 'set default printer settings
        If Me.PrintDialog1.ShowDialog = DialogResult.OK Then
            Me.PrintDocument1.PrinterSettings = Me.PrintDialog1.PrinterSettings
            ' Adopts the chosen printer's page defaults, then forces margins of left 0, top 10,
            ' bottom 1 and right 0. This does not touch TextBox1 or TextBox2.
            Me.PrintDocument1.DefaultPageSettings = Me.PrintDialog1.PrinterSettings.DefaultPageSettings()

            Me.PrintDocument1.DefaultPageSettings.Margins.Left = 0
            Me.PrintDocument1.DefaultPageSettings.Margins.Top = 10
            Me.PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
            Me.PrintDocument1.DefaultPageSettings.Margins.Right = 0

            ' Refreshes the window caption with the newly chosen printer name.
            Me.DisplayCurrentPrinter()
        End If

    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
End Class
