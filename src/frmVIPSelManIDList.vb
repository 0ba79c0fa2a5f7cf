''' <summary>
''' A selection list that shows member rows from the first table of a dataset the caller hands in
''' through m_mds, and returns the chosen row's VIP number and member number. The caller must assign
''' m_mds before the form loads, because Load reads it once through RefreshVipItem. Confirming a row
''' with the button, F1, Enter or a double-click copies both numbers into the public fields, sets
''' m_blnUpdateFlag and closes the form. Escape or the cancel button closes it with the flag left
''' False, so the caller should check the flag before using the fields.
''' </summary>
Public Class frmVIPSelManIDList
    Public m_strSelVIPSubNo As String    '成员号
    Public m_strSelVIPNo As String       '会员号
    Public m_mds As DataSet              ' 会员数据集的引用
    ''' <summary>
    ''' Load resets this to False, and only a confirmed row sets it to True.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean    '是否返回刷新布尔值

    ''' <summary>
    ''' F1 and Escape go through the button handlers only when that button is enabled, so a disabled
    ''' button also blocks its shortcut key.
    ''' </summary>
    Private Sub frmVIPSelManIDList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If ButtonX2.Enabled = True Then
                    ButtonX2_Click(sender, e)
                End If
            Case Keys.Escape
                If ButtonX3.Enabled = True Then
                    ButtonX3_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub frmVIPSelManIDList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 初始化成员变量 
        m_strSelVIPSubNo = ""         '  成员号
        m_strSelVIPNo = ""            ' 会员号
        Call RefreshVipItem()
        ' This is reset after the list is filled, so the form always opens as "nothing chosen".
        m_blnUpdateFlag = False
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub RefreshVipItem()
        On Error GoTo L0
        Dim i As Long
        Dim epSelt As Integer
        Dim epMDS As System.Windows.Forms.ListViewItem
        Dim lngMin As Long
        Dim lngMax As Long
        Dim dblTMP As Double

        ' The selected index is saved before clearing so the same position can be reselected
        ' afterwards; on the first fill it defaults to 0, which selects the first row.
        epSelt = 0
        If ListView2.SelectedItems.Count > 0 Then
            epSelt = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()

        ' A missing dataset or one with no tables leaves an empty list, and the form can still be
        ' closed.
        If m_mds Is Nothing = True Then
            Exit Sub
        End If

        If m_mds.Tables.Count <= 0 Then
            Exit Sub
        End If

        lngMin = 0
        lngMax = m_mds.Tables(0).Rows.Count
        If lngMax <= 0 Then
            Exit Sub
        End If
        ' The row count becomes the last index, so three rows give i = 0 to 2.
        lngMax = lngMax - 1

        For i = lngMin To lngMax
            epMDS = New ListViewItem()
            ' A null value becomes a single space so every item keeps the same number of subitems,
            ' and each value stays under its own column header.
            If IsDBNull(m_mds.Tables(0).Rows(i)("VIP_No")) = False Then
                epMDS.Text = m_mds.Tables(0).Rows(i)("VIP_No").ToString
            Else : epMDS.Text = " "
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_No")) = False Then
                ' Sub_No must stay the first subitem, because ButtonX2_Click reads it as
                ' SubItems(1).
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_No").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_Name")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_Name").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_State")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_State").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("VIP_Type")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("VIP_Type")))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("RegisterTime")) = False Then
                ' Date columns are shown as date only, with the time part dropped.
                epMDS.SubItems.Add(Format(m_mds.Tables(0).Rows(i)("RegisterTime"), "yyyy-MM-dd"))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_Borth")) = False Then
                epMDS.SubItems.Add(Format(m_mds.Tables(0).Rows(i)("Sub_Borth"), "yyyy-MM-dd"))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_IDType")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_IDType").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_IDNo")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_IDNo").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("Sub_TelNo")) = False Then
                epMDS.SubItems.Add(Trim(m_mds.Tables(0).Rows(i)("Sub_TelNo").ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("VIP_UsedSum")) = False Then
                ' Amounts pass through a Double, so ToString gives the shortest form; for example,
                ' 150.50 shows as 150.5.
                dblTMP = m_mds.Tables(0).Rows(i)("VIP_UsedSum")
                epMDS.SubItems.Add(Trim(dblTMP.ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            If IsDBNull(m_mds.Tables(0).Rows(i)("VIP_LiftSum")) = False Then
                dblTMP = m_mds.Tables(0).Rows(i)("VIP_LiftSum")
                epMDS.SubItems.Add(Trim(dblTMP.ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If
            '//会员积分
            If IsDBNull(m_mds.Tables(0).Rows(i)("VIP_IntegVal")) = False Then
                dblTMP = m_mds.Tables(0).Rows(i)("VIP_IntegVal")
                epMDS.SubItems.Add(Trim(dblTMP.ToString))
            Else
                epMDS.SubItems.Add(" ")
            End If

            ListView2.Items.Add(epMDS)
        Next
        mds.Clear()
        ' The old position is reselected only if it still exists; if index 5 was selected and only
        ' three rows remain, nothing is selected.
        If ListView2.Items.Count > epSelt Then ListView2.Items.Item(epSelt).Selected = True
        Exit Sub
' Any error ends the refresh silently and keeps the rows already added.
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        ' With nothing selected, confirming does nothing and the form stays open.
        If ListView2.Items.Count <= 0 Or ListView2.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        m_strSelVIPNo = Trim(Me.ListView2.SelectedItems(0).Text)
        ' Both values are trimmed, so the padding spaces used for null cells come back as empty
        ' strings.
        m_strSelVIPSubNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub


    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ButtonX2.Enabled = True Then
                ButtonX2_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click confirms the clicked row, the same as Enter or F1.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If ButtonX2.Enabled = True Then
            ButtonX2_Click(sender, e)
        End If
    End Sub
End Class
