' Stands in for Crystal Reports (CrystalDecisions.CrystalReports.Engine), written from the
' program's callers: frmConsumePrint (checkout bill TCP结账单), frmPOSBookPrint (booking slip
' TCP预订单) and the typed report classes TCP结账单.vb, TCP预订单.vb and RPT积分兑换.vb.
' No .rpt layout exists, so a report is its parameters and its rows, printed as plain text.

Imports System.ComponentModel
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private m_strFileName As String = ""
        Private m_tblData As DataTable
        Private ReadOnly m_objDataDefinition As New DataDefinition
        Private ReadOnly m_objReportDefinition As New ReportDefinition
        Private ReadOnly m_objPrintOptions As New PrintOptions

        ' The typed reports override these three; the layout they name is never loaded.
        Public Overridable Property ResourceName As String
        Public Overridable Property FullResourceName As String
        Public Overridable Property NewGenerator As Boolean

        ''' <summary>The layout file. Only stored and shown in the text; it is not opened.</summary>
        Public Property FileName As String
            Get
                Return m_strFileName
            End Get
            Set(ByVal value As String)
                m_strFileName = If(value, "")
            End Set
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return m_objDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return m_objReportDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return m_objPrintOptions
            End Get
        End Property

        ''' <summary>Keeps its own copy: the callers clear and refill the table they pass.</summary>
        Public Sub SetDataSource(ByVal dataTable As DataTable)
            m_tblData = dataTable.Copy()
        End Sub

        ''' <summary>Lets go of the bound rows.</summary>
        Public Sub Close()
            m_tblData = Nothing
        End Sub

        ''' <summary>
        ''' Prints the report text to PrintOptions.PrinterName (the default printer when empty),
        ''' pages startPage to endPage.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPage As Integer, ByVal endPage As Integer)
            ReportPrinter.Print(Me, m_objPrintOptions.PrinterName, nCopies, collated, startPage, endPage)
        End Sub

        ''' <summary>
        ''' The report as text lines: name and layout file, each parameter with its value, the rows
        ''' under their column names, the row count and the sum of each numeric column.
        ''' </summary>
        Friend Function GetTextLines() As List(Of String)
            Dim lstLines As New List(Of String)
            Dim strLayout As String = m_strFileName.Substring(m_strFileName.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)

            lstLines.Add(Me.GetType().Name & "    " & strLayout)
            lstLines.Add("")
            For Each objField As ParameterFieldDefinition In m_objDataDefinition.ParameterFields.AllFields
                lstLines.Add(objField.Name & " = " & FormatValue(objField.CurrentValue))
            Next
            lstLines.Add("")

            If m_tblData Is Nothing Then
                lstLines.Add("Rows: 0")
                Return lstLines
            End If

            Dim intCols As Integer = m_tblData.Columns.Count
            Dim arrWidth(intCols - 1) As Integer
            Dim arrSum(intCols - 1) As Decimal
            Dim arrNumeric(intCols - 1) As Boolean
            For i As Integer = 0 To intCols - 1
                arrWidth(i) = TextWidth(m_tblData.Columns(i).ColumnName)
                arrNumeric(i) = IsNumericType(m_tblData.Columns(i).DataType)
                For Each objRow As DataRow In m_tblData.Rows
                    arrWidth(i) = Math.Max(arrWidth(i), TextWidth(FormatValue(objRow(i))))
                Next
            Next

            Dim arrCells(intCols - 1) As String
            For i As Integer = 0 To intCols - 1
                arrCells(i) = m_tblData.Columns(i).ColumnName
            Next
            lstLines.Add(JoinCells(arrCells, arrWidth, arrNumeric))
            For Each objRow As DataRow In m_tblData.Rows
                For i As Integer = 0 To intCols - 1
                    arrCells(i) = FormatValue(objRow(i))
                    If arrNumeric(i) AndAlso Not IsDBNull(objRow(i)) Then arrSum(i) += Convert.ToDecimal(objRow(i))
                Next
                lstLines.Add(JoinCells(arrCells, arrWidth, arrNumeric))
            Next

            lstLines.Add("")
            lstLines.Add("Rows: " & m_tblData.Rows.Count)
            For i As Integer = 0 To intCols - 1
                If arrNumeric(i) Then lstLines.Add("Sum " & m_tblData.Columns(i).ColumnName & " = " & arrSum(i).ToString())
            Next
            Return lstLines
        End Function

        Private Shared Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        Private Shared Function IsNumericType(ByVal t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Width in monospace cells: East Asian characters take two.</summary>
        Private Shared Function TextWidth(ByVal s As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In s
                n += If(AscW(c) >= &H1100, 2, 1)
            Next
            Return n
        End Function

        Private Shared Function JoinCells(ByVal arrCells() As String, ByVal arrWidth() As Integer, ByVal arrNumeric() As Boolean) As String
            Dim sb As New Text.StringBuilder
            For i As Integer = 0 To arrCells.Length - 1
                Dim strPad As New String(" "c, arrWidth(i) - TextWidth(arrCells(i)))
                If i > 0 Then sb.Append("  ")
                If arrNumeric(i) Then sb.Append(strPad).Append(arrCells(i)) Else sb.Append(arrCells(i)).Append(strPad)
            Next
            Return sb.ToString().TrimEnd()
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

    Public Class DataDefinition
        Private ReadOnly m_objParameterFields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return m_objParameterFields
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Parameters in the order first named. With no layout to declare them, a name is created the
    ''' first time it is asked for.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly m_lstFields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return m_lstFields(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                For Each objField As ParameterFieldDefinition In m_lstFields
                    If String.Equals(objField.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return objField
                Next
                Dim objNew As New ParameterFieldDefinition(fieldName)
                m_lstFields.Add(objNew)
                Return objNew
            End Get
        End Property

        Friend ReadOnly Property AllFields As List(Of ParameterFieldDefinition)
            Get
                Return m_lstFields
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField

        Friend ReadOnly Name As String
        Friend CurrentValue As Object

        Friend Sub New(ByVal strName As String)
            Name = strName
        End Sub

        ''' <summary>Takes the value the last entry holds now, not a reference to it.</summary>
        Public Sub ApplyCurrentValues(ByVal currentValues As CrystalDecisions.Shared.ParameterValues)
            CurrentValue = currentValues.LastValue()
        End Sub
    End Class

    Public Class ReportDefinition
        Private ReadOnly m_objSections As New Sections

        Public ReadOnly Property Sections As Sections
            Get
                Return m_objSections
            End Get
        End Property
    End Class

    ''' <summary>No layout, so no sections: the typed reports' Section1-5 (never called) would fail.</summary>
    Public Class Sections
        Private ReadOnly m_lstSections As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return m_lstSections(index)
            End Get
        End Property
    End Class

    Public Class Section
    End Class

    Public Class PrintOptions
        Private m_strPrinterName As String = ""

        ''' <summary>Empty means the default printer.</summary>
        Public Property PrinterName As String
            Get
                Return m_strPrinterName
            End Get
            Set(ByVal value As String)
                m_strPrinterName = If(value, "")
            End Set
        End Property

        ''' <summary>The paper's raw kind (the callers pass PaperSize.RawKind); 0 keeps the printer's own.</summary>
        Public Property PaperSize As Integer
    End Class

End Namespace
