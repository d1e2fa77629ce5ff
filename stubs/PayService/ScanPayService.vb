' Stands in for the scan-pay billing service that TDepartPos hands its pay and refund requests to
' (RunPayForDoWith in src/mdlPayFor.vb). That service places the order, shows the pay code and waits
' for the customer; it can't be had, so this stand-in reaches no one and answers every request unpaid
' with code 2 ("未找到支付服务系统"), which the callers show as such. Only a test's own call to
' SetTestPaid makes it report requests as paid; the program never calls it.
Public Class ScanPayService
    Private Shared s_blnTestPaid As Boolean = False
    Private Shared s_lngTestSeq As Long = 0

    ''' <summary>
    ''' For tests only: True makes the following requests come back paid, False restores the
    ''' normal unpaid answer.
    ''' </summary>
    Public Shared Sub SetTestPaid(ByVal p_blnPaid As Boolean)
        s_blnTestPaid = p_blnPaid
    End Sub

    ''' <summary>
    ''' Runs one request. p_lngPayForVal is in cents; a negative value is a refund of the payment
    ''' whose merchant order number is p_strMchBillNo. Returns 1 when paid (p_strReturnText is then
    ''' the merchant order number), 2 when no pay service answers, 3 when the request is refused.
    ''' </summary>
    Public Shared Function PayFor(ByVal p_strItemName As String, ByVal p_strOrderNo As String, ByVal p_strRemarks As String, _
                                  ByVal p_lngPayForVal As Long, ByVal p_strMchBillNo As String, ByRef p_strReturnText As String) As Integer
        p_strReturnText = ""
        If Not s_blnTestPaid Then
            p_strReturnText = "未找到支付服务系统"
            Return 2
        End If
        If p_lngPayForVal = 0 Or Trim(p_strOrderNo) = "" Then
            p_strReturnText = "支付金额或单号无效"
            Return 3
        End If
        If p_lngPayForVal < 0 Then
            ' A refund names the original payment by its merchant order number.
            If Trim(p_strMchBillNo) = "" Then
                p_strReturnText = "无原商户单号"
                Return 3
            End If
            p_strReturnText = Trim(p_strMchBillNo)
            Return 1
        End If
        s_lngTestSeq = s_lngTestSeq + 1
        p_strReturnText = "M" & Now.ToString("yyyyMMddHHmmss") & s_lngTestSeq.ToString("000000")
        Return 1
    End Function
End Class
