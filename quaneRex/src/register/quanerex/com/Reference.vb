' Defines the message shapes a WCF client uses to call a registration service whose operations
' take order numbers, customer emails and product numbers and return a verification flag, license
' counts, a registration code and a version string. Each request or response class is an unwrapped
' message contract with a single Body field, and that field becomes the whole message body. The
' body element is named after the operation, or after the operation plus Response, in the
' namespace given in each attribute. Body holds a data contract class whose ordered members are
' the parameters or the single result. A caller builds the body object, wraps it in the request
' class, and reads the result field from the response's Body.
Namespace register.quanerex.com
    
    ''' <summary>
    ''' Request message for HelloWorld. Because IsWrapped is false, no outer wrapper element is
    ''' written, so the HelloWorld element produced from Body is the entire message body. Its Name
    ''' and Namespace must match what the service expects for the operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class HelloWorldRequest
        
        ''' <summary>
        ''' Order 0 makes this the first and only body part. The element name comes from this
        ''' attribute, not from the field name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="HelloWorld", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.HelloWorldRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing, so Body has to be assigned before the message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the reference it is given without copying, so later changes to that body object
        ''' show up in this message.
        ''' </summary>
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.HelloWorldRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for HelloWorld has no data members, so it serializes to an empty element. Unlike the
    ''' other bodies, its DataContract sets no namespace, so its contract namespace is the default
    ''' one derived from the CLR namespace. The element's own name and namespace still come from the
    ''' MessageBodyMember on HelloWorldRequest.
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
    
    ''' <summary>
    ''' Request for VerifyOrderNumber, built like HelloWorldRequest: the body object is written
    ''' directly as the VerifyOrderNumber element with no extra wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VerifyOrderNumberRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="VerifyOrderNumber", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.VerifyOrderNumberRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.VerifyOrderNumberRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for VerifyOrderNumber. The VerifyOrderNumberResponse element is read into Body, and
    ''' the answer is Body.VerifyOrderNumberResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VerifyOrderNumberResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="VerifyOrderNumberResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.VerifyOrderNumberResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.VerifyOrderNumberResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the Boolean outcome of VerifyOrderNumber in the same namespace as the message
    ''' elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class VerifyOrderNumberResponseBody
        
        ''' <summary>
        ''' EmitDefaultValue is not set, so this element is written even when it is False. If a
        ''' reply omits the element, the field stays False, so a missing value and a negative answer
        ''' look the same to the caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public VerifyOrderNumberResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the result directly. This is mainly useful when building a reply or a test value.
        ''' </summary>
        Public Sub New(ByVal VerifyOrderNumberResult As Boolean)
            MyBase.New
            Me.VerifyOrderNumberResult = VerifyOrderNumberResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for the license count lookup by order number and email. The VerifyOrderNumber
    ''' pattern applies: Body is written directly as the GetNumberOfLicensesUsingOrderNoandEmail
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNumberOfLicensesUsingOrderNoandEmailRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNumberOfLicensesUsingOrderNoandEmail", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for the license count lookup by order and email. The count is read from
    ''' Body.GetNumberOfLicensesUsingOrderNoandEmailResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNumberOfLicensesUsingOrderNoandEmailResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNumberOfLicensesUsingOrderNoandEmailResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Returns the license count as a String, unlike GetNoOfLicensesResponseBody, which uses
    ''' Integer. Callers have to convert the value themselves.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNumberOfLicensesUsingOrderNoandEmailResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing value is left out when writing, and a reply
        ''' without this element leaves the field Nothing. Check for Nothing before parsing; for
        ''' example, a reply carrying 5 arrives as the string "5", not the number 5.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetNumberOfLicensesUsingOrderNoandEmailResult As String
        
        ''' <summary>
        ''' Leaves the result as Nothing until it is assigned or filled by deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetNumberOfLicensesUsingOrderNoandEmailResult As String)
            MyBase.New
            Me.GetNumberOfLicensesUsingOrderNoandEmailResult = GetNumberOfLicensesUsingOrderNoandEmailResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for the registration code lookup. Body is written directly as the
    ''' GetRegCodeUsingOrderNoandEmail element and carries the order number and the email.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetRegCodeUsingOrderNoandEmailRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetRegCodeUsingOrderNoandEmail", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the two parameters of the registration code lookup. Their Order values fix the
    ''' sequence of the child elements in the request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetRegCodeUsingOrderNoandEmailRequestBody
        
        ''' <summary>
        ''' Order 0 puts orderno before custemail. Data members are written in Order sequence, so
        ''' swapping the values changes the element layout the service receives. With
        ''' EmitDefaultValue false, a Nothing order number is omitted rather than sent as an
        ''' element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        ''' <summary>
        ''' Order 1 makes this the second child element. A Nothing email is omitted entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public custemail As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes its arguments in the same order as their Order values, order number first and
        ''' email second.
        ''' </summary>
        Public Sub New(ByVal orderno As String, ByVal custemail As String)
            MyBase.New
            Me.orderno = orderno
            Me.custemail = custemail
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for the registration code lookup. The code itself is in a response body class
    ''' referenced by Body, under the GetRegCodeUsingOrderNoandEmailResponse element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetRegCodeUsingOrderNoandEmailResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetRegCodeUsingOrderNoandEmailResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for the version lookup by order number and email. Body is written directly as the
    ''' GetVersionNumberUsingOrderNoandEmail element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetVersionNumberUsingOrderNoandEmailRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetVersionNumberUsingOrderNoandEmail", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for the version lookup. The version string is read from
    ''' Body.GetVersionNumberUsingOrderNoandEmailResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetVersionNumberUsingOrderNoandEmailResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetVersionNumberUsingOrderNoandEmailResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the version as returned, as a String. It is not converted to a numeric or version
    ''' type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetVersionNumberUsingOrderNoandEmailResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, the field is Nothing whenever the reply carries no result
        ''' element, so callers must handle Nothing before using the string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetVersionNumberUsingOrderNoandEmailResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the version string directly, which is mainly useful when building a reply or a test
        ''' value.
        ''' </summary>
        Public Sub New(ByVal GetVersionNumberUsingOrderNoandEmailResult As String)
            MyBase.New
            Me.GetVersionNumberUsingOrderNoandEmailResult = GetVersionNumberUsingOrderNoandEmailResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for the product registration number lookup. Body is written directly as the
    ''' GetProductRegNumber element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetProductRegNumberRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetProductRegNumber", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetProductRegNumberRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetProductRegNumberRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the single product number parameter of GetProductRegNumber.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetProductRegNumberRequestBody
        
        ''' <summary>
        ''' Order 0 makes this the only child element. Because EmitDefaultValue is false, leaving it
        ''' Nothing sends a body with no productnumber element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public productnumber As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the product number that is sent as the operation's only parameter.
        ''' </summary>
        Public Sub New(ByVal productnumber As String)
            MyBase.New
            Me.productnumber = productnumber
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetNoOfLicenses. Body is written directly as the GetNoOfLicenses element, with
    ''' no extra wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNoOfLicensesRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNoOfLicenses", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNoOfLicensesRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNoOfLicensesRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply for GetNoOfLicenses. The count is read from Body.GetNoOfLicensesResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNoOfLicensesResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNoOfLicensesResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNoOfLicensesResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNoOfLicensesResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Returns the license count as an Integer, so no parsing is needed. The string-based
    ''' order-and-email variant needs it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNoOfLicensesResponseBody
        
        ''' <summary>
        ''' EmitDefaultValue is not set, so a count of 0 is still written as 0. An absent element
        ''' also reads back as 0, which the caller cannot tell apart from a real zero.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetNoOfLicensesResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the count directly, for building a reply or a test value.
        ''' </summary>
        Public Sub New(ByVal GetNoOfLicensesResult As Integer)
            MyBase.New
            Me.GetNoOfLicensesResult = GetNoOfLicensesResult
        End Sub
    End Class
    
End Namespace
