' Declares the SOAP contract that a WCF client uses to call a remote web service. It has five
' operations, each bound to its own SOAP action. Three send a wrapped request message object and
' return a wrapped response object, and two take and return nothing.
Namespace ServiceReference1

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.WebService1Soap")> _
    Public Interface WebService1Soap

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WriteTest", ReplyAction:="*")> _
        Sub WriteTest()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/HelloWorld", ReplyAction:="*")> _
        Function HelloWorld(ByVal request As HelloWorldRequest) As HelloWorldResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WriteLogReport", ReplyAction:="*")> _
        Function WriteLogReport(ByVal request As WriteLogReportRequest) As WriteLogReportResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/LoadSettings", ReplyAction:="*")> _
        Sub LoadSettings()

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ZenleRiaWebServiceCall", ReplyAction:="*")> _
        Function ZenleRiaWebServiceCall(ByVal request As ZenleRiaWebServiceCallRequest) As ZenleRiaWebServiceCallResponse
    End Interface
End Namespace
