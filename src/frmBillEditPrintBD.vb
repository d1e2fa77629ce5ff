' Lets the user request a reprint of a bill's print-list entries for the currently selected
' department by resetting their print state. Button1, Button2 and Button3 each run the same joined
' UPDATE and differ only in the AllPrint filter: 1, 0, or none. On success each logs the action,
' sets m_blnUpdateFlag and closes the form. Escape closes the form with no update.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmBillEditPrintBD
    ''' <summary>
    ''' Reset on load and set True only after a successful update, so it records whether this
    ''' showing changed anything.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean = False
    ''' <summary>
    ''' The bill number filters the UPDATE, and all three values go into the log text.
    ''' </summary>
    Public m_strBillNo, m_strTableNo, m_strTableName As String

    Private Sub Button0_Click(sender As Object, e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub frmBillEditPrintBD_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo ErrHandler
        If e.KeyCode = Keys.Escape Then
            Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 acts only while Button1 is enabled.
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub frmBillEditPrintBD_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error GoTo ErrHandler
        sqlstr = "UPDATE Table_A SET Table_A.PrintState = 0,Table_A.Remarks='补打,' + Table_A.Remarks"
        sqlstr &= " FROM TCP_Product_Print_List AS Table_A INNER JOIN TCP_Product_List AS Table_B ON Table_A.PListNo = Table_B.ListNo"
        ' Quotes in the bill number are doubled, so O'1 becomes 'O''1'. The department list number
        ' is concatenated unquoted. AllPrint=1 limits the update to rows whose product is flagged
        ' for whole-bill printing.
        sqlstr &= " WHERE Table_A.bill_no = '" & Replace(m_strBillNo, "'", "''") & "' And Table_B.DListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo & " And Table_B.AllPrint=1"
        ' If the update fails, the form stays open and the flag stays False.
        If RunCommSql(sqlstr, True, True, False) = True Then
            WriteUsedInform("台号：" & m_strTableNo + "|" + m_strTableName + "，单号：" & m_strBillNo & "，提交补打整单出品")
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo ErrHandler
        sqlstr = "UPDATE Table_A SET Table_A.PrintState = 0,Table_A.Remarks='补打,' + Table_A.Remarks"
        sqlstr &= " FROM TCP_Product_Print_List AS Table_A INNER JOIN TCP_Product_List AS Table_B ON Table_A.PListNo = Table_B.ListNo"
        ' AllPrint=0 selects only the rows for split printing.
        sqlstr &= " WHERE Table_A.bill_no = '" & Replace(m_strBillNo, "'", "''") & "' And Table_B.DListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo & " And Table_B.AllPrint=0"
        If RunCommSql(sqlstr, True, True, False) = True Then
            WriteUsedInform("台号：" & m_strTableNo + "|" + m_strTableName + "，单号：" & m_strBillNo & "，提交补打分单出品")
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error GoTo ErrHandler
        sqlstr = "UPDATE Table_A SET Table_A.PrintState = 0,Table_A.Remarks='补打,' + Table_A.Remarks"
        sqlstr &= " FROM TCP_Product_Print_List AS Table_A INNER JOIN TCP_Product_List AS Table_B ON Table_A.PListNo = Table_B.ListNo"
        ' With no AllPrint condition, this covers every row of the bill in the department.
        sqlstr &= " WHERE Table_A.bill_no = '" & Replace(m_strBillNo, "'", "''") & "' And Table_B.DListNo=" & main_ParamList.m_SelDepartName.m_strSelDepartListNo
        If RunCommSql(sqlstr, True, True, False) = True Then
            WriteUsedInform("台号：" & m_strTableNo + "|" + m_strTableName + "，单号：" & m_strBillNo & "，提交补打所有出品")
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub
End Class
