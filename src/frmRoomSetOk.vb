''' <summary>
''' Confirmation dialog that marks one room as cleaned. On load it fills the cleaner list and reads
''' the room's SetDirtyID and Room_State to preselect one of four check boxes. Confirming with
''' Button1 or F1 runs TR_SetRoomStateOk with a type code from the checked box, logs it, sets
''' m_blnUpdateFlag and closes. Escape or Button2 closes with the flag left False. The sqlstr and
''' mds globals are shared by every query here.
''' </summary>
Public Class frmRoomSetOk
    Public m_strRoomNo As String
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Stays 0 when the room has no row or no SetDirtyID, so CheckBox1 is preselected.
    ''' </summary>
    Private intClearOkType As Integer = 0

    Private Sub frmRoomSetOk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If Button1.Enabled = True Then
                    Button1_Click(sender, e)
                End If
            Case Keys.Escape
                If Button2.Enabled = True Then
                    Button2_Click(sender, e)
                End If
        End Select
    End Sub
    Private Sub frmRoomSetOk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        LabelItem1.Text = "确实要设置客房 " & m_strRoomNo & " 为清扫完成吗？"
        Call InitBasicItem()
        ' Must run before the check box choice below, which reads the intClearOkType it sets.
        Call GetNowRoomBillState()
        If intClearOkType = 1 Then
            CheckBox2.Checked = True
        ElseIf intClearOkType = 2 Then
            CheckBox3.Checked = True
        ElseIf intClearOkType = 5 Then
            CheckBox4.Checked = True
        Else
            CheckBox1.Checked = True
        End If
        ' The caller can read this after closing. It becomes True only after a successful update.
        m_blnUpdateFlag = False
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo err_InitBasicItem
        ' The current user is always added first, so the name appears twice if it is also a listed
        ' cleaner.
        ComboBox1.Items.Add(Trim(main_ParamList.m_strUserName))
        ' Single quotes are doubled so values cannot break the SQL literal.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Type='清扫人员'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim ItemCount As Integer = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    For I As Integer = 0 To ItemCount - 1
                        If IsDBNull(mds.Tables(0).Rows(I)("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(I)("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = Trim(main_ParamList.m_strUserName)
        Exit Sub
' Errors are swallowed, and the combo box keeps whatever items were added before the failure.
err_InitBasicItem:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Button1_Click
        ' Submitted codes differ from loaded ones: CheckBox2 sends 3, CheckBox3 sends 4 and
        ' CheckBox4 sends 5, while an unchecked set sends 1.
        Dim intOkType As Integer = 1
        If CheckBox2.Checked = True Then
            intOkType = 3
        ElseIf CheckBox3.Checked = True Then
            intOkType = 4
        ElseIf CheckBox4.Checked = True Then
            intOkType = 5
        End If
        ' Arguments in order are room, operator, cleaner text, chain and type code.
        sqlstr = "EXECUTE TR_SetRoomStateOk '" & Replace(Trim(m_strRoomNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(ComboBox1.Text), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & Trim(intOkType.ToString)
        ' If the command fails, the dialog stays open and the update flag stays False.
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("清扫房间:" & m_strRoomNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_Button1_Click:
        Err.Clear()
    End Sub

    Private Sub GetNowRoomBillState()
        On Error GoTo err_GetNowRoomBillState
        sqlstr = "SELECT a.SetDirtyID,a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("SetDirtyID")) = False Then
                        intClearOkType = mds.Tables(0).Rows(0)("SetDirtyID")
                    End If
                    If intClearOkType = 1 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_State")) = False Then
                            ' For example, SetDirtyID 1 with Room_State 5 becomes 0, so CheckBox1
                            ' is selected instead of CheckBox2.
                            If mds.Tables(0).Rows(0)("Room_State") = 5 Then intClearOkType = 0
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_GetNowRoomBillState:
        Err.Clear()
    End Sub

End Class
