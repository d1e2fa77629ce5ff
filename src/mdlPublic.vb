Imports System.IO
Imports TDepartPos.mdlDataBase
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

Module mdlPublic

    ''' <summary>
    ''' Binds the ANSI lstrlenA export of kernel32. The string is converted to the ANSI code page
    ''' before the call, so the count comes back in bytes and a double-byte character counts as two.
    ''' </summary>
    Public Declare Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As String) As Integer

    ''' <summary>
    ''' These module-level objects are created when the module is first used and are shared by every
    ''' form. ReleaseSystem sets them to Nothing, so nothing may touch them after shutdown.
    ''' </summary>
    Public main_Tel As New mdlTel              '电话上报
    Public main_ParamList As New clsParamList       '全局变量
    Public main_blnHaveLinkToSystem As Boolean = False

    Public main_ObjPart As New clsConfig            '配置部材类

    '************************************************************
    '* 系统唯一偿酬遣块
    '************************************************************
    Public Sub ReleaseSystem()

        ' A failure at any step jumps to L0 and skips every later step. The order below therefore
        ' decides what still gets released, for example when one of the web service objects cannot
        ' be closed.
        On Error GoTo L0

        ' Parameters are saved while main_ParamList still exists. Releasing it first would make
        ' the save run against Nothing and jump straight to the handler.
        Call main_ParamList.SaveParamInfor(True)
        main_ParamList = Nothing
        main_ObjPart = Nothing

        objDBConn = Nothing
        ' Each shared DataSet is emptied and disposed only when it exists. All four references are
        ' then cleared together, so later code finds Nothing rather than a disposed object.
        If (Not mds Is Nothing) Then
            mds.Clear()
            mds.Dispose()
        End If
        If (Not sds Is Nothing) Then
            sds.Clear()
            sds.Dispose()
        End If
        If (Not dmds Is Nothing) Then
            dmds.Clear()
            dmds.Dispose()
        End If
        If (Not Depmds Is Nothing) Then
            Depmds.Clear()
            Depmds.Dispose()
        End If
        mds = Nothing
        sds = Nothing
        dmds = Nothing
        Depmds = Nothing
        If (Not main_user Is Nothing) Then
            main_user.Clear()
            main_user.Dispose()
        End If
        main_user = Nothing

        webGXIFService.Close()
        webGXIFService = Nothing
        webGXIFServiceB.Close()
        webGXIFServiceB = Nothing

        main_Tel = Nothing              '电话上报

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 部材:配置
    '*  结果：注布缮
    '************************************************************
    Public Function LoadSystemConfigPart() As Boolean

        On Error GoTo L0

        Dim p_blnFindFlag As Boolean = False

        ' Rows come back sorted by State_Name. The whole DataSet is handed to main_ObjPart, which
        ' decides whether the colors were accepted.
        sqlstr = "SELECT State_Name,State_Color FROM TCP_Table_State Order By State_Name ASC"
        ' mds is shared with the other query helpers in this module. It is emptied before it is
        ' replaced and again after use, so no caller can rely on its contents once this returns.
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If main_ObjPart.SetRoomViewStateColor(mds) Then
                    p_blnFindFlag = True
                End If
            End If
            mds.Clear()
        End If
        ' True only when the query returned at least one table and SetRoomViewStateColor reported
        ' success. A failed query or any raised error gives False.
        Return p_blnFindFlag

        Exit Function
