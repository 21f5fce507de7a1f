Imports System.ServiceModel
Imports ValroNor.BackupStatisticsReport
Imports ValroNor.SendMail
Imports Xunit

''' <summary>
''' Each test calls a client proxy against the in-process Server, which records every request body
''' in its shared Calls list, then Check inspects the newest entry; the shared constructor starts
''' that host before any test runs.
''' </summary>
Public Class Tests
    Shared Sub New()
        Server.Start()
    End Sub

    ''' <summary>
    ''' Child elements become "name=value" strings and are sorted, so callers must list expected
    ''' values in that sorted order, e.g. "bytes=4096" before "computer=PC1".
    ''' </summary>
    Private Shared Sub Check(name As XName, ParamArray values As String())
        Dim body = Server.Calls.Last()
        Assert.Equal(name, body.Name)
        Assert.Equal(values, body.Elements().Select(Function(e) e.Name.LocalName & "=" & e.Value).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub ReportsStatistics()
        Dim ns As XNamespace = "http://www.services.example/BackupStatisticsReportWebService/"
        ' The "*" name takes the endpoint configured for this contract.
        Dim report = New ChannelFactory(Of BackupStatisticsReportSoap)("*").CreateChannel()
        report.WriteIntoDB(New WriteIntoDBRequest With {.computer = "PC1", .files = 3, .bytes = 4096})
        ' Checks the call just made, since Calls only grows.
        Check(ns + "WriteIntoDB", "bytes=4096", "computer=PC1", "files=3")
        report.LogProgrammVersion(New LogProgrammVersionRequest With {.computer = "PC1", .version = "1.2"})
        Check(ns + "LogProgrammVersion", "computer=PC1", "version=1.2")
        report.LogDiskSpace(New LogDiskSpaceRequest With {.computer = "PC1", .drive = "C:", .freeBytes = 512})
        Check(ns + "LogDiskSpace", "computer=PC1", "drive=C:", "freeBytes=512")
    End Sub

    <Fact>
    Public Sub SendsMail()
        Dim mail = New ChannelFactory(Of SendMailSoap)("*").CreateChannel()
        mail.sendMail(New sendMailRequest With {.recipient = "a@b.example", .subject = "Hi", .body = "Text"})
        Check(XName.Get("sendMail", "http://www.services.example/MailSendWebservice/"), "body=Text", "recipient=a@b.example", "subject=Hi")
    End Sub
End Class
