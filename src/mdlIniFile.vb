Option Strict Off
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
''' <summary>
''' 报表配置: report print settings kept as key=value lines under [ReportConfig] in
''' TDepartPosReport.ini beside the program (plain file I/O, no kernel32). A key is the owning
''' form's name plus the list's name, e.g. "frmReportFlowListView1"; frmPOSPrinter and
''' frmListViewPrintSet share it. A value reads "<printer>/*/,<top>,<left>," (margins in 1/100
''' inch); frmListViewPrintSet adds "<landscape 0|1>,<width of column 0>,<width of column 1>,...",
''' where a width of 3 or less is a hidden column.
''' Also SetConfigValue, which adds or updates an appSettings key of the program's .config file.
''' </summary>
Module mdlIniFile

    Private Const m_strReportFile As String = "TDepartPosReport.ini"
    Private Const m_strReportSection As String = "ReportConfig"

    '读取报表配置，没有时为空
    Public Function ReadReportConfig(ByVal p_strKey As String) As String
        Return ReadIniValue(Path.Combine(Application.StartupPath, m_strReportFile), m_strReportSection, p_strKey)
    End Function

    '保存报表配置
    Public Sub SaveReportConfig(ByVal p_strKey As String, ByVal p_strValue As String)
        WriteIniValue(Path.Combine(Application.StartupPath, m_strReportFile), m_strReportSection, p_strKey, p_strValue)
    End Sub

    ''' <summary>
    ''' Applies the column widths saved for this list by frmListViewPrintSet. True when a saved
    ''' column layout exists (callers then make the headers clickable); a value with only the
    ''' printer and margins of frmPOSPrinter gives False.
    ''' </summary>
    Public Function ReadReportConfigSub(ByVal p_lvListView As ListView) As Boolean
        On Error GoTo L0
        Dim p_strPrinter As String = ""
        Dim p_dblTop As Double, p_dblLeft As Double
        Dim p_blnLandscape As Boolean
        Dim p_intWidths() As Integer = Nothing
        Dim p_intI As Integer

        ReadReportConfigSub = False
        If p_lvListView Is Nothing Then Exit Function
        If Not ReadReportLayout(GetListViewConfigKey(p_lvListView), p_strPrinter, p_dblTop, p_dblLeft, p_blnLandscape, p_intWidths) Then Exit Function

        For p_intI = 0 To Math.Min(p_intWidths.Length, p_lvListView.Columns.Count) - 1
            p_lvListView.Columns(p_intI).Width = p_intWidths(p_intI)
        Next
        Return True
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Config key of a list: the name of the first of up to five parents whose name starts with
    ''' "FRM" (any case), plus the list's name. Without such a parent the last parent's name is
    ''' used, as frmPOSPrinter does.
    ''' </summary>
    Public Function GetListViewConfigKey(ByVal p_lvListView As ListView) As String
        Dim p_strFormName As String = ""
        Dim p_objParent As Control = p_lvListView.Parent
        Dim p_intI As Integer

        For p_intI = 1 To 5
            If p_objParent Is Nothing Then Exit For
            p_strFormName = Trim(p_objParent.Name)
            If p_strFormName.Length > 3 AndAlso UCase(Mid(p_strFormName, 1, 3)) = "FRM" Then Exit For
            p_objParent = p_objParent.Parent
        Next
        Return p_strFormName & p_lvListView.Name
    End Function

    ''' <summary>
    ''' Reads the saved layout of a key. The printer and margins are filled whenever a value
    ''' exists; True only when column widths follow them.
    ''' </summary>
    Public Function ReadReportLayout(ByVal p_strKey As String, ByRef p_strPrinter As String, ByRef p_dblTop As Double,
                                     ByRef p_dblLeft As Double, ByRef p_blnLandscape As Boolean, ByRef p_intWidths() As Integer) As Boolean
        Dim p_strValue As String = Trim(ReadReportConfig(p_strKey))
        Dim p_intFind As Integer, p_intI As Integer
        Dim p_strFields() As String

        ReadReportLayout = False
        If Len(p_strValue) < 1 Then Exit Function

        p_intFind = InStr(1, p_strValue, "/*/,", vbBinaryCompare)
        If p_intFind < 1 Then Exit Function
        p_strPrinter = Mid(p_strValue, 1, p_intFind - 1)
        p_strFields = Split(Mid(p_strValue, p_intFind + 4), ",")

        If p_strFields.Length > 0 Then p_dblTop = Val(p_strFields(0))
        If p_strFields.Length > 1 Then p_dblLeft = Val(p_strFields(1))
        If p_strFields.Length > 2 Then p_blnLandscape = (Trim(p_strFields(2)) = "1")

        '第4项起为列宽，末尾的逗号留下一个空项
        If p_strFields.Length < 5 OrElse Trim(p_strFields(3)) = "" Then Exit Function
        ReDim p_intWidths(p_strFields.Length - 4)
        For p_intI = 3 To p_strFields.Length - 1
            If Trim(p_strFields(p_intI)) = "" Then
                ReDim Preserve p_intWidths(p_intI - 4)
                Exit For
            End If
            p_intWidths(p_intI - 3) = CInt(Val(p_strFields(p_intI)))
        Next
        Return True
    End Function

    '保存打印机、边距、方向和列宽
    Public Sub SaveReportLayout(ByVal p_strKey As String, ByVal p_strPrinter As String, ByVal p_dblTop As Double,
                                ByVal p_dblLeft As Double, ByVal p_blnLandscape As Boolean, ByVal p_intWidths() As Integer)
        Dim p_sbText As New StringBuilder
        Dim p_intI As Integer

        p_sbText.Append(p_strPrinter & "/*/,")
        p_sbText.Append(p_dblTop.ToString(Globalization.CultureInfo.InvariantCulture) & ",")
        p_sbText.Append(p_dblLeft.ToString(Globalization.CultureInfo.InvariantCulture) & ",")
        p_sbText.Append(IIf(p_blnLandscape, "1", "0") & ",")
        For p_intI = 0 To p_intWidths.Length - 1
            p_sbText.Append(p_intWidths(p_intI).ToString & ",")
        Next
        SaveReportConfig(p_strKey, p_sbText.ToString)
    End Sub

    ''' <summary>
    ''' Adds or updates &lt;add key value/&gt; under appSettings of a .config file. A relative file
    ''' name is taken from the program's folder. p_blnRefresh also makes ConfigurationManager
    ''' read the section again. Errors go to the caller.
    ''' </summary>
    Public Sub SetConfigValue(ByVal p_strFile As String, ByVal p_strKey As String, ByVal p_strValue As String, ByVal p_blnRefresh As Boolean)
        Dim p_strPath As String = p_strFile
        Dim p_xmlDoc As New Xml.XmlDocument
        Dim p_xmlSettings As Xml.XmlElement
        Dim p_xmlAdd As Xml.XmlElement = Nothing
        Dim p_xmlNode As Xml.XmlNode

        If Not Path.IsPathRooted(p_strPath) Then p_strPath = Path.Combine(Application.StartupPath, p_strPath)
        p_xmlDoc.Load(p_strPath)

        p_xmlSettings = p_xmlDoc.DocumentElement.Item("appSettings")
        If p_xmlSettings Is Nothing Then
            p_xmlSettings = p_xmlDoc.CreateElement("appSettings")
            p_xmlDoc.DocumentElement.AppendChild(p_xmlSettings)
        End If

        For Each p_xmlNode In p_xmlSettings.ChildNodes
            If p_xmlNode.NodeType = Xml.XmlNodeType.Element AndAlso p_xmlNode.Name = "add" Then
                If String.Equals(CType(p_xmlNode, Xml.XmlElement).GetAttribute("key"), p_strKey, StringComparison.OrdinalIgnoreCase) Then
                    p_xmlAdd = p_xmlNode
                    Exit For
                End If
            End If
        Next
        If p_xmlAdd Is Nothing Then
            p_xmlAdd = p_xmlDoc.CreateElement("add")
            p_xmlAdd.SetAttribute("key", p_strKey)
            p_xmlSettings.AppendChild(p_xmlAdd)
        End If
        p_xmlAdd.SetAttribute("value", p_strValue)
        p_xmlDoc.Save(p_strPath)

        If p_blnRefresh Then System.Configuration.ConfigurationManager.RefreshSection("appSettings")
    End Sub

    '读INI项，没有时为空
    Private Function ReadIniValue(ByVal p_strFile As String, ByVal p_strSection As String, ByVal p_strKey As String) As String
        On Error GoTo L0
        Dim p_strLine As String
        Dim p_blnInSection As Boolean = False
        Dim p_intFind As Integer

        ReadIniValue = ""
        If Not File.Exists(p_strFile) Then Exit Function
        For Each p_strLine In File.ReadAllLines(p_strFile, Encoding.UTF8)
            p_strLine = Trim(p_strLine)
            If p_strLine.StartsWith("[") AndAlso p_strLine.EndsWith("]") Then
                p_blnInSection = String.Equals(Mid(p_strLine, 2, p_strLine.Length - 2).Trim, p_strSection, StringComparison.OrdinalIgnoreCase)
            ElseIf p_blnInSection Then
                p_intFind = InStr(p_strLine, "=")
                If p_intFind > 1 AndAlso String.Equals(Trim(Mid(p_strLine, 1, p_intFind - 1)), p_strKey, StringComparison.OrdinalIgnoreCase) Then
                    Return Mid(p_strLine, p_intFind + 1)
                End If
            End If
        Next
        Exit Function
