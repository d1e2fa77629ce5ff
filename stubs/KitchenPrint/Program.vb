' Stand-in for the kitchen print service that runs beside the program. The program only queues
' kitchen tickets in TCP_Product_Print_List (PrintState 0, one row a dish and print point; 补打
' sets rows back to 0). Every second or two this service prints each print point's waiting
' tickets as one slip to the point's PrinterName (TCP_Product_List), or to the default printer when
' that printer is not installed, then sets PrintState 1 and PrintTime. It works on the database
' through the SQL Server stand-in. Usage: mono KitchenPrint.exe <path of TDepartPos.exe.config>
Imports System.Data
Imports System.Data.Common
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Xml

Module Program
    Private m_strConnection As String

    Sub Main(ByVal args() As String)
        Dim objConfig As New XmlDocument
        objConfig.Load(args(0))
        Dim strServer As String = objConfig.SelectSingleNode("//appSettings/add[@key='LocalServerIP']/@value").Value
        Dim strPswd As String = objConfig.SelectSingleNode("//appSettings/add[@key='SERVER_DBPSW']/@value").Value
        m_strConnection = "Server=" & strServer & ";database=HotelGXIF;uid=sa;pwd=" & strPswd
        Console.OutputEncoding = System.Text.Encoding.UTF8
        Console.WriteLine("kitchen print service stand-in waiting for tickets")
        Do
            Try
                PrintWaiting()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            Threading.Thread.Sleep(1500)
        Loop
    End Sub

    ''' <summary>Prints the waiting tickets, one slip a print point, and marks them printed.</summary>
    Private Sub PrintWaiting()
        Dim objTickets As DataTable = RunSql("SELECT a.ListNo,a.PListNo,a.TableNo,a.Bill_No,a.TradeTime,a.ItemName,a.ItemUnite,a.ItemCount,a.Remarks,b.ProductName,b.PrinterName" &
                                             " FROM TCP_Product_Print_List a JOIN TCP_Product_List b ON a.PListNo=b.ListNo WHERE a.PrintState=0 ORDER BY a.PListNo,a.ListNo").Tables(0)
        For Each objPoint In objTickets.Rows.Cast(Of DataRow)().GroupBy(Function(r) CInt(r("PListNo")))
            Dim objFirst As DataRow = objPoint.First()
            Dim lstLines As New List(Of String) From {CStr(objFirst("ProductName")) & " 出品单", ""}
            Dim strBill As String = Nothing
            For Each objRow As DataRow In objPoint
                If CStr(objRow("Bill_No")) <> strBill Then
                    strBill = CStr(objRow("Bill_No"))
                    lstLines.Add("台号: " & CStr(objRow("TableNo")) & "   单号: " & strBill)
                End If
                lstLines.Add(If(IsDBNull(objRow("TradeTime")), "", CDate(objRow("TradeTime")).ToString("HH:mm") & "  ") &
                             CStr(objRow("ItemName")) & "  " & CDec(objRow("ItemCount")).ToString("0.###") & CStr(objRow("ItemUnite")) & "  " & CStr(objRow("Remarks")))
            Next
            lstLines.Add("")
            lstLines.Add("打印时间: " & Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
            PrintSlip(CStr(objFirst("PrinterName")), lstLines)
            For Each objRow As DataRow In objPoint
                RunSql("UPDATE TCP_Product_Print_List SET PrintState=1,PrintTime=@p1 WHERE ListNo=@p0 AND PrintState=0", objRow("ListNo"), Date.Now)
            Next
            Console.WriteLine(Date.Now.ToString("HH:mm:ss") & " printed " & objPoint.Count() & " ticket(s) of " & CStr(objFirst("ProductName")))
        Next
    End Sub

    Private Sub PrintSlip(ByVal p_strPrinter As String, ByVal p_lstLines As List(Of String))
        Using objDoc As New PrintDocument, objFont As New Font(FontFamily.GenericMonospace, 10)
            objDoc.DocumentName = "kitchen slip"
            If PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(p_strPrinter) Then objDoc.PrinterSettings.PrinterName = p_strPrinter
            Dim intLine As Integer = 0
            AddHandler objDoc.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    Dim y As Single = e.MarginBounds.Top
                    While intLine < p_lstLines.Count AndAlso y + objFont.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                        e.Graphics.DrawString(p_lstLines(intLine), objFont, Brushes.Black, e.MarginBounds.Left, y)
                        y += objFont.GetHeight(e.Graphics)
                        intLine += 1
                    End While
                    e.HasMorePages = intLine < p_lstLines.Count
                End Sub
            objDoc.Print()
        End Using
    End Sub

    ''' <summary>Runs one statement with its values as parameters @p0.. on the SQL Server stand-in.</summary>
    Private Function RunSql(ByVal p_strSql As String, ByVal ParamArray p_objParams() As Object) As DataSet
        Dim objFactory As DbProviderFactory = SqlServerStandIn.StandInProviderFactory.Instance
        Using objConn As DbConnection = objFactory.CreateConnection()
            objConn.ConnectionString = m_strConnection
            objConn.Open()
            Dim objComm As DbCommand = objConn.CreateCommand()
            objComm.CommandText = p_strSql
            For intI As Integer = 0 To p_objParams.Length - 1
                Dim objParam As DbParameter = objComm.CreateParameter()
                objParam.ParameterName = "@p" & intI
                objParam.Value = p_objParams(intI)
                objComm.Parameters.Add(objParam)
            Next
            Dim objDS As New DataSet
            Dim objAdapter As DbDataAdapter = objFactory.CreateDataAdapter()
            objAdapter.SelectCommand = objComm
            objAdapter.Fill(objDS)
            Return objDS
        End Using
    End Function
End Module
