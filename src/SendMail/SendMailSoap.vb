Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel

Namespace SendMail
    
    ''' <summary>
    ''' Defines a WCF SOAP contract with one operation, sendMail. The operation takes a
    ''' message-contract request carrying recipient, subject and body strings and returns a response
    ''' class with no members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.services.example/MailSendWebservice/", ConfigurationName:="SendMail.SendMailSoap")>  _
    Public Interface SendMailSoap

        ''' <summary>
        ''' The Action must match the service's SOAPAction, including the lowercase sendMail.
        ''' ReplyAction "*" accepts any reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/MailSendWebservice/sendMail", ReplyAction:="*")>  _
        Function sendMail(ByVal request As ValroNor.SendMail.sendMailRequest) As ValroNor.SendMail.sendMailResponse
    End Interface

    ''' <summary>
    ''' WrapperName places the request's body members inside a sendMail element, which the service
    ''' expects as its operation wrapper.
    ''' </summary>
    <MessageContract(WrapperName:="sendMail")>
    Public Class sendMailRequest
        ''' <summary>
        ''' All three fields are sent as separate SOAP body parts.
        ''' </summary>
        <MessageBodyMember> Public recipient, subject, body As String
    End Class

    ''' <summary>
    ''' The reply class declares no members, so no reply body content is mapped into any field.
    ''' </summary>
    <MessageContract>
    Public Class sendMailResponse
    End Class
    
End Namespace
