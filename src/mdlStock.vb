Imports System.Data.SqlClient

''' <summary>
''' Looks up stock bill data for the current chain: it gets the next bill number, checks whether
''' matching bills exist, splits "no|name" codes and computes an item's average cost. Each query is
''' built in the shared sqlstr, run through GetDateSet and read from the first row of the first
''' table, and the dataset is cleared afterwards. Every function traps errors with On Error and
''' returns an empty string, False or zero instead of raising.
''' </summary>
Module mdlStock
#Region "单证号"
    '说明:处理单证号函数
    '************************************************
    '功能:获取新的单证号

    Function GetNewStockBillNo(ByVal p_intBillType As Integer) As String '获取新的单证号
        On Error GoTo L0
        Dim strReturn As String = ""

        ' The database function dbo.TR_GetNewSTOrderNo builds the number from the chain number,
        ' the server's current time and the bill type.
        sqlstr = "Select dbo.TR_GetNewSTOrderNo('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GETDATE()," & Trim(p_intBillType.ToString) & ") AS NewBillNo"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A NULL result leaves an empty string, the same value an error returns.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("NewBillNo")) Then
                        strReturn = mds.Tables(0).Rows(0)("NewBillNo")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return strReturn
L0:
        Err.Clear()
        Return strReturn
    End Function

    '************************************************
    '功能:判断查询字符串登录是否有备选数据

    Function GetOrderNoTempHaveDB(ByVal p_strOrderNoTemp As String, ByVal p_intBillTypeID As Integer, ByVal p_blnKeyFlag As Boolean) As Boolean
        On Error GoTo L0
        Dim blnReturn As Boolean = False

        If Trim(p_strOrderNoTemp) = "" Then Return blnReturn
        ' Bill type 1 counts Trade_Type 0, 2 or NULL, and type 2 counts Trade_Type 1 or 3. Any
        ' other type returns False without a query.
        If p_intBillTypeID = 1 Then
            sqlstr = "Select Count(Bill_No)As BillCount From TR_Stock_Bill"
            sqlstr = sqlstr & " WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (Trade_Type=0 Or Trade_Type=2 Or Trade_Type Is Null)"
        ElseIf p_intBillTypeID = 2 Then
            sqlstr = "Select Count(Bill_No)As BillCount From TR_Stock_Bill"
            sqlstr = sqlstr & " WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (Trade_Type=1 Or Trade_Type=3)"
        Else
            Return blnReturn
        End If
        If Trim(p_strOrderNoTemp) <> "" Then
            ' The text must end Bill_No but may sit anywhere in OrderNo, so "123" matches Bill_No
            ' "A0123" and OrderNo "X123Y". Quotes are doubled to keep the text inside the literal.
            sqlstr = sqlstr & " And (Bill_No Like '%" & Replace(Trim(p_strOrderNoTemp), "'", "''") & "' Or OrderNo Like '%" & Replace(Trim(p_strOrderNoTemp), "'", "''") & "%')"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If CInt(mds.Tables(0).Rows(0)("BillCount")) > 0 Then
                        blnReturn = True
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return blnReturn
L0:
        Err.Clear()
        Return blnReturn
    End Function
#End Region

#Region "单位编码编码处理"
    '单位编码编码处理
    Function GetChainNoFromNoName(ByVal p_strNoName As String, ByRef p_strTypeName As String) As String
        On Error GoTo L0
        Dim strReturn As String = ""
        Dim intIndex As Integer

        p_strTypeName = ""
        Dim strTempNoName As String = Trim(p_strNoName)
        ' This splits at the first "|" in the untrimmed input, so "A01|Main" returns "A01" with
        ' type "Main". Input without "|" gives "" for both.
        intIndex = InStr(p_strNoName, "|")
        If intIndex > 0 Then
            strReturn = Mid(p_strNoName, 1, intIndex - 1)
            p_strTypeName = Mid(p_strNoName, intIndex + 1)
        End If
        Return strReturn
L0:
        Err.Clear()
        Return strReturn
    End Function
#End Region

#Region "取单品成本"
    ''' <summary>
    ''' This returns the item's average cost over checked bills (CheckFlag &gt; 0), optionally
    ''' limited to one StockName, and passes back the net quantity. Each line adds price × (in −
    ''' out).
    ''' </summary>
    Function GetItemAvgPrice(ByVal p_blnKeyFlg As Boolean, ByVal p_strItemNo As String, ByVal p_strStockName As String, ByRef p_fltSumCount As Double) As Double
        On Error GoTo L0
        Dim fltReturn As Double = 0.0
        Dim fltSumValue As Double = 0.0
        Dim fltSumCount As Double = 0.0

        p_fltSumCount = 0.0

        sqlstr = "Select Sum(a.Item_Price * (a.Item_CountIn - a.Item_CountOut))As SumValue,Sum(a.Item_CountIn - a.Item_CountOut)As SumCount"
        sqlstr = sqlstr & " From TR_Stock_Bill_Item a,TR_Stock_Bill b WHERE a.Bill_No=b.Bill_No And b.CheckFlag>0" & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If Trim(p_strStockName) <> "" Then
            sqlstr = sqlstr & " And b.StockName='" & Replace(p_strStockName, "'", "''") & "'"
        End If
        sqlstr = sqlstr & " And a.Item_No='" & Replace(Trim(p_strItemNo), "'", "''") & "'"
        sds = GetDateSet(sqlstr, True, False)
        If Not sds Is Nothing Then
            If sds.Tables.Count > 0 Then
                If sds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(sds.Tables(0).Rows(0)("SumValue")) Then
                        fltSumValue = CDbl(sds.Tables(0).Rows(0)("SumValue"))
                    End If
                    If Not IsDBNull(sds.Tables(0).Rows(0)("SumCount")) Then
                        fltSumCount = CDbl(sds.Tables(0).Rows(0)("SumCount"))
                    End If
                End If
            End If
            sds.Clear()
        End If
        p_fltSumCount = fltSumCount
        ' For example, 10 in at 3 and 4 out at 5 give value 10 and count 6, so the result is
        ' 1.66666667. A net count of zero returns 0.
        If fltSumCount <> 0.0 Then
            fltSumValue = Math.Round(fltSumValue / fltSumCount, 8)
        Else
            fltSumValue = 0.0
        End If
        Return fltSumValue
L0:
        Err.Clear()
        Return fltReturn
    End Function
#End Region

End Module
