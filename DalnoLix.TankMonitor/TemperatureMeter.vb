''' <summary>
''' Holds one temperature point: install height and value, each exposed both as a public field and
''' as a property, plus public fields mInstallMI and mLaterValue, with no logic connecting them.
''' </summary>
Public Class TemperatureMeter
    Public _InstallHeight As Double
    Public Property mInstallHeight() As Double
        Get
            Return _InstallHeight
        End Get
        Set(ByVal value As Double)
            _InstallHeight = value
        End Set
    End Property
    Public mInstallMI As Double

    Public _Value As Double


    Public Property mValue() As Double
        Get
            Return _Value
        End Get
        Set(ByVal value As Double)
            _Value = value
        End Set
    End Property

    Public mLaterValue As Double


End Class