L0:
        Err.Clear()
        Return p_blnFindFlag
    End Function
    Public Sub SetFormIcon(ByVal p_frmForm As Form)
        On Error GoTo L0

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 淮暼?
    '************************************************************
    Public Sub ShowTostMessage(ByVal p_Parent As Control, ByVal p_strMsg As String, _
                              Optional ByVal p_intDelay As Integer = 500, Optional ByVal p_blnCenter As Boolean = True)
        On Error GoTo L0

        ' p_blnCenter chooses between the middle of the parent and its bottom-left corner. Both
        ' calls use the same icon resource and red glow, and pass p_intDelay as the display time.
        If p_blnCenter Then
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, _
                                    DevComponents.DotNetBar.eToastGlowColor.Red, _
                                    DevComponents.DotNetBar.eToastPosition.MiddleCenter)
        Else
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, _
                                    DevComponents.DotNetBar.eToastGlowColor.Red, _
                                    DevComponents.DotNetBar.eToastPosition.BottomLeft)
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 苄贯懈歉歉歉该懈权限
    '*  参数说明：p_strModulName,模块空
    '*  结果：沟?模块不存在
    '************************************************************
    Public Function GetUserLimits(ByVal p_strModulName As String) As Boolean

        On Error GoTo L0

        ' Looks up p_strModulName in the permission rows held in main_user table 0, comparing
        ' against the trimmed Modul_Name. Only the first matching row counts: a Use_Flag above
        ' zero returns True, and a null or non-positive flag stops the scan with False. No match,
        ' an empty table, a DataSet without tables, or an error also give False. Example: a row
        ' with Modul_Name "men_bar518 " and Use_Flag 1 makes GetUserLimits("men_bar518") True.
        Dim p_blnFindFlag As Boolean = False        '默?为找到
        Dim p_lngRow As Long, p_lngI As Long

        If Not main_user Is Nothing Then
            If main_user.Tables.Count > 0 Then
                p_lngRow = main_user.Tables(0).Rows.Count
                If (p_lngRow > 0) Then
                    p_lngRow = p_lngRow - 1
                    For p_lngI = 0 To p_lngRow
                        If (Trim(main_user.Tables(0).Rows(p_lngI)("Modul_Name")) = p_strModulName) Then
                            If (IsDBNull(main_user.Tables(0).Rows(p_lngI)("Use_Flag"))) Then
                                '??基础:打开权限在空格写打开段该段就是不能打开.所以现在方式前提如果该声明没有写入则认为不?
                                Exit For
                            Else
                                If main_user.Tables(0).Rows(p_lngI)("Use_Flag") > 0 Then
                                    Return True
                                Else
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
                Return p_blnFindFlag
            End If
        Else
            ' main_user being Nothing means the permission data never loaded. The user is told to
            ' log in again and the function returns False.
            MsgBox("请重新登录系统,权限资源加载失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return p_blnFindFlag

        Exit Function
L0:
        Err.Clear()
        Return p_blnFindFlag
    End Function
    '************************************************************
    '* 使用息入该冯作业卸卤湟榈笔 
    '*  参数说明：p_strUsedInfor(该段就烛),
    '************************************************************
    Public Function WriteUsedInform(ByVal p_strUsedInfor As String) As Boolean

        On Error GoTo L0

        WriteUsedInform = False

        ' Start_Time and End_Time both take the server's GetDate(). Remarks is built as "P>" + the
        ' trimmed department name + "," + p_strUsedInfor. Every value placed in the text has its
        ' single quotes doubled so it stays inside its SQL string literal. The result is whatever
        ' RunCommSql returns, and a raised error returns False.
        sqlstr = "Insert Into Used_Record(User_Name,Start_Time,End_Time,WorkStateIp,WorkStateName,Remarks,Chain_No)"
        sqlstr = sqlstr + " Values('" + Replace(main_ParamList.m_strUserName, "'", "''") + "',GetDate(),GetDate(),'"
        sqlstr = sqlstr + Replace(main_ParamList.m_strComputerIp, "'", "''") + "','" + Replace(main_ParamList.m_strComputerName, "'", "''") + "','P>"
        sqlstr = sqlstr + Replace(Trim(main_ParamList.m_SelDepartName.m_strSelDepartName), "'", "''") + ","
        sqlstr = sqlstr + Replace(p_strUsedInfor, "'", "''") + "','" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "')"
        WriteUsedInform = RunCommSql(sqlstr, True, False, False)

        Exit Function
L0:
        Err.Clear()
        Return WriteUsedInform
    End Function
    '************************************************************
    '* 用户显泄图片
    '************************************************************
    Public Sub ShowManPictureOnly(ByVal p_pboxTemp As PictureBox)

        On Error GoTo L0

        Dim p_strFileName As String
        ' The photo is always read from zp.bmp in the application folder. The file is copied into
        ' a byte array and the image is built from a MemoryStream over that copy. As a result, the
        ' file itself is closed when the Using block ends and can be replaced while the picture is
        ' shown.
        p_strFileName = main_ParamList.m_strAppPath & "\zp.bmp"
        Dim p_objStream As FileStream
        Dim p_Temp() As Byte
        p_objStream = New FileStream(p_strFileName, FileMode.Open, FileAccess.Read)
        Using p_objStream
            ReDim p_Temp(CInt(p_objStream.Length - 1)) '?醛立
            p_objStream.Read(p_Temp, 0, p_objStream.Length)
            p_objStream.Close()
            Dim p_objMemStream As New MemoryStream(p_Temp)
            ' The MemoryStream is left open because an image made with Image.FromStream needs its
            ' stream for the image's whole lifetime.
            p_pboxTemp.Image = Image.FromStream(p_objMemStream)
        End Using
        ' Reached only when the file was read and decoded. A missing or unreadable file jumps to
        ' L0 and leaves the PictureBox's image and visibility unchanged.
        p_pboxTemp.Visible = True

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 段长度,保证同类该段长度一致
    '************************************************************
    Public Function FormatStrLength(ByVal p_strTemp As String, ByVal p_intLength As Integer, ByVal p_blnRight As Boolean) As String

        On Error GoTo L0

        ' Pads with spaces up to p_intLength: p_blnRight True appends them (text left-aligned) and
        ' False prepends them. Text already that long or longer comes back unchanged and is never
        ' cut. Example: ("ab", 5, True) gives "ab   ", and ("ab", 5, False) gives "   ab".
        FormatStrLength = p_strTemp
        Dim p_intLen As Integer = p_strTemp.Length
        If (p_intLen < p_intLength) Then
            If (p_blnRight) Then
                FormatStrLength = p_strTemp + Space(p_intLength - p_intLen)
            Else
                FormatStrLength = Space(p_intLength - p_intLen) + p_strTemp
            End If
        End If

        Exit Function
L0:
        Err.Clear()
        Return FormatStrLength
    End Function
    '************************************************************
    '* 务器时间
    '************************************************************
    Public Function GetServerDate() As DateTime
        On Error GoTo L0

        ' The local clock is the fallback. It is kept when the query fails, returns no row, or
        ' returns a null value.
        Dim p_datNow As DateTime = Now

        sqlstr = "Select GetDate() As ServerDate"
        ' Uses the shared dmds DataSet, which is emptied after the value is read.
        dmds = GetDateSet(sqlstr, True, False)
        If Not dmds Is Nothing Then
            If dmds.Tables.Count > 0 Then
                If dmds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(dmds.Tables(0).Rows(0).Item("ServerDate")) Then
                        p_datNow = dmds.Tables(0).Rows(0).Item("ServerDate")
                    End If
                End If
            End If
            dmds.Clear()
        End If

        '报列忧 2015-09-22
        main_ParamList.m_datReportServerDay = p_datNow
        ' m_datReportServerDay becomes the start of the report window. When long-day search is off
        ' and m_lngReportFindDays is positive, the date moves back (days - 1) days and is cut to
        ' midnight. Example: a server time of 10:30 with 3 days goes back two days to 00:00, and
        ' with 1 day it becomes today's midnight. Otherwise the full server time is kept.
        If (Not main_ParamList.m_blnReportFindLongDay AndAlso main_ParamList.m_lngReportFindDays > 0) Then
            If (main_ParamList.m_lngReportFindDays > 1) Then
                main_ParamList.m_datReportServerDay = main_ParamList.m_datReportServerDay.AddDays(1 - main_ParamList.m_lngReportFindDays)
            End If
            main_ParamList.m_datReportServerDay = main_ParamList.m_datReportServerDay.Date
        End If

        '流水 2011-11-03
        main_ParamList.m_datServerDate = p_datNow

        Return p_datNow

        Exit Function
L0:
        Return p_datNow
    End Function
    '************************************************************
    '* 加密暗解密该ユ
    '************************************************************
    Public Function CipherString(ByVal p_strTemp As String) As String

        On Error GoTo L0

        Dim p_lngAscal As Integer
        Dim p_lngLen As Long, p_lngI As Long
        Dim p_strChar As String
        Dim p_strCipher As String = ""

        ' Each character code is shifted by an amount that depends on its 1-based position i and
        ' the trimmed length n. There is one formula per length band (1-3, 4-7, 8-10, above 10);
        ' codes of 121 or more move down and lower codes move up. Empty or all-space input returns
        ' "". Example: "ab" (n = 2) falls in the first band, where 97+2+3 = 102 gives "f" and
        ' 98+4+3 = 105 gives "i", so the result is "fi".
        CipherString = p_strCipher

        p_lngLen = Len(Trim(p_strTemp))
        If (p_lngLen > 0) Then
            If (p_lngLen <= 3) Then
                For p_lngI = 1 To p_lngLen
                    p_lngAscal = Asc(Mid(p_strTemp, p_lngI, 1))
                    If (p_lngAscal >= 121) Then
                        p_lngAscal = p_lngAscal - p_lngI * 2 - 3
                    Else
                        p_lngAscal = p_lngAscal + p_lngI * 2 + 3
                    End If
                    ' A result of exactly 127 is replaced by 38. Any result of 129 or more is
                    ' folded to 42 + (code - 120), while 128 passes through unchanged.
                    If (p_lngAscal = 127) Then p_lngAscal = 38
                    If (p_lngAscal >= 129) Then p_lngAscal = 42 + (p_lngAscal - 120)
                    p_strChar = Chr(p_lngAscal)
                    ' Four characters are swapped after the shift (' to ?, _ to /, space to *, %
                    ' to #). None of the replacements is itself in that set, so the output never
                    ' contains those four characters. Every band repeats this step identically.
                    If (p_strChar = "'") Then
                        p_strChar = "?"
                    ElseIf (p_strChar = "_") Then
                        p_strChar = "/"
                    ElseIf (p_strChar = " ") Then
                        p_strChar = "*"
                    ElseIf (p_strChar = "%") Then
                        p_strChar = "#"
                    End If
                    p_strCipher = p_strCipher + p_strChar
                Next
            ElseIf (p_lngLen > 3 And p_lngLen <= 7) Then
                For p_lngI = 1 To p_lngLen
                    p_lngAscal = Asc(Mid(p_strTemp, p_lngI, 1))
                    If (p_lngAscal >= 121) Then
                        ' In this band low codes rise by 2n + i - 3 and high codes fall by 2n - i
                        ' - 3. Example: in "abcd" (n = 4), "a" rises by 8+1-3 = 6 to 103, which is
                        ' "g".
                        p_lngAscal = p_lngAscal - p_lngLen * 2 + p_lngI + 3
                    Else
                        p_lngAscal = p_lngAscal + p_lngLen * 2 + p_lngI - 3
                    End If
                    If (p_lngAscal = 127) Then p_lngAscal = 38
                    If (p_lngAscal >= 129) Then p_lngAscal = 42 + (p_lngAscal - 120)
                    p_strChar = Chr(p_lngAscal)
                    If (p_strChar = "'") Then
                        p_strChar = "?"
                    ElseIf (p_strChar = "_") Then
                        p_strChar = "/"
                    ElseIf (p_strChar = " ") Then
                        p_strChar = "*"
                    ElseIf (p_strChar = "%") Then
                        p_strChar = "#"
                    End If
                    p_strCipher = p_strCipher + p_strChar
                Next
            ElseIf (p_lngLen > 7 And p_lngLen <= 10) Then
                For p_lngI = 1 To p_lngLen
                    p_lngAscal = Asc(Mid(p_strTemp, p_lngI, 1))
                    If (p_lngAscal >= 121) Then
                        ' Here low codes rise and high codes fall by the same amount, 2n + i - 7.
                        ' Example: with n = 8 the first character moves by 16+1-7 = 10.
                        p_lngAscal = p_lngAscal - p_lngLen * 2 - p_lngI + 7
                    Else
                        p_lngAscal = p_lngAscal + p_lngLen * 2 + p_lngI - 7
                    End If
                    If (p_lngAscal = 127) Then p_lngAscal = 38
                    If (p_lngAscal >= 129) Then p_lngAscal = 42 + (p_lngAscal - 120)
                    p_strChar = Chr(p_lngAscal)
                    If (p_strChar = "'") Then
                        p_strChar = "?"
                    ElseIf (p_strChar = "_") Then
                        p_strChar = "/"
                    ElseIf (p_strChar = " ") Then
                        p_strChar = "*"
                    ElseIf (p_strChar = "%") Then
                        p_strChar = "#"
                    End If
                    p_strCipher = p_strCipher + p_strChar
                Next
            Else
                For p_lngI = 1 To p_lngLen
                    p_lngAscal = Asc(Mid(p_strTemp, p_lngI, 1))
                    If (p_lngAscal >= 121) Then
                        ' Above ten characters n is used once instead of twice, giving a shift of
                        ' n + i - 9 in either direction. Example: for n = 12 the first character
                        ' moves by 12+1-9 = 4 and the tenth by 13.
                        p_lngAscal = p_lngAscal - p_lngLen - p_lngI + 9
                    Else
                        p_lngAscal = p_lngAscal + p_lngLen + p_lngI - 9
                    End If
                    If (p_lngAscal = 127) Then p_lngAscal = 38
                    If (p_lngAscal >= 129) Then p_lngAscal = 42 + (p_lngAscal - 120)
                    p_strChar = Chr(p_lngAscal)
                    If (p_strChar = "'") Then
                        p_strChar = "?"
                    ElseIf (p_strChar = "_") Then
                        p_strChar = "/"
                    ElseIf (p_strChar = " ") Then
                        p_strChar = "*"
                    ElseIf (p_strChar = "%") Then
                        p_strChar = "#"
                    End If
                    p_strCipher = p_strCipher + p_strChar
                Next
            End If
        End If

        Return p_strCipher

        Exit Function
L0:
        Err.Clear()
        Return CipherString
    End Function
    '************************************************************
    '* 冯烧蓟艮岜8蓟艮?-2
    '************************************************************
    Public Function EncryptChainNo(ByVal p_strChainNo As String, ByVal p_blnNoUseFlag As Boolean) As Long

        On Error GoTo L0

        ' Builds a number from the trimmed chain number. The sum S of its character codes and
        ' their average, rounded by CLng (banker's rounding), feed one of two weighted formulas
        ' chosen by p_blnNoUseFlag. Example for "AB": S = 131 and the average 65.5 rounds to 66.
        ' With the flag True, 726 + 393 + 32.75 = 1151.75 becomes 1152; with it False, 858 + 262 +
        ' 43.67 gives 1164.
        EncryptChainNo = 0

        Dim p_lngSum As Long
        Dim p_intLen As Integer, p_intI As Integer
        Dim p_lngwei As Long

        Dim p_strTemp As String

        p_strTemp = Trim(p_strChainNo)
        p_intLen = Len(p_strTemp)
        For p_intI = 1 To p_intLen
            p_lngSum += Asc(Mid(p_strTemp, p_intI, 1))          '冯缮?
        Next
        ' For an empty string the division is 0/0, which is NaN in Double arithmetic. CLng then
        ' raises, and the handler returns 0.
        p_lngwei = CLng(p_lngSum / p_intLen)        '蓟?

        If (p_blnNoUseFlag) Then
            EncryptChainNo = CLng((p_lngwei * 11) + (p_lngSum * 3) + (p_lngSum / 4))       '段苑较?暂时
        Else
            EncryptChainNo = CLng((p_lngwei * 13) + (p_lngSum * 2) + (p_lngSum / 3))       '段苑较?暂时
        End If

        Exit Function
