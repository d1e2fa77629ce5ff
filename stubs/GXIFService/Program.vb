' Stand-in for the GXIF data web service (SOAP, namespace http://ChainGXIF.org/) that the program's
' remote mode (intDataSourceType=1) calls through ZennoLio.ZennoLioSoapClient. It answers the
' operations the program calls: GXIFConnect (an auth id), GXIFGetDateFromWeb (a DataSet) and
' GXIFUpdateSqlToWeb (True when the statement ran), running the statements on the SQL Server
' stand-in. Usage: mono GXIFService.exe <path of TDepartPos.exe.config> [url]
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

''' <summary>
''' Main reads the server address and password from the config's appSettings, then serves one HTTP
''' request at a time in an endless loop. Answer takes the first element of the SOAP Body as the
''' operation, and its child elements p_strAuthID and p_strSql as the arguments. Every operation
''' except GXIFConnect needs an id that GXIFConnect has handed out since this process started,
''' because the ids are kept only in memory. Any exception becomes a SOAP Fault with status 500, but
''' a failed update statement only answers false.
''' </summary>
Module Program
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const ServiceNs As String = "http://ChainGXIF.org/"
    Private ReadOnly m_objAuthIDs As New HashSet(Of String)
    Private m_strConnection As String

    Sub Main(ByVal args() As String)
        Dim objConfig As New XmlDocument
        objConfig.Load(args(0))
        Dim strServer As String = objConfig.SelectSingleNode("//appSettings/add[@key='LocalServerIP']/@value").Value
        Dim strPswd As String = objConfig.SelectSingleNode("//appSettings/add[@key='SERVER_DBPSW']/@value").Value
        m_strConnection = "Server=" & strServer & ";database=HotelGXIF;uid=sa;pwd=" & strPswd
        Dim objListener As New HttpListener
        objListener.Prefixes.Add(If(args.Length > 1, args(1), "http://127.0.0.1:59881/"))
        objListener.Start()
        Console.WriteLine("GXIF service stand-in listening")
        Do
            Dim objContext As HttpListenerContext = objListener.GetContext()
            Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " request")
            Try
                Answer(objContext)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal p_objContext As HttpListenerContext)
        Dim objRequest As New XmlDocument
        objRequest.Load(p_objContext.Request.InputStream)
        Dim objNs As New XmlNamespaceManager(objRequest.NameTable)
        objNs.AddNamespace("s", SoapNs)
        Dim objCall As XmlElement = CType(objRequest.SelectSingleNode("/s:Envelope/s:Body/*", objNs), XmlElement)
        Dim strAuthID As String = ChildText(objCall, "p_strAuthID")
        Dim strSql As String = ChildText(objCall, "p_strSql")
        Dim objOut As New StringBuilder
        Dim intStatus As Integer = 200
        Using objWriter As XmlWriter = XmlWriter.Create(objOut, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            objWriter.WriteStartElement("s", "Envelope", SoapNs)
            objWriter.WriteStartElement("s", "Body", SoapNs)
            Try
                If objCall.LocalName <> "GXIFConnect" AndAlso Not m_objAuthIDs.Contains(strAuthID) Then
                    Throw New InvalidOperationException("未连接的访问")
                End If
                objWriter.WriteStartElement(objCall.LocalName & "Response", ServiceNs)
                objWriter.WriteStartElement(objCall.LocalName & "Result", ServiceNs)
                Select Case objCall.LocalName
                    Case "GXIFConnect"
                        Dim strNew As String = Guid.NewGuid().ToString("N")
                        m_objAuthIDs.Add(strNew)
                        objWriter.WriteString(strNew)
                    Case "GXIFGetDateFromWeb"
                        Dim objDS As DataSet = RunSql(strSql, True)
                        objDS.WriteXmlSchema(objWriter)
                        objDS.WriteXml(objWriter, XmlWriteMode.DiffGram)
                    Case "GXIFUpdateSqlToWeb"
                        Dim blnOk As Boolean = True
                        Try
                            RunSql(strSql, False)
                        Catch ex As Exception
                            blnOk = False
                        End Try
                        objWriter.WriteString(If(blnOk, "true", "false"))
                    Case Else
                        Throw New NotSupportedException(objCall.LocalName)
                End Select
                objWriter.WriteEndElement()
                objWriter.WriteEndElement()
            Catch ex As Exception
                intStatus = 500
                objWriter.WriteStartElement("s", "Fault", SoapNs)
                objWriter.WriteElementString("faultcode", "s:Server")
                objWriter.WriteElementString("faultstring", ex.Message)
                objWriter.WriteEndElement()
            End Try
            objWriter.WriteEndElement()
            objWriter.WriteEndElement()
        End Using
        Dim bytOut As Byte() = Encoding.UTF8.GetBytes(objOut.ToString())
        p_objContext.Response.StatusCode = intStatus
        p_objContext.Response.ContentType = "text/xml; charset=utf-8"
        p_objContext.Response.ContentLength64 = bytOut.Length
        p_objContext.Response.OutputStream.Write(bytOut, 0, bytOut.Length)
        p_objContext.Response.Close()
        Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & objCall.LocalName & " " & intStatus)
    End Sub

    Private Function ChildText(ByVal p_objParent As XmlElement, ByVal p_strName As String) As String
        For Each objNode As XmlNode In p_objParent.ChildNodes
            If objNode.LocalName = p_strName Then Return objNode.InnerText
        Next
        Return ""
    End Function

    ' Runs one statement on the SQL Server stand-in; a read returns its DataSet.
    Private Function RunSql(ByVal p_strSql As String, ByVal p_blnRead As Boolean) As DataSet
        Dim objFactory As DbProviderFactory = SqlServerStandIn.StandInProviderFactory.Instance
        Using objConn As DbConnection = objFactory.CreateConnection()
            objConn.ConnectionString = m_strConnection
            objConn.Open()
            Dim objComm As DbCommand = objConn.CreateCommand()
            objComm.CommandText = p_strSql
            Dim objDS As New DataSet("NewDataSet")
            If p_blnRead Then
                Dim objAdapter As DbDataAdapter = objFactory.CreateDataAdapter()
                objAdapter.SelectCommand = objComm
                objAdapter.Fill(objDS)
            Else
                objComm.ExecuteNonQuery()
            End If
            Return objDS
        End Using
    End Function
End Module
