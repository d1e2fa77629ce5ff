' Lets the user either merge one table's open bill with another's (operation type 1) or move a
' bill from one table to another (any other type), all within the currently selected department.
' The caller must set both table numbers and the operation type before the form loads, because the
' Load handler reads them. Load fills the labels with the table names and the newest open bill
' number for each table, and stores those bill numbers in private fields. The confirm button
' checks the inputs, runs the database procedure with those fields, writes a usage log and may
' print a bill, then sets the update flag and closes.
Imports TDepartPos.mdlPublic
Imports TDepartPos.mdlDataBase
Public Class frmTableToTableDo
    ''' <summary>
    ''' Starts False on load and becomes True only after the procedure succeeds, so the caller can
    ''' read it after closing to decide whether to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelTableNo1 As String
    Public m_strSelTableNo2 As String
    Public m_intSelDoType As Integer '操作类型，1=并台；其他=换台

    ''' <summary>
    ''' Newest open bill on the first table, or empty if none was found; filled by GetItemInform and
    ''' sent to the procedure on confirm.
    ''' </summary>
    Private m_strBillNo1 As String
    Private m_strBillNo2 As String

    Private Sub frmTableToTableDo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L0

        GetItemInform()
        m_blnUpdateFlag = False

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F1 and Escape act as the two buttons, but only while that button is enabled, so a key press
    ''' cannot submit again while a submit is running.
    ''' </summary>
    Private Sub frmTableToTableDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Button2_Click(sender, e)
        End If
    End Sub
    Private Sub GetItemInform()
        On Error GoTo L0

        Dim LngI As Integer
        Dim strTableNo As String

        If m_intSelDoType = 1 Then
            LabelD0.Text = "并台"
            Label6.Visible = True
            LabelT2.Visible = True
        Else
            LabelD0.Text = "换台"
            Label6.Visible = False
            LabelT2.Visible = False
        End If
        LabelD1.Text = m_strSelTableNo1
        LabelD2.Text = m_strSelTableNo2
        LabelD3.Text = ""
        LabelD4.Text = ""
        LabelT1.Text = ""
        LabelT2.Text = ""
        m_strBillNo1 = ""
        m_strBillNo2 = ""

        '获取单位的台号的包厢信息
        sqlstr = "SELECT a.TableNo,a.TableName FROM TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And b.DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + " And a.TableNo='" + SqlText(m_strSelTableNo1) + "'"
        sqlstr = sqlstr + " UNION SELECT a.TableNo,a.TableName FROM TCP_Table_Inform a,TCP_Table_Type b WHERE a.TypeListNo=b.ListNo And b.DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + " And a.TableNo='" + SqlText(m_strSelTableNo2) + "'"
        ' mds is a shared dataset from the public modules, so each query clears it first and
        ' clears it again after reading.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For LngI = 0 To (mds.Tables(0).Rows.Count - 1)
                        If IsDBNull(mds.Tables(0).Rows(LngI).Item("TableNo")) = False Then
                            strTableNo = Trim(CStr(mds.Tables(0).Rows(LngI).Item("TableNo")))
                        Else
                            strTableNo = ""
                        End If
                        ' Each row is matched against the first table number; any row that does
                        ' not match is taken as the second table's, including a row with a null
                        ' TableNo.
                        If strTableNo = m_strSelTableNo1 Then
                            If IsDBNull(mds.Tables(0).Rows(LngI).Item("TableName")) = False Then
                                LabelD3.Text = Trim(CStr(mds.Tables(0).Rows(LngI).Item("TableName")))
                            End If
                        Else
                            If IsDBNull(mds.Tables(0).Rows(LngI).Item("TableName")) = False Then
                                LabelD4.Text = Trim(CStr(mds.Tables(0).Rows(LngI).Item("TableName")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        '获取未结账的最大单号
        sqlstr = "SELECT Bill_No FROM TCP_Bill_Inform Where DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + " And TableNo='" + SqlText(m_strSelTableNo1) + "' And BillState=1 Order By Bill_No DESC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                        m_strBillNo1 = Trim(CStr(mds.Tables(0).Rows(0).Item("Bill_No")))
                    End If
                End If
            End If
            mds.Clear()
        End If

        sqlstr = "SELECT Bill_No FROM TCP_Bill_Inform Where DListNo=" + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + " And TableNo='" + SqlText(m_strSelTableNo2) + "' And BillState=1 Order By Bill_No DESC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                        m_strBillNo2 = Trim(CStr(mds.Tables(0).Rows(0).Item("Bill_No")))
                    End If
                End If
            End If
            mds.Clear()
        End If

        LabelT1.Text = m_strBillNo1
        LabelT2.Text = m_strBillNo2

        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Turning the button off first stops a double click or F1 from running the procedure twice;
    ''' each exit path before a successful close turns it back on.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0

        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        If m_strSelTableNo1 = m_strSelTableNo2 Then
            ShowTostMessage(Me, "操作台号不能一样！", 1000, True)
            Button1.Enabled = True
            Exit Sub
        ElseIf m_strBillNo1 = m_strBillNo2 Then
            ShowTostMessage(Me, "操作单号不能一样！", 1000, True)
            Button1.Enabled = True
            Exit Sub
        End If

        ' The department list number is added without quotes, while the table numbers, bill
        ' numbers and user name are quoted and escaped. The operation type comes last.
        sqlstr = "EXECUTE TCP_TableToTableDo " + Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) + ",'" + SqlText(Trim(m_strSelTableNo1)) + "','"
        sqlstr = sqlstr + SqlText(Trim(m_strSelTableNo2)) + "','" + SqlText(Trim(m_strBillNo1)) + "','" + SqlText(Trim(m_strBillNo2)) + "','" + SqlText(Trim(main_ParamList.m_strUserName)) + "'," + Trim(CStr(m_intSelDoType))
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log type depends only on the length of the second bill number. For example, if
            ' the target table has no open bill, the field is empty (length 0), so the
            ' change-table branch runs. That branch may also print.
            If m_strBillNo2.Length > 10 Then
                WriteUsedInform("并台:" + Trim(LabelD0.Text) + "," + m_strSelTableNo1 + "->" + m_strSelTableNo2 + ",单号" + m_strBillNo1 + "->" + m_strBillNo2)
            Else
                If main_ParamList.m_SelDepartName.m_blnUsedPrintFlag = True Then
                    '打印结账单
                    sqlstr = "EXECUTE TCP_PrintAllBillComm '" + SqlText(Trim(m_strBillNo1)) + "',0,'" + SqlText(Trim(main_ParamList.m_strUserName)) + "','换台：" + SqlText(m_strSelTableNo1) + "|" + SqlText(Me.LabelD3.Text) + " -> " + SqlText(m_strSelTableNo2) + "|" + SqlText(Me.LabelD4.Text) + "'"
                    RunCommSql(sqlstr, True, False, False)
                End If
                WriteUsedInform("换台:" + Trim(LabelD0.Text) + "," + m_strSelTableNo1 + "->" + m_strSelTableNo2 + ",单号" + m_strBillNo1)
            End If

            m_blnUpdateFlag = True
            Me.Close()
        Else
            ShowTostMessage(Me, "提交换并台失败！", 2000, True)
            Button1.Enabled = True
            Exit Sub
        End If

        Exit Sub
' Any runtime error lands here, leaving the form open with the button enabled again so the user
' can retry.
L0:
        Button1.Enabled = True
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Doubles single quotes so values stay inside their SQL string literals, e.g. O'Brien becomes
    ''' O''Brien; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function
End Class
