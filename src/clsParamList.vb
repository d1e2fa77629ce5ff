' Holds the point-of-sale program's runtime settings in one object and moves them between three
' stores: the appSettings section of the executable's config file, the TR_Config and VIP_Config
' tables, and the Chain_Infor table. LoadParamInfor runs first. It records the host's name and
' address, fixes the start-up folder with a trailing backslash, reads each config key into the
' public fields, and then builds the two connection strings from the server name and password it
' has just read. SaveParamInfor writes the editable fields back key by key through WriteConfig.
' The chain, TR_Config and VIP_Config readers overlay database settings on the fields, passing
' query text and results through the shared sqlstr and mds variables. Several methods read or
' write main_ParamList rather than Me, so they act on that instance whichever object they are
' called on.
Imports System.Configuration

''' <summary>
''' Every setting is a public field, so any form can read or change it directly. Changes reach the
''' config file only through SaveParamInfor, SaveOneConfigItemToFile or SaveOnConfigItem.
''' </summary>
Public Class clsParamList
    ''' <summary>
    ''' Groups one branch's details in a value type. The class keeps a single copy in
    ''' m_SelDepartName, and no method in this class fills it, so its members stay at their defaults
    ''' until other code assigns them.
    ''' </summary>
    Public Structure DepartInform
        Public m_strSelDepartListNo As String       '分店编码
        Public m_strSelDepartName As String         '分店名称
        Public m_strSelDepartTelNo As String        '分店电话
        Public m_strSelDepartAddress As String      '分店地址
        Public m_intSelDepartRoundType As Integer   '圆角操作
        Public m_strSelRunsName As String           '操作台名称
        Public m_blnReckAutoCalcCash As Boolean     '结账自动计算收款额
        Public m_intDefOrderState As Integer        '菜品默认是否等叫
        Public m_blnStockBillOutAutoCheck As Boolean    '酒吧出库自动审核
        Public m_blnUsedPrintFlag As Boolean        '是否启用打印模版
        Public m_blnOderSaveAutoPrint As Boolean    '保存自动打印
        Public m_intWXCanPayFor As Integer          '微信可付额 0全部 1现金 2微信
        Public m_blnWXMallFlag As Boolean           '是否开放手机圈子订桌
        Public m_blnWXAutoPrintFlag As Boolean      '微信订单是否自动打印
    End Structure


    '测试用
    Public m_blnHaveSystemUseLimit As Boolean   '系统是否使用限制
    Public m_blnCanMaxMinForm As Boolean        '是否防止最小化窗体大图片变形
    '结帐保存自动计算结帐小计、结果
    Public m_blnUsedReportCalcFlag As Boolean
    '登录时运行选择账号
    Public m_blnLoginCanSelUserFlag As Boolean
    ''' <summary>
    ''' Compiled-in number kept beside m_lngVIPAppNewVerListNo, which GetSystemVerNoAndUpdateURL
    ''' fills from the DepartAppVerNo column. No method in this class compares the two.
    ''' </summary>
    Public m_lngVIPAppVerListNo As Long = 10038 '应用软件版本号
    Public m_lngVIPAppNewVerListNo As Long      '数据库中定义的版本号
    Public m_strAutoUpdateWebUrl As String      '自动更新访问地址
    ''' <summary>
    ''' GetTRConfigFromDB sets this to 99 and lowers it only when the date derived from its
    ''' audit-time item is fewer than 10 days from today. The value can go negative once that date
    ''' has passed.
    ''' </summary>
    Public m_intChainAccreditDays As Integer    '连锁到期天数
    Public m_blnExitAppShowMsg As Boolean       '退出时是否显示确认框
    ''' <summary>
    ''' Read with Convert.ToInt32, so non-numeric text throws and ends the rest of LoadConfigParam's
    ''' reading in its Catch.
    ''' </summary>
    Public m_intDataSourceType As Integer       '0-网络方式 1-广域网方式
    Public m_strAppPath As String
    Public m_strWebWCFAddress As String         '云端WCF访问地址
    Public m_blnLoadCanSelChain As Boolean      '是否用选择连锁店代开
    Public m_strLocalServerName As String
    Public m_strLocalDBPswd As String
    ''' <summary>
    ''' Both strings hold "NO" until LoadParamInfor overwrites them with built connection text.
    ''' </summary>
    Public m_strConnectionString1 As String = "NO"      '数据库连接字符串(写法1)
    Public m_strConnectionString2 As String = "NO"      '数据库连接字符串(写法2)
    Public m_strLocalChainNo As String
    Public m_strLocalChainName As String        '本地仓库编码，仓库名称
    Public m_strDefDepartName As String         '默认分店名称
    Public m_blnDepartLimitSoft As Boolean      '厅台记录数是否有限制
    Public m_blnServerAPPNoRun As Boolean = False      '服务器 APP 是否启动
    Public m_blnWebScanFlag As Boolean = False  '是否预约流程
    ''' <summary>
    ''' LoadConfigParam sets m_lngAutoUpdateAppID to a fixed value on every load.
    ''' m_lngAutoUpdateAppIDWeb is reset to 0 and then taken from the AutoUpdateAppID column by
    ''' GetSystemVerNoAndUpdateURL.
    ''' </summary>
    Public m_lngAutoUpdateAppID As Long         '自动更新标志
    Public m_lngAutoUpdateAppIDWeb As Long      '自动更新标志
    '登录用户情况
    Public m_strUserDefUserName As String       '默认登录用户
    Public m_strUsrGroupNo As String            '登录用户组
    Public m_strUserName As String              '登录用户名
    Public m_strUserNo As String                '登录用户编码
    Public m_strUserPswd As String              '登录用户密码
    Public m_strComputerIp As String            '计算机IP
    Public m_strComputerName As String          '使用计算机名称
    Public m_lngReportFindDays As Long          '报表默认查询天数
    Public m_blnReportFindLongDay As Boolean    '是否查询长时间数据
    Public m_datReportServerDay As Date         '报表起始日期
    Public m_strSelChainNo As String            '选择连锁店编码(默认)
    Public m_strSelChainName As String          '选择连锁店名称
    Public m_blnIsAllChain As Boolean           '是否是总部所有连锁店
    Public m_datServerDate As Date              '服务器日期时间
    ''' <summary>
    ''' Takes the date on which the object is created, and no method in this class changes it.
    ''' </summary>
    Public m_datSoftEndDate As Date = Now.Date  '软件使用截止日期
    Public m_strSoftServerDiskID As String = "" '软件服务器端硬盘序列号
    Public m_SelDepartName As DepartInform      '选择分店资料
    Public m_blnReportCanSelChain As Boolean    '报表是否能选择连锁店
    ''' <summary>
    ''' Loaded from lngCustomListBuffer with a default of 100 when the key is absent.
    ''' </summary>
    Public m_lngCustomListBuffer As Long        '客户结账记录缓冲数
    Public m_strCurrentChainNo As String        '当前正在使用的连锁店编号
    Public m_strCurrentChainName As String      '当前正在使用的连锁店名称
    Public m_strCurrentChainTelNo As String     '连锁店电话号码
    Public m_strCurrentChainFaxNo As String     '连锁店传真号码
    Public m_strCurrentChainAddres As String    '连锁店地址
    Public m_strCurrentChainType As String      '连锁店类别，以逗号间隔
    Public m_strCurrentChainSimpName As String  '连锁店缩写名称
    '数据库会员卡设置--------------------------------------------------------
    Public m_intVIPCardType As Integer          '0-磁卡不读磁道 1-律师卡
    Public m_DBblnNewVIPStateDefNoOK As Boolean     '是否自动定时收银
    Public m_DBblnAutoCreateVipNo As Boolean        '自动生成会员编号
    Public m_DBblnCanRemotePayVIP As Boolean        '可远程密码充值
    Public m_DBblnCanTelMoreVip As Boolean          '允许同一电话多会员
    Public m_DBblnNewVIPAutoSendPswdSMS As Boolean  '自动发送短信密码 
    Public m_intTelScanType As Integer              '0-8位查询 1-手机后8位
    Public m_blnPayOtherReSetUserNo As Boolean      '交班登录时自动切换工号
    Public m_strWeiXinPayUrl As String              '微信授权访问地址
    Public m_blnWeiXinWebOrderFlag As Boolean       '微信是否可点单

    '--------------------------------------------------------------------------
    '系统用户选项信息
    '结帐时有几个缓冲空记录
    Public m_lngUsedListBuffer As Long
    ''' <summary>
    ''' 是否自动弹出打印窗口
    ''' </summary>
    ''' <remarks></remarks>
    Public m_blnPrintAutoShowFlag As Boolean
    ''' <summary>
    ''' 打印窗口的是否自动打印
    ''' </summary>
    ''' <remarks></remarks>
    Public m_blnPrinterAutoPrint As Boolean
    ''' <summary>
    ''' 打印窗口完成后是否自动关闭
    ''' </summary>
    ''' <remarks></remarks>
    Public m_blnPrintAutoClose As Boolean
    ''' <summary>
    ''' 前台结账单打印份数
    ''' </summary>
    ''' <remarks></remarks>
    Public m_intPrintCountJZD As Integer
    ''' <summary>
    ''' 默认打印机名称
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strPrinterName As String
    ''' <summary>
    ''' 打印单据的类别ID
    ''' </summary>
    ''' <remarks></remarks>
    Public m_intPrintTypeID As Integer
    ''' <summary>
    ''' 存在储值
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strVIPInputPayForPrinter As String
    ''' <summary>
    ''' 会员积分兑换
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strVIPIntegDHPrinter As String
    ''' <summary>
    ''' 库存入库
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strStockInPrinterName As String
    ''' <summary>
    ''' 库存出库
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strStockOutPrinterName As String
    ''' <summary>
    ''' 结帐报表配置信息
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strReportPayForConfig As String
    ''' <summary>
    ''' 预订单默认打印机
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strBookPrinterName As String
    ''' <summary>
    ''' 预付单默认打印机
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strPrepayPrinterName As String
    ''' <summary>
    ''' 消费单据的打印纸张种类
    ''' 0-普通A4纸张 1-定额发票纸张
    ''' </summary>
    ''' <remarks></remarks>
    Public m_intConsumePaperRowKind As Integer
    '自定义支付方式
    '自定义支付方式是否自动打印
    Public m_blnCustomPayAutoShowFlag As Boolean
    '自定义支付方式的默认打印机
    Public m_strCustomPayPrinterName As String
    '是否使用系统默认的纸张大小，移动到用户名设置中清考普通账号修改
    Public m_blnPrinterDefPagSize As Boolean
    '点菜单明细复制到新单据中 0(默认)-不复制 1-复制
    Public m_strCopyBillItemToNewBill As String


    Public m_blnHaveMainBackImage As Boolean                '是否显示背景图片
    Public m_blnStockBillCanNoOrderNo As Boolean            '库存单据允许无原始单号
    ''' <summary>
    ''' The upper bound is 2, so the array has three entries. LoadConfigParam and WriteConfigPart
    ''' store them in the config as a three-character string of 1 and 0 in index order.
    ''' </summary>
    Public m_blnReportCheckFlag(2) As Boolean               '0-外卖记录 1-预订记录 2-预付记录
    Public m_blnSMS_UseFlg As Boolean                       '短信功能是否关闭
    Public m_strManIDCardType As String                     '身份证识别卡类型
    ''' <summary>
    ''' Declared Integer despite its prefix. LoadConfigParam reads it with Convert.ToInt32 and a
    ''' default of "1001".
    ''' </summary>
    Public m_lngManIDPortNo As Integer                      '摄像头端口
    Public m_blnManIDAutoButtonOK As Boolean                '自动确定按纽 0-不执行 1-自动执行
    '收银下单
    Public m_lngTableStateViewSuitWidth As Long             '桌子查看展示宽
    Public m_lngTableStateViewSuitHeight As Long            '桌子查看展示高
    Public m_intMainBackImageDisplayType As Integer         '0-填充图片 1-平铺显示图片

    Public m_strLockServerName As String            '门锁服务器IP
    Public m_strLockUserName As String              '服务器登录用户名
    Public m_strLockUserPswd As String              '服务器登录密码
    Public m_strLockRoomBuild As String             '门锁录入楼盘区域
    Public m_strLockType As String                  '定源门锁-dao 恒高智显-hg 鼎格互联-dg
    Public m_strLockComPortNo As String             '串口端口
    Public m_strLockBaudRate As String              '波特率
    Public m_blnLockHaveUsed As Boolean             '是否启用门锁接口
    '------------------------------------------------------------

    '读取参数信息
    Public Sub LoadParamInfor()

        ' Only errors raised directly in this method reach this handler. LoadComputerName and
        ' LoadConfigParam trap their own, so a bad key shows their message box, not this one.
        On Error GoTo ErrorHandler

        m_blnDepartLimitSoft = False
        '加载计算机IP
        LoadComputerName()
        '加载配置的路径
        LoadConfigPath()
        '加载user信息
        LoadConfigParam()

        ' Cleared on each load and never read from the config, so this option always starts empty
        ' here.
        m_strCopyBillItemToNewBill = ""
        ' Must run after LoadConfigParam, because it needs m_strLocalServerName and
        ' m_strLocalDBPswd. The sa login and the HotelGXIF database name are fixed. For example,
        ' server db01 gives Provider=SQLOLEDB;Server=db01;uid=sa;pwd=…;database=HotelGXIF, the OLE
        ' DB form.
        m_strConnectionString1 = "Provider=SQLOLEDB;Server=" _
                       + Trim(m_strLocalServerName) & ";" _
                       + "uid=sa;pwd=" _
                       + Trim(m_strLocalDBPswd) & ";" _
                       + "database=" + Trim("HotelGXIF")


        ' Holds the same values without the Provider part, in the order server, database, login,
        ' password. If the keys were never read, VB's Trim turns the unset fields into empty text,
        ' which gives Server=; and an empty password.
        m_strConnectionString2 = "Server=" + Trim(m_strLocalServerName) + ";" _
                       + "database=" _
                       + Trim("HotelGXIF") & ";uid=sa;pwd=" _
                       + Trim(m_strLocalDBPswd)


        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, vbExclamation, "加载配置参数错误")
        Err.Clear()
    End Sub
    '加载本地计算机IP
    Private Sub LoadComputerName()
        On Error GoTo ErrorHandler
        ' Resolves this machine's own name through DNS and takes the first entry of the returned
        ' address list, whatever its address family. An empty list makes ip(0) throw.
        Dim ip As Net.IPAddress() = Net.Dns.GetHostEntry(Net.Dns.GetHostName).AddressList
        m_strComputerIp = ip(0).ToString()
        ' Assigned after the address, so any failure above leaves both the IP and the name unset.
        ' The handler only clears the error.
        m_strComputerName = Net.Dns.GetHostName().ToString()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' With p_blnClose True, only the first block of keys, ending at intMainBackImageDisplayType,
    ''' is written. The remaining keys keep their stored values.
    ''' </summary>
    Public Sub SaveParamInfor(Optional p_blnClose As Boolean = False)
        WriteConfigPart(p_blnClose)
    End Sub
    '加载配置的路径
    Private Sub LoadConfigPath()
        '加载应用程序路径
        m_strAppPath = Trim(Application.StartupPath.ToString)
        ' Guarantees a trailing backslash so callers can append a file name directly. For example,
        ' C:\App becomes C:\App\, while C:\App\ is left unchanged.
        If Strings.Right(m_strAppPath, 1) <> "\" Then
            '设置标准路径
            m_strAppPath = m_strAppPath & "\"
        End If
    End Sub

    ''' <summary>
    ''' Reads appSettings into the fields in a fixed order. The first group is read straight from
    ''' ConfigurationManager, where an absent key returns Nothing and ToString throws. The Catch
    ''' then shows one message and skips every later key, leaving those fields at earlier values.
    ''' From intTelScanType on, keys go through GetConfigItemValue, which supplies a default and
    ''' adds the absent key instead of failing.
    ''' </summary>
    Private Sub LoadConfigParam()
        Dim strTemp As String
        Dim intI As Integer
        Dim intErrNumber As Integer = 0

        ' Fixed on each load rather than read from the config file.
        m_lngAutoUpdateAppID = 10001
        m_intMainBackImageDisplayType = 0

        ' Clears all three report flags first, so a failure before they are read leaves them
        ' False.
        For intI = 0 To UBound(m_blnReportCheckFlag)
            m_blnReportCheckFlag(intI) = False
        Next

        '形式最大小化
        m_blnCanMaxMinForm = False
        Try
            '创建数据库服务器IP
            strTemp = ConfigurationManager.AppSettings("LocalServerIP").ToString()
            ' The server name and password read here feed the connection strings that
            ' LoadParamInfor builds afterwards.
            m_strLocalServerName = strTemp : intErrNumber = intErrNumber + 1
            '创建数据库密码
            strTemp = ConfigurationManager.AppSettings("SERVER_DBPSW").ToString()
            m_strLocalDBPswd = strTemp : intErrNumber = intErrNumber + 1
            '本地数据库的连锁店编码
            strTemp = ConfigurationManager.AppSettings("ChainNo").ToString()
            m_strLocalChainNo = strTemp : intErrNumber = intErrNumber + 1

            '数据连接访问方式,0-网络方式 1-广域网方式
            strTemp = ConfigurationManager.AppSettings("intDataSourceType").ToString()
            ' Convert.ToInt32 throws on non-numeric text. Like an absent key, that ends the whole
            ' read in the Catch.
            m_intDataSourceType = Convert.ToInt32(strTemp) : intErrNumber = intErrNumber + 1
            '是否用选择连锁店代开
            strTemp = ConfigurationManager.AppSettings("blnLoadCanSelChain").ToString()
            ' CBool accepts True or False text or a number, where any nonzero number gives True.
            ' Other text throws.
            m_blnLoadCanSelChain = CBool(strTemp) : intErrNumber = intErrNumber + 1
            '默认登录的用户名
            strTemp = ConfigurationManager.AppSettings("DefaultUserName").ToString()
            m_strUserDefUserName = strTemp
            '退出前显示信息
            strTemp = ConfigurationManager.AppSettings("blnExitAppShowMsg").ToString()
            ' A numeric flag: any value above zero turns it on, so "1" or "2" gives True while "0"
            ' or "-1" gives False. The three print flags below follow the same rule.
            If Convert.ToInt32(strTemp) > 0 Then
                m_blnExitAppShowMsg = True
            Else
                m_blnExitAppShowMsg = False
            End If
            '使用终端点单记录缓冲
            strTemp = ConfigurationManager.AppSettings("lngUsedListBuffer").ToString()
            ' Parsed as Int32 into a Long field, so text outside the Int32 range throws here.
            m_lngUsedListBuffer = Convert.ToInt32(strTemp)
            '打印窗体是否自动弹出
            strTemp = ConfigurationManager.AppSettings("blnPrintAutoShowFlag").ToString()
            If Convert.ToInt32(strTemp) > 0 Then
                m_blnPrintAutoShowFlag = True
            Else
                m_blnPrintAutoShowFlag = False
            End If
            '是否自动打印
            strTemp = ConfigurationManager.AppSettings("blnPrinterAutoPrint").ToString()
            If Convert.ToInt32(strTemp) > 0 Then
                m_blnPrinterAutoPrint = True
            Else
                m_blnPrinterAutoPrint = False
            End If
            '完成打印后，是否自动关闭打印窗口
            strTemp = ConfigurationManager.AppSettings("blnPrintAutoClose").ToString()
            If Convert.ToInt32(strTemp) > 0 Then
                m_blnPrintAutoClose = True
            Else
                m_blnPrintAutoClose = False
            End If
            '结帐单打印张数
            strTemp = ConfigurationManager.AppSettings("intPrintCountJZD").ToString()
            m_intPrintCountJZD = Convert.ToInt32(strTemp)
            '默认打印机名
            strTemp = ConfigurationManager.AppSettings("strPrinterName").ToString()
            m_strPrinterName = strTemp
            '默认分店名称
            strTemp = ConfigurationManager.AppSettings("strDefDepartName").ToString()
            m_strDefDepartName = strTemp

            ' From here on, an absent key yields the given default and is added to the file.
            ' StringToLong maps blank text to 0 and turns parse errors into 0 as well.
            GetConfigItemValue("intTelScanType", strTemp, "0")
            m_intTelScanType = StringToLong(strTemp)

            GetConfigItemValue("strVIPInputPayForPrinter", strTemp, "")
            m_strVIPInputPayForPrinter = Trim(strTemp)
            '会员积分兑换用打印机
            GetConfigItemValue("strVIPIntegDHPrinter", strTemp, "")
            m_strVIPIntegDHPrinter = Trim(strTemp)
            '仓库入库打印机
            GetConfigItemValue("strStockInPrinterName", strTemp, "")
            m_strStockInPrinterName = Trim(strTemp)
            '仓库出库打印机
            GetConfigItemValue("strStockOutPrinterName", strTemp, "")
            m_strStockOutPrinterName = Trim(strTemp)
            '结帐报表参数信息
            GetConfigItemValue("strReportPayForConfig", strTemp, "")
            m_strReportPayForConfig = Trim(strTemp)

            '身份证识别卡类型
            GetConfigItemValue("strManIDCardType", strTemp, "")
            m_strManIDCardType = Trim(strTemp)
            '摄像头端口
            GetConfigItemValue("lngManIDPortNo", strTemp, "1001")
            ' Unlike the StringToLong calls, this conversion raises on bad text and stops the
            ' remaining reads.
            m_lngManIDPortNo = Convert.ToInt32(strTemp)
            '自动确定按纽 0-不执行 1-自动执行
            GetConfigItemValue("blnManIDAutoButtonOK", strTemp, "0")
            ' Only the exact text 1, after trimming, turns these on/off flags on. "2", "true" or
            ' blank all give False.
            If Trim(strTemp) = "1" Then
                m_blnManIDAutoButtonOK = True
            Else
                m_blnManIDAutoButtonOK = False
            End If
            GetConfigItemValue("strLockServerName", strTemp, "")
            m_strLockServerName = Trim(strTemp)
            GetConfigItemValue("strLockUserName", strTemp, "")
            m_strLockUserName = Trim(strTemp)
            GetConfigItemValue("strLockUserPswd", strTemp, "")
            m_strLockUserPswd = Trim(strTemp)
            GetConfigItemValue("strLockRoomBuild", strTemp, "")
            m_strLockRoomBuild = Trim(strTemp)
            GetConfigItemValue("strLockType", strTemp, "")
            m_strLockType = Trim(strTemp)
            GetConfigItemValue("strLockComPortNo", strTemp, "")
            m_strLockComPortNo = Trim(strTemp)
            GetConfigItemValue("strLockBaudRate", strTemp, "")
            m_strLockBaudRate = Trim(strTemp)

            ' The default is empty text, so an absent key gives False.
            GetConfigItemValue("blnLockHaveUsed", strTemp, "")
            If Trim(strTemp) = "1" Then
                m_blnLockHaveUsed = True
            Else
                m_blnLockHaveUsed = False
            End If

            ' Character n of the value sets flag n-1, and Mid past the end returns empty text, so
            ' a short value leaves later flags False. For example, "101" gives True, False, True,
            ' and the default "0" gives all False.
            GetConfigItemValue("blnReportCheckFlag", strTemp, "0")
            For intI = 0 To UBound(m_blnReportCheckFlag)
                If Strings.Mid(strTemp, intI + 1, 1) = "1" Then
                    m_blnReportCheckFlag(intI) = True
                Else
                    m_blnReportCheckFlag(intI) = False
                End If
            Next

            GetConfigItemValue("strBookPrinterName", strTemp, "")
            m_strBookPrinterName = Trim(strTemp)
            GetConfigItemValue("strPrepayPrinterName", strTemp, "")
            m_strPrepayPrinterName = Trim(strTemp)

            ' The default of 100 applies when the key is absent. Blank or bad text gives 0 through
            ' StringToLong.
            GetConfigItemValue("lngCustomListBuffer", strTemp, "100")
            m_lngCustomListBuffer = StringToLong(strTemp)

            '自定义支付方式是否自动打印
            GetConfigItemValue("blnCustomPayAutoShowFlag", strTemp, "0")
            If Trim(strTemp) = "1" Then
                m_blnCustomPayAutoShowFlag = True
            Else
                m_blnCustomPayAutoShowFlag = False
            End If
            '自定义支付方式的默认打印机
            GetConfigItemValue("strCustomPayPrinterName", strTemp, "")
            m_strCustomPayPrinterName = Trim(strTemp)


            GetConfigItemValue("blnPrinterDefPagSize", strTemp, "0")
            If Trim(strTemp) = "1" Then
                m_blnPrinterDefPagSize = True
            Else
                m_blnPrinterDefPagSize = False
            End If

            ' The default size is 98 by 86 when these keys are absent.
            GetConfigItemValue("lngTableStateViewSuitWidth", strTemp, "98")
            m_lngTableStateViewSuitWidth = StringToLong(strTemp)

            GetConfigItemValue("lngTableStateViewSuitHeight", strTemp, "86")
            m_lngTableStateViewSuitHeight = StringToLong(strTemp)
            '默认打印类型
            GetConfigItemValue("intPrintTypeID", strTemp, "0")
            m_intPrintTypeID = StringToLong(strTemp)

            ' Reset before reading. StringToLong returns 0 on bad text, so the display type never
            ' keeps a value from an earlier load.
            m_intMainBackImageDisplayType = 0
            '背景图片显示方式
            GetConfigItemValue("intMainBackImageDisplayType", strTemp, "0")
            m_intMainBackImageDisplayType = StringToLong(strTemp)
            '形式最大小化
            GetConfigItemValue("intCheckOutFormMaxMin", strTemp, "0")
            ' Compared without Trim, so " 1" with a space gives False, unlike the flags above.
            If strTemp = "1" Then
                m_blnCanMaxMinForm = True
            Else
                m_blnCanMaxMinForm = False
            End If

        Catch ex As Exception
            ' Any failure lands here, and reading stops at the key that failed.
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub
    '配置文件
    Private Sub AutoBackUpConfigFile()
        On Error GoTo ErrorHandler
        ' FileCopy takes the source first and the destination second. This overwrites
        ' TDepartPos.exe.config with TDepartPos.exe.bak, both named relative to the current
        ' directory, and any error such as a missing backup is dropped.
        CopyFileToFile("TDepartPos.exe.bak", "TDepartPos.exe.config")
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '复制文件
    Private Function CopyFileToFile(p_strFileName1 As String, p_strFileName2 As String) As Boolean
        On Error GoTo ErrorHandler
        ' Stays False on failure, because the handler is reached only when FileCopy raises.
        ' Success returns True before the handler.
        CopyFileToFile = False

        FileCopy(p_strFileName1, p_strFileName2)
        Return True
