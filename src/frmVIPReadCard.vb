' Lets an operator pick a VIP member sub-record and hands the choice back to the calling form
' through public fields. A member can be found by a card reader, by a manual search on sub number,
' card ROM, phone or ID number, by the caller's default sub number, or through a separate finder
' dialog. Every lookup joins VIP_Item to VIP_MaIn and to the VIP types returned by
' TR_GetVIPTypeOfChain for the current chain, so members of other chains are never matched. The
' queries share the sqlstr and mds variables. Each successful path sets the selection fields, sets
' m_blnUpdateFlag and closes the form, so the caller should read the fields only when that flag is
' True.
Imports System.Windows.Forms

Public Class frmVIPReadCard
    ''' <summary>
    ''' Reset to False in Load; set to True just before the form closes on a selection, a captured
    ''' card ROM or a confirmed clear.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelVIPNo As String
    Public m_strSelSubNo As String
    ''' <summary>
    ''' Input from the caller: enables Button3 and is the value written to the card in type-3
    ''' card-making mode.
    ''' </summary>
    Public m_strDefSubNo As String

    ''' <summary>
    ''' Used in both directions: the caller sets it True to allow clearing, Load reads it to enable
    ''' Button4 and then resets it, and Button4 sets it True again to report that the user chose to
    ''' clear.
    ''' </summary>
    Public m_blnClearVip As Boolean = False
    Public m_blnOnlyReadRom As Boolean = False
    Public m_strSelCardRom As String = ""
    ''' <summary>
    ''' In card-making mode the card ROM is captured into m_strSelCardRom instead of being looked up
    ''' as a member.
    ''' </summary>
    Public m_blnMakeVipCard As Boolean = False

    ''' <summary>
    ''' Starts True so the TextChanged and ExpandedChanged handlers ignore the changes Load makes;
    ''' Load sets it False at the end. The TextChanged handlers also hold it True briefly so that
    ''' clearing the other boxes does not trigger their own handlers.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True

    ''' <summary>
    ''' Escape cancels, F1 runs the manual search if it is allowed, and numeric-keypad plus opens
    ''' the manual search panel if it is enabled.
    ''' </summary>
    Private Sub frmVIPReadCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo ErrorHand
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Add Then
            If ExpandablePanel1.Enabled = True Then
                If ExpandablePanel1.Expanded = False Then
                    ExpandablePanel1.Expanded = True
                End If
            End If
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmVIPReadCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand

        TextBox0.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False

        m_strSelVIPNo = ""
        m_strSelSubNo = ""

        ' The manual search panel is available only when check-in without a card is allowed;
        ' m_blnOnlyReadRom can still turn it off below.
        If main_ParamList.m_blnVIPCheckInNoCard = True Then
            ExpandablePanel1.Enabled = True
        Else
            ExpandablePanel1.Enabled = False

        End If

        ' Card types 3 to 5 are polled through Timer1. Other types rely on a reader that types
        ' into TextBox0, so Timer2 only moves focus to that box.
        If main_ParamList.m_intVIPCardType = 3 Or main_ParamList.m_intVIPCardType = 4 Or main_ParamList.m_intVIPCardType = 5 Then
            Timer1.Enabled = True
        Else
            Timer2.Enabled = True
        End If
        ' Button3 needs a default sub number. Button4 needs both a default sub number and the
        ' caller's permission in m_blnClearVip.
        If Trim(m_strDefSubNo).Length > 0 Then
            Button3.Enabled = True
            If m_blnClearVip = True Then
                Button4.Enabled = True
            Else
                Button4.Enabled = False
            End If
        Else
            Button3.Enabled = False
            Button4.Enabled = False
        End If
        m_blnUpdateFlag = False

        m_blnIsFristRef = False
        ' This must come after the Button4 check above, so that on return the field means only
        ' that the user chose to clear.
        m_blnClearVip = False
        If m_blnOnlyReadRom = True Then
            ExpandablePanel1.Enabled = False
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles Enter from a reader that types into TextBox0. It acts only for card types below 3,
    ''' because types 3 to 5 are read by Timer1.
    ''' </summary>
    Private Sub TextBox0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox0.KeyDown
        On Error GoTo ErrorHand
        If e.KeyCode = Keys.Enter Then
            If Trim(TextBox0.Text).Length = 0 Then Exit Sub
            If main_ParamList.m_intVIPCardType < 3 Then
                If m_blnMakeVipCard = True Then
                    ' In card-making mode the scanned text is returned as it is, without any
                    ' database lookup.
                    m_strSelCardRom = Trim(TextBox0.Text)
                    m_blnUpdateFlag = True
                    Me.Close()
                ElseIf GetCardNoFromCardRom(Trim(TextBox0.Text)) = True Then
                    ' A matching card whose VIP or sub number is empty leaves the form open with
                    ' the text still in the box.
                    If Trim(m_strSelVIPNo).Length > 0 And Trim(m_strSelSubNo).Length > 0 Then
                        m_blnUpdateFlag = True
                        Me.Close()
                    End If
                Else
                    ' An unknown card clears the box so the next swipe starts fresh.
                    TextBox0.Text = ""
                End If
            End If
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Searches by the first non-empty manual field, checked in the order sub number, card ROM,
    ''' phone, then ID number. The Text*_TextChanged handlers normally leave only one of these
    ''' filled.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        Dim rec_cnt As Integer
        Dim rec_mar_id As Integer
        Dim var_mVipNo As String
        Dim var_mSubNo As String


        var_mVipNo = ""
        var_mSubNo = ""
        rec_cnt = 0
        Dim var_strText1 = Trim(TextBox1.Text)
        Dim var_strText2 = Trim(TextBox2.Text)
        Dim var_strText3 = Trim(TextBox3.Text)
        Dim var_strText4 = Trim(TextBox4.Text)

        If var_strText1 = "" And var_strText2 = "" And var_strText3 = "" And var_strText4 = "" Then
            Exit Sub
        End If

        If var_strText1.Length > 0 Then
            ' Sub number and card ROM queries use TOP 1, so they return at most one row. Phone and
            ' ID queries can return several rows and tag them with MRID 3 or 4.
            sqlstr = "SELECT TOP 1 1 AS MRID,a.Sub_No,a.VIP_No FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            ' Single quotes are doubled so that the typed value stays inside the SQL string
            ' literal.
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_No='" & Replace(var_strText1, "'", "''") & "'"
        ElseIf var_strText2.Length > 0 Then
            sqlstr = "SELECT TOP 1 1 AS MRID,a.Sub_No,a.VIP_No FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Card_Rom='" & Replace(var_strText2, "'", "''") & "'"
        ElseIf var_strText3.Length > 0 Then
            sqlstr = "SELECT 3 AS MRID,a.Sub_No,a.VIP_No FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_TelNo='" & Replace(var_strText3, "'", "''") & "'"
        ElseIf var_strText4.Length > 0 Then
            sqlstr = "SELECT 4 AS MRID,a.Sub_No,a.VIP_No FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_IDNo='" & Replace(var_strText4, "'", "''") & "'"
        End If


        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    rec_cnt = mds.Tables(0).Rows.Count
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("MRID")) Then
                        rec_mar_id = CInt(mds.Tables(0).Rows(0).Item("MRID"))
                    Else
                        rec_mar_id = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                        var_mSubNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_No")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        var_mVipNo = Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_No")))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Only the first row decides whether a match exists; if its Sub_No is null, the search
        ' counts as not found.
        If var_mSubNo.Length > 0 Then
            ' More than one row is only possible for phone or ID searches. For example, a phone
            ' number that matches three sub-records gives rec_cnt = 3 and rec_mar_id = 3, so the
            ' selection dialog is seeded with the phone text.
            If rec_cnt > 1 Then
                Dim m_frmVIPReadSel As New frmVIPReadSel
                If rec_mar_id = 3 Then
                    m_frmVIPReadSel.m_strDefText = var_strText3
                Else
                    m_frmVIPReadSel.m_strDefText = var_strText4
                End If
                m_frmVIPReadSel.m_strSelVIPNo = ""
                m_frmVIPReadSel.m_strSelVIPSubNo = ""
                m_frmVIPReadSel.ShowDialog()
                If m_frmVIPReadSel.m_blnUpdateFlag = True Then
                    var_mSubNo = Trim(m_frmVIPReadSel.m_strSelVIPSubNo)
                    var_mVipNo = Trim(m_frmVIPReadSel.m_strSelVIPNo)
                Else
                    var_mSubNo = ""
                    var_mVipNo = ""
                End If
                m_frmVIPReadSel.Dispose()
                m_frmVIPReadSel = Nothing
                ' If the selection dialog is cancelled, the form stays open and no not-found
                ' message is shown.
                If var_mSubNo.Length > 0 Then
                    m_strSelSubNo = var_mSubNo
                    m_strSelVIPNo = var_mVipNo
                    m_blnUpdateFlag = True
                    Me.Close()

                End If
            Else
                m_strSelSubNo = var_mSubNo
                m_strSelVIPNo = var_mVipNo

                m_blnUpdateFlag = True
                Me.Close()

            End If
            Exit Sub
        End If
        ' Reached when no row matched or the first row had no Sub_No.
        ShowTostMessage(Me, "没有您要查找的会员信息！", 1500, True)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the caller's default sub number. If that number no longer matches within the current
    ''' chain, the form simply stays open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_Handle
        Dim rec_cnt As Integer
        Dim var_mSubNo As String
        Dim var_mVipNo As String

        var_mVipNo = ""
        var_mSubNo = ""
        rec_cnt = 0

        If Trim(m_strDefSubNo).Length = 0 Then
            Exit Sub
        End If

        sqlstr = "SELECT TOP 1 1 AS MRID,a.Sub_No,a.VIP_No FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
        sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_No='" & Replace(Trim(m_strDefSubNo), "'", "''") & "'"
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    rec_cnt = mds.Tables(0).Rows.Count
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                        var_mSubNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_No")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        var_mVipNo = Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_No")))
                    End If

                End If
            End If
            mds.Clear()

        End If

        If var_mSubNo.Length > 0 Then
            m_strSelSubNo = var_mSubNo
            m_strSelVIPNo = var_mVipNo
            m_blnUpdateFlag = True
            Me.Close()

        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in any of the four manual fields runs the same search as Button1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown, TextBox1.KeyDown, TextBox2.KeyDown, TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Each manual field clears the other three, so Button1 searches by only one criterion. The
    ''' flag stops the cleared boxes' handlers from clearing this box in turn.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        m_blnIsFristRef = False
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        TextBox1.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        m_blnIsFristRef = False
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        m_blnIsFristRef = False
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnIsFristRef = True
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        m_blnIsFristRef = False
    End Sub

    ''' <summary>
    ''' Opening the panel enables the manual fields and focuses the first one. Closing it disables
    ''' them and returns focus to the reader box.
    ''' </summary>
    Private Sub ExpandablePanel1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ExpandablePanel1.ExpandedChanged
        On Error GoTo ErrorHand
        If m_blnIsFristRef = True Then Exit Sub
        If ExpandablePanel1.Expanded = True Then
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            TextBox1.Focus()
        Else
            TextBox1.Enabled = False
            TextBox2.Enabled = False
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            TextBox0.Focus()
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Finds a member by card ROM. It returns True and fills m_strSelVIPNo and m_strSelSubNo from
    ''' the first matching row. When nothing matches or an error occurs it returns False, and when
    ''' nothing matches the two fields keep their earlier values.
    ''' </summary>
    Private Function GetCardNoFromCardRom(ByVal p_strCardRom As String) As Boolean
        On Error GoTo ErrorHand

        GetCardNoFromCardRom = False

        sqlstr = "SELECT a.Sub_No,a.VIP_No,a.Card_Rom FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
        sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Card_Rom='" & Replace(Trim(p_strCardRom), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        m_strSelVIPNo = Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_No")))
                    Else
                        m_strSelVIPNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                        m_strSelSubNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_No")))
                    Else
                        m_strSelSubNo = ""
                    End If
                    GetCardNoFromCardRom = True
                End If
            End If
            mds.Clear()

        End If
        Exit Function
ErrorHand:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Runs once. It focuses and selects the reader box, then moves it to the right of the client
    ''' area, so reader input still arrives there while the box sits outside the visible area.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo ErrorHand
        Timer2.Enabled = False
        TextBox0.SelectAll()
        TextBox0.Focus()
        TextBox0.Left = Me.ClientSize.Width + 50
        Exit Sub
