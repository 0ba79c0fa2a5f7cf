' Adds or edits one row of TR_Item_List for the current chain, with its type, unit, price, flags
' and a linked CGS item. On load the unit list is filled from TR_Basic_Item; in edit mode the row
' keyed by m_strListNo is then loaded, and its number, name and unit are remembered for later
' comparison. Saving through Button1 or F1 validates the input, rejects a duplicate number or name
' within the chain, and runs an INSERT (guarded by IF NOT EXISTS) or an UPDATE, then logs through
' WriteUsedInform. Callers set m_blnNewFlag, m_strListNo and m_strTypeListNo before the form loads
' and read m_blnUpdateFlag after it closes. Every query reuses the shared sqlstr and mds in turn,
' so each one clears mds when it is done.
Imports DevComponents.DotNetBar

Public Class frmItemListEdit

	''' <summary>
	''' Set to True after a successful save or type change so the caller knows to refresh; Load
	''' resets it to False, so any value the caller set beforehand is lost.
	''' </summary>
	Public m_blnUpdateFlag As Boolean
	''' <summary>
	''' True selects insert mode: SaveItem builds an INSERT instead of an UPDATE, and the
	''' continuous-add check box CheckBox4 is offered.
	''' </summary>
	Public m_blnNewFlag As Boolean
	''' <summary>
	''' Key of the row being edited; it is concatenated unquoted into WHERE clauses, so it is
	''' expected to be a bare number.
	''' </summary>
	Public m_strListNo As String
	''' <summary>
	''' Type key written to TypeListNo only when inserting; for an existing row the type is changed
	''' through ButtonX2 instead.
	''' </summary>
	Public m_strTypeListNo As String

	''' <summary>
	''' Snapshot of number, name and unit taken after InitItemInfor; SaveItem compares against it to
	''' decide whether to run the duplicate and stock checks, and uses it in the log text.
	''' </summary>
	Dim m_strOldItemNo As String
	Dim m_strOldItemName As String
	Dim m_strOldItemUnite As String

	''' <summary>
	''' Becomes True only when the loaded row's type has SysFlag &gt; 0; it locks most inputs and
	''' keeps the type button disabled.
	''' </summary>
	Dim m_blnIsSystemFlag As Boolean

	''' <summary>
	''' True while code fills or clears the boxes, so TextBoxX2_TextChanged does not overwrite the
	''' spell code in TextBoxX3 (for example the stored value loaded from the database).
	''' </summary>
	Dim m_blnFristRef As Boolean

	''' <summary>
	''' Doubles each single quote so a value can sit inside a '...' SQL literal, e.g. a'b becomes
	''' a''b.
	''' </summary>
	Private Function SqlText(ByVal s As String) As String
		Return Replace(s, "'", "''")
	End Function

	''' <summary>
	''' Saves, then either prepares the form for the next item (CheckBox4 checked) or closes it; any
	''' runtime error is cleared silently.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		On Error GoTo err_Button1_Click

		If SaveItem() Then
			If Me.CheckBox4.Checked Then
				m_blnUpdateFlag = True

				' Suppresses spell-code generation while the boxes are cleared.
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

				' Next number: auto mode queries the current maximum; manual mode adds one to the
				' number just saved, e.g. "1005" becomes "1006".
				If main_ParamList.m_blnItemAddAutoItemNo Then
					GetNewMaxItemNo()
				Else
					TextBoxX1.Text = Trim(main_ParamList.StringToLong(TextBoxX1.Text) + 1)
				End If

				' Caret at the end so the user can type over the tail of the suggested number.
				TextBoxX1.SelectionStart = Len(TextBoxX1.Text)
				If TextBoxX2.Enabled Then
					TextBoxX2.Focus()
				ElseIf TextBoxX1.Enabled Then
					TextBoxX1.Focus()
				End If

				m_blnFristRef = False
			Else
				' The flag must be set before Close so the caller sees the change.
				m_blnUpdateFlag = True
				Me.Close()
			End If

		End If

		Exit Sub

err_Button1_Click:
		Err.Clear()

	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

		Me.Close()

	End Sub


	Private Sub frmItemListEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' F1 saves only when Button1 is enabled; Escape closes without saving.
		If e.KeyCode = Keys.F1 Then
			If Me.Button1.Enabled Then Button1_Click(sender, e)
		ElseIf e.KeyCode = Keys.Escape Then
			Button2_Click(sender, e)
		End If
	End Sub

	Private Sub frmItemListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Order matters below: the unit list must be filled before InitItemInfor adds and selects
		' the stored unit, and InitItemInfor must set m_blnIsSystemFlag before the lock decisions
		' read it.
		Call SetFormIcon(Me)

		m_blnFristRef = True
		' The type button updates by m_strListNo, so it stays disabled unless an existing,
		' non-system item is loaded.
		ButtonX2.Enabled = False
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

		Me.CheckBox1.Checked = True
		Me.CheckBox2.Checked = False
		Me.CheckBox3.Checked = False
		Me.CheckBox5.Checked = True
		Me.CheckBox6.Checked = False
		Me.CheckBox7.Checked = False
		m_strOldItemNo = ""
		m_strOldItemName = ""
		m_strOldItemUnite = ""

		m_blnIsSystemFlag = False

		Call IntBasciInform()

		If m_blnNewFlag = False Then
			' Continuous add makes no sense when editing a single row.
			Me.CheckBox4.Enabled = False
			Me.CheckBox4.Checked = False

			Call InitItemInfor()
			If m_blnIsSystemFlag Then
				TextBoxX1.Enabled = False
				TextBoxX2.Enabled = False
				TextBoxX3.Enabled = False
				TextBoxX4.Enabled = False
				TextBoxX5.Enabled = False
				TextBoxX7.Enabled = False
				ComboBoxEx1.Enabled = False
				ComboBoxEx2.Enabled = False
				Me.CheckBox1.Enabled = False
				Me.CheckBox3.Enabled = False
				Me.CheckBox5.Enabled = False
			Else
				ButtonX2.Enabled = True
			End If
		Else
			Me.CheckBox4.Enabled = True
			Me.CheckBox4.Checked = True
		End If

		' Auto-number mode makes the number read-only; a new item gets the next number, and
		' continuous add is forced on and locked.
		If main_ParamList.m_blnItemAddAutoItemNo = True Then
			TextBoxX1.Enabled = False

			If m_blnNewFlag = True Then
				Me.CheckBox4.Enabled = False
				Me.CheckBox4.Checked = True

				Call GetNewMaxItemNo()
			End If
		Else
			' Manual mode: the number is editable unless the item belongs to a system type.
			TextBoxX1.Enabled = Not m_blnIsSystemFlag

			If m_blnNewFlag = True Then
				Me.CheckBox4.Enabled = True
			Else
				Me.CheckBox4.Enabled = False
			End If

		End If

		m_blnFristRef = False

		' Focus is set from the timer tick once the form is showing, instead of during Load.
		Me.Timer1.Enabled = True

		m_blnUpdateFlag = False

	End Sub

	''' <summary>
	''' Reads the largest Item_No among the chain's non-system types and puts that number plus one
	''' into TextBoxX1. With no rows or a NULL maximum, "0" gives 0, which is replaced by 100, so
	''' the first number is 101; a maximum of 250 gives 251. On error TextBoxX1 is left unchanged.
	''' </summary>
	Private Sub GetNewMaxItemNo()

		On Error GoTo err_GetNewMaxItemNo

		Dim l_MaxNo As String
		Dim l_lngItemNo As Long

		l_MaxNo = "0"
		sqlstr = "SELECT Max(a.Item_No)As MaxItemNo FROM TR_Item_List a,TR_Item_Type b Where a.TypeListNo=b.ListNo And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.SysFlag=0"

		If Not mds Is Nothing Then mds.Clear()

		mds = GetDateSet(sqlstr, True, False)

		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxItemNo")) Then
						l_MaxNo = mds.Tables(0).Rows(0).Item("MaxItemNo")
					End If
				End If
			End If

			mds.Clear()
		End If

		l_lngItemNo = main_ParamList.StringToLong(l_MaxNo)
		If l_lngItemNo = 0 Then l_lngItemNo = 100

		l_lngItemNo = l_lngItemNo + 1
		TextBoxX1.Text = Trim(l_lngItemNo.ToString)

		Exit Sub

