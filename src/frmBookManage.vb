' Builds a six-tab management form in which each tab holds a list view inside group boxes. Resize
' handlers keep the boxes and lists filling their tab panels. `ReSetListViewOrder` decides whether
' each list's headers accept clicks, and the `ColumnClick` handlers pass the clicked column to
' `ListViewSetOrder`. `InitBasic` fills the filter combo boxes from one UNION query whose constant
' `MRID` column routes each row to its box. Every handler with `On Error GoTo` clears any error
' and returns quietly instead of raising it.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Partial Public Class frmBookManage
	Inherits DevComponents.DotNetBar.OfficeForm

	''' <summary>
	''' Each lettered tab has an outer box ending in 1 that fills its panel and, on most tabs, a box
	''' ending in 2 that the panel resize handler stretches to the outer box's width.
	''' </summary>
	Friend WithEvents GroupBoxB2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxA2 As System.Windows.Forms.GroupBox
	''' <summary>
	''' These two date inputs are enabled only while `CheckBox1` is checked.
	''' </summary>
	Friend WithEvents DateTimeA1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
	Friend WithEvents DateTimeA2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
	Friend WithEvents CheckBox1 As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents GroupBoxC1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxD2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxE2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxE1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxF2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBoxF1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' `InitBasic` fills `ComboBox4`, `ComboBox5` and `ComboBox7` from the database, while
	''' `ComboBox6` holds only three fixed sort choices.
	''' </summary>
	Friend WithEvents ComboBox4 As DevComponents.DotNetBar.Controls.ComboBoxEx
	Friend WithEvents ComboBox5 As DevComponents.DotNetBar.Controls.ComboBoxEx
	''' <summary>
	''' There is one list per tab, and `ReSetListViewOrder` decides whether each list's column
	''' headers can be clicked.
	''' </summary>
	Friend WithEvents ListView1 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ListView2 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ListView3 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ListView4 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ListView5 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ListView6 As HotelRoomT6.ListViewDoubleBuffered
	Friend WithEvents ComboBox6 As DevComponents.DotNetBar.Controls.ComboBoxEx
	Friend WithEvents ComboBox7 As DevComponents.DotNetBar.Controls.ComboBoxEx
	
	''' <summary>
	''' A True result from `ReadReportConfigSub` makes that list's headers clickable. Otherwise they
	''' are set to Nonclickable, so the headers do not respond to clicks and the matching
	''' `ColumnClick` handler below is not reached.
	''' </summary>
	Private Sub ReSetListViewOrder()
		If ReadReportConfigSub(Me.ListView1) = True Then
			ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		If ReadReportConfigSub(Me.ListView2) = True Then
			ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		If ReadReportConfigSub(Me.ListView3) = True Then
			ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		If ReadReportConfigSub(Me.ListView4) = True Then
			ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		If ReadReportConfigSub(Me.ListView5) = True Then
			ListView5.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView5.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		If ReadReportConfigSub(Me.ListView6) = True Then
			ListView6.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView6.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
	End Sub
	
	''' <summary>
	''' Passes the clicked column index to `ListViewSetOrder`. Any error there is cleared, so a
	''' failed reorder never reaches the user. The five handlers below repeat this for their own
	''' lists.
	''' </summary>
	Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView1, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView2, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView3, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView4, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView5, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	Private Sub ListView6_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView6.ColumnClick
		On Error GoTo L0
		
		ListViewSetOrder(ListView6, e.Column)
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Stretches `GroupBox1` to the form's client width and the tab control to match, then extends
	''' the tab control to the bottom edge. For example, a 700-pixel-high client area with the tab
	''' control's `Top` at 80 gives a height of 620.
	''' </summary>
	Private Sub ReSizeForm()
		On Error GoTo L0
		
		GroupBox1.Width = Me.ClientSize.Width
		Me.SuperTabControl1.Width = Me.GroupBox1.Width
		Me.SuperTabControl1.Height = Me.ClientSize.Height - Me.SuperTabControl1.Top
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Keeps `GroupBoxA1`'s `Left` and `Top` fixed and extends it to the panel's right and bottom
	''' edges. `ListView1` then fills `GroupBoxA1`, leaving a 3-pixel margin on the right and
	''' bottom. For example, a panel 900 wide with `GroupBoxA1.Left` 0 gives a box width of 900, and
	''' with `ListView1.Left` at 5 the list becomes 900 - 5 - 3 = 892 wide.
	''' </summary>
	Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
		On Error GoTo L0
		
		Me.GroupBoxA1.Width = SuperTabControlPanel1.Width - GroupBoxA1.Left
		Me.GroupBoxA1.Height = SuperTabControlPanel1.Height - GroupBoxA1.Top
		
		Me.GroupBoxA2.Width = Me.GroupBoxA1.Width
		
		Me.ListView1.Width = GroupBoxA1.Width - Me.ListView1.Left - 3
		Me.ListView1.Height = GroupBoxA1.Height - Me.ListView1.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Follows the same layout rule as the first tab, applied to the B boxes and `ListView2`.
	''' </summary>
	Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
		On Error GoTo L0
		
		Me.GroupBoxB1.Width = SuperTabControlPanel2.Width - GroupBoxB1.Left
		Me.GroupBoxB1.Height = SuperTabControlPanel2.Height - GroupBoxB1.Top
		
		Me.GroupBoxB2.Width = Me.GroupBoxB1.Width
		
		Me.ListView2.Width = GroupBoxB1.Width - Me.ListView2.Left - 3
		Me.ListView2.Height = GroupBoxB1.Height - Me.ListView2.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' The third tab has only the outer box, so only it and `ListView3` are resized.
	''' </summary>
	Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
		On Error GoTo L0
		
		Me.GroupBoxC1.Width = SuperTabControlPanel3.Width - GroupBoxC1.Left
		Me.GroupBoxC1.Height = SuperTabControlPanel3.Height - GroupBoxC1.Top
		
		Me.ListView3.Width = GroupBoxC1.Width - Me.ListView3.Left - 3
		Me.ListView3.Height = GroupBoxC1.Height - Me.ListView3.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Follows the same layout rule for the D boxes and `ListView4`.
	''' </summary>
	Private Sub SuperTabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel4.Resize
		On Error GoTo L0
		
		Me.GroupBoxD1.Width = SuperTabControlPanel4.Width - GroupBoxD1.Left
		Me.GroupBoxD1.Height = SuperTabControlPanel4.Height - GroupBoxD1.Top
		
		Me.GroupBoxD2.Width = Me.GroupBoxD1.Width
		
		Me.ListView4.Width = GroupBoxD1.Width - Me.ListView4.Left - 3
		Me.ListView4.Height = GroupBoxD1.Height - Me.ListView4.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Follows the same layout rule for the E boxes and `ListView5`.
	''' </summary>
	Private Sub SuperTabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel5.Resize
		On Error GoTo L0
		
		Me.GroupBoxE1.Width = SuperTabControlPanel5.Width - GroupBoxE1.Left
		Me.GroupBoxE1.Height = SuperTabControlPanel5.Height - GroupBoxE1.Top
		
		Me.GroupBoxE2.Width = Me.GroupBoxE1.Width
		
		Me.ListView5.Width = GroupBoxE1.Width - Me.ListView5.Left - 3
		Me.ListView5.Height = GroupBoxE1.Height - Me.ListView5.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Follows the same layout rule for the F boxes and `ListView6`.
	''' </summary>
	Private Sub SuperTabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel6.Resize
		On Error GoTo L0
		
		Me.GroupBoxF1.Width = SuperTabControlPanel6.Width - GroupBoxF1.Left
		Me.GroupBoxF1.Height = SuperTabControlPanel6.Height - GroupBoxF1.Top
		
		Me.GroupBoxF2.Width = Me.GroupBoxF1.Width
		
		Me.ListView6.Width = GroupBoxF1.Width - Me.ListView6.Left - 3
		Me.ListView6.Height = GroupBoxF1.Height - Me.ListView6.Top - 3
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Every form resize re-runs the top-level layout in `ReSizeForm`.
	''' </summary>
	Private Sub frmBookManage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		Call ReSizeForm()
	End Sub
	
	''' <summary>
	''' The date range's enabled state follows the checkbox on every change.
	''' </summary>
	Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
		On Error GoTo L0
		
		If CheckBox1.Checked = True Then
			Me.DateTimeA1.Enabled = True
			Me.DateTimeA2.Enabled = True
		Else
			Me.DateTimeA1.Enabled = False
			Me.DateTimeA2.Enabled = False
		End If
		Exit Sub
L0: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Loads the filter and sort choices. The wait indicator is shown before the query and closed
	''' on both the normal and the error path, so it does not stay on screen after a failure.
	''' </summary>
	Private Sub InitBasic()
		On Error GoTo L0

		Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0L)

		' Clearing every box first means a repeated call rebuilds the lists instead of appending
		' duplicates.
		Me.ComboBox1.Items.Clear()
		Me.ComboBox2.Items.Clear()
		Me.ComboBox3.Items.Clear()
		Me.ComboBox4.Items.Clear()
		Me.ComboBox5.Items.Clear()
		Me.ComboBox6.Items.Clear()
		Me.ComboBox7.Items.Clear()
		
		' Each filter box starts with the same fixed placeholder entry. `ComboBox2` gets a fixed
		' list of field choices and receives no query rows.
		Me.ComboBox1.Items.Add("<所有>")
		Me.ComboBox2.Items.Add("<所有>")
		Me.ComboBox2.Items.Add("单号")
		Me.ComboBox2.Items.Add("房号")
		Me.ComboBox2.Items.Add("名称")
		Me.ComboBox2.Items.Add("会员号")
		Me.ComboBox2.Items.Add("协议号")
		Me.ComboBox2.Items.Add("联系人")
		Me.ComboBox2.Items.Add("联系电话")
		Me.ComboBox2.Items.Add("公司名称")
		Me.ComboBox2.Items.Add("备注说明")
		Me.ComboBox3.Items.Add("<所有>")
		Me.ComboBox4.Items.Add("<所有>")
		Me.ComboBox5.Items.Add("<所有>")
		Me.ComboBox7.Items.Add("<所有>")
		
		' `ComboBox6` has no placeholder. Its selection is chosen later from
		' `m_intReportOrderByID(0)`.
		Me.ComboBox6.Items.Add("单号排序")
		Me.ComboBox6.Items.Add("抵店日期")
		Me.ComboBox6.Items.Add("客源类型")
		
		' Trimming the chain number and doubling any single quote keeps the value inside the SQL
		' string literals. For example, `A'B` becomes `A''B`.
		Dim strChainNo As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
		' Each UNION branch tags its rows with a constant `MRID` that later picks the target combo
		' box. Basic items with an empty `Chain_No` are included for every chain, but room types
		' match the exact chain only. UNION drops repeated (`MRID`, name) pairs, and the final
		' ORDER BY keeps each box's names sorted.
		sqlstr = "Select 1 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & strChainNo & "' Or Chain_No='') AND Item_Type='客源类型'"
		sqlstr = sqlstr & " UNION Select 0 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & strChainNo & "' Or Chain_No='') AND Item_Type='客源渠道'"
		sqlstr = sqlstr & " UNION Select 3 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & strChainNo & "' Or Chain_No='') AND Item_Type='预订方式'"
		sqlstr = sqlstr & " UNION Select 4 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & strChainNo & "' Or Chain_No='') AND Item_Type='营销员'"
		sqlstr = sqlstr & " UNION Select 2 AS MRID,Room_Type AS Item_Name From TR_Room_Type WHERE Chain_No='" & strChainNo & "'"
		sqlstr = sqlstr & " Order By MRID,Item_Name ASC"
		
		' The result may be Nothing, which skips filling and leaves only the placeholders.
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				Dim MRID As Integer
				Dim BasicName As String
				' `i` first holds the row count as an emptiness test and is then reused as the
				' loop index.
				Dim i As Int64 = mds.Tables(0).Rows.Count
				If i > 0 Then
					For i = 0 To mds.Tables(0).Rows.Count - 1
						' A null `MRID` becomes 0, which sends the row to `ComboBox5`. A null name
						' becomes an empty entry.
						If IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) = False Then
							MRID = mds.Tables(0).Rows(i).Item("MRID")
						Else
							MRID = 0
						End If
						If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
							BasicName = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
						Else
							BasicName = ""
						End If
						' Routing is 1 to `ComboBox1`, 0 to `ComboBox5`, 2 to `ComboBox3`, 3 to
						' `ComboBox4` and 4 to `ComboBox7`. Any other value is skipped.
						If MRID = 1 Then
							Me.ComboBox1.Items.Add(BasicName)
						ElseIf MRID = 0 Then 
							Me.ComboBox5.Items.Add(BasicName)
						ElseIf MRID = 2 Then 
							Me.ComboBox3.Items.Add(BasicName)
						ElseIf MRID = 3 Then 
							Me.ComboBox4.Items.Add(BasicName)
						ElseIf MRID = 4 Then
							Me.ComboBox7.Items.Add(BasicName)
						End If
					Next 
				End If
			End If
			' Empties the shared dataset once its rows have been copied into the boxes.
			Call mds.Clear()
		End If
		
		' Resets every filter box to its placeholder. `ComboBox6` is left to the sort setting
		' below.
		Me.ComboBox1.Text = "<所有>"
		Me.ComboBox2.Text = "<所有>"
		Me.ComboBox3.Text = "<所有>"
		Me.ComboBox4.Text = "<所有>"
		Me.ComboBox5.Text = "<所有>"
		Me.ComboBox7.Text = "<所有>"
		
		' A stored value of 1 selects the second sort option and 2 selects the third. Any other
		' value, including 0, falls back to the first.
		If main_ParamList.m_intReportOrderByID(0) = 1 Then
			Me.ComboBox6.Text = "抵店日期"
		ElseIf main_ParamList.m_intReportOrderByID(0) = 2 Then 
			Me.ComboBox6.Text = "客源类型"
		Else
			Me.ComboBox6.Text = "单号排序"
		End If
		Call Me.UcWaiterFor1.CloseWaitFor()
		Exit Sub
' On failure the boxes may be only partly filled, but the indicator is still closed.
L0:
		UcWaiterFor1.CloseWaitFor()
		Err.Clear()
	End Sub
End Class
