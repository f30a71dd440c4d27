' Declares the WCF contract for a reports service: each method is bound to a SOAP action and reply
' action, so a channel or client class built on the interface can call it, and the interface holds
' no logic. Reports travel as strings the caller serializes beforehand, one at a time or in
' batches, and the numbered variants add language and parental-control flags. setRequestReport and
' getRequestReport store and read a report request keyed by two encrypted identifiers.
Imports System.ServiceModel

Namespace reportsRequest
    
    ''' <summary>
    ''' ConfigurationName links this contract to its endpoint entry in the application
    ''' configuration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="reportsRequest.solvirioreports")>  _
    Public Interface solvirioreports
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/saveReport", ReplyAction:="http://tempuri.org/solvirioreports/saveReportResponse")>  _
        Sub saveReport(ByVal serializedReport As String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/saveMultipleReports", ReplyAction:="http://tempuri.org/solvirioreports/saveMultipleReportsResponse")>  _
        Sub saveMultipleReports(ByVal serializedReports As String)
        
        ''' <summary>
        ''' Adds the two flags to the single-report call; the batch variant below carries only the
        ''' language flag.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/saveReport2", ReplyAction:="http://tempuri.org/solvirioreports/saveReport2Response")>  _
        Sub saveReport2(ByVal serializedReport As String, ByVal isParentalControl As Boolean, ByVal isEnglishVersion As Boolean)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/saveMultipleReports2", ReplyAction:="http://tempuri.org/solvirioreports/saveMultipleReports2Response")>  _
        Sub saveMultipleReports2(ByVal serializedReports As String, ByVal isEnglishVersion As Boolean)
        
        ''' <summary>
        ''' Sends a request flag and a date range for the client identified by the two encrypted
        ''' values.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/setRequestReport", ReplyAction:="http://tempuri.org/solvirioreports/setRequestReportResponse")>  _
        Sub setRequestReport(ByVal encryptedCif As String, ByVal encryptedPCName As String, ByVal request As Boolean, ByVal dateFrom As Date, ByVal dateTo As Date)
        
        ''' <summary>
        ''' Reads back, as a string, what the service stores for the same pair of encrypted
        ''' identifiers.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/solvirioreports/getRequestReport", ReplyAction:="http://tempuri.org/solvirioreports/getRequestReportResponse")>  _
        Function getRequestReport(ByVal encryptedCif As String, ByVal encryptedPCName As String) As String
    End Interface
    
End Namespace
