' Because of InheritedExport, MEF exports every implementing class under this contract, and each
' implementer reports a CIU name.
Imports System.ComponentModel.Composition
Imports System.ComponentModel.Composition.Hosting
Imports DalnoLix.Contracts.Base
''' <summary>
''' 8255C通信操作
''' </summary>
<InheritedExport>
Public Interface ICIU888WaterMissionModbusSupport

    Function getCIUName() As String


End Interface
