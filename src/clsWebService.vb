Imports System.Windows.Forms
Imports System.ServiceModel


''' <summary>
''' Explicit values pin each member to 0 and 1, whatever order the members are declared in.
''' </summary>
Public Enum ConfigFileType
    WebConfig = 0
    AppConfig = 1
End Enum

Namespace ZennoLio

    Partial Public Class ZennoLioSoapClient
        '<---继承可重写--->
        Inherits System.ServiceModel.ClientBase(Of ZennoLioSoap)

        ''' <summary>
        ''' Sets all four timeouts on the shared endpoint binding to the same value.
        ''' </summary>
        Protected Sub OnOpening()
            ' 30 * 1000 = 30000 ms, i.e. 30 seconds.
            Dim intTimeOut As Integer = 30 * 1000
            Me.Endpoint.Binding.CloseTimeout = TimeSpan.FromMilliseconds(intTimeOut)
            Me.Endpoint.Binding.OpenTimeout = TimeSpan.FromMilliseconds(intTimeOut)
            Me.Endpoint.Binding.ReceiveTimeout = TimeSpan.FromMilliseconds(intTimeOut)
            Me.Endpoint.Binding.SendTimeout = TimeSpan.FromMilliseconds(intTimeOut)
        End Sub

    End Class
End Namespace
