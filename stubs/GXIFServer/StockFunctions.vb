' Stand-in for the HotelGXIF database's scalar function dbo.TR_GetNewSTOrderNo(chain, date, type)
' that the stock bills take their numbers from: a head by the bill type (0 goods-in RK, 1 goods-out
' CK, 5 transfer DB, any other ST), the chain, the date as yyyyMMdd and the next four-digit number
' of that day among the bills already stored (TR_Stock_Bill, or TR_MoveTo_Bill for transfers).
Imports Mono.Data.Sqlite

Namespace GXIFServer

    <SqliteFunction(Name:="TR_GetNewSTOrderNo", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class TR_GetNewSTOrderNo
        Inherits SqliteFunction

        ''' <summary>The open database; set by SqlRunner before any statement runs.</summary>
        Friend Shared Connection As SqliteConnection

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim strChain As String = Convert.ToString(args(0)).Trim()
            Dim datDay As Date = Date.Now
            Date.TryParse(Convert.ToString(args(1)), datDay)
            Dim intType As Integer = 0
            Integer.TryParse(Convert.ToString(args(2)), intType)
            Dim strHead As String
            Select Case intType
                Case 0 : strHead = "RK"
                Case 1 : strHead = "CK"
                Case 5 : strHead = "DB"
                Case Else : strHead = "ST"
            End Select
            strHead = strHead & strChain & datDay.ToString("yyyyMMdd")
            Dim strTable As String = If(intType = 5, "TR_MoveTo_Bill", "TR_Stock_Bill")
            Dim intNext As Integer = 1
            Using cmd As New SqliteCommand("SELECT MAX(Bill_No) FROM " & strTable & " WHERE Bill_No LIKE @head || '____'", Connection)
                cmd.Parameters.Add(New SqliteParameter("@head", strHead))
                Dim objMax As Object = cmd.ExecuteScalar()
                If objMax IsNot Nothing AndAlso Not IsDBNull(objMax) Then
                    Dim intLast As Integer
                    If Integer.TryParse(Convert.ToString(objMax).Substring(strHead.Length), intLast) Then intNext = intLast + 1
                End If
            End Using
            Return strHead & intNext.ToString("0000")
        End Function
    End Class

End Namespace
