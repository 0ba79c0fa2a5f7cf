' Runs the configuration form's F1 and Escape shortcuts, its load-time setup, its save and close
' buttons and its tab caption. Loading enables or disables controls by user permission, builds the
' controls and grid, then clears m_blnUpdateFlag. Only a successful save sets the flag before
' closing.
Imports HT6LockLibary
Imports AppIdentityID.IdentityID
Imports TRoomView.clsPublic
Imports System.ServiceModel

Partial Public Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' ESC , F1
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmConfig_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' A shortcut works only while its button is enabled, so disabling a button also blocks its
        ' key.
        If e.KeyCode = Keys.F1 Then '保存
            If Me.ButtonX1.Enabled = True Then ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then '退出
            If Me.ButtonX2.Enabled = True Then ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

        m_intSelRowIndex = 99
        '初始化参数
        If GetUserLimits("men_bar464") = True Then
            Me.ButtonX6.Enabled = True
            Me.ButtonX10.Enabled = True
        Else
            Me.ButtonX6.Enabled = False
            Me.ButtonX10.Enabled = False
        End If

        If GetUserLimits("men_bar532") = True Then
            Me.ButtonX4.Enabled = True
            Me.SuperTabControlPanel5.Enabled = True
        Else
            Me.ButtonX4.Enabled = False
            Me.SuperTabControlPanel5.Enabled = False
        End If

        Call InitControl()

        Call InitGridView() '初始化房间类型信息表格

        ' The flag is cleared after setup, so only a later successful save marks it True.
        m_blnUpdateFlag = False
    End Sub

    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click

        ' Errors are cleared silently; a failure before the flag is set leaves the form open and
        ' unflagged.
        On Error GoTo ErrorHandle
        '编辑配置信息
        If SaveSysConfig(False) = True Then
            Call WriteUsedInform("修改系统参数信息.")
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub

ErrorHandle:
        Call Err.Clear()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(sender As System.Object,
                                                    e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) _
            Handles SuperTabControl1.SelectedTabChanged

        On Error GoTo ErrorHandle
        ' If no tab is selected, the error is swallowed and the label keeps its old text.
        Me.Label1.Text = Me.SuperTabControl1.SelectedTab.Text
        Me.Label1.Refresh()

        Exit Sub

ErrorHandle:
        Call Err.Clear()
    End Sub
End Class