L0:
        Err.Clear()
    End Function

    '写INI项，没有节或项时添加
    Private Sub WriteIniValue(ByVal p_strFile As String, ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strValue As String)
        On Error GoTo L0
        Dim p_lstLines As New List(Of String)
        Dim p_strLine As String
        Dim p_intI As Integer, p_intFind As Integer
        Dim p_intSectionLine As Integer = -1, p_intLastLine As Integer = -1, p_intKeyLine As Integer = -1
        Dim p_strNewLine As String = p_strKey & "=" & Replace(Replace(p_strValue, vbCr, " "), vbLf, " ")

        If File.Exists(p_strFile) Then p_lstLines.AddRange(File.ReadAllLines(p_strFile, Encoding.UTF8))

        For p_intI = 0 To p_lstLines.Count - 1
            p_strLine = Trim(p_lstLines(p_intI))
            If p_strLine.StartsWith("[") AndAlso p_strLine.EndsWith("]") Then
                If p_intSectionLine >= 0 Then Exit For
                If String.Equals(Mid(p_strLine, 2, p_strLine.Length - 2).Trim, p_strSection, StringComparison.OrdinalIgnoreCase) Then
                    p_intSectionLine = p_intI
                    p_intLastLine = p_intI
                End If
            ElseIf p_intSectionLine >= 0 Then
                If p_strLine <> "" Then p_intLastLine = p_intI
                p_intFind = InStr(p_strLine, "=")
                If p_intFind > 1 AndAlso String.Equals(Trim(Mid(p_strLine, 1, p_intFind - 1)), p_strKey, StringComparison.OrdinalIgnoreCase) Then
                    p_intKeyLine = p_intI
                    Exit For
                End If
            End If
        Next

        If p_intKeyLine >= 0 Then
            p_lstLines(p_intKeyLine) = p_strNewLine
        ElseIf p_intSectionLine >= 0 Then
            p_lstLines.Insert(p_intLastLine + 1, p_strNewLine)
        Else
            p_lstLines.Add("[" & p_strSection & "]")
            p_lstLines.Add(p_strNewLine)
        End If
        File.WriteAllLines(p_strFile, p_lstLines.ToArray, New UTF8Encoding(False))
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Module
