Imports TDepartPos.mdlPublic

''' <summary>
''' The tests sign in through the login dialog, choose the branch when asked, refuse a wrong
''' password and compare user rights.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartSignsInAndShowsTheMainWindow()
        Dim p_strStatus As String = ""
        Ui.Run(Sub()
                   ' Answers the login with the administrator and picks the first run tile, so
                   ' frmMain is shown already signed in.
                   Ui.OnDialog(Of frmLogin)(Sub(f)
                                                f.ComboUser.Text = "001 管理员"
                                                f.TextPswd.Text = "123"
                                                f.ButtonOK.PerformClick()
                                            End Sub)
                   Ui.OnDialog(Of frmRunNameSel)(Sub(f) Ui.Raise(f.PView.Controls(0), "OnDoubleClick"))
                   ' The shared Main is replaced and only hidden afterwards, so later tests use
                   ' this window.
                   Main = New frmMain
                   Main.Show()
                   p_strStatus = Main.LabelUser.Text & "|" & Main.LabelDepart.Text & "|" & Main.LabelRuns.Text
                   Assert.True(Main.MdiChildren.OfType(Of frmMainBk)().Any())
                   Main.Hide()
               End Sub)
        Assert.Equal("操作员: 管理员|营业部门: 中餐厅|班次: 午市", p_strStatus)
    End Sub

    <Fact>
    Public Sub StartOffersTheBranchChoiceWhenTheSettingAsks()
        Dim p_blnOffered As Boolean
        Dim p_strDepart As String = ""
        Ui.Run(Sub()
                   ' A fresh clsParamList means no department has been chosen yet.
                   main_ParamList = New clsParamList        ' a fresh start: no department chosen yet
                   Main = New frmMain
                   Assert.True(Main.InitSystem() AndAlso Main.LoginUser("001", "123"))
                   ' Switched on only after the sign-in and off again right after LoadUserDepart,
                   ' so other tests never see the branch choice.
                   main_ParamList.m_blnLoadCanSelChain = True
                   Ui.OnDialog(Of frmReSetCurrentChain)(Sub(f)
                                                            p_blnOffered = True
                                                            Ui.Pump(300)
                                                            For Each p_item As ListViewItem In f.ListView1.Items
                                                                ' Selects only the rows whose third column is 中餐厅.
                                                                p_item.Selected = (p_item.SubItems(2).Text = "中餐厅")
                                                            Next
                                                            f.ButtonX1.PerformClick()
                                                            If f.Visible Then f.Close()
                                                        End Sub)
                   Assert.True(Main.LoadUserDepart())
                   main_ParamList.m_blnLoadCanSelChain = False
                   p_strDepart = main_ParamList.m_SelDepartName.m_strSelDepartName & "|" & main_ParamList.m_SelDepartName.m_strSelRunsName
               End Sub)
        Assert.True(p_blnOffered)
        Assert.Equal("中餐厅|午市", p_strDepart)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Assert.False(SignIn("001", "999"))
    End Sub

    <Fact>
    Public Sub CashierLacksAnAdministratorRight()
        Assert.True(SignIn("002", "456"))
        Dim p_blnCashier As Boolean
        ' Rights are read on the UI thread right after each sign-in, so each value belongs to the
        ' user who was signed in at that point.
        Ui.Run(Sub() p_blnCashier = GetUserLimits("men_bar1157"))
        Assert.True(SignIn("001", "123"))
        Dim p_blnAdmin As Boolean
        Ui.Run(Sub() p_blnAdmin = GetUserLimits("men_bar1157"))
        Assert.False(p_blnCashier)
        Assert.True(p_blnAdmin)
    End Sub
End Class
