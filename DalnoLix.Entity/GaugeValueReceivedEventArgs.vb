' Event data for a received gauge value: the generic class holds the value type, a value of any
' type and optional extra data. The non-generic class fixes the value to nullable Decimal by
' forwarding its arguments to the base constructors.
Imports DalnoLix.ShareModule

Public Class GaugeValueReceivedEventArgs(Of T)
	Inherits EventArgs
	''' <summary>
	''' Leaves the additional data as Nothing.
	''' </summary>
	Public Sub New(pGaugeValueType As EnumGaugeValueType, pGaugeValue As T)
		mGaugeValueType = pGaugeValueType
		mValue = pGaugeValue
	End Sub
	Public Sub New(pGaugeValueType As EnumGaugeValueType, pGaugeValue As T, pAdditionalData As Object)
		mGaugeValueType = pGaugeValueType
		mValue = pGaugeValue
        mAdditionalData = pAdditionalData
    End Sub


	Public mGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType
	Public mValue As T

	Public mAdditionalData As Object '计划量的数据
End Class


Public Class GaugeValueReceivedEventArgs
	Inherits GaugeValueReceivedEventArgs(Of Decimal?)

	Public Sub New(pGaugeValueType As EnumGaugeValueType, pGaugeValue As Decimal?)
		MyBase.New(pGaugeValueType, pGaugeValue)
	End Sub

	Public Sub New(pGaugeValueType As EnumGaugeValueType, pGaugeValue As Decimal?, pAdditionalData As Object)
		MyBase.New(pGaugeValueType, pGaugeValue, pAdditionalData)
	End Sub
End Class
