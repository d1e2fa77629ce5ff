Imports DevComponents.DotNetBar

''' <summary>
''' Menu master data through the program's own forms: item types and items, kitchen
''' points, set meals, discount schemes, cost cards, the dictionary and sold-out counts. The tests
''' make their own types and items (TypeNo 9x) and open bills on tables of their own, M01 to M04.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' Shows the form modelessly, then pumps messages for 400 ms. This lets its Load work run and
    ''' its lists fill before a test reads or clicks anything on it.
    ''' </summary>
    Private Shared Sub ShowPumped(ByVal p_frm As Form)
        p_frm.Show()
        Ui.Pump(400)
    End Sub

    ''' <summary>
    ''' Finds the first row whose trimmed text in column p_intCol equals p_strText exactly; column 0
    ''' is the row's own Text. First throws when nothing matches, so a missing row fails the test
    ''' here rather than at a later click.
    ''' </summary>
    Private Shared Function Row(ByVal p_lv As ListView, ByVal p_strText As String, Optional ByVal p_intCol As Integer = 0) As ListViewItem
        Return p_lv.Items.Cast(Of ListViewItem)().First(Function(i) Trim(i.SubItems(p_intCol).Text) = p_strText)
    End Function

    ''' <summary>
    ''' The 100 ms pump lets the list's selection handlers run. For example, a type selected in
    ''' ListView2 refills the item list before one of its rows is selected or an edit button is
    ''' clicked.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal p_lv As ListView, ByVal p_strText As String, Optional ByVal p_intCol As Integer = 0)
        Row(p_lv, p_strText, p_intCol).Selected = True
        Ui.Pump(100)
    End Sub

    ''' <summary>
    ''' Answers the next dialog of type T once it has loaded, from the dialog's own message loop:
    ''' Mono's timer does not tick again while its handler runs, so a dialog or message box opened
    ''' from inside the tick that found the dialog would never be answered.
    ''' </summary>
    Private Shared Sub Answer(Of T As Form)(ByVal p_action As Action(Of T))
        ' BeginInvoke queues the answer on the dialog itself, so it runs only after the handler
        ' that spotted the dialog has returned. The 300 ms pump inside lets the dialog finish
        ' loading first. Every call site registers the answer before clicking the button that
        ' opens that dialog, and a nested dialog is answered the same way from inside the outer
        ' answer.
        Ui.OnDialog(Of T)(Sub(d) d.BeginInvoke(New MethodInvoker(Sub()
                                                                      Ui.Pump(300)
                                                                      p_action(d)
                                                                  End Sub)))
    End Sub

    ''' <summary>Opens a new bill on the table the way the table board does and saves its header.</summary>
    Private Shared Function OpenBill(ByVal p_strTableNo As String) As frmBillEdit
        ' The table number also serves as the table's display name. Every field is set before
        ' ShowPumped, so the values are in place when the form loads. ButtonA1 is clicked only
        ' after that, and the 200 ms pump lets its save settle before any dish is ordered.
        EnsureTable(p_strTableNo)
        Dim p_frm As New frmBillEdit
        p_frm.m_blnIsNewFlag = True
        p_frm.m_blnReadOnly = False
        p_frm.m_strBillNo = ""
        p_frm.m_strTableNo = p_strTableNo
        p_frm.m_strTableName = p_strTableNo
        ShowPumped(p_frm)
        p_frm.ButtonA1.PerformClick()
        Ui.Pump(200)
        Return p_frm
    End Function

    ''' <summary>Types a quick code into ItemView's box and presses Enter (orders the first dish found).</summary>
    Private Shared Sub OrderByCode(ByVal p_frm As frmBillEdit, ByVal p_strCode As String)
        ' The code goes into the quick-code box first. Ui.Raise then calls the box's OnKeyDown
        ' with Enter, the path a typed Enter takes, and the pump lets the ordered line reach the
        ' bill's list.
        p_frm.ItemView1.TextBox1.Text = p_strCode
        Ui.Raise(p_frm.ItemView1.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Ui.Pump(100)
    End Sub

    ''' <summary>Runs a statement of a test's own setup.</summary>
    ''' <summary>The rows of a query, fields joined by "|" and rows by ",".</summary>
    Private Shared Function Rows(ByVal p_strSql As String) As String
        ' Example: rows (0301, 可乐, 2.000) and (9601, 测试主菜, 2.000) give
        ' "0301|可乐|2.000,9601|测试主菜|2.000", and no rows give an empty string. Each value appears as
        ' its ToString output, so decimals keep the scale the database returns.
        Return String.Join(",", Query(p_strSql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>A type of department 1 with one menu item of its own; returns the item's ListNo.</summary>
    Private Shared Function NewItem(ByVal p_strTypeNo As String, ByVal p_strItemNo As String, ByVal p_strItemName As String) As Integer
        ' The type name is 测试类 plus the type number, e.g. 测试类88 for "88". Tests later find the
        ' type by that name in column 1 of the type list.
        Exec("INSERT INTO TCP_Item_Type(DListNo,TypeNo,TypeName) VALUES(1,@p0,@p1)", p_strTypeNo, "测试类" & p_strTypeNo)
        ' INSERT ... SELECT takes the ListNo of the type just inserted, so the new item belongs to
        ' it. The item gets its own code as spell code, unit 份, price 20, and RateFlag and
        ' OrderFlag of 1. The discount and set-meal tests rely on that price of 20.
        Exec("INSERT INTO TCP_Item_List(TypeListNo,ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,RateFlag,OrderFlag) " &
             "SELECT ListNo,@p0,@p1,@p0,'份',20,1,1 FROM TCP_Item_Type WHERE TypeNo=@p2", p_strItemNo, p_strItemName, p_strTypeNo)
        ' The item is found by its code, so each test uses a code of its own.
        Return CInt(Scalar("SELECT ListNo FROM TCP_Item_List WHERE ItemNo=@p0", p_strItemNo))
    End Function

    ''' <summary>
    ''' Creates type 91, renames it, adds item 9101 at 58 under it and renames the item, then finds
    ''' it on a bill by the spell code CSKY. The spell code is never typed; the assertion expects it
    ''' to follow the item's final name.
    ''' </summary>
    <Fact>
    Public Sub ItemTypeAndItemAreAddedEditedAndFoundByQuickCode()
        Assert.True(SignIn())
        Dim p_strFound As String = "", p_strTypeShown As String = ""
        Ui.Run(Sub()
                   Dim f As New frmItemList
                   ShowPumped(f)
                   ' Only the number and name are filled in, and Button1 saves the new type.
                   Answer(Of frmItemTypeEdit)(Sub(d)
                                                  d.TextBoxX1.Text = "91"
                                                  d.TextBoxX2.Text = "测试菜类"
                                                  d.Button1.PerformClick()
                                              End Sub)
                   f.ButtonX1.PerformClick()
                   ' Type names sit in column 1 of ListView2; the type selected here is the one
                   ' ButtonX2 then edits.
                   SelectRow(f.ListView2, "测试菜类", 1)
                   Answer(Of frmItemTypeEdit)(Sub(d)
                                                  d.TextBoxX2.Text = "测试热菜"
                                                  d.Button1.PerformClick()
                                              End Sub)
                   ' Only the name changes, so the stored row is expected to keep number 91 with
                   ' the new name.
                   f.ButtonX2.PerformClick()
                   SelectRow(f.ListView2, "测试热菜", 1)
                   ' The type combo is read before saving. It is expected to show the type
                   ' selected in ListView2 in number|name form.
                   Answer(Of frmItemListEdit)(Sub(d)
                                                  d.TextBoxX1.Text = "9101"
                                                  d.TextBoxX2.Text = "测试鸭"
                                                  d.TextBoxX6.Text = "58"
                                                  p_strTypeShown = d.ComboBoxEx1.Text
                                                  d.Button1.PerformClick()
                                                  d.Button2.PerformClick()
                                              End Sub)
                   ' ButtonT1 adds the item under the type selected in ListView2, so that
                   ' selection must come first.
                   f.ButtonT1.PerformClick()
                   SelectRow(f.ListView1, "9101")
                   Answer(Of frmItemListEdit)(Sub(d)
                                                  d.TextBoxX2.Text = "测试烤鸭"
                                                  d.Button1.PerformClick()
                                              End Sub)
                   ' ButtonT2 edits the item selected in ListView1; only its name changes, so the
                   ' price of 58 stays.
                   f.ButtonT2.PerformClick()
                   f.Close()
                   Dim b = OpenBill("M01")
                   ' The spell code filters the menu tiles, and the pump lets the filter run
                   ' before the first tile in ViewPanel is pressed.
                   b.ItemView1.TextBox1.Text = "CSKY"
                   Ui.Pump(100)
                   Dim p_strName As String = "", p_strUnit As String = "", p_strType As String = ""
                   Dim p_flt As Double, p_bln As Boolean, p_int As Integer
                   ' A left mouse-down on the first tile orders it. GetSelectItemNo returns the
                   ' item code and fills its ByRef arguments; p_bln receives every Boolean output
                   ' and is not read. Column 1 of the bill's first line shows the ordered name.
                   Ui.Raise(b.ItemView1.ViewPanel.Controls(0), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   p_strFound = b.ItemView1.GetSelectItemNo(p_strName, p_strUnit, p_flt, p_strType, p_bln, p_bln, p_bln, p_int, p_bln) &
                                "|" & p_strName & "|" & b.ListView1.Items(0).SubItems(1).Text
                   b.Dispose()
               End Sub)
        ' The rows are read back from the database; 58.00 shows that the price typed as 58 is
        ' stored with two decimals.
        Assert.Equal("91|测试热菜", String.Join("|", Query("SELECT TypeNo,TypeName FROM TCP_Item_Type WHERE TypeNo='91'").Rows(0).ItemArray))
        Assert.Equal("测试烤鸭|CSKY|58.00", String.Join("|", Query("SELECT ItemName,ItemSpell,ItemPrice FROM TCP_Item_List WHERE ItemNo='9101'").Rows(0).ItemArray))
        Assert.Equal("9101|测试烤鸭|测试烤鸭", p_strFound)
        Assert.EndsWith("|测试热菜", p_strTypeShown)
    End Sub

    ''' <summary>
    ''' 热菜 is expected to exist already as a type name, so adding it again must be refused with a
    ''' toast. Item code 0201 is expected to exist too, and its refusal comes as a message box.
    ''' </summary>
    <Fact>
    Public Sub DuplicateTypeNameAndItemCodeAreRefused()
        Assert.True(SignIn())
        NewItem("88", "8801", "测试原名菜")
        ' Both message stores are cleared so the assertions see only this test's messages. The
        ' toast assertion compares the whole list, so exactly one toast may appear.
        Ui.Messages.Clear()
        ToastNotification.Messages.Clear()
        Ui.Run(Sub()
                   Dim f As New frmItemList
                   ShowPumped(f)
                   Answer(Of frmItemTypeEdit)(Sub(d)
                                                  d.TextBoxX2.Text = "热菜"
                                                  d.Button1.PerformClick()
                                                  d.Button2.PerformClick()
                                              End Sub)
                   f.ButtonX1.PerformClick()
                   SelectRow(f.ListView2, "测试类88", 1)
                   ' The selected type is saved unchanged; if it were judged a duplicate of
                   ' itself, a second toast would break the exact toast list asserted below.
                   Answer(Of frmItemTypeEdit)(Sub(d) d.Button1.PerformClick())
                   f.ButtonX2.PerformClick()
                   ' ListView2 still has 测试类88 selected, so ButtonT1 adds the item under that
                   ' type.
                   Answer(Of frmItemListEdit)(Sub(d)
                                                  d.TextBoxX1.Text = "0201"
                                                  d.TextBoxX2.Text = "测试重号菜"
                                                  d.Button1.PerformClick()
                                                  d.Button2.PerformClick()
                                              End Sub)
                   f.ButtonT1.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal({"已经存在项目类型名称为 热菜 的信息！"}, ToastNotification.Messages.ToArray())
        Assert.Contains("已经存在项目编号为:0201或项目名称为:测试重号菜 的信息！", Ui.LastMessage())
        ' Counts of 1 show that neither the refused add nor the unchanged edit created an extra
        ' type row.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_Type WHERE TypeName='热菜'")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_Type WHERE TypeName='测试类88'")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_List WHERE ItemName='测试重号菜'")))
    End Sub

    <Fact>
    Public Sub ItemInASetMealCannotBeDeletedAnotherCan()
        Assert.True(SignIn())
        NewItem("92", "9201", "测试套餐鸡")
        NewItem("93", "9301", "测试单点菜")
        ' The set meal has code 92 and one line pointing at item 9201; 9301 is in no set meal.
        Exec("INSERT INTO TCP_Package(DListNo,ItemNo,ItemName) VALUES(1,'92','测试套餐A')")
        Exec("INSERT INTO TCP_Package_List(PListNo,ItemNo,ItemName) SELECT ListNo,'9201','测试套餐鸡' FROM TCP_Package WHERE ItemName='测试套餐A'")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim f As New frmItemList
                   ShowPumped(f)
                   SelectRow(f.ListView2, "测试类92", 1)
                   SelectRow(f.ListView1, "9201")
                   ' ButtonT3 deletes the selected item. For 9201 the delete is refused because a
                   ' set meal lists it, and the message names that meal as code|name. The pumps
                   ' let each delete finish before the selection changes.
                   f.ButtonT3.PerformClick()
                   Ui.Pump(300)
                   SelectRow(f.ListView2, "测试类93", 1)
                   SelectRow(f.ListView1, "9301")
                   f.ButtonT3.PerformClick()
                   Ui.Pump(300)
                   f.Close()
               End Sub)
        ' Messages(0) is the first message after the clear, which is the refusal. The counts show
        ' 9201 kept and 9301 deleted.
        Assert.Contains("套餐:92|测试套餐A", Ui.Messages(0))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_List WHERE ItemNo='9201'")))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TCP_Item_List WHERE ItemNo='9301'")))
    End Sub

    <Fact>
    Public Sub KitchenPointGetsItsItemTypes()
        Assert.True(SignIn())
        NewItem("94", "9401", "测试凉拌")
        NewItem("95", "9501", "测试果汁")
        Dim p_strList As String = ""
        Ui.Run(Sub()
                   Dim f As New frmItemProduct
                   ShowPumped(f)
                   ' The kitchen point is added with only its name, and Button1 saves it.
                   Answer(Of frmItemProductEdit)(Sub(d)
                                                     d.TextBoxX2.Text = "测试档口"
                                                     d.Button1.PerformClick()
                                                 End Sub)
                   f.ButtonX1.PerformClick()
                   ' Kitchen point names sit in column 0 of ListView2; ButtonT1 then works on the
                   ' point selected here.
                   SelectRow(f.ListView2, "测试档口")
                   ' The selection dialog shows type names in column 1. Both test types are
                   ' checked, and Button2 confirms.
                   Answer(Of frmItemTypeSelList)(Sub(d)
                                                     Row(d.ListView1, "测试类94", 1).Checked = True
                                                     Row(d.ListView1, "测试类95", 1).Checked = True
                                                     d.Button2.PerformClick()
                                                 End Sub)
                   f.ButtonT1.PerformClick()
                   ' Collects the assigned type names from column 1 of ListView1 in the list's own
                   ' order; 94 is expected before 95.
                   p_strList = String.Join(",", f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                   f.Close()
               End Sub)
        Assert.Equal("测试类94,测试类95", p_strList)
        ' Two link rows are expected for the point, joined through PListNo to the point's ListNo
        ' in department 1.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM TCP_Product_Type a JOIN TCP_Product_List b ON a.PListNo=b.ListNo WHERE b.ProductName='测试档口' AND b.DListNo=1")))
    End Sub

    <Fact>
    Public Sub SetMealGetsItsDishesAndPrice()
        Assert.True(SignIn())
        NewItem("96", "9601", "测试主菜")
        Ui.Run(Sub()
                   Dim f As New frmPackage
                   ShowPumped(f)
                   ' Code 96 and the name are set, and Button1 saves the set meal before any line
                   ' is added. Each pass of the loop then adds one dish.
                   Answer(Of frmPackageEdit)(Sub(d)
                                                 d.TextBox6.Text = "96"
                                                 d.TextBox1.Text = "测试套餐B"
                                                 d.Button1.PerformClick()
                                                 For Each p_strCode In {"9601", "0301"}
                                                     ' The answers are nested. Once the line dialog
                                                     ' loads, it registers the answer for the item picker
                                                     ' and presses ButtonX1 to open it. In the picker the
                                                     ' code is typed, Button0 searches and Button2 takes
                                                     ' the found item. Back in the line dialog the count
                                                     ' is set to 2 and saved.
                                                     Answer(Of frmPackageItemEdit)(Sub(i)
                                                                                       Answer(Of frmItemSelList)(Sub(s)
                                                                                                                     s.TextBox1.Text = p_strCode
                                                                                                                     s.Button0.PerformClick()
                                                                                                                     s.Button2.PerformClick()
                                                                                                                 End Sub)
                                                                                       i.ButtonX1.PerformClick()
                                                                                       i.TextBoxX6.Text = "2"
                                                                                       i.Button1.PerformClick()
                                                                                   End Sub)
                                                     d.ButtonX1.PerformClick()
                                                 Next
                                                 d.Button2.PerformClick()
                                             End Sub)
                   f.ButtonX1.PerformClick()
                   f.Close()
               End Sub)
        ' ItemCount 4 is the two lines of 2 each. ItemValue 52.00 is expected to be 2 × 20 for
        ' 9601 plus 2 × 0301's price, so the test relies on 0301 being priced at 6.
        Assert.Equal("4.000|52.00", String.Join("|", Query("SELECT ItemCount,ItemValue FROM TCP_Package WHERE ItemName='测试套餐B'").Rows(0).ItemArray))
        ' Lines are ordered by code, so 0301 comes before 9601; 0301's name comes from the menu
        ' through the picker.
        Assert.Equal("0301|可乐|2.000,9601|测试主菜|2.000", Rows("SELECT a.ItemNo,a.ItemName,a.ItemCount FROM TCP_Package_List a JOIN TCP_Package b ON a.PListNo=b.ListNo " &
                                                            "WHERE b.ItemName='测试套餐B' ORDER BY a.ItemNo"))
    End Sub

    <Fact>
    Public Sub DiscountSchemeGetsRatesPerTypeAndAppliesOnABill()
        Assert.True(SignIn())
        NewItem("97", "9701", "测试折扣菜")
        ' 9702 shares 9701's type but has RateFlag 0, so it should keep full price when the scheme
        ' is applied.
        Exec("INSERT INTO TCP_Item_List(TypeListNo,ItemNo,ItemName,ItemPrice,RateFlag,OrderFlag) SELECT TypeListNo,'9702','测试不折菜',20,0,1 FROM TCP_Item_List WHERE ItemNo='9701'")
        Dim p_strRates As String = ""
        Ui.Run(Sub()
                   Dim f As New frmRateType
                   ShowPumped(f)
                   ' Button1 saves the scheme's name before any per-type rate is set. The type row
                   ' is then selected, and ButtonX1 opens the rate dialog, where 80 is entered.
                   Answer(Of frmRateTypeEdit)(Sub(d)
                                                  d.TextBoxX1.Text = "测试八折"
                                                  d.Button1.PerformClick()
                                                  SelectRow(d.ListView1, "测试类97", 1)
                                                  Answer(Of frmRateTypeEditSub)(Sub(s)
                                                                                    s.TextBoxX2.Text = "80"
                                                                                    s.Button1.PerformClick()
                                                                                End Sub)
                                                  d.ButtonX1.PerformClick()
                                                  ' Column 3 shows the rate as a percentage, so 80
                                                  ' becomes "80.00%".
                                                  p_strRates = Row(d.ListView1, "测试类97", 1).SubItems(3).Text
                                                  d.Button2.PerformClick()
                                              End Sub)
                   f.ButtonX1.PerformClick()
                   f.Close()
                   Dim b = OpenBill("M02")
                   OrderByCode(b, "9701")
                   OrderByCode(b, "9702")
                   ' ButtonB1 is pressed after both dishes are ordered. ButtonB4 opens the rate
                   ' dialog, which is answered by choosing the scheme in its ListView2 and
                   ' pressing Button3.
                   b.ButtonB1.PerformClick()
                   Answer(Of frmBillSetRate)(Sub(s)
                                                 SelectRow(s.ListView2, "测试八折")
                                                 s.Button3.PerformClick()
                                             End Sub)
                   b.ButtonB4.PerformClick()
                   b.Dispose()
               End Sub)
        Assert.Equal("80.00%", p_strRates)
        ' Worked numbers: 9701 at 20 with rate 80 gives 16.00. 9702 has RateFlag 0, so it keeps
        ' rate 100.00 and value 20.00.
        Assert.Equal("9701|80.00|16.00,9702|100.00|20.00", Rows("SELECT ItemNo,ItemRate,ItemValue FROM TCP_Bill_Item WHERE ItemNo LIKE '970%' ORDER BY ItemNo"))
    End Sub

    <Fact>
    Public Sub CostCardLineIsAddedOnceAMaterial()
        Assert.True(SignIn())
        Dim p_intItem = NewItem("98", "9801", "测试炒花生")
        ToastNotification.Messages.Clear()
        Ui.Run(Sub()
                   Dim f As New frmItemStockList
                   ShowPumped(f)
                   SelectRow(f.ListView2, "测试类98", 1)
                   SelectRow(f.ListView1, "9801")
                   ' The same material, 9002, is added twice with 0.2. The first save adds a line,
                   ' and the second is refused with a toast.
                   For p_intI = 1 To 2
                       Answer(Of frmItemStockEdit)(Sub(d)
                                                       Answer(Of frmItemSelList)(Sub(s)
                                                                                     ' The picker lists material codes in column 0 of its
                                                                                     ' ListView1, and Button2 takes the selected one.
                                                                                     SelectRow(s.ListView1, "9002")
                                                                                     s.Button2.PerformClick()
                                                                                 End Sub)
                                                       d.ButtonX1.PerformClick()
                                                       d.TextBoxX2.Text = "0.2"
                                                       d.Button1.PerformClick()
                                                       d.Button2.PerformClick()
                                                   End Sub)
                       f.ButtonX1.PerformClick()
                   Next
                   ' The cost card in ListView3 has the material code in column 1 and its name in
                   ' column 2.
                   Assert.Equal("花生米", Row(f.ListView3, "9002", 1).SubItems(2).Text)
                   f.Close()
               End Sub)
        Assert.Contains("该库存项目已在成本卡中！", ToastNotification.Messages)
        ' Exactly one cost-card row is expected for the item, with count 0.200, so the refused
        ' second save added nothing.
        Assert.Equal("14|0.200", Rows("SELECT SItemListNo,ItemCount FROM TCP_Item_Stock_Item WHERE MListNo=" & p_intItem))
    End Sub

    <Fact>
    Public Sub PayMethodAddedToTheDictionaryIsOfferedAtCheckout()
        Assert.True(SignIn())
        Dim p_strMethods As String = ""
        Ui.Run(Sub()
                   Dim f As New frmBasicTypeList
                   ShowPumped(f)
                   ' Setting ComboBox1's text picks the dictionary category, and the new entry is
                   ' added to that category.
                   f.ComboBox1.Text = "CP付款方式"
                   Answer(Of frmBasicTypeEdit)(Sub(d)
                                                   d.TextBoxX3.Text = "测试储值"
                                                   d.ButtonX1.PerformClick()
                                               End Sub)
                   f.ButtonX1.PerformClick()
                   Assert.NotNull(Row(f.ListView1, "测试储值"))
                   f.Close()
                   ' The checkout form opens with no bill and a zero amount, only to read the
                   ' payment methods it lists in ListView1.
                   Dim r As New frmReckon
                   r.m_strBillNo = ""
                   r.m_fltFactValue = 0
                   ShowPumped(r)
                   p_strMethods = String.Join(",", r.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                   r.Close()
               End Sub)
        Assert.Contains("测试储值", p_strMethods)
        ' The new entry is expected to be stored under the category with Chain_No 0001.
        Assert.Equal("0001", Scalar("SELECT Chain_No FROM TR_Basic_Item WHERE Item_Type='CP付款方式' AND Item_Name='测试储值'"))
    End Sub

    <Fact>
    Public Sub RenamedUnitIsCarriedToTheItemsUsingIt()
        Assert.True(SignIn())
        NewItem("99", "9901", "测试单位菜")
        ' The unit entry is inserted directly and item 9901 is set to use it, so the rename
        ' through the form is the only step under test.
        Exec("INSERT INTO TR_Basic_Item(Item_Type,Item_Name,Chain_No,OrderNo) VALUES('项目单位','测试盅','0001',20)")
        Exec("UPDATE TCP_Item_List SET ItemUnite='测试盅' WHERE ItemNo='9901'")
        Ui.Run(Sub()
                   Dim f As New frmBasicTypeList
                   ShowPumped(f)
                   f.ComboBox1.Text = "项目单位"
                   SelectRow(f.ListView1, "测试盅")
                   Answer(Of frmBasicTypeEdit)(Sub(d)
                                                   d.TextBoxX3.Text = "测试煲"
                                                   d.ButtonX1.PerformClick()
                                               End Sub)
                   ' ButtonX2 edits the selected unit. Saving the new name should rename the
                   ' entry, leaving no row with the old name, and should carry the name to the
                   ' items using it.
                   f.ButtonX2.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal("测试煲", Scalar("SELECT ItemUnite FROM TCP_Item_List WHERE ItemNo='9901'"))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TR_Basic_Item WHERE Item_Name='测试盅'")))
    End Sub

    <Fact>
    Public Sub SoldOutItemIsRefusedPastItsCountAndReleased()
        Assert.True(SignIn())
        NewItem("90", "9091", "测试限量菜")
        ToastNotification.Messages.Clear()
        Ui.Run(Sub()
                   Dim f As New frmItemSellClear
                   ShowPumped(f)
                   ' Tab index 1 shows the items that can be limited, and the pump lets that list
                   ' fill before 9091 is selected.
                   f.TabControl1.SelectedTabIndex = 1
                   Ui.Pump(200)
                   SelectRow(f.ListView2, "9091")
                   ' The sold-out count is set to 1. The edit dialog is opened by a double-click
                   ' on the selected row, raised through OnDoubleClick.
                   Answer(Of frmItemSellClearEdit)(Sub(d)
                                                       d.TextBoxX1.Text = "1"
                                                       d.Button1.PerformClick()
                                                   End Sub)
                   Ui.Raise(f.ListView2, "OnDoubleClick")
                   Ui.Pump(300)
                   f.Close()
                   Dim b = OpenBill("M03")
                   OrderByCode(b, "9091")
                   ' ButtonB1 saves the first order and uses up the count of 1. The second order
                   ' of the same dish is then refused with a toast, so only one bill line is
                   ' stored.
                   b.ButtonB1.PerformClick()
                   OrderByCode(b, "9091")
                   b.Dispose()
               End Sub)
        Assert.Contains("测试限量菜已沽清，不能点单！", ToastNotification.Messages)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM TCP_Bill_Item WHERE ItemNo='9091'")))
        Ui.Run(Sub()
                   Dim f As New frmItemSellClear
                   ShowPumped(f)
                   ' On reopening, the limited items appear in ListView1. Checking 9091 and
                   ' pressing Button5 releases it, which resets both flag and count to zero.
                   Row(f.ListView1, "9091").Checked = True
                   f.Button5.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal("0|0.000", Rows("SELECT SellClearFlag,SellClearCount FROM TCP_Item_List WHERE ItemNo='9091'"))
    End Sub

    <Fact>
    Public Sub SavingMoreThanTheSoldOutCountLeftIsRefused()
        Assert.True(SignIn())
        NewItem("89", "8991", "测试余二菜")
        ' The count of 2 is set directly, without the sold-out form.
        Exec("UPDATE TCP_Item_List SET SellClearFlag=1,SellClearCount=2 WHERE ItemNo='8991'")
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim b = OpenBill("M04")
                   ' Three portions are ordered before anything is saved; the refusal comes when
                   ' ButtonB1 saves, because three exceed the two left.
                   For p_intI = 1 To 3
                       OrderByCode(b, "8991")
                   Next
                   b.ButtonB1.PerformClick()
                   b.Dispose()
               End Sub)
        Assert.Contains("菜品：8991|测试余二菜 已沽清不能保存点单！", String.Join(";", Ui.Messages))
        ' The count stays 2 and no bill line exists, so the whole save is refused rather than cut
        ' down to two portions.
        Assert.Equal("2.000", Scalar("SELECT SellClearCount FROM TCP_Item_List WHERE ItemNo='8991'").ToString)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM TCP_Bill_Item WHERE ItemNo='8991'")))
    End Sub
End Class
