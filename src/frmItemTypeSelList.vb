''' <summary>
''' Shows the item types of the department held in main_ParamList, narrowed by the text box, and
''' lets the user pick from them in one of two modes. When m_intDoWithType is 0, the list shows
''' checkboxes and confirming links every checked type to product m_strPListNo in TCP_Product_Type.
''' Any other value lets the user pick one row, whose key and name are returned through the public
''' fields. The caller sets m_strPListNo and m_intDoWithType before the form loads, then reads
''' m_blnUpdateFlag and the selection fields after it closes. Every handler clears its errors
''' silently, so a failed query or insert just leaves the form as it is.
''' </summary>
Public Class frmItemTypeSelList

    ''' <summary>
    ''' Becomes True only when links are written or a row is chosen, and Load resets it to False, so
    ''' after closing it tells the caller whether anything happened.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Product ListNo, placed directly into the insert SQL; Load turns a blank value into "0",
    ''' which the confirm step rejects.
    ''' </summary>
    Public m_strPListNo As String
    Public m_intDoWithType As Integer = 0
    ''' <summary>
    ''' Return values for single-select mode; Load resets them to "0" and "", so a cancelled form
    ''' hands back these defaults.
    ''' </summary>
    Public m_strSelTypeListNo As String
    Public m_strSelTypeName As String

    Private Sub frmItemTypeSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '*****************************************************************************
        '功能：键盘事件
        '参数：sender--------事件发送者
        '      e-------------键盘事件参数
        '返回：无
        '*****************************************************************************
        If e.KeyCode = Keys.Escape Then
            ' Escape acts like Cancel and F1 acts like OK, but each works only while its button is
            ' enabled.
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If

        End If

    End Sub




    Private Sub frmItemTypeSelList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandle
        '*****************************************************************************
        '功能：窗体加载
        '参数：sender--------事件发送者
        '      e-------------事件
        '返回：无
        '*****************************************************************************

        '设置窗体图标
        SetFormIcon(Me)

        ' With the filter empty, the first fill lists every type of the department.
        TextBox1.Text = ""


        m_strSelTypeListNo = "0"
        m_strSelTypeName = ""

        If Trim(m_strPListNo) = "" Then
            m_strPListNo = "0"
        End If


        If m_intDoWithType = 0 Then
            '可以多选
            ListView1.CheckBoxes = True
        Else
            ListView1.CheckBoxes = False
        End If

        ' Called after the checkbox mode is set, so the new rows show or hide boxes to match.
        RefreshItemList()

        ' Reset after the first fill, so a form that is just opened reports no change.
        m_blnUpdateFlag = False

        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo ErrorHandle

        If e.KeyCode = Keys.Enter Then
            RefreshItemList()

        End If

        Exit Sub
ErrorHandle:
        Err.Clear()

    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        '*****************************************************************************
        '功能：查询
        '参数：sender--------事件发送者
        '      e-------------事件
        '返回：无
        '*****************************************************************************

        On Error GoTo ErrorHandle


        RefreshItemList()


        Exit Sub
