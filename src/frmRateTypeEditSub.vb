''' <summary>
''' Edits one rate entry. On load it reads the row whose number is in m_strListNo, joined to its
''' item type, and shows the type name, the rate value and the flag as a checkbox. Saving writes the
''' value and the flag back with an UPDATE on the same row number. The caller must set m_strListNo
''' before the form loads. m_blnUpdateFlag is reset on load and set only after a successful save, so
''' the caller can check it once the form closes. F1 saves if Button1 is enabled, and Escape closes.
''' </summary>
Public Class frmRateTypeEditSub

    Public m_blnUpdateFlag As Boolean '是否修改标记
    Public m_strListNo As String '修改的项目明细表流水号


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SaveItem reports its own errors. Any other error here is silently cleared and the form
        ' stays open.
        On Error GoTo errln

        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If


        Exit Sub
errln:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRateTypeEditSub_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                ' The KeyEventArgs is passed on as the click's arguments, and the click handler
                ' uses neither argument.
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmRateTypeEditSub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        TextBoxX1.Text = "" ' 项目类型
        TextBoxX2.Text = "" '  折扣


        Call InitItemInfor()

        Timer1.Enabled = True
        ' This is reset on every load, so the flag reflects only a save made during this showing.
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo errln

        Dim dblValue As Double
        Dim intValue As Integer

        sqlstr = "SELECT a.ListNo,a.Rate_Val,a.Rate_Flag,b.TypeName,b.TypeNo " & _
                 "FROM TCP_Rate_List a,TCP_Item_Type b " & _
                 "WHERE a.TypeListNo=b.ListNo And a.ListNo=" & Val(m_strListNo).ToString

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            ' If no row matches, both text boxes stay empty as Load left them, and the checkbox is
            ' not touched.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(mds.Tables(0).Rows(0)("TypeName")) Then
                    TextBoxX1.Text = Trim(mds.Tables(0).Rows(0)("TypeName"))
                Else
                    TextBoxX1.Text = ""
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Rate_Val")) Then
                    dblValue = mds.Tables(0).Rows(0)("Rate_Val")
                    TextBoxX2.Text = Trim(dblValue.ToString)
                Else
                    TextBoxX2.Text = ""
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Rate_Flag")) Then
                    intValue = mds.Tables(0).Rows(0)("Rate_Flag")
                Else
                    intValue = 0
                End If

                ' Any positive Rate_Flag checks the box. NULL, zero or a negative value leaves it
                ' unchecked.
                If intValue > 0 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
errln:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo errln

        Dim dblValue As Double
        Dim intValue As Integer

        ' The result stays False on any path that jumps to errln.
        SaveItem = False
        intValue = 0
        If CheckBox1.Checked = True Then
            intValue = 1
        End If

        dblValue = main_ParamList.StringToDouble(TextBoxX2.Text)

        ' The flag is written only as 1 or 0, so a stored 2 comes back as 1 after a save.
        sqlstr = "UPDATE TCP_Rate_List SET Rate_Val=" & Trim(dblValue.ToString) & ",Rate_Flag=" & Trim(intValue.ToString) & _
                 " WHERE ListNo=" & Val(Trim(m_strListNo)).ToString
        If RunCommSql(sqlstr, True, False, False) Then
            SaveItem = True
        End If

        Exit Function
errln:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Function

End Class
