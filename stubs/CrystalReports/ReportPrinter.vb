' Stands in for Crystal Reports' printing, written from the program's callers
' (ReportSource.PrintToPrinter in frmConsumePrint and frmPOSBookPrint, PrintReport in
' frmPOSBookPrint): the report text goes through PrintDocument to the named or default printer.

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Linq

Namespace CrystalDecisions.CrystalReports.Engine

    Friend NotInheritable Class ReportPrinter

        ''' <summary>
        ''' Prints the report's plain text lines in a 9-point monospace font, wrapped to the margin
        ''' width, where Crystal Reports prints the report's designed layout.
        ''' </summary>
        Friend Shared Sub Print(ByVal objReport As ReportDocument, ByVal strPrinterName As String, ByVal nCopies As Integer, ByVal blnCollated As Boolean, ByVal intStartPage As Integer, ByVal intEndPage As Integer)
            Dim lstLines As List(Of String) = objReport.GetTextLines()
            Dim lstPrint As List(Of String) = Nothing
            Dim intLine As Integer
            Dim intPage As Integer

            Using objDoc As New PrintDocument, objFont As New Font(FontFamily.GenericMonospace, 9)
                objDoc.DocumentName = objReport.GetType().Name
                ' Mono fails with a bare NullReferenceException on a printer it does not know.
                If strPrinterName.Length > 0 Then
                    If Not PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(strPrinterName) Then
                        Throw New InvalidOperationException("Printer not installed: " & strPrinterName)
                    End If
                    objDoc.PrinterSettings.PrinterName = strPrinterName
                End If
                If Not objDoc.PrinterSettings.IsValid Then Throw New InvalidPrinterException(objDoc.PrinterSettings)
                objDoc.PrinterSettings.Copies = CShort(nCopies)
                objDoc.PrinterSettings.Collate = blnCollated
                If objReport.PrintOptions.PaperSize <> 0 Then
                    For Each objSize As PaperSize In objDoc.PrinterSettings.PaperSizes
                        If objSize.RawKind = objReport.PrintOptions.PaperSize Then
                            objDoc.DefaultPageSettings.PaperSize = objSize
                            Exit For
                        End If
                    Next
                End If
                ' Receipt paper is narrow: small margins leave room for the text.
                objDoc.DefaultPageSettings.Margins = New Margins(20, 20, 20, 20)

                AddHandler objDoc.BeginPrint,
                    Sub(sender As Object, e As PrintEventArgs)
                        lstPrint = Nothing
                        intLine = 0
                        intPage = 1
                    End Sub
                AddHandler objDoc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        If lstPrint Is Nothing Then lstPrint = WrapLines(lstLines, e.Graphics, objFont, e.MarginBounds.Width)
                        Dim fltHeight As Single = objFont.GetHeight(e.Graphics)
                        Dim intPerPage As Integer = Math.Max(1, CInt(Math.Floor(e.MarginBounds.Height / fltHeight)))
                        ' Pages before the first asked for are skipped without drawing.
                        While intPage < intStartPage AndAlso intLine + intPerPage < lstPrint.Count
                            intLine += intPerPage
                            intPage += 1
                        End While
                        Dim y As Single = e.MarginBounds.Top
                        Dim n As Integer = 0
                        While n < intPerPage AndAlso intLine < lstPrint.Count
                            e.Graphics.DrawString(lstPrint(intLine), objFont, Brushes.Black, e.MarginBounds.Left, y)
                            y += fltHeight
                            intLine += 1
                            n += 1
                        End While
                        ' With an end page of 0 only the first page printed comes out here, while
                        ' Crystal Reports' PrintToPrinter prints every page when start and end
                        ' page are both 0.
                        e.HasMorePages = intLine < lstPrint.Count AndAlso intPage < intEndPage
                        intPage += 1
                    End Sub

                objDoc.Print()
            End Using
        End Sub

        ''' <summary>Breaks lines wider than the printable width so nothing is cut off.</summary>
        Private Shared Function WrapLines(ByVal lstLines As List(Of String), ByVal g As Graphics, ByVal objFont As Font, ByVal intWidth As Integer) As List(Of String)
            Dim lstOut As New List(Of String)
            For Each strLine As String In lstLines
                Dim strRest As String = strLine
                Dim fltWidth As Single = g.MeasureString(strRest, objFont).Width
                While strRest.Length > 1 AndAlso fltWidth > intWidth
                    Dim n As Integer = Math.Max(1, Math.Min(strRest.Length - 1, CInt(strRest.Length * intWidth / fltWidth)))
                    While n > 1 AndAlso g.MeasureString(strRest.Substring(0, n), objFont).Width > intWidth
                        n -= 1
                    End While
                    lstOut.Add(strRest.Substring(0, n))
                    strRest = strRest.Substring(n)
                    fltWidth = g.MeasureString(strRest, objFont).Width
                End While
                lstOut.Add(strRest)
            Next
            Return lstOut
        End Function

    End Class

End Namespace
