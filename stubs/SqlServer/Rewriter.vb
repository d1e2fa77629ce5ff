' Stand-in for SQL Server's own SQL dialect: rewrites the SQL Server forms that the program's SQL
' uses (shared/gaps/db-procs.md §B) into MariaDB's, on a token list that keeps string literals
' ('' escapes, no backslash escapes) whole:
'   EXEC[UTE] p a,b            -> CALL p(a,b[,NULL..])  (NULL for each parameter not passed)
'   SELECT TOP n ..            -> SELECT .. LIMIT n     (a UNION branch is put in parentheses)
'   CONVERT(varchar(n),x,120)  -> LEFT(DATE_FORMAT(x,'%Y-%m-%d %H:%i:%s'),n)   (23: '%Y-%m-%d')
'   DATEDIFF(unit,a,b)         -> TIMESTAMPDIFF(unit,..) of a and b cut to the unit, so boundaries
'                                 are counted as SQL Server does
'   DATEADD(unit,n,d)          -> DATE_ADD(d,INTERVAL (n) unit)
'   GETDATE()                  -> NOW()
'   LEN(x)                     -> CHAR_LENGTH(RTRIM(x))
'   dbo.x                      -> x
'   FROM f(a,..) (a function returning a table) -> FROM (SELECT * FROM f WHERE Arg1=a ..) AS f,
'                                 f being a view whose columns Arg1.. hold the arguments
'   'x' + y                    -> 'x' || y              (sql_mode PIPES_AS_CONCAT)
'   UPDATE a SET .. FROM t a JOIN .. WHERE ..  -> UPDATE t a JOIN .. SET .. WHERE ..
'   DELETE t WHERE             -> DELETE FROM t WHERE
'   5GROUP                     -> 5 GROUP
'   ORDER BY a.x after a UNION -> ORDER BY x; likewise in a grouped query whose select list names
'                                 an alias x while a.x is not grouped (SQL Server would refuse it)
' An ad-hoc IF [NOT] EXISTS(..) stmt [ELSE stmt] is split by SplitIf; the command runs the parts.
Imports System.Text
Imports System.Text.RegularExpressions

