' The licence web service's client: the svcSoap contract and svcSoapClient, with the message classes
' that Reference.vb and Reference.2.vb name but do not hold.
Namespace register.quanerex.com
    
    ''' <summary>
    ''' Wraps the GetNotifications request body as the SOAP body. Because IsWrapped is false, no
    ''' extra wrapper element is written. The Body member's own element, named by its attribute, is
    ''' the outermost element inside the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetNotificationsRequest
        
        ''' <summary>
        ''' The Name given here is the element the server matches against the operation, so it must
        ''' stay equal to the operation name. As the only body member, with Order 0, it is the whole
        ''' body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNotifications", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetNotificationsRequestBody
        
        ''' <summary>
        ''' Leaves Body as Nothing. Every public wrapper in svcSoapClient assigns a new body
        ''' straight after calling this constructor, before anything is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given body as is. A Nothing argument is accepted here and simply leaves the
        ''' message without body content.
        ''' </summary>
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetNotificationsRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for the registration check. It has the same layout as
    ''' GetNotificationsRequest: one unwrapped body member whose element name carries the operation
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class DetermineIfMachineIsRegisteredRequest
        
        ''' <summary>
        ''' Renaming this element, or its namespace, changes what the server sees as the operation's
        ''' root element. The service would then no longer recognise the request body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DetermineIfMachineIsRegistered", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Same body-setting overload as the other request messages. DetermineIfMachineIsRegistered
        ''' below uses the parameterless form and fills Body itself.
        ''' </summary>
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Body of the registration check: two strings written as child elements in the data contract
    ''' namespace. DataMember with no Name takes the field name as the element name, so renaming
    ''' orderno or machinename changes the XML sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DetermineIfMachineIsRegisteredRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing orderno is left out of the message entirely
        ''' instead of being sent as a nil element. An empty string is not the default value, so it
        ''' is still sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        ''' <summary>
        ''' Order 1 puts machinename after orderno. DataContractSerializer writes members in Order
        ''' sequence, so these values fix the element order the service receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public machinename As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Argument order is orderno then machinename, the same as the element order, so a call
        ''' with the two values swapped still compiles but sends them under the wrong names.
        ''' </summary>
        Public Sub New(ByVal orderno As String, ByVal machinename As String)
            MyBase.New
            Me.orderno = orderno
            Me.machinename = machinename
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for the registration check. The body element the serializer looks for carries
    ''' the Response suffix, as set on Body below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class DetermineIfMachineIsRegisteredResponse
        
        ''' <summary>
        ''' Deserialising fills Body from the element named here. If the reply lacks that element,
        ''' Body stays Nothing and any caller that reads its result gets a NullReferenceException.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="DetermineIfMachineIsRegisteredResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the single Boolean answer of the registration check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DetermineIfMachineIsRegisteredResponseBody
        
        ''' <summary>
        ''' There is no EmitDefaultValue false here, so False is written just like True. When
        ''' reading, a reply that omits the element leaves the field at its default, False, so an
        ''' absent element and an explicit false give the same result.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public DetermineIfMachineIsRegisteredResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Fills the result directly; only the serializer and tests would normally build a reply
        ''' this way.
        ''' </summary>
        Public Sub New(ByVal DetermineIfMachineIsRegisteredResult As Boolean)
            MyBase.New
            Me.DetermineIfMachineIsRegisteredResult = DetermineIfMachineIsRegisteredResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for the per-order machine count. It uses the same unwrapped single-body
    ''' layout as the other request messages in this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetMachinesRegisteredByOrderNoRequest
        
        ''' <summary>
        ''' The element name equals the operation name, as for every request body element in this
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetMachinesRegisteredByOrderNo", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Only the order number is sent. As with the other request bodies, a Nothing value is omitted
    ''' from the XML rather than sent empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMachinesRegisteredByOrderNoRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal orderno As String)
            MyBase.New
            Me.orderno = orderno
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for the machine count. Its Body element name is the operation name with the
    ''' Response suffix.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetMachinesRegisteredByOrderNoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetMachinesRegisteredByOrderNoResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds the count as an Integer. The serializer parses the reply's text, so a non-numeric
    ''' value makes deserialisation fail with an exception rather than yield 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetMachinesRegisteredByOrderNoResponseBody
        
        ''' <summary>
        ''' Without EmitDefaultValue false, a missing element leaves the field at 0. Both a missing
        ''' element and a reply of zero machines therefore read back as 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public GetMachinesRegisteredByOrderNoResult As Integer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetMachinesRegisteredByOrderNoResult As Integer)
            MyBase.New
            Me.GetMachinesRegisteredByOrderNoResult = GetMachinesRegisteredByOrderNoResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for recording a machine against an order. It has the same single unwrapped
    ''' body member as the other requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertMachineRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="InsertMachine", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.InsertMachineRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.InsertMachineRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Three strings written in the order orderno, machinename, version. Each one is dropped from
    ''' the XML when it is Nothing, so the service sees a missing element rather than an empty one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InsertMachineRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public machinename As String
        
        ''' <summary>
        ''' version is Order 2, the last child. Adding a member between the existing ones means
        ''' renumbering, so that the written sequence still matches what the service reads.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public version As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The arguments map one to one onto the three fields, in the same order as their elements.
        ''' </summary>
        Public Sub New(ByVal orderno As String, ByVal machinename As String, ByVal version As String)
            MyBase.New
            Me.orderno = orderno
            Me.machinename = machinename
            Me.version = version
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply message for InsertMachine. Its body carries no data, so its arrival only shows that
    ''' the call finished without a fault.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class InsertMachineResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="InsertMachineResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As Global.quaneRex.register.quanerex.com.InsertMachineResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Global.quaneRex.register.quanerex.com.InsertMachineResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty data contract: the reply body on the wire is just the empty response element, and
    ''' nothing is read back from it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InsertMachineResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' Body holding one order number. Like the other string members, a Nothing orderno is omitted
    ''' from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class VerifyOrderNumberRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal orderno As String)
            MyBase.New
            Me.orderno = orderno
        End Sub
    End Class
    
    ''' <summary>
    ''' Same single orderno layout as VerifyOrderNumberRequestBody, kept as its own type so that
    ''' each operation's body has a distinct contract name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNoOfLicensesRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal orderno As String)
            MyBase.New
            Me.orderno = orderno
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for the licence-count lookup: orderno first, custemail second, each omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetNumberOfLicensesUsingOrderNoandEmailRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        ''' <summary>
        ''' The e-mail is written as element custemail after orderno.
        ''' GetNumberOfLicensesUsingOrderNoandEmail in svcSoapClient fills both fields from its
        ''' arguments.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public custemail As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal orderno As String, ByVal custemail As String)
            MyBase.New
            Me.orderno = orderno
            Me.custemail = custemail
        End Sub
    End Class
    
    ''' <summary>
    ''' Same two-field layout as the licence-count body, used by the version lookup. Field names and
    ''' Order values must stay as they are for the same reason.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetVersionNumberUsingOrderNoandEmailRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderno As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public custemail As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal orderno As String, ByVal custemail As String)
            MyBase.New
            Me.orderno = orderno
            Me.custemail = custemail
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply body of the registration-code lookup, carrying a single string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetRegCodeUsingOrderNoandEmailResponseBody
        
        ''' <summary>
        ''' If the reply omits this element, the field stays Nothing. GetRegCodeUsingOrderNoandEmail
        ''' then returns Nothing rather than an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetRegCodeUsingOrderNoandEmailResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetRegCodeUsingOrderNoandEmailResult As String)
            MyBase.New
            Me.GetRegCodeUsingOrderNoandEmailResult = GetRegCodeUsingOrderNoandEmailResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Body for the test URL lookup. The element is named orderID, not orderno as in the machine
    ''' operations, because the element name comes from the field name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetTestURLsByOrderRequestBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public orderID As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the single orderID field. GetTestURLsByOrder below fills the same field itself
        ''' after using the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal orderID As String)
            MyBase.New
            Me.orderID = orderID
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply body for the test URL lookup, holding the list as an ArrayOfString.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetTestURLsByOrderResponseBody
        
        ''' <summary>
        ''' When the reply omits this element, the field stays Nothing, so callers must test for
        ''' Nothing before iterating. An element with no string children gives an empty list
        ''' instead.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetTestURLsByOrderResult As Global.quaneRex.register.quanerex.com.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetTestURLsByOrderResult As Global.quaneRex.register.quanerex.com.ArrayOfString)
            MyBase.New
            Me.GetTestURLsByOrderResult = GetTestURLsByOrderResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Same shape as the test URL reply, used for the production URL list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetProductionURLsByOrderResponseBody
        
        ''' <summary>
        ''' The Nothing versus empty-list rule is the same as for GetTestURLsByOrderResult.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetProductionURLsByOrderResult As Global.quaneRex.register.quanerex.com.ArrayOfString
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetProductionURLsByOrderResult As Global.quaneRex.register.quanerex.com.ArrayOfString)
            MyBase.New
            Me.GetProductionURLsByOrderResult = GetProductionURLsByOrderResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Empty reply body for InsertURLs. Receiving it only confirms that no fault came back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class InsertURLsResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    ''' <summary>
    ''' A list of strings as the service sends it: one "string" element per item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="ArrayOfString", [Namespace]:="http://tempuri.org/", ItemName:="string")>  _
    Public Class ArrayOfString
        Inherits System.Collections.Generic.List(Of String)
    End Class
    
    ''' <summary>
    ''' The WCF contract the client implements. ConfigurationName is the string a client endpoint's
    ''' contract attribute must equal for its configuration to be found. Its namespace matches the
    ''' one on every message and data contract in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://tempuri.org/", ConfigurationName:="register.quanerex.com.svcSoap")>  _
    Public Interface svcSoap
        
        ''' <summary>
        ''' Action is sent as the SOAPAction so the server can route the call. ReplyAction "*" lets
        ''' the client accept a reply whatever action it carries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetNotifications", ReplyAction:="*")>  _
        Function GetNotifications(ByVal request As Global.quaneRex.register.quanerex.com.GetNotificationsRequest) As Global.quaneRex.register.quanerex.com.GetNotificationsResponse
        
        ''' <summary>
        ''' Takes and returns message contracts rather than plain parameters. This is what lets the
        ''' request and reply classes control the exact body XML.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/DetermineIfMachineIsRegistered", ReplyAction:="*")>  _
        Function DetermineIfMachineIsRegistered(ByVal request As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequest) As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredResponse
        
        ''' <summary>
        ''' The public wrapper for this operation hands the licence count back as a String, so any
        ''' numeric use needs a conversion by the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetNumberOfLicensesUsingOrderNoandEmail", ReplyAction:="*")>  _
        Function GetNumberOfLicensesUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetVersionNumberUsingOrderNoandEmail", ReplyAction:="*")>  _
        Function GetVersionNumberUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetRegCodeUsingOrderNoandEmail", ReplyAction:="*")>  _
        Function GetRegCodeUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailResponse
        
        ''' <summary>
        ''' Returns a reply whose body holds an Integer count, unwrapped by
        ''' GetMachinesRegisteredByOrderNo in the client.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetMachinesRegisteredByOrderNo", ReplyAction:="*")>  _
        Function GetMachinesRegisteredByOrderNo(ByVal request As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequest) As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoResponse
        
        ''' <summary>
        ''' InsertMachine still has a reply message, so the call is request-reply and waits for the
        ''' server even though it returns no data.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/InsertMachine", ReplyAction:="*")>  _
        Function InsertMachine(ByVal request As Global.quaneRex.register.quanerex.com.InsertMachineRequest) As Global.quaneRex.register.quanerex.com.InsertMachineResponse
        
        ''' <summary>
        ''' Takes an orderID and a URL in its request body. The public wrapper returns the reply's
        ''' Integer result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/VerifyURLandOrder", ReplyAction:="*")>  _
        Function VerifyURLandOrder(ByVal request As Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequest) As Global.quaneRex.register.quanerex.com.VerifyURLandOrderResponse
        
        ''' <summary>
        ''' Like InsertMachine, this is request-reply with an empty reply body.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/InsertURLs", ReplyAction:="*")>  _
        Function InsertURLs(ByVal request As Global.quaneRex.register.quanerex.com.InsertURLsRequest) As Global.quaneRex.register.quanerex.com.InsertURLsResponse
        
        ''' <summary>
        ''' The test and production URL lists are separate operations with the same request shape,
        ''' each keyed by orderID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetTestURLsByOrder", ReplyAction:="*")>  _
        Function GetTestURLsByOrder(ByVal request As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequest) As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetProductionURLsByOrder", ReplyAction:="*")>  _
        Function GetProductionURLsByOrder(ByVal request As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequest) As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderResponse
        
    End Interface
    
    ''' <summary>
    ''' Combines the contract with IClientChannel, so a channel built from it can be both called and
    ''' opened, closed or aborted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface svcSoapChannel
        Inherits Global.quaneRex.register.quanerex.com.svcSoap, System.ServiceModel.IClientChannel
    End Interface
    
    ''' <summary>
    ''' The client takes its endpoint (address and binding) from the application's configuration:
    ''' system.serviceModel/client/endpoint with contract "register.quanerex.com.svcSoap".
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class svcSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.quaneRex.register.quanerex.com.svcSoap)
        Implements Global.quaneRex.register.quanerex.com.svcSoap
        
        ''' <summary>
        ''' Uses the configured client endpoint for the svcSoap contract. ClientBase throws if the
        ''' configuration has no such endpoint, or more than one, for this contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the endpoint element whose name attribute equals this string, for when the
        ''' configuration lists several endpoints.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Binding and settings come from the named endpoint, but remoteAddress replaces its
        ''' address. This points the same binding at another server.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely; the binding and address are used exactly as given.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ' Mono's HTTP client finishes a call through the caller's SynchronizationContext; on the
        ' screen's thread, which waits for the answer, that wait ran out its timeout. Each call
        ' runs without it.
        Private Function WithoutUiContext(Of T)(ByVal operation As System.Func(Of T)) As T
            ' Current belongs to the calling thread, so the saved value is restored on this same
            ' thread below. It may be Nothing, in which case clearing and restoring change
            ' nothing.
            Dim ui As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            ' Until the Finally runs, code on this thread that reads
            ' SynchronizationContext.Current finds none.
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' The operation runs synchronously on this thread. Its result, or any exception it
                ' throws, passes straight through to the caller.
                Return operation()
            Finally
                ' Runs on every exit path, including faults, timeouts and communication
                ' exceptions, so the calling thread always gets its original context back.
                System.Threading.SynchronizationContext.SetSynchronizationContext(ui)
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetNotifications(ByVal request As Global.quaneRex.register.quanerex.com.GetNotificationsRequest) As Global.quaneRex.register.quanerex.com.GetNotificationsResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetNotifications
            ' Channel is the ClientBase proxy for the endpoint chosen in the constructor. Every
            ' explicit implementation in this class goes through WithoutUiContext, so every
            ' service call, the public wrappers included, runs with the context cleared.
            Return WithoutUiContext(Function() Channel.GetNotifications(request))
        End Function
        
        ''' <summary>
        ''' Flat wrapper: builds the request message and its body from the arguments, sends it
        ''' through the svcSoap interface, and returns the single result from the reply.
        ''' </summary>
        Public Function GetNotifications(ByVal SoftwareCode As String, ByVal SoftwareVersion As String, ByVal PageCode As String, ByVal SoftwareProductCode As String, ByVal tmpActiveInd As Boolean) As String
            Dim inValue As Global.quaneRex.register.quanerex.com.GetNotificationsRequest = New Global.quaneRex.register.quanerex.com.GetNotificationsRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetNotificationsRequestBody()
            inValue.Body.SoftwareCode = SoftwareCode
            inValue.Body.SoftwareVersion = SoftwareVersion
            inValue.Body.PageCode = PageCode
            inValue.Body.SoftwareProductCode = SoftwareProductCode
            inValue.Body.tmpActiveInd = tmpActiveInd
            ' Casting Me to svcSoap routes the call to the explicit implementation above, which is
            ' where the context is cleared. A SOAP fault or timeout surfaces here as an exception.
            Dim retVal As Global.quaneRex.register.quanerex.com.GetNotificationsResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetNotifications(inValue)
            ' If the reply arrived without a body element, Body is Nothing and this line throws.
            Return retVal.Body.GetNotificationsResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_DetermineIfMachineIsRegistered(ByVal request As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequest) As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.DetermineIfMachineIsRegistered
            ' Same context-clearing path as GetNotifications, used for the registration check.
            Return WithoutUiContext(Function() Channel.DetermineIfMachineIsRegistered(request))
        End Function
        
        ''' <summary>
        ''' Sends the two strings as orderno then machinename and returns the reply's Boolean. The
        ''' result is False both for a negative answer and for a reply that leaves the element out.
        ''' </summary>
        Public Function DetermineIfMachineIsRegistered(ByVal orderno As String, ByVal machinename As String) As Boolean
            Dim inValue As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequest = New Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredRequestBody()
            inValue.Body.orderno = orderno
            inValue.Body.machinename = machinename
            ' The interface cast keeps this call on the WithoutUiContext path.
            Dim retVal As Global.quaneRex.register.quanerex.com.DetermineIfMachineIsRegisteredResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).DetermineIfMachineIsRegistered(inValue)
            Return retVal.Body.DetermineIfMachineIsRegisteredResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetNumberOfLicensesUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetNumberOfLicensesUsingOrderNoandEmail
            ' Same pattern for the licence-count lookup.
            Return WithoutUiContext(Function() Channel.GetNumberOfLicensesUsingOrderNoandEmail(request))
        End Function
        
        ''' <summary>
        ''' Returns the licence count as the reply's raw string, for the caller to convert. It is
        ''' Nothing if the reply leaves the element out.
        ''' </summary>
        Public Function GetNumberOfLicensesUsingOrderNoandEmail(ByVal orderno As String, ByVal custemail As String) As String
            Dim inValue As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequest = New Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailRequestBody()
            inValue.Body.orderno = orderno
            inValue.Body.custemail = custemail
            Dim retVal As Global.quaneRex.register.quanerex.com.GetNumberOfLicensesUsingOrderNoandEmailResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetNumberOfLicensesUsingOrderNoandEmail(inValue)
            Return retVal.Body.GetNumberOfLicensesUsingOrderNoandEmailResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetVersionNumberUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetVersionNumberUsingOrderNoandEmail
            Return WithoutUiContext(Function() Channel.GetVersionNumberUsingOrderNoandEmail(request))
        End Function
        
        ''' <summary>
        ''' Same pattern for the version, which also comes back as a string rather than a number.
        ''' </summary>
        Public Function GetVersionNumberUsingOrderNoandEmail(ByVal orderno As String, ByVal custemail As String) As String
            Dim inValue As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequest = New Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailRequestBody()
            inValue.Body.orderno = orderno
            inValue.Body.custemail = custemail
            Dim retVal As Global.quaneRex.register.quanerex.com.GetVersionNumberUsingOrderNoandEmailResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetVersionNumberUsingOrderNoandEmail(inValue)
            Return retVal.Body.GetVersionNumberUsingOrderNoandEmailResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetRegCodeUsingOrderNoandEmail(ByVal request As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequest) As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetRegCodeUsingOrderNoandEmail
            Return WithoutUiContext(Function() Channel.GetRegCodeUsingOrderNoandEmail(request))
        End Function
        
        ''' <summary>
        ''' Returns the registration code carried in GetRegCodeUsingOrderNoandEmailResponseBody, or
        ''' Nothing when the reply omits it.
        ''' </summary>
        Public Function GetRegCodeUsingOrderNoandEmail(ByVal orderno As String, ByVal custemail As String) As String
            Dim inValue As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequest = New Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailRequestBody()
            inValue.Body.orderno = orderno
            inValue.Body.custemail = custemail
            Dim retVal As Global.quaneRex.register.quanerex.com.GetRegCodeUsingOrderNoandEmailResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetRegCodeUsingOrderNoandEmail(inValue)
            Return retVal.Body.GetRegCodeUsingOrderNoandEmailResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetMachinesRegisteredByOrderNo(ByVal request As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequest) As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetMachinesRegisteredByOrderNo
            ' Same context-clearing path, for the machine count.
            Return WithoutUiContext(Function() Channel.GetMachinesRegisteredByOrderNo(request))
        End Function
        
        ''' <summary>
        ''' Returns the number of machines registered for the order. Both an order with no machines
        ''' and a reply without the element give 0.
        ''' </summary>
        Public Function GetMachinesRegisteredByOrderNo(ByVal orderno As String) As Integer
            Dim inValue As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequest = New Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoRequestBody()
            inValue.Body.orderno = orderno
            Dim retVal As Global.quaneRex.register.quanerex.com.GetMachinesRegisteredByOrderNoResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetMachinesRegisteredByOrderNo(inValue)
            Return retVal.Body.GetMachinesRegisteredByOrderNoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_InsertMachine(ByVal request As Global.quaneRex.register.quanerex.com.InsertMachineRequest) As Global.quaneRex.register.quanerex.com.InsertMachineResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.InsertMachine
            ' InsertMachine also goes through WithoutUiContext, even though only the reply's
            ' arrival matters.
            Return WithoutUiContext(Function() Channel.InsertMachine(request))
        End Function
        
        ''' <summary>
        ''' Sends orderno, machinename and version, then blocks until the empty reply arrives. Its
        ''' reply body is empty, so the Sub returns nothing, but a SOAP fault still raises an
        ''' exception here.
        ''' </summary>
        Public Sub InsertMachine(ByVal orderno As String, ByVal machinename As String, ByVal version As String)
            Dim inValue As Global.quaneRex.register.quanerex.com.InsertMachineRequest = New Global.quaneRex.register.quanerex.com.InsertMachineRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.InsertMachineRequestBody()
            inValue.Body.orderno = orderno
            inValue.Body.machinename = machinename
            inValue.Body.version = version
            Dim retVal As Global.quaneRex.register.quanerex.com.InsertMachineResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).InsertMachine(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_VerifyURLandOrder(ByVal request As Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequest) As Global.quaneRex.register.quanerex.com.VerifyURLandOrderResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.VerifyURLandOrder
            ' Same context-clearing path, for the URL check.
            Return WithoutUiContext(Function() Channel.VerifyURLandOrder(request))
        End Function
        
        ''' <summary>
        ''' Sends orderID and URL and returns the reply's Integer. An omitted element reads back as
        ''' 0.
        ''' </summary>
        Public Function VerifyURLandOrder(ByVal orderID As String, ByVal URL As String) As Integer
            Dim inValue As Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequest = New Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.VerifyURLandOrderRequestBody()
            inValue.Body.orderID = orderID
            inValue.Body.URL = URL
            Dim retVal As Global.quaneRex.register.quanerex.com.VerifyURLandOrderResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).VerifyURLandOrder(inValue)
            Return retVal.Body.VerifyURLandOrderResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_InsertURLs(ByVal request As Global.quaneRex.register.quanerex.com.InsertURLsRequest) As Global.quaneRex.register.quanerex.com.InsertURLsResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.InsertURLs
            ' Same context-clearing path, for storing URLs.
            Return WithoutUiContext(Function() Channel.InsertURLs(request))
        End Function
        
        ''' <summary>
        ''' Sends the test and production URLs for one order in a single request. Like
        ''' InsertMachine, it returns once the empty reply has arrived or raises on a fault.
        ''' </summary>
        Public Sub InsertURLs(ByVal orderID As String, ByVal testURL As String, ByVal prodURL As String)
            Dim inValue As Global.quaneRex.register.quanerex.com.InsertURLsRequest = New Global.quaneRex.register.quanerex.com.InsertURLsRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.InsertURLsRequestBody()
            inValue.Body.orderID = orderID
            inValue.Body.testURL = testURL
            inValue.Body.prodURL = prodURL
            Dim retVal As Global.quaneRex.register.quanerex.com.InsertURLsResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).InsertURLs(inValue)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetTestURLsByOrder(ByVal request As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequest) As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetTestURLsByOrder
            ' Same context-clearing path, for the test URL list.
            Return WithoutUiContext(Function() Channel.GetTestURLsByOrder(request))
        End Function
        
        ''' <summary>
        ''' Returns the reply's ArrayOfString unchanged. It is Nothing when the reply omits the
        ''' list, so callers check before using it.
        ''' </summary>
        Public Function GetTestURLsByOrder(ByVal orderID As String) As Global.quaneRex.register.quanerex.com.ArrayOfString
            Dim inValue As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequest = New Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetTestURLsByOrderRequestBody()
            inValue.Body.orderID = orderID
            Dim retVal As Global.quaneRex.register.quanerex.com.GetTestURLsByOrderResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetTestURLsByOrder(inValue)
            Return retVal.Body.GetTestURLsByOrderResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function quaneRex_register_quanerex_com_svcSoap_GetProductionURLsByOrder(ByVal request As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequest) As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderResponse Implements Global.quaneRex.register.quanerex.com.svcSoap.GetProductionURLsByOrder
            ' Same context-clearing path, for the production URL list.
            Return WithoutUiContext(Function() Channel.GetProductionURLsByOrder(request))
        End Function
        
        ''' <summary>
        ''' Mirrors GetTestURLsByOrder for the production list, with the same Nothing case when the
        ''' element is absent.
        ''' </summary>
        Public Function GetProductionURLsByOrder(ByVal orderID As String) As Global.quaneRex.register.quanerex.com.ArrayOfString
            Dim inValue As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequest = New Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequest()
            inValue.Body = New Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderRequestBody()
            inValue.Body.orderID = orderID
            Dim retVal As Global.quaneRex.register.quanerex.com.GetProductionURLsByOrderResponse = CType(Me,Global.quaneRex.register.quanerex.com.svcSoap).GetProductionURLsByOrder(inValue)
            Return retVal.Body.GetProductionURLsByOrderResult
        End Function
        
    End Class
End Namespace
