' Stand-in for the Crystal Reports runtime's CrystalDecisions.Shared namespace: the parameter
' values, the paper size option and the marker types that the program's report classes name.
Imports System.Collections.Generic

Namespace CrystalDecisions.Shared

    ''' <summary>One value given to a report parameter.</summary>
    Public Class ParameterDiscreteValue
        Private m_objValue As Object

        Public Sub New()
        End Sub

        Public Property Value() As Object
            Get
                Return m_objValue
            End Get
            Set(ByVal value As Object)
                m_objValue = value
            End Set
        End Property
    End Class

    ''' <summary>The values handed to a parameter through ApplyCurrentValues.</summary>
    Public Class ParameterValues
        Private ReadOnly m_lstValues As New List(Of ParameterDiscreteValue)

        Public Sub New()
        End Sub

        Public Sub Add(ByVal value As ParameterDiscreteValue)
            m_lstValues.Add(value)
        End Sub

        Public Sub Clear()
            m_lstValues.Clear()
        End Sub

        Friend ReadOnly Property Items() As List(Of ParameterDiscreteValue)
            Get
                Return m_lstValues
            End Get
        End Property
    End Class

    ''' <summary>The paper size the report is printed on; the program only asks for the printer's default.</summary>
    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    ''' <summary>A report parameter as the generated report classes return it.</summary>
    Public Interface IParameterField
    End Interface

    ''' <summary>Named by the generated classes' toolbox attribute only.</summary>
    Public Class ExportOptions
    End Class

    ''' <summary>Passed to ICachedReport.GetCustomizedCacheKey.</summary>
    Public Class RequestContext
    End Class

End Namespace
