' Edits the room-state view settings held in main_ParamList through a dialog. On load, InitControl
' copies the current values into text boxes, check boxes, radio options, a colour picker and an
' interval combo. The save button reads them back, clamps the numbers, writes them to
' main_ParamList, stores some as config items through SaveTRConfigItemToDB and then calls
' SaveParamInfor. Three public flags record whether a save happened, whether a view refresh was
' requested and whether the background colour changed, and they can be read after the form closes.
' m_blnIsFristRef keeps two change handlers idle while the controls are being filled.
Imports DevComponents.DotNetBar

Public Class frmRoomStateViewSet
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Set True after a successful save or a background reset; stays False on cancel or when an
    ''' error stops the save.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set only by ButtonX3, which closes without saving anything.
    ''' </summary>
    Public m_blnUpdateRoomView As Boolean

    ''' <summary>
    ''' True when the background colour was saved or reset to the default while the dialog was open.
    ''' </summary>
    Public m_blnUpdateBackColor As Boolean
    ''' <summary>
    ''' True until Load finishes, so the SelectedColorChanged and CheckBoxItem17 handlers ignore the
    ''' changes InitControl makes while filling the controls.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    ''' <summary>
    ''' F1 acts as the save button and Escape as the close button, each only while that button is
    ''' enabled.
    ''' </summary>
    Private Sub frmRoomStateViewSet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            If ButtonX1.Enabled Then
                ButtonX1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' InitControl must run before m_blnIsFristRef is cleared; otherwise setting the colour picker
    ''' and CheckBoxItem17 would fire their handlers, marking the colour as picked or overwriting
    ''' the size boxes. The flags are reset after filling, so nothing done in InitControl counts as
    ''' a change.
    ''' </summary>
    Private Sub frmRoomStateViewSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call InitControl()
        ' An empty Tag means no colour has been picked since the dialog opened;
        ' ColorPickerDropDown1_SelectedColorChanged sets it to "1".
        Me.PictureBox1.Tag = ""
        Me.m_blnUpdateBackColor = False
        Me.m_blnUpdateRoomView = False
        Me.m_blnUpdateFlag = False
        Me.m_blnIsFristRef = False
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Any error stops the remaining steps, is reported, and leaves the dialog open with
        ' m_blnUpdateFlag False. Parameters set before the error stay changed.
        On Error GoTo errH
        ' Long holds the parsed text so it can be clamped before being narrowed; every clamped
        ' value lies within 0..1000, so CInt cannot overflow.
        Dim l_intVal As Long
        Dim No01 As Integer
        Dim No02 As Integer
        Dim No03 As Integer
        Dim No04 As Integer

        ' Height and width are clamped to 10..1000, so text parsing to 5 gives 10 and 1500 gives
        ' 1000. Here No01 is height and No02 width, the opposite of InitControl's use of the same
        ' names.
        l_intVal = main_ParamList.StringToLong(Me.TextBoxItem1.Text)
        If l_intVal < 10 Then l_intVal = 10
        If l_intVal > 1000 Then l_intVal = 1000
        No01 = CInt(l_intVal)

        l_intVal = main_ParamList.StringToLong(Me.TextBoxItem2.Text)
        If l_intVal < 10 Then l_intVal = 10
        If l_intVal > 1000 Then l_intVal = 1000
        No02 = CInt(l_intVal)

        ' Column and row spacing may be 0, so their lower bound is 0 rather than 10.
        l_intVal = main_ParamList.StringToLong(Me.TextBoxItem3.Text)
        If l_intVal < 0 Then l_intVal = 0
        If l_intVal > 1000 Then l_intVal = 1000
        No03 = CInt(l_intVal)

        l_intVal = main_ParamList.StringToLong(Me.TextBoxItem4.Text)
        If l_intVal < 0 Then l_intVal = 0
        If l_intVal > 1000 Then l_intVal = 1000
        No04 = CInt(l_intVal)


        main_ParamList.m_blnRoomVieShowTogether = CheckBoxItem8.Checked
        main_ParamList.m_blnRoomVieShowTogetherFlag = CheckBoxItem11.Checked

        ' With local sizing checked, the four sizes go only to the fields ending in 2 and none of
        ' them is saved through SaveTRConfigItemToDB. Unchecked, they go to the main fields and
        ' each is saved as a config item. The other set keeps its previous values either way.
        If CheckBoxItem17.Checked Then
            main_ParamList.m_blnRoomViewSizeLocal = True   '是否 按本地存储
            main_ParamList.m_blnRoomViewSizeLocal = True
            main_ParamList.m_intRoomSuitHeight2 = No01 '单元格高度
            main_ParamList.m_intRoomSuitWidth2 = No02 '单元格宽度
            main_ParamList.m_intRoomSuitColSpace2 = No03 '单元格列间隔
            main_ParamList.m_intRoomSuitRowSpace2 = No04 '单元格行间隔
        Else
            main_ParamList.m_blnRoomViewSizeLocal = False
            main_ParamList.m_intRoomSuitHeight = No01 '单元格高度
            main_ParamList.m_intRoomSuitWidth = No02 '单元格宽度
            main_ParamList.m_intRoomSuitColSpace = No03 '单元格列间隔
            main_ParamList.m_intRoomSuitRowSpace = No04 '单元格行间隔

            main_ParamList.SaveTRConfigItemToDB("房态图中单元格高度", Trim(main_ParamList.m_intRoomSuitHeight.ToString)) '单元格高度
            main_ParamList.SaveTRConfigItemToDB("房态图中单元格宽度", Trim(main_ParamList.m_intRoomSuitWidth.ToString)) '单元格宽度
            main_ParamList.SaveTRConfigItemToDB("房态图中单元格列间距", Trim(main_ParamList.m_intRoomSuitColSpace.ToString)) '单元格列间隔
            main_ParamList.SaveTRConfigItemToDB("房态图中单元格行间距", Trim(main_ParamList.m_intRoomSuitRowSpace.ToString)) '单元格行间隔
        End If


        ' Both join-room options are saved as config items with the text "1" or "0".
        If main_ParamList.m_blnRoomVieShowTogether Then
            main_ParamList.SaveTRConfigItemToDB("房态图显示关联房关系", "1")
        Else
            main_ParamList.SaveTRConfigItemToDB("房态图显示关联房关系", "0")
        End If

        If main_ParamList.m_blnRoomVieShowTogetherFlag Then
            main_ParamList.SaveTRConfigItemToDB("房态图显示联房标识号", "1")
        Else
            main_ParamList.SaveTRConfigItemToDB("房态图显示联房标识号", "0")
        End If


        main_ParamList.m_blnRoomViewShowRoomType = CheckBoxItem1.Checked

        main_ParamList.m_blnRoomViewShowRoomName = CheckBoxItem2.Checked

        main_ParamList.m_blnRoomViewShowRoomState = CheckBoxItem3.Checked
        main_ParamList.m_blnRoomViewShowCustomName = CheckBoxItem4.Checked
        main_ParamList.m_blnRoomViewShowCustomType = CheckBoxItem5.Checked
        main_ParamList.m_blnRoomViewShowStateTemp = CheckBoxItem6.Checked
        main_ParamList.m_blnRoomViewShowStateTools = CheckBoxItem7.Checked
        main_ParamList.m_blnRoomViewShowRoomCount = CheckBoxItem9.Checked

        main_ParamList.m_blnRoomViewAutoLocal = CheckBoxItem10.Checked
        main_ParamList.m_blnRoomViewShowRoomPrice = CheckBoxItem12.Checked
        main_ParamList.m_blnRoomViewShowBookLeaveDays = CheckBoxItem13.Checked
        main_ParamList.m_blnRoomViewShowRoomInform = CheckBoxItem14.Checked
        main_ParamList.m_blnRoomViewShowOrderLeaveVal = CheckBoxItem15.Checked
        main_ParamList.m_blnRoomViewFreeTextColor = CheckBoxX1.Checked
        main_ParamList.m_blnRoomViewShowManCount = CheckBoxItem16.Checked

        ' OptionA1 maps to False for m_blnRoomViewDBClickShowDubt and any other choice to True;
        ' InitControl sets the options back the same way.
        If Me.OptionA1.Checked Then
            main_ParamList.m_blnRoomViewDBClickShowDubt = False
        Else
            main_ParamList.m_blnRoomViewDBClickShowDubt = True
        End If
        ' Combo text such as "12 秒" has its unit suffix removed, is parsed, then clamped to 8..20,
        ' the range InitControl lists; typed 30 becomes 20 and 3 becomes 8.
        main_ParamList.m_intRoomViewAutoScanMinutes = CInt(main_ParamList.StringToLong(Trim(Replace(Me.ComboBox1.Text, "秒", ""))))
        If main_ParamList.m_intRoomViewAutoScanMinutes < 8 Then main_ParamList.m_intRoomViewAutoScanMinutes = 8
        If main_ParamList.m_intRoomViewAutoScanMinutes > 20 Then main_ParamList.m_intRoomViewAutoScanMinutes = 20
        ' Font size ID is 1 when CheckFont2 is checked and 0 otherwise.
        If Me.CheckFont2.Checked Then
            main_ParamList.m_intRoomViewFontSizeID = 1
        Else
            main_ParamList.m_intRoomViewFontSizeID = 0
        End If
        If Me.CheckBoxX2.Checked Then
            main_ParamList.m_blnRoomViewOpenAutoCloseAll = True
        Else
            main_ParamList.m_blnRoomViewOpenAutoCloseAll = False
        End If
        ' SaveParamInfor runs after all the fields above are set, so it sees the new values; the
        ' colour is handled separately afterwards.
        Call main_ParamList.SaveParamInfor(False)

        ' The colour is stored as its ARGB integer in text form, for example opaque white gives
        ' -1, and is saved only if it was picked since the dialog opened.
        If Me.PictureBox1.Tag = "1" Then
            main_ParamList.m_strRoomViewBackColor = Me.ColorPickerDropDown1.SelectedColor.ToArgb.ToString
            Call main_ParamList.SaveTRConfigItemToDB("房态图背景颜色", main_ParamList.m_strRoomViewBackColor)
            Me.m_blnUpdateBackColor = True
        End If

        ' This point is reached only when every earlier step succeeded, so m_blnUpdateFlag True
        ' means the save went through.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
