' Stand-in for the two web services, which can't be had here: it keeps each
' request's body and answers with the empty response element.
Imports System.ServiceModel
Imports System.ServiceModel.Channels

<ServiceContract>
Public Class Server
    Public Shared Calls As New List(Of XElement)

    <OperationContract(Action:="*", ReplyAction:="*")>
    Public Function Answer(request As Message) As Message
        Dim body = CType(XNode.ReadFrom(request.GetReaderAtBodyContents()), XElement)
        Calls.Add(body)
        Dim reply As New XElement(body.Name.Namespace + (body.Name.LocalName & "Response"))
        Return Message.CreateMessage(request.Version, Nothing, reply.CreateReader())
    End Function

    Public Shared Sub Start()
        Dim host As New ServiceHost(GetType(Server), New Uri("http://localhost:8731/"))
        host.AddServiceEndpoint(GetType(Server), New BasicHttpBinding(), "BackupStatisticsReport")
        host.AddServiceEndpoint(GetType(Server), New BasicHttpBinding(), "SendMail")
        host.Open()
    End Sub
End Class
