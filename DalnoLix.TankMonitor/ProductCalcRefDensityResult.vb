''' <summary>
''' Bundles three nullable doubles: reference density, VCF and temperature amendment value.
''' </summary>
Public Class ProductCalcRefDensityResult
	Public mRefDensity As Nullable(Of Double)
	Public mVCF As Nullable(Of Double)
	Public mTemperatureAmendValue As Nullable(Of Double)
End Class
