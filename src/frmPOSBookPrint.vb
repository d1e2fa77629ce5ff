' Previews and prints a booking bill through a Crystal Reports document. On load the booking
' number is normalized, InitPrintInform builds comma-joined table-number and payment strings in
' fields, and InitPrintData reads the bill row, fills the report parameters from those strings and
' from main_ParamList, and binds the report to the viewer. InitPrintInform must run first because
' InitPrintData reads the strings it builds. Every query reuses the shared Sqlstr and mds. Buttons
' and keys print, export, zoom or pick a printer, and closing the form detaches and disposes the
' report.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Public Class frmPOSBookPrint
    ''' <summary>
    ''' Set by the caller before the form loads. It is pasted into the SQL text as a bare number, so
    ''' Load rewrites a blank or non-numeric value to "0".
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Each table number is followed by a comma, e.g. "A01,A02,". The trailing comma survives
    ''' because only Trim is applied later.
    ''' </summary>
    Dim m_strTableNos As String
    ''' <summary>
    ''' Each entry is the type followed directly by its value and a comma, e.g. type "X" with value
    ''' 50 gives "X50,".
    ''' </summary>
    Dim m_strPayForText As String
    ''' <summary>
    ''' Kept at form level so FormClosed can close and dispose the document the viewer shows.
    ''' </summary>
    Dim m_objRptDoc As ReportDocument
    ''' <summary>
    ''' Escape acts as Button2 (close) and F1 as Button1 (print and close), but only while that
    ''' button is enabled.
    ''' </summary>
    Private Sub frmPOSBookPrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmPOSBookPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc
        ' "12a" fails TryParse, and so does a blank value, so either becomes "0". The parsed
        ' number itself is not kept; only the string is used afterwards.
        If Trim$(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If
        Dim p_lListNo As Long
        If Not Long.TryParse(Trim$(m_strBListNo), p_lListNo) Then
            m_strBListNo = "0"
        End If
        ' This order is required because InitPrintData puts m_strTableNos and m_strPayForText into
        ' report parameters.
        Call InitPrintInform()
        Call InitPrintData()
        Text = "预订单打印   " & Trim$(main_ParamList.m_strBookPrinterName)
        Exit Sub
' Any load error is cleared silently, and the form opens with whatever state was reached.
errProc:
        Err.Clear()
    End Sub

    Private Sub frmPOSBookPrint_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo errProc
        ' The viewer is stretched to the form's right and bottom edges, less fixed offsets of 7
        ' and 26.
        CrystalReportViewer1.Width = Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Width - ItemPanel1.Left - 7
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    Private Sub frmPOSBookPrint_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error GoTo errProc
        If m_objRptDoc IsNot Nothing Then
            ' The viewer is detached before the document is closed and disposed, so it holds no
            ' reference to a disposed report.
            CrystalReportViewer1.ReportSource = Nothing
            m_objRptDoc.Close()
            m_objRptDoc.Dispose()
            m_objRptDoc = Nothing
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    Private Sub InitPrintInform()
        On Error GoTo errProc
        Dim lRow As Integer
        Dim i As Integer
        Dim s_strTemp As String
        Dim p_dblTemp As Double
        m_strTableNos = ""
        m_strPayForText = ""
        ' Sorting by TableNo keeps the printed list in ascending order.
        Sqlstr = "SELECT TableNo FROM TCP_Book_Table Where BListNo=" & Trim$(m_strBListNo) & " Order By TableNo ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        ' mds is shared, so it is cleared before each reassignment and again after it has been
        ' read, so rows from one query never mix with the next.
        mds = GetDateSet(Sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                lRow = mds.Tables(0).Rows.Count - 1
                For i = 0 To lRow
                    ' Rows with a null TableNo are skipped, so no empty entries are added.
                    If IsDBNull(mds.Tables(0).Rows(i)("TableNo")) = False Then
                        s_strTemp = Trim$(mds.Tables(0).Rows(i)("TableNo"))
                        m_strTableNos = m_strTableNos & s_strTemp & ","
                    End If
                Next
            End If
            mds.Clear()
        End If
        '其他付款类型
        Sqlstr = "SELECT PayForType,PayForVal FROM TCP_Book_PayFor Where BListNo=" & Trim$(m_strBListNo) & " Order By PayForType ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(Sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                lRow = mds.Tables(0).Rows.Count - 1
                For i = 0 To lRow
                    ' A null value counts as 0. A row whose type is null is dropped even when it
                    ' has a value. A value of 50.5 is written as "50.5".
                    If IsDBNull(mds.Tables(0).Rows(i)("PayForVal")) = False Then
                        p_dblTemp = mds.Tables(0).Rows(i)("PayForVal")
                    Else
                        p_dblTemp = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i)("PayForType")) = False Then
                        s_strTemp = Trim$(mds.Tables(0).Rows(i)("PayForType"))
                        m_strPayForText = m_strPayForText & s_strTemp & Trim$(p_dblTemp.ToString()) & ","
                    End If
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
errProc:
        ' Errors are swallowed. The two strings may be partly built, and InitPrintData still runs
        ' with them.
        Err.Clear()
    End Sub
    Private Sub InitPrintData()
        On Error GoTo errProc
        Dim p_objrptDoc As New TCP预订单
        m_objRptDoc = p_objrptDoc
        Dim p_blnPrint As Boolean
        '==========需要传入的参数==========
        Dim p_strNoStart As String = "TP"
        Dim p_lBookNo As Long
        Dim p_strBookNo As String
        Dim mstrLoginName As String
        Dim mstrCurrentTime As String
        Dim p_strCurrentChainName As String
        Dim p_strNameTel As String
        Dim p_strNameAddrss As String
        Dim params As CrystalDecisions.Shared.ParameterValues
        Dim paramDiscreteValue As ParameterDiscreteValue '参数值
        p_lBookNo = main_ParamList.StringToLong(m_strBListNo)
        ' For example, "42" becomes 42, which is formatted as "TP000042". Numbers above 999999
        ' keep all their digits.
        p_strBookNo = p_strNoStart & p_lBookNo.ToString("000000")
        mstrLoginName = Trim$(main_ParamList.m_strUserName)
        mstrCurrentTime = Microsoft.VisualBasic.Now.ToString("yyyy-MM-dd HH:mm")
        p_strCurrentChainName = Trim$(main_ParamList.m_strCurrentChainName)
        p_strNameTel = Trim$(main_ParamList.m_SelDepartName.m_strSelDepartTelNo)
        p_strNameAddrss = Trim$(main_ParamList.m_SelDepartName.m_strSelDepartAddress)
        p_blnPrint = False
        p_objrptDoc.FileName = main_ParamList.m_strAppPath & "Reports\TCP预订单.rpt"
        ' Selects the single bill row for this booking. The report binds to these columns.
        Sqlstr = "SELECT ListNo" _
                & ",TradeTime" _
                & ",TradeMan" _
                & ",BillState" _
                & ",BillDate" _
                & ",BillRuns" _
                & ",CustomName" _
                & ",CustomCount" _
                & ",CustomTel" _
                & ",CustomEmail" _
                & ",Remarks" _
                & ",TableCount" _
                & ",DoWithDate" _
                & ",DoWithMan" _
                & ",SaleMan" _
                & ",CustomType" _
                & " FROM TCP_Book_Bill Where ListNo=" & Trim$(m_strBListNo)
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(Sqlstr, True, False)
        If mds IsNot Nothing Then
            ' Printing is enabled whenever any table comes back, even one with zero rows. The
            ' report then binds to an empty table.
            If mds.Tables.Count > 0 Then
                p_blnPrint = True
            End If
        End If
        ' Without a dataset the viewer gets no ReportSource. Button1 and GetDefPrintName then
        ' raise errors that their handlers catch.
        If p_blnPrint = False Then
            Exit Sub
        End If
        p_objrptDoc.SetDataSource(mds.Tables(0))
        '传递函数相关信息
        '参数赋值
        '打印时间
        paramDiscreteValue = New ParameterDiscreteValue
        params = New ParameterValues
        paramDiscreteValue.Value = Trim$(mstrCurrentTime)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mbPrintDate").ApplyCurrentValues(params)
        '账号
        paramDiscreteValue.Value = Trim$(mstrLoginName)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mbUserName").ApplyCurrentValues(params)
        '酒店名称
        paramDiscreteValue.Value = Trim$(p_strCurrentChainName) & "-" & main_ParamList.m_SelDepartName.m_strSelDepartName
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpHotelName").ApplyCurrentValues(params)
        '酒店电话
        paramDiscreteValue.Value = Trim$(main_ParamList.m_SelDepartName.m_strSelDepartTelNo)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpHotelTel").ApplyCurrentValues(params)
        '酒店地址
        paramDiscreteValue.Value = Trim$(p_strNameAddrss)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpHotelAddress").ApplyCurrentValues(params)
        '台号
        paramDiscreteValue.Value = Trim$(m_strTableNos)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpTableNos").ApplyCurrentValues(params)
        '付款类型
        paramDiscreteValue.Value = Trim$(m_strPayForText)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpPayForText").ApplyCurrentValues(params)
        '部门名称
        paramDiscreteValue.Value = Trim$(main_ParamList.m_SelDepartName.m_strSelDepartName)
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpDepartName").ApplyCurrentValues(params)
        '预订号
        paramDiscreteValue.Value = p_strBookNo
        params.Add(paramDiscreteValue)
        p_objrptDoc.DataDefinition.ParameterFields.Item("mpBookNo").ApplyCurrentValues(params)
        '=========================================================================
        '获取打印机
        Dim p_strPrinterName As String
        ' A blank name leaves the printer stored in the report file unchanged.
        p_strPrinterName = main_ParamList.m_strBookPrinterName
        If (p_strPrinterName.Length > 0) Then
            p_objrptDoc.PrintOptions.PrinterName = p_strPrinterName
        End If
        CrystalReportViewer1.ReportSource = p_objrptDoc
        Exit Sub
