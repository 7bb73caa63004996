' Defines the SOAP message contracts and the WCF client proxy for three remote operations, each of
' which takes one string and returns one string. Every request and response is an unwrapped
' message contract whose single Body member becomes the operation's element, and each body is a
' data contract holding that string. The client offers two forms per operation: a string-in,
' string-out method that builds the request message, and an explicit interface implementation that
' hands that message to the channel. TankFarmAgent builds this client for each export, replaces
' its endpoint address and calls the insertOilBaseReal and insertOilBaseRealStockDaily string
' methods. Option Strict Off allows implicit narrowing conversions throughout the file.
Option Strict Off
Option Explicit On

Imports System

Namespace SyvotorLiquidLevelService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertOilBaseRealRequest
        
        ''' <summary>
        ''' Because IsWrapped is False, there is no extra wrapper element: Body itself is serialized
        ''' as the insertOilBaseReal element inside the SOAP body. Order 0 makes it the first and
        ''' only body part.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertOilBaseReal", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertOilBaseRealRequestBody
        
        ''' <summary>
        ''' The parameterless form leaves Body as Nothing; the client's string methods assign Body
        ''' right after constructing the request.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertOilBaseRealRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertOilBaseRealResponse
        
        ''' <summary>
        ''' The response element name is the request name plus Response, and the proxy reads the
        ''' returned string out of this Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertOilBaseRealResponse", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertOilBaseRealResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertOilBaseRealResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertOilBaseRealResponseBody
        
        ''' <summary>
        ''' With EmitDefaultValue False, the element is left out entirely when the string is Nothing
        ''' instead of being sent as a nil element. The empty data contract namespace keeps child
        ''' elements unqualified.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public [return] As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name is bracketed because return is a VB keyword; on the wire the element is still
        ''' named return.
        ''' </summary>
        Public Sub New(ByVal [return] As String)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertOilBaseRealStockDailyRequest
        
        ''' <summary>
        ''' Request message for the daily stock operation, which carries the daily JSON that
        ''' TankFarmAgent sends.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertOilBaseRealStockDaily", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertOilBaseRealStockDailyRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertOilBaseRealStockDailyRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertOilBaseRealStockDailyRequestBody
        
        ''' <summary>
        ''' arg0 carries the whole JSON payload as a single string. Like the response field, it is
        ''' omitted from the message when it is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public arg0 As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal arg0 As String)
            MyBase.New
            Me.arg0 = arg0
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertOilBaseRealStockDailyResponse
        
        ''' <summary>
        ''' Response message for the daily operation; the daily string method reads it the same way
        ''' as the real-data response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertOilBaseRealStockDailyResponse", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertOilBaseRealStockDailyResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertOilBaseRealStockDailyResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertRealDataRequest
        
        ''' <summary>
        ''' Request message for the third operation, insertRealData, which TankFarmAgent does not
        ''' call.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertRealData", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertRealDataRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertRealDataRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class insertRealDataResponse
        
        ''' <summary>
        ''' Response message for insertRealData, unpacked by the client's insertRealData string
        ''' method.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="insertRealDataResponse", [Namespace]:="http://yourcompany.com/", Order:=0)>  _
        Public Body As insertRealDataResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As insertRealDataResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class centerservicebeanDelegateClient
        Inherits System.ServiceModel.ClientBase(Of DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate)
        Implements DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate
        
        ''' <summary>
        ''' Reads the endpoint for this contract from the application configuration. ClientBase
        ''' throws when no matching endpoint, or more than one, is configured. TankFarmAgent uses
        ''' this constructor and then overwrites Endpoint.Address.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration but replaces its address with the given string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and address directly from the caller without reading configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Passes the whole message to the channel, which performs the SOAP call synchronously.
        ''' Transport failures, such as an unreachable endpoint, surface here as exceptions.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SyvotorLiquidLevelService_centerservicebeanDelegate_insertOilBaseReal(ByVal request As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealRequest) As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealResponse Implements DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate.insertOilBaseReal
            Return MyBase.Channel.insertOilBaseReal(request)
        End Function
        
        ''' <summary>
        ''' Wraps arg0 in a request message, sends it through the interface member and returns the
        ''' response string. If the reply's return element is absent, the result is Nothing, since
        ''' EmitDefaultValue False lets absence stand for Nothing.
        ''' </summary>
        Public Function insertOilBaseReal(ByVal arg0 As String) As String
            Dim inValue As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealRequest = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealRequest()
            inValue.Body = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealRequestBody()
            inValue.Body.arg0 = arg0
            ' The cast sends the call through the interface member, which this class implements
            ' with the channel-calling method above.
            Dim retVal As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealResponse = CType(Me,DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate).insertOilBaseReal(inValue)
            Return retVal.Body.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SyvotorLiquidLevelService_centerservicebeanDelegate_insertOilBaseRealStockDaily(ByVal request As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyRequest) As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyResponse Implements DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate.insertOilBaseRealStockDaily
            ' Same channel hand-off as for insertOilBaseReal, for the daily operation.
            Return MyBase.Channel.insertOilBaseRealStockDaily(request)
        End Function
        
        ''' <summary>
        ''' Wraps the daily payload the same way; TankFarmAgent passes the serialized DataDailyArgs
        ''' here.
        ''' </summary>
        Public Function insertOilBaseRealStockDaily(ByVal arg0 As String) As String
            Dim inValue As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyRequest = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyRequest()
            inValue.Body = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyRequestBody()
            inValue.Body.arg0 = arg0
            Dim retVal As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertOilBaseRealStockDailyResponse = CType(Me,DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate).insertOilBaseRealStockDaily(inValue)
            Return retVal.Body.[return]
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SyvotorLiquidLevelService_centerservicebeanDelegate_insertRealData(ByVal request As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataRequest) As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataResponse Implements DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate.insertRealData
            ' Channel hand-off for insertRealData.
            Return MyBase.Channel.insertRealData(request)
        End Function
        
        ''' <summary>
        ''' Wraps insertRealData the same way as the other two string methods.
        ''' </summary>
        Public Function insertRealData(ByVal arg0 As String) As String
            Dim inValue As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataRequest = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataRequest()
            inValue.Body = New DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataRequestBody()
            inValue.Body.arg0 = arg0
            Dim retVal As DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.insertRealDataResponse = CType(Me,DalnoLix.Extends.TallaRex.SyvotorLiquidLevelService.centerservicebeanDelegate).insertRealData(inValue)
            Return retVal.Body.[return]
        End Function
    End Class
End Namespace
