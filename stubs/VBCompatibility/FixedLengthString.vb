Option Strict Off
Option Explicit On
' Stand-in for Microsoft.VisualBasic.Compatibility (VB6.FixedLengthString), which is neither on this
' machine nor served. mdlCardLib, mdlParkCarLib and mdlMTURF_R300 use New FixedLengthString(n) and
' its Value as the fixed-size text buffers the card-reader calls take.

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' A string of exactly n characters: Value pads a shorter text with spaces and cuts a longer
    ''' one to n.
    ''' </summary>
    Public Class FixedLengthString
        Private m_intLength As Integer
        Private m_strValue As String

        Public Sub New(ByVal MaxChars As Integer)
            m_intLength = MaxChars
            m_strValue = New String(" "c, MaxChars)
        End Sub

        Public Property Value() As String
            Get
                Return m_strValue
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value.Length >= m_intLength Then
                    m_strValue = value.Substring(0, m_intLength)
                Else
                    m_strValue = value.PadRight(m_intLength)
                End If
            End Set
        End Property
    End Class

End Namespace
