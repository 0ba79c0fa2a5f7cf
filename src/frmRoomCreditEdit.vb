''' <summary>
''' Loads and saves one pre-authorisation row of TR_RoomCreditPre_List for an order and room.
''' Callers set the public fields before showing the form, because Load reads them to fill the
''' labels and boxes. Load takes the row with ListNo m_strListNo unless m_blnIsNewFlag is set, and
''' turns off saving when that row is missing or its StateFlag is not 0. Button1 checks the input,
''' inserts or updates, logs the action and sets m_blnUpdateFlag so the caller knows to reload. F1
''' and Escape act as Button1 and Button2.
''' </summary>
Public Class frmRoomCreditEdit
    '预授权登记(TR_RoomCreditPre_List)：m_blnIsNewFlag 为新增，否则按 m_strListNo 修改
    Public m_blnIsNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    Public m_fltDefValue As Double
    Public m_strBListNo As String
    Public m_strListNo As String
    Public m_strOrderNo As String
    Public m_strRoomNo As String

    Private Sub frmRoomCreditEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        LabelT1.Text = Trim(m_strOrderNo) & " / " & Trim(m_strRoomNo)
        ' A default of 0 leaves the amount box blank instead of showing "0".
        TextBox3.Text = IIf(m_fltDefValue = 0, "", Trim(m_fltDefValue.ToString))
        If Not m_blnIsNewFlag Then
            Dim lds As DataSet
            ' Val and CLng turn a blank or non-numeric list number into 0.
            sqlstr = "SELECT CreditNo,CardNo,CreditVal,Remarks,StateFlag FROM TR_RoomCreditPre_List WHERE ListNo=" & CLng(Val(m_strListNo))
            lds = GetDateSet(sqlstr, True, False)
            If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
                With lds.Tables(0).Rows(0)
                    If Not IsDBNull(.Item("CreditNo")) Then TextBox1.Text = Trim(.Item("CreditNo"))
                    If Not IsDBNull(.Item("CardNo")) Then TextBox2.Text = Trim(.Item("CardNo"))
                    If Not IsDBNull(.Item("CreditVal")) Then TextBox3.Text = Trim(.Item("CreditVal").ToString)
                    If Not IsDBNull(.Item("Remarks")) Then TextBox4.Text = Trim(.Item("Remarks"))
                    '只有预授状态可以修改
                    If Not IsDBNull(.Item("StateFlag")) AndAlso CInt(.Item("StateFlag")) <> 0 Then Button1.Enabled = False
                End With
            Else
                ' When no row is found there is nothing to edit, so saving stays off.
                Button1.Enabled = False
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        ' F1 calls this handler directly, so this check is what blocks saving while the button is
        ' disabled.
        If Button1.Enabled = False Then Exit Sub
        ' The amount is kept to two decimals, so an entry of 12.346 is saved as 12.35.
        Dim fltValue As Double = Math.Round(main_ParamList.StringToDouble(TextBox3.Text), 2)
        If Trim(TextBox1.Text).Length = 0 Then
            ShowTostMessage(Me, "请输入预授权授权码！", 2000, True)
            TextBox1.Focus()
            Exit Sub
        End If
        If fltValue <= 0 Then
            ShowTostMessage(Me, "请输入预授权金额！", 2000, True)
            TextBox3.Focus()
            Exit Sub
        End If
        ' The button stays off while the statement runs, so a second click or F1 press stops at
        ' the check above.
        Button1.Enabled = False
        ' The invariant culture always writes a point as the decimal separator, so the SQL number
        ' parses whatever the local settings are.
        Dim strValue As String = Trim(fltValue.ToString(System.Globalization.CultureInfo.InvariantCulture))
        If m_blnIsNewFlag Then
            sqlstr = "INSERT INTO TR_RoomCreditPre_List(Chain_No,TradeTime,TradeMan,OrderNo,RoomNo,BListNo,CreditNo,CardNo,CreditVal,StateFlag,FinishVal,Remarks,TypeID) VALUES('"
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & GetServerDate().ToString("yyyy-MM-dd HH:mm:ss") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(m_strRoomNo), "'", "''") & "'," & CLng(Val(m_strBListNo))
            ' New rows start with StateFlag, FinishVal and TypeID all set to 0.
            sqlstr = sqlstr & ",'" & Replace(Trim(TextBox1.Text), "'", "''") & "','" & Replace(Trim(TextBox2.Text), "'", "''") & "'," & strValue & ",0,0,'" & Replace(Trim(TextBox4.Text), "'", "''") & "',0)"
        Else
            sqlstr = "UPDATE TR_RoomCreditPre_List SET CreditNo='" & Replace(Trim(TextBox1.Text), "'", "''") & "',CardNo='" & Replace(Trim(TextBox2.Text), "'", "''")
            ' The StateFlag=0 condition leaves the row unchanged if it has left the
            ' pre-authorisation state since it was loaded.
            sqlstr = sqlstr & "',CreditVal=" & strValue & ",Remarks='" & Replace(Trim(TextBox4.Text), "'", "''") & "' WHERE ListNo=" & CLng(Val(m_strListNo)) & " AND StateFlag=0"
        End If
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform(IIf(m_blnIsNewFlag, "新增预授权", "修改预授权") & ":单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(m_strRoomNo) & ",金额:" & strValue)
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If
        ' On a failed save the button is enabled again so the user can retry.
        Button1.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRoomCreditEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
