Imports DevComponents.DotNetBar

' The members of frmCheckInEdit that its other files call or its Designer creates, but which
' no file of the first commit defines: the save and close buttons, the agreement-customer and
' scan buttons, the birth date check, the agency name and the saved copy of the guest fields.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '保存  F1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        ' Button1 is disabled before any work, so a repeated click or F1 press during a save
        ' returns here at once. The cancel branch and the error path re-enable it themselves, and
        ' on the normal path its state is left to RefreshButtonEnabled.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        '新入住: 宾客名下有预订单时先提醒, 取消则不入住
        If m_blnNewFlag = True AndAlso Trim(TextBoxM1.Text).Length > 0 Then
            ' A result of 0 leaves before RefreshButtonEnabled runs, so the button must be
            ' re-enabled here or it stays disabled.
            If DisplayManNameBookInform(Trim(TextBoxM1.Text)) = 0 Then
                Button1.Enabled = True
                Exit Sub
            End If
        End If
        ' Only a successful save sets m_blnUpdateFlag for the caller and clears m_blnSaveMainBill.
        ' The number label is rebuilt from m_strBListNo after the save, so it shows the value the
        ' save left. A failed save changes neither flag.
        If SaveOrderInform() = True Then
            m_blnUpdateFlag = True
            m_blnSaveMainBill = False
            LabelBN.Text = "No." & Trim(m_strBListNo)
            ShowTostMessage(Me, "保存成功！", 1500, True)
        End If
        RefreshButtonEnabled()
        Exit Sub