ErrorHandle:
        Err.Clear()

    End Sub

    Private Sub RefreshItemList()
        On Error GoTo ErrorHandle

        Dim i As Long
        Dim lngRow As Long
        Dim intj As Integer
        Dim lvitemX As ListViewItem
        Dim strFilter As String

        ' Remembers the first selected row so the selection survives the refresh. If row 5 was
        ' selected and the new filter leaves 3 rows, nothing is selected.
        intj = 0
        If ListView1.SelectedItems.Count > 0 Then
            intj = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Department number comes from the shared main_ParamList and is inserted as it is.
        sqlstr = "SELECT ListNo,TypeName FROM TCP_Item_Type b " & _
                 "WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)

        strFilter = Trim(TextBox1.Text)
        If strFilter.Length > 0 Then
            ' Doubling single quotes keeps the filter inside the SQL string literal, so a'b
            ' becomes a''b.
            strFilter = Replace(strFilter, "'", "''")

            ' A row matches when its TypeName equals the filter exactly or its Remarks contain the
            ' filter anywhere.
            sqlstr = sqlstr & " And (TypeName='" & strFilter & _
                     "' Or Remarks LIKE '%" & strFilter & "%')"
        End If

        sqlstr = sqlstr & " Order By TypeName ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For lngRow = 0 To i
                        'listview基本项目
                        lvitemX = New ListViewItem
                        ' The first column is a 1-based display counter, not the database key.
                        lvitemX.Text = Trim((lngRow + 1).ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(lngRow)("TypeName")) Then
                            lvitemX.SubItems.Add(Trim(mds.Tables(0).Rows(lngRow)("TypeName")))
                        Else
                            lvitemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRow)("ListNo")) Then
                            ' ListNo is kept in Tag, and Button2 reads it back as the key; a null
                            ' ListNo becomes "0".
                            lvitemX.Tag = Trim(mds.Tables(0).Rows(lngRow)("ListNo").ToString)

                        Else
                            lvitemX.Tag = "0"
                        End If

                        ListView1.Items.Add(lvitemX)

                    Next
                End If
            End If
            ' The shared data set is emptied once its rows have been copied into the list.
            mds.Clear()
        End If


        If ListView1.Items.Count > intj Then
            ListView1.Items(intj).Selected = True
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()

    End Sub

 
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        '*****************************************************************************
        '功能：取消
        '参数：sender--------事件发送者
        '      e-------------事件
        '返回：无
        '*****************************************************************************
      
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '*****************************************************************************
        '功能：确定
        '参数：sender--------事件发送者
        '      e-------------事件
        '返回：无
        '*****************************************************************************

        On Error GoTo ErrorHandle


    
        ' Multi-select mode needs a real product number, because that number is written into every
        ' new link row.
        If m_intDoWithType = 0 Then
            '可以选择多项
            If m_strPListNo = "0" Then
                MsgBox("没有指定出品名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            Dim intcount As Integer
            Dim inti As Integer
            Dim intj As Integer
            Dim strlistno As String

            If ListView1.Items.Count > 0 Then
                intcount = ListView1.Items.Count

                '检查是否有勾选
                intj = 0
                For inti = 0 To intcount - 1
                    If ListView1.Items(inti).Checked Then
                        strlistno = Trim(ListView1.Items(inti).Tag)
                        ' IF NOT EXISTS makes the insert do nothing when the link already exists,
                        ' so repeated confirms don't create duplicate rows.
                        sqlstr = "IF NOT EXISTS (Select ListNo From TCP_Product_Type Where PListNo=" & _
                                 m_strPListNo & " And TypeListNo=" & strlistno & ")"


                        sqlstr = sqlstr & " INSERT INTO TCP_Product_Type(PListNo,TypeListNo) " & _
                                 "Values (" & m_strPListNo & "," & strlistno & ")"
                        ' intj counts checked rows whose command RunCommSql reports as successful.
                        If RunCommSql(sqlstr, True, False, False) Then
                            '执行成功
                            intj = intj + 1
                        End If
                    End If
                Next

                ' The form closes only if at least one command succeeded; with an empty list the
                ' button does nothing at all.
                If intj > 0 Then
                    m_blnUpdateFlag = True
                    Me.Close()
                Else
                    ShowTostMessage(Me, "请选择要出品的项目类型！", 2000, True)
                End If
            End If
        Else
            '单选
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count > 0 Then
                    ' Copies the key from Tag and the name from the second column (SubItems(1)) of
                    ' the first selected row.
                    m_strSelTypeListNo = Trim(ListView1.SelectedItems(0).Tag)
                    m_strSelTypeName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                    m_blnUpdateFlag = True
                    Me.Close()
                Else
                    ShowTostMessage(Me, "请选择项目类型！", 1000, True)
                End If
            Else
                ShowTostMessage(Me, "请选择项目类型！", 1000, True)

            End If

        End If


        Exit Sub
' The error is dropped and the form stays open with the flags unchanged.
ErrorHandle:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Double-clicking a row confirms it like OK, which in single-select mode returns that row at
    ''' once.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        '*****************************************************************************
        '功能：列表框 双击事件
        '参数：sender--------事件发送者
        '      e-------------事件
        '返回：无
        '*****************************************************************************

        Button2_Click(sender, e)

    End Sub


  
End Class
