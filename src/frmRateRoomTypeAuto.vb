' A dialog that generates initial prices for every room type under one rate code by running the
' stored procedure TR_RateAutoRoomType. On load it fills the pick lists: restriction and minimum
' nights get 0 to 15, the ratio gets 100 down to 1, and ComboBox1 gets customer source types read
' from TR_Basic_Item. ButtonX1 can fill the rate name and remark from frmRateNameList. Button1
' confirms with the user, builds the EXECUTE statement and runs it. m_blnUpdateFlag becomes True
' only after that command succeeds, so the caller can read it after the dialog closes to decide
' whether to refresh.
Imports System.Data.SqlClient
Public Class frmRateRoomTypeAuto
    ''' <summary>
    ''' False after load, and set True only when the generation command succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                                                '是否刷新

    '**********************************************************
    '描述：确定
    '添加：2010-1-30
    '**********************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '出错处理
        On Error GoTo err_handle

        ' Disabling the button stops a second run, such as an F1 press, while this one is in
        ' progress; every early exit and failure path turns it back on.
        If Button1.Enabled = False Then Return
        Button1.Enabled = False

        Dim strRateName As String = Trim(TextBox1.Text)
        If strRateName.Length = 0 Then
            MsgBox("请输入折扣代码！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Return
        End If

        ' The user is warned that the rate code's existing room-type prices will be deleted, and
        ' answering No leaves everything unchanged.
        If MsgBox("确实要生成价格代码 " + strRateName + " 的所有房型初始价格吗？" + vbCrLf + _
                  "一旦确认此价格代码以前设置的房型价格将自动删除！", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No Then
            Button1.Enabled = True
            Return
        End If

        Dim strCust As String = Trim(ComboBox1.Text)
        Dim strRemark As String = Trim(TextBox2.Text)
        Dim intRestrict As Integer = CInt(main_ParamList.StringToLong(ComboBox3.Text))
        Dim intSmallestNight As Integer = CInt(main_ParamList.StringToLong(ComboBox4.Text))
        Dim m_monRateRatio As Double = main_ParamList.StringToDouble(ComboBox2.Text)


        ' Arguments are the chain number, rate name, customer source, restriction, minimum nights,
        ' a 1/0 flag from CheckBoxX1, the remark and the ratio. Text arguments are quoted with
        ' embedded quotes doubled, so O'Neil is sent as 'O''Neil'; numeric arguments are sent
        ' unquoted.
        sqlstr = _
            "EXECUTE TR_RateAutoRoomType " + "'" + _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "','" + _
            Replace(strRateName, "'", "''") + "','" + _
            Replace(strCust, "'", "''") + "',"
        ' The two branches differ only in the flag, which is 1 when CheckBoxX1 is checked and 0
        ' otherwise.
        If CheckBoxX1.Checked = True Then
            sqlstr = sqlstr + _
                    Trim(intRestrict.ToString) + "," + _
                    Trim(intSmallestNight.ToString) + "," + _
                    "1,'" + _
                    Replace(strRemark, "'", "''") + "'," + _
                    Trim(m_monRateRatio.ToString)
        Else
            sqlstr = sqlstr + _
                    Trim(intRestrict.ToString) + "," + _
                    Trim(intSmallestNight.ToString) + "," + _
                    "0,'" + _
                    Replace(strRemark, "'", "''") + "'," + _
                    Trim(m_monRateRatio.ToString)
        End If
        ' On success the action is logged, the flag is raised and the form closes; on failure the
        ' button is re-enabled so the user can retry.
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("批量生成价格代码:" + strRateName + ",所有房型初始价格")
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If

        Return

' Any runtime error in the handler lands here; the button is re-enabled and the error is dropped
' without a message.
err_handle:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmRateRoomTypeAuto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '出错处理
        On Error GoTo err_handle

        ' Escape acts as Button2 and F1 as Button1, but only while the matching button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
        Return
err_handle:
        Err.Clear()
    End Sub

    Private Sub frmRateRoomTypeAuto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox2.Text = ""
        CheckBoxX1.Checked = False

        For CntNo As Integer = 0 To 15
            ComboBox3.Items.Add(Trim(CntNo.ToString))
            ComboBox4.Items.Add(Trim(CntNo.ToString))
        Next CntNo
        ' Counting down puts the ratio 100 first in the list.
        For CntNo As Integer = 100 To 1 Step -1
            ComboBox2.Items.Add(Trim(CntNo.ToString))
        Next CntNo

        InitRoomTypeList()

        m_blnUpdateFlag = False
    End Sub

    '**********************************************************
    '描述：初始化客源类型列表
    '添加：2010-1-29
    '**********************************************************
    Private Sub InitRoomTypeList()
        '出错处理
        On Error GoTo err_handle

        '取数据
        ComboBox1.Items.Add("")
        ' Rows qualify if they belong to the current chain or have an empty chain number. The
        ' blank entry added just before the query lets the user leave the customer source empty.
        sqlstr = _
            "SELECT Item_Name FROM TR_Basic_Item " + _
            "WHERE (Chain_No='" + Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") + "' Or Chain_No='') AND Item_Type='客源类型'"
        sqlstr = sqlstr + " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim strName As String
                Dim intCntRec As Integer = mds.Tables(0).Rows.Count
                If intCntRec > 0 Then
                    For CntNo As Integer = 0 To intCntRec - 1
                        ' NULL names are added as empty entries, which keeps one list entry per
                        ' row.
                        If IsDBNull(mds.Tables(0).Rows(CntNo).Item("Item_Name")) = False Then
                            strName = CStr(mds.Tables(0).Rows(CntNo).Item("Item_Name"))
                            strName = Trim(strName)
                        Else
                            strName = ""
                        End If

                        ComboBox1.Items.Add(strName)
                    Next
                End If
            End If
            ' mds is shared beyond this method, so it is cleared once its rows have been copied
            ' into the list.
            mds.Clear()
        End If

        ComboBox1.Text = ""

        Return

err_handle:
        Err.Clear()
    End Sub


    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '出错处理
        On Error GoTo err_handle

        Dim frm As New frmRateNameList
        frm.ShowDialog()
        ' The rate name and remark are copied only when the list dialog reports a selection;
        ' otherwise the current text stays.
        If frm.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(frm.m_strSelRateName)
            TextBox2.Text = Trim(frm.m_strSelRemarks)
        End If
        frm.Dispose()
        frm = Nothing

        Return
err_handle:
        Err.Clear()
    End Sub
End Class
