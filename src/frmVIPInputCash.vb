' Takes a top-up for a member account and books it in the database. On load, InitControl looks up
' the main account from the sub number when needed, fills the labels and the two combo lists, and
' checks permissions. A one-shot timer then loads the member type's top-up case, which
' TextBox1_TextChanged uses to work out the bonus as the amount is typed. Both save paths go
' through SavePayForItem. After it succeeds they print a receipt, send an SMS, set m_blnUpdateFlag
' and close the form. ButtonX1 first takes a scan payment through main_payItem and passes the
' returned bill number to the save. Every query overwrites the shared sqlstr and mds, so the
' lookups must run one after another.
Imports DevComponents.DotNetBar
Imports System.Data.SqlClient
Imports System.Math
Imports DevComponents.Editors
Imports System.Windows.Forms.VisualStyles
Imports System.Threading.Thread
Imports System.Object
Public Class frmVIPInputCash
    ''' <summary>
    ''' Load sets this to False, and the save paths set it to True after SavePayForItem succeeds, so
    ''' the opener can tell whether anything was booked.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' May arrive empty when only the sub number is known. In that case InitControl fills it, and
    ''' the member name, from the database.
    ''' </summary>
    Public m_strVIPNo As String
    Public m_strVIPSubNo As String
    Public m_strVIPName As String
    Public m_strVIPSubName As String
    ''' <summary>
    ''' Holds the paid amount plus the free amount of the last save attempt. It is zeroed at the
    ''' start of SavePayForItem and again when the stored procedure fails.
    ''' </summary>
    Public m_fltNewPayFor As Double
    ''' <summary>
    ''' The member's own chain. When remote top-ups are off and this differs from the current chain,
    ''' InitControl disables both pay buttons.
    ''' </summary>
    Public m_strVIPChainNo As String

    ''' <summary>
    ''' Cleared when GetUserLimits denies "men_bar139". SavePayForItem then rejects negative paid or
    ''' free amounts.
    ''' </summary>
    Private m_blnCanInputFuShu As Boolean
    ''' <summary>
    ''' Stays "0" until a save succeeds. After that it holds the list number returned by
    ''' GetNowMaxListNo, which the balance query and the receipt form use.
    ''' </summary>
    Private m_strListNo As String
    Private m_strPayCaseListNo As String
    Private m_strPayCaseName As String
    ''' <summary>
    ''' Selects the bonus rule in TextBox1_TextChanged. Type 1 uses the B fields, type 2 uses the
    ''' item tables loaded into m_CMds and m_CMds2, and any other value uses the A fields.
    ''' </summary>
    Private m_intPayCaseType As Integer
    Private m_fltPayCaseAVal As Double
    Private m_fltPayCaseAFree As Double
    Private m_fltPayCaseBVal As Double
    Private m_fltPayCaseBSub As Double
    Private m_fltPayCaseBFree As Double

    Private m_datPayForTime As Date
    ''' <summary>
    ''' For type 2 cases, holds the case's item rows (pay value, free value, points) and their
    ''' voucher rows. GetPayForCaseInform fills them and TextBox1_TextChanged reads them.
    ''' </summary>
    Private m_CMds As New DataSet
    Private m_CMds2 As New DataSet
    ''' <summary>
    ''' TextBox1_TextChanged returns at once while this is True, so no bonus is worked out before
    ''' Load has finished.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' The account balance read from LiftSum_Val after a save. It is 0 before any save and is shown
    ''' on the receipt.
    ''' </summary>
    Private m_fltVIPLeaveVlaue As Double
    Private m_strVIPChainName As String = ""
    Private m_strVIPTypeName As String

    ''' <summary>
    ''' Works out the top-up case in two steps: the member's type gives a case name, and the case
    ''' name gives one VIP_PayForCase row. A runtime error jumps to the handler, so fields already
    ''' read keep their values and the rest keep the defaults below.
    ''' </summary>
    Private Sub GetPayForCaseInform()
        On Error GoTo NextProcess
        Dim l_intListId, l_intSendVCount As Integer
        Dim l_fltItemValue, l_fltItemPVal As Double
        Dim l_lngSListNo, l_lngCListNo As Long
        Dim l_strChainNo As String
        ' With these defaults, TextBox1_TextChanged takes its last branch. AVal 0 and rate 0 give
        ' a bonus of 0 for any non-negative amount, for example 300 × 0.01 × 0 = 0.
        m_strPayCaseListNo = "0"
        m_strPayCaseName = ""
        m_intPayCaseType = 0
        m_fltPayCaseAVal = 0
        m_fltPayCaseAFree = 0
        m_fltPayCaseBVal = 0
        m_fltPayCaseBSub = 0
        m_fltPayCaseBFree = 0
        m_fltVIPLeaveVlaue = 0
        ' ButtonX2 is enabled again only when a type 2 case with a non-zero list number is loaded,
        ' because its selector needs that list number.
        ButtonX2.Enabled = False
        sqlstr = "SELECT a.PayForCase FROM VIP_Type a,VIP_Main b WHERE a.Type_Name=b.VIP_Type AND b.VIP_No='" & Replace(m_strVIPNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PayForCase")) Then
                        m_strPayCaseName = Trim(mds.Tables(0).Rows(0)("PayForCase"))
                    End If
                End If
            End If
            ' Clearing empties the shared dataset's rows so the next query does not see stale
            ' data.
            mds.Clear()
        End If
        If m_strPayCaseName.Length > 0 Then
            sqlstr = "SELECT ListNo,CaseType,CAPayVal,CAFreeRate,CBPayVal,CBSubVal,CBFreeVal FROM VIP_PayForCase Where CaseName='" & Replace(m_strPayCaseName, "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Only the first matching row is read. Null columns fall back to 0, which
                        ' for the A and B values means no threshold and no bonus.
                        If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                            m_strPayCaseListNo = Trim(mds.Tables(0).Rows(0)("ListNo").ToString)
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CaseType")) Then
                            m_intPayCaseType = mds.Tables(0).Rows(0)("CaseType")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CAPayVal")) Then
                            m_fltPayCaseAVal = mds.Tables(0).Rows(0)("CAPayVal")
                        Else
                            m_fltPayCaseAVal = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CAFreeRate")) Then
                            m_fltPayCaseAFree = mds.Tables(0).Rows(0)("CAFreeRate")
                        Else
                            m_fltPayCaseAFree = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CBPayVal")) Then
                            m_fltPayCaseBVal = mds.Tables(0).Rows(0)("CBPayVal")
                        Else
                            m_fltPayCaseBVal = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CBSubVal")) Then
                            m_fltPayCaseBSub = mds.Tables(0).Rows(0)("CBSubVal")
                        Else
                            m_fltPayCaseBSub = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("CBFreeVal")) Then
                            m_fltPayCaseBFree = mds.Tables(0).Rows(0)("CBFreeVal")
                        Else
                            m_fltPayCaseBFree = 0
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' Only type 2 cases need the item tables. Types 1 and others work from the numbers
            ' already read.
            If m_intPayCaseType = 2 Then
                If m_strPayCaseListNo = "" Then m_strPayCaseListNo = "0"
                If Not m_strPayCaseListNo = "0" Then
                    ' Rows with a blank Chain_No apply to every chain. The others must match the
                    ' selected chain m_strSelChainNo, not the current chain used elsewhere on this
                    ' form.
                    sqlstr = "SELECT ListNo,ItemPayVal,ItemFreeVal,Send_IntegVal FROM VIP_PayForCaseItem WHERE CListNo=" & _
                    m_strPayCaseListNo & " And (Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' Or Chain_No='')"
                    m_CMds = GetDateSet(sqlstr, False, False)
                    ' Joins each case item to its voucher sub-rows and their voucher types.
                    ' TextBox1_TextChanged later pairs SListNo with the item's ListNo to list the
                    ' vouchers given for an exact amount.
                    sqlstr = "SELECT a.SListNo,c.Item_Value,a.Send_VoucherCount,c.Item_Days,c.Chain_No FROM VIP_PayForCaseItemSub a,VIP_PayForCaseItem b,TR_Vouchers_Type c Where a.SListNo=b.ListNo And a.VTListNo=c.ListNo And b.CListNo=" & _
                    m_strPayCaseListNo & " And (b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' Or b.Chain_No='')"
                    m_CMds2 = GetDateSet(sqlstr, False, False)
                    ButtonX2.Enabled = True
                End If
            End If
        End If
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order matters. Button3_Click prints m_strListNo and the balance that SavePayForItem has
    ''' just set, and the SMS reads the amounts before the form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim l_dblPayFor, l_dblPayFree As Double
        If SavePayForItem() Then
            Button3_Click(sender, e)
            l_dblPayFor = Val(TextBox1.Text)
            l_dblPayFree = Val(TextBox2.Text)
            SMS_SendTextB(m_strVIPNo, m_strVIPSubNo, l_dblPayFor, l_dblPayFree)
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the receipt dialog with the state of the current top-up. InitControl disables Button3,
    ''' and the save paths call this handler directly after booking.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim News As New frmVIPPayForPrint
        News.m_datPayForDate = m_datPayForTime
        News.m_strPayType = Trim(ComboBox1.Text)
        News.m_strPayFor = TextBox1.Text
        News.m_strPayFree = TextBox2.Text
        ' The balance is assigned to a string field of the print form, so it goes through VB's
        ' implicit number-to-text conversion.
        News.m_strVIPLeave = m_fltVIPLeaveVlaue
        News.m_strVIPNo = m_strVIPNo
        News.m_strVIPName = m_strVIPName
        News.m_strVIPSubNo = m_strVIPSubNo
        News.m_strVIPSubName = m_strVIPSubName
        News.m_strVIPChainNo = m_strVIPChainNo
        News.m_strListNo = m_strListNo
        News.m_strVIPChainName = m_strVIPChainName
        News.m_strVIPType = m_strVIPTypeName
        News.m_strSalerName = Trim(ComboBox2.Text)
        News.ShowDialog()
        News.Dispose()
        News = Nothing
    End Sub


    ''' <summary>
    ''' Releases both case datasets when the form is disposed. Errors are cleared so disposal never
    ''' throws.
    ''' </summary>
    Private Sub frmVIPInputCash_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo NextProcess

        If Not m_CMds Is Nothing Then
            m_CMds.Dispose()
        End If
        m_CMds = Nothing
        If Not m_CMds2 Is Nothing Then
            m_CMds2.Dispose()
        End If
        m_CMds2 = Nothing
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The timer is turned off first so the case lookup runs once, after Load has returned, and not
    ''' on every tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo GetErr
        Timer1.Enabled = False
        GetPayForCaseInform()
        TextBox1.Focus()
        Exit Sub
GetErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' F1 saves only while Button1 is enabled, so the chain restriction set in InitControl also
    ''' covers the hotkey. Escape closes the form without saving.
    ''' </summary>
    Private Sub frmVIPInputCash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' InitControl runs before the timer starts so the labels and lists exist first.
    ''' m_blnIsFristRefresh is cleared last, so bonus calculation starts only after initialisation.
    ''' </summary>
    Private Sub frmVIPInputCash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        InitControl()
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        m_blnIsFristRefresh = False
    End Sub

    Private Sub InitControl()

        m_strVIPChainName = ""
        m_strVIPTypeName = ""
        ' When only the sub number is known, finds the main account through VIP_Item and also
        ' reads the type and chain names. If the account number was passed in, these two names
        ' stay empty on the receipt.
        If m_strVIPNo.Length < 1 Then
            sqlstr = "SELECT a.VIP_No,b.VIP_Name,b.Chain_No,b.VIP_Type,c.Chain_Name FROM VIP_Item a,VIP_Main b,Chain_Infor c Where b.VIP_No=a.VIP_No And a.Sub_No='" & Replace(m_strVIPSubNo, "'", "''") & "' And c.Chain_No=b.Chain_No"
            ' The shared dataset is cleared before it is reused for this lookup.
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_No")) Then
                            m_strVIPNo = Trim(mds.Tables(0).Rows(0)("VIP_No"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_Name")) Then
                            m_strVIPName = Trim(mds.Tables(0).Rows(0)("VIP_Name"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("VIP_Type")) Then
                            m_strVIPTypeName = Trim(mds.Tables(0).Rows(0)("VIP_Type"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then
                            m_strVIPChainName = Trim(mds.Tables(0).Rows(0)("Chain_Name"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        LabelT1.Text = main_ParamList.m_strCurrentChainNo & "|" & main_ParamList.m_strCurrentChainName
        LabelT2.Text = m_strVIPNo & "|" & m_strVIPName
        LabelT3.Text = m_strVIPSubNo & "|" & m_strVIPSubName
        ' The time is taken from the server, not the local clock, and is printed on the receipt as
        ' the top-up time.
        m_datPayForTime = GetServerDate()
        LabelT4.Text = m_datPayForTime.ToString("yyyy-MM-dd HH:mm")
        LabelT5.Text = Trim(main_ParamList.m_strUserName)
        m_strListNo = "0"
        ListBox1.Items.Clear()
        InitBasic()
        m_blnCanInputFuShu = True
        ' When "men_bar138" is denied, the free amount box is disabled. It can still be filled by
        ' the automatic bonus calculation.
        If Not GetUserLimits("men_bar138") Then
            TextBox2.Enabled = False
        Else
            TextBox2.Enabled = True
        End If
        Button3.Enabled = False
        If Not GetUserLimits("men_bar139") Then
            m_blnCanInputFuShu = False
        End If

        LabelA.Visible = False
        ' Remote top-ups allowed means both pay buttons are enabled for any member. Otherwise only
        ' members of the current chain can be topped up, and LabelA is shown for the others.
        If main_ParamList.m_DBblnCanRemotePayVIP Then
            Button1.Enabled = True
            ButtonX1.Enabled = True
        Else
            If Not m_strVIPChainNo = main_ParamList.m_strCurrentChainNo Then
                Button1.Enabled = False
                ButtonX1.Enabled = False
                LabelA.Visible = True
            Else
                Button1.Enabled = True
                ButtonX1.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with a blank entry, the cash literal and the other pay types, and ComboBox2
    ''' with a blank entry and the salespeople of the current chain. One UNION query does both,
    ''' tagging rows with IdTemp 1 or 2.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo NextProcess
        Dim I As Integer
        Dim l_intBasicType As Integer
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("现金")
        ComboBox2.Items.Add("")
        ' The cash literal is excluded here because it was already added above, so it appears
        ' once.
        sqlstr = "Select 1 As IdTemp,Item_Value From Pmbasic_Inform " & _
            "Where Basic_Type='付款方式' And Item_Value<>'现金'"
        sqlstr = sqlstr & " Union Select 2 As IdTemp,Item_Value From Pmbasic_Inform " & _
            "Where Basic_Type='销售员' And Item_Temp='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l_i, l_j As Long
                ' l_j is turned into the last index, so an empty result skips the loop entirely.
                l_j = mds.Tables(0).Rows.Count
                If l_j > 0 Then
                    l_j = l_j - 1
                    For l_i = 0 To l_j
                        If Not IsDBNull(mds.Tables(0).Rows(l_i)("IdTemp")) Then
                            l_intBasicType = mds.Tables(0).Rows(l_i)("IdTemp")
                        Else
                            l_intBasicType = 0
                        End If
                        ' Rows with a null or unexpected IdTemp are ignored.
                        If l_intBasicType = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(l_i)("Item_Value")) Then
                                ComboBox1.Items.Add(mds.Tables(0).Rows(l_i)("Item_Value").ToString)
                            End If
                        ElseIf l_intBasicType = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(l_i)("Item_Value")) Then
                                ComboBox2.Items.Add(mds.Tables(0).Rows(l_i)("Item_Value").ToString)
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The pay type starts blank, so the user must choose one: SavePayForItem rejects a blank
        ' pay type.
        ComboBox1.Text = ""
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks the input, books the top-up through the VIP_AddPayForVal procedure, then finds the
    ''' new row to read the balance and writes a usage log. It returns True once the procedure has
    ''' succeeded. A runtime error after that point shows its message and still returns True.
    ''' </summary>
    Private Function SavePayForItem(Optional ByVal p_strPayForBillNo As String = "") As Boolean
        On Error GoTo NextProcess
        Dim l_strChainNo, l_strPayType As String
        Dim l_strRemark As String
        Dim l_dblPayFor, l_dblPayFree As Double

        SavePayForItem = False
        m_fltNewPayFor = 0
        If Trim(m_strVIPNo) = "" Then
            ShowTostMessage(Me, "请选择要操作的会员账户！", 1500, True)
            Exit Function
        End If
        l_strChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        l_strPayType = Trim(ComboBox1.Text)
        l_dblPayFor = main_ParamList.StringToDouble(TextBox1.Text)
        l_dblPayFree = main_ParamList.StringToDouble(TextBox2.Text)
        ' The checks run in this order: account, pay type, non-zero amount, then sign. Each
        ' failure shows a toast and returns False.
        If Trim(l_strPayType) = "" Then
            ShowTostMessage(Me, "请选择收款方式！", 1000, True)
            Exit Function
        End If
        ' Only both amounts being zero is refused. For example, 0 paid with 50 free is accepted.
        If l_dblPayFor = 0 And l_dblPayFree = 0 Then
            ShowTostMessage(Me, "请输入收款金额或赠送金额！", 2000, True)
            If TextBox1.Enabled Then TextBox1.Focus()
            Exit Function
        End If
        ' Negative amounts are allowed only when the "men_bar139" permission check passed in
        ' InitControl.
        If Not m_blnCanInputFuShu Then
            If l_dblPayFor < 0 Then
                ShowTostMessage(Me, "收款金额不能为负数！", 1500, True)
                If TextBox1.Enabled Then TextBox1.Focus()
                Exit Function
            End If
            If l_dblPayFree < 0 Then
                ShowTostMessage(Me, "赠送金额不能为负数！", 1500, True)
                If TextBox2.Enabled Then TextBox2.Focus()
                Exit Function
            End If
        End If

        ' The remark records the pay type and the amounts as typed, plus the note from TextBox3
        ' when one is given.
        If Trim(TextBox3.Text).Length > 0 Then
            l_strRemark = Trim(ComboBox1.Text) & ",充值:" & Trim(TextBox1.Text) & _
                ",赠送:" & Trim(TextBox2.Text) & "," & Trim(TextBox3.Text)
        Else
            l_strRemark = Trim(ComboBox1.Text) & ",充值:" & Trim(TextBox1.Text) & _
                ",赠送:" & Trim(TextBox2.Text)
        End If
        ' Single quotes are removed because the remark is placed in the SQL text without the quote
        ' doubling used for the other arguments.
        l_strRemark = l_strRemark.Replace("'", "")
        ' A bill number longer than five characters is appended as PayID. The default empty
        ' argument used by Button1 adds nothing.
        If p_strPayForBillNo.Length > 5 Then
            If l_strRemark.Length > 0 Then
                l_strRemark = l_strRemark & ",PayID:" & p_strPayForBillNo
            Else
                l_strRemark = "PayID:" & p_strPayForBillNo
            End If
        End If
        ' The procedure's arguments, in order: chain, account, sub number, user, pay type, paid
        ' amount, free amount, remark, an empty string, salesperson, and a fixed literal. The two
        ' amounts are passed as unquoted numbers.
        sqlstr = "EXECUTE VIP_AddPayForVal '" & Replace(Trim(l_strChainNo), "'", "''") & "','" & _
            Replace(Trim(m_strVIPNo), "'", "''") & "','" & Replace(Trim(m_strVIPSubNo), "'", "''") & "','" & _
            Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(l_strPayType), "'", "''") & "'," & _
            Trim(l_dblPayFor.ToString) & "," & Trim(l_dblPayFree.ToString) & ",'" & _
            l_strRemark & "','','" & Replace(Trim(ComboBox2.Text), "'", "''") & "','客房'"

        ' The total is set before the call so callers can read it, and reset to 0 below if the
        ' call fails.
        m_fltNewPayFor = l_dblPayFor + l_dblPayFree

        SavePayForItem = RunCommSql(sqlstr, True, False, False)
        If Not SavePayForItem Then
            m_fltNewPayFor = 0
            Exit Function
        End If
        ' The procedure does not return the new row's number, so the latest matching top-up row
        ' from the last hour is looked up instead.
        m_strListNo = GetNowMaxListNo(l_strChainNo, m_strVIPNo, _
            m_strVIPSubNo, Trim(main_ParamList.m_strUserName))
        m_fltVIPLeaveVlaue = 0

        ' The new balance is read from the row just booked so the receipt can show it.
        sqlstr = "SELECT LiftSum_Val FROM VIP_Consume_List WHERE List_No=" & _
            m_strListNo
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LiftSum_Val")) Then
                        m_fltVIPLeaveVlaue = mds.Tables(0).Rows(0)("LiftSum_Val")
                    End If
                End If
            End If
            mds.Clear()
        End If
        WriteUsedInform("会员充值:分店号" & Trim(main_ParamList.m_strCurrentChainNo) & ",账号:" & _
        Trim(m_strVIPNo) & "," & l_strRemark)
        Exit Function
NextProcess:
        ' Unlike the other methods in this form, errors here are shown to the user rather than
        ' silently cleared.
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Returns the highest List_No of a top-up row for this chain, account, sub number and user.
    ''' The time window is one hour back from the server's GetDate, not the local clock. It returns
    ''' an empty string when no row matches or an error occurs.
    ''' </summary>
    Private Function GetNowMaxListNo(ByVal p_strSelChainNo As String, _
        ByVal p_strVIP_No As String, ByVal p_strSub_No As String, _
        ByVal p_strUserName As String) As String
        On Error GoTo NextProcess
        GetNowMaxListNo = ""
        sqlstr = "Select Max(List_No)As MaxListNo From VIP_Consume_List " & _
        "Where Chain_No='" & Replace(p_strSelChainNo, "'", "''") & "' And VIP_No='" & Replace(p_strVIP_No, "'", "''") & _
        "' And Sub_No='" & Replace(p_strSub_No, "'", "''") & "' And User_Name='" & Replace(p_strUserName, "'", "''") & _
        "' And Score_Item='账户充值' And Trade_Date>DateAdd(hour,-1,GetDate())"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("MaxListNo")) Then
                        GetNowMaxListNo = mds.Tables(0).Rows(0)("MaxListNo").ToString
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
NextProcess:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter moves focus along ComboBox1, TextBox1, TextBox2 and TextBox3. When the next box is
    ''' disabled, focus stays where it is.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Enabled Then TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox2.Enabled Then TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox3.Enabled Then TextBox3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the bonus into TextBox2 and the summary lines in ListBox1 on every edit of the
    ''' amount, overwriting anything typed into TextBox2. Val reads only the leading number, so text
    ''' that does not start with one counts as 0.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo NextProcess
        Dim l_fltInputVal, l_fltFreeValue, l_fltTemp As Double
        Dim l_strMessage As String

        If m_blnIsFristRefresh Then Exit Sub

        l_fltInputVal = Val(TextBox1.Text)
        If m_intPayCaseType = 1 Then
            ' Type 1 gives a fixed bonus per full step. For example, with BVal 500, BSub 100 and
            ' BFree 20, an amount of 650 gives Int(6.5) × 20 = 120, and 350 is below the
            ' threshold, so the bonus box is blank.
            If l_fltInputVal >= m_fltPayCaseBVal Then
                If m_fltPayCaseBSub > 0 Then
                    l_fltFreeValue = Round(Int(l_fltInputVal / m_fltPayCaseBSub) * m_fltPayCaseBFree, 2)
                    TextBox2.Text = Trim(l_fltFreeValue.ToString)
                Else
                    TextBox2.Text = ""
                End If
            Else
                TextBox2.Text = ""
            End If
            l_strMessage = "1.充值 " & Trim(l_fltInputVal.ToString)
            If l_fltFreeValue > 0 Then
                l_strMessage = l_strMessage & " 赠送 " & Trim(l_fltFreeValue.ToString) & " 元"
            End If
            ListBox1.Items.Clear()
            ListBox1.Items.Add(l_strMessage)
        ElseIf m_intPayCaseType = 2 Then
            Dim l_fltSVal, l_fltFValue, l_fltIVal As Double
            Dim l_intSendCount, l_intNum As Integer
            Dim l_intS, l_intT, l_intListId, l_intSendVCount, l_intSendICount As Integer
            Dim l_lngSListNo, l_lngCListNo As Long
            Dim l_strChainNo As String
            ' Numbers the summary lines. The top-up line is 1, and each extra line adds one first,
            ' so a points line is 2 and the next voucher line is 3.
            Dim l_intSCount As Integer = 1
            ListBox1.Items.Clear()
            l_fltFreeValue = 0
            If Not m_CMds Is Nothing Then
                If m_CMds.Tables.Count > 0 Then
                    l_intS = m_CMds.Tables(0).Rows.Count
                    If l_intS > 0 Then
                        For l_intListId = 0 To l_intS - 1
                            If Not IsDBNull(m_CMds.Tables(0).Rows(l_intListId)("ItemPayVal")) Then
                                l_fltSVal = m_CMds.Tables(0).Rows(l_intListId)("ItemPayVal")
                                ' A match needs the typed amount to equal the item's pay value
                                ' exactly. Rows with a null pay value are skipped.
                                If l_fltInputVal = l_fltSVal Then
                                    If Not IsDBNull(m_CMds.Tables(0).Rows(l_intListId)("ListNo")) Then
                                        l_lngSListNo = m_CMds.Tables(0).Rows(l_intListId)("ListNo")
                                    Else
                                        l_lngSListNo = 0
                                    End If
                                    If Not IsDBNull(m_CMds.Tables(0).Rows(l_intListId)("ItemFreeVal")) Then
                                        l_fltFreeValue = m_CMds.Tables(0).Rows(l_intListId)("ItemFreeVal")
                                    End If
                                    l_strMessage = "1.充值 " & Trim(l_fltSVal.ToString)
                                    If Not l_fltFreeValue = 0 Then
                                        l_strMessage = l_strMessage & " 赠送 " & Trim(l_fltFreeValue.ToString) & " 元"
                                    End If
                                    ListBox1.Items.Add(l_strMessage)
                                    If Not IsDBNull(m_CMds.Tables(0).Rows(l_intListId)("Send_IntegVal")) Then
                                        l_fltIVal = m_CMds.Tables(0).Rows(l_intListId)("Send_IntegVal")
                                    Else
                                        l_fltIVal = 0
                                    End If
                                    If l_fltIVal > 0 Then
                                        l_intSCount = l_intSCount + 1
                                        l_strMessage = "2.再赠送 " & Trim(l_fltIVal.ToString) & " 积分"
                                        ListBox1.Items.Add(l_strMessage)
                                    End If
                                    If m_CMds2 Is Nothing Then
                                    Else
                                        If m_CMds2.Tables.Count > 0 Then
                                            l_intT = m_CMds2.Tables(0).Rows.Count
                                            If l_intT > 0 Then
                                                For l_intNum = 0 To l_intT - 1
                                                    If Not IsDBNull(m_CMds2.Tables(0).Rows(l_intNum)("SListNo")) Then
                                                        l_lngCListNo = m_CMds2.Tables(0).Rows(l_intNum)("SListNo")
                                                    Else
                                                        l_lngCListNo = 0
                                                    End If
                                                    ' Only voucher rows belonging to the matched item
                                                    ' are listed, and only when both the count and the
                                                    ' face value are positive. A voucher type tied to a
                                                    ' chain adds that chain to its line.
                                                    If l_lngCListNo = l_lngSListNo Then
                                                        If Not IsDBNull(m_CMds2.Tables(0).Rows(l_intNum)("Item_Value")) Then
                                                            l_fltFValue = m_CMds2.Tables(0).Rows(l_intNum)("Item_Value")
                                                        Else
                                                            l_fltFValue = 0
                                                        End If
                                                        If Not IsDBNull(m_CMds2.Tables(0).Rows(l_intNum)("Send_VoucherCount")) Then
                                                            l_intSendCount = m_CMds2.Tables(0).Rows(l_intNum)("Send_VoucherCount")
                                                        Else
                                                            l_intSendCount = 0
                                                        End If
                                                        If Not IsDBNull(m_CMds2.Tables(0).Rows(l_intNum)("Chain_No")) Then
                                                            l_strChainNo = m_CMds2.Tables(0).Rows(l_intNum)("Chain_No")
                                                        Else
                                                            l_strChainNo = ""
                                                        End If
                                                        If l_intSendCount > 0 And l_fltFValue > 0 Then
                                                            l_intSCount = l_intSCount + 1
                                                            If l_strChainNo.Length > 0 Then
                                                                l_strMessage = Trim(l_intSCount.ToString) & ".再赠送面额为 " & Trim(l_fltFValue.ToString) & " 的电子券 " & Trim(l_intSendCount.ToString) & " 张 (仅在" & l_strChainNo & "店使用)"
                                                            Else
                                                                l_strMessage = Trim(l_intSCount.ToString) & ".再赠送面额为 " & Trim(l_fltFValue.ToString) & " 的电子券 " & Trim(l_intSendCount.ToString) & " 张"
                                                            End If
                                                            ListBox1.Items.Add(l_strMessage)
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                    ' Stops at the first matching item, so duplicate pay values
                                    ' beyond the first are never used.
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End If
            If l_fltFreeValue = 0 Then
                TextBox2.Text = ""
            Else
                TextBox2.Text = Trim(l_fltFreeValue.ToString)
            End If
        Else
            ' Any type other than 1 or 2 gives a percentage bonus. For example, with AVal 200 and
            ' AFree 5, an amount of 300 gives 300 × 0.01 × 5 = 15.
            If l_fltInputVal >= m_fltPayCaseAVal Then
                l_fltFreeValue = Round(l_fltInputVal * 0.01 * m_fltPayCaseAFree, 2)
                TextBox2.Text = Trim(l_fltFreeValue.ToString)
            Else
                TextBox2.Text = ""
            End If
            l_strMessage = "1.充值 " & Trim(l_fltInputVal.ToString)
            If l_fltFreeValue > 0 Then
                l_strMessage = l_strMessage & " 赠送 " & Trim(l_fltFreeValue.ToString) & " 元"
            End If
            ListBox1.Items.Clear()
            ListBox1.Items.Add(l_strMessage)
        End If
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Takes a scan payment for the amount in TextBox1, then books the top-up with the returned
    ''' bill number. Return code 1 means paid, 2 shows a "service not found" message, and any other
    ''' code simply re-enables the button.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo NextProcess
        Dim l_strPayForBillNo As String
        Dim l_blnSuccess As Boolean
        Dim l_dblPayForVal As Double
        If Not ButtonX1.Enabled Then Exit Sub
        ' The button is disabled to stop a second payment while one is running. It is enabled
        ' again when no payment was taken, and on a runtime error.
        ButtonX1.Enabled = False
        l_blnSuccess = False
        l_dblPayForVal = main_ParamList.StringToDouble(TextBox1.Text)
        If l_dblPayForVal = 0 Then
            ShowTostMessage(Me, "请输入要支付的金额！", 2000, True)
            ButtonX1.Enabled = True
            Exit Sub
        End If
        l_strPayForBillNo = ""
        main_payItem.ClearAll()
        main_payItem.m_strItemName = "PMS会员充值"
        main_payItem.m_strOrderNo = ""
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName
        ' The amount is passed in hundredths, so 50 becomes 5000.
        main_payItem.m_lngPayForVal = l_dblPayForVal * 100
        main_payItem.m_strMchBillNo = ""
        RunPayForDoWith()
        If main_payItem.m_intReturnID = 1 Then
            l_strPayForBillNo = main_payItem.m_strReturnText
            l_blnSuccess = True
        ElseIf main_payItem.m_intReturnID = 2 Then
            MsgBox("未找到支付服务系统！", vbExclamation, "提示-支付失败")
        End If

        If l_blnSuccess Then
            ' Sets the pay type to the scan payment entry so SavePayForItem's pay-type check
            ' passes, and adds that entry to the list if it is missing.
            DisplayPayType("扫码支付")
            Dim l_dblPayFor, l_dblPayFree As Double
            ' The bill number is passed so the booked remark carries it as PayID.
            If SavePayForItem(l_strPayForBillNo) Then
                Button3_Click(sender, e)
                l_dblPayFor = Val(TextBox1.Text)
                l_dblPayFree = Val(TextBox2.Text)
                SMS_SendTextB(m_strVIPNo, m_strVIPSubNo, l_dblPayFor, l_dblPayFree)
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
            ' The guest has paid but the top-up is not booked. ButtonX1 stays disabled so no second
            ' payment is taken; Button1 still books the top-up with the pay type set above.
            MsgBox("请注意，扫码支付成功(支付单号:" & l_strPayForBillNo & ")，但是酒店软件里的会员充值未能入账，请核实后手动入账！", vbExclamation, "提示")
            Exit Sub
        End If
        ButtonX1.Enabled = True
        Exit Sub
NextProcess:
        ButtonX1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Selects the given pay type in ComboBox1, comparing trimmed text. It adds the entry only when
    ''' absent, so repeated calls do not create duplicates.
    ''' </summary>
    Private Sub DisplayPayType(ByVal p_strItem As String)
        On Error GoTo NextProcess
        Dim l_blnIsInList As Boolean
        Dim I, l_intCount As Integer
        p_strItem = Trim(p_strItem)
        l_blnIsInList = False
        l_intCount = ComboBox1.Items.Count
        If l_intCount > 0 Then
            For I = 0 To l_intCount - 1
                If Trim(ComboBox1.Items(I)) = p_strItem Then
                    l_blnIsInList = True
                    Exit For
                End If
            Next
        End If
        If Not l_blnIsInList Then
            ComboBox1.Items.Add(p_strItem)
        End If
        ComboBox1.Text = Trim(p_strItem)
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the item selector for the loaded type 2 case. A confirmed choice writes its pay value
    ''' into TextBox1, which raises TextBox1_TextChanged and recalculates the bonus for that exact
    ''' amount.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo NextProcess
        Dim l_frmNew As New frmSelectPayForCase
        l_frmNew.m_strPayCaseListNo = m_strPayCaseListNo
        l_frmNew.ShowDialog()
        If l_frmNew.m_blnUpdateFlag Then
            TextBox1.Text = l_frmNew.m_fltSelPayVal
        End If
        l_frmNew.Dispose()
        l_frmNew = Nothing
        If TextBox1.Enabled Then TextBox1.Focus()
        Exit Sub
NextProcess:
        Err.Clear()
    End Sub
End Class
