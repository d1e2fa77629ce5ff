''' <summary>
''' Shows one row of TCP_Product_Print_List, chosen by the caller-set list number, in read-only
''' labels and lets the user confirm or cancel. On load the labels are blanked and GetItemInform
''' fills them from the query; a PrintState of 2 disables the confirm button. Confirming through
''' Button1 or F1 sets m_blnUpdateFlag to True and closes. Cancelling through Button2 or Escape
''' closes with the flag False. The caller must set m_strListNo before the form loads and read the
''' flag after it closes.
''' </summary>
Public Class frmItemLineEdit

    ''' <summary>
    ''' Read by the caller after closing. Load resets it to False, so it is True only when the
    ''' confirm path ran.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '更新标志
    ''' <summary>
    ''' A blank or non-numeric value ends up as list number 0.
    ''' </summary>
    Public m_strListNo As String  '序号

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmItemLineEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F1 and Escape act only while their button is enabled, so a disabled confirm also blocks
        ' F1.
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmItemLineEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are cleared silently, which can leave the labels blank or only partly filled.
        On Error GoTo ErrHand
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
        LabelT9.Text = ""

        '获取项目资料
        Call GetItemInform()

        m_blnUpdateFlag = False

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub GetItemInform()
        On Error GoTo ErrHand
        ' The value is parsed to Long before it goes into the SQL, so only a number is
        ' concatenated. For example, " 12 " gives 12 and "abc" gives 0.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"
        Dim lngListNo As Long
        If Not Long.TryParse(Trim(m_strListNo), lngListNo) Then lngListNo = 0
        sqlstr = "SELECT TableNo,Bill_No,ItemNo,ItemName,ItemUnite,ItemCount," & _
                 "Remarks,PrintTime,PrintState,UpTime " & _
                 "FROM TCP_Product_Print_List Where ListNo=" & lngListNo.ToString()

        ' mds and sqlstr are declared outside this class and are reused here.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A column is copied only when it is not DBNull, so a null column keeps the
                    ' blank text set in Load.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TableNo")) Then
                        LabelT1.Text = Trim(mds.Tables(0).Rows(0)("TableNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Bill_No")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0)("Bill_No"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemNo")) Then
                        LabelT3.Text = Trim(mds.Tables(0).Rows(0)("ItemNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemName")) Then
                        LabelT4.Text = Trim(mds.Tables(0).Rows(0)("ItemName"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemUnite")) Then
                        LabelT5.Text = Trim(mds.Tables(0).Rows(0)("ItemUnite"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemCount")) Then
                        ' Converted to Double before display, so a stored 3.50 shows as "3.5".
                        Dim dblNum As Double = mds.Tables(0).Rows(0)("ItemCount")
                        LabelT6.Text = Trim(dblNum.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        LabelT7.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PrintTime")) Then
                        Dim dat1 As Date = mds.Tables(0).Rows(0)("PrintTime")
                        LabelT8.Text = Trim(dat1.ToString("yyyy-MM-dd HH:mm:ss"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("UpTime")) Then
                        Dim dat1 As Date = mds.Tables(0).Rows(0)("UpTime")
                        LabelT9.Text = Trim(dat1.ToString("yyyy-MM-dd HH:mm:ss"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PrintState")) Then
                        ' A PrintState of 2 locks the confirm path for both the button and F1.
                        If mds.Tables(0).Rows(0)("PrintState") = 2 Then
                            Button1.Enabled = False
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHand
        ' This guard is needed because the KeyDown handler calls this method directly.
        If Not Me.Button1.Enabled Then Exit Sub
        Me.Button1.Enabled = False
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
ErrHand:
        ' Re-enabled on error so the user can try again.
        Me.Button1.Enabled = True
        Err.Clear()
    End Sub
End Class
