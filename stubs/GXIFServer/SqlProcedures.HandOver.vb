' Stand-in for the HotelGXIF database's hand-in (交款, TR_PayUp_List) and hand-over (交班,
' TR_PayOther_List) procedures: TR_SavePayUpList, TR_SavePayOtherList, TR_DeletePayUpList,
' TR_DeletePayOtherList. Saving records the amounts the form computed and marks the takings not
' yet handed in/over up to the end time (PayUpListNo / PayOtherListNo of TR_Consume_List,
' TR_Custom_Dubt_List, VIP_Consume_List, which the hand-in reports read, and of TR_Order_Inform for
' the orders settled by then, whose count the hand-in shows) with the new record's number;
' deleting the record gives those takings back.
Imports System.Collections.Generic

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Shared ReadOnly s_payKinds() As String = {"Cash", "Credit", "VIP", "Hang", "Ticket", "WX", "ALI", "SM", "Other"}

        Private Shared Function KindParams(ByVal p_prefix As String) As String
            Dim l As New List(Of String)
            For Each k As String In s_payKinds
                l.Add(p_prefix & k)
            Next
            Return String.Join(",", l)
        End Function

        Private Sub RegisterHandOver()
            Proc("TR_SavePayUpList", "ChainNo,TradeMan,TypeID,UserFlag,StartTime,EndTime," & KindParams("PayUp_") & "," & KindParams("Last_") & "," & KindParams("In_") & ",FreqName,Remarks", AddressOf SavePayUpList)
            Proc("TR_SavePayOtherList", "ChainNo,TradeMan,UserFlag,StartTime,EndTime," & KindParams("PayUp_") & "," & KindParams("PayLast_") & ",FreqName,Remarks", AddressOf SavePayOtherList)
            Proc("TR_DeletePayUpList", "ListNo", Sub(c) DeleteHandOver(c, "TR_PayUp_List", "PayUpListNo"))
            Proc("TR_DeletePayOtherList", "ListNo", Sub(c) DeleteHandOver(c, "TR_PayOther_List", "PayOtherListNo"))
        End Sub

        Private Shared Sub InsertAmounts(ByVal c As ProcCall, ByVal p_table As String, ByVal p_groups() As String, ByVal p_extra As String, ByVal p_extraValues As String)
            Dim cols As New List(Of String)
            Dim vals As New List(Of String)
            For Each g As String In p_groups
                Dim sum As Double = 0
                For Each k As String In s_payKinds
                    cols.Add(g & k)
                    vals.Add("@" & g & k)
                    If c.Arg(g & k) Is DBNull.Value Then c.SetArg(g & k, 0)
                    sum += c.Num(g & k)
                Next
                If g = "PayUp_" OrElse g = "PayLast_" Then
                    cols.Add(g & "Sum")
                    c.SetArg(g & "Sum", sum)
                    vals.Add("@" & g & "Sum")
                End If
            Next
            c.Run("INSERT INTO " & p_table & "(Chain_No,TradeTime,TradeMan,StartTime,EndTime,CheckFlag,Remarks," & String.Join(",", cols) & p_extra & ")" &
                  " VALUES(@ChainNo," & c_strNow & ",@TradeMan,@StartTime,@EndTime,0,@Remarks," & String.Join(",", vals) & p_extraValues & ")")
            c.SetArg("NewListNo", c.Scalar("SELECT last_insert_rowid()"))
        End Sub

        ' the takings of the chain not yet in a record, up to the end time (of this user when
        ' @UserFlag is 1), get the new record's number; the hand-in types 2 and 3 (frmReportPayUpC)
        ' count only the orders settled (Order_State 3) by the end time, and so tag only theirs
        Private Shared Sub MarkTakings(ByVal c As ProcCall, ByVal p_column As String)
            Dim mine As Boolean = c.Num("UserFlag") = 1
            Dim settled As Boolean = p_column = "PayUpListNo" AndAlso (c.Num("TypeID") = 2 OrElse c.Num("TypeID") = 3)
            c.Run("UPDATE TR_Consume_List SET " & p_column & "=@NewListNo WHERE ifnull(" & p_column & ",0)=0" & If(settled, "", " AND TradeTime<=@EndTime") &
                  " AND Order_No IN (SELECT Order_No FROM TR_Order_Inform WHERE Chain_No=@ChainNo" & If(settled, " AND Order_State=3 AND ReckonTime<=@EndTime", "") & ")" & If(mine, " AND TradeUser=@TradeMan", ""))
            c.Run("UPDATE TR_Order_Inform SET " & p_column & "=@NewListNo WHERE ifnull(" & p_column & ",0)=0 AND Order_State=3 AND ReckonTime<=@EndTime AND Chain_No=@ChainNo")
            c.Run("UPDATE TR_Custom_Dubt_List SET " & p_column & "=@NewListNo WHERE ifnull(" & p_column & ",0)=0 AND TradeTime<=@EndTime AND Chain_No=@ChainNo" & If(mine, " AND TradeMan=@TradeMan", ""))
            c.Run("UPDATE VIP_Consume_List SET " & p_column & "=@NewListNo WHERE ifnull(" & p_column & ",0)=0 AND Trade_Date<=@EndTime AND Chain_No=@ChainNo" & If(mine, " AND User_Name=@TradeMan", ""))
        End Sub

        Private Shared Sub SavePayUpList(ByVal c As ProcCall)
            InsertAmounts(c, "TR_PayUp_List", {"PayUp_", "Last_", "In_"}, ",FreqName", ",@FreqName")
            MarkTakings(c, "PayUpListNo")
        End Sub

        Private Shared Sub SavePayOtherList(ByVal c As ProcCall)
            ' TR_PayOther_List keeps no shift name
            InsertAmounts(c, "TR_PayOther_List", {"PayUp_", "PayLast_"}, "", "")
            MarkTakings(c, "PayOtherListNo")
        End Sub

        Private Shared Sub DeleteHandOver(ByVal c As ProcCall, ByVal p_table As String, ByVal p_column As String)
            If c.Run("DELETE FROM " & p_table & " WHERE ListNo=@ListNo") = 0 Then Throw New InvalidOperationException("record " & c.Str("ListNo") & " not found")
            For Each t As String In {"TR_Consume_List", "TR_Order_Inform", "TR_Custom_Dubt_List", "VIP_Consume_List"}
                c.Run("UPDATE " & t & " SET " & p_column & "=0 WHERE " & p_column & "=@ListNo")
            Next
        End Sub

    End Class

End Namespace
