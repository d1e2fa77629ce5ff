''' <summary>
''' Maintains the named runs, each with a start and end time of day, for the currently selected
''' department in the TCP_Runs table. Loading fills ListView2 from the database, and selecting a row
''' copies its name, ListNo key and times into the edit controls, which the add and modify buttons
''' then read. ListView2 item Tags carry each row's ListNo, while TextBoxX1.Tag holds the key of the
''' row being edited, with "0" meaning none. Each successful insert, update or delete writes a usage
''' log entry and reloads the list through RefreshRunsList. Times are written with a fixed
''' 1900-01-01 date, so only the time of day is stored.
''' </summary>
Public Class frmRunsList
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Escape reuses the close button's handler, so both paths close the form the same way.
    ''' </summary>
    Private Sub frmRunsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If
    End Sub
    Private Sub frmRunsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call RefreshRunsList()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView2 for the selected department, ordered by start time and then name. Text is
    ''' RunName, SubItems 1 and 2 are start and end as HH:mm:ss, and Tag is ListNo as a string. Null
    ''' fields become a single space or "0", so every item keeps both subitems that
    ''' RefreshDepartItem reads.
    ''' </summary>
    Private Sub RefreshRunsList()
        On Error GoTo ErrorHanle
        Dim p_Record As Long
        Dim p_Time As Date = Nothing
        ' Remembers the selected position before clearing, so the same index can be reselected
        ' after reloading. When nothing was selected it stays 0, and the first row gets selected.
        Dim p_SelIndex As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            p_SelIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        sqlstr = "SELECT ListNo,RunName,RunStart,RunEnd FROM TCP_Runs " & "WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " Order By RunStart ASC,RunName ASC"

        mds = GetDateSet(sqlstr, True, False)
        Dim item As ListViewItem
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                p_Record = mds.Tables(0).Rows.Count
                If p_Record > 0 Then
                    ' Turns the row count into the last index for the inclusive For loop; for 3
                    ' rows, i runs 0 to 2.
                    p_Record = p_Record - 1
                    Dim i As Long = 0
                    For i = 0 To p_Record
                        item = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RunName")) Then
                            item.Text = Trim(mds.Tables(0).Rows(i).Item("RunName"))
                        Else
                            item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RunStart")) Then
                            p_Time = CDate(mds.Tables(0).Rows(i).Item("RunStart"))
                            item.SubItems.Add(p_Time.ToString("HH:mm:ss"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RunEnd")) Then
                            p_Time = CDate(mds.Tables(0).Rows(i).Item("RunEnd"))
                            item.SubItems.Add(p_Time.ToString("HH:mm:ss"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString())
                        Else
                            item.Tag = "0"
                        End If

                        ListView2.Items.Add(item)
                    Next
                End If
            End If
            ' Empties the shared dataset once its rows have been copied into list items.
            mds.Clear()
        End If
        ' The index is reselected only if it still exists. For example, deleting the last of three
        ' rows leaves index 2 out of range, and nothing is selected.
        If ListView2.Items.Count > p_SelIndex Then
            ListView2.Items(p_SelIndex).Selected = True
        End If
        item = Nothing
        Exit Sub
' Errors are discarded, so the list may be left partly filled.
ErrorHanle:
        item = Nothing
        Err.Clear()
    End Sub
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        On Error GoTo ErrorHandle
        If ListView2.Items.Count > 0 AndAlso ListView2.SelectedItems.Count > 0 Then
            ' Passes a 1-based position, which RefreshDepartItem converts back to a 0-based index.
            Call RefreshDepartItem(ListView2.SelectedItems(0).Index + 1)
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Resets the editor first: blank name, Tag "0" and time 00:00:01. An out-of-range position
    ''' such as 0 therefore leaves the "nothing selected" state that ButtonX2 refuses.
    ''' DateTimeInput1.Tag keeps the name as loaded, for the modify log.
    ''' </summary>
    Private Sub RefreshDepartItem(ByVal p_intRowIndex As Integer)
        On Error GoTo ErrorHandle
        TextBoxX1.Text = ""
        TextBoxX1.Tag = "0"
        DateTimeInput1.Tag = ""
        DateTimeInput1.Value = main_ParamList.StringToDate("00:00:01")
        DateTimeInput2.Value = DateTimeInput1.Value
        If p_intRowIndex > 0 And p_intRowIndex <= ListView2.Items.Count Then
            p_intRowIndex = p_intRowIndex - 1
            TextBoxX1.Text = Trim(ListView2.Items(p_intRowIndex).Text)
            TextBoxX1.Tag = Trim(ListView2.Items(p_intRowIndex).Tag)
            DateTimeInput1.Tag = Trim(ListView2.Items(p_intRowIndex).Text)
            ' Rebuilds a Date from the displayed time text; for example, "08:30:00" becomes
            ' "1900-01-01 08:30:00", matching how the times are written.
            DateTimeInput1.Value = main_ParamList.StringToDate("1900-01-01 " & ListView2.Items(p_intRowIndex).SubItems(1).Text)
            DateTimeInput2.Value = main_ParamList.StringToDate("1900-01-01 " & ListView2.Items(p_intRowIndex).SubItems(2).Text)
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Adds a run. It requires a non-empty trimmed name and refuses a name that already exists in
    ''' the same department before inserting.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHandle
        Dim p_strName As String = Trim(TextBoxX1.Text)
        Dim p_dateStart As Date = DateTimeInput1.Value
        Dim p_dateEnd As Date = DateTimeInput2.Value
        If p_strName.Length = 0 Then
            Call ShowTostMessage(Me, "请输入班次名称！", 1000, True)
            TextBoxX1.Focus()
            Exit Sub
        End If
        Dim p_Flag As Boolean = True
        ' Doubles single quotes for the SQL string literal; for example, a name typed as A'B is
        ' sent as A''B.
        sqlstr = "SELECT ListNo,RunName,RunStart,RunEnd FROM TCP_Runs WHERE RunName='" & Replace(p_strName, "'", "''") & "' " & "And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                    ' A duplicate is flagged only when the matching row has a non-null ListNo.
                    p_Flag = False
                End If
            End If
            mds.Clear()
        End If
        If p_Flag = False Then
            Call ShowTostMessage(Me, "已经存在 " & p_strName & " 营业班次！", 1500, True)
            Exit Sub
        End If
        sqlstr = "INSERT INTO TCP_Runs(DListNo,RunName,RunStart,RunEnd) Values(" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        ' Only the HH:mm:ss part of each picker is used, written behind the fixed 1900-01-01 date.
        sqlstr = sqlstr & ",'" & Replace(p_strName, "'", "''") & "','1900-01-01 " & p_dateStart.ToString("HH:mm:ss") & "','1900-01-01 " & p_dateEnd.ToString("HH:mm:ss") & "')"
        If RunCommSql(sqlstr, True, False, False) Then
            Call WriteUsedInform("添加营业班次:" & p_strName & "," & p_dateStart.ToString("HH:mm:ss") & "->" & p_dateEnd.ToString("HH:mm:ss"))
            Call RefreshRunsList()
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandle
        ' This Tag is the ListNo set on selection. Empty or "0" means no row is being edited.
        Dim p_intSts As String = Trim(TextBoxX1.Tag)
        If p_intSts = "" Then p_intSts = "0"
        If p_intSts = "0" Then
            Call ShowTostMessage(Me, "请先选择要修改的项目，然后编辑内容再修改！", 2500, True)
            Exit Sub
        End If
        Dim p_strName As String = Trim(TextBoxX1.Text)
        Dim p_dateStart As Date = DateTimeInput1.Value
        Dim p_dateEnd As Date = DateTimeInput2.Value
        Dim p_Flag As Boolean = True
        If p_strName.Length = 0 Then
            Call ShowTostMessage(Me, "请输入班次名称！", 1000, True)
            TextBoxX1.Focus()
            Exit Sub
        End If
        ' The ListNo<> condition excludes the edited row itself, so saving a run under its own
        ' name is not treated as a duplicate.
        sqlstr = "SELECT RunName FROM TCP_Runs WHERE RunName='" & Replace(p_strName, "'", "''") & "' " & "And DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And ListNo<>" & p_intSts
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RunName")) Then
                    p_Flag = False
                End If
            End If
            mds.Clear()
        End If
        If p_Flag = False Then
            Call ShowTostMessage(Me, "已经存在 " & p_strName & " 营业班次！", 1500, True)
            Exit Sub
        End If
        sqlstr = "UPDATE TCP_Runs SET RunName='" & Replace(p_strName, "'", "''") & "',RunStart='1900-01-01 " & p_dateStart.ToString("HH:mm:ss") & "',RunEnd='1900-01-01 " & p_dateEnd.ToString("HH:mm:ss") & "' Where ListNo=" & p_intSts
        If RunCommSql(sqlstr, True, False, False) Then
            ' The log pairs the name captured at selection time with the new name.
            Call WriteUsedInform("修改营业班次:" & Trim(DateTimeInput1.Tag) & "->" & p_strName)
            Call RefreshRunsList()
            Call ShowTostMessage(Me, "修改班次成功！", 1000, True)
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Deletion acts on the list's current selection and its Tag, not on the editor contents.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrorHandle
        If ListView2.Items.Count > 0 AndAlso ListView2.SelectedItems.Count > 0 Then
            If MsgBox("确实要删除选择的项目 " & Trim(ListView2.SelectedItems(0).Text) & " 的信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                sqlstr = "Delete From TCP_Runs Where ListNo= " & Trim(ListView2.SelectedItems(0).Tag)
                If RunCommSql(sqlstr, True, False, False) Then
                    ' The selected item is still readable here because the list is refreshed only
                    ' afterwards.
                    Call WriteUsedInform("删除营业班次:" & Trim(ListView2.SelectedItems(0).Text) & ".")
                    ' After reloading, the same index is reselected, so the row that moved into
                    ' that position is loaded into the editor.
                    Call RefreshRunsList()
                    Call ShowTostMessage(Me, "删除营业班次成功！", 1000, True)
                End If
            End If
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub
End Class
