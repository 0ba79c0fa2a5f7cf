' Lets the user view and maintain TR_Basic_Item rows for the current chain and for rows shared by
' every chain, grouped by the item types listed in TR_Basic_Type. Load builds one option button
' per type, checks the first one, and fills ListView1 for it; clicking a type, or a successful
' add, edit or delete, refills the list through RefreshBasicInform. Adding and editing go through
' a modal frmBasicTypeEdit, and deleting runs a direct DELETE; GetUserLimits decides which buttons
' are enabled and which rows may be deleted. Any successful change to a 付款方式 item sets a flag, so
' closing the form makes main_ParamList reload its payment-type items.
Imports DevComponents.DotNetBar
Public Class frmBasicType

  ''' <summary>
  ''' Set after any successful add, edit or delete of a 付款方式 item, and reset at the end of Load.
  ''' FormClosed reads it to decide whether the shared payment-type list must be reloaded.
  ''' </summary>
  Dim m_blnModifyPayForTypeFlag As Boolean = False

  Private Sub frmBasicType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    ' 是否修改了付款方式的项目信息
    On Error GoTo ErrProcess

    ' The reload runs only when an edit actually touched 付款方式 items, so a plain browse costs no
    ' extra query.
    If m_blnModifyPayForTypeFlag Then
      main_ParamList.LoadPayForTypeItem()
    End If

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  ''' <summary>
  ''' Keyboard shortcuts call the click handlers directly: Escape closes, NumPad1 adds, NumPad2
  ''' edits and NumPad3 deletes. The delete handler repeats its own permission checks, so this route
  ''' is gated the same way as the button.
  ''' </summary>
  Private Sub frmBasicType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    On Error GoTo ErrProcess
    If e.KeyCode = Keys.Escape Then
      ButtonItem4_Click(sender, e)
      Exit Sub
    End If

    If e.KeyCode = Keys.NumPad1 Then
      ButtonItem1_Click(sender, e)
      Exit Sub
    End If

    If e.KeyCode = Keys.NumPad2 Then
      ButtonItem2_Click(sender, e)
      Exit Sub
    End If

    If e.KeyCode = Keys.NumPad3 Then
      ButtonItem3_Click(sender, e)
      Exit Sub
    End If

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub frmBasicType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    ' The order matters. InitControl fills ComboBoxItem1.Tag with the chain number that
    ' RefreshBasicInform filters on, and InitBasicType checks the first type button; without it
    ' RefreshBasicInform finds no selected type and leaves the list empty.
    SetFormIcon(Me)
    InitControl()
    InitBasicType(True)
    RefreshBasicInform(False)

    ' Delete is enabled if the user holds either key. The handler then demands men_bar388 for
    ' shared rows and men_bar387 for chain rows.
    If GetUserLimits("men_bar387") = True Or GetUserLimits("men_bar388") = True Then
      ButtonItem3.Enabled = True
    Else
      ButtonItem3.Enabled = False
    End If


    ' ButtonItem5 adds shared items. Its Enabled state is read again in ButtonItem2_Click to
    ' decide whether shared rows open read-only.
    If GetUserLimits("men_bar389") = True Then
      ButtonItem5.Enabled = True
    Else
      ButtonItem5.Enabled = False
    End If

    m_blnModifyPayForTypeFlag = False

  End Sub

  Private Sub InitControl()
    On Error GoTo ErrProcess

    ' The combo holds a single "No|Name" entry and is disabled, so the chain stays fixed to the
    ' current one. Tag keeps only the trimmed number: chain "001" named "Main" shows "001|Main"
    ' with Tag "001".
    ComboBoxItem1.Items.Add(Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName))
    ComboBoxItem1.Text = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
    ComboBoxItem1.Tag = Trim(main_ParamList.m_strCurrentChainNo)
    ComboBoxItem1.Enabled = False

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub InitBasicType(ByVal p_blnKeyFlag As Boolean)
    Dim li_Count As Integer
    Dim ii As Integer
    Dim objItem As DevComponents.DotNetBar.BaseItem

    On Error GoTo ErrProcess

    ' Only types whose TypeID is 9, 0 or null are listed, in ascending Order_No.
    sqlstr = "SELECT Item_Type,Order_No FROM TR_Basic_Type WHERE (TypeID=9 OR TypeID=0 OR TypeID IS Null) Order By Order_No ASC"
    ' mds is a shared dataset. Each query clears it, replaces it and clears it again after use.
    If Not mds Is Nothing Then mds.Clear()
    mds = GetDateSet(sqlstr, True, False)

    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        li_Count = mds.Tables(0).Rows.Count
        If li_Count > 0 Then
          For ii = 0 To li_Count - 1 Step 1
            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) Then
              objItem = New DevComponents.DotNetBar.ButtonItem
              Dim objDictBtn As DevComponents.DotNetBar.ButtonItem = TryCast(objItem, DevComponents.DotNetBar.ButtonItem)

              ' A common OptionGroup makes the type buttons mutually exclusive, so only one type
              ' is checked at a time.
              objDictBtn.OptionGroup = "IType"

              objDictBtn.Text = Trim(mds.Tables(0).Rows(ii).Item("Item_Type").ToString)

              ' The test uses the row index, so only the button built from the first row starts
              ' checked.
              If ii = 0 Then
                objDictBtn.Checked = True
              End If
              ItemPanel1.Items.Add(objDictBtn)
            End If
          Next
        End If
      End If
      mds.Clear()
    End If

    objItem = Nothing

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub RefreshBasicInform(ByVal p_blnKeyFlag As Boolean)
    Dim li_Count As Integer
    Dim ii As Integer
    Dim strChainNo As String
    Dim li_SaveCurrentIndex As Integer
    Dim objItem As ListViewItem
    Dim strItemType As String

    On Error GoTo ErrProcess

    ' The selected position is saved before clearing so the same index can be reselected after the
    ' reload. If row 4 was selected and only 3 rows come back, nothing is selected.
    li_SaveCurrentIndex = 0
    If ListView1.SelectedItems.Count > 0 Then
      li_SaveCurrentIndex = ListView1.SelectedItems(0).Index
    End If
    ListView1.Items.Clear()

    If ItemPanel1.SelectedItems.Count > 0 Then
      strItemType = Trim(ItemPanel1.SelectedItems(0).Text)
    Else
      ' With no type selected, the method exits after clearing the list, leaving it empty.
      Exit Sub
    End If

    strChainNo = Trim(ComboBoxItem1.Tag)

    ' The query fetches rows of the selected type that belong to the current chain or to no chain
    ' (empty or null Chain_No). Quotes are doubled so each value stays a well-formed string
    ' literal.
    sqlstr = "SELECT Item_Type,Item_Name,Item_Text,ListNo,Chain_No,OrderNo FROM TR_Basic_Item WHERE Item_Type='" & Replace(strItemType, "'", "''") & "'"
    sqlstr = sqlstr + " And (Chain_No='" & Replace(strChainNo, "'", "''") & "' Or Chain_No='' Or Chain_No Is Null) Order By OrderNo ASC,Item_Name ASC"
    If Not mds Is Nothing Then mds.Clear()
    mds = GetDateSet(sqlstr, True, False)

    If Not mds Is Nothing Then
      If mds.Tables.Count > 0 Then
        li_Count = mds.Tables(0).Rows.Count
        If li_Count > 0 Then
          ' Count is turned into the last index, so the loop covers rows 0 to Count-1.
          li_Count -= 1
          For ii = 0 To li_Count
            ' Column layout that the other handlers rely on: Text is Item_Name, SubItems(1) is
            ' Item_Text with Chain_No in its Tag, SubItems(2) is OrderNo, SubItems(3) is
            ' Item_Type, and the item Tag holds ListNo. Null fields show as a single space.
            objItem = New ListViewItem()
            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) Then
              objItem.Text = Trim(mds.Tables(0).Rows(ii).Item("Item_Name"))
            Else
              objItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Text")) Then
              objItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Item_Text")))
            Else
              objItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("OrderNo")) Then
              objItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("OrderNo").ToString))
            Else
              objItem.SubItems.Add(" ")
            End If


            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) Then
              objItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Item_Type")))
            Else
              objItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("ListNo")) Then
              objItem.Tag = Trim(mds.Tables(0).Rows(ii).Item("ListNo").ToString)
            Else
              objItem.Tag = ""
            End If

            If Not IsDBNull(mds.Tables(0).Rows(ii).Item("Chain_No")) Then
              objItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(ii).Item("Chain_No"))

            Else
              objItem.SubItems(1).Tag = ""
            End If

            ' An empty chain tag marks a row shared by all chains. UseItemStyleForSubItems paints
            ' the whole row blue, not just the first column.
            If Trim(objItem.SubItems(1).Tag) = "" Then
              objItem.ForeColor = Color.Blue
              objItem.UseItemStyleForSubItems = True
            End If
            ListView1.Items.Add(objItem)
          Next
        End If
      End If
      mds.Clear()
    End If

    If ListView1.Items.Count > li_SaveCurrentIndex Then
      ListView1.Items(li_SaveCurrentIndex).Selected = True
    End If

    objItem = Nothing

    Exit Sub
ErrProcess:
    Err.Clear()

  End Sub

  Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
    Me.Close()
  End Sub

  Private Sub ItemPanel1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel1.ItemClick

    On Error GoTo ErrProcess

    RefreshBasicInform(True)

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
    Dim objBasicTypeEdit As frmBasicTypeEdit
    Dim strChainNo As String
    Dim strItemType As String

    On Error GoTo ErrProcess

    ' New items go into whichever type is currently checked; with none checked, nothing happens.
    If ItemPanel1.SelectedItems.Count > 0 Then
      strItemType = Trim(ItemPanel1.SelectedItems(0).Text)
    Else
      Exit Sub
    End If

    strChainNo = Trim(ComboBoxItem1.Tag)
    objBasicTypeEdit = New frmBasicTypeEdit
    ' Adding for the current chain: the dialog starts with blank fields and order 0. After
    ' ShowDialog returns, m_blnUpdateFlag reports whether anything was saved.
    objBasicTypeEdit.m_blnNewFlag = True

    objBasicTypeEdit.m_strChainNo = strChainNo
    objBasicTypeEdit.m_intOrderNo = 0
    objBasicTypeEdit.m_strItemType = strItemType

    objBasicTypeEdit.m_strItemName = ""
    objBasicTypeEdit.m_strItemText = ""
    objBasicTypeEdit.m_strListNo = ""
    objBasicTypeEdit.m_blnReadOnly = False

    objBasicTypeEdit.ShowDialog()
    If objBasicTypeEdit.m_blnUpdateFlag Then
      RefreshBasicInform(True)
      
      If strItemType = "付款方式" Then
        m_blnModifyPayForTypeFlag = True
      End If

    End If

    objBasicTypeEdit.Dispose()
    objBasicTypeEdit = Nothing

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click

    Dim objBasicTypeEdit As frmBasicTypeEdit

    Dim blnFlag As Boolean
    Dim blnReadOnly As Boolean
    Dim strLastItemType As String


    On Error GoTo ErrProcess

    If ListView1.Items.Count <= 0 Then Exit Sub
    If ListView1.SelectedItems.Count <= 0 Then Exit Sub

    blnReadOnly = False
    blnFlag = False
    ' An empty chain tag means the selected row is shared.
    If Trim(ListView1.SelectedItems(0).SubItems(1).Tag) = "" Then
      blnFlag = True
    Else
      blnFlag = False
    End If

    ' Shared rows open read-only for users who cannot add shared items (ButtonItem5 disabled).
    ' Chain rows are always editable here.
    If ButtonItem5.Enabled = False Then
      If blnFlag = True Then
        blnReadOnly = True
      End If
    End If

    ' The type is read before the dialog opens because RefreshBasicInform later clears the
    ' ListView and this row with it.
    strLastItemType = Trim(ListView1.SelectedItems(0).SubItems(3).Text)

    objBasicTypeEdit = New frmBasicTypeEdit
    objBasicTypeEdit.m_blnNewFlag = False

    objBasicTypeEdit.m_strChainNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
    ' OrderNo is parsed from the displayed text, which is " " when the database value was null.
    objBasicTypeEdit.m_intOrderNo = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(2).Text)
    objBasicTypeEdit.m_strItemType = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
    objBasicTypeEdit.m_strItemName = Trim(ListView1.SelectedItems(0).Text)
    objBasicTypeEdit.m_strItemText = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
    objBasicTypeEdit.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
    objBasicTypeEdit.m_blnReadOnly = blnReadOnly

    objBasicTypeEdit.ShowDialog()
    If objBasicTypeEdit.m_blnUpdateFlag Then
      RefreshBasicInform(True)

      If strLastItemType = "付款方式" Then
        m_blnModifyPayForTypeFlag = True
      End If

    End If

    objBasicTypeEdit.Dispose()
    objBasicTypeEdit = Nothing


    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click

    Dim strListNo As String
    Dim blnFlag As Boolean
    Dim ln_ResultFlag As Boolean
    Dim strItemType As String
    Dim lngListNo As Long

    On Error GoTo ErrProcess

    If ListView1.Items.Count <= 0 Then Exit Sub
    If ListView1.SelectedItems.Count <= 0 Then Exit Sub

    ' ListNo in the item Tag is the key used by the DELETE below.
    strListNo = Trim(ListView1.SelectedItems(0).Tag)
    ' 如果是所有分店的共用项目信息则判断权限和提示是否继续
    If Trim(ListView1.SelectedItems(0).SubItems(1).Tag) = "" Then
      blnFlag = True
    Else
      blnFlag = False
    End If

    ' Shared rows need men_bar388 and an extra warning that every chain loses the item. Chain rows
    ' need only men_bar387.
    If blnFlag = True Then
      If Not GetUserLimits("men_bar388") Then
        MsgBox("该项目为所有分店共用项目,您没有权限删除！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        Exit Sub
      Else
        If MsgBox("该项目为所有分店公用项目,一旦删除所有分店将都不能使用该项目,确实要删除吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
          Exit Sub
        End If
      End If
    Else
      If Not GetUserLimits("men_bar387") Then
        MsgBox("您没有删除基础信息的权限！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        Exit Sub
      End If
    End If


    ' A second confirmation always follows, showing type, name and chain; the chain is blank for
    ' shared rows.
    If MsgBox("确实要删除如下项目吗？" & vbCrLf & "类型:" & Trim(ListView1.SelectedItems(0).SubItems(3).Text) & vbCrLf & "名称:" & Trim(ListView1.SelectedItems(0).Text) & vbCrLf & "分店:" & Trim(ListView1.SelectedItems(0).SubItems(1).Tag), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then

      ' The type is captured before the refresh clears the row.
      strItemType = Trim(ListView1.SelectedItems(0).SubItems(3).Text)

      ' A ListNo that does not parse as a Long, such as an empty tag from a null ListNo, skips the
      ' delete without any message.
      If Long.TryParse(strListNo, lngListNo) Then
        sqlstr = "Delete From TR_Basic_Item WHERE ListNo=" & lngListNo.ToString()
        ln_ResultFlag = RunCommSql(sqlstr, True, False, False)

        ' The list is refreshed and the flag set only when RunCommSql reports success.
        If ln_ResultFlag Then
          RefreshBasicInform(False)
          If strItemType = "付款方式" Then
            m_blnModifyPayForTypeFlag = True
          End If
        End If
      End If

    End If

    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub

  ''' <summary>
  ''' A double-click opens the same edit dialog as ButtonItem2.
  ''' </summary>
  Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    ButtonItem2_Click(sender, e)
  End Sub

  Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
    Dim objBasicTypeEdit As frmBasicTypeEdit
    Dim strChainNo As String
    Dim strItemType As String

    On Error GoTo ErrProcess

    If ItemPanel1.SelectedItems.Count > 0 Then
      strItemType = Trim(ItemPanel1.SelectedItems(0).Text)
    Else
      Exit Sub
    End If

    ' Items of type 仓库名称 cannot be shared; a toast appears for 2000 ms and nothing is added.
    If strItemType = "仓库名称" Then
      ShowTostMessage(Me, "此项目不允许添加共有项！", 2000, True)
      Exit Sub
    End If

    strChainNo = Trim(ComboBoxItem1.Tag)
    objBasicTypeEdit = New frmBasicTypeEdit
    objBasicTypeEdit.m_blnNewFlag = True

    ' An empty chain number makes the new item shared by every chain, so it appears in blue after
    ' the refresh.
    objBasicTypeEdit.m_strChainNo = ""
    objBasicTypeEdit.m_intOrderNo = 0
    objBasicTypeEdit.m_strItemType = strItemType

    objBasicTypeEdit.m_strItemName = ""
    objBasicTypeEdit.m_strItemText = ""
    objBasicTypeEdit.m_strListNo = ""
    objBasicTypeEdit.m_blnReadOnly = False

    objBasicTypeEdit.ShowDialog()
    If objBasicTypeEdit.m_blnUpdateFlag Then
      RefreshBasicInform(True)

      If strItemType = "付款方式" Then
        m_blnModifyPayForTypeFlag = True
      End If

    End If

    objBasicTypeEdit.Dispose()
    objBasicTypeEdit = Nothing


    Exit Sub
ErrProcess:
    Err.Clear()
  End Sub


End Class
