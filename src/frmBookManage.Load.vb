' The load of frmBookManage, which no file of the first commit defines although its filter lists
' (InitBasic) and first list are called for: the lists are filled, then the current tab is loaded
' as the refresh button loads it.
Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmBookManage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnIsFristRef = True
        InitBasic()
        ' The arrivals, cancelled and checked-in tabs list today's until their ranges are changed.
        DateTimeB1.Value = Today
        DateTimeB2.Value = Today.AddDays(1).AddSeconds(-1)
        DateTimeD1.Value = Today
        DateTimeD2.Value = DateTimeB2.Value
        DateTimeE1.Value = Today
        DateTimeE2.Value = DateTimeB2.Value
        m_blnIsFristRef = False
        ButtonX1_Click(ButtonX1, EventArgs.Empty)
    End Sub
End Class
