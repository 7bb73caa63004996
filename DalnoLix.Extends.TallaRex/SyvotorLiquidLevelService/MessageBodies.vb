Option Strict Off
Option Explicit On

Imports System

' The body types of the service's messages that the client above names and no file held, written
' as their siblings insertOilBaseRealStockDailyRequestBody and insertOilBaseRealResponseBody are:
' a request carries the JSON text as arg0, a reply carries it as return, both without a namespace.
Namespace SyvotorLiquidLevelService

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertOilBaseRealRequestBody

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

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertOilBaseRealStockDailyResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public [return] As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal [return] As String)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertRealDataRequestBody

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

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="")>  _
    Partial Public Class insertRealDataResponseBody

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public [return] As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal [return] As String)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
End Namespace
