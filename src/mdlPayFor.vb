''' <summary>
''' Hands scan-pay requests to the pay service (stubs/PayService) and the card-reader parameter
''' button to the card library, which is a device library that can't be had.
''' </summary>
Module mdlPayFor
    Public main_payItem As New clsPayItem

    ''' <summary>
    ''' Runs main_payItem synchronously and fills m_intReturnID and m_strReturnText. Any failure to
    ''' reach the service reads as 2, "未找到支付服务系统".
    ''' </summary>
    Public Sub RunPayForDoWith()
        On Error GoTo L0
        Dim strReturnText As String = ""
        main_payItem.m_intReturnID = 0
        main_payItem.m_strReturnText = ""
        main_payItem.m_intReturnID = Global.PayService.ScanPayService.PayFor(main_payItem.m_strItemName, main_payItem.m_strOrderNo, _
                                     main_payItem.m_strRemarks, main_payItem.m_lngPayForVal, main_payItem.m_strMchBillNo, strReturnText)
        main_payItem.m_strReturnText = strReturnText
        Exit Sub
L0:
        main_payItem.m_intReturnID = 2
        main_payItem.m_strReturnText = "未找到支付服务系统"
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The member-card reader library is not available: cards are read as keyboard input into the
    ''' card number box, so there are no reader parameters to set.
    ''' </summary>
    Public Sub VipCardLibShowPart()
        MsgBox("未安装会员读卡设备库。" & vbCrLf & "会员卡、门锁卡请用键盘方式读卡（刷卡或手工输入卡号）。", MsgBoxStyle.Information, "提示")
    End Sub
End Module
