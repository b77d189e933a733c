' A SOAP client for a remote text service exposes two operations, HelloWorld and
' GetSemanticPasteOptions. Callers normally use the plain overloads on the client class. Those
' overloads wrap their arguments in a request message with a body, send it through the channel
' typed by the service interface, and return the string held in the response body. The interface
' fixes the SOAP action of each operation, and the data-contract attributes fix the order and
' omission rules of the body elements on the wire.
Namespace SemanticStyledTextForPasting
    
    ''' <summary>
    ''' Request body for GetSemanticPasteOptions, serialized in the Order values 0, 1, 2. Both
    ''' integers are always written, even when they are 0. StartsWithText has EmitDefaultValue
    ''' false, so a Nothing value leaves its element out of the message entirely.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://textservices.example")>  _
    Public Class GetSemanticPasteOptionsRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public SemanticCommunityNo As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public SpeechCommunityNo As Integer
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public StartsWithText As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters share the field names, so each assignment needs Me. to reach the field
        ''' instead of the parameter.
        ''' </summary>
        Public Sub New(ByVal SemanticCommunityNo As Integer, ByVal SpeechCommunityNo As Integer, ByVal StartsWithText As String)
            MyBase.New
            Me.SemanticCommunityNo = SemanticCommunityNo
            Me.SpeechCommunityNo = SpeechCommunityNo
            Me.StartsWithText = StartsWithText
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped false means no extra wrapper element is added around the message body. The Body
    ''' member itself becomes the element named GetSemanticPasteOptionsResponse in the service
    ''' namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetSemanticPasteOptionsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetSemanticPasteOptionsResponse", [Namespace]:="http://textservices.example", Order:=0)>  _
        Public Body As GetSemanticPasteOptionsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetSemanticPasteOptionsResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the single string result. Because EmitDefaultValue is false, a Nothing result is not
    ''' written when serializing. When receiving, a missing element leaves the field as Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://textservices.example")>  _
    Public Class GetSemanticPasteOptionsResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetSemanticPasteOptionsResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetSemanticPasteOptionsResult As String)
            MyBase.New
            Me.GetSemanticPasteOptionsResult = GetSemanticPasteOptionsResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Every constructor passes straight to ClientBase. The parameterless one uses the default
    ''' endpoint configuration for the contract. The others select a named configuration, override
    ''' its address, or take an explicit binding and address.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
    Public Class SemanticStyledTextForPastingSoapClient
        Inherits System.ServiceModel.ClientBase(Of SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap)
        Implements SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The Advanced browsable state keeps this message-level overload out of ordinary
        ''' IntelliSense listings. It forwards the message unchanged to the underlying channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function HelloWorld(ByVal request As SemanticStyledTextForPasting.HelloWorldRequest) As SemanticStyledTextForPasting.HelloWorldResponse Implements SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap.HelloWorld
            Return MyBase.Channel.HelloWorld(request)
        End Function
        
        ''' <summary>
        ''' Sends a request whose body has no members and returns HelloWorldResult. If the reply
        ''' carries no body, reading retVal.Body throws a NullReferenceException.
        ''' </summary>
        Public Function HelloWorld() As String
            Dim inValue As SemanticStyledTextForPasting.HelloWorldRequest = New SemanticStyledTextForPasting.HelloWorldRequest
            inValue.Body = New SemanticStyledTextForPasting.HelloWorldRequestBody
            ' The cast routes the call through the interface member, which this class implements
            ' with the message-level overload above.
            Dim retVal As SemanticStyledTextForPasting.HelloWorldResponse = CType(Me,SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap).HelloWorld(inValue)
            Return retVal.Body.HelloWorldResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetSemanticPasteOptions(ByVal request As SemanticStyledTextForPasting.GetSemanticPasteOptionsRequest) As SemanticStyledTextForPasting.GetSemanticPasteOptionsResponse Implements SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap.GetSemanticPasteOptions
            Return MyBase.Channel.GetSemanticPasteOptions(request)
        End Function
        
        ''' <summary>
        ''' For example, a call with 3, 5 and "ab" builds a body with SemanticCommunityNo 3,
        ''' SpeechCommunityNo 5 and StartsWithText "ab". The result string is returned as received,
        ''' with no parsing.
        ''' </summary>
        Public Function GetSemanticPasteOptions(ByVal SemanticCommunityNo As Integer, ByVal SpeechCommunityNo As Integer, ByVal StartsWithText As String) As String
            Dim inValue As SemanticStyledTextForPasting.GetSemanticPasteOptionsRequest = New SemanticStyledTextForPasting.GetSemanticPasteOptionsRequest
            inValue.Body = New SemanticStyledTextForPasting.GetSemanticPasteOptionsRequestBody
            inValue.Body.SemanticCommunityNo = SemanticCommunityNo
            inValue.Body.SpeechCommunityNo = SpeechCommunityNo
            inValue.Body.StartsWithText = StartsWithText
            Dim retVal As SemanticStyledTextForPasting.GetSemanticPasteOptionsResponse = CType(Me,SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap).GetSemanticPasteOptions(inValue)
            Return retVal.Body.GetSemanticPasteOptionsResult
        End Function
    End Class
    
    ''' <summary>
    ''' ConfigurationName is the contract name an endpoint entry in configuration must name for
    ''' ClientBase to match it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://textservices.example", ConfigurationName:="SemanticStyledTextForPasting.SemanticStyledTextForPastingSoap")>  _
    Public Interface SemanticStyledTextForPastingSoap
        
        ''' <summary>
        ''' ReplyAction "*" lets the client accept a reply with any action value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://textservices.example/HelloWorld", ReplyAction:="*")>  _
        Function HelloWorld(ByVal request As SemanticStyledTextForPasting.HelloWorldRequest) As SemanticStyledTextForPasting.HelloWorldResponse
        
        ''' <summary>
        ''' This Action value is sent as the SOAP action of each GetSemanticPasteOptions request,
        ''' and the service uses it to dispatch the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://textservices.example/GetSemanticPasteOptions", ReplyAction:="*")>  _
        Function GetSemanticPasteOptions(ByVal request As SemanticStyledTextForPasting.GetSemanticPasteOptionsRequest) As SemanticStyledTextForPasting.GetSemanticPasteOptionsResponse
    End Interface
End Namespace