err_GetNewMaxItemNo:
		Err.Clear()

	End Sub

	''' <summary>
	''' Fills ComboBoxEx2 with unit names that are either specific to the current chain or shared
	''' (empty Chain_No), sorted by name; the blank first entry allows an item with no unit.
	''' </summary>
	Private Sub IntBasciInform()
		'库存项目单位

		On Error GoTo err_IntBasciInform

		Dim i As Long, l_lngCount As Long

		ComboBoxEx2.Items.Clear()

		ComboBoxEx2.Items.Add("")

		sqlstr = "SELECT Item_Name From TR_Basic_Item WHERE Item_Type='项目单位' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
		sqlstr = sqlstr & " Order By Item_Name ASC"
		mds = GetDateSet(sqlstr, True, False)

		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				l_lngCount = mds.Tables(0).Rows.Count
				If l_lngCount > 0 Then
					l_lngCount = l_lngCount - 1
					' The bound was reduced by one above, so this loop visits rows 0 to count-1.
					For i = 0 To l_lngCount
						If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
							ComboBoxEx2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
						End If
					Next
				End If
			End If
			mds.Clear()
		End If

		' A new item starts with no unit selected.
		ComboBoxEx2.Text = ""

		Exit Sub

err_IntBasciInform:
		Err.Clear()

	End Sub

	''' <summary>
	''' Loads the row joined with its type into the controls while m_blnFristRef is still True, so
	''' the stored spell code survives. NULL text columns become empty and NULL flags unchecked. If
	''' no row is found the boxes stay blank and the snapshot records blanks. Errors are shown in a
	''' message box.
	''' </summary>
	Private Sub InitItemInfor()

		On Error GoTo err_InitItemInfor

		Dim l_strTypeName As String
		Dim l_strText As String

		sqlstr = "SELECT a.*,b.Item_Type,b.SysFlag FROM TR_Item_List a,TR_Item_Type b WHERE a.TypeListNo=b.ListNo And a.ListNo=" & Trim(m_strListNo)

		mds = GetDateSet(sqlstr, True, False)

		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_No")) Then
						TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_No"))
					Else
						TextBoxX1.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) Then
						TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Name"))
					Else
						TextBoxX2.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Spell")) Then
						TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Spell"))
					Else
						TextBoxX3.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Spec")) Then
						TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Spec"))
					Else
						TextBoxX4.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_BarCode")) Then
						TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("Item_BarCode"))
					Else
						TextBoxX5.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Price")) Then
						TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Price").ToString)
					Else
						TextBoxX6.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("OrderNo")) Then
						TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("OrderNo").ToString)
					Else
						TextBoxX7.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
						TextBoxX8.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
					Else
						TextBoxX8.Text = ""
					End If

					'库存平均价
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockPrice")) Then
						TextBoxX9.Text = Trim(mds.Tables(0).Rows(0).Item("StockPrice").ToString)
					Else
						TextBoxX9.Text = ""
					End If

					' The type combo shows "TypeListNo|TypeName", e.g. "12|Drinks". ButtonX2_Click
					' builds the same form to detect an unchanged selection.
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("TypeListNo")) Then
						l_strText = Trim(mds.Tables(0).Rows(0).Item("TypeListNo"))
					Else
						l_strText = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then
						l_strTypeName = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
						l_strText = l_strText & "|" & l_strTypeName
					End If
					ComboBoxEx1.Items.Add(l_strText)
					ComboBoxEx1.Text = l_strText

					' The stored unit is added to the list so it can be displayed even if it is no
					' longer among the basic units; it may appear twice.
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Unite")) Then
						l_strText = Trim(mds.Tables(0).Rows(0).Item("Item_Unite"))
						ComboBoxEx2.Items.Add(l_strText)
						ComboBoxEx2.Text = l_strText
					Else
						ComboBoxEx2.Text = ""
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Enabled")) Then
						' Any positive value counts as set; zero, negative or NULL leaves the box
						' unchecked.
						If mds.Tables(0).Rows(0).Item("Enabled") > 0 Then
							Me.CheckBox1.Checked = True
						Else
							Me.CheckBox1.Checked = False
						End If
					Else
						Me.CheckBox1.Checked = False
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBar")) Then
						If mds.Tables(0).Rows(0).Item("RoomBar") > 0 Then
							Me.CheckBox2.Checked = True
						Else
							Me.CheckBox2.Checked = False
						End If
					Else
						Me.CheckBox2.Checked = False
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("DisGood")) Then
						If mds.Tables(0).Rows(0).Item("DisGood") > 0 Then
							Me.CheckBox3.Checked = True
						Else
							Me.CheckBox3.Checked = False
						End If
					Else
						Me.CheckBox3.Checked = False
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockFlag")) Then
						If mds.Tables(0).Rows(0).Item("StockFlag") > 0 Then
							Me.CheckBox5.Checked = True
						Else
							Me.CheckBox5.Checked = False
						End If
					Else
						Me.CheckBox5.Checked = False
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Vip_Flag")) Then
						If mds.Tables(0).Rows(0).Item("Vip_Flag") > 0 Then
							Me.CheckBox6.Checked = True
						Else
							Me.CheckBox6.Checked = False
						End If
					Else
						Me.CheckBox6.Checked = False
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("PriceFlag")) Then
						If mds.Tables(0).Rows(0).Item("PriceFlag") > 0 Then
							Me.CheckBox7.Checked = True
						Else
							Me.CheckBox7.Checked = False
						End If
					Else
						Me.CheckBox7.Checked = False
					End If

					' Only ever switches the flag on; Load reset it to False beforehand.
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("SysFlag")) Then
						If mds.Tables(0).Rows(0).Item("SysFlag") > 0 Then
							m_blnIsSystemFlag = True
						End If
					End If

					If Not IsDBNull(mds.Tables(0).Rows(0).Item("CGS_ItemNo")) Then
						TextBoxX10.Text = Trim(mds.Tables(0).Rows(0).Item("CGS_ItemNo"))
					Else
						TextBoxX10.Text = ""
					End If
				End If
			End If

			mds.Clear()
		End If

		' Snapshot is taken after the boxes are filled, so it holds the trimmed stored values.
		m_strOldItemNo = Trim(TextBoxX1.Text)
		m_strOldItemName = Trim(TextBoxX2.Text)
		m_strOldItemUnite = Trim(ComboBoxEx2.Text)

		' Fills TextBoxX11 with the CGS item's name for the number just loaded into TextBoxX10.
		Call RefreshCGSItemName()

		Exit Sub