L0:
        Err.Clear()
        Return EncryptChainNo
    End Function
    '************************************************************
    '* 牟贡尜峄该?部材:按,(需该冯烧乒?
    '************************************************************
    Public Function GetTypeTopNo(ByVal p_strNoName As String) As String

        On Error GoTo L0

        ' Returns the text before the first "|" of the untrimmed argument, or "" when there is no
        ' "|". Example: "A01|Beer" gives "A01".
        GetTypeTopNo = ""

        Dim p_intLoc As Integer
        Dim p_strTemp As String

        p_strTemp = Trim(p_strNoName)
        p_intLoc = InStr(p_strNoName, "|")
        If (p_intLoc > 0) Then
            GetTypeTopNo = Mid(p_strNoName, 1, p_intLoc - 1)
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetTypeTopNo
    End Function
    '************************************************************
    '* 冯那\ 部材:@谦冯烧乒
    '*  参数：p_strNoName,冯那
    '************************************************************
    Public Function GetChainNoFromNoName(ByVal p_strNoName As String, ByRef p_strTypeName As String) As String

        On Error GoTo L0

        ' Splits at the first "|". The part before it is returned, and the rest, which may contain
        ' more "|" characters, goes to p_strTypeName. Example: "001|Main|X" returns "001" with
        ' type "Main|X". Without a "|", both values are "".
        GetChainNoFromNoName = ""

        p_strTypeName = ""

        Dim p_intLoc As Integer
        Dim p_strTemp As String

        p_strTemp = Trim(p_strNoName)
        p_intLoc = InStr(p_strNoName, "|")
        If (p_intLoc > 0) Then
            GetChainNoFromNoName = Mid(p_strNoName, 1, p_intLoc - 1)
            p_strTypeName = Mid(p_strNoName, p_intLoc + 1)
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetChainNoFromNoName
    End Function
    '************************************************************
    '* 部材? 从该冯帽谦冯勖烧?
    '*  返回值：冯勖烧?
    '************************************************************
    Public Function GetListNoFromNameList(ByVal p_strTemp As String) As String

        On Error GoTo L0

        GetListNoFromNameList = ""

        Dim p_intLoc As Integer
        Dim p_strT As String

        ' Unlike the two splitters above, this one trims first, so leading spaces never become
        ' part of the returned number.
        p_strT = Trim(p_strTemp)

        p_intLoc = InStr(p_strT, "|")
        If (p_intLoc > 0) Then
            p_strT = Mid(p_strT, 1, p_intLoc - 1)
            Return p_strT
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetListNoFromNameList
    End Function
    '************************************************************
    '* 业将帐金缭畎捕掀第该埽?
    '*  返回值：退菜税返回"退"
    '************************************************************
    Public Function NumToDaXie(ByVal p_fltNum As Double) As String

        On Error GoTo L0

        Dim p_i As Integer
        Dim p_strTemp As String

        Dim p_strReturn As String = ""
        Dim p_min As String = ""
        ' Converts an amount to Chinese uppercase money text. A negative amount is made positive
        ' and prefixed with "退". The value is rounded to two decimals and spelled digit by digit
        ' with one-letter place markers. The last loop then maps those letters to characters: s 拾,
        ' b 佰, q 仟, w 萬, y 億, . 圆, z 整, j 角, f 分.
        NumToDaXie = ""

        '03-09-05 退菜
        If (p_fltNum < 0) Then
            p_fltNum = Math.Abs(p_fltNum)
            p_strReturn = "退"
        End If

        Dim p_flag As String = Format(p_fltNum, "0.00")
        If (InStr(p_flag, ".") > 0) Then
            p_flag = Left(p_flag, InStr(p_flag, ".") - 1)
        End If
        ' An amount with more than 16 integer digits returns "", because the place-marker string
        ' has only 16 positions.
        If (Len(p_flag) > 16) Then Return p_min

        Dim p_flmin As String = Format(p_fltNum, "0.00")
        Dim p_flval As String = "" '该删?
        For p_i = 1 To Len(p_flmin) - 3     '该只枘ヵ?
            ' Each integer digit is followed by the marker for its place, counted back from the
            ' decimal point: the last digit gets ".", the one before it "s", and so on. Example:
            ' 1234.50 gives "1q2b3s4.".
            p_flval = p_flval + Mid(p_flmin, p_i, 1) + Mid(".sbqwsbqysbqwsbq", Len(p_flmin) - 2 - p_i, 1)
        Next
        ' Whole amounts end with "z"; otherwise the two decimals get "j" and "f". So 1234.50
        ' becomes "1q2b3s4.5j0f" and finally 壹仟贰佰叁拾肆圆伍角零分.
        If Right(p_flmin, 3) = ".00" Then '该只枘ヵ?
            p_flval = p_flval + "z"
        Else
            p_flval = p_flval + Left(Right(p_flmin, 2), 1) + "j" + Right(p_flmin, 1) + "f"
        End If

        ' Zeros drop their place marker and runs of zeros shrink to one. Example: 1005 goes from
        ' "1q0b0s5." to "1q05.", read as 壹仟零伍圆整. A zero directly before the 萬 or 億 marker is then
        ' removed.
        p_flval = Replace(p_flval, "0q", "0")
        p_flval = Replace(p_flval, "0b", "0")
        p_flval = Replace(p_flval, "0s", "0")
        While p_flval <> Replace(p_flval, "00", "0")
            p_flval = Replace(p_flval, "00", "0")
        End While
        p_flval = Replace(p_flval, "0y", "y")
        p_flval = Replace(p_flval, "0w", "w")
        ' Only a five-character value ("10.00" to "19.99") loses its leading "1". So 10 reads 拾圆整
        ' rather than 壹拾圆整.
        p_flval = IIf(Len(p_flmin) = 5 And Left(p_flval, 1) = "1", Right(p_flval, Len(p_flval) - 1), p_flval)
        ' For amounts below one ("0.xx", four characters), the leading "0." is removed entirely,
        ' so 0.50 gives 伍角零分. In longer values "0." becomes ".", so a zero units digit is not
        ' spoken before 圆.
        p_flval = IIf(Len(p_flmin) = 4, Replace(p_flval, "0.", ""), Replace(p_flval, "0.", "."))

        For p_i = 1 To 19
            p_flval = Replace(p_flval, Mid("0123456789sbqwy.zjf", p_i, 1), Mid("零壹贰叁肆伍陆柒捌玖拾佰仟萬億圆整角分", p_i, 1))
        Next
        Return p_strReturn + p_flval

        Exit Function
