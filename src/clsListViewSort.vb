''' <summary>
''' Orders ListView items by the text of one sub-item column, chosen at construction. It compares
''' the text as integers when both values parse, otherwise as strings, and bAscending reverses the
''' sign of the result.
''' </summary>
Public Class clsListViewSort
    Implements IComparer
    Private columnNum As Integer = 0
    ''' <summary>
    ''' Public so the sort direction can be changed after construction.
    ''' </summary>
    Public bAscending As Boolean = True

    Sub New(ByVal column_to_sort As Integer)
        columnNum = column_to_sort
    End Sub


    ''' <summary>
    ''' Compares without subtracting, so extreme values cannot overflow.
    ''' </summary>
    Private Function CompareInt(ByVal x As Integer, ByVal y As Integer) As Integer
        If (x > y) Then
            Return 1
        ElseIf (x < y) Then
            Return -1
        Else
            Return 0
        End If
    End Function

    Public Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements IComparer.Compare
        Dim llx As ListViewItem
        Dim lly As ListViewItem
        Dim lx As String
        Dim ly As String
        Dim ix As Integer
        Dim iy As Integer

        llx = CType(a, ListViewItem)
        lly = CType(b, ListViewItem)
        ' columnNum must be a valid sub-item index for both items.
        lx = llx.SubItems(columnNum).Text
        ly = lly.SubItems(columnNum).Text
        If bAscending = True Then
            ' Numeric comparison puts "9" before "10"; string comparison would not. If only one
            ' value parses, both are compared as strings.
            If (Integer.TryParse(lx, ix) = True AndAlso Integer.TryParse(ly, iy) = True) Then
                Return CompareInt(ix, iy)
            Else
                Return String.Compare(lx, ly)
            End If
        Else
            If (Integer.TryParse(lx, ix) = True AndAlso Integer.TryParse(ly, iy) = True) Then
                Return -1 * CompareInt(ix, iy)
            Else
                Return -1 * String.Compare(lx, ly)
            End If
        End If
    End Function
End Class
