' Provides a six-tab window where a typed SQL statement is either executed as a command or run as
' a query whose first result table fills that tab's grid. Each tab repeats the same text box,
' button pair and grid, and its resize handler keeps those controls filling the panel. All six
' query buttons share the single DataSet field m_Rst, so each query replaces the previous result,
' and closing the form clears and releases it. Errors in every handler are caught by On Error;
' only query failures are reported to the user.
Imports DevComponents.DotNetBar


Public Class frmSqlFind
    ''' <summary>
    ''' Holds at most one result set for the whole form; every tab's query button writes here, so a
    ''' query on one tab replaces the set shown on another.
    ''' </summary>
    Private m_Rst As DataSet = New System.Data.DataSet


    Private Sub frmSqlFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the first tab's text box is emptied on load; the other five keep whatever text they
        ' start with.
        TextBox1.Text = ""
    End Sub

    Private Sub frmSqlFind_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any error during cleanup, such as Dispose on a field that is already Nothing, is cleared
        ' so closing is not interrupted.
        On Error GoTo DefaultErr

        If m_Rst IsNot Nothing Then
            ' Clear removes the rows from every table, which also empties any grid still bound to
            ' one of them before the set is released.
            m_Rst.Clear()
        End If
        m_Rst.Dispose()
        m_Rst = Nothing

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub frmSqlFind_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo DefaultErr
        ' Stretches the tab control to the client area, leaving a 7-pixel margin on the right and
        ' bottom, e.g. client width 800 with Left 5 gives 800 - 5 - 7 = 788.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left - 7
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top - 7

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo DefaultErr
        ' Inside each panel the text box and group box keep a 5-pixel right margin, and the group
        ' box also takes the remaining height below its Top.
        TextBox1.Width = TabControlPanel1.ClientSize.Width - TextBox1.Left - 5

        GroupBox1.Width = TabControlPanel1.ClientSize.Width - GroupBox1.Left - 5
        GroupBox1.Height = TabControlPanel1.ClientSize.Height - GroupBox1.Top - 5

        ' The grid is sized from the group box just set above, so the group box must be resized
        ' first; e.g. group box width 600 and grid Left 6 give 600 - 6 - 2 = 592.
        DataGridView1.Width = GroupBox1.Width - DataGridView1.Left - 2
        DataGridView1.Height = GroupBox1.Height - DataGridView1.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo DefaultErr
        ' Same sizing rules as the first panel, applied to the second tab's text box, group box
        ' and grid.
        TextBox2.Width = TabControlPanel2.ClientSize.Width - TextBox2.Left - 5

        GroupBox2.Width = TabControlPanel2.ClientSize.Width - GroupBox2.Left - 5
        GroupBox2.Height = TabControlPanel2.ClientSize.Height - GroupBox2.Top - 5

        DataGridView2.Width = GroupBox2.Width - DataGridView2.Left - 2
        DataGridView2.Height = GroupBox2.Height - DataGridView2.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo DefaultErr
        ' Same sizing rules as the first panel, for the third tab.
        TextBox3.Width = TabControlPanel3.ClientSize.Width - TextBox3.Left - 5

        GroupBox3.Width = TabControlPanel3.ClientSize.Width - GroupBox3.Left - 5
        GroupBox3.Height = TabControlPanel3.ClientSize.Height - GroupBox3.Top - 5

        DataGridView3.Width = GroupBox3.Width - DataGridView3.Left - 2
        DataGridView3.Height = GroupBox3.Height - DataGridView3.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo DefaultErr
        ' Same sizing rules as the first panel, for the fourth tab.
        TextBox4.Width = TabControlPanel4.ClientSize.Width - TextBox4.Left - 5

        GroupBox4.Width = TabControlPanel4.ClientSize.Width - GroupBox4.Left - 5
        GroupBox4.Height = TabControlPanel4.ClientSize.Height - GroupBox4.Top - 5

        DataGridView4.Width = GroupBox4.Width - DataGridView4.Left - 2
        DataGridView4.Height = GroupBox4.Height - DataGridView4.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel5.Resize
        On Error GoTo DefaultErr
        ' Same sizing rules as the first panel, for the fifth tab.
        TextBox5.Width = TabControlPanel5.ClientSize.Width - TextBox5.Left - 5

        GroupBox5.Width = TabControlPanel5.ClientSize.Width - GroupBox5.Left - 5
        GroupBox5.Height = TabControlPanel5.ClientSize.Height - GroupBox5.Top - 5

        DataGridView5.Width = GroupBox5.Width - DataGridView5.Left - 2
        DataGridView5.Height = GroupBox5.Height - DataGridView5.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel6_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel6.Resize
        On Error GoTo DefaultErr
        ' Same sizing rules as the first panel, for the sixth tab.
        TextBox6.Width = TabControlPanel6.ClientSize.Width - TextBox6.Left - 5

        GroupBox6.Width = TabControlPanel6.ClientSize.Width - GroupBox6.Left - 5
        GroupBox6.Height = TabControlPanel6.ClientSize.Height - GroupBox6.Top - 5

        DataGridView6.Width = GroupBox6.Width - DataGridView6.Left - 2
        DataGridView6.Height = GroupBox6.Height - DataGridView6.Top - 2

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        ' Closing raises FormClosing, which clears and releases m_Rst.
        Me.Close()
    End Sub

    Private Sub Button1A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        ' Leading and trailing spaces are trimmed before the length check, so "  abc  " becomes
        ' "abc" (3 characters) and the click does nothing without any message.
        sSql = Trim(TextBox1.Text)
        If sSql.Length < 5 Then Exit Sub
        ' The Boolean from RunCommSql only picks the success or failure message box; no rows are
        ' read or displayed by this button.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
