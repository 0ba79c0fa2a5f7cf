' Looks up an order's settlement amount by scanning the first table of the form's shared dataset
' m_Val for a row whose Order_No matches, returning that row's SumPayFor or 0.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports HotelRoomT6.Library
Imports DotNetBarcode.Barcode
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "定义变量"
#End Region

#Region "订单结帐金额"
    Private Function GetOrderDispotValue(ByVal p_strOrderNo As String) As Double
        On Error GoTo Err_Renamed

        Dim lngCount, i As Integer
        Dim lngValue As Double
        lngValue = 0
        ' With no dataset loaded the function exits before assigning, so the Double result stays
        ' 0.
        If m_Val Is Nothing Then Exit Function
        If m_Val.Tables.Count > 0 Then
            lngCount = m_Val.Tables(0).Rows.Count
            If lngCount > 0 Then
                Dim strOrderNo As String
                ' Only the argument is trimmed, so " A01 " matches a stored "A01" but not a stored
                ' "A01 ".
                p_strOrderNo = Trim(p_strOrderNo)
                For i = 0 To lngCount - 1
                    If Not IsDBNull(m_Val.Tables(0).Rows(i).Item("Order_No")) Then
                        strOrderNo = CStr(m_Val.Tables(0).Rows(i).Item("Order_No"))
                        If strOrderNo = p_strOrderNo Then
                            If Not IsDBNull(m_Val.Tables(0).Rows(i).Item("SumPayFor")) Then
                                lngValue = CDbl(m_Val.Tables(0).Rows(i).Item("SumPayFor"))
                            End If
                            ' Only the first matching row counts; a null SumPayFor there still
                            ' ends the search with 0.
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        GetOrderDispotValue = lngValue
        Exit Function
' Any runtime error lands here and returns 0, since the result is assigned only at the end.
Err_Renamed:
        Err.Clear()
    End Function
#End Region

End Class