L0:
        NumToDaXie = ""
        Err.Clear()
    End Function
    Public Function FindFileExists(ByVal p_strFileName As String) As Boolean

        On Error GoTo L0

        FindFileExists = False
        ' File.Exists answers False rather than raising for empty or invalid paths, so the result
        ' comes straight from it.
        Return System.IO.File.Exists(p_strFileName)

        Exit Function
L0:
        Err.Clear()
        Return FindFileExists
    End Function
    Private Function GetPhotoImgFromFile(ByVal p_strFileName As String) As Image

        On Error GoTo L0

        GetPhotoImgFromFile = Nothing

        ' The file image is copied into a new Bitmap and the original is disposed at once. This
        ' releases the file, so ZipImageByt can overwrite zipimg.jpg on its next call. A blank
        ' file name returns Nothing.
        Dim p_strTemp As String = Trim(p_strFileName)
        Dim p_Bmp As Bitmap
        Dim p_Image As Image
        If (p_strTemp.Length > 0) Then
            p_Image = Image.FromFile(p_strTemp)          '吕从门迫⊙菜再拷贝涓 帝士奸急故胶叩谔P
            p_Bmp = New Bitmap(p_Image)
            p_Image.Dispose()           '导禄图片没将图片释放，探1姓!底掷
            Return p_Bmp
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetPhotoImgFromFile
    End Function
    Public Function ZipImageByt(ByVal ImageP As PictureBox) As Byte()

        On Error GoTo L0

        ' Re-encodes the PictureBox image as JPEG at quality 70. The image is serialized with
        ' WriteImage, decoded again and saved as zipimg.jpg under the application path. It is then
        ' reloaded through GetPhotoImgFromFile and serialized once more. Returns Nothing when any
        ' step raises or the reload gives no image.
        Dim ByData() As Byte = Nothing      '目照片缪34
        Dim ImageX As System.Drawing.Image

        '照片底慰s
        Dim ArrAy() As Byte = WriteImage(ImageP.Image)
        Dim MemStream As New System.IO.MemoryStream(ArrAy)

        Dim ImageGif As System.Drawing.Imaging.ImageCodecInfo

        '将?~图像转为B化?
        Dim ImageCInfo() As System.Drawing.Imaging.ImageCodecInfo
        Dim Info As System.Drawing.Imaging.ImageCodecInfo
        ImageCInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
        ImageGif = Nothing
        ' The parameterless EncoderParameters holds exactly one slot, which the quality setting
        ' below fills.
        Dim encoderParams As New System.Drawing.Imaging.EncoderParameters

        ' The loop keeps the last installed encoder whose MIME type is image/jpeg. ImageGif stays
        ' Nothing when none is found.
        For Each Info In ImageCInfo
            If Info.MimeType = "image/jpeg" Then
                ImageGif = Info
            End If

        Next

        '0-100  轰深 默?
        encoderParams.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 70L)  '种化0-100

        '进圈?

        Using p_objSrcImg As System.Drawing.Image = System.Drawing.Image.FromStream(MemStream)
            p_objSrcImg.Save(main_ParamList.m_strAppPath & "zipimg.jpg", _
                 ImageGif, encoderParams) '库痤图片
        End Using

        '化照片为字节杂故

        '将图片锚底焙将图片路劲吕主为图像
        ImageX = GetPhotoImgFromFile(main_ParamList.m_strAppPath & "zipimg.jpg")

        If Not ImageX Is Nothing Then
            Return WriteImage(ImageX)
        Else
            Return ByData
        End If

        Exit Function
