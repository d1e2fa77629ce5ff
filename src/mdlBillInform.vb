' Builds SQL for saving bill items and for loading department, item-type, waiter and salesperson
' data, runs it through GetDateSet, and copies the results into combo boxes or the shared
' main_ParamList department settings. Queries share the module-level datasets mds and Depmds and
' the text field sqlstr from the imported modules, so each call clears and replaces whatever the
' previous call left there. LoadDepartInform fills Depmds once; LoadDepartCombox, GetDepartListNo
' and GetDepartName read from it without querying, so it must run first. Every public routine uses
' On Error GoTo L0 and reports failure through its return value or default instead of raising.
Imports TDepartPos.mdlPublic
Imports TDepartPos.mdlDataBase
Module mdlBillInform

    ''' <summary>
    ''' Holds the statement text built by the two save functions; the other routines build theirs in
    ''' the shared sqlstr instead.
    ''' </summary>
    Private m_SqlStr As String

    ''' <summary>
    ''' Doubles each single quote so the value stays inside one quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; it is applied only to values placed between quotes.
    ''' </summary>
    Private Function SqlStrValue(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Trims the text and parses it as a Long with the invariant culture, then prints it back, e.g.
    ''' " 12 " gives "12"; empty or non-integer text raises, which sends the caller to its L0
    ''' handler before any query runs.
    ''' </summary>
    Private Function SqlNumValue(ByVal p_strValue As String) As String
        Return Long.Parse(Trim(p_strValue), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Sends one priced item line to TCP_SaveBillItem in the argument order bill no, item no,
    ''' price, count, rate, default state, user name, remarks, and returns True only when the
    ''' procedure reports RetCode "1". The item name is used only in the refusal message, and the
    ''' rate defaults to 100.
    ''' </summary>
    Public Function SaveItemToBill(ByVal p_strBillNo As String, ByVal p_strItemNo As String, ByVal p_strItemName As String, ByVal p_fltItemPrice As Double, ByVal p_fltItemCount As Double, ByVal p_strRemarks As String, Optional ByVal p_fltRate As Double = 100, Optional ByVal p_intDefState As Integer = 0) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False

        ' Numbers are appended unquoted from their ToString text, while string arguments pass
        ' through SqlStrValue and sit inside quotes.
        m_SqlStr = "EXECUTE TCP_SaveBillItem '" & SqlStrValue(p_strBillNo) & "','" & SqlStrValue(p_strItemNo) & "'," & Trim(p_fltItemPrice.ToString) & "," & Trim(p_fltItemCount.ToString)
        m_SqlStr = m_SqlStr & "," & Trim(p_fltRate.ToString) & "," & Trim(p_intDefState.ToString) & ",'" & SqlStrValue(Trim(main_ParamList.m_strUserName)) & "','" & SqlStrValue(p_strRemarks) & "'"

        ' mds is shared with other routines, so it is cleared before being replaced and again
        ' after the result is read.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(m_SqlStr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A missing table, no rows or a null RetCode all fall through with v_Rtn still
                    ' False and no message.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RetCode")) Then
                        If Trim(mds.Tables(0).Rows(0).Item("RetCode")) = "1" Then
                            v_Rtn = True
                        Else
                            ' Any non-null RetCode other than "1" is treated as the item being
                            ' sold out and shown to the user with its code and name.
                            MsgBox("菜品：" & p_strItemNo & "|" & p_strItemName & " 已沽清不能保存点单！", vbInformation, "沽清提示")
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return v_Rtn
' The Return above keeps normal flow from reaching the handler; on any runtime error the error is
' cleared and the current v_Rtn is returned, which is False unless the error came after it was
' set.
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Saves an item that has no item number to TCP_SaveBillItemTemp, passing its name, spelling,
    ''' unit and type number instead; returns True only for RetCode "1" and shows no message when
    ''' the save is refused.
    ''' </summary>
    Public Function SaveItemTempToBill(ByVal p_strBillNo As String, ByVal p_strItemName As String, ByVal p_fltItemPrice As Double, ByVal p_fltItemCount As Double, ByVal p_strRemarks As String, ByVal p_strItemUnite As String, ByVal p_strTypeListNo As String, ByVal p_strItemSpell As String, Optional ByVal p_fltRate As Double = 100, Optional ByVal p_intDefState As Integer = 0) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False

        m_SqlStr = "EXECUTE TCP_SaveBillItemTemp '" & SqlStrValue(p_strBillNo) & "'," & Trim(p_fltItemPrice.ToString) & "," & Trim(p_fltItemCount.ToString)
        m_SqlStr = m_SqlStr & "," & Trim(p_fltRate.ToString) & "," & Trim(p_intDefState.ToString) & ",'" & SqlStrValue(Trim(main_ParamList.m_strUserName)) & "'"

        ' The type number goes through SqlNumValue, so a non-numeric p_strTypeListNo ends the call
        ' at L0 returning False; the final argument is always an empty quoted string.
        m_SqlStr = m_SqlStr & "," & SqlNumValue(p_strTypeListNo) & ",'" & SqlStrValue(p_strItemName) & "','" & SqlStrValue(Trim(p_strItemSpell)) & "','" & SqlStrValue(Trim(p_strItemUnite)) & "','" & SqlStrValue(p_strRemarks) & "',''"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(m_SqlStr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RetCode")) Then
                        If Trim(mds.Tables(0).Rows(0).Item("RetCode")) = "1" Then
                            v_Rtn = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return v_Rtn
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Rounds an amount by the selected department's RoundType: 1 rounds half away from zero (2.5
    ''' gives 3), 2 keeps the integer part from Int (12.9 gives 12, and -2.5 gives -3 since Int
    ''' floors), 3 rounds any fraction up (12.3 gives 13, 12.0 stays 12), and any other type returns
    ''' the value unchanged.
    ''' </summary>
    Public Function ReckonValueRoundDo(ByVal p_fltValue As Double) As Double
        On Error GoTo L0
        Dim v_Value As Double, v_IntValue As Integer
        v_Value = p_fltValue
        Select Case main_ParamList.m_SelDepartName.m_intSelDepartRoundType
            Case 1  '四舍五入
                Return Math.Round(p_fltValue, 0, MidpointRounding.AwayFromZero)
            Case 2  '不保留小数含角分
                Return Int(p_fltValue)
            Case 3  '最高只有角分
                ' Int gives the floor, so a value with any fraction above it is bumped by one; the
                ' result is held in an Integer before being returned.
                v_IntValue = Math.Round(Int(p_fltValue), 0)
                If p_fltValue > v_IntValue Then
                    v_IntValue = v_IntValue + 1
                End If
                Return v_IntValue
            Case Else
                Return v_Value
        End Select
L0:
        Err.Clear()
        Return v_Value
    End Function

    ''' <summary>
    ''' Loads the shifts of the selected department ordered by start time: one shift is selected
    ''' directly, several open frmRunNameSel modally, and none clears the shift name. It then
    ''' reloads the department list, and returns True only when it gets that far.
    ''' </summary>
    Public Function SelectRunName() As Boolean
        On Error GoTo L0
        Dim v_result As Boolean, v_Rtn As Boolean = False
        v_result = False
        sqlstr = "SELECT RunName,RunStart,RunEnd FROM TCP_Runs Where DListNo=" & SqlNumValue(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By RunStart ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        ' mds is used without a Nothing check here, so a Nothing result raises and the handler
        ' returns False without reloading departments.
        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                v_result = True
                If mds.Tables(0).Rows.Count = 1 Then
                    main_ParamList.m_SelDepartName.m_strSelRunsName = Trim(mds.Tables(0).Rows(0).Item("RunName"))
                Else
                    ' The dialog is disposed right after ShowDialog returns; any choice must be
                    ' stored by the form itself.
                    Dim v_Rnames As New frmRunNameSel
                    v_Rnames.ShowDialog()
                    v_Rnames.Dispose() : v_Rnames = Nothing
                End If
            End If
            mds.Clear()
        End If
        ' Clears the shift name only when no shift rows were found, so a stale name from an
        ' earlier department does not remain.
        If v_result = False Then main_ParamList.m_SelDepartName.m_strSelRunsName = ""
        v_Rtn = True
        ' Reloads Depmds here so the department lookups below see the current chain's list after a
        ' shift selection.
        LoadDepartInform()
        Return v_Rtn
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Fills Depmds with ListNo and DepartName for the current chain, ordered by ListNo; it is the
    ''' only routine here that writes Depmds and returns nothing on failure.
    ''' </summary>
    Public Sub LoadDepartInform()
        On Error GoTo L0
        sqlstr = "SELECT ListNo,DepartName FROM TCP_Depart_Inform Where Chain_No='" & SqlStrValue(Trim(main_ParamList.m_strCurrentChainNo)) & "' Order By ListNo ASC"
        If Depmds IsNot Nothing Then Depmds.Clear()
        Depmds = GetDateSet(sqlstr, True, False)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills a department combo with an optional "&lt;所有部门&gt;" entry, the current department, and
    ''' then every other non-empty name from Depmds, leaving the current department selected.
    ''' Returns True when the full list was loaded.
    ''' </summary>
    Public Function LoadDepartCombox(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, Optional ByVal p_blnNoAll As Boolean = False) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False, v_Count As Integer, v_strDepart As String

        p_Combox.Items.Clear()
        If p_blnNoAll = False Then p_Combox.Items.Add("<所有部门>")
        p_Combox.Items.Add(Trim(main_ParamList.m_SelDepartName.m_strSelDepartName))
        ' When GetUserLimits returns False for this key, the combo is locked to the current
        ' department and the function returns False even though the combo is filled.
        If GetUserLimits("men_bar1174") = False Then
            p_Combox.Text = Trim(main_ParamList.m_SelDepartName.m_strSelDepartName) : p_Combox.Enabled = False
            Return v_Rtn
        End If

        ' Reads only the cached Depmds, so LoadDepartInform must have run for other departments to
        ' appear.
        If Depmds IsNot Nothing AndAlso Depmds.Tables.Count > 0 Then
            v_Count = Depmds.Tables(0).Rows.Count
            If v_Count > 0 Then
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(Depmds.Tables(0).Rows(i).Item("DepartName")) = False Then
                        v_strDepart = Depmds.Tables(0).Rows(i).Item("DepartName")
                    Else
                        v_strDepart = ""
                    End If
                    If v_strDepart.Length > 0 Then
                        ' Compares the untrimmed name with the current one so the current
                        ' department, already added above, is not listed twice.
                        If v_strDepart <> main_ParamList.m_SelDepartName.m_strSelDepartName Then
                            p_Combox.Items.Add(v_strDepart)
                        End If
                    End If
                Next
            End If
        End If
        p_Combox.Text = Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)
        Return True
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Fills an item-type combo with "&lt;所有类型&gt;" followed by entries of the form
    ''' "TypeName|ListNo", limited to one department unless the number is empty or "0"; the
    ''' all-types entry is left selected.
    ''' </summary>
    Public Function LoadItemTypeCombox(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal p_strDepartListNo As String) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False, v_Count As Integer, v_strType As String, v_strListNo As String

        p_Combox.Items.Clear() : p_Combox.Items.Add("<所有类型>")
        ' An empty department number is turned into "0", meaning every type is listed with no
        ' department filter.
        If Trim(p_strDepartListNo) = "" Then p_strDepartListNo = "0"
        If p_strDepartListNo = "0" Then
            sqlstr = "SELECT ListNo,TypeName FROM TCP_Item_Type Order By TypeName ASC"
        Else
            sqlstr = "SELECT ListNo,TypeName FROM TCP_Item_Type WHERE DListNo=" & SqlNumValue(p_strDepartListNo) & " Order By TypeName ASC"
        End If
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds.Tables.Count > 0 Then
            v_Count = mds.Tables(0).Rows.Count
            If v_Count > 0 Then
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(mds.Tables(0).Rows(i).Item("TypeName")) = False Then
                        v_strType = Trim(mds.Tables(0).Rows(i).Item("TypeName"))
                    Else
                        v_strType = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                        v_strListNo = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                    Else
                        v_strListNo = "0"
                    End If
                    ' This name and number pair is the format GetItemTypeListNo and
                    ' GetItemTypeName split apart; a null number is stored as 0.
                    p_Combox.Items.Add(v_strType & "|" & v_strListNo)
                Next
            End If
            mds.Clear()
        End If
        p_Combox.Text = "<所有类型>"
        Return True
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Returns the text after the first "|" of a combo entry, e.g. "Drinks|12" has the bar at
    ''' position 7, so Mid from 8 gives "12"; the all-types entry and text without a bar give "0".
    ''' </summary>
    Public Function GetItemTypeListNo(ByVal p_strItemType As String) As String
        On Error GoTo L0
        Dim v_Str As String = "0", v_Index As Integer
        If Trim(p_strItemType) = "<所有类型>" Then Return v_Str

        v_Index = InStr(p_strItemType, "|")
        If v_Index > 0 Then
            Return Mid(p_strItemType, (v_Index + 1))
        End If
        Return v_Str
L0:
        Err.Clear()
        Return v_Str
    End Function

    ''' <summary>
    ''' Returns the text before the first "|", e.g. "Drinks|12" gives "Drinks"; the all-types entry
    ''' and text without a bar give an empty string, and a name containing "|" is cut at its first
    ''' bar.
    ''' </summary>
    Public Function GetItemTypeName(ByVal p_strItemType As String) As String
        On Error GoTo L0
        Dim v_Str As String = "", v_Index As Integer
        If Trim(p_strItemType) = "<所有类型>" Then Return v_Str

        v_Index = InStr(p_strItemType, "|")
        If v_Index > 0 Then
            Return Mid(p_strItemType, 1, (v_Index - 1))
        End If
        Return v_Str
L0:
        Err.Clear()
        Return v_Str
    End Function

    ''' <summary>
    ''' Looks up a department number in Depmds by exact, untrimmed name match and returns the first
    ''' non-null ListNo; the all-departments entry or a missing name gives "0".
    ''' </summary>
    Public Function GetDepartListNo(ByVal p_strDepartName As String) As String
        On Error GoTo L0
        Dim v_Str As String = "0", v_Count As Integer, v_strDepart As String
        ' This comparison is not trimmed, unlike the check in GetItemTypeListNo.
        If p_strDepartName = "<所有部门>" Then Return v_Str

        If Depmds IsNot Nothing AndAlso Depmds.Tables.Count > 0 Then
            v_Count = Depmds.Tables(0).Rows.Count
            If v_Count > 0 Then
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(Depmds.Tables(0).Rows(i).Item("DepartName")) = False Then
                        v_strDepart = Depmds.Tables(0).Rows(i).Item("DepartName")
                    Else
                        v_strDepart = ""
                    End If
                    ' A matching row with a null ListNo is skipped and the search continues to
                    ' later rows.
                    If v_strDepart = p_strDepartName Then
                        If IsDBNull(Depmds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            Return Trim(Depmds.Tables(0).Rows(i).Item("ListNo").ToString)
                        End If
                    End If
                Next
            End If
        End If
        Return v_Str
L0:
        Err.Clear()
        Return v_Str
    End Function
    ''' <summary>
    ''' Returns the name of the first Depmds row whose ListNo equals the number; 0, no match, or a
    ''' null name on the matching row gives an empty string.
    ''' </summary>
    Public Function GetDepartName(ByVal p_lngListNo As Long) As String
        On Error GoTo L0
        Dim v_Str As String = "", v_Count As Integer, v_lngListNo As Long
        If p_lngListNo = 0 Then Return v_Str

        If Depmds IsNot Nothing AndAlso Depmds.Tables.Count > 0 Then
            v_Count = Depmds.Tables(0).Rows.Count
            If v_Count > 0 Then
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(Depmds.Tables(0).Rows(i).Item("ListNo")) = False Then
                        v_lngListNo = Depmds.Tables(0).Rows(i).Item("ListNo")
                    Else
                        v_lngListNo = 0
                    End If
                    If v_lngListNo = p_lngListNo Then
                        If IsDBNull(Depmds.Tables(0).Rows(i).Item("DepartName")) = False Then
                            ' A null name on the matching row stops the search rather than looking
                            ' for another row with the same number.
                            Return Depmds.Tables(0).Rows(i).Item("DepartName")
                        Else
                            Exit For
                        End If
                    End If
                Next
            End If
        End If
        Return v_Str
L0:
        Err.Clear()
        Return v_Str
    End Function


    ''' <summary>
    ''' Resets every selected-department setting in main_ParamList to its default, then, for a named
    ''' department in the selected chain, overwrites the settings with the first matching row of
    ''' TCP_Depart_Inform. A missing department or empty result leaves the defaults in place.
    ''' </summary>
    Public Sub LoadSelDepartConfig(ByVal p_strSelDepartName As String)
        On Error GoTo L0
        Dim v_strSelDepartName As String

        v_strSelDepartName = Trim(p_strSelDepartName)
        ' The "未定义部门" entry is treated like no department, so only the defaults are applied.
        If v_strSelDepartName = "未定义部门" Then v_strSelDepartName = ""
        ' Resetting first means no setting from the previously selected department survives when a
        ' column is null or the row is missing.
        main_ParamList.m_SelDepartName.m_strSelDepartListNo = "0"
        main_ParamList.m_SelDepartName.m_strSelDepartName = ""
        main_ParamList.m_SelDepartName.m_strSelDepartTelNo = ""
        main_ParamList.m_SelDepartName.m_strSelDepartAddress = ""
        main_ParamList.m_SelDepartName.m_intSelDepartRoundType = 0
        main_ParamList.m_SelDepartName.m_strSelRunsName = ""
        main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash = False
        main_ParamList.m_SelDepartName.m_intDefOrderState = 0
        main_ParamList.m_SelDepartName.m_blnStockBillOutAutoCheck = False
        main_ParamList.m_SelDepartName.m_blnUsedPrintFlag = False
        main_ParamList.m_SelDepartName.m_blnOderSaveAutoPrint = False
        main_ParamList.m_SelDepartName.m_intWXCanPayFor = 0
        main_ParamList.m_SelDepartName.m_blnWXMallFlag = False
        main_ParamList.m_SelDepartName.m_blnWXAutoPrintFlag = False
        ' This query filters on m_strSelChainNo, while LoadDepartInform uses m_strCurrentChainNo.
        If v_strSelDepartName.Length > 0 Then
            sqlstr = "SELECT ListNo,DepartName,DepartTelNo,DepartAddress,RoundType,ReckAutoCalcCash,DefOrderState,StockBillOutAutoCheck,PrintFlag,OrderSavePrint,WXCanPayFor,wxmall,wxautoprint"
            ' Numeric columns are compared with > 0, so any positive value turns the matching flag
            ' on.
            sqlstr = sqlstr & " FROM TCP_Depart_Inform Where DepartName='" & SqlStrValue(v_strSelDepartName) & "' And Chain_No='" & SqlStrValue(Trim(main_ParamList.m_strSelChainNo)) & "'"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                            main_ParamList.m_SelDepartName.m_strSelDepartListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                        Else
                            main_ParamList.m_SelDepartName.m_strSelDepartListNo = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("DepartName")) = False Then
                            main_ParamList.m_SelDepartName.m_strSelDepartName = Trim(mds.Tables(0).Rows(0).Item("DepartName"))
                        Else
                            main_ParamList.m_SelDepartName.m_strSelDepartName = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("DepartTelNo")) = False Then
                            main_ParamList.m_SelDepartName.m_strSelDepartTelNo = Trim(mds.Tables(0).Rows(0).Item("DepartTelNo"))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("DepartAddress")) = False Then
                            main_ParamList.m_SelDepartName.m_strSelDepartAddress = Trim(mds.Tables(0).Rows(0).Item("DepartAddress"))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("RoundType")) = False Then
                            main_ParamList.m_SelDepartName.m_intSelDepartRoundType = mds.Tables(0).Rows(0).Item("RoundType")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ReckAutoCalcCash")) = False Then
                            If mds.Tables(0).Rows(0).Item("ReckAutoCalcCash") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash = True
                            Else
                                main_ParamList.m_SelDepartName.m_blnReckAutoCalcCash = False
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("DefOrderState")) = False Then
                            main_ParamList.m_SelDepartName.m_intDefOrderState = mds.Tables(0).Rows(0).Item("DefOrderState")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("StockBillOutAutoCheck")) = False Then
                            If mds.Tables(0).Rows(0).Item("StockBillOutAutoCheck") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnStockBillOutAutoCheck = True
                            Else
                                main_ParamList.m_SelDepartName.m_blnStockBillOutAutoCheck = False
                            End If
                        End If
                        ' These flags have no Else branch because the reset above already set them
                        ' to False.
                        If IsDBNull(mds.Tables(0).Rows(0).Item("PrintFlag")) = False Then
                            If mds.Tables(0).Rows(0).Item("PrintFlag") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnUsedPrintFlag = True
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("OrderSavePrint")) = False Then
                            If mds.Tables(0).Rows(0).Item("OrderSavePrint") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnOderSaveAutoPrint = True
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("WXCanPayFor")) = False Then
                            main_ParamList.m_SelDepartName.m_intWXCanPayFor = mds.Tables(0).Rows(0).Item("WXCanPayFor")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("wxmall")) = False Then
                            If mds.Tables(0).Rows(0).Item("wxmall") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnWXMallFlag = True
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0).Item("wxautoprint")) = False Then
                            If mds.Tables(0).Rows(0).Item("wxautoprint") > 0 Then
                                main_ParamList.m_SelDepartName.m_blnWXAutoPrintFlag = True
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
            End If
        End If

        ' Stores the trimmed name even when no row was found; an error while reading the row skips
        ' this line and leaves the settings partly loaded.
        main_ParamList.m_strDefDepartName = v_strSelDepartName
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills a waiter combo for the selected department with an optional "&lt;所有&gt;" entry, one
    ''' blank entry, then the non-null names ordered by name. Unlike the department combo,
    ''' p_blnNoAll defaults to True here.
    ''' </summary>
    Public Function LoadServerManCombox(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, Optional ByVal p_blnNoAll As Boolean = True) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False, v_Count As Integer

        p_Combox.Items.Clear()
        If p_blnNoAll = False Then
            p_Combox.Items.Add("<所有>")
        End If
        ' The blank entry lets the user choose no waiter, and it becomes the selected text when
        ' "<所有>" is not offered.
        p_Combox.Items.Add("")
        sqlstr = "SELECT UserName FROM TCP_Waiter_List  Where DListNo=" & SqlNumValue(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " Order By UserName ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                v_Count = mds.Tables(0).Rows.Count
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(mds.Tables(0).Rows(i).Item("UserName")) = False Then
                        p_Combox.Items.Add(Trim(mds.Tables(0).Rows(i).Item("UserName")))
                    End If
                Next
            End If
            mds.Clear()
        End If
        If p_blnNoAll = False Then
            p_Combox.Text = "<所有>"
        Else
            p_Combox.Text = ""
        End If
        Return True
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Fills a salesperson combo in the same shape as the waiter combo, taking names from
    ''' TR_Basic_Item rows of type CP营销员 in the selected chain, ordered by OrderNo then name.
    ''' </summary>
    Public Function LoadSalerManCombox(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, Optional ByVal p_blnNoAll As Boolean = True) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False, v_Count As Integer

        p_Combox.Items.Clear()
        If p_blnNoAll = False Then
            p_Combox.Items.Add("<所有>")
        End If
        p_Combox.Items.Add("")
        ' Rows are sorted by OrderNo first, so the configured order wins over alphabetical order.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='CP营销员' And Chain_No='" & SqlStrValue(Trim(main_ParamList.m_strSelChainNo)) & "' Order By OrderNo ASC,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                v_Count = mds.Tables(0).Rows.Count
                For i As Integer = 0 To v_Count - 1
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                        p_Combox.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                    End If
                Next
            End If
            mds.Clear()
        End If
        If p_blnNoAll = False Then
            p_Combox.Text = "<所有>"
        Else
            p_Combox.Text = ""
        End If
        Return True
L0:
        Err.Clear()
        Return v_Rtn
    End Function

    ''' <summary>
    ''' Shows a value in a combo: if setting Text does not read back as the value, the value is
    ''' added to Items when no trimmed item already equals it, and Text is set again.
    ''' </summary>
    Public Sub DisplayComboxText(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal p_strItem As String)
        On Error GoTo L0
        If DisplayComboxTextSub(p_Combox, p_strItem) = False Then
            p_strItem = Trim(p_strItem)
            Dim v_Count As Integer, v_blnFind As Boolean = False

            v_Count = p_Combox.Items.Count
            If v_Count > 0 Then
                For i As Integer = 0 To v_Count - 1
                    ' Items are compared after trimming, so " A " and "A" count as the same entry
                    ' and no duplicate is added.
                    If Trim(p_Combox.Items(i)) = p_strItem Then
                        v_blnFind = True : Exit For
                    End If
                Next
            End If

            If v_blnFind = False Then
                p_Combox.Items.Add(p_strItem)
            End If
            p_Combox.Text = Trim(p_strItem)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets Text to the trimmed value and returns True only when the combo reads it back unchanged,
    ''' which tells the caller whether the value needs adding to Items.
    ''' </summary>
    Private Function DisplayComboxTextSub(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal p_strItem As String) As Boolean
        On Error GoTo L0
        Dim v_Rtn As Boolean = False
        p_Combox.Text = Trim(p_strItem)
        If p_Combox.Text = Trim(p_strItem) Then
            Return True
        End If
        Return v_Rtn
L0:
        Err.Clear()
        Return v_Rtn
    End Function

End Module
