' Declares a WCF service contract with three operations, each taking one request message object
' and returning its matching response message object. Clients call these through a channel or
' proxy built on this interface.
Option Strict On
Option Explicit On


Namespace SyvotorLiquidLevelService
    
    ''' <summary>
    ''' ConfigurationName is the contract name that client endpoint configuration must use to bind
    ''' to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://yourcompany.com/", ConfigurationName:="SyvotorLiquidLevelService.centerservicebeanDelegate")>  _
    Public Interface centerservicebeanDelegate
        
        ''' <summary>
        ''' An empty Action sends no specific SOAP action, and a ReplyAction of "*" accepts any
        ''' reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function insertOilBaseReal(ByVal request As SyvotorLiquidLevelService.insertOilBaseRealRequest) As SyvotorLiquidLevelService.insertOilBaseRealResponse
        
        ''' <summary>
        ''' Uses the same Action and ReplyAction settings as insertOilBaseReal.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function insertOilBaseRealStockDaily(ByVal request As SyvotorLiquidLevelService.insertOilBaseRealStockDailyRequest) As SyvotorLiquidLevelService.insertOilBaseRealStockDailyResponse
        
        ''' <summary>
        ''' Also uses an empty Action and a "*" ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function insertRealData(ByVal request As SyvotorLiquidLevelService.insertRealDataRequest) As SyvotorLiquidLevelService.insertRealDataResponse
    End Interface
    
End Namespace
