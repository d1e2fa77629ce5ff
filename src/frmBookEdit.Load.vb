' Runs the booking edit form's load and save. On load it resets the controls to defaults, fills
' the dining-period, salesperson and customer-type lists from one query, and, for an existing
' booking, loads its details, tables, prepayments and items. It then records the date and period
' as baseline values and sets which buttons are available. Saving through Button1 or F1 calls
' SaveBookInform, while Escape or Button2 closes the form. m_blnIsNewFlag chooses the load path
' and the button rules, and each routine clears its own errors without any message.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar.Controls
Partial Public Class frmBookEdit
	Inherits DevComponents.DotNetBar.OfficeForm

	Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Me.Close()
	End Sub
	
	''' <summary>
	''' F1 and Escape act only when the matching button is enabled, so the keyboard follows the same
	''' rules that RefreshEnable applies.
	''' </summary>
	Private Sub frmItemLineEdit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
			If Button1.Enabled = True Then Button1_Click(eventSender, eventArgs)
		ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then 
			If Button2.Enabled = True Then Button2_Click(eventSender, eventArgs)
		End If
	End Sub
	
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        On Error GoTo SaveError
        Dim blnOldNewFlag As Boolean
        ' The flag is captured before SaveBookInform runs, so the branch below reflects the state
        ' at the time of the click even if saving changes m_blnIsNewFlag.
        blnOldNewFlag = m_blnIsNewFlag
        '保存预定信息
        If SaveBookInform() = True Then
            If blnOldNewFlag = True Then
                ' An empty list number counts as "0". After a new booking is saved with that
                ' value, the form closes with m_blnUpdateFlag set to True instead of staying open.
                If m_strListNo = "" Then
                    m_strListNo = "0"
                End If
                If m_strListNo = "0" Then '现已单据成功
                    m_blnUpdateFlag = True
                    Me.Close()
                    Exit Sub
                End If
            End If
            ' Otherwise the saved date and period become the new baseline, the same pair that is
            ' recorded at load.
            m_datBillDayOld = DateTime1.Value.Date
            m_strBillRunsOld = Trim(ComboBox1.Text)
            Call ShowTostMessage(Me, "保存数据成功！", 500, True)
        Else
            ' If the save fails, the form stays open and this routine shows no message.
            Exit Sub
        End If
        Exit Sub
SaveError:
        Err.Clear()
	End Sub
	
	Private Sub frmBookEdit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo LoadError
        '初始化控件
        Call InitControl()
        '初始化基本资料
        Call InitBasic()
        '数据初始化
        m_intSMSSendState = 0
        '初始化预定信息
        If m_blnIsNewFlag = False Then
            Call InitBookInform()
            '刷新预定台位
            Call RefreshBookTableList()
            '刷新预定预付款信息
            Call RefreshBookPayList()
            '刷新预定明细
            Call RefreshBookItemList()
        End If
        ' The baseline is taken after any stored booking is loaded, so it reflects the saved
        ' record rather than the defaults.
        m_datBillDayOld = DateTime1.Value.Date
        m_strBillRunsOld = Trim(ComboBox1.Text)
        Call RefreshEnable()
        ' The update flag starts False on every load and is set True only by the Button1 path that
        ' closes the form.
        m_blnUpdateFlag = False
        Timer1.Enabled = True
        Exit Sub
LoadError:
        Err.Clear()
	End Sub
	
	Private Sub InitControl()
        '初始化控件
        On Error GoTo InitControlError
        ' Server time is used instead of the local clock; for 2 pm, LabelT1 shows the date
        ' followed by "14:00".
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime
        DateTime2.Value = CDate("10:30")
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = Trim(main_ParamList.m_strUserName)
        ' The default status "预订" is what RefreshEnable sees for a new booking.
        LabelT3.Text = "预订"
        Label4.Text = "" '服务台位数
        Label5.Text = "" '就餐人数
        LabelT4.Text = ""
        LabelT5.Text = ""
        TextBox1.Text = "" '客户名称
        TextBox2.Text = "" '快捷电话
        TextBox3.Text = "" '电话号码
        TextBox4.Text = "" '联系地址
        IntegerInput1.Value = 1 '服务台位数
        IntegerInput2.Value = 1 '就餐人数
        ' Button9 is moved onto Button8's position so the two can swap visibility in the same
        ' spot.
        Button9.Top = Button8.Top
        Exit Sub