L0:
        Err.Clear()
        Return ByData
    End Function
    Private Function WriteImage(ByVal ImageP As Image) As Byte()

        On Error GoTo L0

        Dim ByData() As Byte

        ' Saves the image as JPEG into memory and returns the bytes. On error the function returns
        ' Nothing, because ByData is never assigned.
        Dim MemStream As New System.IO.MemoryStream
        ImageP.Save(MemStream, System.Drawing.Imaging.ImageFormat.Jpeg)

        'when error 水空包楚空包弧
        '狭貌找困猛拷贝输绪零糟澎响 逾欧
        With MemStream
            ByData = .ToArray
            .Close()
            .Dispose()          '群怜牢郭菜兵,砾淈耿郭菜返貌找困该该弧典霹隔郴郭萍
        End With

        Return ByData

        Exit Function
L0:
        Err.Clear()
    End Function
    '************************************************************
    '* 代嘏公途页程序？罱押崆庀呃新吧菜该艿?l213-12-08
    '************************************************************
    Public Function ShowBillEdit(ByVal p_frmMain As System.Windows.Forms.Form, ByVal p_strTableNo As String, ByVal p_strBillNo As String, _
                        ByVal p_blnIsNewFlag As Boolean, ByVal p_blnReadOnly As Boolean, ByVal p_blnFastModle As Boolean, ByVal p_strTableName As String) As Boolean

        On Error GoTo L0

        ' Opens frmBillEdit modally, owned by p_frmMain when one is given, with the bill number,
        ' table number and table name trimmed. Returns True only when the form has set
        ' m_blnUpdateFlag by the time the dialog closes, then disposes the form.
        ShowBillEdit = False

        Dim p_frmBillEdit As frmBillEdit
        p_frmBillEdit = New frmBillEdit
        p_frmBillEdit.m_blnIsNewFlag = p_blnIsNewFlag
        p_frmBillEdit.m_blnReadOnly = p_blnReadOnly
        p_frmBillEdit.m_strBillNo = Trim(p_strBillNo)

        p_frmBillEdit.m_strTableNo = Trim(p_strTableNo)
        p_frmBillEdit.m_strTableName = Trim(p_strTableName)
        If (Not p_frmMain Is Nothing) Then
            p_frmBillEdit.ShowDialog(p_frmMain)
        Else
            p_frmBillEdit.ShowDialog()
        End If
        If (p_frmBillEdit.m_blnUpdateFlag) Then ShowBillEdit = True
        p_frmBillEdit.Dispose()
        p_frmBillEdit = Nothing

        Exit Function
