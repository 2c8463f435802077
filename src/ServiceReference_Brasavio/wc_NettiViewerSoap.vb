' Declares the registration service contract: a synchronous and a Task-based call share one SOAP
' action and the same request type. ReplyAction "*" accepts any reply action. ConfigurationName
' ties this contract to the matching endpoint entry in the application configuration.
Namespace ServiceReference_Brasavio
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://www.brasavio.net/", ConfigurationName:="ServiceReference_Brasavio.wc_NettiViewerSoap")>  _
    Public Interface wc_NettiViewerSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.brasavio.net/SET_REGISTERATION", ReplyAction:="*")>  _
        Function SET_REGISTERATION(ByVal request As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequest) As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponse
        
        ''' <summary>
        ''' This shares the synchronous call's action, so both send the same message on the wire.
        ''' Only how the caller waits for the reply differs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.brasavio.net/SET_REGISTERATION", ReplyAction:="*")>  _
        Function SET_REGISTERATIONAsync(ByVal request As NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONRequest) As System.Threading.Tasks.Task(Of NET_Viewer.ServiceReference_Brasavio.SET_REGISTERATIONResponse)
        
    End Interface
    
End Namespace
