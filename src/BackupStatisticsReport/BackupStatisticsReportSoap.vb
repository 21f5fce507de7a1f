' Defines the SOAP contract that callers use to report backup statistics, program versions and
' free disk space to a web service. Each operation sends one request message whose fields become
' children of a wrapper element named after the operation. Each returns an empty response, so a
' caller learns only whether the call completed or faulted.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel

Namespace BackupStatisticsReport
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.services.example/BackupStatisticsReportWebService/", ConfigurationName:="BackupStatisticsReport.BackupStatisticsReportSoap")>  _
    Public Interface BackupStatisticsReportSoap

        ''' <summary>
        ''' ReplyAction "*" lets the operation accept a reply with any action instead of matching
        ''' one named action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/BackupStatisticsReportWebService/WriteIntoDB", ReplyAction:="*")>  _
        Function WriteIntoDB(ByVal request As ValroNor.BackupStatisticsReport.WriteIntoDBRequest) As ValroNor.BackupStatisticsReport.WriteIntoDBResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/BackupStatisticsReportWebService/LogProgrammVersion", ReplyAction:="*")>  _
        Function LogProgrammVersion(ByVal request As ValroNor.BackupStatisticsReport.LogProgrammVersionRequest) As ValroNor.BackupStatisticsReport.LogProgrammVersionResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://www.services.example/BackupStatisticsReportWebService/LogDiskSpace", ReplyAction:="*")>  _
        Function LogDiskSpace(ByVal request As ValroNor.BackupStatisticsReport.LogDiskSpaceRequest) As ValroNor.BackupStatisticsReport.LogDiskSpaceResponse
    End Interface

    <MessageContract(WrapperName:="WriteIntoDB")>
    Public Class WriteIntoDBRequest
        ''' <summary>
        ''' The attribute applies to all three fields of the declaration; bytes is a Long so totals
        ''' beyond the Integer range still fit.
        ''' </summary>
        <MessageBodyMember> Public computer As String, files As Integer, bytes As Long
    End Class

    ''' <summary>
    ''' Has no body members, so the reply returns no data.
    ''' </summary>
    <MessageContract>
    Public Class WriteIntoDBResponse
    End Class

    <MessageContract(WrapperName:="LogProgrammVersion")>
    Public Class LogProgrammVersionRequest
        <MessageBodyMember> Public computer, version As String
    End Class

    <MessageContract>
    Public Class LogProgrammVersionResponse
    End Class

    <MessageContract(WrapperName:="LogDiskSpace")>
    Public Class LogDiskSpaceRequest
        <MessageBodyMember> Public computer, drive As String, freeBytes As Long
    End Class

    <MessageContract>
    Public Class LogDiskSpaceResponse
    End Class
    
End Namespace
