' Fills a department combo box from the DepartName column of the first table in the form's Depmds
' dataset, and maps a chosen name back to that row's ListNo code. Both methods read the same
' table, so Depmds must be filled before either is called. The "<所有部门>" entry added by the loader
' is recognised by the lookup, which returns "0" for it.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports System.Management
Partial Public Class frmGPDepartReport

    Inherits DevComponents.DotNetBar.OfficeForm
#Region "LoadCombox"

    ''' <summary>
    ''' Returns True only when department rows were added. The list is cleared and the
    ''' "&lt;所有部门&gt;" entry is added before the dataset checks, so a False result can still leave
    ''' that entry in the box.
    ''' </summary>
    Private Function LoadDepartCombox(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, Optional ByVal p_blnNoAll As Boolean = False) As Boolean
        On Error GoTo Err_Handle
        '功能:加载单位到组合框
        Dim r As Boolean = False

        p_Combox.Items.Clear()
        If Not p_blnNoAll Then
            p_Combox.Items.Add("<所有部门>")
        End If

        If Depmds Is Nothing Then Return r
        If Depmds.Tables.Count <= 0 Then Return r
        Dim iCount As Integer = Depmds.Tables(0).Rows.Count
        If iCount <= 0 Then Return r
        Dim index As Integer
        Dim strDepartName As String
        For index = 0 To iCount - 1
            If Not IsDBNull(Depmds.Tables(0).Rows(index)("DepartName")) Then
                strDepartName = CStr(Depmds.Tables(0).Rows(index)("DepartName"))
            Else
                ' A null name still adds an empty item, so item positions follow table rows,
                ' shifted by one when the "<所有部门>" entry is present.
                strDepartName = ""
            End If
            p_Combox.Items.Add(strDepartName)
        Next
        If p_blnNoAll Then
            p_Combox.SelectedIndex = 0
        Else
            p_Combox.Text = "<所有部门>"
        End If
        Return True
' Any runtime error ends here with False; items added before the error stay in the box.
Err_Handle:
        Err.Clear()
        Return r
    End Function


    Private Function GetDepartListNo(ByVal p_strDepartName As String) As String
        On Error GoTo Err_Handle
        '//功能:根据科室名称得到科室代码
        GetDepartListNo = "0"
        ' The result stays "0" for this entry, for missing data, for no match, or after an error.
        If p_strDepartName = "<所有部门>" Then Exit Function
        If Depmds Is Nothing Then Exit Function
        If Depmds.Tables.Count <= 0 Then Exit Function
        Dim iCount As Integer
        iCount = Depmds.Tables(0).Rows.Count
        If iCount <= 0 Then Exit Function

        Dim index As Integer
        Dim strTemp As String
        Dim strDepartName As String
        For index = 0 To iCount - 1
            If Not IsDBNull(Depmds.Tables(0).Rows(index)("DepartName")) Then
                strDepartName = CStr(Depmds.Tables(0).Rows(index)("DepartName"))
            Else
                strDepartName = ""
            End If
            If strDepartName = p_strDepartName Then
                ' With duplicate names, the first matching row whose ListNo is not null wins. A
                ' null ListNo sends the search on to later rows.
                If Not IsDBNull(Depmds.Tables(0).Rows(index)("ListNo")) Then
                    strTemp = CStr(Depmds.Tables(0).Rows(index)("ListNo"))
                    GetDepartListNo = Trim(strTemp)
                    Exit Function
                End If
            End If
        Next
        Exit Function
Err_Handle:
        Err.Clear()
        Exit Function
    End Function

#End Region


End Class
