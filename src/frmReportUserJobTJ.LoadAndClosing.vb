' Moves report settings between the shared main_ParamList and the form's three checkboxes. Load
' restores the settings, sets a date range from server time and runs the chart, item and list
' setup. FormClosing writes the checkbox states back.
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmReportUserJobTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmReportUserJobTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An error while saving is cleared and the form still closes.
        On Error GoTo L0
        main_ParamList.m_blnSalerReportIsReckonTJ = Me.CheckBoxX1.Checked
        If Me.CheckBoxX2.Checked = True Then
            ' Index 12 pairs with CheckBoxX2 and index 13 with CheckBoxX3, and Load reads the same
            ' indexes.
            main_ParamList.m_blnReportCheckFlag(12) = True
        Else
            main_ParamList.m_blnReportCheckFlag(12) = False
        End If
        If Me.CheckBoxX3.Checked = True Then
            main_ParamList.m_blnReportCheckFlag(13) = True
        Else
            main_ParamList.m_blnReportCheckFlag(13) = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmReportUserJobTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' An error at any step jumps to L0, is shown, and loading resumes at the next step, so the
        ' tab tags and m_blnIsFristRefresh are still set.
        On Error GoTo L0

        m_datServerTime = GetServerDate()
        ' The start is the server's date joined with the night check time, so a check time of
        ' 03:00:00 gives a start of 03:00 on the server's day.
        Dim temp As Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        Me.DateTime1.Value = temp
        ' 23.9999 hours is about 23h59m59.6s, so the range ends just under one day after the
        ' start.
        Me.DateTime2.Value = temp.AddHours(23.9999)

        Me.CheckBoxX1.Checked = main_ParamList.m_blnSalerReportIsReckonTJ

        If main_ParamList.m_blnReportCheckFlag(12) = True Then
            Me.CheckBoxX2.Checked = True
        Else
            Me.CheckBoxX2.Checked = False
        End If

        If main_ParamList.m_blnReportCheckFlag(13) = True Then
            Me.CheckBoxX3.Checked = True
        Else
            Me.CheckBoxX3.Checked = False
        End If

        Call InitChartType()
        Call InitChartItemType()

        Call InitBasicItem()

        Call RefreshItemList()

        Me.TabControl1.Tabs(0).Tag = "1" '指示是否刷新
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""

        Me.ReSetListViewOrder()
        ' This flag is cleared last, after every setup call above has run.
        m_blnIsFristRefresh = False
        Exit Sub
L0:
        MsgBox(Err.Description)
        Resume Next
    End Sub

End Class
