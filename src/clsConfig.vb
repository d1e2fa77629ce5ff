''' <summary>
''' Holds one display colour for each of four room states and looks the colours up by state name.
''' SetRoomViewStateColor must run first. It resets all four colours to Linen, then overwrites them
''' from the State_Name and State_Color columns of the dataset's first table, reading each colour
''' text as an ARGB integer. GetStateColor then maps a trimmed state string to the stored colour.
''' Until then the fields hold the default Color value. Each method clears its own errors and
''' returns a fallback result.
''' </summary>
Public Class clsConfig

    ''' <summary>
    ''' These fields are public, so callers can also assign them directly. Within this class only
    ''' SetRoomViewStateColor writes them.
    ''' </summary>
    Public m_colorRoomFree As Color       '页面颜色定义
    Public m_colorRoomUsed As Color
    Public m_colorRoomRepare As Color
    Public m_colorRoomBook As Color

    '获取状态字符串的颜色
    Public Function GetStateColor(ByVal p_strState As String) As Color
        On Error GoTo L1
        ' Linen is the result for any text outside the four known names, including an empty
        ' string.
        GetStateColor = Color.Linen
        Select Case Trim(p_strState)
            Case "空闲"
                GetStateColor = m_colorRoomFree
            Case "使用"
                GetStateColor = m_colorRoomUsed
            Case "维修"
                GetStateColor = m_colorRoomRepare
            Case "预订"
                GetStateColor = m_colorRoomBook
        End Select
        Exit Function
L1:
        Err.Clear()
        Return GetStateColor
    End Function

    '设置房态颜色
    Public Function SetRoomViewStateColor(ByVal p_mds As DataSet) As Boolean
        On Error GoTo L1
        Dim l_Color As Color                        '颜色
        Dim l_lngTop As Integer                     '顶部行
        Dim l_lngRows As Integer                    '行数
        Dim i As Integer                            '标志位
        Dim l_strState As String                    '房间状态
        Dim l_strColor As String                    '房间颜色
        SetRoomViewStateColor = False
        m_colorRoomFree = Color.Linen               '设置默认颜色
        m_colorRoomUsed = Color.Linen
        m_colorRoomRepare = Color.Linen
        m_colorRoomBook = Color.Linen
        ' A missing dataset returns False. All four colours are still Linen, because the reset
        ' above has already run.
        If p_mds Is Nothing Then
            Exit Function
        End If
        If p_mds.Tables.Count > 0 Then
            l_lngRows = p_mds.Tables(0).Rows.Count
            If l_lngRows > 0 Then
                l_lngTop = 0
                For i = l_lngTop To l_lngRows - 1
                    If IsDBNull(p_mds.Tables(0).Rows(i)("State_Name")) = False Then    '是否为空
                        l_strState = Trim(p_mds.Tables(0).Rows(i)("State_Name"))
                    Else
                        l_strState = ""
                    End If
                    If IsDBNull(p_mds.Tables(0).Rows(i)("State_Color")) = False Then    '是否为空
                        l_strColor = p_mds.Tables(0).Rows(i)("State_Color")
                    Else
                        l_strColor = ""
                    End If
                    ' A row missing either the name or the colour is skipped, and that state keeps
                    ' its earlier colour.
                    If l_strState.Length > 0 And l_strColor.Length > 0 Then
                        l_Color = StringToColor(l_strColor)
                        ' Names are trimmed and must then match exactly. If two rows carry the
                        ' same state, the later row's colour wins.
                        Select Case l_strState
                            Case "空闲"
                                m_colorRoomFree = l_Color
                            Case "使用"
                                m_colorRoomUsed = l_Color
                            Case "维修"
                                m_colorRoomRepare = l_Color
                            Case "预订"
                                m_colorRoomBook = l_Color
                        End Select
                    End If
                Next
            End If
        End If
        ' True is also returned when there is no table or no row, so it only means no error was
        ' raised. An error partway through, such as a missing column, returns False and keeps the
        ' colours already set.
        SetRoomViewStateColor = True
        Exit Function
L1:
        Err.Clear()
        Return SetRoomViewStateColor
    End Function

    '将字符串转化为颜色
    Private Function StringToColor(ByVal p_strColor As String) As Color
        On Error GoTo L1
        StringToColor = Color.Linen
        ' CInt must yield an ARGB integer. For example, "-16777216" is 0xFF000000, which is opaque
        ' black. Non-numeric text raises an error, and the Linen set above is returned.
        StringToColor = Color.FromArgb(CInt(p_strColor))
        Exit Function
L1:
        Err.Clear()
        Return StringToColor
    End Function

    '将字符转化为整数
    Public Function StringToInt(ByVal p_strTemp As String) As Integer
        On Error GoTo L1
        StringToInt = 0
        ' Text that Convert.ToInt32 rejects returns the 0 assigned above. Examples are "12a" and
        ' "99999999999".
        StringToInt = Convert.ToInt32(p_strTemp)
        Exit Function
L1:
        Err.Clear()
        Return StringToInt
    End Function

End Class