ErrorHandler:
        Err.Clear()
    End Function

    '获取配置文件中的某项数据，默认数据
    Private Sub GetConfigItemValue(p_strItemName As String, ByRef p_strTemp As String, p_strDefValue As String)
        ' p_strTemp is ByRef and receives the default first, so an absent key leaves the caller
        ' holding the default. AppSettings returns Nothing for an absent key and ToString then
        ' throws. The handler adds the key with the default value through SaveNewConfigItem. For
        ' example, an absent lngCustomListBuffer returns "100" and is written as 100.
        On Error GoTo ErrorHandler
        '创建默认值
        p_strTemp = p_strDefValue
        Dim strItemValue As String = ConfigurationManager.AppSettings(p_strItemName).ToString()
        p_strTemp = strItemValue
        Exit Sub
ErrorHandler:
        '添加新项目
        SaveNewConfigItem(p_strItemName, p_strDefValue)
        Err.Clear()
    End Sub
    '保存新的项目到配置表中
    Private Sub SaveNewConfigItem(p_strItemName As String, p_strTemp As String)
        ' Any error from SetConfigValue is dropped, so a failed insert leaves the caller with the
        ' default and no message.
        On Error GoTo ErrorHandler
        '保存文件
        SetConfigValue("TDepartPos.exe.config", p_strItemName, p_strTemp, False)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '修改本地主题数据
    Public Sub SaveOneConfigItemToFile(p_strItemName As String, p_strTemp As String)
        ' Runs SetConfigValue on the named file and then WriteConfig on the executable's own
        ' config file. If the first call raises, the handler skips the WriteConfig.
        On Error GoTo ErrorHandler
        '保存文件
        SetConfigValue("TDepartPos.exe.config", p_strItemName, p_strTemp, False)
        '写入配置文件
        WriteConfig(p_strItemName, p_strTemp)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Does the same as SaveOneConfigItemToFile without the SetConfigValue step. WriteConfig needs
    ''' the key to exist already, so for an absent key it throws and the handler drops the error.
    ''' </summary>
    Public Sub SaveOnConfigItem(p_strItemName As String, p_strTemp As String)
        On Error GoTo ErrorHandler
        '写入配置文件
        WriteConfig(p_strItemName, p_strTemp)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Writes field values back as text: numbers through ToString, flags as 1 or 0, and strings
    ''' trimmed. Each WriteConfig call reloads and resaves the whole file. Any exception, such as a
    ''' key that is absent from the file, jumps to the Catch, so the keys after it are not written
    ''' and the result stays False.
    ''' </summary>
    Private Function WriteConfigPart(Optional p_blnClose As Boolean = False) As Boolean
        Dim intI As Integer
        Dim strItemValue As String

        WriteConfigPart = False

        Try

            ' DefaultUserName is written only when it is non-empty, so a blank user never
            ' overwrites the stored default.
            If m_strUserDefUserName.Length > 0 Then
                strItemValue = Trim(m_strUserDefUserName)
                WriteConfig("DefaultUserName", strItemValue)
            End If
            '使用终端点单记录缓冲
            strItemValue = Trim(m_lngUsedListBuffer.ToString())
            WriteConfig("lngUsedListBuffer", strItemValue)

            If m_blnPrintAutoShowFlag Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnPrintAutoShowFlag", strItemValue)
            '是否自动打印
            If m_blnPrinterAutoPrint Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnPrinterAutoPrint", strItemValue)

            '完成打印后，是否自动关闭打印窗口
            If m_blnPrintAutoClose Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnPrintAutoClose", strItemValue)
            '结帐单打印张数
            strItemValue = Trim(m_intPrintCountJZD.ToString())
            WriteConfig("intPrintCountJZD", strItemValue)
            '默认打印机名
            strItemValue = Trim(m_strPrinterName)
            WriteConfig("strPrinterName", strItemValue)
            '默认分店名称
            strItemValue = Trim(m_strDefDepartName)
            WriteConfig("strDefDepartName", strItemValue)
            '存在储值
            strItemValue = Trim(m_strVIPInputPayForPrinter)
            WriteConfig("strVIPInputPayForPrinter", strItemValue)
            '会员积分兑换用打印机
            strItemValue = Trim(m_strVIPIntegDHPrinter)
            WriteConfig("strVIPIntegDHPrinter", strItemValue)
            '仓库入库打印机
            strItemValue = Trim(m_strStockInPrinterName)
            WriteConfig("strStockInPrinterName", strItemValue)
            '仓库出库打印机
            strItemValue = Trim(m_strStockOutPrinterName)
            WriteConfig("strStockOutPrinterName", strItemValue)
            '结帐报表参数信息
            strItemValue = Trim(m_strReportPayForConfig)
            WriteConfig("strReportPayForConfig", strItemValue)

            strItemValue = ""
            ' Builds one character per flag in index order, matching how LoadConfigParam reads it
            ' back. For example, True, False, True becomes "101".
            For intI = 0 To UBound(m_blnReportCheckFlag)
                If m_blnReportCheckFlag(intI) = True Then
                    strItemValue = strItemValue & "1"
                Else
                    strItemValue = strItemValue & "0"
                End If
            Next

            WriteConfig("blnReportCheckFlag", strItemValue)

            '预订单默认打印机
            strItemValue = Trim(m_strBookPrinterName)
            WriteConfig("strBookPrinterName", strItemValue)
            '预付单默认打印机
            strItemValue = Trim(m_strPrepayPrinterName)
            WriteConfig("strPrepayPrinterName", strItemValue)

            '默认打印类型
            strItemValue = Trim(m_intPrintTypeID.ToString())
            WriteConfig("intPrintTypeID", strItemValue)
            '背景图片显示方式
            strItemValue = Trim(m_intMainBackImageDisplayType.ToString())
            WriteConfig("intMainBackImageDisplayType", strItemValue)


            ' On close, the function returns here with True. The keys from blnExitAppShowMsg down
            ' keep their stored values.
            If p_blnClose Then
                WriteConfigPart = True
                Exit Function
            End If

            '退出前显示信息
            If m_blnExitAppShowMsg Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnExitAppShowMsg", strItemValue)
            strItemValue = Trim(m_intTelScanType.ToString())
            WriteConfig("intTelScanType", strItemValue)

            '身份证识别卡类型
            strItemValue = Trim(m_strManIDCardType)
            WriteConfig("strManIDCardType", strItemValue)
            '摄像头端口
            strItemValue = Trim(m_lngManIDPortNo.ToString())
            WriteConfig("lngManIDPortNo", strItemValue)
            '自动确定按纽 0-不执行 1-自动执行
            If m_blnManIDAutoButtonOK Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnManIDAutoButtonOK", strItemValue)

            strItemValue = Trim(m_strLockServerName)
            WriteConfig("strLockServerName", strItemValue)
            strItemValue = Trim(m_strLockUserName)
            WriteConfig("strLockUserName", strItemValue)
            strItemValue = Trim(m_strLockUserPswd)
            WriteConfig("strLockUserPswd", strItemValue)
            strItemValue = Trim(m_strLockRoomBuild)
            WriteConfig("strLockRoomBuild", strItemValue)
            strItemValue = Trim(m_strLockType)
            WriteConfig("strLockType", strItemValue)
            strItemValue = Trim(m_strLockComPortNo)
            WriteConfig("strLockComPortNo", strItemValue)
            strItemValue = Trim(m_strLockBaudRate)
            WriteConfig("strLockBaudRate", strItemValue)
            If m_blnLockHaveUsed Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnLockHaveUsed", strItemValue)

            '客户结账记录缓冲数
            strItemValue = Trim(m_lngCustomListBuffer.ToString())
            WriteConfig("lngCustomListBuffer", strItemValue)

            '自定义支付方式是否自动打印
            If m_blnCustomPayAutoShowFlag Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnCustomPayAutoShowFlag", strItemValue)

            '自定义支付方式的默认打印机
            strItemValue = Trim(m_strCustomPayPrinterName)
            WriteConfig("strCustomPayPrinterName", strItemValue)

            If m_blnPrinterDefPagSize Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("blnPrinterDefPagSize", strItemValue)

            strItemValue = Trim(m_lngTableStateViewSuitWidth.ToString())
            WriteConfig("lngTableStateViewSuitWidth", strItemValue)

            strItemValue = Trim(m_lngTableStateViewSuitHeight.ToString())
            WriteConfig("lngTableStateViewSuitHeight", strItemValue)

            '形式最大小化
            If m_blnCanMaxMinForm Then
                strItemValue = "1"
            Else
                strItemValue = "0"
            End If
            WriteConfig("intCheckOutFormMaxMin", strItemValue)

            ' Reached only when every write has succeeded.
            WriteConfigPart = True
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Function
    '读取默认用户数据
    Private Function ReadConfig(strkey As String) As String
        Dim appReader As New AppSettingsReader
        Try
            ' Returns the value as text. On any failure, the exception's message text is returned
            ' in place of a value.
            ReadConfig = appReader.GetValue(strkey,
            Type.GetType("System.String")).ToString()
        Catch ex As Exception
            ReadConfig = ex.Message.ToString()
        Finally
            appReader = Nothing
        End Try
    End Function
    '修改配置文件中的项目值
    Private Function WriteConfig(strkey As String, keyvalue As String) As Boolean
        ' Edits the file on disk directly: it loads the executable's path plus .config, finds the
        ' add element with this key, sets its value attribute, and saves the file.
        Dim xmlMySetting As New Xml.XmlDocument
        xmlMySetting.Load(Application.ExecutablePath & ".config")
        Dim xnMySetting As Xml.XmlNode
        xnMySetting = xmlMySetting.SelectSingleNode(
        "/configuration/appSettings")
        ' The leading // makes XPath search the whole document from its root, not only under
        ' appSettings, so the first add element anywhere with this key is taken. If there is none,
        ' the node is Nothing and the next line throws. This method has no handler, so the caller
        ' receives the error.
        xnMySetting = xnMySetting.SelectSingleNode(
        "//add[@key='" & strkey & "']")
        xnMySetting.Attributes("value").Value = keyvalue

        ' Only the file changes. ConfigurationManager keeps serving values it has already loaded
        ' until that section is refreshed.
        xmlMySetting.Save(Application.ExecutablePath & ".config")
        Return True
    End Function
    '从数据库中读取连锁店名称
    Public Function GetChainNameFromDB(p_strChainNo As String) As String
        On Error GoTo ErrorHandler
        Dim strChainName As String = ""

        ' Doubling single quotes keeps the chain number a single SQL literal, so O'Neil becomes
        ' 'O''Neil'. Returns the trimmed Chain_Name of the first row. Returns empty text when
        ' there is no row, the name is NULL or the query raises.
        sqlstr = "Select Chain_Name,Chain_Address,Chain_Tel,Chain_Fax,Chain_Type" &
                 " From Chain_Infor WHERE Chain_No='" & Replace(p_strChainNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        strChainName = Trim(mds.Tables(0).Rows(0).Item("Chain_Name"))
                    End If
                End If
            End If
            ' Empties the shared dataset's tables once the value has been copied out. Every
            ' database method here reuses mds, so these calls must not be interleaved.
            mds.Clear()
        End If

        Return strChainName
ErrorHandler:
        Err.Clear()
        Return strChainName
    End Function
    '从数据库中读取总部信息
    Public Function GetTRChainInformFromDB(p_strChainNo As String) As Boolean
        On Error GoTo ErrorHandler
        ' Returns True only when a Chain_Infor row is found, and False when none is found or an
        ' error is raised.
        GetTRChainInformFromDB = False
        '读取的总部连锁店资料
        m_strCurrentChainName = ""
        m_strCurrentChainTelNo = ""
        m_strCurrentChainFaxNo = ""
        m_strCurrentChainAddres = ""
        m_strCurrentChainType = ""
        m_strCurrentChainSimpName = ""
        Dim strChainNo As String
        ' A blank argument falls back to m_strCurrentChainNo.
        If Trim(p_strChainNo).Length > 0 Then
            strChainNo = Trim(p_strChainNo)
        Else
            strChainNo = Trim(m_strCurrentChainNo)
        End If

        sqlstr = "Select Chain_Name,Chain_Address,Chain_Tel,Chain_Fax,Chain_Type,Chain_Web" &
                 " From Chain_Infor WHERE Chain_No='" & Replace(strChainNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        m_strCurrentChainName = Trim(mds.Tables(0).Rows(0).Item("Chain_Name"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Tel")) Then
                        m_strCurrentChainTelNo = Trim(mds.Tables(0).Rows(0).Item("Chain_Tel"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Fax")) Then
                        m_strCurrentChainFaxNo = Trim(mds.Tables(0).Rows(0).Item("Chain_Fax"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Address")) Then
                        m_strCurrentChainAddres = Trim(mds.Tables(0).Rows(0).Item("Chain_Address"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Type")) Then
                        m_strCurrentChainType = Trim(mds.Tables(0).Rows(0).Item("Chain_Type"))
                    End If
                    ' The Chain_Web column is what fills m_strCurrentChainSimpName.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Web")) Then
                        m_strCurrentChainSimpName = Trim(mds.Tables(0).Rows(0).Item("Chain_Web"))
                    End If
                    GetTRChainInformFromDB = True
                End If
            End If
            mds.Clear()
        End If

        Exit Function

ErrorHandler:
        ' Fields assigned before an error keep their values, and the result stays False.
        Err.Clear()
    End Function

    '从数据库中读取配置项中的数据
    Public Function GetTRConfigFromDB(Optional p_strSelChainNo As String = "") As Boolean

        On Error GoTo ErrorHandler

        ' Refreshes the chain details first. Its result is ignored, so a missing chain row does
        ' not stop the settings read.
        GetTRChainInformFromDB(p_strSelChainNo)

        ' Defaults applied before the query. Any TCP: item missing from the table leaves its field
        ' at these values.
        m_intChainAccreditDays = 99
        m_blnPayOtherReSetUserNo = False '收银结帐 自动切换工号
        m_blnStockBillCanNoOrderNo = False
        m_strWeiXinPayUrl = ""

        m_blnUsedReportCalcFlag = False
        m_blnWeiXinWebOrderFlag = False
        Dim intTempCount As Integer
        Dim intTempB As Integer
        Dim strItemName As String
        Dim strItemValue As String

        Dim datTemp As Date
        Dim strChainNo As String

        If Trim(p_strSelChainNo).Length > 0 Then
            strChainNo = Trim(p_strSelChainNo)
        Else
            strChainNo = Trim(m_strCurrentChainNo)
        End If
        ' Reads only items whose names start with TCP: for the chosen chain, with a blank argument
        ' falling back to the current chain. The Select Case below matches names exactly and
        ' ignores unmatched ones.
        sqlstr = "Select Item_Name,Item_Value " &
                 "From TR_Config WHERE Chain_No='" & Replace(strChainNo, "'", "''") & "' And Item_Name Like 'TCP:%' ORDER BY Item_Name ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intTempCount = mds.Tables(0).Rows.Count
                    If intTempCount > 0 Then
                        intTempCount = intTempCount - 1
                        For intTempB = 0 To intTempCount
                            If Not IsDBNull(mds.Tables(0).Rows(intTempB).Item("Item_Name")) Then
                                strItemName = Trim(mds.Tables(0).Rows(intTempB).Item("Item_Name"))
                            Else
                                strItemName = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intTempB).Item("Item_Value")) Then
                                strItemValue = Trim(mds.Tables(0).Rows(intTempB).Item("Item_Value"))
                            Else
                                strItemValue = ""
                            End If

                            If strItemName.Length > 0 Then
                                Select Case strItemName
                                    Case "TCP:微信点单当前是否停用"
                                        ' Only the exact text 1 sets these flags True. Anything
                                        ' else, including NULL, which is read as empty text, sets
                                        ' False.
                                        If strItemValue = "1" Then
                                            m_blnWeiXinWebOrderFlag = True
                                        Else
                                            m_blnWeiXinWebOrderFlag = False
                                        End If

                                    Case "TCP:是否启用统计计算模式"
                                        If strItemValue = "1" Then
                                            m_blnUsedReportCalcFlag = True
                                        Else
                                            m_blnUsedReportCalcFlag = False
                                        End If

                                    Case "TCP:微信应用RUL"
                                        m_strWeiXinPayUrl = Trim(strItemValue)

                                    Case "TCP:系统自动执行审核时间"
                                        ' Values of 21 characters or more become a date. The
                                        ' characters at positions 5, 9, 14, 19, 3, 11, 7 and 17
                                        ' are joined in that order into eight characters. These
                                        ' are then read as four, two and two digits for the year,
                                        ' month and day.
                                        If strItemValue.Length > 20 Then
                                            strItemValue = Strings.Mid(strItemValue, 5, 1) & Strings.Mid(strItemValue, 9, 1) & Strings.Mid(strItemValue, 14, 1) & Strings.Mid(strItemValue, 19, 1) & Strings.Mid(strItemValue, 3, 1) & Strings.Mid(strItemValue, 11, 1) & Strings.Mid(strItemValue, 7, 1) & Strings.Mid(strItemValue, 17, 1)
                                            datTemp = StringToDate(Strings.Mid(strItemValue, 1, 4) + "-" + Strings.Mid(strItemValue, 5, 2) + "-" + Strings.Mid(strItemValue, 7, 2))
                                            ' Text that fails to parse comes back as
                                            ' StringToDate's fallback, which does not pass this
                                            ' check, so no day count is stored.
                                            If datTemp > CDate("2010-01-01") Then
                                                Dim lngTemp As Long
                                                ' Counts the days from today to that date. Three
                                                ' days ahead gives 3, which is stored, while 45 days
                                                ' ahead is not under 10, so 99 stays. A past date
                                                ' gives a negative count, which is also stored.
                                                lngTemp = DateDiff(DateInterval.Day, Now.Date, datTemp)
                                                If lngTemp < 10 Then
                                                    m_intChainAccreditDays = lngTemp
                                                End If
                                            End If
                                        End If
                                    Case "TCP:交班自动切换工号"
                                        If strItemValue = "1" Then
                                            m_blnPayOtherReSetUserNo = True
                                        Else
                                            m_blnPayOtherReSetUserNo = False
                                        End If
                                    Case "TCP:库存单据允许无原始单号"
                                        If strItemValue = "1" Then
                                            m_blnStockBillCanNoOrderNo = True
                                        Else
                                            m_blnStockBillCanNoOrderNo = False
                                        End If

                                End Select
                            End If
                        Next
                    End If
                End If
            End If
            mds.Clear()
        End If


        ' Returns True even when no rows matched. It returns False only when an error is raised.
        Return True

ErrorHandler:
        Err.Clear()
        Return False
    End Function
    '转换字符串为颜色
    Public Function StringToColor(p_strColor As String) As Color
        On Error GoTo ErrorHandler
        ' Linen is the fallback and becomes the result when CInt or FromArgb raises. The text is
        ' read as a signed 32-bit ARGB value, so "-16777216" is opaque black and "-1" is opaque
        ' white.
        StringToColor = Color.Linen

        Return Color.FromArgb(CInt(p_strColor))
ErrorHandler:
        Err.Clear()
    End Function

    '字符串装换成长整形，，
    Public Function StringToLong(p_strTemp As String) As Long
        On Error GoTo ErrorHandler
        ' Blank text becomes 0. Otherwise Convert.ToInt32 parses the text, and surrounding spaces
        ' are allowed. Non-numeric text, decimals or values outside the Int32 range raise, and the
        ' function returns 0. For example, " 12 " gives 12, while "abc" or "12.5" gives 0.
        If Trim(p_strTemp) = "" Then p_strTemp = "0"

        StringToLong = Convert.ToInt32(p_strTemp)

        Exit Function
ErrorHandler:
        Err.Clear()
    End Function

    '字符串装换成实型 
    Public Function StringToDouble(p_strTemp As String) As Double
        On Error GoTo ErrorHandler
        ' Follows the same pattern as StringToLong, but parses with the current culture's number
        ' format. A failure returns 0.
        If Trim(p_strTemp) = "" Then p_strTemp = "0"

        StringToDouble = Convert.ToDouble(p_strTemp)

        Exit Function
ErrorHandler:
        Err.Clear()
    End Function

    '字符串装换成日期型
    Public Function StringToDate(p_strTemp As String) As Date
        On Error GoTo ErrorHandler
        ' CDate parses with the current culture. Any failure returns the fixed fallback set in the
        ' handler, which GetTRConfigFromDB then treats as no usable date.
        StringToDate = CDate(p_strTemp)
        Exit Function
ErrorHandler:
        StringToDate = CDate("2010-01-01")
        Err.Clear()
    End Function
    '更改配置表中的内容,参数例表
    Public Function SaveTRConfigItemToDB(p_strItemName As String, p_strItemValue As String) As Boolean
        On Error GoTo ErrorHandler
        SaveTRConfigItemToDB = False
        ' Builds one batch: IF EXISTS a matching row, UPDATE its value, ELSE INSERT a new one, so
        ' each chain and item name keeps a single row. The chain and item name are trimmed but the
        ' value is not, and all three have quotes doubled. The chain comes from main_ParamList,
        ' not from this instance.
        sqlstr = "If EXISTS (Select ListNo From TR_Config WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And Item_Name='" & Replace(Trim(p_strItemName), "'", "''") & "')"
        sqlstr = sqlstr & " Update TR_Config Set Item_Value='" & Replace(p_strItemValue, "'", "''") & "'" & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And Item_Name='" & Replace(Trim(p_strItemName), "'", "''") & "'"
        sqlstr = sqlstr & " Else Insert Into TR_Config(Chain_No,Item_Name,Item_Value) Values('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(Trim(p_strItemName), "'", "''") & "','" & Replace(p_strItemValue, "'", "''") & "')"
        ' The result is whatever RunCommSql reports, or False when an error is raised.
        Return RunCommSql(sqlstr, True, False, False)
ErrorHandler:
        Err.Clear()
        Return False
    End Function

    '更改配置表中的内容,字典表
    Public Function GetTRConfigItemFromDB(p_strItemName As String, ByRef p_strItemValue As String) As Boolean
        On Error GoTo ErrorHandler
        Dim blnHaveData As Boolean = False
        ' The out value stays empty text unless a non-NULL value is found. The return value says
        ' whether one was found.
        p_strItemValue = ""

        sqlstr = "SELECT Item_Value FROM TR_Config WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And Item_Name='" & Replace(Trim(p_strItemName), "'", "''") & "'"

        ' Empties the shared dataset before it is replaced by this query's result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then
                        p_strItemValue = Trim(mds.Tables(0).Rows(0).Item("Item_Value"))
                        blnHaveData = True
                    End If
                End If
            End If
            mds.Clear()
        End If

        Return blnHaveData
ErrorHandler:
        Err.Clear()
        Return False
    End Function
    '更新服务器端系统配置信息
    Public Function GetSystemVerNoAndUpdateURL() As Boolean
        On Error GoTo ErrorHandler

        ' Reset before reading, so only a present VIP_Config row with values above zero can turn
        ' these on.
        GetSystemVerNoAndUpdateURL = False
        m_lngAutoUpdateAppIDWeb = 0
        m_blnSMS_UseFlg = False
        m_DBblnCanRemotePayVIP = False
        m_DBblnNewVIPStateDefNoOK = False
        m_DBblnAutoCreateVipNo = False
        m_DBblnCanTelMoreVip = False
        m_DBblnNewVIPAutoSendPswdSMS = False

        ' Reads the single settings row whose ListNo is 1.
        sqlstr = "Select AutoUpdateWebUrl,DepartAppVerNo,Card_Type,AutoUpdateAppID,SMS_UseFlg,CanRemotePayVIP,NewVIPStateNoOk,AutoCreateVipNo,CanTelMoreVip,NewVIPAutoSendPswdSMS From VIP_Config WHERE ListNo=1"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Card_Type")) Then
                        ' A NULL Card_Type falls back to 0. The version number, update address and
                        ' the card type's neighbours above instead keep their earlier values when
                        ' NULL.
                        m_intVIPCardType = mds.Tables(0).Rows(0).Item("Card_Type")
                    Else
                        m_intVIPCardType = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DepartAppVerNo")) Then
                        m_lngVIPAppNewVerListNo = mds.Tables(0).Rows(0).Item("DepartAppVerNo")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("AutoUpdateWebUrl")) Then
                        m_strAutoUpdateWebUrl = mds.Tables(0).Rows(0).Item("AutoUpdateWebUrl")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("AutoUpdateAppID")) Then
                        m_lngAutoUpdateAppIDWeb = mds.Tables(0).Rows(0).Item("AutoUpdateAppID")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_UseFlg")) Then
                        ' These numeric columns count as on when their value is above zero.
                        If mds.Tables(0).Rows(0).Item("SMS_UseFlg") > 0 Then
                            m_blnSMS_UseFlg = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CanRemotePayVIP")) Then
                        If mds.Tables(0).Rows(0).Item("CanRemotePayVIP") > 0 Then
                            m_DBblnCanRemotePayVIP = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("NewVIPStateNoOk")) Then
                        If mds.Tables(0).Rows(0).Item("NewVIPStateNoOk") > 0 Then
                            m_DBblnNewVIPStateDefNoOK = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("AutoCreateVipNo")) Then
                        If mds.Tables(0).Rows(0).Item("AutoCreateVipNo") > 0 Then
                            m_DBblnAutoCreateVipNo = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CanTelMoreVip")) Then
                        If mds.Tables(0).Rows(0).Item("CanTelMoreVip") > 0 Then
                            m_DBblnCanTelMoreVip = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("NewVIPAutoSendPswdSMS")) Then
                        If mds.Tables(0).Rows(0).Item("NewVIPAutoSendPswdSMS") > 0 Then
                            m_DBblnNewVIPAutoSendPswdSMS = True
                        End If
                    End If

                    ' Set to True only after the row has been fully read.
                    GetSystemVerNoAndUpdateURL = True
                End If
            End If
            mds.Clear()
        End If

        Exit Function
ErrorHandler:
        Err.Clear()
        ' An error part-way through returns False, since True is set only at the end. Fields
        ' already assigned keep their new values.
        Return GetSystemVerNoAndUpdateURL
    End Function
    Public Function GetReportHeadTemp(p_intReportID As Integer) As String
        On Error GoTo ErrorHandler
        '4-连锁分析 5-菜品分析折扣
        '6-会员消费折扣分析 7-客人人均消费分析
        '8-菜品销售量分析
        Dim strWebRUL As String = "http://www.vendor-site.example/"
        ' Maps report IDs to pages under a fixed site root. IDs 0 and 6 give index.asp, 1 gives
        ' product.asp, and 2 to 5 give product_1 to product_4. Any other ID keeps the index.asp
        ' default, so 3 gives product_2.asp and 9 gives index.asp.
        Dim returnWebTemp As String = strWebRUL & "index.asp"
        If p_intReportID = 0 Then
            returnWebTemp = strWebRUL & "index.asp"
        ElseIf p_intReportID = 1 Then
            returnWebTemp = strWebRUL & "product.asp"
        ElseIf p_intReportID = 2 Then
            returnWebTemp = strWebRUL & "product_1.asp"
        ElseIf p_intReportID = 3 Then
            returnWebTemp = strWebRUL & "product_2.asp"
        ElseIf p_intReportID = 4 Then
            returnWebTemp = strWebRUL & "product_3.asp"
        ElseIf p_intReportID = 5 Then
            returnWebTemp = strWebRUL & "product_4.asp"
        ElseIf p_intReportID = 6 Then
            returnWebTemp = strWebRUL & "index.asp"
        End If

        Return returnWebTemp
ErrorHandler:
        Err.Clear()
    End Function


    Public Sub GetPaperSizeID()
        ' Stores the raw kind of the paper size named typaper in m_intConsumePaperRowKind. The
        ' value stays 0 when the option is off, no such paper exists or reading the printer
        ' settings raises.
        On Error GoTo ErrorHandler
        '消为单据的打印纸张
        m_intConsumePaperRowKind = 0

        ' Checks the option on main_ParamList, not on this instance.
        If main_ParamList.m_blnPrinterDefPagSize Then
            Dim intTemp As Integer = 0
            ' A new PageSettings starts from the default printer, so only that printer's paper
            ' list is searched.
            Dim objPageSetting As New Drawing.Printing.PageSettings

            For Each csr As Drawing.Printing.PaperSize In objPageSetting.PrinterSettings.PaperSizes
                ' The name match is exact and case-sensitive, and the first match wins.
                If csr.PaperName = "typaper" Then
                    intTemp = csr.RawKind
                    Exit For
                End If
            Next

            m_intConsumePaperRowKind = intTemp
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