L0:
        Err.Clear()
        Return ShowBillEdit
    End Function
    '************************************************************
    '* 卧蚓凇
    '************************************************************
    Public Function ShowBillEditBook(ByVal p_frmMain As System.Windows.Forms.Form, ByVal p_strBillNo As String) As Boolean

        On Error GoTo L0

        ' Uses the same modal pattern as ShowBillEdit for frmBillEditBook, passing only the
        ' trimmed bill number.
        ShowBillEditBook = False

        Dim p_frmBillEdit As frmBillEditBook
        p_frmBillEdit = New frmBillEditBook

        p_frmBillEdit.m_strBillNo = Trim(p_strBillNo)
        If (Not p_frmMain Is Nothing) Then
            p_frmBillEdit.ShowDialog(p_frmMain)
        Else
            p_frmBillEdit.ShowDialog()
        End If
        If (p_frmBillEdit.m_blnUpdateFlag) Then ShowBillEditBook = True
        p_frmBillEdit.Dispose()
        p_frmBillEdit = Nothing


        Exit Function
L0:
        Err.Clear()
        Return ShowBillEditBook
    End Function
    '************************************************************
    '* 
    ' 参数:p_lvListView 台 p_intColumn 目
    '************************************************************
    Public Sub ListViewSetOrder(ByVal p_lvListView As ListView, ByVal p_intColumn As Integer)

        On Error GoTo L0

        ' The comparer is told whether the list was ascending before the lines below flip Sorting.
        ' Assigning ListViewItemSorter sorts the items with clsListViewSort at once. The sorter is
        ' cleared straight afterwards, so it is not kept on the control.
        Dim p_objSort As New clsListViewSort(p_intColumn)
        p_objSort.bAscending = (p_lvListView.Sorting = SortOrder.Ascending)

        If p_objSort.bAscending Then
            p_lvListView.Sorting = SortOrder.Descending '冀九斯九
        Else
            p_lvListView.Sorting = SortOrder.Ascending '冀九斯九
        End If
        'ListView的排程路久?B困
        p_lvListView.ListViewItemSorter = p_objSort
        p_lvListView.ListViewItemSorter = Nothing
        p_objSort = Nothing

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 组合框出该
    '************************************************************
    Public Sub ShowComboText(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal p_strItem As String)

        On Error GoTo L0

        ' Looks for an item equal to p_strItem after trimming both sides, and adds p_strItem only
        ' when none exists. Repeated calls with the same value therefore add it at most once.
        ' Example: an existing " A " matches "A". Text is set in both cases.
        p_strItem = Trim(p_strItem)
        Dim p_blnFind As Boolean = False
        Dim p_lngCount As Integer, p_lngI As Integer
        p_lngCount = p_Combox.Items.Count
        If p_lngCount > 0 Then
            For p_lngI = 0 To p_lngCount - 1
                If Trim(p_Combox.Items.Item(p_lngI)) = p_strItem Then
                    p_blnFind = True
                    Exit For
                End If
            Next
        End If
        If Not p_blnFind Then p_Combox.Items.Add(p_strItem)
        p_Combox.Text = Trim(p_strItem)

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 考s使用＊
    '************************************************************
    Public Sub RefreshFormChainList(ByVal p_CombBox As ComboBox, Optional ByVal p_blnAllChain As Boolean = False)

        On Error GoTo L0

        ' Fills the combo with "No|Name" entries: the optional "<所有>" first, then the current
        ' chain, then every other chain from the query in ascending Chain_No order. Finally the
        ' current chain is selected. GetChainNoFromCombox reads this format back.
        p_CombBox.Items.Clear()
        If (p_blnAllChain) Then
            p_CombBox.Items.Add("<所有>")
        End If

        Dim p_lngRow As Long, p_lngI As Long
        Dim p_strTemp As String
        p_strTemp = Trim(main_ParamList.m_strCurrentChainNo) + "|" + Trim(main_ParamList.m_strCurrentChainName)
        p_CombBox.Items.Add(p_strTemp)

        ' The current chain is excluded in the SQL because it was already added at the top of the
        ' list.
        sqlstr = "Select Chain_Name,Chain_No From dbo.TRF_AppGetChainFromUser('" + Replace(Trim(main_ParamList.m_strUserNo), "'", "''") _
                + "') Where Chain_No<>'" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' ORDER BY Chain_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                p_lngRow = mds.Tables(0).Rows.Count
                If p_lngRow > 0 Then
                    p_lngRow = p_lngRow - 1
                    For p_lngI = 0 To p_lngRow
                        ' Null columns become empty parts, so a chain without a name still yields
                        ' "No|".
                        If Not IsDBNull(mds.Tables(0).Rows(p_lngI)("Chain_No")) Then
                            p_strTemp = Trim(mds.Tables(0).Rows(p_lngI)("Chain_No").ToString)
                        Else
                            p_strTemp = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(p_lngI)("Chain_Name")) Then
                            p_strTemp = p_strTemp + "|" + Trim(mds.Tables(0).Rows(p_lngI)("Chain_Name").ToString)
                        Else
                            p_strTemp = p_strTemp + "|"
                        End If
                        p_CombBox.Items.Add(p_strTemp)
                    Next
                End If
            End If
            mds.Clear()
        End If
        p_strTemp = Trim(main_ParamList.m_strCurrentChainNo) + "|" + Trim(main_ParamList.m_strCurrentChainName)
        p_CombBox.Text = p_strTemp

        ' The combo is only ever enabled here, never disabled. Without the men_bar518 permission
        ' it keeps whatever Enabled state the form gave it.
        If (GetUserLimits("men_bar518")) Then       '改为管理员可操作
            p_CombBox.Enabled = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    '************************************************************
    '* 卸罘辩?
    '************************************************************
    Public Function GetChainNoFromCombox(ByVal p_strText As String) As String

        On Error GoTo L0

        ' Reverses the entries built by RefreshFormChainList. "<所有>" and text without a "|" give
        ' ""; otherwise the part before the first "|" is returned. Example: "002|East" gives
        ' "002".
        GetChainNoFromCombox = ""
        If p_strText = "<所有>" Then Exit Function

        Dim p_lngLoc As Integer
        p_lngLoc = InStr(p_strText, "|")
        If p_lngLoc > 0 Then
            Return Mid(p_strText, 1, p_lngLoc - 1)
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetChainNoFromCombox
    End Function
    ' 用途  : 卸罘辩蓟鞣辩 冯烧蓟?
    'D 参数  :p_strChainNo 冯烧蓟?
    '************************************************************
    Public Function GetChainNameFormChainNo(ByVal p_strChainNo As String) As String

        On Error GoTo L0

        ' Blank input returns "" without a query. Otherwise the first row's Chain_Name is
        ' returned, or "" when no row exists or the name is null; the shared mds is used and
        ' cleared.
        GetChainNameFormChainNo = ""
        If (Trim(p_strChainNo).Length = 0) Then
            Return GetChainNameFormChainNo
        End If

        sqlstr = "Select Chain_Name FROM Chain_Infor WHERE Chain_No='" + Replace(Trim(p_strChainNo), "'", "''") + "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then
                        GetChainNameFormChainNo = mds.Tables(0).Rows(0)("Chain_Name")
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetChainNameFormChainNo
    End Function
    '************************************************************
    '* 用锼檠a金
    '* 参数:p_strBillNo,即用锼檠a金
    '************************************************************
    Public Function GetHavePayForVal(ByVal p_strBillNo As String) As Double

        On Error GoTo L0

        ' Bill numbers shorter than ten characters return 0 without a query. SUM over no rows is
        ' NULL in SQL, which the IsDBNull check turns into 0. A Nothing bill number raises, and
        ' the handler also returns 0.
        GetHavePayForVal = 0


        If p_strBillNo.Length < 10 Then Exit Function

        sqlstr = "SELECT Sum(PayForVal)AS SumPayVal FROM TCP_Bill_PayFor Where Bill_No='" + Replace(p_strBillNo, "'", "''") + "'"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then
                        GetHavePayForVal = mds.Tables(0).Rows(0)("SumPayVal")
                    End If
                End If
                mds.Clear()
            End If
        End If

        Exit Function