errProc:
        ' Unlike the other handlers, a failure here is shown to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc
        ' Prints one collated copy of pages 1 to 200 and then closes. If the report is missing,
        ' the error is shown and the form stays open.
        CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Opens the viewer's own print dialog. The form stays open afterwards.
        CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo errProc
        Dim p_strTemp As String
        Dim p_lPer As Integer
        ' The preset zoom buttons store text such as "150%". Removing "%" gives "150", which
        ' reapplies 150% zoom.
        p_strTemp = ButtonX3.Text
        p_strTemp = Replace(p_strTemp, "%", "")
        p_lPer = main_ParamList.StringToLong(p_strTemp)
        CrystalReportViewer1.Zoom(p_lPer)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo errProc
        ' Each preset zooms the viewer and writes its level into ButtonX3's text, so clicking
        ' ButtonX3 later reapplies that level.
        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo errProc
        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo errProc
        ' Same 100% preset as ButtonItem8.
        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo errProc
        Dim p_strTemp As String
        ' Preselects the report's current printer in the dialog. If none can be read, an empty
        ' name is passed.
        p_strTemp = GetDefPrintName()
        SetDefPrinterName(p_strTemp)
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            '获取打印机名称
            p_strTemp = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(p_strTemp)
            Me.Text = "预订单打印    " & p_strTemp
            ' The choice is stored in the shared settings, where InitPrintData applies it the next
            ' time this form loads. The report already shown keeps its PrintOptions.PrinterName.
            main_ParamList.m_strBookPrinterName = p_strTemp
        End If
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function GetDefPrintName() As String
        '获取缺省打印机名称
        On Error GoTo errProc
        GetDefPrintName = ""
        ' Returns "" when the viewer has no ReportSource or the property cannot be read, because
        ' the error is cleared after the empty default was set.
        GetDefPrintName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
        Exit Function
errProc:
        Err.Clear()
    End Function
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo errProc
        ' An error raised by this assignment, such as one caused by an unusable name, is cleared,
        ' and the dialog keeps its previous printer.
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
