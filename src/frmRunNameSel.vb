''' <summary>
''' Fills the item controls in PView from the first table of mds, stacks them top-down, preselects
''' the shift that covers the server's current time of day and shrinks the form to the filled items.
''' Load fills the items and starts Timer1, and the first tick focuses the preselected item, or the
''' first one. A double-click or Enter on an item writes its trimmed run name to
''' main_ParamList.m_SelDepartName.m_strSelRunsName and closes the form. Every handler clears any
''' error and exits quietly.
''' </summary>
Public Class frmRunNameSel
    ''' <summary>
    ''' 1-based, so 0 means no shift matched; the timer then focuses item 0.
    ''' </summary>
    Dim m_intSelIndex As Int32 = 0 '选中班次序号

    Private Sub frmRunNameSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitControl()

        ' Focus waits for the first tick because a control cannot take focus before the form is
        ' shown.
        Timer1.Enabled = True
    End Sub

    Private Sub InitControl()
        ' An error skips the m_intSelIndex update and the height change, and leaves earlier items
        ' filled.
        On Error GoTo CleanUp
        Dim nums As Integer = 0
        Dim i As Integer, Z As Integer
        Dim Sitem As RunItem
        Dim strRunName As String
        Dim strStartTime As String, strEndTime As String

        ' Item spacing assumes RunItem2 sits one constant step below RunItem1.
        Dim Top0 As Long, Topi As Long, itemHeight As Long
        '容器框边距
        Top0 = RunItem1.Top
        '每个项高度
        itemHeight = RunItem2.Top - RunItem1.Top
        Topi = Top0

        Dim RunStart As DateTime, RunEnd As DateTime
        '当前时间
        Dim dtm1 As DateTime
        Dim CurSelNums As Integer = 0 '缺省选中的行
        dtm1 = mdlPublic.GetServerDate()
        ' Only the time of day is kept, for example 14:37 becomes 1900-01-01 14:37, so the shift
        ' comparisons below hold only if RunStart and RunEnd carry that same date.
        dtm1 = mdlPublic.main_ParamList.StringToDate("1900-01-01 " + dtm1.ToString("HH:mm"))

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' With 8 rows and 6 items, only 6 are shown.
                    i = Math.Min(mds.Tables(0).Rows.Count, PView.Controls.Count)
                    nums = i

                    For Z = 0 To i - 1
                        If Not IsDBNull(mds.Tables(0).Rows(Z)("RunName")) Then
                            strRunName = Trim(mds.Tables(0).Rows(Z)("RunName"))
                        Else
                            strRunName = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Z)("RunStart")) Then
                            RunStart = mds.Tables(0).Rows(Z)("RunStart")
                            strStartTime = RunStart.ToString("HH:mm")
                        Else
                            strStartTime = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Z)("RunEnd")) Then
                            RunEnd = mds.Tables(0).Rows(Z)("RunEnd")
                            strEndTime = RunEnd.ToString("HH:mm")
                        Else
                            strEndTime = ""
                        End If

                        ' Controls index Z is filled as row Z, so rows and focus use the same
                        ' index. Rows beyond the number of items are not shown.
                        Sitem = PView.Controls.Item(Z)
                        Sitem.ClearAll(False)

                        Sitem.Top = Topi
                        Sitem.m_intIndex = Z + 1
                        Sitem.m_strRunName = strRunName
                        Sitem.m_strStartTime = strStartTime
                        Sitem.m_strEndTime = strEndTime
                        Sitem.TabIndex = Z
                        Sitem.RefreshSuit()
                        Sitem.Enabled = True
                        Sitem.Visible = True
                        Topi = Topi + itemHeight
                        ' A shift covers its start minute up to its end minute; an end before the
                        ' start wraps past midnight. A null RunStart or RunEnd selects nothing.
                        ' The last match wins.
                        If strStartTime <> "" AndAlso strEndTime <> "" AndAlso If(RunEnd < RunStart, dtm1 >= RunStart Or dtm1 < RunEnd, dtm1 >= RunStart And dtm1 < RunEnd) Then
                            CurSelNums = Z + 1
                        End If
                    Next Z
                End If
            End If
            '清除数据集合.
            mds.Clear()
        End If
        m_intSelIndex = CurSelNums
        If nums > 0 Then
            ' For example, PView.Top 10, 3 items, itemHeight 40 and Top0 5 give 10 + 120 + 10 + 1
            ' = 141.
            Me.Height = PView.Top + nums * itemHeight + Top0 * 2 + 1
        End If
        Exit Sub
CleanUp:
        Err.Clear()
    End Sub


    Private Sub RunItem1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunItem6.DoubleClick, RunItem5.DoubleClick, RunItem4.DoubleClick, RunItem3.DoubleClick, RunItem2.DoubleClick, RunItem1.DoubleClick
        On Error GoTo CleanUp
        Dim itemSel As RunItem = sender

        ' The choice goes back only through main_ParamList, so closing without picking leaves the
        ' earlier value there.
        main_ParamList.m_SelDepartName.m_strSelRunsName = Trim(itemSel.m_strRunName)
        Me.Close()
        Exit Sub
CleanUp:
        Err.Clear()
    End Sub

    Private Sub RunItem1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RunItem6.KeyDown, RunItem5.KeyDown, RunItem4.KeyDown, RunItem3.KeyDown, RunItem2.KeyDown, RunItem1.KeyDown
        On Error GoTo CleanUp
        Dim itemSel As RunItem
        If e.KeyCode = Keys.Enter Then
            itemSel = sender
            main_ParamList.m_SelDepartName.m_strSelRunsName = Trim(itemSel.m_strRunName)
            Me.Close()
        End If
        Exit Sub
CleanUp:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo CleanUp
        Timer1.Enabled = False

        ' This local shadows the form's RunItem1 control.
        Dim RunItem1 As RunItem
        If m_intSelIndex > 0 Then
            RunItem1 = PView.Controls.Item(m_intSelIndex - 1)
        Else
            ' Item 0 is focused even when no rows were loaded.
            RunItem1 = PView.Controls.Item(0)
        End If
        RunItem1.Focus()
        Exit Sub
CleanUp:
        Err.Clear()
    End Sub
End Class
