''' <summary>
''' Shows a waiting dialog while a submitted check request for list m_strCListNo is reviewed. On
''' load, a background worker polls TR_CheckItem_List every 500 ms until a row with ItemState above
''' zero appears, and copies that state and CheckMan into fields. A UI timer watches m_intCheckState
''' and closes the form, setting m_blnUpdateFlag only for state 1. The cancel button stops polling
''' and marks a still-pending row as state 3.
''' </summary>
Public Class frmCheckItemSend

    Public m_strCListNo As String

    Public m_blnUpdateFlag As Boolean

    Public m_strSelUserName As String

    ''' <summary>
    ''' Zero means still pending; Timer1_Tick reacts to 1, 2 and 3.
    ''' </summary>
    Private m_intCheckState As Integer

    ''' <summary>
    ''' Set by closing or cancelling so the worker loop ends on its next check.
    ''' </summary>
    Private m_blnExitThreadFlag As Boolean

    Private m_mds As DataSet = New DataSet

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_

        ' Only state 1 sets m_blnUpdateFlag for the caller; states 2 and 3 show a message first,
        ' and other values leave the timer running.
        If m_intCheckState = 1 Then
            Timer1.Enabled = False
            m_blnUpdateFlag = True
            Me.Close()
        ElseIf m_intCheckState = 2 Then
            Timer1.Enabled = False
            MsgBox("本次提交的请求，审核未通过，未能执行操作！", MsgBoxStyle.Information, "审核结果")
            Me.Close()
        ElseIf m_intCheckState = 3 Then
            Timer1.Enabled = False
            MsgBox("已取消申请！", MsgBoxStyle.Information, "提示")
            Me.Close()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        On Error GoTo err_

        m_blnExitThreadFlag = False

        While (Not m_blnExitThreadFlag And m_intCheckState = 0)
            If Not m_mds Is Nothing Then
                m_mds.Clear()
            End If

            ' ListNo goes into the SQL unquoted, which relies on the numeric check in Load; only
            ' the first returned row is read.
            m_mds = GetDateSet("SELECT ItemState,CheckMan FROM TR_CheckItem_List WHERE ListNo=" & Trim(m_strCListNo) & " And ItemState>0", True, False)
            If Not m_mds Is Nothing Then
                If m_mds.Tables.Count > 0 Then
                    If m_mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(m_mds.Tables(0).Rows(0)("ItemState")) Then
                            m_intCheckState = m_mds.Tables(0).Rows(0)("ItemState")
                        End If
                        If Not IsDBNull(m_mds.Tables(0).Rows(0)("CheckMan")) Then
                            m_strSelUserName = m_mds.Tables(0).Rows(0)("CheckMan")
                        End If
                    End If
                End If
                m_mds.Clear()
            End If

            ' Sleeps only while still pending, so a found state ends the loop at once.
            If m_intCheckState = 0 Then
                System.Threading.Thread.Sleep(500)
            End If
        End While
        BackgroundWorker1.CancelAsync()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmCheckItemSend_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo err_
        Timer1.Enabled = False
        m_blnExitThreadFlag = True

        BackgroundWorker1.CancelAsync()

        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmCheckItemSend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_intCheckState = 0

        m_blnUpdateFlag = False

        ' Blank or non-numeric input becomes "0", e.g. "12a" gives "0".
        If (Trim(m_strCListNo) = "") Then m_strCListNo = "0"
        If Not IsNumeric(Trim(m_strCListNo)) Then m_strCListNo = "0"

        m_strSelUserName = ""

        StartThreadDoWork()

        Timer1.Enabled = True
    End Sub

    Private Sub StartThreadDoWork()
        On Error GoTo err_
        BackgroundWorker1.RunWorkerAsync()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        m_blnExitThreadFlag = True
        Timer1.Enabled = False
        BackgroundWorker1.CancelAsync()

        ' The ItemState=0 condition leaves a request that has already been decided unchanged;
        ' single quotes in the user name are doubled.
        sqlstr = "UPDATE TR_CheckItem_List Set ItemState=3,CheckTime=GetDate(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',CheckText='取消等待' Where ListNo=" & Trim(m_strCListNo) & " And ItemState=0"
        RunCommSql(sqlstr, True, False, False)

        Me.Close()
        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
