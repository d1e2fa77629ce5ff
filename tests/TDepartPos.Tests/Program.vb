Imports TDepartPos.mdlDataBase

''' <summary>Signs in the way the program starts (frmMain's start-up steps) and reads the database.</summary>
Public Module Program
    Public Main As frmMain

    ''' <summary>Start-up, login as the given user and department/shift choice (the first shift).</summary>
    Public Function SignIn(Optional ByVal p_strUserNo As String = "001", Optional ByVal p_strPswd As String = "123") As Boolean
        Dim p_ok As Boolean
        Ui.Run(Sub()
                   Main = New frmMain
                   Ui.OnDialog(Of frmRunNameSel)(Sub(f) Ui.Raise(f.PView.Controls(0), "OnDoubleClick"))
                   p_ok = Main.InitSystem() AndAlso Main.LoginUser(p_strUserNo, p_strPswd) AndAlso Main.LoadUserDepart()
               End Sub)
        Return p_ok
    End Function

    ''' <summary>Runs a statement of the test's own data preparation; it must succeed.</summary>
    Public Sub Exec(ByVal p_strSql As String, ParamArray p_objParams() As Object)
        Dim p_blnOk As Boolean
        Ui.Run(Sub() p_blnOk = RunCommSql(p_strSql, False, False, False, p_objParams))
        Assert.True(p_blnOk, p_strSql)
    End Sub

    ''' <summary>A hall table of the calling test's own (type 1, department 1), added once.</summary>
    Public Sub EnsureTable(ByVal p_strTableNo As String)
        Exec("INSERT INTO TCP_Table_Inform (TypeListNo, TableNo, TableName, TableState, Remarks, ManCount) SELECT 1,@p0,@p0,0,'',4 FROM DUAL " &
             "WHERE NOT EXISTS (SELECT 1 FROM TCP_Table_Inform WHERE TableNo=@p0)", p_strTableNo)
    End Sub

    Public Function Query(ByVal p_strSql As String, ParamArray p_objParams() As Object) As DataTable
        Dim p_ds As DataSet = Nothing
        Ui.Run(Sub() p_ds = GetDateSet(p_strSql, False, False, p_objParams))
        Return p_ds.Tables(0)
    End Function

    Public Function Scalar(ByVal p_strSql As String, ParamArray p_objParams() As Object) As Object
        Dim p_table = Query(p_strSql, p_objParams)
        Return If(p_table.Rows.Count = 0, Nothing, p_table.Rows(0)(0))
    End Function
End Module
