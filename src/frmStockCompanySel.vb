Option Strict Off
Option Explicit On
''' <summary>
''' Picks a supplier (TR_Stock_Company of the current chain). The list is filtered by number, name
''' or spelling as the text is typed; m_strSelCompNo comes in as the one to preselect and goes back
''' with m_strSelCompName. With m_blnCanSelClear the clear button hands back an empty number.
''' </summary>
Public Class frmStockCompanySel
    Public m_blnUpdateFlag As Boolean
    Public m_blnCanSelClear As Boolean
    Public m_strSelCompNo As String = ""
    Public m_strSelCompName As String = ""
    ''' <summary>
    ''' True until Load's first fill finishes, so text changes made during setup do not run a second
    ''' query.
    ''' </summary>
    Private m_blnFristRef As Boolean = True

    ''' <summary>
    ''' Rebuilds the list from scratch on each call. Typed text is matched as a substring of the
    ''' number, name or spelling; e.g. "ab" adds LIKE '%ab%' on all three columns. Any error is
    ''' swallowed, leaving the list empty or partly filled.
    ''' </summary>
    Private Sub RefreshCompList()
        On Error GoTo Err_Handle
        Dim i As Integer
        Dim itmX As ListViewItem
        Dim strFind As String = Replace(Trim(TextBox1.Text), "'", "''")
        ListView1.Items.Clear()
        sqlstr = "SELECT Comp_No,Comp_Name,Comp_Man FROM TR_Stock_Company WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If strFind <> "" Then
            sqlstr = sqlstr & " AND (Comp_No LIKE '%" & strFind & "%' OR Comp_Name LIKE '%" & strFind & "%' OR Comp_Spell LIKE '%" & strFind & "%')"
        End If
        sqlstr = sqlstr & " ORDER BY Comp_No"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    itmX = New ListViewItem(Trim(mds.Tables(0).Rows(i).Item("Comp_No").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_Name").ToString))
                    itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_Man").ToString))
                    ListView1.Items.Add(itmX)
                    ' Reselects the caller's supplier whenever it survives the filter.
                    If itmX.Text = Trim(m_strSelCompNo) Then itmX.Selected = True
                Next
                ' Falls back to the first row, so Enter has a row to return whenever the list is
                ' not empty.
                If ListView1.SelectedItems.Count = 0 And ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
            End If
            ' The shared dataset is emptied once its rows are copied into the list.
            mds.Clear()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmStockCompanySel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        ' Button3_Click checks the flag again, so clearing also depends on it when the handler is
        ' called another way.
        Button3.Enabled = m_blnCanSelClear
        Call RefreshCompList()
        m_blnFristRef = False
    End Sub

    Private Sub frmStockCompanySel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If m_blnFristRef = False Then Call RefreshCompList()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Happens when the filter matches nothing.
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("请选择供应商！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        m_strSelCompNo = Trim(ListView1.SelectedItems(0).Text)
        ' Subitem 1 is the name, following the order the columns are added in RefreshCompList.
        m_strSelCompName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button1_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If m_blnCanSelClear = False Then Exit Sub
        ' Both values come back empty with the flag True. This is how the caller tells a clear
        ' apart from a cancel, which returns the flag False.
        m_strSelCompNo = ""
        m_strSelCompName = ""
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub
End Class
