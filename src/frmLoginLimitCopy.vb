' Lets the user pick one user group, optionally filtered by branch, and hands the choice back
' through the public fields. Load fills the branch combo from Chain_Infor and then calls
' RefreshItem, which builds a tree of User_Group rows under a fixed root node. Changing the combo
' rebuilds the tree, except during Load, where m_blnFristRef suppresses it. Confirming a group
' node stores its number and name, sets m_blnUpdateFlag and closes the form, while Escape and
' ButtonX7 close it with the flag left False.
Imports System.Data.SqlClient
Public Class frmLoginLimitCopy
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Set True only by ButtonX1_Click after a group node is chosen, and reset to False at the end
    ''' of Load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_intSelGroupNo As Integer
    Public m_strSelGroupName As String
    Public m_mds1 As New DataSet
    ''' <summary>
    ''' True while Load runs, so that setting ComboBox1.Text in InitBasic does not start a second
    ''' RefreshItem through SelectedIndexChanged.
    ''' </summary>
    Private m_blnFristRef As Boolean

    Private Sub frmLoginLimitCopy_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        On Error GoTo DisposedError
        m_mds1.Dispose()
        m_mds1 = Nothing
        Exit Sub
DisposedError:
        Err.Clear()
    End Sub

    Private Sub frmLoginLimitCopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape takes the same path as ButtonX7, so the group fields and m_blnUpdateFlag keep
        ' their Load values.
        If e.KeyCode = Keys.Escape Then ButtonX7_Click(sender, e)
    End Sub

    Private Sub frmLoginLimitCopy_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        m_blnFristRef = True
        m_intSelGroupNo = 0
        m_strSelGroupName = ""
        InitBasic()
        ' RefreshItem filters on ComboBox1.Text, so InitBasic must run first and select the
        ' current branch.
        RefreshItem()
        m_blnFristRef = False
        m_blnUpdateFlag = False
    End Sub
    Private Sub InitBasic()
        On Error GoTo InitBasicError
        Dim lngCount As Long
        Dim lngTemp As Long
        Dim strBasicType As String
        Dim strBasicMark As String
        ComboBox1.Items.Clear()
        ' RefreshItem matches these two entries literally. Every other entry has the form
        ' "No|Name", for example "001|Main" filters on "001".
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("<控制所有>")
        strBasicMark = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strBasicMark)
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch was already added above, so it is excluded here to avoid a duplicate
        ' entry. Quotes are doubled to keep the literal intact.
        sqlstr = sqlstr + " WHERE Chain_No<>'" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "'"
        sqlstr = sqlstr + " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngTemp = 0 To lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp)("Basic_Type")) Then
                            strBasicType = Trim(mds.Tables(0).Rows(lngTemp)("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        Select Case strBasicType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp)("ItemNo")) Then strBasicMark = Trim(mds.Tables(0).Rows(lngTemp)("ItemNo").ToString) Else strBasicMark = ""
                                ' A null ItemNo gives an entry such as "|Name", which RefreshItem
                                ' turns into an empty Chain_No filter.
                                If Not IsDBNull(mds.Tables(0).Rows(lngTemp)("ItemText")) Then strBasicMark = strBasicMark + "|" + Trim(mds.Tables(0).Rows(lngTemp)("ItemText").ToString) Else strBasicMark = strBasicMark + "|"
                                ComboBox1.Items.Add(strBasicMark)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        strBasicMark = Trim(main_ParamList.m_strSelChainNo) + "|" + Trim(main_ParamList.m_strSelChainName)
        ' This selects the current branch entry. The SelectedIndexChanged it raises is ignored
        ' because m_blnFristRef is still True.
        ComboBox1.Text = strBasicMark
        Exit Sub
InitBasicError:
        Err.Clear()
    End Sub
    Private Sub RefreshItem()
        On Error GoTo RefreshItemError
        Dim strSelChainNo As String
        Dim lngCount As Long
        Dim lngTemp As Long
        Dim strSerialNo As String
        Dim nodeTemp1 As TreeNode
        Dim nodeTemp2 As TreeNode
        strSelChainNo = Trim(ComboBox1.Text)
        ' "<所有>" passes through unchanged and "<控制所有>" is kept as-is. Any other text is cut before
        ' its first "|", and text without "|" yields "", which matches only groups whose Chain_No
        ' is empty.
        Select Case strSelChainNo
            Case "<所有>" '所有分店
            Case "<控制所有>" '控制所有分店
                strSelChainNo = "<控制所有>"
            Case Else
                lngCount = InStr(strSelChainNo, "|")
                If lngCount > 0 Then
                    strSelChainNo = Mid(strSelChainNo, 1, lngCount - 1)
                Else
                    strSelChainNo = ""
                End If
        End Select
        TreeView1.Nodes.Clear()
        nodeTemp2 = TreeView1.Nodes.Add("tvgroupr", "系统登录管理", 0, 0)
        ' ButtonX1_Click uses the "TVROOT" tag to refuse the root node, while group nodes carry
        ' their Group_No as the tag.
        nodeTemp2.Tag = "TVROOT"
        Select Case strSelChainNo
            Case "<所有>" '所有分店
                sqlstr = "SELECT * FROM User_Group ORDER BY Group_No ASC"
            Case "<控制所有>" '控制所有分店
                ' This lists only groups whose Chain_No holds the literal "<所有>", while "<所有>" in
                ' the combo lists every group.
                sqlstr = "SELECT * FROM User_Group WHERE Chain_No='<所有>' ORDER BY Group_No ASC"
            Case Else
                sqlstr = "SELECT * FROM User_Group WHERE Chain_No='" + Replace(strSelChainNo, "'", "''") + "' ORDER BY Group_No ASC"
        End Select
        m_mds1 = GetDateSet(sqlstr, True, False)
        If Not m_mds1 Is Nothing Then
            If m_mds1.Tables.Count > 0 Then
                lngCount = m_mds1.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngTemp = 0 To lngCount
                        ' Rows with a null Group_Name get no node, so they cannot be picked.
                        If Not IsDBNull(m_mds1.Tables(0).Rows(lngTemp)("Group_Name")) Then
                            strSerialNo = Trim(m_mds1.Tables(0).Rows(lngTemp)("Group_No").ToString)
                            nodeTemp1 = nodeTemp2.Nodes.Add("tvmid", Trim(m_mds1.Tables(0).Rows(lngTemp)("Group_Name").ToString), 1, 1)
                            nodeTemp1.Tag = strSerialNo
                        End If
                    Next
                End If
            End If
            ' The tree keeps only each group's name and tag, so the rows are cleared once the
            ' nodes are built.
            m_mds1.Clear()
        End If
        If TreeView1.Nodes.Count > 0 Then TreeView1.Nodes(0).ExpandAll()
        Exit Sub
RefreshItemError:
        If Not m_mds1 Is Nothing Then m_mds1.Clear()
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ComboBox1_SelectedIndexChangedError
        If m_blnFristRef = False Then
            RefreshItem()
            ' Focus moves to the tree so the user can pick a group without clicking it first.
            TreeView1.Focus()
        End If
        Exit Sub
ComboBox1_SelectedIndexChangedError:
        Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX7.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ButtonX1_ClickError
        Dim strSerialNo As String
        If TreeView1.Nodes.Count <= 0 Then Exit Sub
        ' Only a group node gets through. The root node shows a prompt and leaves the form open.
        If TreeView1.SelectedNode.Tag <> "TVROOT" Then
            strSerialNo = Trim(TreeView1.SelectedNode.Tag)
            ' The number comes from the node tag set in RefreshItem, and the name from the node's
            ' displayed text.
            m_intSelGroupNo = main_ParamList.StringToLong(strSerialNo)
            m_strSelGroupName = Trim(TreeView1.SelectedNode.Text)
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("请选择要修改的用户组名称！", MsgBoxStyle.Exclamation, "提示")
        End If
        Exit Sub
ButtonX1_ClickError:
        Err.Clear()
    End Sub

End Class
