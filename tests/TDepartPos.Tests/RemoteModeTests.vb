Imports System.Diagnostics
Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlPublic

''' <summary>Remote mode (intDataSourceType 1): the same statements reach the database through the GXIF service stand-in.</summary>
Public Class RemoteModeTests
    ''' <summary>
    ''' Signs in as the administrator in direct mode and adds table R01, so the bill opened through
    ''' the service below has a table to use.
    ''' </summary>
    <Fact>
    Public Sub SignsInOpensAndSettlesABillThroughTheService()
        Assert.True(SignIn())
        EnsureTable("R01")
        ' A random port from 40000 to 49999 is used. The same URL, ending in a slash, is given
        ' both to the service process and to the client.
        Dim p_strUrl = "http://127.0.0.1:" & New Random().Next(40000, 50000) & "/"
        ' The service runs under mono and receives the test's own configuration file and the URL
        ' as its two arguments.
        Dim p_service = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GXIFService.exe") & """ """ &
                                      AppDomain.CurrentDomain.SetupInformation.ConfigurationFile & """ " & p_strUrl) With {.UseShellExecute = False})
        Try
            ' A fixed three-second wait gives the service process time to start listening before
            ' the first call.
            Threading.Thread.Sleep(3000)
            Dim p_strBillNo As String = ""
            Dim p_blnSettled As Boolean
            Ui.Run(Sub()
                       ' From here on the data functions go through webGXIFService instead of the
                       ' direct connection. The Finally block always sets this back to 0.
                       main_ParamList.m_intDataSourceType = 1
                       ' The client is built with no synchronization context. The Windows Forms
                       ' context is then put back for the dialogs and forms that follow.
                       Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
                       webGXIFService = New ZennoLio.ZennoLioSoapClient("ZennoLioSoap", p_strUrl)
                       Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                       ' Logs in as a second user over the service. The shift dialog handler is
                       ' set before LoadUserDepart brings that dialog up.
                       Assert.True(Main.LoginUser("002", "456"))
                       Ui.OnDialog(Of frmRunNameSel)(Sub(f) Ui.Raise(f.PView.Controls(0), "OnDoubleClick"))
                       Assert.True(Main.LoadUserDepart())
                       Dim p_ds = GetDateSet("EXECUTE TCP_SaveBillMain 1,'R01','收银员','午市',2,'','','',0,'','',''", True, False)
                       p_strBillNo = p_ds.Tables(0).Rows(0)("RetCode").ToString()
                       SaveItemToBill(p_strBillNo, "0201", "宫保鸡丁", 38, 1, "")
                       ' Pays the full 38 in cash, matching the single item of 38 added above.
                       p_blnSettled = RunCommSql("EXECUTE TCP_SaveReckonAll '" & p_strBillNo & "','收银员',38,'',0,'',0,'',0,'',0,'',0,'',0,'',0,'','',38", True, False, False)
                   End Sub)
            Assert.True(p_blnSettled)
            ' A settled bill is expected to carry BillState 2, and its payment rows sum to the 38
            ' paid.
            Assert.Equal(2, CInt(Scalar("SELECT BillState FROM TCP_Bill_Inform WHERE Bill_No=@p0", p_strBillNo)))
            Assert.Equal(38D, CDec(Scalar("SELECT SUM(PayForVal) FROM TCP_Bill_PayFor WHERE Bill_No=@p0", p_strBillNo)))
        Finally
            ' Runs even when an assertion fails, so later tests go back to the direct connection
            ' and the service process is stopped.
            Ui.Run(Sub() main_ParamList.m_intDataSourceType = 0)
            p_service.Kill()
        End Try
    End Sub
End Class
