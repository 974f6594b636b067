' Defines the request and response messages a WCF client exchanges with a remote service, one pair
' per operation. Each Request or Response class is an unwrapped message contract whose single Body
' field holds a data-contract class with the actual parameters or result. A caller fills a
' RequestBody, passes it to the matching Request constructor, and the serializer writes that body
' as one element named after the operation. Replies are read the same way, through the result
' field of Response.Body. Every body type and body element uses the same XML namespace, and that
' namespace must match the service's for members to be found when deserializing.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace register.quanerex.com
    
    ''' <summary>
    ''' IsWrapped:=false stops the serializer from adding its own wrapper element. The Body member's
    ''' Name, InsertURLs, therefore becomes the outer element the service receives, and renaming it
    ''' changes the element the service must match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertURLsRequest
        
        ''' <summary>
        ''' With only one body part, Order:=0 just places it first. The Namespace must equal the one
        ''' on the body's DataContract so the element and its children agree.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="InsertURLs")>  _
        Public Body As Global.quaneRex.register.quanerex.com.InsertURLsRequestBody
        
        ''' <summary>
        ''' The parameterless constructor lets the serialization infrastructure create an empty
        ''' instance before filling Body from incoming XML.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given body reference directly with no null check, so Nothing is accepted here
        ''' and only surfaces when the message is serialized.
        ''' </summary>
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.InsertURLsRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The Order values fix the wire sequence as orderID, testURL, prodURL, and changing them
    ''' changes the element order the service reads. EmitDefaultValue:=false means any string left
    ''' Nothing is left out of the XML instead of being sent as an empty or nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InsertURLsRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public testURL As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public prodURL As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Arguments map by position and all three are strings, so swapping testURL and prodURL at
        ''' a call site still compiles and silently sends the values in the wrong elements.
        ''' </summary>
        Public Sub New(ByVal orderID As String, ByVal testURL As String, ByVal prodURL As String)
            MyBase.New
            Me.orderID = orderID
            Me.testURL = testURL
            Me.prodURL = prodURL
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply element is named InsertURLsResponse, and callers reach the returned data through
    ''' Body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertURLsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="InsertURLsResponse")>  _
        Public Body As Global.quaneRex.register.quanerex.com.InsertURLsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an already built response body, the same pattern every Response class here
        ''' follows.
        ''' </summary>
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.InsertURLsResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries a VerifyURLandOrderRequestBody under an outer element named VerifyURLandOrder. As
    ''' with every request here, the body element itself acts as the operation wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VerifyURLandOrderRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="VerifyURLandOrder")>  _
        Public Body As Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Sends an order identifier and a URL together, written in that order because of their Order
    ''' values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class VerifyURLandOrderRequestBody
        
        ''' <summary>
        ''' If orderID is Nothing it is omitted entirely. The body then holds only URL, or nothing
        ''' at all if both are Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderID As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public URL As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Positional assignment: New(a, b) sets orderID to a and URL to b.
        ''' </summary>
        Public Sub New(ByVal orderID As String, ByVal URL As String)
            MyBase.New
            Me.orderID = orderID
            Me.URL = URL
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply body element is VerifyURLandOrderResponse, and it holds one integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class VerifyURLandOrderResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="VerifyURLandOrderResponse")>  _
        Public Body As Global.quaneRex.register.quanerex.com.VerifyURLandOrderResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.VerifyURLandOrderResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The Integer result has no EmitDefaultValue:=false, so it is always written, including when
    ''' it is 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class VerifyURLandOrderResponseBody
        
        ''' <summary>
        ''' On reading, a reply that lacks this element leaves the field at its default of 0, which
        ''' looks the same to a caller as a returned 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public VerifyURLandOrderResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the integer result directly. The serializer applies no range limit, so any Integer
        ''' value round-trips.
        ''' </summary>
        Public Sub New(ByVal VerifyURLandOrderResult As Integer)
            MyBase.New
            Me.VerifyURLandOrderResult = VerifyURLandOrderResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Requests production URLs by sending only an order identifier, under an element named
    ''' GetProductionURLsByOrder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetProductionURLsByOrderRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="GetProductionURLsByOrder")>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' orderID is the sole member. When it is Nothing, EmitDefaultValue:=false drops it and leaves
    ''' an empty GetProductionURLsByOrder element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetProductionURLsByOrderRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderID As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets only orderID. The parameterless constructor leaves it Nothing, so the body would
        ''' then be sent empty.
        ''' </summary>
        Public Sub New(ByVal orderID As String)
            MyBase.New
            Me.orderID = orderID
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for the production URL lookup, with its body under the
    ''' GetProductionURLsByOrderResponse element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetProductionURLsByOrderResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="GetProductionURLsByOrderResponse")>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Mirrors the production lookup request for test URLs, using the element name
    ''' GetTestURLsByOrder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetTestURLsByOrderRequest
        
        ''' <summary>
        ''' The body type follows the same single-member layout pattern used by the other
        ''' RequestBody classes here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="GetTestURLsByOrder")>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for the test URL lookup, with its body under the GetTestURLsByOrderResponse
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetTestURLsByOrderResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="GetTestURLsByOrderResponse")>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds four optional strings followed by a Boolean, at Order 0 through 4. The strings are
    ''' dropped from the XML when Nothing, but tmpActiveInd has no EmitDefaultValue:=false, so it is
    ''' always sent, even when False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNotificationsRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public SoftwareCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public SoftwareVersion As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public PageCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public SoftwareProductCode As String
        
        ''' <summary>
        ''' Because a Boolean cannot be Nothing, this element is present in every serialized body. A
        ''' body made with the parameterless constructor sends it as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public tmpActiveInd As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Parameter order matches the Order values, so New(a, b, c, d, True) gives SoftwareCode=a,
        ''' SoftwareVersion=b, PageCode=c, SoftwareProductCode=d and tmpActiveInd=True.
        ''' </summary>
        Public Sub New(ByVal SoftwareCode As String, ByVal SoftwareVersion As String, ByVal PageCode As String, ByVal SoftwareProductCode As String, ByVal tmpActiveInd As Boolean)
            MyBase.New
            Me.SoftwareCode = SoftwareCode
            Me.SoftwareVersion = SoftwareVersion
            Me.PageCode = PageCode
            Me.SoftwareProductCode = SoftwareProductCode
            Me.tmpActiveInd = tmpActiveInd
        End Sub
    End Class
    
    ''' <summary>
    ''' The reply element is GetNotificationsResponse, and its body carries one string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNotificationsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0, Name:="GetNotificationsResponse")>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNotificationsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNotificationsResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' The result comes back as a single string with no further structure imposed by this contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNotificationsResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue:=false, a Nothing result is sent as a missing element. Reading
        ''' such a reply leaves GetNotificationsResult as Nothing, so callers can get Nothing as
        ''' well as text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetNotificationsResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the result string as given, including Nothing or an empty string, which serialize
        ''' differently: Nothing is omitted, while an empty string is written as an empty element.
        ''' </summary>
        Public Sub New(ByVal GetNotificationsResult As String)
            MyBase.New
            Me.GetNotificationsResult = GetNotificationsResult
        End Sub
    End Class
End Namespace
