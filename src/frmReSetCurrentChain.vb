' Lets the user switch the current branch and department. On load, ListView2 is filled with one
' row per city from Chain_Infor, limited to chains granted to the user's groups unless all chains
' are allowed. A one-shot timer then fills ListView1 with that city's chain/department rows, and
' each later city selection refills it. Confirming by button or double-click stores the chosen
' chain in main_ParamList, logs the switch, reloads department and run settings, sets
' m_blnUpdateFlag and closes. Every routine clears its own errors and exits quietly, and all
' queries share sqlstr and mds, so each query replaces the previous result.
Option Explicit On
Public Class frmReSetCurrentChain
    ''' <summary>
    ''' Reset to False on load and set to True only after a switch is applied, so code holding this
    ''' form can read it after Close to see whether anything changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Stays True while load fills the city list, so selecting the first city then does not trigger
    ''' a chain query from the selection handler.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ReLoadSelChainConfig()
    End Sub

    Private Sub frmReSetCurrentChain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        Label1.Text = "当前选择分店部门: " & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & _
        "::" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)

        Call RefreshChainCity()
        ' Cleared only after RefreshChainCity has selected the first city, and the timer enabled
        ' next does the first chain load once loading has finished.
        m_blnIsFristRef = False
        m_blnUpdateFlag = False
        Timer1.Enabled = True
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Does nothing when the city list is empty or nothing is selected, which can happen partway
    ''' through a selection change.
    ''' </summary>
    Private Sub RefreshSelOneCity()
        On Error GoTo ErrHand
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                Call RefreshChainFromCity(Trim(ListView2.SelectedItems(0).Text))
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    Private Sub RefreshChainCity()
        On Error GoTo ErrHand
        ListView2.Items.Clear()

        ' With all chains allowed, cities are counted over every web-enabled chain; otherwise only
        ' chains linked to the user's groups through User_Group_Chain are counted.
        If main_ParamList.m_blnIsAllChain Then
            sqlstr = "SELECT CityName,COUNT(Chain_No)SumCount FROM Chain_Infor WHERE Web_Enabled>0 GROUP BY CityName ORDER BY CityName ASC"
        Else
            sqlstr = "SELECT d.CityName,COUNT(d.Chain_No)SumCount FROM User_QuanXian a,User_Group b,User_Group_Chain c,Chain_Infor d WHERE a.Group_No=b.Group_No"
            ' Doubling single quotes keeps the user number inside its SQL literal, e.g. O'Neil
            ' becomes O''Neil.
            sqlstr &= " AND d.Web_Enabled>0 AND c.Group_No=b.Group_No AND c.Chain_No=d.Chain_No AND a.Use_No='" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "'"
            sqlstr &= " GROUP BY d.CityName ORDER BY d.CityName ASC"
        End If

        Dim v_CityNumList As ListViewItem
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    Dim iSun As Integer
                    ' Turns the row count into the last index for the inclusive For loop, e.g. 3
                    ' rows give indexes 0 to 2.
                    intCount -= 1
                    For iSun = 0 To intCount
                        v_CityNumList = New ListViewItem
                        ' A null city or count is shown as a single space so every row keeps two
                        ' columns.
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("CityName")) Then
                            v_CityNumList.Text = Trim(mds.Tables(0).Rows(iSun).Item("CityName"))
                        Else
                            v_CityNumList.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("SumCount")) Then
                            v_CityNumList.SubItems.Add(mds.Tables(0).Rows(iSun).Item("SumCount").ToString)
                        Else
                            v_CityNumList.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(v_CityNumList)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selecting the first city fires SelectedIndexChanged, which is ignored only while the
        ' first-load flag is still set.
        If ListView2.Items.Count > 0 Then
            ListView2.Items(0).Selected = True
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView1 with one row per chain/department pair in the given city, ordered by chain
    ''' and then department. Row Tag holds the chain number, SubItems(1) shows the area and its Tag
    ''' holds the chain name, SubItems(2) shows the department, and SubItems(3) shows the address
    ''' and its Tag holds DListNo. ReLoadSelChainConfig reads the selection back from exactly these
    ''' positions.
    ''' </summary>
    Private Sub RefreshChainFromCity(ByVal p_strCityName As String)
        On Error GoTo ErrHand

        ListView1.Items.Clear()
        If main_ParamList.m_blnIsAllChain Then
            sqlstr = "SELECT a.Chain_No,a.Chain_Name,a.Chain_Address,a.Area_Name,b.ListNo AS DListNo,b.DepartName FROM Chain_Infor a,TCP_Depart_Inform b WHERE b.Chain_No=a.Chain_No And a.Web_Enabled>0"
            sqlstr &= " AND CityName='" & Replace(Trim(p_strCityName), "'", "''") & "'"
            sqlstr &= " ORDER BY a.CityName ASC,a.Chain_No ASC,b.DepartName ASC"
        Else
            sqlstr = "SELECT d.CityName,d.Chain_No,d.Chain_Name,d.Chain_Address,d.Area_Name,e.ListNo AS DListNo,e.DepartName FROM User_QuanXian a,User_Group b,User_Group_Chain c,Chain_Infor d,TCP_Depart_Inform e WHERE a.Group_No=b.Group_No"
            sqlstr &= " AND d.Web_Enabled>0 AND c.Group_No=b.Group_No AND c.Chain_No=d.Chain_No AND a.Use_No='" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "'"
            sqlstr &= " AND d.CityName='" & Replace(Trim(p_strCityName), "'", "''") & "' And e.Chain_No=d.Chain_No"
            sqlstr &= " ORDER BY d.CityName ASC,d.Chain_No ASC,e.DepartName ASC"
        End If

        Dim v_ChainAddInformList As ListViewItem
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim iSunCount As Integer = mds.Tables(0).Rows.Count
                If iSunCount > 0 Then
                    Dim iSun As Integer
                    Dim ChainNo As String = ""
                    Dim ChainName As String
                    iSunCount -= 1
                    Dim strTemp As String = ""
                    Dim v_strListOnchainNo As String = ""
                    ' Rows for the same chain share a colour, and the colour alternates between
                    ' chains so department groups stand apart.
                    Dim v_BgCoflor As Color = Color.White
                    Dim v_blnChangeCoflor As Boolean = False

                    For iSun = 0 To iSunCount
                        v_ChainAddInformList = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("Chain_No")) Then
                            ChainNo = Trim(mds.Tables(0).Rows(iSun).Item("Chain_No"))
                        Else
                            ChainNo = ""
                        End If
                        v_strListOnchainNo = ChainNo
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("Chain_Name")) Then
                            ChainName = Trim(mds.Tables(0).Rows(iSun).Item("Chain_Name"))
                        Else
                            ChainName = ""
                        End If
                        ' A new chain number flips the colour. The flag starts False, so chain A
                        ' gets White and sets it True, chain B gets WhiteSmoke and sets it False,
                        ' and chain C gets White again.
                        If v_strListOnchainNo <> strTemp Then
                            strTemp = v_strListOnchainNo
                            v_ChainAddInformList.UseItemStyleForSubItems = True
                            If v_blnChangeCoflor Then
                                v_BgCoflor = Color.WhiteSmoke
                                v_blnChangeCoflor = False
                            Else
                                v_BgCoflor = Color.White
                                v_blnChangeCoflor = True
                            End If
                        End If
                        v_ChainAddInformList.BackColor = v_BgCoflor

                        ' Chain 001 named Main shows as 001|Main. A missing name shows 001 alone,
                        ' and a missing number shows only the name.
                        If ChainNo.Length > 0 And ChainName.Length > 0 Then
                            v_ChainAddInformList.Text = ChainNo & "|" & ChainName
                        ElseIf ChainNo.Length > 0 Then
                            v_ChainAddInformList.Text = ChainNo
                        Else
                            v_ChainAddInformList.Text = ChainName
                        End If

                        v_ChainAddInformList.Tag = Trim(ChainNo)

                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("Area_Name")) Then
                            v_ChainAddInformList.SubItems.Add(Trim(mds.Tables(0).Rows(iSun).Item("Area_Name")))
                        Else
                            v_ChainAddInformList.SubItems.Add(" ")
                        End If
                        v_ChainAddInformList.SubItems(1).Tag = Trim(ChainName)

                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("DepartName")) Then
                            v_ChainAddInformList.SubItems.Add(Trim(mds.Tables(0).Rows(iSun).Item("DepartName")))
                        Else
                            v_ChainAddInformList.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("Chain_Address")) Then
                            v_ChainAddInformList.SubItems.Add(Trim(mds.Tables(0).Rows(iSun).Item("Chain_Address")))
                        Else
                            v_ChainAddInformList.SubItems.Add(" ")
                        End If

                        ' A null department number is stored as "0" so the Tag always holds a
                        ' string.
                        If Not IsDBNull(mds.Tables(0).Rows(iSun).Item("DListNo")) Then
                            v_ChainAddInformList.SubItems(3).Tag = Trim(mds.Tables(0).Rows(iSun).Item("DListNo").ToString)
                        Else
                            v_ChainAddInformList.SubItems(3).Tag = "0"
                        End If

                        ListView1.Items.Add(v_ChainAddInformList)
                    Next

                End If
            End If
            mds.Clear()
        End If
        ' Selects the first chain row so the confirm button has a selection without an extra
        ' click.
        If ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        On Error GoTo ErrHand
        ' Ignores selection changes fired while the city list is being filled during load.
        If m_blnIsFristRef Then Exit Sub
        Call RefreshSelOneCity()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHand
        ' Disabled first so the tick runs only once, even if the refresh below takes time.
        Timer1.Enabled = False
        Call RefreshSelOneCity()
        ListView1.Focus()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Applies the selected chain and department, taking values from the Tags and columns set by
    ''' RefreshChainFromCity. Does nothing when no row is selected.
    ''' </summary>
    Private Sub ReLoadSelChainConfig()
        On Error GoTo ErrHand
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim v_stOldSelChainNo As String = Trim(main_ParamList.m_strCurrentChainNo)
                Dim v_stOldSelChainName As String = Trim(main_ParamList.m_strCurrentChainName)
                Dim v_stOldSelListNo As String = Trim(main_ParamList.m_SelDepartName.m_strSelDepartName)

                Dim v_ChainNo As String = Trim(ListView1.SelectedItems(0).Tag)
                Dim v_ChainName As String = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
                Dim v_ListName As String = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                Dim v_ListNo As String = Trim(ListView1.SelectedItems(0).SubItems(3).Tag)

                ' A switch is refused only when both the chain number and the department name
                ' match the current ones. The same chain with another department is accepted.
                If v_ChainNo = v_stOldSelChainNo And v_ListName = v_stOldSelListNo Then
                    ShowTostMessage(Me, "请选择要切换的分店和部门,切换前后分店部门不能相同！", 5000, True)
                    Exit Sub
                End If
                WriteUsedInform("登录系统..切换分店:" & v_stOldSelChainNo & "|" & v_stOldSelChainName & "::" & v_stOldSelListNo & "=>" & _
                v_ChainNo & "|" & v_ChainName & "::" & v_ListName)

                ' Both the selected and the current chain fields get the new chain.
                main_ParamList.m_strSelChainNo = v_ChainNo
                main_ParamList.m_strSelChainName = v_ChainName

                main_ParamList.m_strCurrentChainNo = v_ChainNo
                main_ParamList.m_strCurrentChainName = v_ChainName

                ' LoadDefRunsName builds its query from m_SelDepartName.m_strSelDepartListNo, so
                ' it runs after LoadSelDepartConfig has handled the new department name.
                Call LoadSelDepartConfig(v_ListName)
                Call LoadDefRunsName()
                Call LoadDepartInform()

                ' Set only after every reload step has run, just before closing.
                m_blnUpdateFlag = True

                Me.Close()
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo ErrHand
        ' Double-clicking acts like the confirm button, but only while that button is enabled.
        If ButtonX1.Enabled Then
            Call ButtonX1_Click(sender, e)
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets m_strSelRunsName to the run with the earliest RunStart for the selected department, or
    ''' leaves it empty when no run is found.
    ''' </summary>
    Private Sub LoadDefRunsName()
        On Error GoTo ErrHand
        ' Cleared first so a missing or failed lookup leaves an empty name instead of the previous
        ' department's run.
        main_ParamList.m_SelDepartName.m_strSelRunsName = ""
        ' Val forces the department number to a number before it enters the SQL, e.g. " 12 "
        ' becomes 12 and non-numeric text becomes 0.
        sqlstr = "SELECT TOP 1 RunName,RunStart,RunEnd FROM TCP_Runs Where DListNo=" & CStr(Val(Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo))) & " Order By RunStart ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                If mds.Tables(0).Rows.Count = 1 Then
                    main_ParamList.m_SelDepartName.m_strSelRunsName = Trim(mds.Tables(0).Rows(0).Item("RunName"))
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

End Class
