''' <summary>
''' Looks up stock-bill data for the department selected in main_ParamList: the next new bill
''' number, the current stock count and average price of an item, and whether a serial order number
''' is already used. Each function builds its SQL in the shared variable sqlstr, runs it through
''' GetDateSet, reads only the first row of the first table, and then clears the shared dataset mds
''' or sds. Every query is scoped by the selected department list number. On Error GoTo L0 turns any
''' failure into a quiet default return (empty string, zero or False), so callers cannot tell a
''' failed query from an empty result.
''' </summary>
Module mdlStock
    '=========================================================================================================================
    '== 过程名：Public Function GetNewStockBillNo(ByVal p_intBillType As Integer) As String
    '== 功能：取得下一个新进货单据号
    '== 创建时间：2008年12月24日
    '=========================================================================================================================
    Public Function GetNewStockBillNo(ByVal p_intBillType As Integer) As String
        ' Stays empty unless the query returns a non-null value, so callers get "" on every
        ' failure path.
        Dim p_strNewBillNo As String = ""    '发票号

        On Error GoTo L0

        '取得下一个新单据号
        sqlstr = "Select dbo.TCP_GetNewSTOrderNo('" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & "',GETDATE()," & _
                 Trim(p_intBillType.ToString) & ") AS NewBillNo"
        ' The department number, the bill type and the server's GETDATE() go to a scalar database
        ' function that builds the number, so this code only reads its single NewBillNo column.
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("NewBillNo")) = False Then
                        p_strNewBillNo = mds.Tables(0).Rows(0)("NewBillNo")
                    End If
                End If
            End If
            ' Empties the shared dataset so its rows do not carry over into later uses of mds.
            mds.Clear()
        End If
        Return p_strNewBillNo
' Reached only through the error handler, because the normal path has already returned.
L0:
        Err.Clear()
        Return p_strNewBillNo

    End Function

    '=========================================================================================================================
    '== 过程名：Public Function GetItemAvgPrice(ByVal p_blnKeyFlg As Boolean, ByVal p_strItemNo As String, ByVal p_strStockName As String , _
    '==                                         ByRef p_fltSumCount As Double) As Double
    '== 功能：取得指定商品、仓库的当前库存量与平均价
    '== 输出参数： p_fltSumCount 库存量
    '== 创建时间：2009年2月11日
    '=========================================================================================================================
    Public Function GetItemAvgPrice(ByVal p_blnKeyFlg As Boolean, ByVal p_strItemNo As String, _
                                    ByVal p_strStockName As String, ByRef p_fltSumCount As Double) As Double
        Dim p_fltSumValue As Double = 0
        Dim p_fltAvgPrice As Double = 0
        Dim p_fltStockCount As Double = 0

        On Error GoTo L0

        p_fltSumValue = 0
        p_fltAvgPrice = 0
        p_fltStockCount = 0
        p_fltSumCount = 0
        ' SumValue adds each line's price times its net quantity (in minus out), and SumCount adds
        ' the net quantities. Only bills with CheckFlag above zero are included.
        sqlstr = "Select Sum(a.Item_Price * (a.Item_CountIn - a.Item_CountOut))As SumValue,Sum(a.Item_CountIn - a.Item_CountOut)As SumCount"
        sqlstr = sqlstr & " From TCP_Stock_Bill_Item a,TCP_Stock_Bill b WHERE a.Bill_No=b.Bill_No And b.CheckFlag>0 " & _
                 " AND b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' A blank stock name leaves out the stock filter, so the totals cover every stock in the
        ' department.
        If Trim(p_strStockName) <> "" Then
            ' Single quotes are doubled so the name stays one SQL string literal.
            sqlstr = sqlstr & " And b.StockName='" & Replace(Trim(p_strStockName), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " And a.Item_No='" & Replace(Trim(p_strItemNo), "'", "''") & "'"

        sds = GetDateSet(sqlstr, True, False)
        If sds Is Nothing = False Then
            If sds.Tables.Count > 0 Then
                If sds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(sds.Tables(0).Rows(0)("SumValue")) = False Then
                        p_fltSumValue = sds.Tables(0).Rows(0)("SumValue")
                    End If
                    If IsDBNull(sds.Tables(0).Rows(0)("SumCount")) = False Then
                        p_fltStockCount = sds.Tables(0).Rows(0)("SumCount")
                    End If
                End If
            End If
            sds.Clear()
        End If
        ' The ByRef count is set even when no rows matched, and it is then zero.
        p_fltSumCount = p_fltStockCount
        If p_fltStockCount <> 0 Then
            ' Example: lines (price 2, in 10) and (price 3, in 5) give SumValue 35 and SumCount
            ' 15, so the average is 2.33333333 after rounding to 8 decimals. A zero count returns
            ' 0 instead of dividing.
            p_fltAvgPrice = Math.Round(p_fltSumValue / p_fltStockCount, 8)
        Else
            p_fltAvgPrice = 0
        End If
        Return p_fltAvgPrice
L0:
        Err.Clear()
        ' p_fltSumCount keeps zero unless the error came after it was assigned.
        Return 0

    End Function

    '=========================================================================================================================
    '== 过程名：Public Function GetOrderNoTempHaveDB(ByVal p_strOrderNoTemp As String, ByVal p_intBillTypeID As Integer, ByVal p_blnKeyFlag As Boolean) As Boolean
    '== 功能：检查连续单号是否已经存在于数据库
    '== 编写：2015年12月29日
    '=========================================================================================================================
    Public Function GetOrderNoTempHaveDB(ByVal p_strOrderNoTemp As String, ByVal p_intBillTypeID As Integer, ByVal p_blnKeyFlag As Boolean) As Boolean
        Dim p_blnReturnValue As Boolean = False

        On Error GoTo L0

        p_blnReturnValue = False
        ' A blank number cannot match, so False returns without a query.
        If Trim(p_strOrderNoTemp) = "" Then
            Return p_blnReturnValue
        End If
        '构造查询语句：统计本科室符合条件的单据数
        If p_intBillTypeID = 1 Then
            ' Type 1 counts bills whose Trade_Type is 0, 2 or null.
            sqlstr = "Select Count(Bill_No)As BillCount From TCP_Stock_Bill"
            sqlstr = sqlstr & " WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & _
                     " AND (Trade_Type=0 Or Trade_Type=2 Or Trade_Type Is Null)"
        ElseIf p_intBillTypeID = 2 Then
            ' Type 2 counts bills whose Trade_Type is 1 or 3.
            sqlstr = "Select Count(Bill_No)As BillCount From TCP_Stock_Bill"
            sqlstr = sqlstr & " WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & _
                     " AND (Trade_Type=1 Or Trade_Type=3)"
        Else
            ' Any other type id returns False without querying.
            Return p_blnReturnValue
        End If

        ' Always true at this point, because blank input has already returned.
        If Trim(p_strOrderNoTemp) <> "" Then
            ' Bill_No matches only when it ends with the text, while OrderNo matches the text
            ' anywhere inside it.
            sqlstr = sqlstr & " And (Bill_No Like '%" & Replace(Trim(p_strOrderNoTemp), "'", "''") & "' Or OrderNo Like '%" & Replace(Trim(p_strOrderNoTemp), "'", "''") & "%')"
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Any count above zero means the number already exists.
                    If IsDBNull(mds.Tables(0).Rows(0)("BillCount")) = False AndAlso CInt(mds.Tables(0).Rows(0)("BillCount")) > 0 Then
                        p_blnReturnValue = True
                    End If
                End If
            End If
            mds.Clear()
        End If

        Return p_blnReturnValue
L0:
        Err.Clear()
        Return p_blnReturnValue

    End Function

End Module
