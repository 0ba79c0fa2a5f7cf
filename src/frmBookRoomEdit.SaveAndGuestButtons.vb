' Saves the guest details of one booked room record and fills those details from history lookups,
' ID-card readers and photo viewers, all as part of the room-booking edit form. SaveOrderInform
' builds one UPDATE from the main guest fields plus two companion groups (the A and B controls),
' keyed on m_strBListNo, and Button1 closes the form only when it succeeds. The guest-selection
' paths (ButtonX5 and GetGuestCheckInform) open modal child forms one after another and copy the
' chosen values back into the main guest controls. Later dialogs then read those controls again.
' Every routine uses On Error GoTo, so a runtime failure ends the routine quietly, mostly without
' a message.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmBookRoomEdit
    Inherits OfficeForm

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; every free-text value put into SQL in this file passes through it.
    ''' </summary>
    Private Shared Function SqlSafeText(ByVal p_strText As String) As String
        Return Replace(p_strText, "'", "''")
    End Function

    ''' <summary>
    ''' Writes the form's guest fields back to the TR_Order_Room_List row named by m_strBListNo and
    ''' returns True only when RunCommSql reports success. A missing list number, a blank required
    ''' name or any runtime error returns False, and the error path shows no message.
    ''' </summary>
    Private Function SaveOrderInform() As Boolean
        On Error GoTo L0

        Dim m_blnResult As Boolean
        Dim m_intBreakfast As Integer
        Dim m_intLady As Integer
        Dim m_intMan As Integer

        ' Set first so every early Exit Function and the error handler leave the result False.
        SaveOrderInform = False

        ' A blank or "0" list number means there is no room row to update, so nothing is written
        ' and no message is shown.
        If m_strBListNo = "" Or m_strBListNo = "0" Then Exit Function

        '获取人数
        m_intBreakfast = 0
        ' The breakfast count comes from the first character of the combo text, so an entry
        ' starting with "2" stores 2; the "无早餐" entry and a blank entry store 0.
        If Trim(ComboBox8.Text) = "无早餐" Or Trim(ComboBox8.Text) = "" Then
            m_intBreakfast = 0
        Else
            m_intBreakfast = main_ParamList.StringToLong(Mid(Trim(ComboBox8.Text), 1, 1))
        End If

        Dim strManName = Trim(TextBoxM1.Text)
        ' A name is required only when the parameter m_blnCheckInCanNoNameSave is False; otherwise
        ' an empty name is saved as is.
        If main_ParamList.m_blnCheckInCanNoNameSave = False AndAlso strManName.Length < 1 Then
            MsgBox("请输入宾客名称！", MsgBoxStyle.Exclamation, "提示")
            TextBoxM1.Focus()
            Exit Function
        End If
        ' The head count in ComboBox6 goes to the lady count when the sex is "女" and to the man
        ' count otherwise. The other count is zeroed, so Man_Count below always equals the
        ' ComboBox6 value.
        If Trim(ComboBox1.Text) = "女" Then
            m_intMan = 0
            m_intLady = main_ParamList.StringToLong(ComboBox6.Text)
        Else
            m_intMan = main_ParamList.StringToLong(ComboBox6.Text)
            m_intLady = 0
        End If
        m_blnResult = False
        ' The statement is built in pieces on the shared mdlDataBase.sqlstr in this order: main
        ' guest fields, companion A (the …A controls), companion B (the …B controls), breakfast,
        ' and the WHERE on ListNo last. Birth dates are written as yyyy-MM-dd text, and numeric
        ' columns are left unquoted.
        mdlDataBase.sqlstr = "UPDATE TR_Order_Room_List SET Remarks='" & SqlSafeText(Trim(TextBoxM11.Text)) & "',RoomBorrowTemp='" & SqlSafeText(Trim(TextBoxM10.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_Name='" & SqlSafeText(strManName) & "',Man_Sex='" & SqlSafeText(Trim(ComboBox1.Text)) & "',Man_Count=" & Trim((m_intMan + m_intLady).ToString) & ","
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_Nation='" & SqlSafeText(Trim(ComboBox4.Text)) & "',Man_Nationality='" & SqlSafeText(Trim(ComboBox3.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_IDType='" & SqlSafeText(Trim(ComboBox5.Text)) & "',Man_IDNo='" & SqlSafeText(Trim(TextBoxM2.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_Borth='" & DateTime1.Value.ToString("yyyy-MM-dd") & "',Man_Area='" & SqlSafeText(Trim(TextBoxM3.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_Address='" & SqlSafeText(Trim(TextBoxM5.Text)) & "',Man_Company='" & SqlSafeText(Trim(TextBoxM6.Text)) & "',Man_Reason='" & SqlSafeText(Trim(TextBoxM7.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_From='" & SqlSafeText(Trim(TextBoxM8.Text)) & "',Man_To='" & SqlSafeText(Trim(TextBoxM9.Text)) & "',Man_TelNo='" & SqlSafeText(Trim(TextBoxM4.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_NameA='" & SqlSafeText(Trim(TextBoxA1.Text)) & "',Man_SexA='" & SqlSafeText(Trim(ComboBoxA1.Text)) & "',Man_BorthA='" & DateTimeA.Value.ToString("yyyy-MM-dd") & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_IDTypeA='" & SqlSafeText(Trim(ComboBoxA2.Text)) & "',Man_IDNoA='" & SqlSafeText(Trim(TextBoxA2.Text)) & "',Man_AddressA='" & SqlSafeText(Trim(TextBoxA3.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_TelNoA='" & SqlSafeText(Trim(TextBoxA4.Text)) & "',Man_NationA='" & SqlSafeText(Trim(ComboBoxA3.Text)) & "',Man_NameB='" & SqlSafeText(Trim(TextBoxB1.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_SexB='" & SqlSafeText(Trim(ComboBoxB1.Text)) & "',Man_BorthB='" & DateTimeB.Value.ToString("yyyy-MM-dd") & "',Man_IDTypeB='" & SqlSafeText(Trim(ComboBoxB2.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_IDNoB='" & SqlSafeText(Trim(TextBoxB2.Text)) & "',Man_AddressB='" & SqlSafeText(Trim(TextBoxB3.Text)) & "',Man_TelNoB='" & SqlSafeText(Trim(TextBoxB4.Text)) & "',"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Man_NationB='" & SqlSafeText(Trim(ComboBoxB3.Text)) & "',Breakfast=" & Trim(m_intBreakfast.ToString) & " WHERE ListNo=" & Trim(m_strBListNo)

        If RunCommSql(mdlDataBase.sqlstr, True, True, False) = True Then
            ' The flag tells the caller that data changed; the usage log records the list number
            ' with a "B" prefix.
            m_blnUpdateFlag = True
            WriteUsedInform("修改入住信息:B" & m_strBListNo)
            SaveOrderInform = True
        End If
        Exit Function
' Errors are cleared and the function falls out with its default False.
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Closes without saving; m_blnUpdateFlag keeps whatever earlier calls set.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form stays open when saving fails, so the user can correct the input.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If SaveOrderInform() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a past guest in two steps. A list dialog seeded with the typed name
    ''' returns a history list number, then a single-record dialog for that number supplies the
    ''' values copied into the main guest controls. Cancelling the first dialog ends here without
    ''' changes.
    ''' </summary>
    Private Sub ButtonX5_Click(sender As Object, e As EventArgs) Handles ButtonX5.Click
        On Error GoTo L0

        Dim m_strListNo As String
        Dim m_Frm As frmHisCustomSelList
        Dim m_Frm1 As frmHisCustomSelOne

        m_strListNo = ""

        m_Frm = New frmHisCustomSelList
        m_Frm.m_strDefText = Trim(TextBoxM1.Text)
        m_Frm.ShowDialog(Me)
        If m_Frm.m_blnUpdateFlag = True Then m_strListNo = Trim(m_Frm.m_strSelListNo)
        m_Frm.Dispose()
        m_Frm = Nothing

        ' An empty list number means the list dialog was cancelled or returned nothing.
        If m_strListNo.Length = 0 Then Exit Sub

        m_Frm1 = New frmHisCustomSelOne
        m_Frm1.m_strListNo = Trim(m_strListNo)
        m_Frm1.m_blnByManID = False
        m_Frm1.m_strManName = ""
        m_Frm1.ShowDialog(Me)
        If m_Frm1.m_blnUpdateFlag = True Then
            TextBoxM1.Text = Trim(m_Frm1.m_strSelManName)
            TextBoxM2.Text = Trim(m_Frm1.m_strSelIDNo)
            TextBoxM3.Text = Trim(m_Frm1.m_strSelArea)
            TextBoxM4.Text = Trim(m_Frm1.m_strSelTelNo)
            TextBoxM5.Text = Trim(m_Frm1.m_strSelAddres)
            TextBoxM6.Text = Trim(m_Frm1.m_strSelCompany)
            DateTime1.Value = m_Frm1.m_datSelBorth
            ComboBox1.Text = Trim(m_Frm1.m_strSelManSex)
            ComboBox3.Text = Trim(m_Frm1.m_strSelGuoJi)
            ComboBox4.Text = Trim(m_Frm1.m_strSelMinZu)
            ComboBox5.Text = Trim(m_Frm1.m_strSelIDType)
            ' The variable is reused for the ID number: fewer than 5 characters runs the follow-up
            ' check by name, otherwise by ID. Passing ShowHisFlag False drops the history-table
            ' count, so the history dialogs just used are not reopened; only the order and
            ' blacklist counts are checked.
            m_strListNo = Trim(TextBoxM2.Text)
            If m_strListNo.Length < 5 Then
                Call GetGuestCheckInform(Trim(TextBoxM1.Text), False, False, False)
            Else
                Call GetGuestCheckInform(Trim(TextBoxM2.Text), True, False, False)
            End If
        End If
        m_Frm1.Dispose()
        m_Frm1 = Nothing

        ' Focus moves to the phone field whether or not a guest was chosen.
        TextBoxM4.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the ID photo for the main guest. IDs shorter than 16 characters are ignored, so
    ''' nothing opens for a short or empty ID; ButtonP2 and ButtonP3 follow the same pattern for
    ''' companions A and B.
    ''' </summary>
    Private Sub ButtonP1_Click(sender As Object, e As EventArgs) Handles ButtonP1.Click
        On Error GoTo L0
        Dim m_Frm As frmManIDPhoto

        If Trim(TextBoxM2.Text).Length < 16 Then Exit Sub

        m_Frm = New frmManIDPhoto
        m_Frm.m_strManName = Trim(TextBoxM1.Text)
        m_Frm.m_strManSex = Trim(ComboBox1.Text)
        m_Frm.m_strNation = Trim(ComboBox4.Text)
        m_Frm.m_strManID = Trim(TextBoxM2.Text)
        m_Frm.m_strBorth = DateTime1.Value.ToString("yyyy-MM-dd")
        m_Frm.m_strAddress = Trim(TextBoxM5.Text)
        m_Frm.ShowDialog()
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ButtonP1, but fed from companion A's fields.
    ''' </summary>
    Private Sub ButtonP2_Click(sender As Object, e As EventArgs) Handles ButtonP2.Click
        On Error GoTo L0
        Dim m_Frm As frmManIDPhoto

        If Trim(TextBoxA2.Text).Length < 16 Then Exit Sub

        m_Frm = New frmManIDPhoto
        m_Frm.m_strManName = Trim(TextBoxA1.Text)
        m_Frm.m_strManSex = Trim(ComboBoxA1.Text)
        m_Frm.m_strNation = Trim(ComboBoxA3.Text)
        m_Frm.m_strManID = Trim(TextBoxA2.Text)
        m_Frm.m_strBorth = DateTimeA.Value.ToString("yyyy-MM-dd")
        m_Frm.m_strAddress = Trim(TextBoxA3.Text)
        m_Frm.ShowDialog()
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ButtonP1, but fed from companion B's fields.
    ''' </summary>
    Private Sub ButtonP3_Click(sender As Object, e As EventArgs) Handles ButtonP3.Click
        On Error GoTo L0
        Dim m_Frm As frmManIDPhoto

        If Trim(TextBoxB2.Text).Length < 16 Then Exit Sub

        m_Frm = New frmManIDPhoto
        m_Frm.m_strManName = Trim(TextBoxB1.Text)
        m_Frm.m_strManSex = Trim(ComboBoxB1.Text)
        m_Frm.m_strNation = Trim(ComboBoxB3.Text)
        m_Frm.m_strManID = Trim(TextBoxB2.Text)
        m_Frm.m_strBorth = DateTimeB.Value.ToString("yyyy-MM-dd")
        m_Frm.m_strAddress = Trim(TextBoxB3.Text)
        m_Frm.ShowDialog()
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads an ID card through frmManIDReader and, when the reader form reports data, fills the
    ''' main guest's name, sex, nation, ID number, address and birth date. The ID type combo is left
    ''' as it was, and errors are cleared without a message.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim m_blnResult As Boolean

        m_blnResult = False
        Dim m_Frm As New frmManIDReader
        m_Frm.ShowDialog(Me)
        If m_Frm.m_blnUpdateFlag = True Then
            TextBoxM1.Text = m_Frm.m_strCustomName
            ComboBox1.Text = m_Frm.m_strCustomSex
            ComboBox4.Text = m_Frm.m_strNation
            TextBoxM2.Text = m_Frm.m_strManIDNo
            TextBoxM5.Text = m_Frm.m_strAddress
            DateTime1.Value = m_Frm.m_datBorth
            m_blnResult = True
        End If
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works like ButtonX1 for companion A, but it also sets the ID type to "身份证" and reports any
    ''' error in a message box.
    ''' </summary>
    Private Sub ButtonA1_Click(sender As Object, e As EventArgs) Handles ButtonA1.Click
        On Error GoTo L0

        Dim m_Frm As New frmManIDReader
        m_Frm.ShowDialog(Me)
        If m_Frm.m_blnUpdateFlag = True Then
            TextBoxA1.Text = m_Frm.m_strCustomName
            ComboBoxA1.Text = m_Frm.m_strCustomSex
            ComboBoxA2.Text = "身份证"
            TextBoxA2.Text = m_Frm.m_strManIDNo
            TextBoxA3.Text = m_Frm.m_strAddress
            DateTimeA.Value = m_Frm.m_datBorth
            ComboBoxA3.Text = m_Frm.m_strNation
        End If
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ButtonA1, for companion B.
    ''' </summary>
    Private Sub ButtonB1_Click(sender As Object, e As EventArgs) Handles ButtonB1.Click
        On Error GoTo L0

        Dim m_Frm As New frmManIDReader
        m_Frm.ShowDialog(Me)
        If m_Frm.m_blnUpdateFlag = True Then
            TextBoxB1.Text = m_Frm.m_strCustomName
            ComboBoxB1.Text = m_Frm.m_strCustomSex
            ComboBoxB2.Text = "身份证"
            TextBoxB2.Text = m_Frm.m_strManIDNo
            TextBoxB3.Text = m_Frm.m_strAddress
            DateTimeB.Value = m_Frm.m_datBorth
            ComboBoxB3.Text = m_Frm.m_strNation
        End If
        m_Frm.Dispose()
        m_Frm = Nothing
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '显示宾客住宿历史信息(p_strFindText:要搜索的名称或证件号码，p_blnIsManID:搜索条件是否为证件号码，p_blnShowHisFlag指示是否显示该人员的历史住宿信息，P_BLNONLYHIS：指示仅仅是搜索)
    Private Function GetGuestCheckInform(ByVal p_strFindText As String, Optional p_blnIsManID As Boolean = False, Optional p_blnShowHisFlag As Boolean = True, Optional p_blnOnlyHis As Boolean = False) As Boolean
        ' Counts three kinds of match in one UNION query: history records (MRID 1), orders for the
        ' guest (MRID 2), and blacklist entries (MRID 3). It then opens a dialog for each kind
        ' with a nonzero count, in that order. It returns True after the checks and the final
        ' field fill; an empty search text or any error returns False.
        On Error GoTo L0

        Dim m_lngTempHisCount0 As Integer = 0      '历史信息表的搜索结果数
        Dim m_lngTempHisCount1 As Integer = 0       '历史入住信息数
        Dim m_lngTempHisCount2 As Integer = 0       '黑名单
        Dim I As Integer
        Dim m_lngMRID As Integer
        Dim m_lngMRCount As Integer
        Dim m_strSelHisListNo As String
        Dim m_Frm As frmHisCustomSelList
        Dim m_Frm0 As frmCustomNoReckList
        Dim m_Frm1 As frmBlackDisplay
        Dim m_Frm2 As frmHisCustomSelOne

        GetGuestCheckInform = False

        p_strFindText = Trim(p_strFindText)
        ' Empty search text only moves focus, to the phone box for a name search or to TextBoxM8
        ' for an ID search, the same targets used at the end.
        If p_strFindText.Length = 0 Then
            If p_blnIsManID = False Then
                TextBoxM4.Focus()
            Else
                TextBoxM8.Focus()
            End If
            Exit Function
        End If

        Dim m_strSqlFindText As String = SqlSafeText(p_strFindText)

        ' With p_blnOnlyHis only the history count is queried, so counts 2 and 3 stay 0 and only
        ' the history dialogs can open.
        If p_blnOnlyHis = True Then
            If p_blnIsManID = True Then
                mdlDataBase.sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_IDNo='" & m_strSqlFindText & "'"
            Else
                mdlDataBase.sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_Name='" & m_strSqlFindText & "'"
            End If

        Else
            ' With p_blnShowHisFlag False the history SELECT and its UNION are left out, so count
            ' 0 stays 0. Each COUNT SELECT yields exactly one row with a distinct MRID, so UNION
            ' merges none of them, and the ORDER BY applies to the whole union.
            If p_blnIsManID = True Then
                '按身份证号码搜索
                If p_blnShowHisFlag = True Then
                    mdlDataBase.sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_IDNo='" & m_strSqlFindText & "' UNION "
                Else
                    mdlDataBase.sqlstr = ""
                End If

                ' The inner query groups by Order_No, so distinct orders are counted, not room
                ' rows; e.g. two rooms under one order for the same ID count as 1.
                mdlDataBase.sqlstr = mdlDataBase.sqlstr & "SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount FROM(SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b"
                mdlDataBase.sqlstr = mdlDataBase.sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 AND (b.Room_BillState=3) AND b.Man_IDNo='" & m_strSqlFindText & "' GROUP BY a.Order_No) t"

                ' Blacklist rows match when they belong to the current chain or have an empty
                ' Chain_No.
                mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount FROM TR_BlackList WHERE BlackIDNo='" & m_strSqlFindText & "' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') ORDER BY MRID ASC"
            Else
                '按登记人员名称搜索
                If p_blnShowHisFlag = True Then
                    mdlDataBase.sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_Name='" & m_strSqlFindText & "' UNION "
                Else
                    mdlDataBase.sqlstr = ""
                End If

                mdlDataBase.sqlstr = mdlDataBase.sqlstr & " SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount FROM(SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b"
                mdlDataBase.sqlstr = mdlDataBase.sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 AND (b.Room_BillState=3) AND b.Man_Name='" & m_strSqlFindText & "' GROUP BY a.Order_No) t"
                mdlDataBase.sqlstr = mdlDataBase.sqlstr & " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount FROM TR_BlackList WHERE BlackName='" & m_strSqlFindText & "' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') ORDER BY MRID ASC"
            End If
        End If

        ' mds is a shared dataset; it is cleared and then replaced by this query's result.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(mdlDataBase.sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    ' Rows are matched to counters by MRID, not by position, so a missing row just
                    ' leaves that counter at 0, and null values count as 0. Example: rows (1,0),
                    ' (2,3), (3,0) give history 0, orders 3 and blacklist 0, so only the order
                    ' list opens.
                    For I = 0 To (mds.Tables(0).Rows.Count - 1)

                        If IsDBNull(mds.Tables(0).Rows(I).Item("MRID")) = False Then
                            m_lngMRID = CInt(mds.Tables(0).Rows(I).Item("MRID"))
                        Else
                            m_lngMRID = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(I).Item("MRCount")) = False Then
                            m_lngMRCount = CInt(mds.Tables(0).Rows(I).Item("MRCount"))
                        Else
                            m_lngMRCount = 0
                        End If
                        Select Case m_lngMRID
                            Case 1      '历史信息表
                                m_lngTempHisCount0 = m_lngMRCount
                            Case 2      '历史入住信息记录
                                m_lngTempHisCount1 = m_lngMRCount
                            Case 3      '黑名单
                                m_lngTempHisCount2 = m_lngMRCount
                        End Select
                    Next
                End If
            End If
        End If
        ' When nothing is found, only focus moves; the area and birth-date fill below still runs.
        If m_lngTempHisCount0 = 0 And m_lngTempHisCount1 = 0 And m_lngTempHisCount2 = 0 Then
            If p_blnIsManID = False Then
                TextBoxM4.Focus()
            Else
                TextBoxM8.Focus()
            End If
        Else
            If m_lngTempHisCount0 > 0 Then

                m_strSelHisListNo = ""
                ' More than one history match lets the user pick a specific record first. Exactly
                ' one skips the list and lets the single-record form search by name or ID itself,
                ' and a cancelled list falls back to that same search.
                If m_lngTempHisCount0 > 1 Then
                    m_Frm = New frmHisCustomSelList
                    m_Frm.m_strDefText = Trim(p_strFindText)
                    m_Frm.ShowDialog(Me)
                    If m_Frm.m_blnUpdateFlag = True Then m_strSelHisListNo = Trim(m_Frm.m_strSelListNo)
                    m_Frm.Dispose()
                    m_Frm = Nothing
                End If

                '先显示该证件号码的最后一条历史信息
                m_Frm2 = New frmHisCustomSelOne
                If m_strSelHisListNo.Length > 0 Then
                    m_Frm2.m_strListNo = Trim(m_strSelHisListNo)
                    m_Frm2.m_blnByManID = False
                    m_Frm2.m_strManName = ""
                Else
                    m_Frm2.m_strListNo = ""
                    m_Frm2.m_blnByManID = p_blnIsManID
                    m_Frm2.m_strManName = Trim(p_strFindText)
                End If
                m_Frm2.ShowDialog(Me)
                If m_Frm2.m_blnUpdateFlag = True Then
                    TextBoxM1.Text = Trim(m_Frm2.m_strSelManName)
                    TextBoxM2.Text = Trim(m_Frm2.m_strSelIDNo)
                    TextBoxM3.Text = Trim(m_Frm2.m_strSelArea)
                    TextBoxM4.Text = Trim(m_Frm2.m_strSelTelNo)
                    TextBoxM5.Text = Trim(m_Frm2.m_strSelAddres)
                    TextBoxM6.Text = Trim(m_Frm2.m_strSelCompany)
                    DateTime1.Value = m_Frm2.m_datSelBorth
                    ComboBox1.Text = Trim(m_Frm2.m_strSelManSex)
                    ComboBox3.Text = Trim(m_Frm2.m_strSelGuoJi)
                    ComboBox4.Text = Trim(m_Frm2.m_strSelMinZu)
                    ComboBox5.Text = Trim(m_Frm2.m_strSelIDType)
                End If
                m_Frm2.Dispose()
                m_Frm2 = Nothing
            End If

            ' These dialogs read the name and ID from the controls, which the history dialog above
            ' may just have changed, rather than from p_strFindText.
            If m_lngTempHisCount1 > 0 Then
                m_Frm0 = New frmCustomNoReckList
                m_Frm0.m_blnByManIDNo = p_blnIsManID
                m_Frm0.m_strManName = Trim(TextBoxM1.Text)
                m_Frm0.m_strManIDNo = Trim(TextBoxM2.Text)
                m_Frm0.ShowDialog(Me)
                m_Frm0.Dispose()
                m_Frm0 = Nothing
            End If
            ' Opened after the order list, so both dialogs can appear one after the other; neither
            ' changes the return value.
            If m_lngTempHisCount2 > 0 Then
                m_Frm1 = New frmBlackDisplay
                m_Frm1.m_blnByManIDNo = p_blnIsManID
                m_Frm1.m_strManName = Trim(TextBoxM1.Text)
                m_Frm1.m_strManIDNo = Trim(TextBoxM2.Text)
                m_Frm1.ShowDialog(Me)
                m_Frm1.Dispose()
                m_Frm1 = Nothing
            End If
        End If

        ' The area is derived from the ID only when the area box is empty and the ID has more than
        ' 5 characters. The birth date is derived only when the picker still shows year 1900 and
        ' the ID has more than 10 characters, so values already filled by the user or a dialog are
        ' kept.
        If Trim(TextBoxM3.Text).Length = 0 And Trim(TextBoxM2.Text).Length > 5 Then
            TextBoxM3.Text = GetManAreaFromManID(Trim(TextBoxM2.Text))
        End If
        If DateTime1.Value.Year = 1900 And Trim(TextBoxM2.Text).Length > 10 Then
            DateTime1.Value = GetManBorthFromManID(Trim(TextBoxM2.Text))
        End If

        If p_blnIsManID = False Then
            TextBoxM4.Focus()
        Else
            TextBoxM8.Focus()
        End If
        Return True
' Errors are cleared and the function falls out with False; the final focus move is skipped in
' that case.
L0:
        Err.Clear()
    End Function

End Class
