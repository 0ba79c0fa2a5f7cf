Option Strict Off
Option Explicit On
' Lob_ini.clsFileIni: the small INI-file helper that mdlIniFile uses for TReportCFHT.ini (the
' report list settings). Its library is not in the tree, so it is written here from what
' mdlIniFile calls: New(path), ReadValue(section, key, default) and WriteValue(section, key, value).
' The file is plain "[Section]" and "Key=Value" lines; lines starting with ";" are comments.

Namespace Global.Lob_ini

    Public Class clsFileIni
        ''' <summary>
        ''' Path to the INI file. Nothing else is kept, so every ReadValue and WriteValue goes back
        ''' to disk and sees any change made to the file between calls.
        ''' </summary>
        Private m_strFileName As String

        Public Sub New(ByVal p_strFileName As String)
            m_strFileName = p_strFileName
        End Sub

        '读取 [p_strSection] 中 p_strKey 的值, 没有则返回 p_strDefault
        Public Function ReadValue(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strDefault As String) As String
            ' A missing file yields an empty array here, so the loop is skipped and the default
            ' comes back.
            Dim l_strLines() As String = ReadLines()
            Dim l_blnInSection As Boolean = False
            Dim l_strLine As String
            Dim l_intPos As Integer

            For Each l_strLine In l_strLines
                l_strLine = l_strLine.Trim()
                If l_strLine.StartsWith("[") And l_strLine.EndsWith("]") Then
                    ' The header match ignores case and the spaces inside the brackets, so "[ List
                    ' ]" matches "list". Any other header switches the flag off again.
                    l_blnInSection = (String.Compare(l_strLine.Substring(1, l_strLine.Length - 2).Trim(), p_strSection, True) = 0)
                ElseIf l_blnInSection And Not l_strLine.StartsWith(";") Then
                    l_intPos = l_strLine.IndexOf("="c)
                    ' A position above zero needs at least one character of key before "=". The
                    ' value is everything after the first "=", so "Cols=a=b" reads as "a=b".
                    If l_intPos > 0 Then
                        If String.Compare(l_strLine.Substring(0, l_intPos).Trim(), p_strKey, True) = 0 Then
                            ' The first match in file order wins. A repeated header turns the flag
                            ' back on, so a key can also be found in a later copy of the same
                            ' section.
                            Return l_strLine.Substring(l_intPos + 1).Trim()
                        End If
                    End If
                End If
            Next
            ' An empty value such as "Key=" returns "" rather than this default.
            Return p_strDefault
        End Function

        '写入 [p_strSection] 中 p_strKey 的值, 节或键不存在则添加
        Public Sub WriteValue(ByVal p_strSection As String, ByVal p_strKey As String, ByVal p_strValue As String)
            Dim l_lstLines As New List(Of String)(ReadLines())
            Dim l_intSection As Integer = -1
            ' With no later header, the matched section runs to the end of the file.
            Dim l_intEnd As Integer = l_lstLines.Count
            Dim l_intI As Integer
            Dim l_strLine As String
            Dim l_intPos As Integer

            For l_intI = 0 To l_lstLines.Count - 1
                l_strLine = l_lstLines(l_intI).Trim()
                If l_strLine.StartsWith("[") And l_strLine.EndsWith("]") Then
                    ' The scan stops at the first header after the match, so only the first copy
                    ' of a repeated section is ever edited here.
                    If l_intSection >= 0 Then
                        l_intEnd = l_intI
                        Exit For
                    End If
                    If String.Compare(l_strLine.Substring(1, l_strLine.Length - 2).Trim(), p_strSection, True) = 0 Then
                        l_intSection = l_intI
                    End If
                End If
            Next

            If l_intSection < 0 Then
                ' A new section is appended with its key at the very end of the file, with no
                ' blank line before it.
                l_lstLines.Add("[" & p_strSection & "]")
                l_lstLines.Add(p_strKey & "=" & p_strValue)
            Else
                For l_intI = l_intSection + 1 To l_intEnd - 1
                    l_strLine = l_lstLines(l_intI).Trim()
                    l_intPos = l_strLine.IndexOf("="c)
                    If l_intPos > 0 And Not l_strLine.StartsWith(";") Then
                        If String.Compare(l_strLine.Substring(0, l_intPos).Trim(), p_strKey, True) = 0 Then
                            ' The line is rebuilt from the caller's key, so the old spelling, case
                            ' and spacing are replaced. Only the first matching line changes.
                            l_lstLines(l_intI) = p_strKey & "=" & p_strValue
                            SaveLines(l_lstLines)
                            Exit Sub
                        End If
                    End If
                Next
                '插在该节最后一个非空行之后
                l_intI = l_intEnd
                ' Steps back over trailing blank lines so the new key joins the section's last
                ' entry. With the header at 0, then "A=1", "", "", and "[Next]" at 4, the insert
                ' lands at 2.
                Do While l_intI > l_intSection + 1 AndAlso l_lstLines(l_intI - 1).Trim().Length = 0
                    l_intI = l_intI - 1
                Loop
                l_lstLines.Insert(l_intI, p_strKey & "=" & p_strValue)
            End If
            SaveLines(l_lstLines)
        End Sub

        Private Function ReadLines() As String()
            If Not System.IO.File.Exists(m_strFileName) Then Return New String() {}
            ' Reading here and writing in SaveLines both use Encoding.Default, so non-ASCII text
            ' written by this class reads back unchanged on the same machine.
            Return System.IO.File.ReadAllLines(m_strFileName, System.Text.Encoding.Default)
        End Function

        Private Sub SaveLines(ByVal p_lstLines As List(Of String))
            System.IO.File.WriteAllLines(m_strFileName, p_lstLines.ToArray(), System.Text.Encoding.Default)
        End Sub
    End Class

End Namespace
