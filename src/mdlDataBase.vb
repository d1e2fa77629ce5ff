Imports System.Configuration
Imports System.Data.Common

'************************************************************
'* 数据库访问模块: 本地方式用 m_strConnectionString2 经 App.config 登记的数据提供程序连接 HotelGXIF,
'* 远程方式 (m_intDataSourceType=1) 经 ZennoLio 数据服务执行同样的语句
'************************************************************
Module mdlDataBase

    ''' <summary>
    ''' This is shared SQL text: each caller overwrites it just before calling GetDateSet or
    ''' RunCommSql.
    ''' </summary>
    Public sqlstr As String
    ''' <summary>
    ''' This is a shared result DataSet that callers replace with whatever GetDateSet returns,
    ''' including Nothing.
    ''' </summary>
    Public mds As New DataSet
    Public sds As New DataSet
    Public dmds As New DataSet
    Public Depmds As New DataSet
    Public main_user As DataSet                     '登录用户权限 (Modul_Name, Use_Flag)
    ''' <summary>
    ''' One connection is shared by every query. GetConnection reuses it while it is open and
    ''' replaces it otherwise.
    ''' </summary>
    Public objDBConn As DbConnection
    Public webGXIFService As ZennoLio.ZennoLioSoapClient
    Public webGXIFServiceB As ZennoLio.ZennoLioSoapClient

    Private m_objFactory As DbProviderFactory
    ''' <summary>
    ''' This stays empty until the first remote call; GetAuthID then fills it and keeps it for the
    ''' rest of the session.
    ''' </summary>
    Private m_strAuthID As String = ""

    '取得数据连接 (App.config connectionStrings 中 HotelGXIF 项的 providerName)
    Private Function GetConnection() As DbConnection
        If m_objFactory Is Nothing Then
            ' The factory is looked up only once, from providerName. Its connection string comes
            ' from main_ParamList, not from the config entry.
            m_objFactory = DbProviderFactories.GetFactory(ConfigurationManager.ConnectionStrings("HotelGXIF").ProviderName)
        End If
        If objDBConn Is Nothing OrElse objDBConn.State <> ConnectionState.Open Then
            ' A connection that exists but is not open is disposed before a new one is opened in
            ' its place.
            If Not objDBConn Is Nothing Then objDBConn.Dispose()
            objDBConn = m_objFactory.CreateConnection()
            objDBConn.ConnectionString = main_ParamList.m_strConnectionString2
            objDBConn.Open()
        End If
        Return objDBConn
    End Function

    '远程数据服务客户端
    Public Sub CreateWebService()
        ' Each client is created at most once, so calling this before every remote request costs
        ' nothing after the first time.
        If webGXIFService Is Nothing Then webGXIFService = WebCall(Function() New ZennoLio.ZennoLioSoapClient("ZennoLioSoap"))
        If webGXIFServiceB Is Nothing Then webGXIFServiceB = WebCall(Function() New ZennoLio.ZennoLioSoapClient("ZennoLioSoap"))
    End Sub

    Private Function GetAuthID() As String
        ' Only the first call goes to GXIFConnect. Later calls return the cached ID.
        If m_strAuthID = "" Then m_strAuthID = WebCall(Function() webGXIFService.GXIFConnect())
        Return m_strAuthID
    End Function

    '远程服务的创建与调用不经窗口线程的同步上下文 (否则 Mono 的服务客户端等不到应答)
    Private Function WebCall(Of T)(ByVal p_objCall As Func(Of T)) As T
        Dim objContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            ' The Finally block restores the saved context even when the call throws, so the
            ' window thread gets its context back.
            Return p_objCall()
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(objContext)
        End Try
    End Function

    Private Function CreateCommand(ByVal p_strSql As String, ByVal p_objParams() As Object) As DbCommand
        Dim objComm As DbCommand = GetConnection().CreateCommand()
        objComm.CommandText = p_strSql
        If Not p_objParams Is Nothing Then
            ' Parameters are named @p0, @p1, … by position, which matches the placeholders in
            ' callers' SQL. A Nothing value is sent as DBNull.Value.
            For intI As Integer = 0 To p_objParams.Length - 1
                Dim objParam As DbParameter = objComm.CreateParameter()
                objParam.ParameterName = "@p" & intI
                objParam.Value = If(p_objParams(intI), DBNull.Value)
                objComm.Parameters.Add(objParam)
            Next
        End If
        Return objComm
    End Function

    '参数值写入语句文本 (远程方式只能传送语句文本)
    Private Function InlineParams(ByVal p_strSql As String, ByVal p_objParams() As Object) As String
        If p_objParams Is Nothing Then Return p_strSql
        ' Placeholders are replaced from the highest index down, so "@p10" is replaced before
        ' "@p1" can overwrite its first three characters.
        For intI As Integer = p_objParams.Length - 1 To 0 Step -1
            Dim objVal As Object = p_objParams(intI)
            Dim strVal As String
            If objVal Is Nothing OrElse IsDBNull(objVal) Then
                strVal = "NULL"
            ElseIf TypeOf objVal Is Date Then
                strVal = "'" & CDate(objVal).ToString("yyyy-MM-dd HH:mm:ss") & "'"
            ElseIf IsNumeric(objVal) AndAlso Not TypeOf objVal Is String Then
                strVal = Convert.ToString(objVal, Globalization.CultureInfo.InvariantCulture)
            Else
                ' Single quotes are doubled: O'Brien becomes 'O''Brien'.
                strVal = "'" & Replace(CStr(objVal), "'", "''") & "'"
            End If
            p_strSql = Replace(p_strSql, "@p" & intI, strVal)
        Next
        Return p_strSql
    End Function

    '执行查询, 返回数据集; 出错返回 Nothing (p_blnShowErr 时提示)
    Public Function GetDateSet(ByVal p_strSql As String, ByVal p_blnShowErr As Boolean, ByVal p_bln2 As Boolean, ByVal ParamArray p_objParams() As Object) As DataSet
        Try
            If main_ParamList.m_intDataSourceType = 1 Then
                CreateWebService()
                ' In remote mode the service returns the DataSet itself; no local connection is
                ' opened.
                Return WebCall(Function() webGXIFService.GXIFGetDateFromWeb(GetAuthID(), InlineParams(p_strSql, p_objParams)))
            End If
            Dim objDS As New DataSet
            Using objComm As DbCommand = CreateCommand(p_strSql, p_objParams)
                Dim objAdapter As DbDataAdapter = m_objFactory.CreateDataAdapter()
                objAdapter.SelectCommand = objComm
                ' Fill uses the shared open connection. The Using block disposes only the command,
                ' not the connection.
                objAdapter.Fill(objDS)
            End Using
            Return objDS
        Catch ex As Exception
            If p_blnShowErr Then MsgBox(ex.Message, vbExclamation, "数据查询错误")
            ' Callers detect failure by checking the result for Nothing.
            Return Nothing
        End Try
    End Function

    '执行语句, 成功返回 True
    Public Function RunCommSql(ByVal p_strSql As String, ByVal p_blnShowErr As Boolean, ByVal p_bln2 As Boolean, ByVal p_bln3 As Boolean, ByVal ParamArray p_objParams() As Object) As Boolean
        Try
            If main_ParamList.m_intDataSourceType = 1 Then
                CreateWebService()
                ' The remote result is the service's own Boolean.
                Return WebCall(Function() webGXIFService.GXIFUpdateSqlToWeb(GetAuthID(), InlineParams(p_strSql, p_objParams)))
            End If
            Using objComm As DbCommand = CreateCommand(p_strSql, p_objParams)
                objComm.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            If p_blnShowErr Then MsgBox(ex.Message, vbExclamation, "数据更新错误")
            Return False
        End Try
    End Function

    '以下供 frmReportFlow 直接引用
    Public ReadOnly Property m_SelDepartName As clsParamList.DepartInform
        Get
            ' These members read main_ParamList on every call, so they follow its current values.
            Return main_ParamList.m_SelDepartName
        End Get
    End Property
    Public ReadOnly Property m_strSelChainNo As String
        Get
            Return main_ParamList.m_strSelChainNo
        End Get
    End Property
    Public ReadOnly Property m_blnUsedReportCalcFlag As Boolean
        Get
            Return main_ParamList.m_blnUsedReportCalcFlag
        End Get
    End Property
    Public ReadOnly Property m_strUserName As String
        Get
            Return main_ParamList.m_strUserName
        End Get
    End Property
    Public ReadOnly Property m_blnReportFindLongDay As Boolean
        Get
            Return main_ParamList.m_blnReportFindLongDay
        End Get
    End Property
    Public ReadOnly Property m_datReportServerDay As Date
        Get
            Return main_ParamList.m_datReportServerDay
        End Get
    End Property
    Public Function StringToLong(ByVal p_strTemp As String) As Long
        Return main_ParamList.StringToLong(p_strTemp)
    End Function
    Public Function StringToDouble(ByVal p_strTemp As String) As Double
        Return main_ParamList.StringToDouble(p_strTemp)
    End Function
    Public Function StringToDate(ByVal p_strTemp As String) As Date
        Return main_ParamList.StringToDate(p_strTemp)
    End Function

End Module
