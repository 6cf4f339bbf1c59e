' Declares the client contract for a SOAP service that returns e-mail details for a code and
' license pair. It offers a blocking call and a Task-returning call for the same remote operation.
Option Strict On
Option Explicit On


Namespace MinetraConfig
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MinetraConfig.IService")>  _
    Public Interface IService

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetEmail", ReplyAction:="http://tempuri.org/IService/GetEmailResponse")>  _
        Function GetEmail(ByVal code As String, ByVal license As String) As CLS_Email_Info
        
        ''' <summary>
        ''' Shares GetEmail's Action and ReplyAction, so both methods send the same message. The
        ''' caller only chooses between blocking and awaiting a Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetEmail", ReplyAction:="http://tempuri.org/IService/GetEmailResponse")>  _
        Function GetEmailAsync(ByVal code As String, ByVal license As String) As System.Threading.Tasks.Task(Of CLS_Email_Info)
        
    End Interface
    
End Namespace
