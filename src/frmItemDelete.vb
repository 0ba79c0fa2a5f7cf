''' <summary>
''' A dialog that deletes one consumption entry once the operator enters a reason. The caller sets
''' the public fields before showing it, and on load the item name, charge and paid amount are
''' shown. On confirm, the entry's stock bill number is looked up. If that number is longer than
''' five characters the delete is refused; otherwise TR_ConsumeDelete runs and a log line is
''' written. The caller can read m_blnUpdateFlag afterwards: load resets it, and only a successful
''' delete sets it True.
''' </summary>
Public Class frmItemDelete
    '界面需传入的参数
    Public m_blnUpdateFlag As Boolean
    Public m_strCBListNo As String '从中找出账单编号
    Public m_strItemName As String
    Public m_strOrderNo As String
    Public m_strRoomNo As String '用于记录日志
    Public m_fltItemValue As Double '账目费用金额
    Public m_fltItemPayFor As Double '账目付款金额

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub frmItemDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each button handler is called only while its button is enabled, so pressing F1 during a
        ' delete cannot start a second one.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub frmItemDelete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_

        LabelT1.Text = Trim(Me.m_strItemName)
        LabelT2.Text = Trim(Me.m_fltItemValue.ToString())
        LabelT3.Text = Trim(Me.m_fltItemPayFor.ToString())
        TextBox1.Text = ""
        Me.m_blnUpdateFlag = False

        ' The timer moves focus to the reason box after the form has appeared, and Timer1_Tick
        ' turns itself off so this happens once.
        Timer1.Enabled = True
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '删除账目的各项操作
        On Error GoTo err_
        If Button1.Enabled = False Then Exit Sub

        ' The button is disabled for the whole operation, and every early exit and the error
        ' handler enable it again.
        Button1.Enabled = False
        Dim strReason As String
        strReason = Trim(TextBox1.Text)
        If strReason.Length = 0 Then
            MsgBox("请输入删除账目的原因！", MsgBoxStyle.Exclamation, "删除账目——提示")
            Button1.Enabled = True
            Exit Sub
        End If

        '检查是否库存已结转
        Dim strBillNo As String = ""
        ' ListNo is concatenated without quotes, so m_strCBListNo must hold numeric text.
        sqlstr = "SELECT SBillNo FROM TR_Consume_List WHERE ListNo=" + Me.m_strCBListNo
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0)("SBillNo")) = False Then
                    strBillNo = Trim(mds.Tables(0).Rows(0)("SBillNo"))
                End If
            End If
            mds.Clear()
        End If
        ' An empty or NULL SBillNo leaves strBillNo at length 0, so the delete goes ahead; a
        ' number of six or more characters blocks it.
        If strBillNo.Length > 5 Then
            MsgBox("该项目已做库存结转,不能删除！" + _
                   "  库存单号:" + strBillNo, MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If

        ' Single quotes in the user name and the reason are doubled, so a reason like O'Neil stays
        ' inside its SQL string literal.
        sqlstr = "EXECUTE TR_ConsumeDelete " + Me.m_strCBListNo + _
                 ",'" + Replace(Trim(main_ParamList.m_strUserName), "'", "''") + _
                 "',1" + _
                 ",'" + Replace(strReason, "'", "''") + "'"

        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("删除账目:单号:" + Me.m_strOrderNo + "," + _
                            "房号:" + Me.m_strRoomNo + "," + _
                            "账目:" + Me.m_strItemName + "," + strReason)
            Me.m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If

        Exit Sub
err_:
        ' On any runtime error the form stays open with m_blnUpdateFlag still False.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_
        Timer1.Enabled = False
        TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
