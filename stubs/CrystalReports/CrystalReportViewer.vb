' Stands in for Crystal Reports' CrystalReportViewer, written from the program's callers
' (frmConsumePrint, frmPOSBookPrint and their designers): shows the report as read-only text.

Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private Const BaseFontSize As Single = 9
        Private ReadOnly m_txtView As New TextBox
        Private m_objReportSource As Object

        ' Set by the designers; this viewer has no toolbar, group tree or status bar to change.
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayStatusBar As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property SelectionFormula As String = ""
        Public Property ViewTimeSelectionFormula As String = ""
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowPageNavigateButtons As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowZoomButton As Boolean

        Public Sub New()
            m_txtView.Multiline = True
            m_txtView.ReadOnly = True
            m_txtView.WordWrap = False
            m_txtView.ScrollBars = ScrollBars.Both
            m_txtView.BackColor = Color.White
            m_txtView.Font = New Font(FontFamily.GenericMonospace, BaseFontSize)
            m_txtView.Dock = DockStyle.Fill
            Controls.Add(m_txtView)
        End Sub

        ''' <summary>The report shown; the callers late-bind PrintToPrinter and PrintOptions on it.</summary>
        Public Property ReportSource As Object
            Get
                Return m_objReportSource
            End Get
            Set(ByVal value As Object)
                m_objReportSource = value
                Dim objReport As ReportDocument = TryCast(value, ReportDocument)
                If objReport Is Nothing Then
                    m_txtView.Text = ""
                Else
                    ' The report is shown as its text lines, not as the rendered pages the real
                    ' viewer shows.
                    m_txtView.Lines = objReport.GetTextLines().ToArray()
                End If
            End Set
        End Property

        ''' <summary>zoomLevel in percent.</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            ' Every positive value is taken as a percent here; in the real viewer 1 means page
            ' width and 2 means whole page.
            If zoomLevel <= 0 Then Exit Sub
            m_txtView.Font = New Font(FontFamily.GenericMonospace, BaseFontSize * zoomLevel / 100.0F)
        End Sub

        ''' <summary>Lets the user pick a printer, then prints the report there.</summary>
        Public Sub PrintReport()
            Dim objReport As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            If objReport Is Nothing Then Exit Sub
            Using dlgPrint As New PrintDialog
                If objReport.PrintOptions.PrinterName.Length > 0 Then dlgPrint.PrinterSettings.PrinterName = objReport.PrintOptions.PrinterName
                If dlgPrint.ShowDialog() = DialogResult.OK Then
                    ReportPrinter.Print(objReport, dlgPrint.PrinterSettings.PrinterName, dlgPrint.PrinterSettings.Copies, dlgPrint.PrinterSettings.Collate, 1, Integer.MaxValue)
                End If
            End Using
        End Sub

        ''' <summary>Saves the report text to a file the user picks.</summary>
        Public Sub ExportReport()
            Dim objReport As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            If objReport Is Nothing Then Exit Sub
            Using dlgSave As New SaveFileDialog
                ' Only plain text can be exported, unlike the real viewer, which exports to
                ' formats such as PDF.
                dlgSave.Filter = "Text (*.txt)|*.txt"
                dlgSave.FileName = objReport.GetType().Name & ".txt"
                If dlgSave.ShowDialog() = DialogResult.OK Then
                    IO.File.WriteAllLines(dlgSave.FileName, objReport.GetTextLines(), System.Text.Encoding.UTF8)
                End If
            End Using
        End Sub

    End Class

End Namespace
