''' <summary>
''' Lets the user pick a stock name, a department and a recipient from three drop-down lists filled
''' with the current chain's basic items, and hands the choice back through public fields. A caller
''' may set m_strDefStockName before the form loads to fix the stock name. Load runs InitBasic and
''' then resets the selection fields and the flag. Button1, or F1 while it is enabled, copies the
''' three trimmed texts into the fields and sets m_blnUpdateFlag only when none of them is blank.
''' Button2 or Escape closes the form without setting the flag, so the caller should read the fields
''' only when the flag is True.
''' </summary>
Public Class frmStockSelStockName

    ''' <summary>
    ''' True only after Button1 has accepted all three values; it stays False whenever the form
    ''' closes any other way.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelStockName As String
    Public m_strSelDepartName As String
    Public m_strSelRecvName As String
    ''' <summary>
    ''' When this is non-blank after trimming, InitBasic adds it to the stock list and locks that
    ''' list.
    ''' </summary>
    Public m_strDefStockName As String = ""

    Private Sub InitBasic()
        On Error GoTo ErrorHandle

        ' Each list gets a leading empty entry, so the user can also pick a blank value.
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")

        ' Apostrophes in the chain number are doubled so they cannot end the SQL literal. A single
        ' query fetches all three item types.
        sqlstr = " Select Item_Name,Item_Type From TR_Basic_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (Item_Type = '仓库名称' OR Item_Type = '仓库领用人' OR Item_Type = '仓库领用部门')"
        ' Sorting by type and then by name keeps each list in name order.
        sqlstr = sqlstr & " Order By Item_Type,Item_Name"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngRecordCount As Long
                lngRecordCount = mds.Tables(0).Rows.Count
                If lngRecordCount > 0 Then
                    lngRecordCount = lngRecordCount - 1
                    Dim lngI As Long
                    Dim strItemType As String
                    ' The bound was lowered by one and the loop includes it, so 5 rows run from
                    ' index 0 to 4.
                    For lngI = 0 To lngRecordCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(lngI).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        ' A row with a null type becomes "" and matches no case, so it is skipped,
                        ' as is any row whose name is null.
                        Select Case strItemType
                            Case "仓库领用部门"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) Then
                                    ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Name")))
                                End If
                            Case "仓库名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) Then
                                    ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Name")))
                                End If
                            Case "仓库领用人"
                                If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) Then
                                    ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Name")))
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = ""
        If Trim(m_strDefStockName).Length > 0 Then
            ' The default is added even if the query already listed it, so it can appear twice.
            ' Disabling the list keeps the user from changing it.
            ComboBox2.Items.Add(m_strDefStockName)
            ComboBox2.Text = m_strDefStockName
            ComboBox2.Enabled = False
        Else
            ComboBox2.Text = ""
            ComboBox2.Enabled = True
        End If

        ComboBox3.Text = ""

        Exit Sub
ErrorHandle:
        ' Any load error is reported to the user and may leave the lists partly filled.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub frmStockSelStockName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmStockSelStockName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitBasic()

        ' These resets run after InitBasic, so values left over from an earlier use are cleared.
        m_strSelStockName = ""
        m_strSelDepartName = ""
        m_strSelRecvName = ""
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandle
        Dim strTempName As String
        ' The checks run in the order stock, department, recipient. The first blank one shows a
        ' message and exits. Fields filled before it keep their values, but the flag stays False.
        strTempName = Trim(ComboBox2.Text)
        If strTempName.Length = 0 Then
            ShowTostMessage(Me, "请选择仓库名称！", 1500, True)
            Exit Sub
        Else
            m_strSelStockName = Trim(strTempName)
        End If

        strTempName = Trim(ComboBox1.Text)
        If strTempName.Length = 0 Then
            ShowTostMessage(Me, "请选择出库部门名称！", 1500, True)
            Exit Sub
        Else
            m_strSelDepartName = strTempName
        End If

        strTempName = Trim(ComboBox3.Text)
        If strTempName.Length = 0 Then
            ShowTostMessage(Me, "请选择领用人！", 1500, True)
            Exit Sub
        Else
            m_strSelRecvName = strTempName
        End If
        ' The flag is set only after all three checks pass, just before the form closes.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
' An error here is cleared without a message, and the flag stays False.
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