errH:
        MsgBox(Err.Description, vbExclamation, "提示")
        Call Err.Clear()
    End Sub
    ''' <summary>
    ''' Closes without changing parameters; a background reset already done by double-clicking
    ''' PictureBox1 stays saved.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the controls from main_ParamList; an error is cleared silently, leaving the controls
    ''' not yet filled at their designer state.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo errH
        Dim YY As Integer
        Dim No01 As Integer
        Dim No02 As Integer
        Dim No03 As Integer
        Dim No04 As Integer
        ' Here No01 is width and No02 height, so height lands in TextBoxItem1 and width in
        ' TextBoxItem2, the same boxes ButtonX1 reads.
        No01 = main_ParamList.m_intRoomSuitWidth
        No02 = main_ParamList.m_intRoomSuitHeight
        No03 = main_ParamList.m_intRoomSuitColSpace
        No04 = main_ParamList.m_intRoomSuitRowSpace
        ' m_blnRoomViewSizeLocal decides which size set is shown and sets CheckBoxItem17 to match;
        ' its handler stays idle here because m_blnIsFristRef is still True.
        If main_ParamList.m_blnRoomViewSizeLocal Then
            No01 = main_ParamList.m_intRoomSuitWidth2
            No02 = main_ParamList.m_intRoomSuitHeight2
            No03 = main_ParamList.m_intRoomSuitColSpace2
            No04 = main_ParamList.m_intRoomSuitRowSpace2
            CheckBoxItem17.Checked = True
        Else
            CheckBoxItem17.Checked = False
        End If

        Me.TextBoxItem1.Text = Trim(No02.ToString)                   '单元格高度
        Me.TextBoxItem2.Text = Trim(No01.ToString)                   '单元格宽度
        Me.TextBoxItem3.Text = Trim(No03.ToString)                   '单元格列间隔
        Me.TextBoxItem4.Text = Trim(No04.ToString)                   '单元格行间隔

        Me.CheckBoxItem1.Checked = main_ParamList.m_blnRoomViewShowRoomType
        Me.CheckBoxItem2.Checked = main_ParamList.m_blnRoomViewShowRoomName
        Me.CheckBoxItem3.Checked = main_ParamList.m_blnRoomViewShowRoomState
        Me.CheckBoxItem4.Checked = main_ParamList.m_blnRoomViewShowCustomName
        Me.CheckBoxItem5.Checked = main_ParamList.m_blnRoomViewShowCustomType
        Me.CheckBoxItem6.Checked = main_ParamList.m_blnRoomViewShowStateTemp
        Me.CheckBoxItem7.Checked = main_ParamList.m_blnRoomViewShowStateTools
        Me.CheckBoxItem8.Checked = main_ParamList.m_blnRoomVieShowTogether
        Me.CheckBoxItem9.Checked = main_ParamList.m_blnRoomViewShowRoomCount
        Me.CheckBoxItem10.Checked = main_ParamList.m_blnRoomViewAutoLocal
        Me.CheckBoxItem11.Checked = main_ParamList.m_blnRoomVieShowTogetherFlag
        Me.CheckBoxItem12.Checked = main_ParamList.m_blnRoomViewShowRoomPrice
        Me.CheckBoxItem13.Checked = main_ParamList.m_blnRoomViewShowBookLeaveDays
        Me.CheckBoxItem14.Checked = main_ParamList.m_blnRoomViewShowRoomInform
        Me.CheckBoxItem15.Checked = main_ParamList.m_blnRoomViewShowOrderLeaveVal
        Me.CheckBoxItem16.Checked = main_ParamList.m_blnRoomViewShowManCount
        Me.CheckBoxX1.Checked = main_ParamList.m_blnRoomViewFreeTextColor


        If main_ParamList.m_blnRoomViewDBClickShowDubt Then
            Me.OptionA1.Checked = False
            Me.OptionA2.Checked = True
        Else
            Me.OptionA1.Checked = True
            Me.OptionA2.Checked = False
        End If

        ' Label3 is shown only when no custom background colour is stored. Setting the picker here
        ' leaves PictureBox1.Tag empty, so saving without picking a colour does not rewrite it.
        Label3.Visible = False
        If Trim(main_ParamList.m_strRoomViewBackColor).Length > 0 Then

            Me.PictureBox1.BackColor = main_ParamList.StringToColor(main_ParamList.m_strRoomViewBackColor)
            Me.ColorPickerDropDown1.SelectedColor = Me.PictureBox1.BackColor
        Else
            Label3.Visible = True
        End If
        ' Items run from 8 to 20 seconds, 13 entries, the same range ButtonX1 clamps to.
        ComboBox1.Items.Clear()
        For YY = 8 To 20
            ComboBox1.Items.Add(Trim(YY.ToString) & " 秒")
        Next
        ' A stored value outside the list still appears as combo text.
        ComboBox1.Text = Trim(main_ParamList.m_intRoomViewAutoScanMinutes.ToString & " 秒")
        If main_ParamList.m_intRoomViewFontSizeID = 1 Then
            CheckFont2.Checked = True
            CheckFont1.Checked = False
        Else
            CheckFont1.Checked = True
            CheckFont2.Checked = False
        End If
        If main_ParamList.m_blnRoomViewOpenAutoCloseAll Then
            CheckBoxX2.Checked = True
        Else
            CheckBoxX2.Checked = False
        End If

        Exit Sub
