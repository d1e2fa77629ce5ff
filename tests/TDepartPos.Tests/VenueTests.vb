Imports System.Threading
Imports System.Drawing
Imports TDepartPos.mdlDataBase
Imports TDepartPos.mdlPublic

''' <summary>
''' Venue and system settings: departments and their users, table types and tables, shifts,
''' waiters, frmConfig, the branch switch, the home background and the member top-up voucher.
''' A test that changes data works in a department of its own (department 1 stays as seeded) and
''' signs in again at the end, which brings back department 1 and its first shift.
''' </summary>
Public Class VenueTests

    ''' <summary>Adds a department of chain 0001 and makes it the one open, as the branch switch does.</summary>
    Private Shared Function UseNewDepart(ByVal p_strName As String) As String
        ' The insert and the load run together, and LoadSelDepartConfig is given the name just
        ' inserted, so each caller in this class passes a department name used nowhere else.
        Ui.Run(Sub()
                   RunCommSql("INSERT INTO TCP_Depart_Inform(Chain_No,DepartName) VALUES('0001',@p0)", False, False, False, p_strName)
                   LoadSelDepartConfig(p_strName)
               End Sub)
        ' The new department's ListNo as loaded into main_ParamList; callers scope their SQL with
        ' it so that only this department's rows are checked.
        Return main_ParamList.m_SelDepartName.m_strSelDepartListNo
    End Function

    ''' <summary>
    ''' Every item's Selected flag is rewritten, so a matching row becomes selected and any earlier
    ''' selection is cleared. If several rows match, all are selected; if none does, nothing is.
    ''' p_intColumn picks the sub-item compared, and 0 is the item's own text.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal p_list As ListView, ByVal p_strText As String, Optional ByVal p_intColumn As Integer = 0)
        For Each p_item As ListViewItem In p_list.Items
            ' Exact string equality with no trimming; a p_intColumn past an item's sub-item count
            ' makes SubItems throw.
            p_item.Selected = (p_item.SubItems(p_intColumn).Text = p_strText)
        Next
    End Sub

    ''' <summary>
    ''' Creates a department through frmDepartInform and checks the options stored for it. Then it
    ''' adds one user to it and checks which user numbers GetUserHaveLimitSoft accepts once it is
    ''' the open department.
    ''' </summary>
    <Fact>
    Public Sub DepartmentIsAddedWithItsOptionsAndUsers()
        Assert.True(SignIn())
        Try
            Ui.Run(Sub()
                       Dim f As New frmDepartInform
                       f.Show()
                       f.TextBoxX1.Text = "宴会厅13"
                       f.TextBoxX2.Text = "Y"
                       f.RadioX3.Checked = True
                       f.CheckBox1.Checked = True
                       f.ComboBox1.Text = "缓菜"
                       f.CheckBox5.Checked = True
                       ' The 银卡会员 row chosen in frmVIPTypeList is the value expected later in
                       ' PriceVipType2.
                       Ui.OnDialog(Of frmVIPTypeList)(Sub(d)
                                                          SelectRow(d.ListView1, "银卡会员")
                                                          d.Button1.PerformClick()
                                                      End Sub)
                       f.ButtonVP2.PerformClick()
                       f.ButtonX2.PerformClick()
                       f.Close()
                   End Sub)
            ' Rows(0) throws if the save made no row with this name; ListNo, column 0, is kept for
            ' the user lookup further down.
            Dim p_row = Query("SELECT ListNo,RoundType,ReckAutoCalcCash,DefOrderState,wxmall,PriceVipType2 FROM TCP_Depart_Inform WHERE DepartName='宴会厅13'").Rows(0)
            ' Columns 1 to 5 are compared through ToString, so numeric flags match as text, e.g. a
            ' RoundType of 2 as "2".
            Assert.Equal({"2", "1", "1", "1", "银卡会员"}, {p_row(1).ToString, p_row(2).ToString, p_row(3).ToString, p_row(4).ToString, p_row(5).ToString})

            ' its operators are those of the department open, here the new one
            Ui.Run(Sub()
                       LoadSelDepartConfig("宴会厅13")
                       Dim f As New frmDepartUserList
                       f.Show()
                       Ui.OnDialog(Of frmDepartUserSel)(Sub(d)
                                                            ' Column 1 of the picker holds the user number, so
                                                            ' 002 is matched there and not in the first column.
                                                            SelectRow(d.ListView1, "002", 1)
                                                            d.ButtonX1.PerformClick()
                                                        End Sub)
                       f.ButtonX1.PerformClick()
                       ' The department is new, so its single row is the user just added.
                       Assert.Equal(1, f.ListView1.Items.Count)
                       f.Close()
                   End Sub)
            ' Looked up by the department's ListNo, not its name, so the link row must carry the
            ' new key.
            Assert.Equal("002", Scalar("SELECT UserNo FROM TCP_Depart_User WHERE DListNo=@p0", p_row(0)))
            Dim p_blnAdmin, p_blnCashier As Boolean
            ' Both checks come after LoadSelDepartConfig opened the new department, whose only
            ' user is 002; false is expected for 001, which was not added to it.
            Ui.Run(Sub()
                       p_blnAdmin = GetUserHaveLimitSoft("001")
                       p_blnCashier = GetUserHaveLimitSoft("002")
                   End Sub)
            Assert.False(p_blnAdmin)
            Assert.True(p_blnCashier)
        Finally
            ' An assertion failing here inside Finally would replace any exception already thrown
            ' from the Try block.
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Takes one table type through frmTableInform: add the type and a table, refuse a duplicate
    ''' table number, edit both, delete the table, then delete the type while it still holds a
    ''' table.
    ''' </summary>
    <Fact>
    Public Sub TableTypeAndTablesAreAddedEditedAndDeleted()
        Assert.True(SignIn())
        Try
            Dim p_strDListNo = UseNewDepart("桌台部13")
            Dim f As frmTableInform = Nothing
            Ui.Run(Sub()
                       f = New frmTableInform
                       f.Show()
                   End Sub)
            ' The pause sits between showing the form and pressing its buttons; the next step
            ' reads the type list's selection.
            Thread.Sleep(500)
            Ui.Run(Sub()
                       Ui.OnDialog(Of frmTableTypeEdit)(Sub(d)
                                                            d.TextBoxX2.Text = "雅座"
                                                            d.Button1.PerformClick()
                                                        End Sub)
                       f.ButtonX1.PerformClick()
                       ' The new type is expected to be the selected one, and ButtonT1 then adds
                       ' the table to it.
                       Assert.Equal("雅座", f.ListView2.SelectedItems(0).Text)
                       Ui.OnDialog(Of frmTableEdit)(Sub(d)
                                                        d.CheckBox1.Checked = False
                                                        d.TextBoxX1.Text = "Y01"
                                                        d.TextBoxX2.Text = "雅座1号"
                                                        d.TextBoxX5.Text = "8"
                                                        d.Button1.PerformClick()
                                                    End Sub)
                       f.ButtonT1.PerformClick()
                   End Sub)
            ' The type's ListNo is looked up within this department only, since another department
            ' could hold a type of the same name.
            Dim p_strType = Scalar("SELECT ListNo FROM TCP_Table_Type WHERE DListNo=@p0 AND TypeName='雅座'", p_strDListNo).ToString
            ' CONCAT joins name and seat count with a bar, so one scalar checks both fields.
            Assert.Equal("雅座1号|8", Scalar("SELECT CONCAT(TableName,'|',ManCount) FROM TCP_Table_Inform WHERE TypeListNo=@p0 AND TableNo='Y01'", p_strType))

            ' a second table Y01 in the department is refused
            Ui.Run(Sub()
                       ' Set up as an add: empty ListNo, the new type's key and the new flag on,
                       ' with only the table number typed.
                       Dim d As New frmTableEdit With {.m_strListNo = "", .m_strTypeListNo = p_strType, .m_blnNewFlag = True}
                       d.Show()
                       d.TextBoxX1.Text = "Y01"
                       d.Button1.PerformClick()
                       d.Close()
                   End Sub)
            Assert.Contains("已经存在桌台号为:Y01", Ui.LastMessage())
            ' The count for the type stays at one, so the refusal left the first table alone and
            ' added nothing.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Table_Inform WHERE TypeListNo=@p0", p_strType)))

            Ui.Run(Sub()
                       SelectRow(f.ListView1, "Y01")
                       Ui.OnDialog(Of frmTableEdit)(Sub(d)
                                                        d.TextBoxX2.Text = "雅座一号"
                                                        d.Button1.PerformClick()
                                                    End Sub)
                       f.ButtonT2.PerformClick()
                       Assert.Equal("雅座一号", f.ListView1.Items(0).SubItems(1).Text)
                       Ui.OnDialog(Of frmTableTypeEdit)(Sub(d)
                                                            d.TextBoxX2.Text = "雅座区"
                                                            d.Button1.PerformClick()
                                                        End Sub)
                       f.ButtonX2.PerformClick()
                   End Sub)
            Assert.Equal("雅座一号", Scalar("SELECT TableName FROM TCP_Table_Inform WHERE TypeListNo=@p0 AND TableNo='Y01'", p_strType))
            ' The type keeps its ListNo through the rename, which is why p_strType still finds it.
            Assert.Equal("雅座区", Scalar("SELECT TypeName FROM TCP_Table_Type WHERE ListNo=@p0", p_strType))

            Ui.Run(Sub()
                       SelectRow(f.ListView1, "Y01")
                       f.ButtonT3.PerformClick()
                   End Sub)
            ' ButtonT3 removed the selected table, so the type is empty before the next step gives
            ' it a table again.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Table_Inform WHERE TypeListNo=@p0", p_strType)))
            ' deleting the type deletes the tables it still has, as the form warns
            Exec("INSERT INTO TCP_Table_Inform(TypeListNo,TableNo,TableName) VALUES(@p0,'Y02','雅座2号')", p_strType)
            ' Y02 was written outside the form, so the form's table list never showed it; the
            ' checks after the delete count it straight from the database.
            Ui.Run(Sub()
                       f.ButtonX3.PerformClick()
                       Assert.Equal(0, f.ListView2.Items.Count)
                       f.Close()
                   End Sub)
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Table_Type WHERE DListNo=@p0", p_strDListNo)))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Table_Inform WHERE TypeListNo=@p0", p_strType)))
        Finally
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Adds a shift twice under one name, renames it and moves its end, then deletes it, all in a
    ''' department that starts with no shifts.
    ''' </summary>
    <Fact>
    Public Sub ShiftsAreMaintained()
        Assert.True(SignIn())
        Try
            Dim p_strDListNo = UseNewDepart("班次部13")
            Ui.Run(Sub()
                       Dim f As New frmRunsList
                       f.Show()
                       f.TextBoxX1.Text = "早市"
                       f.DateTimeInput1.Value = New Date(2026, 1, 1, 7, 0, 0)
                       f.DateTimeInput2.Value = New Date(2026, 1, 1, 9, 59, 59)
                       f.ButtonX1.PerformClick()
                       ' The second click repeats the same name; the toast checked below is the
                       ' refusal, so the list still has one row.
                       f.ButtonX1.PerformClick()
                       Assert.Equal(1, f.ListView2.Items.Count)
                       SelectRow(f.ListView2, "早市")
                       ' the pickers show the selected shift's times, as the user edits them
                       Assert.Equal("07:00:00|09:59:59", f.DateTimeInput1.Text & "|" & f.DateTimeInput2.Text)
                       f.TextBoxX1.Text = "早茶"
                       ' The start picker is left as it was, so the saved start stays at 07:00:00
                       ' while the end moves to 10:30:00.
                       f.DateTimeInput2.Value = New Date(2026, 1, 1, 10, 30, 0)
                       f.ButtonX2.PerformClick()
                   End Sub)
            Assert.Contains("已经存在 早市 营业班次！", DevComponents.DotNetBar.ToastNotification.Messages)
            ' TIME() drops the date part, so the comparison holds whatever day the pickers
            ' carried.
            Assert.Equal("早茶|07:00:00|10:30:00", Scalar("SELECT CONCAT(RunName,'|',TIME(RunStart),'|',TIME(RunEnd)) FROM TCP_Runs WHERE DListNo=@p0", p_strDListNo))
            Ui.Run(Sub()
                       ' f from the earlier lambda is out of scope here, so the frmRunsList still
                       ' open is taken from Application.OpenForms; First throws if it was closed.
                       Dim f = Application.OpenForms.OfType(Of frmRunsList)().First()
                       SelectRow(f.ListView2, "早茶")
                       f.ButtonX3.PerformClick()
                       f.Close()
                   End Sub)
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Runs WHERE DListNo=@p0", p_strDListNo)))
        Finally
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Adds a waiter, tries a second one with the same number, edits the first one's name and flag,
    ''' then deletes it. Only rows of this department are checked.
    ''' </summary>
    <Fact>
    Public Sub WaitersAreMaintainedWithNumberAndNameUniqueInTheDepartment()
        Assert.True(SignIn())
        Try
            Dim p_strDListNo = UseNewDepart("点单部13")
            Dim f As frmOrderManList = Nothing
            Ui.Run(Sub()
                       f = New frmOrderManList
                       f.Show()
                   End Sub)
            Thread.Sleep(500)
            Ui.Run(Sub()
                       Ui.OnDialog(Of frmOrderManEdit)(Sub(d)
                                                           d.TextBoxX1.Text = "W13"
                                                           d.TextBoxX2.Text = "李四"
                                                           d.Button1.PerformClick()
                                                       End Sub)
                       f.ButtonX1.PerformClick()
                       Assert.Equal("李四", f.ListView1.Items(0).SubItems(1).Text)
                       ' the same number again, as the add button opens the editor
                       Dim d2 As New frmOrderManEdit With {.m_strListNo = "", .m_blnNewFlag = True}
                       d2.Show()
                       d2.TextBoxX1.Text = "W13"
                       d2.TextBoxX2.Text = "王五"
                       d2.Button1.PerformClick()
                       Assert.False(d2.m_blnUpdateFlag)
                       d2.Close()
                       Ui.OnDialog(Of frmOrderManEdit)(Sub(d)
                                                           d.TextBoxX2.Text = "李小四"
                                                           ' CheckBox1 checked is expected back as CanDelFlag 1
                                                           ' in the assertion below.
                                                           d.CheckBox1.Checked = True
                                                           d.Button1.PerformClick()
                                                       End Sub)
                       f.ButtonX2.PerformClick()
                   End Sub)
            Assert.Contains("已经存在工号 W13 或姓名 王五 的点单员！", DevComponents.DotNetBar.ToastNotification.Messages)
            ' GROUP_CONCAT joins every waiter of the department into one string, so an extra row
            ' would add a comma-separated entry and break the match; the expected text also proves
            ' there is exactly one waiter.
            Assert.Equal("W13|李小四|1", Scalar("SELECT GROUP_CONCAT(CONCAT(UserNo,'|',UserName,'|',CanDelFlag)) FROM TCP_Waiter_List WHERE DListNo=@p0", p_strDListNo))
            Ui.Run(Sub()
                       f.ButtonX3.PerformClick()
                       f.Close()
                   End Sub)
            ' Zero rows for the department confirm that the delete reached the database, not just
            ' the list.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Waiter_List WHERE DListNo=@p0", p_strDListNo)))
        Finally
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first search of the whole control tree below p_parent, leaving out p_parent itself. A
    ''' match is listed before the controls inside it, children are visited in Controls order, and a
    ''' control with no children adds nothing.
    ''' </summary>
    Private Shared Function FindControls(Of T As Control)(ByVal p_parent As Control) As List(Of T)
        Dim p_list As New List(Of T)
        For Each p_child As Control In p_parent.Controls
            If TypeOf p_child Is T Then p_list.Add(CType(p_child, T))
            p_list.AddRange(FindControls(Of T)(p_child))
        Next
        Return p_list
    End Function

    ''' <summary>
    ''' Changes a setting and a table-state colour in frmConfig, then opens frmBillView and expects
    ''' a table in that state to be drawn in the new colour.
    ''' </summary>
    <Fact>
    Public Sub ConfigSavesOptionsAndATableColourThatTheBoardShows()
        Assert.True(SignIn())
        ' Read before Try so that Finally can put the seeded colour back; ToString throws here if
        ' no state has that name.
        Dim p_strOldColor = Scalar("SELECT State_Color FROM TCP_Table_State WHERE State_Name='维修'").ToString
        Try
            Dim p_strDListNo = UseNewDepart("彩色部13")
            Exec("INSERT INTO TCP_Table_Type(DListNo,TypeName) VALUES(@p0,'大厅')", p_strDListNo)
            ' INSERT ... SELECT takes the new type's ListNo in the same statement. C01 is put in
            ' TableState 2, and the board check later expects that state to be the one recoloured
            ' in the grid.
            Exec("INSERT INTO TCP_Table_Inform(TypeListNo,TableNo,TableName,TableState) SELECT ListNo,'C01','彩1',2 FROM TCP_Table_Type WHERE DListNo=@p0", p_strDListNo)
            ' frmConfig writes the program's .config through Application.ExecutablePath, here the
            ' test runner's own: that file has no appSettings, so the write fails with a message
            ' and leaves it as it was
            Dim p_strConfig As String = Nothing, p_strBefore As String = Nothing
            Ui.Run(Sub()
                       p_strConfig = Application.ExecutablePath & ".config"
                       p_strBefore = IO.File.ReadAllText(p_strConfig)
                       Ui.OnDialog(Of frmConfig)(Sub(f)
                                                     f.TextBoxD1.Text = "http://127.0.0.1/wx/"
                                                     ' Row index 2 of the grid is the state whose colour
                                                     ' the picker then changes; the assertions below read
                                                     ' it back by its name 维修.
                                                     f.DataGridView1.CurrentCell = f.DataGridView1.Rows(2).Cells(0)
                                                     f.ColorPickerDropDown1.SelectedColor = Color.Purple
                                                     ' BeginInvoke queues the ButtonX1 click on the
                                                     ' form's message loop instead of clicking inline, so
                                                     ' it runs only after this lambda has finished
                                                     ' setting the fields.
                                                     f.BeginInvoke(New MethodInvoker(AddressOf f.ButtonX1.PerformClick))
                                                 End Sub)
                       Main.ShowForm("frmConfig")
                   End Sub)
            Assert.Equal(p_strBefore, IO.File.ReadAllText(p_strConfig))
            Assert.Equal("http://127.0.0.1/wx/", Scalar("SELECT Item_Value FROM TR_Config WHERE Chain_No='0001' AND Item_Name='TCP:微信应用RUL'"))
            ' The colour is stored as the ARGB integer written out as text, so it is compared with
            ' Color.Purple.ToArgb.ToString.
            Assert.Equal(Color.Purple.ToArgb.ToString, Scalar("SELECT State_Color FROM TCP_Table_State WHERE State_Name='维修'"))
            Dim p_intBack As Integer
            Ui.Run(Sub()
                       Dim b As New frmBillView
                       b.Show()
                       Ui.Pump(800)
                       ' m_strRoomNo is matched against the table number; First throws if the
                       ' board drew no TableSuit for C01.
                       p_intBack = FindControls(Of TableSuit)(b).First(Function(s) s.m_strRoomNo = "C01").BackColor.ToArgb
                       b.Close()
                   End Sub)
            Assert.Equal(Color.Purple.ToArgb, p_intBack)
        Finally
            ' Restores the colour and the setting in the database before SignIn, then clears and
            ' reloads the settings held in main_ParamList, so that later tests start from the
            ' seeded values.
            Exec("UPDATE TCP_Table_State SET State_Color=@p0 WHERE State_Name='维修'", p_strOldColor)
            Exec("UPDATE TR_Config SET Item_Value='' WHERE Item_Name='TCP:微信应用RUL'")
            Assert.True(SignIn())
            Ui.Run(Sub()
                       main_ParamList.m_strWeiXinPayUrl = ""
                       LoadSystemConfigPart()
                   End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing business data is expected to be refused when the password dialog is cancelled or
    ''' given a wrong password, and to go through once the right one is typed.
    ''' </summary>
    <Fact>
    Public Sub ConfigClearsBusinessDataOnlyAfterThePassword()
        Assert.True(SignIn())
        Try
            Dim p_strDListNo = UseNewDepart("清空部13")
            ' One bill with one item is seeded in the new department, so the clear has rows to
            ' remove in both tables, linked by Bill_No.
            Exec("INSERT INTO TCP_Bill_Inform(Bill_No,DListNo,Chain_No,TableNo,BillState) VALUES('QK1300001',@p0,'0001','Q01',2)", p_strDListNo)
            Exec("INSERT INTO TCP_Bill_Item(Bill_No,ItemNo,ItemName) VALUES('QK1300001','0101','拍黄瓜')")
            Dim f As frmConfig = Nothing
            Ui.Run(Sub()
                       f = New frmConfig
                       f.Show()
                       ' Button2 leaves the password dialog without a password, and the count
                       ' below shows that the bill survived.
                       Ui.OnDialog(Of frmChainClearPswd)(Sub(d) d.Button2.PerformClick())
                       f.ButtonX6.PerformClick()
                   End Sub)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Bill_Inform WHERE DListNo=@p0", p_strDListNo)))
            Ui.Run(Sub()
                       Ui.OnDialog(Of frmChainClearPswd)(Sub(d)
                                                             d.TextBoxX1.Text = "999"
                                                             d.Button1.PerformClick()
                                                             ' The wrong password leaves m_blnUpdateFlag False
                                                             ' and raises the toast asserted later; the second
                                                             ' entry is then typed into the same dialog.
                                                             Assert.False(d.m_blnUpdateFlag)
                                                             d.TextBoxX1.Text = "123"
                                                             d.Button1.PerformClick()
                                                         End Sub)
                       f.ButtonX6.PerformClick()
                       f.Close()
                   End Sub)
            Assert.Contains("密码错误！", DevComponents.DotNetBar.ToastNotification.Messages)
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Bill_Inform WHERE DListNo=@p0", p_strDListNo)))
            ' The item row goes too, although it carries only Bill_No and no department.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TCP_Bill_Item WHERE Bill_No='QK1300001'")))
        Finally
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Seeds a second branch with one department and one shift, picks that department in
    ''' frmReSetCurrentChain, and checks the open chain, department and shift and the main label.
    ''' </summary>
    <Fact>
    Public Sub BranchAndDepartmentAreSwitched()
        Assert.True(SignIn())
        Try
            Exec("INSERT INTO Chain_Infor(Chain_No,Chain_Name,CityName,Web_Enabled) VALUES('0913','演示二店','北京',1)")
            Exec("INSERT INTO TCP_Depart_Inform(Chain_No,DepartName) VALUES('0913','西餐厅13')")
            ' The shift's DListNo comes from the new department's ListNo through INSERT ...
            ' SELECT, so the shift belongs to it.
            Exec("INSERT INTO TCP_Runs(DListNo,RunName,RunStart,RunEnd) SELECT ListNo,'夜宵','1900-01-01 22:00:00','1900-01-01 23:59:59' FROM TCP_Depart_Inform WHERE DepartName='西餐厅13'")
            Ui.Run(Sub()
                       Ui.OnDialog(Of frmReSetCurrentChain)(Sub(f)
                                                                Ui.Pump(300)
                                                                ' Column 2 of the list holds the department name, so
                                                                ' the row is picked by it.
                                                                SelectRow(f.ListView1, "西餐厅13", 2)
                                                                f.ButtonX1.PerformClick()
                                                            End Sub)
                       Main.ShowForm("frmReSetCurrentChain")
                   End Sub)
            With main_ParamList
                ' The shift expected is 夜宵, the only one seeded for that department.
                Assert.Equal("0913|演示二店|西餐厅13|夜宵", .m_strCurrentChainNo & "|" & .m_strCurrentChainName & "|" & .m_SelDepartName.m_strSelDepartName & "|" & .m_SelDepartName.m_strSelRunsName)
            End With
            Assert.Equal("营业部门: 西餐厅13", Main.LabelDepart.Text)
        Finally
            ' Cleanup removes shift, department and branch in the reverse order of their
            ' insertion, then signs in again.
            Exec("DELETE FROM TCP_Runs WHERE RunName='夜宵'")
            Exec("DELETE FROM TCP_Depart_Inform WHERE Chain_No='0913'")
            Exec("DELETE FROM Chain_Infor WHERE Chain_No='0913'")
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Writes a small JPEG as the home picture, signs in and builds a new frmMain, then tries each
    ''' layout item of the background menu in turn.
    ''' </summary>
    <Fact>
    Public Sub HomeBackgroundLayoutChangesFromItsMenu()
        Dim p_layouts As New List(Of String)
        Dim p_strPicture = IO.Path.Combine(Application.StartupPath, "tcpimage.jpg")    ' the home picture beside the program
        Using p_bmp As New Bitmap(40, 30)
            p_bmp.Save(p_strPicture, Imaging.ImageFormat.Jpeg)
        End Using
        Try
            Ui.Run(Sub()
                       Ui.OnDialog(Of frmLogin)(Sub(f)
                                                    f.ComboUser.Text = "001 管理员"
                                                    f.TextPswd.Text = "123"
                                                    f.ButtonOK.PerformClick()
                                                End Sub)
                       Ui.OnDialog(Of frmRunNameSel)(Sub(f) Ui.Raise(f.PView.Controls(0), "OnDoubleClick"))
                       ' Main is replaced by a fresh frmMain so that its home background loads the
                       ' picture just written.
                       Main = New frmMain
                       Main.Show()
                       Dim b = Main.MdiChildren.OfType(Of frmMainBk)().First()
                       ' A width of 40 shows that the background came from the 40 by 30 file
                       ' written above.
                       Assert.Equal(40, b.BackgroundImage.Width)
                       For Each p_item In {b.居中显示ToolStripMenuItem, b.缩放显示ToolStripMenuItem, b.按比例缩放ToolStripMenuItem, b.平铺显示ToolStripMenuItem}
                           p_item.PerformClick()
                           ' Each entry joins the form's BackgroundImageLayout name with the
                           ' stored display type number, so one list checks both after every
                           ' click.
                           p_layouts.Add(b.BackgroundImageLayout.ToString & main_ParamList.m_intMainBackImageDisplayType)
                       Next
                       Main.Hide()
                   End Sub)
            ' The order follows the menu items clicked: centre gives 1, stretch 2, zoom 3 and tile
            ' 0.
            Assert.Equal({"Center1", "Stretch2", "Zoom3", "Tile0"}, p_layouts)
        Finally
            IO.File.Delete(p_strPicture)
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Opens the version dialog from frmConfig's ButtonX4, records what it shows, and expects the
    ''' label's number to be written to VIP_Config.
    ''' </summary>
    <Fact>
    Public Sub ConfigSetsTheVersionNumberInTheDatabase()
        Assert.True(SignIn())
        Try
            Dim p_strShown As String = ""
            Ui.Run(Sub()
                       Dim f As New frmConfig
                       f.Show()
                       Ui.OnDialog(Of frmSysVerNo)(Sub(d)
                                                       ' Captured before either button is pressed, so the
                                                       ' expected pair is the dialog's state when it opens.
                                                       p_strShown = d.LabelT1.Text & "|" & d.TextBoxX1.Text
                                                       d.ButtonX1.PerformClick()
                                                       d.Button1.PerformClick()
                                                   End Sub)
                       f.ButtonX4.PerformClick()
                       f.Close()
                   End Sub)
            Assert.Equal("10038|0", p_strShown)
            Assert.Equal(10038L, CLng(Scalar("SELECT DepartAppVerNo FROM VIP_Config WHERE ListNo=1")))
        Finally
            ' DepartAppVerNo goes back to 0, the value the text box showed when the dialog opened.
            Exec("UPDATE VIP_Config SET DepartAppVerNo=0 WHERE ListNo=1")
        End Try
    End Sub

    ''' <summary>
    ''' Renames the open department and then saves a different one, checking that main_ParamList
    ''' follows the rename and keeps its flags.
    ''' </summary>
    <Fact>
    Public Sub RenamingTheOpenDepartmentKeepsItOpen()
        Assert.True(SignIn())
        Try
            Dim p_strDListNo = UseNewDepart("改名部13")
            ' The other department has both flags set to 1, so if its values reached the open one,
            ' the flags check would catch it.
            Exec("INSERT INTO TCP_Depart_Inform(Chain_No,DepartName,wxmall,wxautoprint) VALUES('0001','他部13',1,1)")
            Ui.Run(Sub()
                       Dim f As New frmDepartInform
                       f.Show()
                       SelectRow(f.ListView1, "改名部13")
                       f.TextBoxX1.Text = "新名部13"
                       f.ButtonX3.PerformClick()
                       f.Close()
                       ' Saving another department leaves the open one's flags as they are.
                       Dim g As New frmDepartInform
                       g.Show()
                       SelectRow(g.ListView1, "他部13")
                       g.ButtonX3.PerformClick()
                       g.Close()
                   End Sub)
            ' The key stays the same and the name takes the new value, so the open department is
            ' the same row under its new name.
            Assert.Equal(p_strDListNo & "|新名部13", main_ParamList.m_SelDepartName.m_strSelDepartListNo & "|" & main_ParamList.m_SelDepartName.m_strSelDepartName)
            ' Or of the two flags fails the assertion if either one is set.
            Assert.False(main_ParamList.m_SelDepartName.m_blnWXMallFlag Or main_ParamList.m_SelDepartName.m_blnWXAutoPrintFlag)
        Finally
            Assert.True(SignIn())
        End Try
    End Sub

    ''' <summary>
    ''' Picks a member type and edits its rate in frmVIPTypeRateEdit: a rate of 0 is refused with a
    ''' toast, and 85 is accepted and exposed through m_fltRateValue.
    ''' </summary>
    <Fact>
    Public Sub MemberTypeRateIsEditedForAChosenMemberType()
        Assert.True(SignIn())
        Dim p_strShown As String = ""
        Ui.Run(Sub()
                   Ui.OnDialog(Of frmVIPTypeList)(Sub(f)
                                                      SelectRow(f.ListView1, "银卡会员")
                                                      f.Button1.PerformClick()
                                                  End Sub)
                   Ui.OnDialog(Of frmVIPTypeRateEdit)(Sub(f)
                                                          ' The editor is expected to open with the chosen
                                                          ' type's name and its current rate of 100.
                                                          p_strShown = f.TextBoxX2.Text & "|" & f.TextBoxX3.Text
                                                          f.TextBoxX3.Text = "0"
                                                          f.Button1.PerformClick()
                                                          p_strShown &= "|" & f.m_blnUpdateFlag.ToString
                                                          f.TextBoxX3.Text = "85"
                                                          f.Button1.PerformClick()
                                                          p_strShown &= "|" & f.m_blnUpdateFlag.ToString & "|" & f.m_fltRateValue
                                                      End Sub)
                   Main.ShowForm("frmVIPTypeRateEdit")
               End Sub)
        Assert.Equal("银卡会员|100|False|True|85", p_strShown)
        Assert.Contains("折扣率必须大于零！", DevComponents.DotNetBar.ToastNotification.Messages)
    End Sub

    ''' <summary>
    ''' Picks a seeded top-up in frmVIPConsumeSelList, prints its voucher, and reads the printed PDF
    ''' back as text to find the amounts.
    ''' </summary>
    <Fact>
    Public Sub MemberTopUpVoucherPrintsToThePdfPrinter()
        Assert.True(SignIn())
        ' The pay ID is stored in Remarks after a PayID: prefix; the voucher label is expected to
        ' show it after No. without that prefix.
        Exec("INSERT INTO VIP_Consume_List(Remarks,Sub_No,VIP_ChainNo,PayType,PayFor,PayFree,LeaveSum,SalerName,TradeTime) " &
             "VALUES('PayID:WX2026031313001','88880001','0001','微信支付',1300.00,130.00,1930.00,'赵经理','2026-03-13 13:13:00')")
        ' Set one second before now, so the LastWriteTime filter below keeps a file written in the
        ' same moment the test started.
        Dim p_datStart = Date.Now.AddSeconds(-1)
        Dim p_strLabel As String = ""
        Ui.Run(Sub()
                   ' The list dialog's steps are queued with BeginInvoke, so they run after this
                   ' lambda returns; the dialog is closed once its button has been pressed.
                   Ui.OnDialog(Of frmVIPConsumeSelList)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                  ' Column 5 holds the amount, so the seeded row is
                                                                                                  ' found by its 1300.00 top-up.
                                                                                                  SelectRow(f.ListView1, "1300.00", 5)
                                                                                                  f.Button1.PerformClick()
                                                                                                  f.Close()
                                                                                              End Sub)))
                   Ui.OnDialog(Of frmVIPInputPayPrint)(Sub(f)
                                                           ' Both labels are read before either button is
                                                           ' pressed: the number from Remarks and the member
                                                           ' account the voucher is for.
                                                           p_strLabel = f.Label17.Text & "|" & f.Label3.Text
                                                           f.Button2.PerformClick()
                                                           f.Button1.PerformClick()
                                                       End Sub)
                   Main.ShowForm("frmVIPConsumeSelList")
               End Sub)
        Assert.Equal("No.WX2026031313001|会员账户: [V000001]张三", p_strLabel)
        Dim p_strText As String = ""
        ' Polls every half second for up to 60 seconds, since the printed file can appear some
        ' time after the print call returns.
        Dim p_datEnd = Date.Now.AddSeconds(60)
        While Not p_strText.Contains("WX2026031313001") AndAlso Date.Now < p_datEnd
            Thread.Sleep(500)
            ' Only PDFs changed since the test started are read, newest first, so an older voucher
            ' with the same number is not picked up.
            For Each p_file In New IO.DirectoryInfo("/var/spool/cups-pdf/out").GetFiles("*.pdf").Where(Function(x) x.LastWriteTime >= p_datStart).OrderByDescending(Function(x) x.LastWriteTime)
                ' pdftotext writes layout-preserving UTF-8 text to standard output, chosen by the
                ' final dash, and the test redirects that output here instead of writing a file.
                Dim p_proc = Process.Start(New ProcessStartInfo("pdftotext", "-enc UTF-8 -layout """ & p_file.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
                ' Reading all output before WaitForExit keeps the child process from blocking on a
                ' full pipe while the test waits for it to exit.
                Dim p_strPage = p_proc.StandardOutput.ReadToEnd()
                p_proc.WaitForExit()
                ' Exit For leaves only the file loop; the While then stops because p_strText now
                ' holds the number.
                If p_strPage.Contains("WX2026031313001") Then p_strText = p_strPage : Exit For
            Next
        End While
        ' If no page is found before the deadline, p_strText is still empty and these checks fail.
        ' The amounts are expected with two decimals, as seeded.
        Assert.Contains("充值金额: 1300.00", p_strText)
        Assert.Contains("赠送金额: 130.00", p_strText)
        Assert.Contains("账户余额: 1930.00", p_strText)
    End Sub

End Class