err_InitItemInfor:
		MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
		Err.Clear()

	End Sub

	''' <summary>
	''' Returns True only when the INSERT or UPDATE runs successfully; each validation failure shows
	''' a message and returns False. On a runtime error the message is shown and the function
	''' returns whatever SaveItem already held.
	''' </summary>
	Private Function SaveItem() As Boolean

		On Error GoTo err_SaveItem

		Dim l_dblPrice As Double, l_strSQL3 As String
		Dim l_lngOrderNo As Integer

		SaveItem = False

		If Trim(TextBoxX1.Text) = "" Then
			MsgBox("请输入项目编号！", MsgBoxStyle.Exclamation, "提示")
			If TextBoxX1.Enabled Then TextBoxX1.Focus()
			Exit Function
		End If

		If Trim(TextBoxX2.Text) = "" Then
			MsgBox("请输入项目名称！", MsgBoxStyle.Exclamation, "提示")
			If TextBoxX2.Enabled Then TextBoxX2.Focus()
			Exit Function
		End If

		' Price and order number are parsed here and written into the SQL as bare numbers.
		l_dblPrice = main_ParamList.StringToDouble(TextBoxX6.Text)
		l_lngOrderNo = main_ParamList.StringToLong(TextBoxX7.Text)

		' The duplicate check matches number OR name across all of the chain's types, so reusing
		' either one is refused.
		If m_blnNewFlag Then
			'先看是否存在类型重名信息
			sqlstr = "Select a.ListNo From TR_Item_List a,TR_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.Item_No='" & SqlText(Trim(TextBoxX1.Text)) & "' Or a.Item_Name='" & SqlText(Trim(TextBoxX2.Text))
			sqlstr = sqlstr & "') And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
			mds = GetDateSet(sqlstr, True, False)
			If Not mds Is Nothing Then
				If mds.Tables.Count > 0 Then
					If mds.Tables(0).Rows.Count > 0 Then
						mds.Clear()
						MsgBox("已经存在项目编号为:" & Trim(TextBoxX1.Text) & "或项目名称为:" & Trim(TextBoxX2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
						Exit Function
					End If
				End If
				mds.Clear()
			End If

			' Column order here fixes the value order below: Vip_Flag (CheckBox6) comes before
			' StockFlag (CheckBox5), and the appends follow that order.
			sqlstr = " Insert Into TR_Item_List(TypeListNo,Item_No,Item_Name,Item_Spell,Item_Unite,Item_Price,Item_Spec,Item_BarCode,Remarks"
			sqlstr = sqlstr & ",Enabled,RoomBar,DisGood,Vip_Flag,StockFlag,PriceFlag,OrderNo,CGS_ItemNo) Values("

			sqlstr = sqlstr & Trim(m_strTypeListNo) & ",'" & SqlText(Trim(TextBoxX1.Text)) & "','" & SqlText(Trim(TextBoxX2.Text)) & "','"

			sqlstr = sqlstr & SqlText(Trim(TextBoxX3.Text)) & "','" & SqlText(Trim(ComboBoxEx2.Text)) & "'," & Trim(l_dblPrice.ToString) & ",'" & SqlText(Trim(TextBoxX4.Text)) & "','"

			sqlstr = sqlstr & SqlText(Trim(TextBoxX5.Text)) & "','" & SqlText(Trim(TextBoxX8.Text)) & "'"

			If Me.CheckBox1.Checked Then
				sqlstr = sqlstr & ",1"
			Else
				sqlstr = sqlstr & ",0"
			End If

			If Me.CheckBox2.Checked Then
				sqlstr = sqlstr & ",1"
			Else
				sqlstr = sqlstr & ",0"
			End If

			If Me.CheckBox3.Checked Then
				sqlstr = sqlstr & ",1"
			Else
				sqlstr = sqlstr & ",0"
			End If

			If Me.CheckBox6.Checked Then
				sqlstr = sqlstr & ",1"
			Else
				sqlstr = sqlstr & ",0"
			End If

			If Me.CheckBox5.Checked Then
				sqlstr = sqlstr & ",1"
			Else
				sqlstr = sqlstr & ",0"
			End If

			If Me.CheckBox7.Checked Then
				sqlstr = sqlstr & ",1," & Trim(l_lngOrderNo.ToString) & ",'" & SqlText(Trim(TextBoxX10.Text)) & "')"
			Else
				sqlstr = sqlstr & ",0," & Trim(l_lngOrderNo.ToString) & ",'" & SqlText(Trim(TextBoxX10.Text)) & "')"
			End If

			' Prefixing IF NOT EXISTS repeats the duplicate test in the same statement, so the
			' insert is skipped if a matching row appeared after the earlier check.
			l_strSQL3 = "If Not Exists(Select a.ListNo From TR_Item_List a,TR_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.Item_No='" & SqlText(Trim(TextBoxX1.Text)) & "' Or a.Item_Name='" & SqlText(Trim(TextBoxX2.Text))
			l_strSQL3 = l_strSQL3 & "') And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')"

			sqlstr = l_strSQL3 & sqlstr

			SaveItem = RunCommSql(sqlstr, True, False, False)
			If SaveItem Then WriteUsedInform("添加消费项目:" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
		Else
			' The duplicate check runs only when number or name changed, and it excludes this row
			' itself.
			If m_strOldItemNo <> Trim(TextBoxX1.Text) Or m_strOldItemName <> Trim(TextBoxX2.Text) Then
				'先看是否存在类型重名信息
				sqlstr = "Select a.ListNo From TR_Item_List a,TR_Item_Type b WHERE a.TypeListNo=b.ListNo And (a.Item_No='" & SqlText(Trim(TextBoxX1.Text)) & "' Or a.Item_Name='" & SqlText(Trim(TextBoxX2.Text))
				sqlstr = sqlstr & "') And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.ListNo<>" & Trim(m_strListNo)

				mds = GetDateSet(sqlstr, True, False)
				If Not mds Is Nothing Then
					If mds.Tables.Count > 0 Then
						If mds.Tables(0).Rows.Count > 0 Then
							mds.Clear()
							MsgBox("已经存在项目编号为:" & Trim(TextBoxX1.Text) & "或项目名称为:" & Trim(TextBoxX2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
							Exit Function
						End If
					End If
					mds.Clear()
				End If
			End If

			' For a stock-tracked item, changing number, name or unit is refused once any
			' TR_Stock_Bill_Item row uses the old number. The test reads the current state of
			' CheckBox5, not the stored flag.
			If CheckBox5.Checked Then
				If Trim(TextBoxX1.Text) <> m_strOldItemNo Or Trim(TextBoxX2.Text) <> m_strOldItemName Or Trim(ComboBoxEx2.Text) <> m_strOldItemUnite Then
					sqlstr = "SELECT COUNT(ListNo)AS MyCount FROM TR_Stock_Bill_Item WHERE Item_No='" & SqlText(Trim(m_strOldItemNo)) & "'"
					mds = GetDateSet(sqlstr, True, False)
					If Not mds Is Nothing Then
						If mds.Tables.Count > 0 Then
							If mds.Tables(0).Rows.Count > 0 Then
								If Not IsDBNull(mds.Tables(0).Rows(0).Item("MyCount")) Then
									If mds.Tables(0).Rows(0).Item("MyCount") > 0 Then
										mds.Clear()
										MsgBox("项目:" & Trim(TextBoxX1.Text) & " 已经有库存账目生成，不能更改改项目的 编号、名称和单位信息！", MsgBoxStyle.Exclamation, "提示")
										Exit Function
									End If
								End If
							End If
						End If
						mds.Clear()
					End If
				End If
			End If

			' TypeListNo is not part of this UPDATE; the type is changed only by ButtonX2.
			sqlstr = "Update TR_Item_List Set Item_No='" & SqlText(Trim(TextBoxX1.Text)) & "',Item_Name='" & SqlText(Trim(TextBoxX2.Text)) & "',Item_Spell='" & SqlText(Trim(TextBoxX3.Text))
			sqlstr = sqlstr & "',Item_Unite='" & SqlText(Trim(ComboBoxEx2.Text)) & "',Item_Price=" & Trim(l_dblPrice.ToString) & ",Item_Spec='" & SqlText(Trim(TextBoxX4.Text))
			sqlstr = sqlstr & "',Item_BarCode='" & SqlText(Trim(TextBoxX5.Text)) & "',Remarks='" & SqlText(Trim(TextBoxX8.Text)) & "'"
			If Me.CheckBox1.Checked Then
				sqlstr = sqlstr & ",Enabled=1"
			Else
				sqlstr = sqlstr & ",Enabled=0"
			End If

			If Me.CheckBox2.Checked Then
				sqlstr = sqlstr & ",RoomBar=1"
			Else
				sqlstr = sqlstr & ",RoomBar=0"
			End If

			If Me.CheckBox3.Checked Then
				sqlstr = sqlstr & ",DisGood=1"
			Else
				sqlstr = sqlstr & ",DisGood=0"
			End If

			If Me.CheckBox6.Checked Then
				sqlstr = sqlstr & ",Vip_Flag=1"
			Else
				sqlstr = sqlstr & ",Vip_Flag=0"
			End If

			If Me.CheckBox7.Checked Then
				sqlstr = sqlstr & ",PriceFlag=1"
			Else
				sqlstr = sqlstr & ",PriceFlag=0"
			End If

			' OrderNo is appended along with StockFlag in both branches.
			If Me.CheckBox5.Checked Then
				sqlstr = sqlstr & ",StockFlag=1,OrderNo=" & Trim(l_lngOrderNo.ToString)
			Else
				sqlstr = sqlstr & ",StockFlag=0,OrderNo=" & Trim(l_lngOrderNo.ToString)
			End If

			sqlstr = sqlstr & ",CGS_ItemNo='" & SqlText(Trim(TextBoxX10.Text)) & "' WHERE ListNo=" & Trim(m_strListNo)
			SaveItem = RunCommSql(sqlstr, True, False, False)
			' The log entry records old number|name -> new number|name.
			If SaveItem Then WriteUsedInform("修改消费项目:" & Trim(m_strOldItemNo) & "|" & Trim(m_strOldItemName) & "->" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text))
		End If

		Exit Function

err_SaveItem:
		MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
		Err.Clear()

		Exit Function

	End Function

	''' <summary>
	''' Enter moves focus through the fields: number, name, unit, price, order number, spec,
	''' barcode, remarks; the spell box also jumps to the unit.
	''' </summary>
	Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown

		If e.KeyCode = Keys.Enter Then Me.TextBoxX2.Focus()

	End Sub

	Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown

		If e.KeyCode = Keys.Enter Then Me.ComboBoxEx2.Focus()

	End Sub

	Private Sub ComboBoxEx2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxEx2.KeyDown

		If e.KeyCode = Keys.Enter Then Me.TextBoxX6.Focus()

	End Sub

	Private Sub TextBoxX6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX6.KeyDown

		If e.KeyCode = Keys.Enter Then
			If TextBoxX7.Enabled Then TextBoxX7.Focus()
		End If

	End Sub

	Private Sub TextBoxX7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX7.KeyDown

		If e.KeyCode = Keys.Enter Then
			If TextBoxX4.Enabled Then TextBoxX4.Focus()
		End If

	End Sub

	Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown

		If e.KeyCode = Keys.Enter Then Me.ComboBoxEx2.Focus()

	End Sub


	Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown

		If e.KeyCode = Keys.Enter Then
			If TextBoxX5.Enabled Then TextBoxX5.Focus()
		End If

	End Sub

	Private Sub TextBoxX5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown

		If e.KeyCode = Keys.Enter Then
			If TextBoxX8.Enabled Then TextBoxX8.Focus()
		End If

	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

		' One-shot: the timer disables itself before moving focus to the first enabled entry box.
		Timer1.Enabled = False

		If Me.TextBoxX1.Enabled Then
			TextBoxX1.Focus()
		ElseIf Me.TextBoxX2.Enabled Then
			TextBoxX2.Focus()
		End If

	End Sub

	''' <summary>
	''' Rebuilds the spell code from the name through mHZtoSM.HZtoSMEx each time the user edits the
	''' name, replacing anything typed into TextBoxX3. It is skipped while the code fills the form,
	''' and an empty name clears the code.
	''' </summary>
	Private Sub TextBoxX2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxX2.TextChanged

		'名称查询简码

		On Error GoTo err_TextBoxX2_TextChanged

		If m_blnFristRef Then Exit Sub

		Dim l_str As String
		Dim l_strSMiCode As String

		If Len(Trim(TextBoxX2.Text)) < 1 Then
			TextBoxX3.Text = ""
			Exit Sub
		End If

		'汉字转简码
		l_str = Trim(TextBoxX2.Text)
		l_strSMiCode = mHZtoSM.HZtoSMEx(l_str)
		TextBoxX3.Text = l_strSMiCode

		Exit Sub