errH:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Requests a view refresh through m_blnUpdateRoomView and closes without saving any field.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.m_blnUpdateRoomView = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each colour picked by the user is previewed in PictureBox1 and marks the Tag so ButtonX1
    ''' saves it.
    ''' </summary>
    Private Sub ColorPickerDropDown1_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.SelectedColorChanged
        On Error GoTo errH
        If Me.m_blnIsFristRef Then Exit Sub
        Me.PictureBox1.BackColor = Me.ColorPickerDropDown1.SelectedColor
        Me.PictureBox1.Tag = "1"
        Label3.Visible = False
        Exit Sub
errH:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' After confirmation the stored colour string becomes empty and is saved at once rather than
    ''' on the save button, so closing afterwards keeps the reset. White is only the preview;
    ''' clearing Tag stops ButtonX1 from saving the picker colour unless a new one is picked.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        On Error GoTo errH

        If MsgBox("确实要使用默认背景颜色吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
            Me.PictureBox1.BackColor = System.Drawing.Color.White
            Me.PictureBox1.Tag = ""
            Label3.Visible = True
            main_ParamList.m_strRoomViewBackColor = ""
            Call main_ParamList.SaveTRConfigItemToDB("房态图背景颜色", main_ParamList.m_strRoomViewBackColor)
            Me.m_blnUpdateBackColor = True
            m_blnUpdateFlag = True
        End If

        Exit Sub
errH:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggling local sizing reloads the four boxes from the chosen set, discarding anything typed;
    ''' nothing is stored until ButtonX1 runs.
    ''' </summary>
    Private Sub CheckBoxItem17_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles CheckBoxItem17.CheckedChanged
        On Error GoTo errH
        If Me.m_blnIsFristRef Then Exit Sub
        If CheckBoxItem17.Checked Then
            TextBoxItem1.Text = Trim(main_ParamList.m_intRoomSuitHeight2.ToString)  '单元格高度
            TextBoxItem2.Text = Trim(main_ParamList.m_intRoomSuitWidth2.ToString)     '单元格宽度
            TextBoxItem3.Text = Trim(main_ParamList.m_intRoomSuitColSpace2.ToString) '单元格列间隔
            TextBoxItem4.Text = Trim(main_ParamList.m_intRoomSuitRowSpace2.ToString) '单元格行间隔
        Else

            TextBoxItem1.Text = Trim(main_ParamList.m_intRoomSuitHeight.ToString)  '单元格高度
            TextBoxItem2.Text = Trim(main_ParamList.m_intRoomSuitWidth.ToString)     '单元格宽度
            TextBoxItem3.Text = Trim(main_ParamList.m_intRoomSuitColSpace.ToString) '单元格列间隔
            TextBoxItem4.Text = Trim(main_ParamList.m_intRoomSuitRowSpace.ToString) '单元格行间隔
        End If

        Exit Sub
errH:
        Call Err.Clear()
    End Sub
End Class