Friend NotInheritable Class Rewriter

    Private Class Tok
        Public Kind As Char             ' "s" string, "n" number, "w" word, "p" punctuation, " " space
        Public Text As String
        Public Pre As String = ""       ' text a rewrite puts before or after the token
        Public Post As String = ""
    End Class

    Private m_toks As List(Of Tok)
    Private ReadOnly m_procParamCount As Func(Of String, Integer)

    Private Sub New(p_strSql As String, p_procParamCount As Func(Of String, Integer))
        m_toks = Tokenize(p_strSql)
        m_procParamCount = p_procParamCount
    End Sub

    ' The MariaDB form of one statement. p_procParamCount gives the parameter count of a procedure.
    Public Shared Function Rewrite(p_strSql As String, p_procParamCount As Func(Of String, Integer)) As String
        Return New Rewriter(p_strSql, p_procParamCount).Run()
    End Function

    ' IF [NOT] EXISTS(q) stmt [ELSE stmt]: gives "SELECT [NOT] EXISTS(q)", the statement to run when
    ' it is true and the one to run when it is false (Nothing when there is no ELSE).
    Public Shared Function SplitIf(p_strSql As String, ByRef p_strCond As String, ByRef p_strThen As String, ByRef p_strElse As String) As Boolean
        Dim r As New Rewriter(p_strSql, Nothing)
        Dim iIf As Integer = r.NextSig(-1)
        If Not r.IsW(iIf, "IF") Then Return False
        Dim iCond As Integer = r.NextSig(iIf)
        Dim iExists As Integer = If(r.IsW(iCond, "NOT"), r.NextSig(iCond), iCond)
        If Not r.IsW(iExists, "EXISTS") OrElse Not r.IsP(r.NextSig(iExists), "(") Then Return False
        Dim iClose As Integer = r.CloseOf(r.NextSig(iExists))
        If iClose < 0 Then Return False
        Dim d As Integer = 0, intCase As Integer = 0, iElse As Integer = r.m_toks.Count
        For j As Integer = iClose + 1 To r.m_toks.Count - 1
            If r.IsP(j, "(") Then
                d += 1
            ElseIf r.IsP(j, ")") Then
                d -= 1
            ElseIf d = 0 AndAlso r.IsW(j, "CASE") Then
                intCase += 1
            ElseIf d = 0 AndAlso intCase > 0 AndAlso r.IsW(j, "END") Then
                intCase -= 1
            ElseIf d = 0 AndAlso intCase = 0 AndAlso r.IsW(j, "ELSE") Then
                iElse = j
                Exit For
            End If
        Next
        p_strCond = "SELECT " & r.Text(iCond, iClose + 1)
        p_strThen = r.Text(iClose + 1, iElse)
        p_strElse = If(iElse < r.m_toks.Count, r.Text(iElse + 1, r.m_toks.Count), Nothing)
        Return True
    End Function

    Private Function Run() As String
        Dim iFirst As Integer = NextSig(-1)
        If IsW(iFirst, "EXEC", "EXECUTE") Then Return CallProc(iFirst)
        If IsW(iFirst, "UPDATE") Then MoveUpdateFrom(iFirst)
        If IsW(iFirst, "DELETE") Then
            Dim iTable As Integer = NextSig(iFirst)
            If iTable >= 0 AndAlso Not IsW(iTable, "FROM") AndAlso Not IsW(NextSig(iTable), "FROM") Then m_toks(iTable).Pre = "FROM "
        End If
        For i As Integer = 0 To m_toks.Count - 1
            If IsW(i, "SELECT") AndAlso IsW(NextSig(i), "TOP") Then MoveTop(i)
        Next
        FixOrderBy()
        Return Emit(0, m_toks.Count)
    End Function

    ' EXECUTE p a,b -> CALL p(a,b), padded with NULL up to the procedure's parameter count.
    Private Function CallProc(iExec As Integer) As String
        Dim iName As Integer = NextSig(iExec)
        If IsW(iName, "dbo") AndAlso IsP(iName + 1, ".") Then iName += 2
        If KindOf(iName) <> "w"c Then Return Emit(0, m_toks.Count)
        Dim lstArgs As List(Of String) = SplitArgs(iName + 1, m_toks.Count)
        Dim strName As String = m_toks(iName).Text
        For j As Integer = lstArgs.Count + 1 To m_procParamCount(strName)
            lstArgs.Add("NULL")
        Next
        Return "CALL " & strName & "(" & String.Join(",", lstArgs) & ")"
    End Function

    ' UPDATE a SET .. FROM t a JOIN .. [WHERE ..] -> UPDATE t a JOIN .. SET .. [WHERE ..]
    Private Sub MoveUpdateFrom(iUpdate As Integer)
        Dim iSet As Integer = FindTop(iUpdate, "SET")
        If iSet < 0 Then Return
        Dim iFrom As Integer = FindTop(iSet, "FROM")
        If iFrom < 0 Then Return
        Dim iWhere As Integer = FindTop(iFrom, "WHERE")
        If iWhere < 0 Then iWhere = m_toks.Count
        Dim lst As New List(Of Tok)
        lst.AddRange(m_toks.GetRange(0, iUpdate + 1))
        lst.AddRange(m_toks.GetRange(iFrom + 1, iWhere - iFrom - 1))
        lst.Add(New Tok With {.Kind = " "c, .Text = " "})
        lst.AddRange(m_toks.GetRange(iSet, iFrom - iSet))
        lst.AddRange(m_toks.GetRange(iWhere, m_toks.Count - iWhere))
        m_toks = lst
    End Sub

    ' SELECT TOP n .. -> SELECT .. LIMIT n at the end of that SELECT; a UNION branch becomes
    ' (SELECT .. LIMIT n), so that the limit stays with it.
    Private Sub MoveTop(iSelect As Integer)
        Dim iTop As Integer = NextSig(iSelect), iNum As Integer = NextSig(iTop)
        If iNum < 0 OrElse m_toks(iNum).Kind <> "n"c Then Return
        Dim strLimit As String = " LIMIT " & m_toks(iNum).Text
        Blank(iTop)
        Blank(iNum)
        Dim blnBranch As Boolean = IsW(PrevSig(iSelect), "UNION", "ALL")
        Dim d As Integer = 0, iEnd As Integer = m_toks.Count
        For j As Integer = iSelect + 1 To m_toks.Count - 1
            If IsP(j, "(") Then
                d += 1
            ElseIf IsP(j, ")") Then
                If d = 0 Then iEnd = j : Exit For
                d -= 1
            ElseIf d = 0 AndAlso IsW(j, "UNION") Then
                blnBranch = True
                iEnd = j
                Exit For
            ElseIf d = 0 AndAlso blnBranch AndAlso IsW(j, "ORDER") Then
                iEnd = j
                Exit For
            End If
        Next
        If blnBranch Then
            m_toks(iSelect).Pre = "(" & m_toks(iSelect).Pre
            strLimit &= ") "
        End If
        If iEnd < m_toks.Count Then
            m_toks(iEnd).Pre = strLimit & m_toks(iEnd).Pre
        Else
            m_toks(iEnd - 1).Post &= strLimit
        End If
    End Sub

    ' The statement's own ORDER BY names a.x as x after a UNION, and in a grouped query where the
    ' select list has the alias x and a.x is not grouped.
    Private Sub FixOrderBy()
        Dim d As Integer = 0, iOrder As Integer = -1, iGroup As Integer = -1, blnUnion As Boolean = False
        Dim iFrom As Integer = -1
        Dim lstAlias As New List(Of String)
        For i As Integer = 0 To m_toks.Count - 1
            If IsP(i, "(") Then
                d += 1
            ElseIf IsP(i, ")") Then
                d -= 1
            ElseIf d = 0 Then
                If IsW(i, "UNION") Then blnUnion = True
                If IsW(i, "FROM") AndAlso iFrom < 0 Then iFrom = i
                If IsW(i, "AS") AndAlso iFrom < 0 AndAlso NextSig(i) >= 0 Then lstAlias.Add(m_toks(NextSig(i)).Text.ToUpperInvariant())
                If IsW(i, "GROUP") AndAlso IsW(NextSig(i), "BY") Then iGroup = i
                If IsW(i, "ORDER") AndAlso IsW(NextSig(i), "BY") Then iOrder = i
            End If
        Next
        If iOrder < 0 OrElse Not (blnUnion OrElse iGroup >= 0) Then Return
        Dim lstGrouped As New List(Of String)
        If iGroup >= 0 Then
            For i As Integer = iGroup + 1 To iOrder - 1
                If IsP(i, ".") Then lstGrouped.Add((m_toks(i - 1).Text & "." & m_toks(i + 1).Text).ToUpperInvariant())
            Next
        End If
        d = 0
        For i As Integer = iOrder To m_toks.Count - 3
            If IsP(i, "(") Then
                d += 1
            ElseIf IsP(i, ")") Then
                d -= 1
                If d < 0 Then Exit For
            ElseIf d = 0 AndAlso m_toks(i).Kind = "w"c AndAlso IsP(i + 1, ".") AndAlso m_toks(i + 2).Kind = "w"c Then
                Dim strCol As String = m_toks(i + 2).Text.ToUpperInvariant()
                If blnUnion OrElse (lstAlias.Contains(strCol) AndAlso Not lstGrouped.Contains(m_toks(i).Text.ToUpperInvariant() & "." & strCol)) Then
                    Blank(i)
                    Blank(i + 1)
                End If
            End If
        Next
    End Sub

    ' The text of tokens iFrom..iTo-1 with the expression rewrites applied.
    Private Function Emit(iFrom As Integer, iTo As Integer) As String
        Dim sb As New StringBuilder
        Dim i As Integer = iFrom
        While i < iTo
            Dim t As Tok = m_toks(i)
            If IsW(i, "dbo") AndAlso IsP(i + 1, ".") Then
                sb.Append(t.Pre).Append(m_toks(i + 1).Post)
                i += 2
                Continue While
            End If
            Dim iOpen As Integer = NextSig(i)
            If t.Kind = "w"c AndAlso iOpen >= 0 AndAlso iOpen < iTo AndAlso IsP(iOpen, "(") Then
                Dim iClose As Integer = CloseOf(iOpen)
                If iClose >= 0 AndAlso iClose < iTo Then
                    Dim strFunc As String = RewriteFunc(i, iOpen, iClose)
                    If strFunc IsNot Nothing Then
                        sb.Append(t.Pre).Append(strFunc).Append(m_toks(iClose).Post)
                        i = iClose + 1
                        Continue While
                    End If
                End If
            End If
            Dim strText As String = t.Text
            If t.Kind = "p"c AndAlso strText = "+" AndAlso (KindOf(PrevSig(i)) = "s"c OrElse KindOf(NextSig(i)) = "s"c) Then strText = "||"
            If t.Kind = "n"c AndAlso KindOf(i + 1) = "w"c Then strText &= " "
            sb.Append(t.Pre).Append(strText).Append(t.Post)
            i += 1
        End While
        Return sb.ToString()
    End Function

    ' The MariaDB form of the call name(..), or Nothing when it needs none.
    Private Function RewriteFunc(iName As Integer, iOpen As Integer, iClose As Integer) As String
        Dim strName As String = m_toks(iName).Text
        Dim iPrev As Integer = PrevSig(iName)
        If IsP(iPrev, ".") AndAlso IsW(PrevSig(iPrev), "dbo") Then iPrev = PrevSig(PrevSig(iPrev))
        Dim blnTable As Boolean = IsW(iPrev, "FROM", "JOIN")
        If Not blnTable AndAlso Not IsW(iName, "GETDATE", "LEN", "DATEADD", "DATEDIFF", "CONVERT") Then Return Nothing
        Dim lstArgs As List(Of String) = SplitArgs(iOpen + 1, iClose)
        Dim strUnit As String = If(lstArgs.Count > 0, lstArgs(0).ToUpperInvariant(), "")
        Select Case strName.ToUpperInvariant()
            Case "GETDATE"
                If lstArgs.Count = 0 Then Return "NOW()"
            Case "LEN"
                If lstArgs.Count = 1 Then Return "CHAR_LENGTH(RTRIM(" & lstArgs(0) & "))"
            Case "DATEADD"
                If lstArgs.Count = 3 AndAlso UnitFormat(strUnit) IsNot Nothing Then
                    Return "DATE_ADD(" & lstArgs(2) & ",INTERVAL (" & lstArgs(1) & ") " & strUnit & ")"
                End If
            Case "DATEDIFF"
                Dim strFormat As String = UnitFormat(strUnit)
                If lstArgs.Count = 3 AndAlso strFormat IsNot Nothing Then
                    Return "TIMESTAMPDIFF(" & strUnit & ",DATE_FORMAT(" & lstArgs(1) & ",'" & strFormat & "'),DATE_FORMAT(" & lstArgs(2) & ",'" & strFormat & "'))"
                End If
            Case "CONVERT"
                Dim objType As Match = Regex.Match(strUnit, "^N?(VAR)?CHAR\s*(\(\s*(\d+)\s*\))?$")
                If lstArgs.Count = 3 AndAlso objType.Success AndAlso (lstArgs(2) = "120" OrElse lstArgs(2) = "23") Then
                    Dim strDate As String = "DATE_FORMAT(" & lstArgs(1) & ",'" & If(lstArgs(2) = "23", "%Y-%m-%d", "%Y-%m-%d %H:%i:%s") & "')"
                    Return If(objType.Groups(3).Success, "LEFT(" & strDate & "," & objType.Groups(3).Value & ")", strDate)
                End If
        End Select
        ' A function returning a table, read in FROM or JOIN.
        If blnTable Then
            Dim lstWhere As New List(Of String)
            For j As Integer = 0 To lstArgs.Count - 1
                lstWhere.Add("Arg" & (j + 1) & "=" & lstArgs(j))
            Next
            Return "(SELECT * FROM " & strName & If(lstWhere.Count > 0, " WHERE " & String.Join(" AND ", lstWhere), "") & ") AS " & strName
        End If
        Return Nothing
    End Function

    ' The DATE_FORMAT pattern that cuts a time to the unit, for the units SQL Server names in full.
    Private Shared Function UnitFormat(p_strUnit As String) As String
        Select Case p_strUnit
            Case "YEAR" : Return "%Y-01-01"
            Case "MONTH" : Return "%Y-%m-01"
            Case "DAY" : Return "%Y-%m-%d"
            Case "HOUR" : Return "%Y-%m-%d %H:00"
            Case "MINUTE" : Return "%Y-%m-%d %H:%i"
            Case "SECOND" : Return "%Y-%m-%d %H:%i:%s"
        End Select
        Return Nothing
    End Function

    ' The rewritten, trimmed arguments in tokens iFrom..iTo-1, split at their own commas.
    Private Function SplitArgs(iFrom As Integer, iTo As Integer) As List(Of String)
        Dim lst As New List(Of String)
        Dim d As Integer = 0, iStart As Integer = iFrom
        For j As Integer = iFrom To iTo - 1
            If IsP(j, "(") Then
                d += 1
            ElseIf IsP(j, ")") Then
                d -= 1
            ElseIf d = 0 AndAlso IsP(j, ",") Then
                lst.Add(Emit(iStart, j).Trim())
                iStart = j + 1
            End If
        Next
        Dim strLast As String = Emit(iStart, iTo).Trim()
        If lst.Count > 0 OrElse strLast <> "" Then lst.Add(strLast)
        Return lst
    End Function

    Private Shared Function Tokenize(p_strSql As String) As List(Of Tok)
        Dim lst As New List(Of Tok)
        Dim s As String = p_strSql, i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i), j As Integer = i + 1, chrKind As Char = "p"c
            If c = "'"c Then
                chrKind = "s"c
                j = s.IndexOf("'"c, j)
                While j >= 0 AndAlso j + 1 < s.Length AndAlso s(j + 1) = "'"c
                    j = s.IndexOf("'"c, j + 2)
                End While
                j = If(j < 0, s.Length, j + 1)
            ElseIf Char.IsWhiteSpace(c) Then
                chrKind = " "c
                While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
            ElseIf Char.IsDigit(c) Then
                chrKind = "n"c
                While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                    j += 1
                End While
                ' An exponent, as Double.ToString writes it (1E-05).
                Dim k As Integer = j + 1
                If k < s.Length AndAlso (s(j) = "E"c OrElse s(j) = "e"c) Then
                    If s(k) = "+"c OrElse s(k) = "-"c Then k += 1
                    If k < s.Length AndAlso Char.IsDigit(s(k)) Then
                        j = k
                        While j < s.Length AndAlso Char.IsDigit(s(j))
                            j += 1
                        End While
                    End If
                End If
            ElseIf Char.IsLetter(c) OrElse "_@#$".IndexOf(c) >= 0 Then
                chrKind = "w"c
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0)
                    j += 1
                End While
            End If
            lst.Add(New Tok With {.Kind = chrKind, .Text = s.Substring(i, j - i)})
            i = j
        End While
        Return lst
    End Function

    Private Function NextSig(i As Integer) As Integer
        For j As Integer = i + 1 To m_toks.Count - 1
            If m_toks(j).Kind <> " "c Then Return j
        Next
        Return -1
    End Function

    Private Function PrevSig(i As Integer) As Integer
        For j As Integer = i - 1 To 0 Step -1
            If m_toks(j).Kind <> " "c Then Return j
        Next
        Return -1
    End Function

    Private Function KindOf(i As Integer) As Char
        Return If(i >= 0 AndAlso i < m_toks.Count, m_toks(i).Kind, " "c)
    End Function

    Private Function IsW(i As Integer, ParamArray p_strWords() As String) As Boolean
        If KindOf(i) <> "w"c Then Return False
        For Each strWord As String In p_strWords
            If String.Equals(m_toks(i).Text, strWord, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Private Function IsP(i As Integer, p_strChar As String) As Boolean
        Return KindOf(i) = "p"c AndAlso m_toks(i).Text = p_strChar
    End Function

    ' The ")" that closes the "(" at iOpen, or -1.
    Private Function CloseOf(iOpen As Integer) As Integer
        Dim d As Integer = 0
        For j As Integer = iOpen To m_toks.Count - 1
            If IsP(j, "(") Then d += 1
            If IsP(j, ")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Return -1
    End Function

    ' The first p_strWord after iStart at the same bracket depth, or -1.
    Private Function FindTop(iStart As Integer, p_strWord As String) As Integer
        Dim d As Integer = 0
        For j As Integer = iStart + 1 To m_toks.Count - 1
            If IsP(j, "(") Then d += 1
            If IsP(j, ")") Then d -= 1
            If d < 0 Then Return -1
            If d = 0 AndAlso IsW(j, p_strWord) Then Return j
        Next
        Return -1
    End Function

    Private Sub Blank(i As Integer)
        m_toks(i).Kind = " "c
        m_toks(i).Text = ""
    End Sub

    ' The original text of tokens iFrom..iTo-1.
    Private Function Text(iFrom As Integer, iTo As Integer) As String
        Dim sb As New StringBuilder
        For j As Integer = iFrom To iTo - 1
            sb.Append(m_toks(j).Text)
        Next
        Return sb.ToString()
    End Function
End Class
