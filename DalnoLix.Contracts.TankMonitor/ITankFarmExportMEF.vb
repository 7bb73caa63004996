' MEF contract: InheritedExport makes every implementing type exportable, and init receives the
' ITMHostView the component works against.
Imports System.ComponentModel.Composition
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base

''' <summary>
''' 数据存取主界面的接口.
''' </summary>
<InheritedExport>
Public Interface ITankFarmExportMEF
    Inherits IMEFBase
    Function init(ByVal pHost As ITMHostView) As ISuccessFailResult
    Function start() As ISuccessFailResult

End Interface
