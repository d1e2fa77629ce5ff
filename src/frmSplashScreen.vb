'************************************************************
'* 启动画面
'************************************************************
Public NotInheritable Class frmSplashScreen

    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label shows the application's assembly version after the word 版本.
        LabelVersion.Text = "版本 " & My.Application.Info.Version.ToString()
    End Sub

End Class