' Errors raised while executing are cleared without a message, unlike the query buttons, which
' show Err.Description.
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button1B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox1.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Clearing before the new query empties the table that an earlier grid, possibly on
        ' another tab, is still bound to.
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        ' The new set replaces the field; if GetDateSet returns Nothing, the Else branch unbinds
        ' the grid.
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            ' Only the first result table is shown. When a statement returns several tables, the
            ' others stay in m_Rst and are not displayed. If the set holds no table, Tables(0)
            ' raises, the handler shows the error, and the grid keeps its earlier binding.
            DataGridView1.DataSource = m_Rst.Tables(0)
        Else
            DataGridView1.DataSource = Nothing
        End If
        Return
DefaultErr:
        ' Shows the error text, for example when Tables(0) fails, and then resets the error state.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button2A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox2.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Executes the second tab's text through RunCommSql; the Boolean result chooses the
        ' message.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button2B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox2.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Empties the shared set first, so whichever grid last showed m_Rst loses its rows even if
        ' the new query fails.
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            ' Only the first table of the result is bound to the second tab's grid.
            DataGridView2.DataSource = m_Rst.Tables(0)
        Else
            DataGridView2.DataSource = Nothing
        End If
        Return
DefaultErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button3A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox3.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Statements shorter than five trimmed characters never reach RunCommSql.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button3B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox3.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Same shared-set clearing as the other query buttons; a grid on another tab bound to
        ' m_Rst is emptied here.
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            ' A Nothing result unbinds the third tab's grid instead of leaving stale rows.
            DataGridView3.DataSource = m_Rst.Tables(0)
        Else
            DataGridView3.DataSource = Nothing
        End If
        Return
DefaultErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button4A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox4.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Errors in this path are absorbed silently by DefaultErr.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button4B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox4.Text)
        If sSql.Length < 5 Then Exit Sub
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        ' GetDateSet is called with the same flags as every other tab, so only the source text box
        ' and target grid differ.
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            DataGridView4.DataSource = m_Rst.Tables(0)
        Else
            DataGridView4.DataSource = Nothing
        End If
        Return
DefaultErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button5A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox5.Text)
        If sSql.Length < 5 Then Exit Sub
        ' Success or failure is reported only through a message box; the grid on this tab is
        ' unchanged.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button5B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox5.Text)
        If sSql.Length < 5 Then Exit Sub
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        ' Replaces the shared set; the fifth tab's grid then shows its first table.
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            DataGridView5.DataSource = m_Rst.Tables(0)
        Else
            DataGridView5.DataSource = Nothing
        End If
        Return
DefaultErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button6A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6A.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox6.Text)
        If sSql.Length < 5 Then Exit Sub
        ' The trimmed text of the sixth tab is executed as a command when it is at least five
        ' characters long.
        If RunCommSql(sSql, True, False, False) Then
            MsgBox("命令成功执行！", MsgBoxStyle.Information, "提示")
        Else
            MsgBox("命令执行失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return
DefaultErr:
        Err.Clear()
    End Sub

    Private Sub Button6B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6B.Click
        On Error GoTo DefaultErr
        Dim sSql As String
        sSql = Trim(TextBox6.Text)
        If sSql.Length < 5 Then Exit Sub
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        ' Last of the six identical query paths; any change to how results are bound must be
        ' repeated in all six handlers.
        m_Rst = GetDateSet(sSql, True, False)
        If m_Rst IsNot Nothing Then
            DataGridView6.DataSource = m_Rst.Tables(0)
        Else
            DataGridView6.DataSource = Nothing
        End If
        Return
DefaultErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub
End Class