InitControlError:
        Err.Clear()
	End Sub
	
	Private Sub InitBasic()
        '初始化基本资料
        On Error GoTo InitBasicError
        '就餐时段
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' The salesperson and customer-type lists get a blank first entry so that neither has to
        ' be chosen; the dining-period list has none.
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        '装入基本资料信息
        sqlstr = "SELECT 1 AS Item_Type,RunName AS Item_Name FROM TCP_Runs WHERE DListNo=" & Trim(main_ParamList.m_SelDepartName.m_strSelDepartListNo)
        sqlstr = sqlstr & " UNION SELECT 2 AS Item_Type,Item_Name FROM TR_Basic_Item Where Item_Type='CP营销员' And (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 3 AS Item_Type,Item_Name FROM TR_Basic_Item Where Item_Type='CP客户类型' And (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                With mds.Tables(0)
                    Dim intItemType As Integer
                    Dim strItemName As String
                    Dim longi As Long
                    If .Rows.Count > 0 Then
                        For longi = 0 To .Rows.Count - 1
                            If IsDBNull(.Rows(longi).Item("Item_Type")) = False Then
                                intItemType = .Rows(longi).Item("Item_Type")
                            Else
                                intItemType = ""
                            End If
                            If IsDBNull(.Rows(longi).Item("Item_Name")) = False Then
                                strItemName = Trim(.Rows(longi).Item("Item_Name"))
                            Else
                                strItemName = ""
                            End If
                            ' For example, the row (2, "A") is added only to ComboBox2; any type
                            ' outside 1 to 3 is ignored.
                            Select Case intItemType
                                Case 1
                                    ComboBox1.Items.Add(strItemName) '添加就餐时段资料
                                Case 2
                                    ComboBox2.Items.Add(strItemName) '添加营销员资料
                                Case 3
                                    ComboBox3.Items.Add(strItemName) '添加客户类型资料
                            End Select
                        Next
                    End If
                End With
            End If
            mds.Clear()
        End If
        '单据信息
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        Exit Sub
InitBasicError:
        Err.Clear()
	End Sub
	
	''' <summary>
	''' Every button except Button1 starts disabled, so a new booking can only be saved. For an
	''' existing booking, the status label decides the rest; any other status leaves Button1
	''' enabled.
	''' </summary>
	Private Sub RefreshEnable()
        '刷新控件可用状态
        On Error GoTo RefreshEnableError
        '按键
        Button1.Enabled = True
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        Button8.Enabled = False
        ButtonM1.Enabled = False
        ButtonM2.Enabled = False
        ButtonM3.Enabled = False
        If m_blnIsNewFlag = False Then
            Select Case Trim(LabelT3.Text) '单据状态
                ' In this status, permission men_bar1225 gates saving and the edit buttons, while
                ' men_bar1227 and men_bar1228 each gate one further button.
                Case "预订"
                    Button3.Enabled = True
                    Button6.Enabled = True
                    Button7.Enabled = True
                    Button8.Enabled = True
                    If GetUserLimits("men_bar1225") = True Then
                        Button1.Enabled = True
                        Button4.Enabled = True
                        Button5.Enabled = True
                        ButtonM1.Enabled = True
                        ButtonM2.Enabled = True
                        ButtonM3.Enabled = True
                    Else
                        Button1.Enabled = False
                        Button4.Enabled = False
                        Button5.Enabled = False
                        ButtonM1.Enabled = False
                        ButtonM2.Enabled = False
                        ButtonM3.Enabled = False
                    End If
                    If GetUserLimits("men_bar1227") = True Then
                        Button7.Enabled = True
                    Else
                        Button7.Enabled = False
                    End If
                    If GetUserLimits("men_bar1228") = True Then
                        Button8.Enabled = True
                    Else
                        Button8.Enabled = False
                    End If
                    Button8.Visible = True
                    Button9.Visible = False
                ' For the reception and completed statuses, only Button6 stays usable, and saving
                ' is blocked.
                Case "接待"
                    Button6.Enabled = True
                    Button1.Enabled = False
                Case "完成"
                    Button6.Enabled = True
                    Button1.Enabled = False
                ' A cancelled booking shows Button9 in place of Button8. Button9 is enabled only
                ' with permission men_bar1229.
                Case "取消"
                    Button1.Enabled = False
                    Button8.Visible = False
                    Button9.Visible = True
                    If GetUserLimits("men_bar1229") = True Then
                        Button9.Enabled = True
                    Else
                        Button9.Enabled = False
                    End If
            End Select
        End If
        Exit Sub
RefreshEnableError:
        Err.Clear()
	End Sub
End Class
