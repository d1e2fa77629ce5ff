''' <summary>
''' Previews and prints a receipt for a member account top-up. Callers fill the public fields before
''' the form is shown. Load copies them into labels, looks up a voucher code in VIP_Consume_List,
''' applies the saved printer and shows its name in the title. PrintPage redraws each label's text
''' at its on-form position plus fixed offsets, along with the two separator lines that DrawLines
''' paints on Panel1. A printer picked through Button3 is written back to main_ParamList, so later
''' instances start with it.
''' </summary>
Public Class frmVIPInputPayPrint

    Public m_strPayType As String '充值方式
    Public m_strPayFor As String '充值金额
    Public m_strPayFree As String '赠送金额
    Public m_strVIPLeave As String '账户余额
    Public m_strVIPNo As String '会员账户
    Public m_strVIPName As String '会员名称
    Public m_strVIPSubNo As String '会员卡编号
    Public m_strVIPSubName As String '会员卡名称
    Public m_strVIPChainNo As String '会员卡所属分店号
    Public m_strSalerName As String '营销员
    ''' <summary>
    ''' Shown in the label as yyyy-MM-dd HH:mm, so seconds are dropped.
    ''' </summary>
    Public m_datPayForDate As Date
    ''' <summary>
    ''' The voucher lookup runs only when this holds digits alone, optionally padded with
    ''' whitespace.
    ''' </summary>
    Public m_strListNo As String


    Private m_strDefPrinterName As String
    ''' <summary>
    ''' Stays empty unless the Remarks of the matching list row contains "PayID:".
    ''' </summary>
    Private strPayForMCHPayBillNo As String = "" '充值凭证码

    ''' <summary>
    ''' Esc acts like the close button and F1 like the print button.
    ''' </summary>
    Private Sub frmVIPInputPayPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Lines drawn through CreateGraphics are not kept by the control, so each repaint has to draw
    ''' them again.
    ''' </summary>
    Private Sub frmVIPInputPayPrint_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Call DrawLines()
    End Sub

    Private Sub SetDefPrinterName()
        '默认的打印机名称
        '======================Update==========================
        '更新: 2010-01-20
        On Error GoTo L0

        ' When the saved name is empty, PrintDocument1 keeps the printer it already had. A failure
        ' is cleared silently with the same result.
        m_strDefPrinterName = Trim(main_ParamList.m_strVIPInputPayForPrinter)
        If m_strDefPrinterName = "" Then
            '读取错误，没有指定

        Else
            PrintDocument1.PrinterSettings.PrinterName = m_strDefPrinterName
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub DisplayCurrentPrinter()
        '显示当前的打印机
        '======================Update==========================
        '更新: 2010-01-20
        On Error GoTo L0

        ' Stores the name in the shared parameter list, so the current choice becomes the default
        ' for the next receipt.
        Me.Text = "打印选项设置.." & "[" & Trim(PrintDocument1.PrinterSettings.PrinterName) & "]"
        '记录最后一次选择的打印机
        main_ParamList.m_strVIPInputPayForPrinter = PrintDocument1.PrinterSettings.PrinterName
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub LoadTradeBillNo()
        '查询此充值ID的充值凭证码
        '======================Update==========================
        '更新: 2010-01-20
        On Error GoTo L0

        Dim strRemarks As String = "" '备注
        ' m_strListNo is joined unquoted into the SQL text, so only a numeric value is let
        ' through. For example, "" or "12a" exits here and leaves the voucher code empty.
        If Not System.Text.RegularExpressions.Regex.IsMatch(m_strListNo & "", "^\s*[0-9]+\s*$") Then Exit Sub
        sqlstr = "SELECT Remarks FROM VIP_Consume_List WHERE List_No=" & m_strListNo
        ' The result goes into the shared mds. Only the first row's Remarks is read.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    strRemarks = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                End If
            End If
            ' Empties the shared dataset after use.
            mds.Clear()
        End If

        If strRemarks.Length > 0 Then
            '提取出ID
            Dim ipos As Integer
            ipos = InStr(strRemarks, "PayID:")
            If ipos > 0 Then
                ' InStr is 1-based and "PayID:" is 6 characters long, so Mid starts right after
                ' the colon. For example, with "Cash PayID:ABC123456", ipos is 6 and the code
                ' takes "ABC123456", together with any text that follows.
                strPayForMCHPayBillNo = Mid(strRemarks, ipos + 6)
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmVIPInputPayPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=================================================================
        Call SetFormIcon(Me)
        '设置标题
        Label3.Text = "会员账户: [" & Trim(m_strVIPNo) & "]" & Trim(m_strVIPName)
        Label4.Text = "会员卡名: [" & Trim(m_strVIPSubNo) & "]" & Trim(m_strVIPSubName)
        Label5.Text = "会员属地: " & Trim(m_strVIPChainNo)
        Label6.Text = "充值方式: " & Trim(m_strPayType)
        Label7.Text = "充值金额: " & Trim(m_strPayFor)
        Label8.Text = "赠送金额: " & Trim(m_strPayFree)
        Label9.Text = "充值时间: " & Trim(m_datPayForDate.ToString("yyyy-MM-dd HH:mm"))

        Label10.Text = "分店编号: " & Trim(main_ParamList.m_strLocalChainNo)
        Call LoadTradeBillNo()
        ' The voucher is shown only when it is longer than 8 characters. "ABC123456" gives
        ' "No.ABC123456"; anything shorter falls back to the list number.
        If strPayForMCHPayBillNo.Length > 8 Then
            Label17.Text = "No." & Trim(strPayForMCHPayBillNo)
        Else
            Label17.Text = "流水编号: " & Trim(m_strListNo)
        End If
        Label18.Text = "账户余额: " & Trim(m_strVIPLeave)

        Label11.Text = "酒店: " & Trim(main_ParamList.m_strCurrentChainName)
        Label12.Text = "电话: " & Trim(main_ParamList.m_strCurrentChainTelNo)
        Label13.Text = "地址: " & Trim(main_ParamList.m_strCurrentChainAddres)
        '2013-01-20
        Label14.Text = "营销员: " & Trim(m_strSalerName)

        ' Panel2 is kept two pixels wider and taller than Panel1.
        Panel2.Width = Panel1.Width + 2
        Panel2.Height = Panel1.Height + 2

        Call DrawLines()
        ' The saved printer must be applied before DisplayCurrentPrinter, so the title names it
        ' and the same name is stored again.
        Call SetDefPrinterName()
        Call DisplayCurrentPrinter()
    End Sub

    Private Sub DrawLines()
        On Error GoTo L0
        ' The drawing is not persistent; the Paint handler calls this again.
        Dim g As Graphics = Panel1.CreateGraphics
        '1 - 画边框
        Dim p As New Pen(Color.Red)
        p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        '2 - 画分割线
        g.DrawLine(Pens.Black, 6, 108, 260, 108)
        ' These y positions (108 and 221) must match the lines drawn in PrintPage, so preview and
        ' printout agree.
        g.DrawLine(Pens.Black, 6, 221, 260, 221)

        p.Dispose()
        p = Nothing
        g.Dispose()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '======================Update==============================
        '上补:  2009-05-05
        On Error GoTo L0

        ' Every label is printed at its form position shifted by iLeft and i. For example, a label
        ' at Left 6, Top 20 prints at (7, 30).
        Dim i As Integer = 10
        Dim iLeft As Integer = 1
        Dim ExtLine As Integer = 10

        '2013-01-20
        e.Graphics.DrawString(Label2.Text, Label2.Font, Brushes.Black, Label2.Left + iLeft, Label2.Top + i)
        e.Graphics.DrawString(Label3.Text, Label3.Font, Brushes.Black, Label3.Left + iLeft, Label3.Top + i)
        e.Graphics.DrawString(Label4.Text, Label4.Font, Brushes.Black, Label4.Left + iLeft, Label4.Top + i)
        e.Graphics.DrawString(Label5.Text, Label5.Font, Brushes.Black, Label5.Left + iLeft, Label5.Top + i)
        e.Graphics.DrawString(Label6.Text, Label6.Font, Brushes.Black, Label6.Left + iLeft, Label6.Top + i)
        e.Graphics.DrawString(Label7.Text, Label7.Font, Brushes.Black, Label7.Left + iLeft, Label7.Top + i)
        e.Graphics.DrawString(Label8.Text, Label8.Font, Brushes.Black, Label8.Left + iLeft, Label8.Top + i)
        e.Graphics.DrawString(Label9.Text, Label9.Font, Brushes.Black, Label9.Left + iLeft, Label9.Top + i)
        e.Graphics.DrawString(Label10.Text, Label10.Font, Brushes.Black, Label10.Left + iLeft, Label10.Top + i)
        '酒店
        e.Graphics.DrawString(Label11.Text, Label11.Font, Brushes.Black, Label11.Left + iLeft, Label11.Top + i)
        e.Graphics.DrawString(Label12.Text, Label12.Font, Brushes.Black, Label12.Left + iLeft, Label12.Top + i)
        e.Graphics.DrawString(Label13.Text, Label13.Font, Brushes.Black, Label13.Left + iLeft, Label13.Top + i)

        e.Graphics.DrawString(Label17.Text, Label17.Font, Brushes.Black, Label17.Left + iLeft, Label17.Top + i)
        e.Graphics.DrawString(Label18.Text, Label18.Font, Brushes.Black, Label18.Left + iLeft, Label18.Top + i)

        e.Graphics.DrawString(Label14.Text, Label14.Font, Brushes.Black, Label14.Left + iLeft, Label14.Top + i)

        e.Graphics.DrawLine(Pens.Black, 6 + iLeft, 108 + i, 260 + iLeft, 108 + i)
        ' The same separators as DrawLines, moved by the same offsets as the text.
        e.Graphics.DrawLine(Pens.Black, 6 + iLeft, 221 + i, 260 + iLeft, 221 + i)

        '2014-12-22
        e.Graphics.DrawString(".", Label13.Font, Brushes.Black, 3 + iLeft, Label13.Top + Label13.Height + i + ExtLine)

        ' After the dot placed ExtLine below Label13's bottom edge, the job ends here as one page.
        e.HasMorePages = False

        Exit Sub
L0:
        ' A drawing error is swallowed, so the page may come out partly drawn with no message.
        Err.Clear()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印
        '2010-03-12
        On Error GoTo L0
        Dim iCopys As Integer = 1

        ' These margins are set on every print. They replace the 1/10/1/1 margins set when a
        ' printer is chosen.
        PrintDocument1.DefaultPageSettings.Margins.Left = 2
        PrintDocument1.DefaultPageSettings.Margins.Top = 2
        PrintDocument1.DefaultPageSettings.Margins.Right = 2
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 2

        ' Raises PrintPage. Any failure reaches the handler below and is shown to the user.
        PrintDocument1.Print()
        Exit Sub
L0:
        MsgBox("打印失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '3- 设置打印机
        Me.PrintDialog1.PrinterSettings = Me.PrintDocument1.PrinterSettings()
        If Me.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings()
            ' Page settings are taken from the chosen printer before margins are applied. Button2
            ' later sets all four margins to 2.
            Me.PrintDocument1.DefaultPageSettings = PrintDialog1.PrinterSettings.DefaultPageSettings
            Me.PrintDocument1.DefaultPageSettings.Margins.Left = 1
            Me.PrintDocument1.DefaultPageSettings.Margins.Top = 10
            Me.PrintDocument1.DefaultPageSettings.Margins.Bottom = 1
            Me.PrintDocument1.DefaultPageSettings.Margins.Right = 1

            ' Updates the title and saves the chosen printer in main_ParamList.
            Call DisplayCurrentPrinter()
        End If
    End Sub
End Class
