' Defines the SOAP message shapes that a WCF client uses for the HelloWorld and
' GetSemanticPasteOptions operations. Each request or response class is an unwrapped message
' contract. Its single Body field becomes the entire SOAP body element, named after the operation.
' The body classes are data contracts serialized inside that element. Parameterless constructors
' let the serializer create instances, and the one-argument constructors let callers build a
' message around a ready body.
Imports System.ServiceModel
Imports System.Runtime.Serialization

Namespace SemanticStyledTextForPasting
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"), _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
Public Class HelloWorldRequest

    ''' <summary>
    ''' Because the contract is not wrapped, this member's Name and Namespace give the qualified
    ''' name of the outermost element in the SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="HelloWorld", [Namespace]:="http://textservices.example", Order:=0)> _
    Public Body As HelloWorldRequestBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As HelloWorldRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

''' <summary>
''' It has no data members, so it serializes as an empty HelloWorld element.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"), _
 System.Runtime.Serialization.DataContractAttribute()> _
Public Class HelloWorldRequestBody

    Public Sub New()
        MyBase.New
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"), _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
Public Class HelloWorldResponse

    <System.ServiceModel.MessageBodyMemberAttribute(Name:="HelloWorldResponse", [Namespace]:="http://textservices.example", Order:=0)> _
    Public Body As HelloWorldResponseBody

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Body As HelloWorldResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"), _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://textservices.example")> _
Public Class HelloWorldResponseBody

    ''' <summary>
    ''' With EmitDefaultValue False, a Nothing result is left out of the XML entirely rather than
    ''' written as an empty element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)> _
    Public HelloWorldResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal HelloWorldResult As String)
        MyBase.New
        Me.HelloWorldResult = HelloWorldResult
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"), _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)> _
Public Class GetSemanticPasteOptionsRequest

    ''' <summary>
    ''' The element name matches the operation name, following the same pattern as the HelloWorld
    ''' request.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetSemanticPasteOptions", [Namespace]:="http://textservices.example", Order:=0)> _
    Public Body As GetSemanticPasteOptionsRequestBody
   
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As GetSemanticPasteOptionsRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

End Namespace
