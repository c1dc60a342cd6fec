' Defines the SOAP message shapes and a WCF proxy that callers use to invoke a remote web service
' with five operations. Each operation that carries data has two classes. One is an unwrapped
' message contract whose single Body member becomes the element inside the SOAP body. The other is
' a data contract holding that element's fields. WebService1SoapClient builds on ClientBase: its
' string-based convenience methods build the request message, send it through the interface
' implementation to MyBase.Channel, and read the result field back out of the response body.
' Operations with no parameters or results go straight to the channel without any message objects.
Option Strict On
Option Explicit On

Imports System
Imports System.ServiceModel
Imports System.Runtime.Serialization

Namespace ServiceReference1
    
    ''' <summary>
    ''' IsWrapped is false, so no extra wrapper element is written around the body. The Body member
    ''' itself is serialized as the WriteLogReport element, and its data members become that
    ''' element's children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class WriteLogReportRequest
        
        ''' <summary>
        ''' The name and namespace given here replace the data contract's own root name when Body is
        ''' written. The service therefore sees an element named after the operation rather than
        ''' after the class.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="WriteLogReport", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.WriteLogReportRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing. The client's WriteLogReport wrapper assigns a new body right
        ''' after constructing the request.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.WriteLogReportRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WriteLogReportRequestBody
        
        ''' <summary>
        ''' EmitDefaultValue false makes a Nothing value disappear from the XML rather than appear
        ''' as a nil element. For example, WriteLogReport("Timeout") sends a CurrentError child
        ''' holding Timeout, while WriteLogReport(Nothing) sends a WriteLogReport element with no
        ''' children.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CurrentError As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CurrentError As String)
            MyBase.New
            Me.CurrentError = CurrentError
        End Sub
    End Class
    
    ''' <summary>
    ''' Same unwrapped pattern as WriteLogReportRequest; the body member is written as the
    ''' HelloWorld element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class HelloWorldRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="HelloWorld", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.HelloWorldRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.HelloWorldRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Has no data members, so a HelloWorld request carries an empty HelloWorld element and needs
    ''' no input from the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute()>  _
    Public Class HelloWorldRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class HelloWorldResponse
        
        ''' <summary>
        ''' Deserialization binds Body by matching the incoming element's name and namespace to the
        ''' values here. A response element with a different name would leave Body unset.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="HelloWorldResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.HelloWorldResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.HelloWorldResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class HelloWorldResponseBody
        
        ''' <summary>
        ''' A missing HelloWorldResult element deserializes to Nothing, so the HelloWorld
        ''' convenience method can return Nothing rather than an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public HelloWorldResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal HelloWorldResult As String)
            MyBase.New
            Me.HelloWorldResult = HelloWorldResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Unwrapped response for WriteLogReport; its body element is read from the SOAP body as
    ''' WriteLogReportResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class WriteLogReportResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="WriteLogReportResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.WriteLogReportResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.WriteLogReportResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class WriteLogReportResponseBody
        
        ''' <summary>
        ''' Holds the service's string reply to a log report. It is Nothing when the response omits
        ''' the element, and the convenience method passes that Nothing through unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public WriteLogReportResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal WriteLogReportResult As String)
            MyBase.New
            Me.WriteLogReportResult = WriteLogReportResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for the string-based web service call; the body is written as the
    ''' ZenleRiaWebServiceCall element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ZenleRiaWebServiceCallRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ZenleRiaWebServiceCall", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ZenleRiaWebServiceCallRequestBody
        
        ''' <summary>
        ''' As with CurrentError, a Nothing call string is left out of the request rather than sent
        ''' as nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public WebServiceCallString As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal WebServiceCallString As String)
            MyBase.New
            Me.WebServiceCallString = WebServiceCallString
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class ZenleRiaWebServiceCallResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ZenleRiaWebServiceCallResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Declares no data members, so nothing from the ZenleRiaWebServiceCall response body is read
    ''' into this object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute()>  _
    Public Class ZenleRiaWebServiceCallResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' The proxy inherits channel creation, opening and closing from ClientBase. A channel call
    ''' that hits a communication error or SOAP fault throws, and once the underlying channel is
    ''' faulted the client instance cannot be reused, so create a new one.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class WebService1SoapClient
        Inherits System.ServiceModel.ClientBase(Of ZenleRia.ServiceReference1.WebService1Soap)
        Implements ZenleRia.ServiceReference1.WebService1Soap
        
        ''' <summary>
        ''' Takes binding and address from the application configuration's client endpoint for the
        ''' WebService1Soap contract. Construction fails if that configuration is missing or
        ''' ambiguous.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the binding from the named configuration entry, but replaces its address with
        ''' remoteAddress. This lets the same binding target different servers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely in code, so no configuration file entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Forwards straight to the channel with no request or response objects. The first call
        ''' through Channel opens the channel if the caller has not opened it explicitly.
        ''' </summary>
        Public Sub WriteTest() Implements ZenleRia.ServiceReference1.WebService1Soap.WriteTest
            MyBase.Channel.WriteTest
        End Sub
        
        ''' <summary>
        ''' Message-contract form of HelloWorld, hidden from IntelliSense. The simpler overload
        ''' below funnels through it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function HelloWorld(ByVal request As ZenleRia.ServiceReference1.HelloWorldRequest) As ZenleRia.ServiceReference1.HelloWorldResponse Implements ZenleRia.ServiceReference1.WebService1Soap.HelloWorld
            Return MyBase.Channel.HelloWorld(request)
        End Function
        
        ''' <summary>
        ''' Builds a request with an empty body, sends it, and returns the result string from the
        ''' response body.
        ''' </summary>
        Public Function HelloWorld() As String
            Dim inValue As ZenleRia.ServiceReference1.HelloWorldRequest = New ZenleRia.ServiceReference1.HelloWorldRequest
            inValue.Body = New ZenleRia.ServiceReference1.HelloWorldRequestBody
            ' Casting Me to the interface dispatches to the message-contract implementation above,
            ' which in turn calls the channel. This keeps a single path to the wire for both
            ' overloads.
            Dim retVal As ZenleRia.ServiceReference1.HelloWorldResponse = CType(Me,ZenleRia.ServiceReference1.WebService1Soap).HelloWorld(inValue)
            Return retVal.Body.HelloWorldResult
        End Function
        
        ''' <summary>
        ''' Named with the interface prefix so that the plain name WriteLogReport stays free for the
        ''' string overload. Both methods have one parameter, so they could not share a name by
        ''' overload alone.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ServiceReference1_WebService1Soap_WriteLogReport(ByVal request As ZenleRia.ServiceReference1.WriteLogReportRequest) As ZenleRia.ServiceReference1.WriteLogReportResponse Implements ZenleRia.ServiceReference1.WebService1Soap.WriteLogReport
            Return MyBase.Channel.WriteLogReport(request)
        End Function
        
        ''' <summary>
        ''' Wraps CurrentError in a request body, sends it, and returns the service's
        ''' WriteLogReportResult string. The result may be Nothing if the response left that element
        ''' out.
        ''' </summary>
        Public Function WriteLogReport(ByVal CurrentError As String) As String
            Dim inValue As ZenleRia.ServiceReference1.WriteLogReportRequest = New ZenleRia.ServiceReference1.WriteLogReportRequest
            inValue.Body = New ZenleRia.ServiceReference1.WriteLogReportRequestBody
            inValue.Body.CurrentError = CurrentError
            ' Goes through the interface cast so the call reaches the renamed method above and
            ' then MyBase.Channel.
            Dim retVal As ZenleRia.ServiceReference1.WriteLogReportResponse = CType(Me,ZenleRia.ServiceReference1.WebService1Soap).WriteLogReport(inValue)
            Return retVal.Body.WriteLogReportResult
        End Function
        
        ''' <summary>
        ''' Like WriteTest, a parameterless call forwarded directly to the channel.
        ''' </summary>
        Public Sub LoadSettings() Implements ZenleRia.ServiceReference1.WebService1Soap.LoadSettings
            MyBase.Channel.LoadSettings
        End Sub
        
        ''' <summary>
        ''' Renamed for the same reason as the WriteLogReport implementation, so that the
        ''' string-taking ZenleRiaWebServiceCall can use the plain name.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ServiceReference1_WebService1Soap_ZenleRiaWebServiceCall(ByVal request As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequest) As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallResponse Implements ZenleRia.ServiceReference1.WebService1Soap.ZenleRiaWebServiceCall
            Return MyBase.Channel.ZenleRiaWebServiceCall(request)
        End Function
        
        ''' <summary>
        ''' Wraps the call string in a request, sends it through the interface implementation, and
        ''' returns nothing to the caller.
        ''' </summary>
        Public Sub ZenleRiaWebServiceCall(ByVal WebServiceCallString As String)
            Dim inValue As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequest = New ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequest
            inValue.Body = New ZenleRia.ServiceReference1.ZenleRiaWebServiceCallRequestBody
            ' A Nothing argument is omitted from the XML because of EmitDefaultValue false on
            ' WebServiceCallString.
            inValue.Body.WebServiceCallString = WebServiceCallString
            Dim retVal As ZenleRia.ServiceReference1.ZenleRiaWebServiceCallResponse = CType(Me,ZenleRia.ServiceReference1.WebService1Soap).ZenleRiaWebServiceCall(inValue)
        End Sub
    End Class
    
End Namespace
