' Stand-in for SQL Server's datetime comparison: SQLite keeps dates as text, and '2026-12-14' (a
' day the procedures store) sorts before '2026-12-14 00:00:00' (a bound the program's SQL sends),
' where SQL Server holds them equal. The collation SQLDATE, which the stand-in declares on the
' datetime columns when it creates the tables (SqlRewriter.RewriteCreateTable), compares two values
' as dates when both read as yyyy-MM-dd[ HH:mm[:ss[.fff]]], else as text, as BINARY does.
Imports Mono.Data.Sqlite

Namespace GXIFServer

    <SqliteFunction(Name:="SQLDATE", FuncType:=FunctionType.Collation)>
    Friend Class SqlDateCollation
        Inherits SqliteFunction

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Dim a As String = AsDateTime(param1)
            Dim b As String = If(a Is Nothing, Nothing, AsDateTime(param2))
            If b Is Nothing Then Return String.CompareOrdinal(param1, param2)
            Return String.CompareOrdinal(a, b)
        End Function

        Private Shared Function Digits(ByVal p_text As String, ByVal p_from As Integer, ByVal p_count As Integer) As Boolean
            For i As Integer = p_from To p_from + p_count - 1
                If p_text(i) < "0"c OrElse p_text(i) > "9"c Then Return False
            Next
            Return True
        End Function

        ' the value as yyyy-MM-dd HH:mm:ss[.f...] (no trailing zero in the fraction), Nothing when it is no date
        Private Shared Function AsDateTime(ByVal p_text As String) As String
            If p_text Is Nothing OrElse p_text.Length < 10 Then Return Nothing
            If Not (Digits(p_text, 0, 4) AndAlso p_text(4) = "-"c AndAlso Digits(p_text, 5, 2) AndAlso p_text(7) = "-"c AndAlso Digits(p_text, 8, 2)) Then Return Nothing
            If p_text.Length = 10 Then Return p_text & " 00:00:00"
            If p_text.Length < 16 OrElse (p_text(10) <> " "c AndAlso p_text(10) <> "T"c) OrElse Not (Digits(p_text, 11, 2) AndAlso p_text(13) = ":"c AndAlso Digits(p_text, 14, 2)) Then Return Nothing
            If p_text.Length = 16 Then Return p_text.Substring(0, 10) & " " & p_text.Substring(11) & ":00"
            If p_text.Length < 19 OrElse p_text(16) <> ":"c OrElse Not Digits(p_text, 17, 2) Then Return Nothing
            Dim s As String = p_text.Substring(0, 10) & " " & p_text.Substring(11, 8)
            If p_text.Length = 19 Then Return s
            If p_text(19) <> "."c OrElse p_text.Length = 20 OrElse Not Digits(p_text, 20, p_text.Length - 20) Then Return Nothing
            Dim f As String = p_text.Substring(20).TrimEnd("0"c)
            Return If(f = "", s, s & "." & f)
        End Function

    End Class

End Namespace
