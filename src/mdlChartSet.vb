Option Strict Off
Imports System.Text
''' <summary>
''' 汉字转声母: item and package names get a quick-search code (ItemSpell) of their pinyin initials.
''' </summary>
Module mdlChartSet

    Public Class mHZtoSM

        '国标一级汉字按拼音排序，每个声母的起始区位码(GB2312)，没有 I、U、V
        Private Shared ReadOnly m_intStartCodes() As Integer = {&HB0A1, &HB0C5, &HB2C1, &HB4EE, &HB6EA, &HB7A2, &HB8C1, &HB9FE, &HBBF7, &HBFA6, &HC0AC, &HC2E8,
                                                               &HC4C3, &HC5B6, &HC5BE, &HC6DA, &HC8BB, &HC8F6, &HCBFA, &HCDDA, &HCEF4, &HD1B9, &HD4D1}
        Private Const m_strLetters As String = "ABCDEFGHJKLMNOPQRSTWXYZ"
        Private Const m_intEndCode As Integer = &HD7F9

        ''' <summary>
        ''' Pinyin initials of a name in upper case, e.g. 宫保鸡丁 gives GBJD and 可乐2L gives KL2L.
        ''' ASCII and full-width letters and digits are kept; spaces, punctuation and hanzi outside
        ''' GB2312 level 1 (sorted by radical there, not by pinyin) are left out.
        ''' </summary>
        Public Shared Function HZtoSMEx(ByVal p_strText As String) As String
            Dim p_sbText As New StringBuilder
            Dim p_objGB As Encoding = Nothing
            Dim p_chrOne As Char
            Dim p_bytCode() As Byte
            Dim p_intCode As Integer, p_intI As Integer

            If p_strText Is Nothing Then Return ""
            For Each p_chrOne In p_strText
                '全角字母数字转为半角
                If p_chrOne >= ChrW(&HFF10) AndAlso p_chrOne <= ChrW(&HFF5A) Then p_chrOne = ChrW(AscW(p_chrOne) - &HFEE0)

                If (p_chrOne >= "0"c AndAlso p_chrOne <= "9"c) OrElse (p_chrOne >= "A"c AndAlso p_chrOne <= "Z"c) OrElse (p_chrOne >= "a"c AndAlso p_chrOne <= "z"c) Then
                    p_sbText.Append(Char.ToUpperInvariant(p_chrOne))
                ElseIf AscW(p_chrOne) >= &H4E00 AndAlso AscW(p_chrOne) <= &H9FA5 Then
                    If p_objGB Is Nothing Then p_objGB = Encoding.GetEncoding(936)
                    p_bytCode = p_objGB.GetBytes(p_chrOne.ToString)
                    If p_bytCode.Length = 2 Then
                        p_intCode = CInt(p_bytCode(0)) * 256 + p_bytCode(1)
                        If p_intCode >= m_intStartCodes(0) AndAlso p_intCode <= m_intEndCode Then
                            p_intI = m_intStartCodes.Length - 1
                            While p_intCode < m_intStartCodes(p_intI)
                                p_intI -= 1
                            End While
                            p_sbText.Append(m_strLetters(p_intI))
                        End If
                    End If
                End If
            Next
            Return p_sbText.ToString
        End Function
    End Class
End Module
