' Stand-in for the DotNetBar control library's tree parts (DevComponents.AdvTree Node, Cell, ColumnHeader), used by ComboTree.
Imports System.Collections.ObjectModel

Namespace DevComponents.AdvTree

    Public Class Cell
        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
        Public Property Text As String = ""
    End Class

    ' A node's first cell holds its text.
    Public Class Node
        Public ReadOnly Property Cells As New List(Of Cell)
        Public Sub New()
            Cells.Add(New Cell)
        End Sub
        Public Sub New(ByVal text As String)
            Cells.Add(New Cell(text))
        End Sub
        Public Property Text As String
            Get
                Return Cells(0).Text
            End Get
            Set(ByVal value As String)
                Cells(0).Text = value
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ' The nodes of a ComboTree, kept in its list.
    Public Class NodeCollection
        ''' <summary>
        ''' Nodes are kept as items of a ComboBox list, so the collection is flat, whereas the real
        ''' AdvTree keeps nested child nodes.
        ''' </summary>
        Private ReadOnly m_Items As ComboBox.ObjectCollection
        Friend Sub New(ByVal items As ComboBox.ObjectCollection)
            m_Items = items
        End Sub
        Public Function Add(ByVal node As Node) As Integer
            Return m_Items.Add(node)
        End Function
        Public Sub Clear()
            m_Items.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Node
            Get
                Return DirectCast(m_Items(index), Node)
            End Get
        End Property
    End Class

    Public Class ColumnWidth
        Public Property Absolute As Integer
    End Class

    Public Class ColumnHeader
        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
        Public Property ImageAlignment As eColumnImageAlignment
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Width As New ColumnWidth
    End Class

End Namespace