L0:
        Err.Clear()
        Return GetHavePayForVal
    End Function
    '************************************************************
    '* 用悸涣蓿 ?用浆?
    '* 参数:p_strUserNo,用丝?
    '************************************************************
    Public Function GetUserHaveLimitSoft(ByVal p_strUserNo As String) As Boolean

        On Error GoTo L0

        Dim p_blnFind As Boolean = False

        ' The SQL answers in one round trip. When the selected department has any TCP_Depart_User
        ' rows, it counts the rows for this user; when it has none, it returns 1. A department
        ' with no user list therefore admits every user. True means the count is positive.
        sqlstr = "IF EXISTS(SELECT ListNo FROM TCP_Depart_User WHERE DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + ")"
        sqlstr = sqlstr + " SELECT COUNT(ListNo)AS RCount FROM TCP_Depart_User WHERE DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr + " And UserNo='" + Replace(p_strUserNo, "'", "''") + "'"
        sqlstr = sqlstr + " ELSE SELECT 1 AS RCount"

        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RCount")) Then
                        If mds.Tables(0).Rows(0)("RCount") > 0 Then
                            p_blnFind = True
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        Return p_blnFind

        Exit Function
L0:
        Err.Clear()
        Return p_blnFind
    End Function
    '************************************************************
    '* 菜品没经套菜d 
    '************************************************************
    Public Function GetItemNoHadPage(ByVal p_strItemNo As String, ByVal p_blnDelFlag As Boolean) As Boolean

        On Error GoTo L0

        Dim p_blnFind As Boolean = False

        ' Finds every package whose detail list contains the item. Each match adds a numbered line
        ' such as "1.套餐:P01|Lunch", and the function returns True whenever at least one row
        ' exists.
        Dim p_strSql As String = "SELECT b.ItemNo,b.ItemName FROM TCP_Package_List a,TCP_Package b WHERE a.PListNo=b.ListNo And a.ItemNo='" + Replace(p_strItemNo, "'", "''") + "'"

        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(p_strSql, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim p_intCount As Integer, p_intI As Integer
                    Dim p_strTemp As String = ""
                    Dim p_intIndex As Integer
                    p_intCount = mds.Tables(0).Rows.Count
                    For p_intI = 0 To p_intCount - 1
                        p_intIndex = p_intI + 1
                        ' p_strSql is reused here as the buffer for one output line.
                        p_strSql = Trim(p_intIndex.ToString) + "."
                        If Not IsDBNull(mds.Tables(0).Rows(p_intI)("ItemNo")) Then
                            p_strSql = p_strSql + "套餐:" + Trim(mds.Tables(0).Rows(p_intI)("ItemNo"))
                        Else
                            p_strSql = p_strSql + ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(p_intI)("ItemName")) Then
                            p_strSql = p_strSql + "|" + Trim(mds.Tables(0).Rows(p_intI)("ItemName"))
                        Else
                            p_strSql = p_strSql + ""
                        End If
                        p_strTemp = p_strTemp + p_strSql + vbCrLf
                        p_blnFind = True
                    Next
                    ' The message appears only when the collected text is longer than five
                    ' characters. A single row with both columns null yields just "1." and a line
                    ' break, so True comes back without a message. p_blnDelFlag only picks the
                    ' wording: deleting versus changing the item number.
                    If (p_strTemp.Length > 5) Then
                        If (p_blnDelFlag) Then
                            MsgBox("菜品编号 " + p_strItemNo + " 是以下套餐的明细，不能删除，必须先删除以下套餐明细后才能删除该菜品！" + vbCrLf + vbCrLf + p_strTemp, MsgBoxStyle.Information, "提示")
                        Else
                            MsgBox("菜品编号 " + p_strItemNo + " 是以下套餐的明细，不能修改编号，必须先删除以下套餐明细后才能修改该菜品编号！" + vbCrLf + vbCrLf + p_strTemp, MsgBoxStyle.Information, "提示")
                        End If

                    End If

                End If
                mds.Clear()
            End If
        End If

        Return p_blnFind

        Exit Function
