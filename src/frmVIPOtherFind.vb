' A lookup dialog that searches member sub-accounts by one free-text term and hands the chosen one
' back to its caller. Pressing Enter in TextBox1 or clicking Button6 runs RefreshVipItem, which
' queries up to eight matching rows and fills ListView2. The query only returns member types that
' belong to the current chain. Choosing a row with Button2 or a double-click copies its
' sub-account number into m_strSelVIPSubNo, sets m_blnUpdateFlag and closes the form, so callers
' should read both fields after the dialog closes.
Imports System.Windows.Forms

Public Class frmVIPOtherFind
    '   定义通过此窗体修改的会员帐号
    Public m_strSelVIPSubNo As String
    ''' <summary>
    ''' True only when the form was closed by choosing a row; otherwise m_strSelVIPSubNo stays empty
    ''' from Load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

#Region "窗体载入、关闭、查询按钮"

    Private Sub frmVIPOtherFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        '   初始化
        m_strSelVIPSubNo = ""
        ' Reset on every load so a cancelled search reports no selection.
        m_blnUpdateFlag = False

    End Sub

    '   关闭本窗体
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    '   刷新会员列表
    Private Sub RefreshVipItem(ByVal p_blnKeyFlag As Boolean)
        ' Any runtime error jumps to errProc and is cleared silently, so a failed query or row
        ' leaves the list empty or holding only the rows added before the error.
        On Error GoTo errProc
        Dim mitm As ListViewItem
        Dim lngFlag As Long
        Dim integ As Integer

        integ = 0
        ' Keeps the selected position so it can be reselected after the refresh. For example, if
        ' index 2 was selected and the new search returns 5 rows, index 2 is selected again; with
        ' 2 rows nothing is. With no prior selection, index 0 is used.
        If Me.ListView2.SelectedItems.Count > 0 Then integ = Me.ListView2.SelectedItems(0).Index

        '   清除账户列表
        ListView2.Items.Clear()
        ' A blank or whitespace-only term leaves the list cleared and runs no query.
        If Trim(TextBox1.Text) = "" Then
            Exit Sub
        End If

        sqlstr = "SELECT Top 8 a.VIP_No,a.Sub_No,a.Sub_Name,a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,b.VIP_Type"
        ' Every embedded value has its single quotes doubled, so the text stays inside its SQL
        ' string literal. The table function limits rows to member types of the current chain.
        sqlstr = sqlstr & " FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') c WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name"

        ' The term must match the sub number, ID number or member number exactly, or appear
        ' anywhere in the name, phone, email or spell code. The closing parenthesis keeps this OR
        ' group from bypassing the join conditions.
        sqlstr = sqlstr & " And (a.Sub_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.Sub_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
        sqlstr = sqlstr & " Or a.Sub_IDNo = '" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.VIP_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        sqlstr = sqlstr & " Or a.Sub_TelNo Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
        sqlstr = sqlstr & " Or a.Tack_Email Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
        sqlstr = sqlstr & " Or a.SpellCode Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then

                lngFlag = mds.Tables(0).Rows.Count
                If lngFlag > 0 Then
                    lngFlag = lngFlag - 1
                    ' Runs from row 0 to count minus 1, so with 3 rows it covers indexes 0 through
                    ' 2.
                    For integ2 As Long = 0 To lngFlag
                        mitm = New ListViewItem
                        ' Column order is member number as the item text, then sub number, name,
                        ' state, type, register date, birth date, ID type, ID number, phone, area,
                        ' address and company. Button2_Click depends on the sub number being
                        ' SubItems(1). Null fields become a single space so every column still
                        ' gets a cell.
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("VIP_No")) Then
                            mitm.Text = mds.Tables(0).Rows(integ2)("VIP_No").ToString
                        Else
                            mitm.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_No")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_No").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_Name")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_Name").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_State")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_State").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("VIP_Type")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("VIP_Type")))
                        Else
                            mitm.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("RegisterTime")) Then
                            ' Dates are shown as yyyy-MM-dd.
                            mitm.SubItems.Add(Format(mds.Tables(0).Rows(integ2)("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_Borth")) Then
                            mitm.SubItems.Add(Format(mds.Tables(0).Rows(integ2)("Sub_Borth"), "yyyy-MM-dd"))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_IDType")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_IDType").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_IDNo")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_IDNo").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_TelNo")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_TelNo").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_Area")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_Area").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_Addres")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_Addres").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(integ2)("Sub_Company")) Then
                            mitm.SubItems.Add(Trim(mds.Tables(0).Rows(integ2)("Sub_Company").ToString))
                        Else
                            mitm.SubItems.Add(" ")
                        End If

                        Me.ListView2.Items.Add(mitm)
                    Next

                End If
            End If
            ' Empties the shared dataset once its rows have been copied into the list.
            mds.Clear()
        End If

        ' Reselects the remembered index only if the new result is long enough.
        If ListView2.Items.Count > integ Then ListView2.Items(integ).Selected = True
        Exit Sub
errProc:
        Err.Clear()
    End Sub


    '-------------------以往执行查询---------------------------
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        RefreshVipItem(True)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc

        ' With an empty list, or with no row selected, the dialog stays open and both result
        ' fields stay unchanged.
        If Me.ListView2.Items.Count > 0 Then

            If Me.ListView2.SelectedItems.Count <= 0 Then
                Exit Sub
            End If

            ' SubItems(1) holds the sub-account number placed there by RefreshVipItem.
            Me.m_strSelVIPSubNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

#End Region

#Region "各控件中的操作"

    '   根据条件查找
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same search as Button6.
            Button6_Click(sender, e)
            Exit Sub
        End If

    End Sub

    '   双击选择会员
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick

        ' A double-click selects the row the same way Button2 does.
        Button2_Click(sender, e)

    End Sub

#End Region

End Class