err_TextBoxX2_TextChanged:
		Err.Clear()

	End Sub

	''' <summary>
	''' Opens the CGS item picker. A result of "*" removes the link, any other choice fills number
	''' and name, and cancelling leaves both unchanged. The link is stored only when the item is
	''' saved.
	''' </summary>
	Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

		On Error GoTo err_ButtonX1_Click

		Dim l_frmSel As frmGMSItemSelList

		l_frmSel = New frmGMSItemSelList
		l_frmSel.m_blnOnlySelItem = True
		l_frmSel.m_lvListView = Nothing
		l_frmSel.m_strBillNo = ""

		l_frmSel.ShowDialog()

		If l_frmSel.m_blnUpdateFlag Then
			If Trim(l_frmSel.m_strSelItemNo) = "*" Then
				Me.TextBoxX10.Text = ""
				Me.TextBoxX11.Text = ""
			Else
				Me.TextBoxX10.Text = Trim(l_frmSel.m_strSelItemNo)
				Me.TextBoxX11.Text = Trim(l_frmSel.m_strSelItemName)
			End If
		End If

		l_frmSel.Dispose()
		l_frmSel = Nothing

		Exit Sub

err_ButtonX1_Click:
		Err.Clear()

	End Sub

	''' <summary>
	''' Looks up the CGS item name for the number in TextBoxX10. An empty number skips the query,
	''' and a number that is not found leaves TextBoxX11 as it was.
	''' </summary>
	Private Sub RefreshCGSItemName()

		On Error GoTo err_RefreshCGSItemName

		Dim l_strItemNo As String

		l_strItemNo = Trim(Me.TextBoxX10.Text)
		If l_strItemNo.Length <= 0 Then Exit Sub

		If Not mds Is Nothing Then mds.Clear()

		sqlstr = "Select ItemName from CGS_Item_List Where ItemNo='" & SqlText(l_strItemNo) & "'"
		mds = GetDateSet(sqlstr, True, False)

		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) Then
						Me.TextBoxX11.Text = Trim(mds.Tables(0).Rows(0).Item("ItemName"))
					End If
				End If
			End If

			mds.Clear()
		End If

		Exit Sub

err_RefreshCGSItemName:
		Err.Clear()

	End Sub

	''' <summary>
	''' Changes the item's type in the database at once, independent of Save. Because
	''' m_blnUpdateFlag is set here, the caller refreshes even if the user then closes without
	''' saving.
	''' </summary>
	Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

		On Error GoTo err_ButtonX2_Click

		Dim l_frmSel As frmItemTypeSel
		Dim l_strSelTypeListNo As String, l_strSelTypeName As String
		Dim l_strText As String, l_strTypeListNo As String

		l_frmSel = New frmItemTypeSel
		l_frmSel.ShowDialog()

		If l_frmSel.m_blnUpdateFlag Then
			l_strSelTypeListNo = Trim(l_frmSel.m_strSelTypeListNo)
			l_strSelTypeName = Trim(l_frmSel.m_strSelTypeName)

			If l_strSelTypeListNo.Length > 0 Then
				l_strTypeListNo = Trim(ComboBoxEx1.Text)

				l_strText = l_strSelTypeListNo
				If l_strSelTypeName.Length > 0 Then l_strText = l_strText & "|" & l_strSelTypeName

				' An unchanged selection produces the same "id|name" text as the combo, so nothing
				' is written; the picker is disposed before leaving.
				If l_strText = l_strTypeListNo Then
					l_frmSel.Dispose()
					Exit Sub
				End If

				Call ShowComboText(ComboBoxEx1, l_strText)

				sqlstr = "Update TR_Item_List Set TypeListNo=" & l_strSelTypeListNo & " Where ListNo=" & Trim(m_strListNo)

				If RunCommSql(sqlstr, True, False, False) Then
					WriteUsedInform("更改客房项目类型:" & Trim(TextBoxX1.Text) & "|" & Trim(TextBoxX2.Text) & "," & l_strTypeListNo & "->" & l_strText)

					m_blnUpdateFlag = True
				End If
			End If
		End If

		l_frmSel.Dispose()
		l_frmSel = Nothing

		Exit Sub

err_ButtonX2_Click:
		Err.Clear()

	End Sub

End Class
