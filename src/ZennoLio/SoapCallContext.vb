' The ZennoLioSoap client's calls run without the windows' synchronization context. Under Mono a
' call made on the UI thread may have its web request's completion posted back to that thread,
' which is blocked waiting for the reply: the call then hangs until its 30 s timeout and fails
' (at times, under load). Joined to the client endpoint in App.config (behaviorExtensions).
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Configuration
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.Threading

Namespace ZennoLio

    Public Class SoapCallContextElement
        Inherits BehaviorExtensionElement

        Public Overrides ReadOnly Property BehaviorType As Type
            Get
                Return GetType(SoapCallContextBehavior)
            End Get
        End Property

        Protected Overrides Function CreateBehavior() As Object
            Return New SoapCallContextBehavior
        End Function
    End Class

    Public Class SoapCallContextBehavior
        Implements IEndpointBehavior, IClientMessageInspector

        Public Sub AddBindingParameters(ByVal endpoint As ServiceEndpoint, ByVal bindingParameters As BindingParameterCollection) Implements IEndpointBehavior.AddBindingParameters
        End Sub

        Public Sub ApplyClientBehavior(ByVal endpoint As ServiceEndpoint, ByVal clientRuntime As ClientRuntime) Implements IEndpointBehavior.ApplyClientBehavior
            clientRuntime.MessageInspectors.Add(Me)
        End Sub

        Public Sub ApplyDispatchBehavior(ByVal endpoint As ServiceEndpoint, ByVal endpointDispatcher As EndpointDispatcher) Implements IEndpointBehavior.ApplyDispatchBehavior
        End Sub

        Public Sub Validate(ByVal endpoint As ServiceEndpoint) Implements IEndpointBehavior.Validate
        End Sub

        ' the caller's context is put aside for the call and given back with the reply
        Public Function BeforeSendRequest(ByRef request As Message, ByVal channel As System.ServiceModel.IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
            Dim objContext As SynchronizationContext = SynchronizationContext.Current
            SynchronizationContext.SetSynchronizationContext(Nothing)
            Return objContext
        End Function

        Public Sub AfterReceiveReply(ByRef reply As Message, ByVal correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
            If correlationState IsNot Nothing Then SynchronizationContext.SetSynchronizationContext(CType(correlationState, SynchronizationContext))
        End Sub
    End Class

End Namespace
