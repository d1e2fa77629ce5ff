' Stand-in for the SQL Server ADO.NET provider that the program's mdlDataBase opens through
' DbProviderFactories (invariant name SqlServerStandIn in App.config). Every statement is handed
' to the MariaDB stand-in through MySqlConnector after Rewriter has turned the SQL Server forms of
' the program's SQL into MariaDB's. Errors come back as MySqlConnector's exceptions, carrying the
' MariaDB message.
Imports MySqlConnector

Public NotInheritable Class StandInProviderFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New StandInProviderFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New StandInConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New StandInCommand
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New StandInDataAdapter
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        Return New MySqlParameter
    End Function
End Class

Public NotInheritable Class StandInConnection
    Inherits DbConnection

    Friend ReadOnly Inner As New MySqlConnection
    Private m_strGiven As String = ""

    ' The SQL Server form (Server=..;database=..;uid=..;pwd=..) is mapped onto MySqlConnector's,
    ' with the settings the program's data needs.
    Public Overrides Property ConnectionString As String
        Get
            Return m_strGiven
        End Get
        Set(value As String)
            Dim objGiven As New DbConnectionStringBuilder With {.ConnectionString = value}
            Dim objMy As New MySqlConnectionStringBuilder
            For Each strKey As String In objGiven.Keys
                Select Case strKey.ToLowerInvariant()
                    Case "server", "data source", "address", "addr" : objMy.Server = CStr(objGiven(strKey))
                    Case "database", "initial catalog" : objMy.Database = CStr(objGiven(strKey))
                    Case "uid", "user id", "user" : objMy.UserID = CStr(objGiven(strKey))
                    Case "pwd", "password" : objMy.Password = CStr(objGiven(strKey))
                End Select
            Next
            ' a second private server (another work copy) may listen on the port SQLSTANDIN_PORT names
            If Environment.GetEnvironmentVariable("SQLSTANDIN_PORT") <> "" Then objMy.Port = CUInt(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT"))
            objMy.CharacterSet = "utf8mb4"
            objMy.TreatTinyAsBoolean = False            ' flags are plain integers, read with > 0
            objMy.AllowUserVariables = True
            objMy.ConvertZeroDateTime = True
            objMy.NoBackslashEscapes = True             ' the server runs with NO_BACKSLASH_ESCAPES
            objMy.GuidFormat = MySqlGuidFormat.None     ' a CHAR(36) column stays a string
            objMy.SslMode = MySqlSslMode.None           ' the local server has no TLS
            objMy.ConnectionTimeout = 15                ' the SQL Server client's defaults
            objMy.DefaultCommandTimeout = 30
            Inner.ConnectionString = objMy.ConnectionString
            m_strGiven = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(databaseName As String)
        Inner.ChangeDatabase(databaseName)
    End Sub

    Public Overrides Sub Close()
        Inner.Close()
    End Sub

    Public Overrides Sub Open()
        Inner.Open()
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return Inner.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New StandInCommand With {.Connection = Me}
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public NotInheritable Class StandInCommand
    Inherits DbCommand

    Private ReadOnly m_cmd As New MySqlCommand
    Private m_conn As StandInConnection
    Private m_strText As String = ""

    ' Parameter counts of the procedures, looked up once per database and procedure.
    Private Shared ReadOnly s_procParams As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

    Public Overrides Property CommandText As String
        Get
            Return m_strText
        End Get
        Set(value As String)
            m_strText = If(value, "")
        End Set
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return m_cmd.CommandTimeout
        End Get
        Set(value As Integer)
            m_cmd.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return m_cmd.CommandType
        End Get
        Set(value As CommandType)
            m_cmd.CommandType = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return m_cmd.UpdatedRowSource
        End Get
        Set(value As UpdateRowSource)
            m_cmd.UpdatedRowSource = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return m_conn
        End Get
        Set(value As DbConnection)
            m_conn = CType(value, StandInConnection)
            m_cmd.Connection = If(m_conn Is Nothing, Nothing, m_conn.Inner)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return m_cmd.Parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return m_cmd.Transaction
        End Get
        Set(value As DbTransaction)
            m_cmd.Transaction = CType(value, MySqlTransaction)
        End Set
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return m_cmd.CreateParameter()
    End Function

    Public Overrides Sub Cancel()
        m_cmd.Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Public Overrides Function ExecuteNonQuery() As Integer
        Dim strSql As String = Resolve()
        If strSql Is Nothing Then Return 0
        m_cmd.CommandText = strSql
        Return m_cmd.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Dim strSql As String = Resolve()
        If strSql Is Nothing Then Return Nothing
        m_cmd.CommandText = strSql
        Return m_cmd.ExecuteScalar()
    End Function

    ' An IF whose condition picks no branch runs a statement that returns no result set.
    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        m_cmd.CommandText = If(Resolve(), "DO 0")
        Return m_cmd.ExecuteReader(behavior)
    End Function

    ' The MariaDB text of the command. An ad-hoc IF [NOT] EXISTS(..) stmt [ELSE stmt] is decided
    ' here: its condition runs first and the chosen statement is returned (Nothing when there
    ' is none).
    Private Function Resolve() As String
        If m_cmd.CommandType <> CommandType.Text Then Return m_strText
        Dim strSql As String = m_strText
        Dim strCond As String = Nothing, strThen As String = Nothing, strElse As String = Nothing
        While Rewriter.SplitIf(strSql, strCond, strThen, strElse)
            m_cmd.CommandText = Rewriter.Rewrite(strCond, AddressOf ProcParamCount)
            strSql = If(Convert.ToInt64(m_cmd.ExecuteScalar()) <> 0, strThen, strElse)
            If strSql Is Nothing Then Return Nothing
        End While
        Return Rewriter.Rewrite(strSql, AddressOf ProcParamCount)
    End Function

    ' How many parameters the procedure has in the connection's database (0 when there is no
    ' such procedure; MariaDB then reports it missing).
    Private Function ProcParamCount(p_strName As String) As Integer
        Dim strKey As String = m_conn.Database & "." & p_strName
        SyncLock s_procParams
            If s_procParams.ContainsKey(strKey) Then Return s_procParams(strKey)
        End SyncLock
        Dim intCount As Integer
        Using objCmd As New MySqlCommand("SELECT COUNT(*) FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA=DATABASE() AND SPECIFIC_NAME=@name AND ROUTINE_TYPE='PROCEDURE'", m_conn.Inner, m_cmd.Transaction)
            objCmd.Parameters.AddWithValue("@name", p_strName)
            intCount = Convert.ToInt32(objCmd.ExecuteScalar())
        End Using
        SyncLock s_procParams
            s_procParams(strKey) = intCount
        End SyncLock
        Return intCount
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then m_cmd.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

' Fills from the stand-in's command; DbDataAdapter does all the work.
Public NotInheritable Class StandInDataAdapter
    Inherits DbDataAdapter
End Class