ErrorHand:
        Err.Clear()


    End Sub

    ''' <summary>
    ''' Polls the card reader. The timer is switched off while a read is in progress and switched on
    ''' again only if no card was accepted. An error during a read jumps to the handler, which does
    ''' not switch it back on.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHand
        Timer1.Enabled = False
        Dim buffer As String
        Dim strSubNo As String = ""
        ' Space(32) is 32 blanks. If the reader call leaves it unchanged, the Trim below makes it
        ' empty and polling continues.
        buffer = Space(32)
        If main_ParamList.m_intVIPCardType = 3 Then
            If m_blnMakeVipCard = True Then
                WriteVipNoToCard(m_strDefSubNo, buffer)
            Else
                strSubNo = ReadVipNoFromCard(buffer)
            End If

        ElseIf main_ParamList.m_intVIPCardType = 5 Then
            If m_blnMakeVipCard = True Then
                buffer = ReadVipNoFromCardMTM1()
            Else
                buffer = ReadVipNoFromCardMTM1()
                buffer = Trim(buffer)
                If buffer.Length > 0 Then
                    GetCardNoFromCardRom(buffer)
                    strSubNo = Trim(m_strSelSubNo)
                End If

            End If
        ElseIf main_ParamList.m_intVIPCardType = 4 Then
            buffer = ReadVipNoFromCardLock()
            buffer = Trim(buffer)
            If buffer.Length > 0 Then
                GetCardNoFromCardRom(buffer)
                strSubNo = Trim(m_strSelSubNo)
            End If
        End If
        buffer = Trim(buffer)
        If Trim(buffer) <> "" Then

            ' A normal read accepts the card only when the sub number and the card ROM match the
            ' same record in this chain. A failed check clears the selection fields and polling
            ' continues.
            If Not m_blnMakeVipCard Then
                m_strSelSubNo = strSubNo
                If GetCardNoFromVipNo(strSubNo, buffer) = True Then
                    ' The reported sub number is the one obtained from the card, trimmed, and it
                    ' replaces the value just read from the database.
                    m_strSelSubNo = Trim(strSubNo)
                    m_blnUpdateFlag = True
                    Me.Close()
                    Exit Sub
                End If
            Else
                ' In card-making mode the raw card ROM is returned and no sub number is given.
                m_strSelCardRom = buffer
                m_strSelSubNo = ""
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If

        End If

        Timer1.Enabled = True
        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub


    ''' <summary>
    ''' Runs once after the reader box changes, selecting all of its text so the next swipe replaces
    ''' the previous value.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error GoTo ErrorHand
        Timer3.Enabled = False
        TextBox0.SelectAll()
        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub

    Private Sub TextBox0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox0.TextChanged
        On Error GoTo ErrorHand
        If m_blnIsFristRef = True Then Exit Sub
        Timer3.Enabled = True
        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Confirms a sub number, together with a card ROM when one is given. With an empty card ROM
    ''' only the sub number has to match. The selection fields are cleared first, so a False result
    ''' leaves them empty.
    ''' </summary>
    Private Function GetCardNoFromVipNo(ByVal p_strVIPNo As String, ByVal p_strCardRom As String) As Boolean
        On Error GoTo ErrorHand

        GetCardNoFromVipNo = False

        m_strSelVIPNo = ""
        m_strSelSubNo = ""
        If Trim(p_strCardRom) = "" Then
            sqlstr = "SELECT a.Sub_No,a.VIP_No,a.Card_Rom FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_No='" & Replace(Trim(p_strVIPNo), "'", "''") & "'"
        Else
            sqlstr = "SELECT a.Sub_No,a.VIP_No,a.Card_Rom FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim(main_ParamList.m_strCurrentChainNo) & "') c"
            sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name AND a.Sub_No='" & Replace(Trim(p_strVIPNo), "'", "''") & "' AND a.Card_Rom='" & Replace(Trim(p_strCardRom), "'", "''") & "'"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        m_strSelVIPNo = Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_No")))
                    Else
                        m_strSelVIPNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                        m_strSelSubNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_No")))
                    Else
                        m_strSelSubNo = ""
                    End If
                    GetCardNoFromVipNo = True
                End If
            End If
            mds.Clear()

        End If
        Exit Function
ErrorHand:
        Err.Clear()
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHand

        ' Asks the user to confirm clearing the linked member before reporting the clear to the
        ' caller.
        If MsgBox("确实要清除已关联的会员信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            m_blnClearVip = True
            m_blnUpdateFlag = True
            Me.Close()
        End If


        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Opens the other finder dialog and puts the chosen sub number into TextBox1, which also
    ''' clears the other manual fields. It then runs the normal search so the selection goes through
    ''' the same chain check.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ErrorHand

        Dim blnUpdateFlag As Boolean = False
        Dim m_frmVIPOtherFind As New frmVIPOtherFind
        m_frmVIPOtherFind.ShowDialog()
        If m_frmVIPOtherFind.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(m_frmVIPOtherFind.m_strSelVIPSubNo)
            blnUpdateFlag = True
        End If
        m_frmVIPOtherFind.Dispose()
        m_frmVIPOtherFind = Nothing

        If blnUpdateFlag = True Then
            If Trim(TextBox1.Text).Length > 0 Then
                If Button1.Enabled = True Then
                    Call Button1_Click(sender, e)
                End If
            End If
        End If
        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub
End Class