L0:
        Err.Clear()
        Return p_blnFind
    End Function

    '判断是否为VIP账号
    Public Function JudgeChainIsVIPAdd(ByVal p_strChainNo As String) As Boolean

        On Error GoTo L0

        ' Rebuilds a code from the chain's NewTime, formatted yyyyMMddHHmmss, followed by its
        ' Chain_No. The code is encrypted with AesEncryptor and compared with the stored
        ' TempFixLock text; only an exact match returns True.
        Dim strKey As String
        Dim strIV As String
        Dim p_blnFind As Boolean = False
        Dim p_strChainNoName As String = ""

        ' Without a row, the time falls back to the local Now and TempFixLock stays empty. The
        ' Base64 ciphertext always holds at least one block, so the comparison fails and the
        ' result is False.
        Dim p_datOldTime As DateTime = Now
        Dim p_datNowT As String = ""

        sqlstr = "Select Chain_No,NewTime,TempFixLock FROM Chain_Infor WHERE Chain_No='" + Replace(Trim(p_strChainNo), "'", "''") + "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_No")) Then
                        p_strChainNoName = mds.Tables(0).Rows(0)("Chain_No")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("NewTime")) Then
                        p_datOldTime = mds.Tables(0).Rows(0)("NewTime")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TempFixLock")) Then
                        p_datNowT = mds.Tables(0).Rows(0)("TempFixLock")
                    End If
                End If
            End If
            mds.Clear()
        End If

        Dim p_strTempCode As String = p_datOldTime.ToString("yyyyMMddHHmmss") & p_strChainNoName

        strKey = "YOUR_AES_KEY"
        strIV = "YOUR_AES_IV"
        Dim miwen As String = AesEncryptor(p_strTempCode, strKey, strIV)

        If (p_datNowT = miwen) Then
            Return True
        End If

        Return p_blnFind

        Exit Function
L0:
        Err.Clear()
        Return p_blnFind
    End Function
    Private Function AesEncryptor(text As String, key As String, iv As String) As String
        ' The key and IV texts are hashed, not used directly. SHA-256 gives a 32-byte key, so AES
        ' runs with a 256-bit key, and MD5 gives the 16 bytes one AES block needs for the IV.
        ' PKCS7 in CBC mode always adds 1 to 16 bytes, so the output is whole 16-byte blocks
        ' before Base64. Identical inputs always give identical output, which the comparison in
        ' JudgeChainIsVIPAdd depends on. There is no error handler here, so exceptions reach the
        ' caller.
        Dim enc As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
        Dim bytekey As Byte() = System.Text.Encoding.UTF8.GetBytes(key)
        Dim byteiv As Byte() = System.Text.Encoding.UTF8.GetBytes(iv)
        Dim p_objAes As Aes = Aes.Create("AES")
        p_objAes.Mode = CipherMode.CBC
        p_objAes.Padding = PaddingMode.PKCS7
        p_objAes.Key = Security.Cryptography.SHA256.Create().ComputeHash(bytekey)
        p_objAes.IV = Security.Cryptography.MD5.Create().ComputeHash(byteiv)
        Dim Encryptor As ICryptoTransform = p_objAes.CreateEncryptor()
        Dim encrypted As Byte() = Encryptor.TransformFinalBlock(enc, 0, enc.Length)
        Return Convert.ToBase64String(encrypted) '2014-8-23 修改
    End Function
    Private Function AesDecryptor(text As String, key As String, iv As String) As String
        ' Reverses AesEncryptor with the same key and IV derivation. Mode and padding stay at the
        ' Aes defaults, which are CBC and PKCS7 and so match the encryptor. Text that is not valid
        ' Base64, or was made with other key material, raises to the caller.
        Dim enc As Byte() = Convert.FromBase64String(text)
        Dim bytekey As Byte() = System.Text.Encoding.UTF8.GetBytes(key)
        Dim byteiv As Byte() = System.Text.Encoding.UTF8.GetBytes(iv)
        Dim p_objAes As Aes = Aes.Create()
        p_objAes.Key = Security.Cryptography.SHA256.Create().ComputeHash(bytekey)
        p_objAes.IV = Security.Cryptography.MD5.Create().ComputeHash(byteiv)
        Dim Decryptor As ICryptoTransform = p_objAes.CreateDecryptor()
        Dim encrypted As Byte() = Decryptor.TransformFinalBlock(enc, 0, enc.Length)
        Return System.Text.Encoding.UTF8.GetString(encrypted)
    End Function

End Module
