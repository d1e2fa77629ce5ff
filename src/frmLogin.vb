Imports TDepartPos.mdlDataBase

'************************************************************
'* 系统登录: 操作员 (编号或姓名) 与密码
'************************************************************
Public Class frmLogin

    ''' <summary>
    ''' Must be set before the dialog is shown; ButtonOK_Click checks the password through its
    ''' LoginUser.
    ''' </summary>
    Public m_frmMain As frmMain

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p_ds As DataSet = GetDateSet("SELECT NoShowUser FROM Chain_Infor WHERE Chain_No=@p0", True, False, main_ParamList.m_strCurrentChainNo)
        main_ParamList.m_blnLoginCanSelUserFlag = True
        If Not p_ds Is Nothing AndAlso p_ds.Tables(0).Rows.Count > 0 Then
            ' Any NoShowUser above 0, such as 1, hides the user list. NULL or empty reads as 0 and
            ' keeps the list shown, as does a missing chain row.
            main_ParamList.m_blnLoginCanSelUserFlag = Not (Val(p_ds.Tables(0).Rows(0)("NoShowUser") & "") > 0)
        End If
        If main_ParamList.m_blnLoginCanSelUserFlag Then
            p_ds = GetDateSet("SELECT Use_No,Use_Name FROM User_QuanXian ORDER BY Use_No", True, False)
            If Not p_ds Is Nothing Then
                For Each p_row As DataRow In p_ds.Tables(0).Rows
                    ComboUser.Items.Add(Trim(p_row("Use_No")) & " " & Trim(p_row("Use_Name")))
                Next
            End If
        End If
        ' Prefilled with the number of the last user who logged in.
        ComboUser.Text = main_ParamList.m_strUserDefUserName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Only the part before the first space is the user number, so a list entry such as "1001
        ' admin" and a typed "1001" both give "1001".
        Dim p_strUserNo As String = Trim(ComboUser.Text).Split(" "c)(0)
        If m_frmMain.LoginUser(p_strUserNo, TextPswd.Text) Then
            ' The number, not the full list text, is kept as the next default.
            main_ParamList.m_strUserDefUserName = p_strUserNo
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("操作员或密码错误，请重新输入！", vbExclamation, "系统登录")
            TextPswd.Text = ""
            TextPswd.Focus()
        End If
    End Sub

End Class
