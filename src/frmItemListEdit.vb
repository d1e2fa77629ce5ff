' Dialog that creates or edits one item row in TCP_Item_List. On load it fills the unit list, then
' either loads the row named by m_strListNo or prefills the type passed in m_strTypeListNo and
' m_strTypeName, depending on m_blnNewFlag. Saving validates the number and name and checks for a
' duplicate number or name within the selected department. It then builds an INSERT or UPDATE by
' string concatenation, quoting text with SqlText, runs it through RunCommSql and logs the change
' with WriteUsedInform. The public fields must be set before the form loads, because Load reads
' them once.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Public Class frmItemListEdit
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Set True once a save or a type change has been written. Load resets it to False at its very
    ''' end, so it reflects only changes made while this form instance is open, and it stays
    ''' readable after Close.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Chooses the mode. True inserts a new row with the type from m_strTypeListNo; False loads and
    ''' updates the row keyed by m_strListNo. It must be set before Load runs.
    ''' </summary>
    Public m_blnNewFlag As Boolean

    ''' <summary>
    ''' ListNo of the row being edited. It is concatenated unquoted into WHERE clauses, so it must
    ''' hold a numeric value; the insert path never reads it.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Type key for a new item. It is written unquoted as TypeListNo in the INSERT and shown
    ''' together with m_strTypeName as "no|name" in ComboBoxEx1.
    ''' </summary>
    Public m_strTypeListNo As String
    Public m_strTypeName As String

    ''' <summary>
    ''' Number as loaded from the database, captured after InitItemInfor. SaveItem compares it with
    ''' the edited text to decide whether GetItemNoHadPage and the duplicate check run, and uses it
    ''' in the change log.
    ''' </summary>
    Private m_strOldItemNo As String
    ''' <summary>
    ''' Name as loaded. It pairs with m_strOldItemNo for the same comparison and for the
    ''' "old-&gt;new" log text.
    ''' </summary>
    Private m_strOldItemName As String

    ''' <summary>
    ''' True while code itself fills the text boxes. TextBoxX2_TextChanged returns early while it is
    ''' set, so a stored TextBoxX3 value is not replaced by one derived from the name.
    ''' </summary>
    Private m_blnFristRef As Boolean

    ''' <summary>
    ''' Save button, also reached by F1. After a successful save it either closes the form or, when
    ''' CheckBox4 is checked, resets the fields for the next new item and advances the number by
    ''' one.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Button1.Click
        ' Runtime errors here are dropped silently; SaveItem shows its own messages for validation
        ' and database failures.
        On Error GoTo ErrHand
        ' A failed save leaves the form open with the user's input intact.
        If Not SaveItem() Then
            Exit Sub
        End If
        If CheckBox4.Checked = True Then
            ' The row was written, so the flag is set even though the form stays open for the next
            ' entry.
            m_blnUpdateFlag = True
            ' Suppresses the TextBoxX2_TextChanged derivation while the fields below are cleared.
            m_blnFristRef = True
            TextBoxX2.Text = ""
            TextBoxX3.Text = ""
            TextBoxX4.Text = ""
            TextBoxX5.Text = ""
            TextBoxX6.Text = ""
            TextBoxX7.Text = ""
            TextBoxX8.Text = ""
            TextBoxX9.Text = ""
            TextBoxX10.Text = ""
            TextBoxX11.Text = ""
            TextBoxP1.Text = ""
            TextBoxP2.Text = ""
            TextBoxP3.Text = ""
            TextBoxP4.Text = ""
            ' Time fields restart at "0", matching Load's defaults. Type, unit and all check boxes
            ' keep their current values, so the next item inherits them.
            TextBoxT1.Text = "0"
            TextBoxT2.Text = "0"
            TextBoxT3.Text = "0"
            TextBoxT4.Text = "0"
            Dim strTmp As String
            strTmp = Trim(TextBoxX1.Text)
            ' The numeric increment would drop leading zeros, so a prefix of two or one zeros is
            ' cut off, the rest is incremented and the prefix is put back. For example, "0012"
            ' gives "0013", "0099" gives "00100" (the width grows), "012" gives "013" and "15"
            ' gives "16".
            If Mid(strTmp, 1, 2) = "00" Then
                TextBoxX1.Text = "00" & Trim(CStr(main_ParamList.StringToLong(Mid(TextBoxX1.Text, 3)) + 1))
            ElseIf Mid(strTmp, 1, 1) = "0" Then
                TextBoxX1.Text = "0" & Trim(CStr(main_ParamList.StringToLong(Mid(TextBoxX1.Text, 2)) + 1))
            Else
                TextBoxX1.Text = Trim(CStr(main_ParamList.StringToLong(TextBoxX1.Text) + 1))
            End If
            ' Places the caret at the end of the new number so typing continues after it.
            TextBoxX1.SelectionStart = Len(TextBoxX1.Text)

            ' Focus goes to the name when it can be edited, so the next item can be typed straight
            ' away.
            If TextBoxX2.Enabled Then
                TextBoxX2.Focus()
            Else
                TextBoxX1.Focus()
            End If
            ' Re-enables name-to-TextBoxX3 derivation for the user's typing.
            m_blnFristRef = False
        Else
            ' Single-entry mode marks the change before closing.
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
ErrHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Cancel, also reached by Escape. It closes without saving; m_blnUpdateFlag keeps whatever
    ''' earlier saves in this session set.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form-level shortcuts. Key code 112 (F1) saves, but only while the save button is enabled;
    ''' key code 27 (Escape) cancels.
    ''' </summary>
    Private Sub frmItemListEdit_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 112 Then
            If Button1.Enabled = True Then
                Call Button1_Click(eventSender, eventArgs)
            End If
        ElseIf KeyCode = 27 Then
            Call Button2_Click(eventSender, eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Resets every input to its default, fills the unit list, then loads the record or prefills
    ''' the type. IntBasciInform clears ComboBoxEx2 and empties its text, so it must run before
    ''' InitItemInfor puts the stored unit in.
    ''' </summary>
    Private Sub frmItemListEdit_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Load
        Call SetFormIcon(Me)

        ' Raised so the clearing and loading below do not derive TextBoxX3 from the name.
        m_blnFristRef = True

        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX7.Text = ""
        TextBoxX8.Text = ""
        TextBoxX9.Text = ""
        TextBoxX10.Text = ""
        TextBoxX11.Text = ""
        TextBoxP1.Text = ""
        TextBoxP2.Text = ""
        TextBoxP3.Text = ""
        TextBoxP4.Text = ""
        TextBoxT1.Text = "0"
        TextBoxT2.Text = "0"
        TextBoxT3.Text = "0"
        TextBoxT4.Text = "0"
        ComboBoxEx1.Text = ""
        ' Defaults for a new item: CheckBox1 (stored inverted as DisEnabled=0), CheckBox5 and
        ' CheckBox8 are checked, and the other flags are cleared.
        CheckBox1.Checked = True
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox5.Checked = True
        CheckBox6.Checked = False
        CheckBox7.Checked = False
        CheckBox8.Checked = True
        CheckBox9.Checked = False
        CheckBox10.Checked = False
        CheckBox11.Checked = False
        CheckBox12.Checked = False

        ' Cleared so that new mode compares against empty values. Edit mode overwrites them at the
        ' end of InitItemInfor.
        m_strOldItemNo = ""
        m_strOldItemName = ""

        Call IntBasciInform()
        ' In edit mode, continuous entry is turned off because the save path updates one fixed
        ' ListNo. Button3 is offered only here because it updates an existing row.
        If m_blnNewFlag = False Then
            CheckBox4.Enabled = False
            CheckBox4.Checked = False
            Call InitItemInfor()
            ' GroupBox1 is synced explicitly because CheckBox3_CheckedChanged fires only on a
            ' change. A stored TimeFlag of 0 leaves CheckBox3 at its False default and raises no
            ' event.
            If CheckBox3.Checked Then
                GroupBox1.Enabled = True
            Else
                GroupBox1.Enabled = False
            End If
            Button3.Visible = True
        Else
            ' In new mode no type list is loaded. The passed-in type is added as the only entry
            ' and selected, in the same "no|name" form InitItemInfor uses.
            ComboBoxEx1.Items.Add(Trim(m_strTypeListNo) & "|" & Trim(m_strTypeName))
            ComboBoxEx1.Text = Trim(m_strTypeListNo) & "|" & Trim(m_strTypeName)
            CheckBox4.Enabled = True
            CheckBox4.Checked = True
            Button3.Visible = False
        End If

        m_blnFristRef = False
        ' Focus is set later from Timer1, once the form is shown; a Focus call during Load has no
        ' effect because the form is not visible yet.
        Timer1.Enabled = True
        ' Cleared last so nothing done during loading counts as a change.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Refills ComboBoxEx2 with Item_Name values from TR_Basic_Item for one fixed Item_Type. It
    ''' takes rows for the current chain plus rows with an empty Chain_No, sorted by name. An error
    ''' leaves the list as far as it got, with no message.
    ''' </summary>
    Private Sub IntBasciInform()
        On Error GoTo ErrHand

        ComboBoxEx2.Items.Clear()
        ' A blank first entry lets the user choose no unit.
        ComboBoxEx2.Items.Add("")

        ' sqlstr and mds are shared variables that every query step in this form overwrites. Each
        ' result set must be read fully before the next query runs.
        sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='项目单位' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i, Total As Long
                Total = mds.Tables(0).Rows.Count
                If Total > 0 Then
                    ' Turns the row count into the last index. An empty result is already skipped
                    ' by the Total > 0 guard above.
                    Total = Total - 1
                    For i = 0 To Total
                        ' Null names are skipped; the others are trimmed before being added.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            ComboBoxEx2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        End If
                    Next
                End If
            End If

            ' Empties the shared dataset once its rows have been copied.
            mds.Clear()
        End If

        ComboBoxEx2.Text = ""

        Exit Sub

ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Loads the row with ListNo = m_strListNo, joined to TCP_Item_Type for its type name, and
    ''' copies each column into its control. Null text columns become empty strings, and flag
    ''' columns become check states where any value above 0 means checked. If no row matches, the
    ''' controls keep Load's defaults. Errors are shown in a message box.
    ''' </summary>
    Private Sub InitItemInfor()
        On Error GoTo ErrHand

        ' m_strListNo is placed unquoted, so it must be numeric for the query to parse.
        sqlstr = "SELECT a.*,b.TypeName FROM TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And a.ListNo=" & Trim(m_strListNo)

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemNo")) Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemNo"))
                    Else
                        TextBoxX1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
                    Else
                        TextBoxX2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpell")) Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("ItemSpell"))
                    Else
                        TextBoxX3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpec")) Then
                        TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("ItemSpec"))
                    Else
                        TextBoxX4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BarCode")) Then
                        TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("BarCode"))
                    Else
                        TextBoxX5.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPrice")) Then
                        ' Numeric columns are turned into text with ToString before trimming.
                        TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPrice").ToString)
                    Else
                        TextBoxX6.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPriceV1")) Then
                        TextBoxP1.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPriceV1").ToString)
                    Else
                        TextBoxP1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPriceV2")) Then
                        TextBoxP2.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPriceV2").ToString)
                    Else
                        TextBoxP2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPriceV3")) Then
                        TextBoxP3.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPriceV3").ToString)
                    Else
                        TextBoxP3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPriceV4")) Then
                        TextBoxP4.Text = Trim(mds.Tables(0).Rows(0).Item("ItemPriceV4").ToString)
                    Else
                        TextBoxP4.Text = ""
                    End If


                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemCost")) Then
                        TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("ItemCost").ToString)
                    Else
                        TextBoxX7.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBoxX8.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBoxX8.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockPrice")) Then
                        TextBoxX9.Text = Trim(mds.Tables(0).Rows(0).Item("StockPrice").ToString)
                    Else
                        TextBoxX9.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReturnVal")) Then
                        TextBoxX10.Text = Trim(mds.Tables(0).Rows(0).Item("ReturnVal").ToString)
                    Else
                        TextBoxX10.Text = ""
                    End If

                    Dim strTmp As String

                    ' ComboBoxEx1 holds the type as "TypeListNo|TypeName". With a null TypeName
                    ' only the number appears. Button3 compares against this same format.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TypeListNo")) Then
                        strTmp = Trim(mds.Tables(0).Rows(0).Item("TypeListNo"))
                    Else
                        strTmp = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TypeName")) Then
                        strTmp = strTmp & "|" & Trim(mds.Tables(0).Rows(0).Item("TypeName"))
                    End If
                    ' Added as an item as well as set as the text, because this combo is not
                    ' otherwise filled.
                    ComboBoxEx1.Items.Add(strTmp)
                    ComboBoxEx1.Text = strTmp

                    ' The stored unit is added even if IntBasciInform already listed it, so a unit
                    ' no longer present in TR_Basic_Item can still be shown. Setting the text then
                    ' selects it.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemUnite")) Then
                        strTmp = Trim(mds.Tables(0).Rows(0).Item("ItemUnite"))
                        ComboBoxEx2.Items.Add(strTmp)
                        ComboBoxEx2.Text = strTmp
                    Else
                        ComboBoxEx2.Text = ""
                    End If

                    ' DisEnabled is inverted. A value of 0 or null shows CheckBox1 checked, and
                    ' any value above 0 clears it; SaveItem writes the inverse back.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DisEnabled")) Then
                        If mds.Tables(0).Rows(0).Item("DisEnabled") > 0 Then
                            CheckBox1.Checked = False
                        Else
                            CheckBox1.Checked = True
                        End If
                    Else
                        CheckBox1.Checked = True
                    End If

                    ' The remaining flags map directly. A value above 0 checks the box; 0, a
                    ' negative value or null clears it.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateFlag")) Then
                        If mds.Tables(0).Rows(0).Item("RateFlag") > 0 Then
                            CheckBox2.Checked = True
                        Else
                            CheckBox2.Checked = False
                        End If
                    Else
                        CheckBox2.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TimeFlag")) Then
                        If mds.Tables(0).Rows(0).Item("TimeFlag") > 0 Then
                            CheckBox3.Checked = True
                        Else
                            CheckBox3.Checked = False
                        End If
                    Else
                        CheckBox3.Checked = False
                    End If

                    ' A null StockFlag clears CheckBox5, even though new items default it to
                    ' checked.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockFlag")) Then
                        If mds.Tables(0).Rows(0).Item("StockFlag") > 0 Then
                            CheckBox5.Checked = True
                        Else
                            CheckBox5.Checked = False
                        End If
                    Else
                        CheckBox5.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("IntegFlag")) Then
                        If mds.Tables(0).Rows(0).Item("IntegFlag") > 0 Then
                            CheckBox6.Checked = True
                        Else
                            CheckBox6.Checked = False
                        End If
                    Else
                        CheckBox6.Checked = False
                    End If


                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PriceFlag")) Then
                        If mds.Tables(0).Rows(0).Item("PriceFlag") > 0 Then
                            CheckBox7.Checked = True
                        Else
                            CheckBox7.Checked = False
                        End If
                    Else
                        CheckBox7.Checked = False
                    End If


                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("OrderFlag")) Then
                        If mds.Tables(0).Rows(0).Item("OrderFlag") > 0 Then
                            CheckBox8.Checked = True
                        Else
                            CheckBox8.Checked = False
                        End If
                    Else
                        CheckBox8.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemLift")) Then
                        If mds.Tables(0).Rows(0).Item("ItemLift") > 0 Then
                            CheckBox9.Checked = True
                        Else
                            CheckBox9.Checked = False
                        End If
                    Else
                        CheckBox9.Checked = False
                    End If

                    ' Null time values become empty text, not the "0" set in Load. SaveItem then
                    ' passes that empty text to StringToLong or StringToDouble.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TimeP1")) Then
                        TextBoxT1.Text = Trim(mds.Tables(0).Rows(0).Item("TimeP1").ToString)
                    Else
                        TextBoxT1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TimeP2")) Then
                        TextBoxT2.Text = Trim(mds.Tables(0).Rows(0).Item("TimeP2").ToString)
                    Else
                        TextBoxT2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TimeP3")) Then
                        TextBoxT3.Text = Trim(mds.Tables(0).Rows(0).Item("TimeP3").ToString)
                    Else
                        TextBoxT3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TimeP4")) Then
                        TextBoxT4.Text = Trim(mds.Tables(0).Rows(0).Item("TimeP4").ToString)
                    Else
                        TextBoxT4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ShowMsgFlag")) Then
                        If mds.Tables(0).Rows(0).Item("ShowMsgFlag") > 0 Then
                            CheckBox10.Checked = True
                        Else
                            CheckBox10.Checked = False
                        End If
                    Else
                        CheckBox10.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wxmall")) Then
                        If mds.Tables(0).Rows(0).Item("wxmall") > 0 Then
                            CheckBox11.Checked = True
                        Else
                            CheckBox11.Checked = False
                        End If
                    Else
                        CheckBox11.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RecommendFlag")) Then
                        If mds.Tables(0).Rows(0).Item("RecommendFlag") > 0 Then
                            CheckBox12.Checked = True
                        Else
                            CheckBox12.Checked = False
                        End If
                    Else
                        CheckBox12.Checked = False
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wximage")) Then
                        TextBoxX11.Text = Trim(mds.Tables(0).Rows(0).Item("wximage").ToString)
                    Else
                        TextBoxX11.Text = ""
                    End If

                End If
            End If
            mds.Clear()
        End If

        ' Snapshot for SaveItem. It is taken after the controls are filled and trimmed the same
        ' way SaveItem trims the edited text, so unchanged fields compare equal.
        m_strOldItemNo = Trim(TextBoxX1.Text)
        m_strOldItemName = Trim(TextBoxX2.Text)
        Exit Sub

ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Validates the form, checks for a duplicate and writes the row. It returns True only when
    ''' RunCommSql reports success. It returns False after its own message for an empty number or
    ''' name or a duplicate, and also returns False when GetItemNoHadPage blocks a renumber.
    ''' </summary>
    Private Function SaveItem() As Boolean
        On Error GoTo ErrHand
        Dim dblItemCost As Double
        Dim dblItemPrice As Double
        Dim dblReturnVal As Double
        Dim lngTimeP1 As Long
        Dim lngTimeP2 As Long
        Dim lngTimeP3 As Long
        Dim dblTimeP4 As Double
        Dim dblPriceV1, dblPriceV2, dblPriceV3, dblPriceV4 As Double
        Dim intItemLift As Integer
        Dim intMsgFlag, intwxmall, intRecommend As Integer

        ' All numeric inputs are converted up front through main_ParamList, so both SQL branches
        ' use the same values. TimeP1 to TimeP3 become whole numbers, while TimeP4 and the prices
        ' keep fractions.
        dblItemCost = main_ParamList.StringToDouble(TextBoxX7.Text)
        lngTimeP1 = main_ParamList.StringToLong(TextBoxT1.Text)
        lngTimeP2 = main_ParamList.StringToLong(TextBoxT2.Text)
        lngTimeP3 = main_ParamList.StringToLong(TextBoxT3.Text)
        dblTimeP4 = main_ParamList.StringToDouble(TextBoxT4.Text)

        dblPriceV1 = main_ParamList.StringToDouble(TextBoxP1.Text)
        dblPriceV2 = main_ParamList.StringToDouble(TextBoxP2.Text)
        dblPriceV3 = main_ParamList.StringToDouble(TextBoxP3.Text)
        dblPriceV4 = main_ParamList.StringToDouble(TextBoxP4.Text)

        ' Check states become 0/1 integers so they can be concatenated into either statement.
        intMsgFlag = 0 : intwxmall = 0 : intRecommend = 0
        If CheckBox10.Checked Then
            intMsgFlag = 1
        End If

        If CheckBox11.Checked Then
            intwxmall = 1
        End If

        If CheckBox12.Checked Then
            intRecommend = 1
        End If

        intItemLift = 0
        If CheckBox9.Checked Then intItemLift = 1

        ' Every early Exit Function below returns this False.
        SaveItem = False
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("请输入项目编号！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            If TextBoxX1.Enabled Then
                TextBoxX1.Focus()
            End If
            Exit Function
        End If

        If Trim(TextBoxX2.Text) = "" Then
            MsgBox("请输入项目名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            If TextBoxX2.Enabled Then
                TextBoxX2.Focus()
            End If
            Exit Function
        End If


        dblItemPrice = main_ParamList.StringToDouble(TextBoxX6.Text)
        dblReturnVal = main_ParamList.StringToDouble(TextBoxX10.Text)
        ' In new mode, the insert is blocked by a match on number or name against any item whose
        ' type belongs to the selected department (b.DListNo). For example, adding number 1001
        ' with a fresh name still fails if that department already has an item numbered 1001.
        If m_blnNewFlag Then
            sqlstr = "Select a.ListNo From TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.ItemNo='" & SqlText(TextBoxX1.Text) & "' Or a.ItemName='" & SqlText(TextBoxX2.Text)
            sqlstr = sqlstr & "') And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' The dataset is cleared before the message because Exit Function skips
                        ' the Clear further down.
                        mds.Clear()
                        MsgBox("已经存在项目编号为:" & Trim(TextBoxX1.Text) & "或项目名称为:" & Trim(TextBoxX2.Text) & " 的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            ' The column list and the value list must stay in the same order. The check-box
            ' branches below supply the values from DisEnabled to RecommendFlag in sequence, so
            ' adding a column means editing both lists.
            sqlstr = "Insert Into TCP_Item_List(TypeListNo,ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,ItemCost,ItemSpec,BarCode,Remarks,"
            sqlstr = sqlstr & "DisEnabled,RateFlag,TimeFlag,StockFlag,IntegFlag,PriceFlag,StockPrice,TimeP1,TimeP2,TimeP3,TimeP4,OrderFlag,SellClearFlag,"
            sqlstr = sqlstr & "SellClearCount,SellClearTime,ItemLift,ReturnVal,ShowMsgFlag,wxmall,RecommendFlag,ItemPriceV1,ItemPriceV2,ItemPriceV3,ItemPriceV4)"
            sqlstr = sqlstr & " Values(" & Trim(m_strTypeListNo) & ",'" & SqlText(TextBoxX1.Text) & "','" & SqlText(TextBoxX2.Text) & "','"
            sqlstr = sqlstr & SqlText(TextBoxX3.Text) & "','" & SqlText(ComboBoxEx2.Text) & "'," & Trim(dblItemPrice.ToString) & "," & Trim(dblItemCost.ToString)
            sqlstr = sqlstr & ",'" & SqlText(TextBoxX4.Text) & "','" & SqlText(TextBoxX5.Text) & "','" & SqlText(TextBoxX8.Text) & "'"

            ' CheckBox1 is written inverted: checked means DisEnabled 0.
            If CheckBox1.Checked Then
                sqlstr = sqlstr & ",0"
            Else
                sqlstr = sqlstr & ",1"
            End If

            If CheckBox2.Checked Then
                sqlstr = sqlstr & ",1"
            Else
                sqlstr = sqlstr & ",0"
            End If

            If CheckBox3.Checked Then
                sqlstr = sqlstr & ",1"
            Else
                sqlstr = sqlstr & ",0"
            End If

            If CheckBox5.Checked Then
                sqlstr = sqlstr & ",1"
            Else
                sqlstr = sqlstr & ",0"
            End If

            If CheckBox6.Checked Then
                sqlstr = sqlstr & ",1"
            Else
                sqlstr = sqlstr & ",0"
            End If

            ' Both branches append PriceFlag, then a constant 0 for StockPrice, then TimeP1 to
            ' TimeP4; only the first value differs.
            If CheckBox7.Checked Then
                sqlstr = sqlstr & ",1,0," & Trim(lngTimeP1.ToString) & "," & Trim(lngTimeP2.ToString) & "," & Trim(lngTimeP3.ToString) & "," & Trim(dblTimeP4.ToString)
            Else
                sqlstr = sqlstr & ",0,0," & Trim(lngTimeP1.ToString) & "," & Trim(lngTimeP2.ToString) & "," & Trim(lngTimeP3.ToString) & "," & Trim(dblTimeP4.ToString)
            End If

            ' Appends OrderFlag, then 0 for both SellClearFlag and SellClearCount and a fixed
            ' SellClearTime literal. ItemLift, ReturnVal, ShowMsgFlag, wxmall and RecommendFlag
            ' follow.
            If CheckBox8.Checked Then
                sqlstr = sqlstr & ",1,0,0,'2010-01-01'," & Trim(intItemLift.ToString) & "," & Trim(dblReturnVal.ToString) & "," & Trim(intMsgFlag.ToString) & "," & Trim(intwxmall.ToString) & "," & Trim(intRecommend.ToString)
            Else
                sqlstr = sqlstr & ",0,0,0,'2010-01-01'," & Trim(intItemLift.ToString) & "," & Trim(dblReturnVal.ToString) & "," & Trim(intMsgFlag.ToString) & "," & Trim(intwxmall.ToString) & "," & Trim(intRecommend.ToString)
            End If
            ' The four PriceV values fill the last columns and close the value list.
            sqlstr = sqlstr & "," & Trim(dblPriceV1.ToString) & "," & Trim(dblPriceV2.ToString) & "," & Trim(dblPriceV3.ToString) & "," & Trim(dblPriceV4.ToString) & ")"

            Dim strTmp As String
            ' The same duplicate test is prefixed as a T-SQL IF NOT EXISTS, so the INSERT runs
            ' only if no match has appeared between the check above and this statement.
            strTmp = "If Not Exists(Select a.ListNo From TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.ItemNo='" & SqlText(TextBoxX1.Text) & "' Or a.ItemName='" & SqlText(TextBoxX2.Text)
            strTmp = strTmp & "') And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & ") "
            sqlstr = strTmp & sqlstr


            If RunCommSql(sqlstr, True, False, False) Then
                SaveItem = True
                ' Logs the new item as "number|name".
                Call WriteUsedInform("添加消费项目:" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
            End If

        Else
            ' Renumbering an existing item stops the save when GetItemNoHadPage returns True for
            ' the old number. This method shows nothing in that case.
            If (m_strOldItemNo <> Trim(TextBoxX1.Text)) Then
                If GetItemNoHadPage(m_strOldItemNo, False) Then
                    Exit Function
                End If
            End If

            ' The duplicate check runs only if the number or name changed, and it excludes the row
            ' itself by ListNo. Saving with unchanged number and name therefore never trips it.
            If (m_strOldItemNo <> Trim(TextBoxX1.Text)) Or (m_strOldItemName <> Trim(TextBoxX2.Text)) Then
                sqlstr = "Select a.ListNo From TCP_Item_List a,TCP_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.ItemNo='" & SqlText(TextBoxX1.Text) & "' Or a.ItemName='" & SqlText(TextBoxX2.Text)
                sqlstr = sqlstr & "') And b.DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo) & " And a.ListNo<>" & Trim(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在项目编号为:" & Trim(TextBoxX1.Text) & "或项目名称为:" & Trim(TextBoxX2.Text) & " 的信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
            End If


            ' The UPDATE leaves TypeListNo alone, since Button3 writes that directly, and sets the
            ' other editable columns. It does not touch StockPrice or the SellClear columns.
            sqlstr = "Update TCP_Item_List Set ItemNo='" & SqlText(TextBoxX1.Text) & "',ItemName='" & SqlText(TextBoxX2.Text) & "',ItemSpell='" & SqlText(TextBoxX3.Text) & "'"
            sqlstr = sqlstr & ",ItemUnite='" & SqlText(ComboBoxEx2.Text) & "',ItemPrice=" & Trim(dblItemPrice.ToString) & ",ItemSpec='" & SqlText(TextBoxX4.Text) & "'"
            sqlstr = sqlstr & ",BarCode='" & SqlText(TextBoxX5.Text) & "',ItemCost=" & Trim(dblItemCost.ToString) & ",Remarks='" & SqlText(TextBoxX8.Text) & "'"

            If CheckBox1.Checked Then
                sqlstr = sqlstr & ",DisEnabled=0"
            Else
                sqlstr = sqlstr & ",DisEnabled=1"
            End If

            If CheckBox2.Checked Then
                sqlstr = sqlstr & ",RateFlag=1"
            Else
                sqlstr = sqlstr & ",RateFlag=0"
            End If

            If CheckBox3.Checked Then
                sqlstr = sqlstr & ",TimeFlag=1"
            Else
                sqlstr = sqlstr & ",TimeFlag=0"
            End If

            If CheckBox6.Checked Then
                sqlstr = sqlstr & ",IntegFlag=1"
            Else
                sqlstr = sqlstr & ",IntegFlag=0"
            End If

            If CheckBox7.Checked Then
                sqlstr = sqlstr & ",PriceFlag=1"
            Else
                sqlstr = sqlstr & ",PriceFlag=0"
            End If

            ' Both branches carry the four TimeP values; only the StockFlag value differs.
            If CheckBox5.Checked Then
                sqlstr = sqlstr & ",StockFlag=1,TimeP1=" & Trim(lngTimeP1.ToString) & ",TimeP2=" & Trim(lngTimeP2.ToString) & ",TimeP3=" & Trim(lngTimeP3.ToString) & ",TimeP4=" & Trim(dblTimeP4.ToString)
            Else
                sqlstr = sqlstr & ",StockFlag=0,TimeP1=" & Trim(lngTimeP1.ToString) & ",TimeP2=" & Trim(lngTimeP2.ToString) & ",TimeP3=" & Trim(lngTimeP3.ToString) & ",TimeP4=" & Trim(dblTimeP4.ToString)
            End If

            ' Both branches set ItemLift, ReturnVal, ShowMsgFlag and wxmall; only the OrderFlag
            ' value differs.
            If CheckBox8.Checked Then
                sqlstr = sqlstr & ",OrderFlag=1,ItemLift=" & Trim(intItemLift.ToString) & ",ReturnVal=" & Trim(dblReturnVal.ToString) & ",ShowMsgFlag=" & Trim(intMsgFlag.ToString) & ",wxmall=" & Trim(intwxmall.ToString)
            Else
                sqlstr = sqlstr & ",OrderFlag=0,ItemLift=" & Trim(intItemLift.ToString) & ",ReturnVal=" & Trim(dblReturnVal.ToString) & ",ShowMsgFlag=" & Trim(intMsgFlag.ToString) & ",wxmall=" & Trim(intwxmall.ToString)
            End If
            sqlstr = sqlstr & ",RecommendFlag=" & Trim(intRecommend.ToString) & ",ItemPriceV1=" & Trim(dblPriceV1.ToString) & ",ItemPriceV2=" & Trim(dblPriceV2.ToString) & ",ItemPriceV3=" & Trim(dblPriceV3.ToString) & ",ItemPriceV4=" & Trim(dblPriceV4.ToString) & " WHERE ListNo=" & Trim(m_strListNo)

            ' The function result is whatever RunCommSql reports for the UPDATE.
            SaveItem = RunCommSql(sqlstr, True, False, False)

            If SaveItem Then
                ' The log records the old number and name, an arrow, then the new ones.
                Call WriteUsedInform("修改消费项目:" & Trim(m_strOldItemNo) & "|" & Trim(m_strOldItemName) & "->" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
            End If
        End If

        Exit Function
' A runtime error before the write leaves the result False. The message shows the error
' description.
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Trims the value and doubles each single quote so the text can sit inside a '...' SQL
    ''' literal. For example, " ab'c " becomes "ab''c". Every quoted text value in SaveItem goes
    ''' through here.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(Trim(strValue), "'", "''")
    End Function

    ''' <summary>
    ''' Enter (key code 13) moves focus along the entry order: number, name, unit, price, the four
    ''' PriceV boxes, cost, spec, barcode, remarks. Handlers further along skip a disabled target,
    ''' leaving focus where it is.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            TextBoxX2.Focus()
        End If

    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            ComboBoxEx2.Focus()
        End If

    End Sub

    Private Sub ComboBoxEx2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles ComboBoxEx2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            TextBoxX6.Focus()
        End If

    End Sub

    Private Sub TextBoxX6_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX6.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            ' If TextBoxP1 is disabled, focus stays on the price box.
            If TextBoxP1.Enabled Then TextBoxP1.Focus()
        End If
    End Sub

    Private Sub TextBoxP1_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxP1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxP2.Enabled Then TextBoxP2.Focus()
        End If
    End Sub

    Private Sub TextBoxP2_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxP2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxP3.Enabled Then TextBoxP3.Focus()
        End If
    End Sub

    Private Sub TextBoxP3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxP3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxP4.Enabled Then TextBoxP4.Focus()
        End If
    End Sub

    Private Sub TextBoxP4_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxP4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxX7.Enabled Then TextBoxX7.Focus()
        End If
    End Sub

    Private Sub TextBoxX7_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        ' From cost, the order moves on to spec (TextBoxX4), which precedes barcode.
        If KeyCode = 13 Then
            If TextBoxX4.Enabled Then TextBoxX4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TextBoxX3 joins the chain at the unit box, the same target as from the name.
    ''' </summary>
    Private Sub TextBoxX3_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX3.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            ComboBoxEx2.Focus()
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxX5.Enabled Then TextBoxX5.Focus()
        End If
    End Sub

    Private Sub TextBoxX5_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles TextBoxX5.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        If KeyCode = 13 Then
            If TextBoxX8.Enabled Then TextBoxX8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer: it disables itself on the first tick, so focus is placed on the number only
    ''' once after load.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

        TextBoxX1.Focus()
    End Sub

    ''' <summary>
    ''' Keeps TextBoxX3 derived from the name through mHZtoSM.HZtoSMEx as the user types, and an
    ''' empty name clears it. This still runs after ButtonX2 unlocks TextBoxX3, so later name edits
    ''' replace a hand-typed value.
    ''' </summary>
    Private Sub TextBoxX2_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TextBoxX2.TextChanged
        On Error GoTo ErrHand
        Dim strTmp As String
        Dim strBuf As String

        ' Skipped while code is filling the fields, so loaded or cleared values stay as set.
        If m_blnFristRef Then Exit Sub

        If Len(Trim(TextBoxX2.Text)) < 1 Then
            TextBoxX3.Text = ""
            Exit Sub
        End If

        strTmp = Trim(TextBoxX2.Text)
        strBuf = mHZtoSM.HZtoSMEx(strTmp)
        TextBoxX3.Text = strBuf
        Exit Sub
' A failed derivation leaves TextBoxX3 unchanged.
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enables GroupBox1 only while CheckBox3 (written as TimeFlag) is checked. Load does the same
    ''' sync in edit mode for the case where no change event fires.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As CheckBoxChangeEventArgs) Handles CheckBox3.CheckedChanged

        On Error GoTo ErrHand

        If CheckBox3.Checked Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Unchecking CheckBox8 (OrderFlag) disables CheckBox2, 3, 6, 7 and 9 but keeps their checked
    ''' state. SaveItem still writes their current values.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As CheckBoxChangeEventArgs) Handles CheckBox8.CheckedChanged
        On Error GoTo ErrHand

        If CheckBox8.Checked Then
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox6.Enabled = True
            CheckBox7.Enabled = True
            CheckBox9.Enabled = True
        Else
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox6.Enabled = False
            CheckBox7.Enabled = False
            CheckBox9.Enabled = False
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens a page in the default browser. The address joins m_strWeiXinPayUrl, a fixed relative
    ''' path and the selected department's ListNo, with no separator added, so the base value must
    ''' end with one.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Declared before On Error so the handler can still show the address.
        Dim strCmidurl As String
        On Error GoTo ErrHand
        strCmidurl = Trim(main_ParamList.m_strWeiXinPayUrl) & "wxpos/itemimg.php?dlistno=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        System.Diagnostics.Process.Start(strCmidurl)
        Exit Sub
ErrHand:
        ' On failure, for example with no default browser, the address is shown so it can be
        ' opened by hand.
        MsgBox(Err.Description & vbCrLf & "请在浏览器中打开:" & strCmidurl, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误:请设置默认浏览器")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Changes the type of the existing row immediately, independent of SaveItem. The chosen type
    ''' is written with its own UPDATE and logged, and m_blnUpdateFlag is set even if the user
    ''' cancels afterwards.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmSel As frmItemTypeSelList
        Dim strTypeListNo As String
        Dim strTypeName As String
        Dim strOldTypeListNo As String
        Dim strBuf As String

        On Error GoTo ErrHand

        frmSel = New frmItemTypeSelList
        ' Selection settings for the type picker, passed as given.
        frmSel.m_strPListNo = "0"
        frmSel.m_intDoWithType = 1
        frmSel.ShowDialog()

        If frmSel.m_blnUpdateFlag Then
            strTypeListNo = Trim(frmSel.m_strSelTypeListNo)
            strTypeName = Trim(frmSel.m_strSelTypeName)
            ' An empty selected type number is ignored, and nothing is written.
            If strTypeListNo.Length > 0 Then
                strOldTypeListNo = Trim(ComboBoxEx1.Text)

                strBuf = strTypeListNo

                If strTypeName.Length > 0 Then
                    strBuf = strBuf & "|" & strTypeName
                End If

                ' The comparison uses the "no|name" display form, so picking the current type does
                ' nothing. For example, current text "5|A" and a selection of 5 and A are equal,
                ' so the method exits.
                If CStr(strBuf) = CStr(strOldTypeListNo) Then
                    frmSel.Dispose()
                    Exit Sub
                End If

                ' strTypeListNo is concatenated unquoted, so it must be numeric.
                sqlstr = "Update TCP_Item_List Set TypeListNo=" & strTypeListNo & " Where ListNo=" & Trim(m_strListNo)

                If RunCommSql(sqlstr, True, False, False) Then
                    ' The combo is only updated after the UPDATE succeeds, so the display never
                    ' shows an unsaved type.
                    DisplayComboxText(ComboBoxEx1, strBuf)
                    Call WriteUsedInform("更改部门项目类型:" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text) & "," & strOldTypeListNo & "->" & strBuf)

                    m_blnUpdateFlag = True
                End If
            End If
        End If

        ' Disposes the picker on the success and no-selection paths; the error handler covers the
        ' rest.
        frmSel.Dispose()
        frmSel = Nothing
        Exit Sub
ErrHand:
        ' frmSel can be Nothing if the error came before it was created.
        If Not frmSel Is Nothing Then frmSel.Dispose()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Unlocks TextBoxX3 for manual editing. The button disables itself, and the box stays enabled
    ''' until the form closes.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand
        TextBoxX3.Enabled = True
        ButtonX2.Enabled = False
        TextBoxX3.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub


End Class
