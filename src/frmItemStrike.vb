''' <summary>
''' Reverses (strikes) a single consumption entry on a bill. The caller sets the public fields
''' before showing the form. Load shows those values and sets Button1 from the user's permissions.
''' Button1 runs TR_ConsumeStrike with the bill list number, user name and a required reason, logs
''' the action and sets m_blnUpdateFlag. The caller reads that flag after the form closes. Button3
''' offers an approval route through two dialogs that fills in the reason and then invokes Button1's
''' handler itself.
''' </summary>
Public Class frmItemStrike

    ''' <summary>
    ''' Reset to False on Load and set True only after a successful strike.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strCBListNo As String
    Public m_strItemName As String
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    Public m_fltItemValue As Double
    Public m_fltItemPayFor As Double

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    Private Sub frmItemStrike_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' F1 and Escape act as the two buttons only while they are enabled, so the keyboard
            ' cannot bypass the permission checks.
            If Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Button2_Click(sender, e)
        End If

    End Sub

    Private Sub frmItemStrike_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo Error_Renamed

        Me.LabelT1.Text = Trim(m_strItemName)
        Me.LabelT2.Text = Trim(m_fltItemValue.ToString)
        Me.LabelT3.Text = Trim(m_fltItemPayFor.ToString)

        Me.LabelT4.Text = Me.LabelT2.Text
        Me.LabelT5.Text = Me.LabelT3.Text

        Me.TextBox1.Text = ""

        RefreshButtonEnabled()

        m_blnUpdateFlag = False
        ' Focus is moved on the first timer tick rather than in Load, because the form is not yet
        ' visible during Load.
        Me.Timer1.Enabled = True

        Exit Sub

Error_Renamed:
        Err.Clear()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo Error_Renamed

        ' Button1 is disabled before the database call to block a double submit, and every failure
        ' path turns it back on.
        If Not Me.Button1.Enabled = True Then Exit Sub

        Me.Button1.Enabled = False

        Dim strTemp As String

        strTemp = Trim(Me.TextBox1.Text)

        If strTemp.Length = 0 Then

            MsgBox("请输入冲账原因！", MsgBoxStyle.Exclamation, "冲账——提示")
            Me.Button1.Enabled = True

            Exit Sub

        End If

        ' Single quotes are doubled so each value stays one SQL literal, e.g. a reason of O'Neil
        ' is sent as O''Neil.
        mdlDataBase.sqlstr = "EXECUTE TR_ConsumeStrike '" & _
            Replace(m_strCBListNo, "'", "''") & "','" & _
            Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & _
            Replace(strTemp, "'", "''") & "'"

        ' The log entry and the update flag happen only on success; on failure the form stays open
        ' for another try.
        If mdlDataBase.RunCommSql(mdlDataBase.sqlstr, True, False, False) = True Then

            Call WriteUsedInform("冲账:单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",账目:" & m_strItemName & "," & strTemp)

            Me.m_blnUpdateFlag = True

            Me.Close()

        Else : Me.Button1.Enabled = True : Exit Sub

        End If

        Exit Sub

Error_Renamed:
        Me.Button1.Enabled = True
        Err.Clear()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo Error_Renamed

        Me.Timer1.Enabled = False

        Me.TextBox1.Focus()

        Exit Sub

Error_Renamed:
        Err.Clear()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error GoTo Error_Renamed

        Dim frmX As frmCheckItemNew
        Dim blnBoolTemp As Boolean = False
        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""

        frmX = New frmCheckItemNew
        frmX.m_intCheckTypeID = 1
        frmX.m_strListNo = Me.m_strCBListNo
        frmX.m_fltNewPrice = 0
        frmX.ShowDialog()
        ' frmCheckItemNew is opened with check type 1 and price 0, and its list number and text
        ' are used only if it reports an update.
        If frmX.m_blnUpdateFlag = True Then
            blnBoolTemp = True
            strTemp1 = frmX.m_strCheckListNo
            strTemp2 = Trim(frmX.m_strReturnText)
        End If
        frmX.Dispose()
        frmX = Nothing

        If blnBoolTemp = True Then

            blnBoolTemp = False

            Dim frm2 As frmCheckItemSend
            Dim strTemp3 As String = ""

            frm2 = New frmCheckItemSend
            frm2.m_strCListNo = strTemp1
            frm2.ShowDialog()
            If frm2.m_blnUpdateFlag = True Then
                strTemp3 = frm2.m_strSelUserName
                blnBoolTemp = True
            End If
            frm2.Dispose()
            frm2 = Nothing

            ' The strike proceeds only if both dialogs report an update.
            If blnBoolTemp = True Then

                ' The reason becomes "审核:" plus the selected user name, followed by a comma and
                ' the returned text when any. For example, name X and text "wrong" give
                ' "审核:X,wrong".
                Me.TextBox1.Text = strTemp2

                If Trim(Me.TextBox1.Text).Length > 0 Then
                    Me.TextBox1.Text = "审核:" & Trim(strTemp3) & "," & Me.TextBox1.Text
                Else
                    Me.TextBox1.Text = "审核:" & Trim(strTemp3)
                End If

                ' Button1_Click exits while Button1 is disabled, so it is enabled just for this
                ' call. This lets the approved strike run even when the permissions left the
                ' button off.
                Button1.Enabled = True
                Button1_Click(sender, e)
                Button1.Enabled = False
                Exit Sub
            End If
        End If

        Exit Sub

Error_Renamed:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' With neither permission the button is off. A nonzero item value needs men_bar369, and a
    ''' nonzero pay-for needs men_bar370. For example, value 50 and pay-for 0 with only men_bar370
    ''' leaves it disabled.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        On Error GoTo Error_Renamed

        Me.Button1.Enabled = True

        If GetUserLimits("men_bar369") = False And _
           GetUserLimits("men_bar370") = False Then Me.Button1.Enabled = False

        If Me.m_fltItemValue <> 0 AndAlso GetUserLimits("men_bar369") = False Then
            Me.Button1.Enabled = False
        End If

        If Me.m_fltItemPayFor <> 0 AndAlso GetUserLimits("men_bar370") = False Then
            Me.Button1.Enabled = False
        End If

        Exit Sub

Error_Renamed:
        Err.Clear()
    End Sub

End Class
