Namespace ServiceReference_Brasavio

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Partial Public Class SET_REGISTERATIONRequest

        ''' <summary>
        ''' With IsWrapped False, this member is written straight into the SOAP body as the
        ''' SET_REGISTERATION element in the service namespace, so that element serves as the
        ''' operation wrapper holding strXML and then strPASSWD.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SET_REGISTERATION", [Namespace]:="https://www.brasavio.net/", Order:=0)> _
        Public Body As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://www.brasavio.net/")> _
    Partial Public Class SET_REGISTERATIONRequestBody

        ''' <summary>
        ''' With EmitDefaultValue False, a Nothing string is left out of the message instead of
        ''' being sent as an empty element; Order puts strXML ahead of strPASSWD.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public strXML As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)> _
        Public strPASSWD As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
    Partial Public Class SET_REGISTERATIONResponse

        ''' <summary>
        ''' The reply's SET_REGISTERATIONResponse element is read into Body; without it, Body stays
        ''' Nothing and the string overload's read of the result raises NullReferenceException.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SET_REGISTERATIONResponse", [Namespace]:="https://www.brasavio.net/", Order:=0)> _
        Public Body As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://www.brasavio.net/")> _
    Partial Public Class SET_REGISTERATIONResponseBody

        ''' <summary>
        ''' A reply that omits this element leaves the field Nothing, and the string overload then
        ''' returns Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
        Public SET_REGISTERATIONResult As String
    End Class

    ''' <summary>
    ''' Combines the service contract with IClientChannel, so one object from a ChannelFactory can
    ''' both call the operation and be opened, closed or aborted.
    ''' </summary>
    Public Interface wc_NettiViewerSoapChannel
        Inherits NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap, System.ServiceModel.IClientChannel
    End Interface

    ''' <summary>
    ''' The client of the registration service; its address is the endpoint in App.config.
    ''' </summary>
    Partial Public Class wc_NettiViewerSoapClient
        Inherits System.ServiceModel.ClientBase(Of NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap)
        Implements NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap

        ''' <summary>
        ''' ClientBase takes the endpoint for this contract from the application configuration,
        ''' which must hold exactly one such endpoint for this constructor to succeed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Hands the message-contract object unchanged to ClientBase's channel, which is created
        ''' and opened on first use.
        ''' </summary>
        Function SET_REGISTERATION(ByVal request As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequest) As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponse Implements NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap.SET_REGISTERATION
            Return MyBase.Channel.SET_REGISTERATION(request)
        End Function

        ''' <summary>
        ''' Wraps the two strings in a request, sends it synchronously and returns the single result
        ''' string from the reply.
        ''' </summary>
        Public Function SET_REGISTERATION(ByVal strXML As String, ByVal strPASSWD As String) As String
            Dim inValue As New NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequest(New NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequestBody With {.strXML = strXML, .strPASSWD = strPASSWD})
            ' Mono's channel may end a call through the caller's SynchronizationContext, which a form's
            ' thread holds blocked while it waits: the call runs without one.
            Dim context As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' The call goes through the interface to the request overload above and blocks
                ' until the reply arrives or the call faults or times out.
                Dim retVal As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponse = CType(Me, NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap).SET_REGISTERATION(inValue)
                Return retVal.Body.SET_REGISTERATIONResult
            Finally
                ' Runs even when the call throws, so the form's thread always gets its own context
                ' back.
                System.Threading.SynchronizationContext.SetSynchronizationContext(context)
            End Try
        End Function

        ''' <summary>
        ''' Unlike the string overload, this leaves the caller's SynchronizationContext in place;
        ''' the caller awaits the returned Task.
        ''' </summary>
        Function SET_REGISTERATIONAsync(ByVal request As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequest) As System.Threading.Tasks.Task(Of NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponse) Implements NET_Viewer.ServiceReference_Brasavio.wc_NettiViewerSoap.SET_REGISTERATIONAsync
            Return MyBase.Channel.SET_REGISTERATIONAsync(request)
        End Function
    End Class
End Namespace