L0:
        ' Any error is swallowed without a message. Only the button is restored.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    '关闭  ESC
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '选择协议客户
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo L0
        Dim frmSel As New frmCustomSelList
        frmSel.ShowDialog(Me)
        ' The customer is applied only when the selection dialog reports a choice, and with the
        ' password option on, only when frmCustomPswdCheck also reports success.
        If frmSel.m_blnUpdateFlag Then
            Dim blnGoFlag As Boolean = True
            If main_ParamList.m_blnCustomCheckInPswd Then
                ' The chosen customer's number, name, password, type, limit and hang and score
                ' sums are copied into the check dialog. m_blnIsCheckInFlag is True and
                ' m_fltDoWithValue is 0.
                Dim frmPswd As New frmCustomPswdCheck
                frmPswd.m_blnIsCheckInFlag = True
                frmPswd.m_fltDoWithValue = 0
                frmPswd.m_blnSelCanHangFlag = frmSel.m_blnSelCanHangFlag
                frmPswd.m_fltSelLimitValue = frmSel.m_fltSelLimitValue
                frmPswd.m_fltSelSumHangVal = frmSel.m_fltSelSumHangVal
                frmPswd.m_fltSelSumScoreVal = frmSel.m_fltSelSumScoreVal
                frmPswd.m_strSelCustomNo = frmSel.m_strSelCustomNo
                frmPswd.m_strSelCustomName = frmSel.m_strSelCustomName
                frmPswd.m_strSelCustomPswd = frmSel.m_strSelCustomPswd
                frmPswd.m_strSelCustomType = frmSel.m_strSelCustomType
                frmPswd.m_strSelRemarks = frmSel.m_strSelRemarks
                frmPswd.ShowDialog(Me)
                blnGoFlag = frmPswd.m_blnUpdateFlag
                frmPswd.Dispose()
            End If
            If blnGoFlag Then
                LabelX1.Text = Trim(frmSel.m_strSelCustomNo)
                LabelX2.Text = Trim(frmSel.m_strSelCustomName)
                ' The type box gets either the customer's own type or the fixed text 协议, depending
                ' on the parameter.
                If main_ParamList.m_blnCustomTypeIsXYType Then
                    ComboBox2.Text = Trim(frmSel.m_strSelCustomType)
                Else
                    ComboBox2.Text = "协议"
                End If
                TextBoxMB4.Text = Trim(frmSel.m_strSelCustomName)
                ComboBoxS1.Text = Trim(frmSel.m_strSelSalerName)
                ' For an existing order (m_blnNewFlag False) the change is saved and logged at
                ' once. For a new check-in it only marks the main bill, and the save waits for
                ' Button1.
                m_blnSaveMainBill = True
                If m_blnNewFlag = False Then
                    If SaveOrderInform() Then m_blnUpdateFlag = True
                    WriteUsedInform("选择协议客户:" & Trim(LabelX1.Text) & "|" & Trim(LabelX2.Text) & ",入住单号:" & Trim(m_strOrderNo))
                End If
            End If
        End If
        frmSel.Dispose()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '扫描同住人1的证件
    Private Sub ButtonA1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonA1.Click
        On Error GoTo L0
        Dim frmReader As New frmManIDReader
        frmReader.ShowDialog(Me)
        ' Nothing is copied unless the reader reports a successful read. The ID type is then
        ' forced to 身份证 whatever it held before.
        If frmReader.m_blnUpdateFlag = True Then
            TextBoxA1.Text = frmReader.m_strCustomName
            ComboBoxA1.Text = frmReader.m_strCustomSex
            ComboBoxA2.Text = "身份证"
            TextBoxA2.Text = frmReader.m_strManIDNo
            TextBoxA3.Text = frmReader.m_strAddress
            DateTimeA.Value = frmReader.m_datBorth
            ComboBoxA3.Text = frmReader.m_strNation
        End If
        frmReader.Dispose()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '扫描同住人2的证件
    Private Sub ButtonB1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonB1.Click
        On Error GoTo L0
        Dim frmReader As New frmManIDReader
        frmReader.ShowDialog(Me)
        ' Same as ButtonA1_Click, but it fills the second companion's boxes.
        If frmReader.m_blnUpdateFlag = True Then
            TextBoxB1.Text = frmReader.m_strCustomName
            ComboBoxB1.Text = frmReader.m_strCustomSex
            ComboBoxB2.Text = "身份证"
            TextBoxB2.Text = frmReader.m_strManIDNo
            TextBoxB3.Text = frmReader.m_strAddress
            DateTimeB.Value = frmReader.m_datBorth
            ComboBoxB3.Text = frmReader.m_strNation
        End If
        frmReader.Dispose()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '生日不能晚于今天
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTime1.ValueChanged
        ' m_blnIsFristRef skips the clamp while the form is first filled. Later a future date, for
        ' example tomorrow, becomes today. Setting the value raises this event again, and that
        ' pass finds no future date and changes nothing.
        If m_blnIsFristRef = True Then Exit Sub
        If DateTime1.Value.Date > Now.Date Then DateTime1.Value = Now.Date
    End Sub

    '按中介编号显示中介名称
    Private Sub GetAgencyInform()
        On Error GoTo L0
        ' The label is cleared first, so an empty code, no matching row or an error all leave it
        ' blank.
        LabelAG2.Text = ""
        If Trim(LabelAG1.Text).Length = 0 Then Exit Sub
        ' A local DataSet is used here instead of the shared mds, so a result another helper is
        ' still reading is not overwritten.
        Dim mdsAG As DataSet
        ' Quotes in the chain and agency codes are doubled because both go straight into SQL
        ' literals.
        mdsAG = GetDateSet("SELECT Comp_Name FROM TR_Agency_Inform WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Comp_No='" & Replace(Trim(LabelAG1.Text), "'", "''") & "'", True, False)
        If mdsAG IsNot Nothing AndAlso mdsAG.Tables.Count > 0 AndAlso mdsAG.Tables(0).Rows.Count > 0 Then
            ' Only the first matching row is used, and a NULL name keeps the label blank.
            If Not IsDBNull(mdsAG.Tables(0).Rows(0)("Comp_Name")) Then LabelAG2.Text = Trim(mdsAG.Tables(0).Rows(0)("Comp_Name"))
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '把当前的入住信息保存到m_objMan, 下次保存时只更新改动过的字段
    Private Sub SaveManInformToBack()
        ' The snapshot object is created on first use and then reused, and every field is
        ' overwritten on each call.
        If m_objMan Is Nothing Then m_objMan = New clsBillMan()
        With m_objMan
            ' Price, service charge, days and guest count are parsed through main_ParamList, so
            ' the snapshot holds the parsed numbers and not the box text.
            .m_fltRoomPrice = main_ParamList.StringToDouble(TextBox2.Text)
            .m_fltRoomService = main_ParamList.StringToDouble(TextBox3.Text)
            .m_datIntoDate = DateTime3.Value
            .m_datCancelDate = DateTime4.Value
            .m_intSitedDays = main_ParamList.StringToLong(TextBox1.Text)
            .m_blnSitedLong = CheckBox3.Checked
            .m_blnSitedFree = CheckBox1.Checked
            .m_blnSitedTime = CheckBox2.Checked
            .m_blnSitedFaze = CheckBox4.Checked
            .m_blnSitedAddBed = CheckBox5.Checked
            .m_strRemarks = Trim(TextBoxM11.Text)
            .m_strRoomBorrow = Trim(TextBoxM10.Text)
            ' Text values are stored trimmed, so they match the trimmed values the other handlers
            ' write into these boxes.
            .m_strManName = Trim(TextBoxM1.Text)
            .m_strManSex = Trim(ComboBox1.Text)
            .m_intManCount = main_ParamList.StringToLong(ComboBox6.Text)
            .m_strManNation = Trim(ComboBox4.Text)
            .m_strManNationality = Trim(ComboBox3.Text)
            .m_strManIDType = Trim(ComboBox5.Text)
            .m_strManIDNo = Trim(TextBoxM2.Text)
            ' Dates are stored as the picker values, including the 1900 placeholder that
            ' GetGuestCheckInform treats as an unset birth date.
            .m_datManBorth = DateTime1.Value
            .m_strManArea = Trim(TextBoxM3.Text)
            .m_strManAddress = Trim(TextBoxM5.Text)
            .m_strManCompany = Trim(TextBoxM6.Text)
            .m_strManReason = Trim(TextBoxM7.Text)
            .m_strManFrom = Trim(TextBoxM8.Text)
            .m_strManTo = Trim(TextBoxM9.Text)
            .m_strManTelNo = Trim(TextBoxM4.Text)
            .m_strManNameA = Trim(TextBoxA1.Text)
            .m_strManSexA = Trim(ComboBoxA1.Text)
            .m_datManBorthA = DateTimeA.Value
            .m_strManIDTypeA = Trim(ComboBoxA2.Text)
            .m_strManIDNoA = Trim(TextBoxA2.Text)
            .m_strManAddressA = Trim(TextBoxA3.Text)
            .m_strManTelNoA = Trim(TextBoxA4.Text)
            .m_strManNationA = Trim(ComboBoxA3.Text)
            .m_strManNameB = Trim(TextBoxB1.Text)
            .m_strManSexB = Trim(ComboBoxB1.Text)
            .m_datManBorthB = DateTimeB.Value
            .m_strManIDTypeB = Trim(ComboBoxB2.Text)
            .m_strManIDNoB = Trim(TextBoxB2.Text)
            .m_strManAddressB = Trim(TextBoxB3.Text)
            .m_strManTelNoB = Trim(TextBoxB4.Text)
            .m_strManNationB = Trim(ComboBoxB3.Text)
            ' CheckBox6 is saved with the guest fields, so it is compared like any other field.
            .m_blnAddNextFlag = CheckBox6.Checked
        End With
    End Sub

End Class
