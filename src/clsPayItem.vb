''' <summary>
''' One scan-pay request: the caller fills the request fields after ClearAll, calls
''' RunPayForDoWith, then reads m_intReturnID (1 paid, 2 no pay service, other = failed) and
''' m_strReturnText (the merchant order number when paid).
''' </summary>
Public Class clsPayItem
    Public m_strItemName As String = ""
    Public m_strOrderNo As String = ""
    Public m_strRemarks As String = ""
    ' Amount in cents; negative for a refund.
    Public m_lngPayForVal As Long = 0
    ' Merchant order number of the original payment, for a refund.
    Public m_strMchBillNo As String = ""
    Public m_intReturnID As Integer = 0
    Public m_strReturnText As String = ""

    Public Sub ClearAll()
        m_strItemName = ""
        m_strOrderNo = ""
        m_strRemarks = ""
        m_lngPayForVal = 0
        m_strMchBillNo = ""
        m_intReturnID = 0
        m_strReturnText = ""
    End Sub
End Class
