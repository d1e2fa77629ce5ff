Imports TDepartPos.mdlPublic

Public Class StartTests
    <Fact>
    Public Sub SignsInWithDepartmentAndShift()
        Assert.True(SignIn("001", "123"))
        Assert.Equal("管理员", main_ParamList.m_strUserName)
        Assert.Equal("中餐厅", main_ParamList.m_SelDepartName.m_strSelDepartName)
        Assert.NotEqual("", main_ParamList.m_SelDepartName.m_strSelRunsName)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        Assert.False(SignIn("001", "999"))
    End Sub

    <Fact>
    Public Sub CashierLacksAnAdministratorRight()
        Assert.True(SignIn("002", "456"))
        Dim p_blnCashier As Boolean
        Ui.Run(Sub() p_blnCashier = GetUserLimits("men_bar1157"))
        Assert.True(SignIn("001", "123"))
        Dim p_blnAdmin As Boolean
        Ui.Run(Sub() p_blnAdmin = GetUserLimits("men_bar1157"))
        Assert.False(p_blnCashier)
        Assert.True(p_blnAdmin)
    End Sub
End Class
