' Converts, rounds and formats measurement values across three unit configurations held by the
' class. The default configuration describes how values are stored, the UI configuration decides
' display units and decimal places, and the gauge configuration describes readings from
' instruments. The private change*Unit methods do the arithmetic between two units of one class.
' The *ToUI, *FromUI, *UIToDefault and *FromGauge methods choose source and target units from
' _Default, _ConfigUI and _GaugeUnit, and then round with the places of the target side. The
' format* methods and Format, through the IFormatProvider role, build display strings on top of
' these, while the bound getters give min, max and step values for the UI unit in use; load
' replaces the UI and gauge configurations from the store, so earlier calls see the entities built
' in the constructor.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share

Partial Public Class UnitManagerBase
    Implements DalnoLix.Contracts.Base.IUnitManager, IFormatProvider, ICustomFormatter, IDisposable
    Implements Contracts.Base.V1.IUnitManagerV1
#Region "Constructor and Init"

    ''' <summary>
    ''' Holds the units and decimal places in which values are stored. Every mDefault* property,
    ''' getDefaultDecimalPlace and getDefaultUnitText read it, and unlike the UI and gauge
    ''' configurations it is not touched by load.
    ''' </summary>
    Private _Default As New UnitConfigEntity

    ''' <summary>
    ''' UI configuration keyed by a fixed owner GUID and the TankMonitor module. Its mOwnerGID and
    ''' mClassName are what load and save use to find the stored record, so the GUID must stay the
    ''' same for saved settings to be found again.
    ''' </summary>
    Private _ConfigUI As New UnitConfigEntity(New Guid("{CCB80763-6CE2-47A8-9C2A-7BBB2EAB027B}"), Contracts.Base.ExtendModuleEnum.TankMonitor)

    ''' <summary>
    ''' Rebuilds the UI, gauge and default configuration entities so each instance starts from fresh
    ''' objects with the same fixed keys as the field initialisers; _GaugeUnit is declared in the
    ''' other part of the class.
    ''' </summary>
    Sub New()
        _ConfigUI = New UnitConfigEntity(New Guid("{CCB80763-6CE2-47A8-9C2A-7BBB2EAB027B}"), Contracts.Base.ExtendModuleEnum.TankMonitor)
        _GaugeUnit = New UnitConfigEntity(New Guid("{1A9FA338-74E6-4FE2-993D-3978073BA173}"), Contracts.Base.ExtendModuleEnum.TankMonitor)
        _Default = New UnitConfigEntity
    End Sub

    ''' <summary>
    ''' Performs no setup and always reports success; the shared constructor calls it right after
    ''' creating the singleton.
    ''' </summary>
    Public Function init() As SuccessFailResult
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Replaces the UI configuration and then the gauge configuration with the stored entities
    ''' found by each one's owner GID and class name. The UI step runs first and a failure there
    ''' returns at once, so the gauge configuration is left as it was. The connection string is
    ''' passed through to AppDataProxy for both reads.
    ''' </summary>
    Public Function load(pConnectionString As String) As SuccessFailResult
        'Load UI config
        Try
            ' If the read throws, the assignment never happens and _ConfigUI keeps its previous
            ' entity; if initForUI throws afterwards, the newly read entity stays in place.
            _ConfigUI = AppDataProxy.getOneOrNewForBase(Of UnitConfigEntity)(_ConfigUI.mOwnerGID,
                                                                             _ConfigUI.mClassName, pConnectionString)
            ' initForUI runs only on the UI configuration; the gauge entity is used exactly as
            ' read.
            _ConfigUI.initForUI()
        Catch ex As Exception
            ' The message joins two resource strings, and the caught exception is handed to the
            ' failure result together with it.
            Return SuccessFailResult.createFailResultAutoConcat(String.Format("{0}{1}", My.Resources.rsLoadUIUnitConfigInfo, My.Resources.rsFail), ex)
        End Try

        Try
            ' The current _GaugeUnit supplies the lookup key, so the read uses the same GUID and
            ' class name as the entity it replaces.
            _GaugeUnit = AppDataProxy.getOneOrNewForBase(Of UnitConfigEntity)(_GaugeUnit.mOwnerGID,
                                                                             _GaugeUnit.mClassName, pConnectionString)
        Catch ex As Exception
            Return SuccessFailResult.createFailResultAutoConcat(String.Format("{0}{1}", My.Resources.rsLoadCIUUnitConfigInfo, My.Resources.rsFail), ex)
        End Try

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Writes only the UI configuration through AppDataProxy, keyed by its owner GID and class
    ''' name; the gauge and default configurations are not saved here. After Dispose has set
    ''' _ConfigUI to Nothing the method returns mDoNothing instead of saving.
    ''' </summary>
    Public Function save(pConnection As IDbConnection) As SuccessFailResult
        If _ConfigUI IsNot Nothing Then
            Return AppDataProxy.saveObjectForBase(_ConfigUI.mOwnerGID, _ConfigUI.mClassName, _ConfigUI,
                                                       pConnection)
        Else
            Return SuccessFailResult.mDoNothing
        End If

    End Function
#End Region

#Region "ICustomFormatter"
    ''' <summary>
    ''' Called by String.Format and similar APIs once GetFormat has returned this object. With no
    ''' format string the value is formatted normally and Nothing becomes an empty string. With a
    ''' format that names an EMUnitClass member or is a plain digit string, a numeric argument is
    ''' converted from default to UI units through formatToUIByUnitClass, so "{0:Density}" with 850
    ''' goes through formatDensityToUI. Any other format is handed to the argument's own
    ''' IFormattable.ToString.
    ''' </summary>
    Public Function Format(format1 As String, arg As Object, formatProvider As IFormatProvider) As String Implements ICustomFormatter.Format, Contracts.Base.IUnitManager.Format
        If String.IsNullOrEmpty(format1) Then
            If TypeOf arg Is IFormattable Then
                ' format1 is empty or Nothing in this branch, which IFormattable implementations
                ' treat as their general format.
                Return CType(arg, IFormattable).ToString(format1, formatProvider)
            ElseIf arg Is Nothing Then
                Return String.Empty
            Else
                Return arg.ToString()
            End If
        Else
            'Customizer
            If arg Is Nothing Then
                ' A null argument gives an empty string whatever the format asks for.
                Return String.Empty
            ElseIf IsNumeric(arg) Then
                ' Enum.IsDefined on a string is case-sensitive, so "length" is not matched and
                ' falls to ordinary numeric formatting, as do standard formats such as "F2" and
                ' patterns such as "0" or "0.00". A plain digit code without a leading zero is
                ' parsed even if no member has that value, and such a class reaches the generic
                ' branch of formatToUIByUnitClass.
                Dim vCode As Integer
                If (Integer.TryParse(format1, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, vCode) AndAlso Not format1.StartsWith("0")) OrElse System.Enum.IsDefined(GetType(Contracts.Base.EMUnitClass), format1) Then
                    ' Enum.Parse accepts both a member name and a digit string, so both kinds of
                    ' format let through by the test above map to a unit class here.
                    Dim vUnitClass As Contracts.Base.EMUnitClass = CType([Enum].Parse(GetType(Contracts.Base.EMUnitClass), format1), Contracts.Base.EMUnitClass)

                    ' Convert.ToDecimal also accepts numeric strings, since IsNumeric lets them
                    ' through; a number outside the Decimal range throws OverflowException here.
                    Return formatToUIByUnitClass(vUnitClass, Convert.ToDecimal(arg))
                ElseIf TypeOf arg Is IFormattable Then
                    Return CType(arg, IFormattable).ToString(format1, formatProvider)
                Else
                    ' Reached for numeric strings, which are not IFormattable; the string comes
                    ' back as given and the format is ignored.
                    Return arg.ToString()
                End If
                'Check if it's format
            Else
                ' Non-numeric arguments ignore the format and use ToString, so a DateTime with
                ' "yyyy" is not formatted by that pattern.
                Return arg.ToString()
            End If

        End If

    End Function

    ''' <summary>
    ''' Returns this object only when asked for an ICustomFormatter, which is how String.Format with
    ''' this provider finds Format. Requests for NumberFormatInfo or DateTimeFormatInfo get Nothing,
    ''' so IFormattable.ToString calls that receive this provider fall back to the current culture.
    ''' </summary>
    Public Function GetFormat(formatType As Type) As Object Implements IFormatProvider.GetFormat, Contracts.Base.IUnitManager.GetFormat
        If formatType Is GetType(ICustomFormatter) Then
            Return Me
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "IDisposable Support"
    ''' <summary>
    ''' Set after the first Dispose call so later calls skip the clean-up.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls


    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            _ConfigUI = Nothing
            _Default = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this object, since the clean-up has already
        ' been done.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "Change from Unit to Unit"
    ''' <summary>
    ''' Converts between kg/m3 and t/m3 with a factor of 1000, so 850 kg/m3 becomes 0.85 t/m3 and
    ''' back. An unrecognised source unit returns the value unchanged, while a recognised source
    ''' with an unrecognised target throws UnitChangeException.
    ''' </summary>
    Public Function changeDensityUnit(pValue As Decimal, pFrom As Contracts.Base.EMDensityUnit, pTo As Contracts.Base.EMDensityUnit) As Decimal Implements Contracts.Base.IUnitManager.changeDensityUnit
        If pFrom = Contracts.Base.EMDensityUnit.Kgm3 Then
            Select Case pTo
                Case Contracts.Base.EMDensityUnit.Kgm3
                    Return pValue
                Case Contracts.Base.EMDensityUnit.tm3
                    Return pValue / 1000
                Case Else
                    ' The message names the source unit, because the format receives the fixed
                    ' source symbol rather than the unknown target.
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "kg/m3"))
            End Select
        ElseIf pFrom = Contracts.Base.EMDensityUnit.tm3 Then
            Select Case pTo
                Case Contracts.Base.EMDensityUnit.Kgm3
                    Return pValue * 1000
                Case Contracts.Base.EMDensityUnit.tm3
                    Return pValue
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "t/m3"))
            End Select
        Else
            ' Any source other than the two density units, including 0 or an undefined value,
            ' passes the value through without looking at pTo.
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Converts between C and C100, where one C equals 100 C100, so 25.5 becomes 2550 and 2550
    ''' becomes 25.5. It is Private yet reachable through IUnitManager.changeTemperatureUnit, which
    ''' it implements. Unknown source units return the value as is; an unknown target throws
    ''' UnitChangeException.
    ''' </summary>
    Private Function changeTemperatureUnit(pValue As Decimal, pFrom As Contracts.Base.EMTemperatureUnit, pTo As Contracts.Base.EMTemperatureUnit) As Decimal Implements Contracts.Base.IUnitManager.changeTemperatureUnit
        If pFrom = Contracts.Base.EMTemperatureUnit.C Then
            Select Case pTo
                Case Contracts.Base.EMTemperatureUnit.C
                    Return pValue
                Case Contracts.Base.EMTemperatureUnit.C100
                    Return pValue * 100
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "℃"))
            End Select
        ElseIf pFrom = Contracts.Base.EMTemperatureUnit.C100 Then
            Select Case pTo
                Case Contracts.Base.EMTemperatureUnit.C
                    ' 100.0 is a Double literal, so this division runs in Double and the result is
                    ' narrowed back to Decimal on return; the other branches stay in Decimal.
                    Return pValue / 100.0
                Case Contracts.Base.EMTemperatureUnit.C100
                    Return pValue
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "100℃"))
            End Select
        End If
        ' Reached only when the source is neither C nor C100, since both handled branches return
        ' or throw.
        Return pValue
    End Function

    ''' <summary>
    ''' Converts between Lt and Ukg with a factor of 1000, so 2500 Lt gives 2.5 Ukg; getUnitSymbol
    ''' shows Ukg as a cubic-metre sign. A handled source with an unhandled target throws
    ''' UnitChangeException.
    ''' </summary>
    Private Function changeVolumeUnit(n1 As Decimal, eFrom As Contracts.Base.EMVolumeUnit,
                                            eTo As Contracts.Base.EMVolumeUnit) As Decimal Implements Contracts.Base.IUnitManager.changeVolumeUnit
        If eFrom = Contracts.Base.EMVolumeUnit.Lt Then
            Select Case eTo
                Case Contracts.Base.EMVolumeUnit.Lt
                    Return n1
                Case Contracts.Base.EMVolumeUnit.Ukg
                    Return n1 / 1000
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "L"))
            End Select
        ElseIf eFrom = Contracts.Base.EMVolumeUnit.Ukg Then
            Select Case eTo
                Case Contracts.Base.EMVolumeUnit.Lt
                    Return n1 * 1000
                Case Contracts.Base.EMVolumeUnit.Ukg
                    Return n1
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "M3"))
            End Select
        Else
            ' Sources outside Lt and Ukg, M3f among them, come back unchanged whatever eTo is.
            Return n1
        End If
    End Function

    Private Function changeVolumeFlowUnit(pValue As Decimal, eFrom As Contracts.Base.EMVolumeFlowUnit,
                                          eTo As Contracts.Base.EMVolumeFlowUnit) As Decimal
        If eFrom = Contracts.Base.EMVolumeFlowUnit.M3h Then
            Return pValue
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Converts among weTon, weKg, weGram and wePound; the source selects the branch and the target
    ''' selects the case. An unrecognised source returns the input, and a handled source with an
    ''' unhandled target throws UnitChangeException.
    ''' </summary>
    Private Function changeWeightUnit(n1 As Decimal, eFrom As Contracts.Base.EMWeightUnit,
                                    eTo As Contracts.Base.EMWeightUnit) As Decimal Implements Contracts.Base.IUnitManager.changeWeightUnit
        ' Zero returns before any unit check, so even an unknown target does not throw when the
        ' value is 0.
        If n1 = 0 Then
            Return 0
        End If
        ' Factors relative to one weTon: weKg 1000, weGram 1000000, wePound 1000/0.4536. Example: 2 t is
        ' 2000 kg and about 4409.17 lb. Every branch uses these same factors, so a round trip
        ' returns the input apart from rounding.
        If eFrom = Contracts.Base.EMWeightUnit.weTon Then
            Select Case eTo
                Case Contracts.Base.EMWeightUnit.weTon
                    Return n1
                Case Contracts.Base.EMWeightUnit.weKg
                    Return n1 * 1000
                Case Contracts.Base.EMWeightUnit.weGram
                    Return n1 * 1000 * 1000
                Case Contracts.Base.EMWeightUnit.wePound
                    ' 0.4536 is a Double literal, so pound arithmetic runs in Double and is
                    ' narrowed to Decimal on return; 1 t gives about 2204.59 lb.
                    Return n1 * 1000 / 0.4536
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "T"))
            End Select
        ElseIf eFrom = Contracts.Base.EMWeightUnit.weKg Then
            Select Case eTo
                Case Contracts.Base.EMWeightUnit.weTon
                    Return n1 / 1000
                Case Contracts.Base.EMWeightUnit.weKg
                    Return n1
                Case Contracts.Base.EMWeightUnit.weGram
                    Return n1 * 1000
                Case Contracts.Base.EMWeightUnit.wePound
                    Return n1 / 0.4536
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "KG"))
            End Select
        ElseIf eFrom = Contracts.Base.EMWeightUnit.wePound Then
            Select Case eTo
                Case Contracts.Base.EMWeightUnit.weTon
                    Return n1 * 0.4536 / 1000
                Case Contracts.Base.EMWeightUnit.weKg
                    Return n1 * 0.4536
                Case Contracts.Base.EMWeightUnit.weGram
                    Return n1 * 0.4536 * 1000
                Case Contracts.Base.EMWeightUnit.wePound
                    Return n1
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "LB"))
            End Select
        ElseIf eFrom = Contracts.Base.EMWeightUnit.weGram Then
            Select Case eTo
                Case Contracts.Base.EMWeightUnit.weTon
                    Return n1 / 1000 / 1000
                Case Contracts.Base.EMWeightUnit.weKg
                    Return n1 / 1000
                Case Contracts.Base.EMWeightUnit.weGram
                    Return n1
                Case Contracts.Base.EMWeightUnit.wePound
                    Return n1 / 1000 / 0.4536
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "KG"))
            End Select
        Else
            ' An unhandled source returns n1 without checking eTo, so an unknown pair only throws
            ' when the source is one of the four weight units above.
            Return n1
        End If
    End Function

    ''' <summary>
    ''' Takes a nullable value and returns 0 for both Nothing and zero before looking at units. The
    ''' source unit picks a branch with a fixed chain of factors for each target. A source outside
    ''' the five handled units returns the value unchanged, and an unhandled target throws
    ''' UnitChangeException. changeToUIByClass, timeSpanDefaultToUI and changeUIToDefaultByClass
    ''' pass the default and UI units of the TimeSpan class.
    ''' </summary>
    Public Function changeTimeSpanUnit(pValue As Decimal?, eFrom As Contracts.Base.EMTimeSpan,
                                      eTo As Contracts.Base.EMTimeSpan) As Decimal Implements Contracts.Base.IUnitManager.changeTimeSpanUnit
        If pValue Is Nothing Then
            Return 0
        ElseIf pValue = 0 Then
            Return 0
        Else
            If eFrom = Contracts.Base.EMTimeSpan.MicrosecondUnit Then
                Select Case eTo
                    Case Contracts.Base.EMTimeSpan.MicrosecondUnit
                        ' The Decimal? is unwrapped into the Decimal result; pValue cannot be
                        ' Nothing here because of the check above.
                        Return pValue
                    Case Contracts.Base.EMTimeSpan.MillisecondUnit
                        Return pValue / 1000
                    Case Contracts.Base.EMTimeSpan.SecondUnit
                        Return pValue / 1000 / 60
                    Case Contracts.Base.EMTimeSpan.MinuteUnit
                        Return pValue / 1000 / 60 / 60
                    Case Contracts.Base.EMTimeSpan.HourUnit
                        Return pValue / 1000 / 60 / 60 / 24
                    Case Else
                        Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "MS"))
                End Select
            ElseIf eFrom = Contracts.Base.EMTimeSpan.MillisecondUnit Then
                Select Case eTo
                    Case Contracts.Base.EMTimeSpan.MicrosecondUnit
                        Return pValue * 1000
                    Case Contracts.Base.EMTimeSpan.MillisecondUnit
                        Return pValue
                    Case Contracts.Base.EMTimeSpan.SecondUnit
                        Return pValue / 60
                    Case Contracts.Base.EMTimeSpan.MinuteUnit
                        Return pValue / 60 / 60
                    Case Contracts.Base.EMTimeSpan.HourUnit
                        Return pValue / 60 / 60 / 24
                    Case Else
                        Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "Second"))
                End Select
            ElseIf eFrom = Contracts.Base.EMTimeSpan.SecondUnit Then
                Select Case eTo
                    Case Contracts.Base.EMTimeSpan.MicrosecondUnit
                        Return pValue * 60 * 1000
                    Case Contracts.Base.EMTimeSpan.MillisecondUnit
                        Return pValue * 60
                    Case Contracts.Base.EMTimeSpan.SecondUnit
                        Return pValue
                    Case Contracts.Base.EMTimeSpan.MinuteUnit
                        Return pValue / 60
                    Case Contracts.Base.EMTimeSpan.HourUnit
                        Return pValue / 60 / 24
                    Case Else
                        Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "Minute"))
                End Select
            ElseIf eFrom = Contracts.Base.EMTimeSpan.MinuteUnit Then
                Select Case eTo
                    Case Contracts.Base.EMTimeSpan.MicrosecondUnit
                        Return pValue * 60 * 60 * 1000
                    Case Contracts.Base.EMTimeSpan.MillisecondUnit
                        Return pValue * 60 * 60
                    Case Contracts.Base.EMTimeSpan.SecondUnit
                        Return pValue * 60
                    Case Contracts.Base.EMTimeSpan.MinuteUnit
                        Return pValue
                    Case Contracts.Base.EMTimeSpan.HourUnit
                        Return pValue / 24
                    Case Else
                        Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "Hour"))
                End Select
            ElseIf eFrom = Contracts.Base.EMTimeSpan.HourUnit Then
                Select Case eTo
                    Case Contracts.Base.EMTimeSpan.MicrosecondUnit
                        Return pValue * 24 * 60 * 60 * 1000
                    Case Contracts.Base.EMTimeSpan.MillisecondUnit
                        Return pValue * 24 * 60 * 60
                    Case Contracts.Base.EMTimeSpan.SecondUnit
                        Return pValue * 24 * 60
                    Case Contracts.Base.EMTimeSpan.MinuteUnit
                        Return pValue * 24
                    Case Contracts.Base.EMTimeSpan.HourUnit
                        Return pValue
                    Case Else
                        Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "Day"))
                End Select
            Else
                ' A source outside the handled units skips the target check and returns the value
                ' as given.
                Return pValue
            End If
        End If
    End Function

    ''' <summary>
    ''' Factors relative to one lMeter: lCM 100, lMM 1000; lCM to lMM is 10. Example: 1.5 m is 150 cm and
    ''' 1500 mm. An unrecognised source returns the value unchanged; an unrecognised target throws
    ''' UnitChangeException.
    ''' </summary>
    Public Function changeLengthUnit(n1 As Decimal, eFrom As Contracts.Base.EMLengthUnit,
                                    eTo As Contracts.Base.EMLengthUnit) As Decimal Implements Contracts.Base.IUnitManager.changeLengthUnit
        If eFrom = Contracts.Base.EMLengthUnit.lCM Then
            Select Case eTo
                Case Contracts.Base.EMLengthUnit.lCM
                    Return n1
                Case Contracts.Base.EMLengthUnit.lMeter
                    Return n1 / 100
                Case Contracts.Base.EMLengthUnit.lMM
                    Return n1 * 10
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "CM"))
            End Select
        ElseIf eFrom = Contracts.Base.EMLengthUnit.lMeter Then
            Select Case eTo
                Case Contracts.Base.EMLengthUnit.lCM
                    Return n1 * 100
                Case Contracts.Base.EMLengthUnit.lMeter
                    Return n1
                Case Contracts.Base.EMLengthUnit.lMM
                    Return n1 * 1000
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "M"))
            End Select
        ElseIf eFrom = Contracts.Base.EMLengthUnit.lMM Then
            Select Case eTo
                Case Contracts.Base.EMLengthUnit.lCM
                    Return n1 / 10
                Case Contracts.Base.EMLengthUnit.lMeter
                    Return n1 / 1000
                Case Contracts.Base.EMLengthUnit.lMM
                    Return n1
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "MM"))
            End Select
        Else
            ' An unhandled source returns n1 unchanged, so only a known source with an unknown
            ' target raises UnitChangeException.
            Return n1
        End If
    End Function

    ''' <summary>
    ''' Converts between Kpa and Pa with a factor of 1000, so 101.325 Kpa becomes 101325 Pa. Kpa or
    ''' Pa with an unhandled target throws UnitChangeException.
    ''' </summary>
    Public Function changePressureUnit(pValue As Decimal, pFrom As Contracts.Base.EMPressureUnit, pTo As Contracts.Base.EMPressureUnit) As Decimal Implements Contracts.Base.IUnitManager.changePressureUnit
        If pFrom = Contracts.Base.EMPressureUnit.Kpa Then
            Select Case pTo
                Case Contracts.Base.EMPressureUnit.Pa
                    Return pValue * 1000
                Case Contracts.Base.EMPressureUnit.Kpa
                    Return pValue
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "KPA"))
            End Select
        ElseIf pFrom = Contracts.Base.EMPressureUnit.Pa Then
            Select Case pTo
                Case Contracts.Base.EMPressureUnit.Pa
                    Return pValue
                Case Contracts.Base.EMPressureUnit.Kpa
                    Return pValue / 1000
                Case Else
                    Throw New UnitChangeException(String.Format(My.Resources.rsUnitCannotConvertToUnknownUnitFmt, "PA"))
            End Select
        Else
            ' Any source other than Kpa and Pa is passed through unchanged.
            Return pValue
        End If
    End Function
#End Region

#Region "UI"

    ''' <summary>
    ''' Check the unit is same as default unit
    ''' </summary>
    ''' <param name="pUnit"></param>
    ''' <returns></returns>
    Public Function UIEquateDefault(pUnit As Contracts.Base.EMUnitClass) As Boolean Implements Contracts.Base.IUnitManager.UIEquateDefault
        ' Compares the UI configuration's unit for the class with the matching default unit, so
        ' True means a value needs no unit change between storage and display. Mol, VCF, DCF,
        ' HeatCoefficient and every unlisted class answer True, since no unit is compared for
        ' them. _ConfigUI is read directly, so a live UI configuration is required.
        Select Case pUnit
            Case Contracts.Base.EMUnitClass.Density
                Return _ConfigUI.fDensityUnit = Me.mDefaultDensityUnit
            Case Contracts.Base.EMUnitClass.Length
                Return _ConfigUI.fLengthUnit = Me.mDefaultLengthUnit
            Case Contracts.Base.EMUnitClass.Press
                Return _ConfigUI.fPressureUnit = Me.mDefaultPressureUnit
            Case Contracts.Base.EMUnitClass.Temperature
                Return _ConfigUI.fTemperatureUnit = Me.mDefaultTemperatureUnit
            Case Contracts.Base.EMUnitClass.Volume
                Return _ConfigUI.fVolumeUnit = Me.mDefaultVolumeUnit
            Case Contracts.Base.EMUnitClass.Weight
                Return _ConfigUI.fWeightUnit = Me.mDefaultWeightUnit
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return _ConfigUI.fVolumeFlowUnit = Me.mDefaultVolumeFlowUnit
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return _ConfigUI.fWeightFlowUnit = Me.mDefaultWeightFlowUnit
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return _ConfigUI.fLevelFlowUnit = Me.mDefaultLevelFlowUnit
            Case Contracts.Base.EMUnitClass.Mol
                Return True
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return _ConfigUI.fTimeSpanUnit = Me.mDefaultTimeSpanUnit
            Case Contracts.Base.EMUnitClass.VCF
                Return True
            Case Contracts.Base.EMUnitClass.DCF
                Return True
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return True
            Case Else
                Return True
        End Select
    End Function
#End Region

#Region "Default Config"


    ''' <summary>
    ''' Exposes the default configuration itself; the gauge helpers read their decimal places from
    ''' it.
    ''' </summary>
    Public ReadOnly Property mDefaultUnit As UnitConfigEntity
        Get
            Return _Default
        End Get
    End Property

    ''' <summary>
    ''' Get default weight unit
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultWeightUnit As Contracts.Base.EMWeightUnit Implements Contracts.Base.IUnitManager.mDefaultWeightUnit
        Get
            ' Each default getter reads _Default directly, so these properties need the default
            ' configuration to exist and throw after Dispose has cleared it.
            Return _Default.fWeightUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default weight flow unit
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultWeightFlowUnit As Contracts.Base.EMWeightFlowUnit Implements Contracts.Base.IUnitManager.mDefaultWeightFlowUnit
        Get
            Return _Default.fWeightFlowUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default volume unit
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultVolumeUnit As Contracts.Base.EMVolumeUnit Implements Contracts.Base.IUnitManager.mDefaultVolumeUnit
        Get
            Return _Default.fVolumeUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default volume flow unit
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultVolumeFlowUnit As Contracts.Base.EMVolumeFlowUnit Implements Contracts.Base.IUnitManager.mDefaultVolumeFlowUnit
        Get
            Return _Default.fVolumeFlowUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default level flow unit
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultLevelFlowUnit As Contracts.Base.EMLevelFlowUnit Implements Contracts.Base.IUnitManager.mDefaultLevelFlowUnit
        Get
            Return _Default.fLevelFlowUnit
        End Get
    End Property


    ''' <summary>
    ''' Get default length
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultLengthUnit As Contracts.Base.EMLengthUnit Implements Contracts.Base.IUnitManager.mDefaultLengthUnit
        Get
            Return _Default.fLengthUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default density
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultDensityUnit As Contracts.Base.EMDensityUnit Implements Contracts.Base.IUnitManager.mDefaultDensityUnit
        Get
            Return _Default.fDensityUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default temperature
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultTemperatureUnit As Contracts.Base.EMTemperatureUnit Implements Contracts.Base.IUnitManager.mDefaultTemperatureUnit
        Get
            Return _Default.fTemperatureUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default pressure
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultPressureUnit As Contracts.Base.EMPressureUnit Implements Contracts.Base.IUnitManager.mDefaultPressureUnit
        Get
            Return _Default.fPressureUnit
        End Get
    End Property

    ''' <summary>
    ''' Get default timespan
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property mDefaultTimeSpanUnit As Contracts.Base.EMTimeSpan Implements Contracts.Base.IUnitManager.mDefaultTimeSpanUnit
        Get
            Return _Default.fTimeSpanUnit
        End Get
    End Property

    ''' <summary>
    ''' Get Default symbol by unit class
    ''' </summary>
    ''' <param name="pUnit"></param>
    ''' <returns></returns>
    Public Function getDefaultUnitText(pUnit As Contracts.Base.EMUnitClass) As String
        ' Forwards with an empty fallback text and an empty language code; the chain of overloads
        ' ends in the three-argument version.
        Return getDefaultUnitText(pUnit, "", "")
    End Function

    ''' <summary>
    ''' Implements the interface form; pDefaultUnitText is returned only for classes that the
    ''' three-argument version does not map to a symbol.
    ''' </summary>
    Public Function getDefaultUnitText(pUnit As Contracts.Base.EMUnitClass, Optional pDefaultUnitText As String = "") As String Implements Contracts.Base.IUnitManager.getDefaultUnitText
        Return getDefaultUnitText(pUnit, pDefaultUnitText, "")
    End Function

    ''' <summary>
    ''' Get Default symbol by unit class
    ''' </summary>
    ''' <param name="pUnit"></param>
    ''' <returns></returns>
    Public Function getDefaultUnitText(pUnit As Contracts.Base.EMUnitClass, Optional pDefaultUnitText As String = "", Optional pLangCode As String = "") As String
        ' Each handled class looks up the symbol of its default unit through getUnitSymbol,
        ' passing the language code that only the TimeSpan symbol uses. Mol returns a fixed text,
        ' and VCF, DCF, Percentage, Moisture and the rest return pDefaultUnitText rather than
        ' going to getUnitSymbol.
        Select Case pUnit
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Density, _Default.fDensityUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Length, _Default.fLengthUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Press, _Default.fPressureUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Temperature, _Default.fTemperatureUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Volume, _Default.fVolumeUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Weight, _Default.fWeightUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.VolumeFlow, _Default.fVolumeFlowUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.WeightFlow, _Default.fWeightFlowUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.LevelFlow, _Default.fLevelFlowUnit, pLangCode)
            Case Contracts.Base.EMUnitClass.Mol
                Return "g/mol"
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitSymbol(Contracts.Base.EMUnitClass.TimeSpan, _Default.fTimeSpanUnit, pLangCode)

            Case Else
                Return pDefaultUnitText
        End Select
    End Function

    ''' <summary>
    ''' Get default unit text with bracket
    ''' </summary>
    ''' <param name="pUnit"></param>
    ''' <param name="pDefaultUnitText"></param>
    ''' <param name="pLangCode"></param>
    ''' <returns></returns>
    Public Function getDefaultUnitTextWithBracket(pUnit As Contracts.Base.EMUnitClass, Optional pDefaultUnitText As String = "", Optional pLangCode As String = "") As String
        ' Wraps non-empty text in parentheses; empty or Nothing comes back unwrapped, so Length
        ' with default lMeter gives "(M)" and an unmapped class with no fallback gives an empty
        ' string.
        Dim vUnitText = getDefaultUnitText(pUnit, pDefaultUnitText, pLangCode)
        If Not String.IsNullOrEmpty(vUnitText) Then
            Return "(" & vUnitText & ")"
        Else
            Return vUnitText
        End If
    End Function


    ''' <summary>
    ''' get Default unit decimal place by unit class
    ''' </summary>
    ''' <param name="pUnitClass"></param>
    ''' <returns></returns>
    Public Function getDefaultDecimalPlace(pUnitClass As Contracts.Base.EMUnitClass) As Integer Implements Contracts.Base.IUnitManager.getDefaultDecimalPlace
        ' Reads the stored decimal places for each class from the default configuration. Mol is
        ' fixed at 4, and classes without a case, Percentage among them, get 0.
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return _Default.fDensityDecimalPlace
            Case Contracts.Base.EMUnitClass.Length
                Return _Default.fLengthDecimalPlace
            Case Contracts.Base.EMUnitClass.Press
                Return _Default.fPressureDecimalPlace
            Case Contracts.Base.EMUnitClass.Temperature
                Return _Default.fTemperatureDecimalPlace
            Case Contracts.Base.EMUnitClass.Volume
                Return _Default.fVolumeDecimalPlace
            Case Contracts.Base.EMUnitClass.Weight
                Return _Default.fWeightDecimalPlace
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return _Default.fVolumeFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return _Default.fWeightFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return _Default.fLevelFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.Mol
                Return 4
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return _Default.fTimeSpanDecimalPlace
            Case Contracts.Base.EMUnitClass.VCF
                Return _Default.fVCFDecimalPlace
            Case Contracts.Base.EMUnitClass.DCF
                Return _Default.fDCFDecimalPlace
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return _Default.fHeatCoefficientDecimalPlace
            Case Contracts.Base.EMUnitClass.Moisture
                Return _Default.fMoistrueDecimalPlace
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return _Default.fGravitationalAccelerationDecimalPlace

            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Nothing is passed through; otherwise the value is rounded to the default places of the
    ''' class, and a negative place count leaves it as is. Math.Round on Decimal sends halves to the
    ''' even digit, so 2.345 at 2 places gives 2.34.
    ''' </summary>
    Public Function roundNumberByDefaultUnitClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal?) As Decimal? Implements Contracts.Base.IUnitManager.roundNumberByDefaultUnitClass
        If pValue Is Nothing Then
            Return pValue
        End If
        Dim vDecimalPlace = getDefaultDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return Math.Round(pValue.Value, vDecimalPlace)
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Same rule for a plain Decimal; Length with 3 default places turns 1.23456 into 1.235.
    ''' </summary>
    Public Function roundNumberByDefaultUnitClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.roundNumberByDefaultUnitClass
        Dim vDecimalPlace = getDefaultDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return Math.Round(pValue, vDecimalPlace)
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Formats a length already in the default unit, without converting it, using the default
    ''' length places and the default unit symbol. Nothing prints "---", followed by the symbol when
    ''' pShowUnit is set. With 3 places, 1.5 prints as "1.500", or "1.500M" when the default unit is
    ''' lMeter.
    ''' </summary>
    Public Function formatDefaultLength(pLength As Decimal?, Optional pShowUnit As Boolean = False) As String
        If pLength Is Nothing Then
            If pShowUnit Then
                Return "---" & getUnitSymbol(Contracts.Base.EMUnitClass.Length, _Default.fLengthUnit)
            Else
                Return "---"
            End If
        Else
            Dim vLength = pLength.Value
            Dim vResult As String
            Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Length)
            If vDecimalPlace >= 0 Then
                ' The "F" format pads or rounds to exactly that many places and uses the current
                ' culture's decimal separator.
                vResult = vLength.ToString("F" & vDecimalPlace)
            Else
                vResult = vLength.ToString()
            End If
            If pShowUnit Then
                Return vResult & getUnitSymbol(Contracts.Base.EMUnitClass.Length, _Default.fLengthUnit)
            Else
                Return vResult
            End If
        End If
    End Function
#End Region

#Region "Gauge"

    ''' <summary>
    ''' Converts a gauge reading from the gauge configuration's unit to the default unit, then
    ''' rounds it to the default temperature places read from mDefaultUnit. A gauge in C100
    ''' reporting 2550 becomes 25.5 when the default is C. A negative place count leaves the value
    ''' unrounded.
    ''' </summary>
    Public Function temperatureFromGauge(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.temperatureFromGauge
        Dim vResult = changeTemperatureUnit(pValue, mGaugeUnit.fTemperatureUnit, mDefaultTemperatureUnit)
        Dim vDecimalPlace = mDefaultUnit.fTemperatureDecimalPlace
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
    ''' <summary>
    ''' Same pattern for pressure: a Kpa reading of 101.325 becomes 101325 when the default is Pa,
    ''' then is rounded with the default pressure places.
    ''' </summary>
    Public Function pressFromGauge(pValue As Decimal) As Decimal
        Dim vResult = changePressureUnit(pValue, mGaugeUnit.fPressureUnit, mDefaultPressureUnit)
        Dim vDecimalPlace = mDefaultUnit.fPressureDecimalPlace
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' A gauge in lMM reporting 1234 with default lMeter gives 1.234 before rounding to the default
    ''' length places.
    ''' </summary>
    Public Function lengthFromGauge(pValue As Decimal) As Decimal
        Dim vResult = changeLengthUnit(pValue, mGaugeUnit.fLengthUnit, mDefaultLengthUnit)
        Dim vDecimalPlace = mDefaultUnit.fLengthDecimalPlace
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' A gauge in Kgm3 reporting 850 with default tm3 gives 0.85 before rounding to the default
    ''' density places; a gauge unit outside the two density units passes the value through.
    ''' </summary>
    Public Function densityFromGauge(pValue As Decimal) As Decimal
        Dim vResult = changeDensityUnit(pValue, mGaugeUnit.fDensityUnit, mDefaultDensityUnit)
        Dim vDecimalPlace = mDefaultUnit.fDensityDecimalPlace
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
#End Region

#Region "Get Bound Value ( Min, MinInterval, Max, MaxInterval )"

    ''' <summary>
    ''' Looks up the largest value allowed for one unit of a class; pUnit is an Integer compared
    ''' against the members of the class's own unit enum. Classes with selectable units return
    ''' mDoNothing for an unknown unit. The flow classes, Mol, VCF, DCF, Moisture, Percentage,
    ''' TimeSpan and GravitationalAcceleration return one limit whatever the unit, and
    ''' HeatCoefficient and unlisted classes get mDoNothing.
    ''' </summary>
    Private Function getUnitMaxValue(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer) As ISuccessFailResult(Of Decimal)
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Weight
                Select Case pUnit
                    Case Contracts.Base.EMWeightUnit.weTon
                        Return SuccessFailResult(Of Decimal).createSuccess(9999999999D)
                    Case Contracts.Base.EMWeightUnit.weKg
                        Return SuccessFailResult(Of Decimal).createSuccess(999999999999D)
                    Case Contracts.Base.EMWeightUnit.wePound
                        Return SuccessFailResult(Of Decimal).createSuccess(999999999999D)
                    Case Contracts.Base.EMWeightUnit.weGram
                        Return SuccessFailResult(Of Decimal).createSuccess(99999999999999D)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Volume
                Select Case pUnit
                    Case Contracts.Base.EMVolumeUnit.Ukg
                        Return SuccessFailResult(Of Decimal).createSuccess(9999999999D)
                    Case Contracts.Base.EMVolumeUnit.Lt
                        Return SuccessFailResult(Of Decimal).createSuccess(999999999999D)
                    Case Contracts.Base.EMVolumeUnit.M3f
                        Return SuccessFailResult(Of Decimal).createSuccess(999999999999)

                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Temperature
                Select Case pUnit
                    Case Contracts.Base.EMTemperatureUnit.C
                        ' The C100 limit is the C limit times 100, matching changeTemperatureUnit:
                        ' 200 C and 20000 C100.
                        Return SuccessFailResult(Of Decimal).createSuccess(200)
                    Case Contracts.Base.EMTemperatureUnit.C100
                        Return SuccessFailResult(Of Decimal).createSuccess(20000)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Press
                Select Case pUnit
                    Case Contracts.Base.EMPressureUnit.Pa
                        ' Literals such as 999999999.0 are Doubles and are converted to Decimal
                        ' for createSuccess.
                        Return SuccessFailResult(Of Decimal).createSuccess(999999999.0)
                    Case Contracts.Base.EMPressureUnit.Kpa
                        Return SuccessFailResult(Of Decimal).createSuccess(999999.0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Length
                Select Case pUnit
                    Case Contracts.Base.EMLengthUnit.lMeter
                        Return SuccessFailResult(Of Decimal).createSuccess(99999.0)
                    Case Contracts.Base.EMLengthUnit.lMM
                        Return SuccessFailResult(Of Decimal).createSuccess(99999999.0)
                    Case Contracts.Base.EMLengthUnit.lCM
                        Return SuccessFailResult(Of Decimal).createSuccess(9999999.0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Density
                Select Case pUnit
                    Case Contracts.Base.EMDensityUnit.Kgm3
                        ' 2000 kg/m3 and 2 t/m3 are the same limit, since changeDensityUnit
                        ' divides by 1000.
                        Return SuccessFailResult(Of Decimal).createSuccess(2000)
                    Case Contracts.Base.EMDensityUnit.tm3
                        Return SuccessFailResult(Of Decimal).createSuccess(2)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.WeightFlow
                ' The flow classes ignore pUnit and always allow up to 999999.
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.Mol
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.VCF
                ' VCF is capped at 10 and DCF at 1; their lowest values and steps come from the
                ' other bound getters.
                Return SuccessFailResult(Of Decimal).createSuccess(10)
            Case Contracts.Base.EMUnitClass.DCF
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.Moisture,
                 Contracts.Base.EMUnitClass.Percentage
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return SuccessFailResult(Of Decimal).createSuccess(999999)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

    ''' <summary>
    ''' Gives the largest step for one unit of a class, with the same class and unit structure as
    ''' getUnitMaxValue. Several classes keep the step size across a unit change: 50 C matches 5000
    ''' C100, 300 kg/m3 matches 0.3 t/m3, and 10 m, 1000 cm and 10000 mm are all the same length.
    ''' </summary>
    Private Function getUnitMaxIntervalValue(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer) As ISuccessFailResult(Of Decimal)
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Weight   'Weight
                Select Case pUnit

                    Case Contracts.Base.EMWeightUnit.weTon
                        Return SuccessFailResult(Of Decimal).createSuccess(10000.0)
                    Case Contracts.Base.EMWeightUnit.wePound
                        Return SuccessFailResult(Of Decimal).createSuccess(1000000.0)
                    Case Contracts.Base.EMWeightUnit.weGram
                        Return SuccessFailResult(Of Decimal).createSuccess(1000000000.0)
                    Case Contracts.Base.EMWeightUnit.weKg
                        Return SuccessFailResult(Of Decimal).createSuccess(10000000.0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Volume   'Volume
                Select Case pUnit

                    Case Contracts.Base.EMVolumeUnit.Ukg
                        Return SuccessFailResult(Of Decimal).createSuccess(10000)
                    Case Contracts.Base.EMVolumeUnit.Lt
                        Return SuccessFailResult(Of Decimal).createSuccess(10000000)
                    Case Contracts.Base.EMVolumeUnit.M3f
                        Return SuccessFailResult(Of Decimal).createSuccess(1000000000)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing

                End Select
            Case Contracts.Base.EMUnitClass.Temperature  'Temperature

                Select Case pUnit
                    Case Contracts.Base.EMTemperatureUnit.C
                        Return SuccessFailResult(Of Decimal).createSuccess(50)
                    Case Contracts.Base.EMTemperatureUnit.C100
                        Return SuccessFailResult(Of Decimal).createSuccess(5000)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Press    'Press
                Select Case pUnit
                    Case Contracts.Base.EMPressureUnit.Pa
                        Return SuccessFailResult(Of Decimal).createSuccess(100000)
                    Case Contracts.Base.EMPressureUnit.Kpa
                        Return SuccessFailResult(Of Decimal).createSuccess(100)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Length   'Length
                Select Case pUnit
                    Case Contracts.Base.EMLengthUnit.lMeter
                        Return SuccessFailResult(Of Decimal).createSuccess(10)
                    Case Contracts.Base.EMLengthUnit.lMM
                        Return SuccessFailResult(Of Decimal).createSuccess(10000)
                    Case Contracts.Base.EMLengthUnit.lCM
                        Return SuccessFailResult(Of Decimal).createSuccess(1000)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Density  'Density
                Select Case pUnit
                    Case Contracts.Base.EMDensityUnit.Kgm3
                        Return SuccessFailResult(Of Decimal).createSuccess(300)
                    Case Contracts.Base.EMDensityUnit.tm3
                        Return SuccessFailResult(Of Decimal).createSuccess(0.3D)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Contracts.Base.EMUnitClass.Mol
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Contracts.Base.EMUnitClass.VCF
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.DCF
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.Moisture,
                 Contracts.Base.EMUnitClass.Percentage
                Return SuccessFailResult(Of Decimal).createSuccess(100)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return SuccessFailResult(Of Decimal).createSuccess(1000)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

    ''' <summary>
    ''' Gives the lowest allowed value. Temperatures go down to -200 C or -20000 C100, and the three
    ''' flow classes allow -999999.
    ''' </summary>
    Private Function getUnitMinValue(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer) As ISuccessFailResult(Of Decimal)
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Weight
                Select Case pUnit

                    Case Contracts.Base.EMWeightUnit.weTon
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMWeightUnit.wePound
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMWeightUnit.weGram
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMWeightUnit.weKg
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Else
                        ' Unknown weight units still get 0 here, as do unknown volume, pressure
                        ' and length units, while temperature and density return mDoNothing for an
                        ' unknown unit.
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                End Select
            Case Contracts.Base.EMUnitClass.Volume
                Select Case pUnit

                    Case Contracts.Base.EMVolumeUnit.Ukg
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMVolumeUnit.Lt
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMVolumeUnit.M3f
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).createSuccess(0)

                End Select
            Case Contracts.Base.EMUnitClass.Temperature
                Select Case pUnit
                    Case Contracts.Base.EMTemperatureUnit.C
                        Return SuccessFailResult(Of Decimal).createSuccess(-200)
                    Case Contracts.Base.EMTemperatureUnit.C100
                        Return SuccessFailResult(Of Decimal).createSuccess(-20000)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Press
                Select Case pUnit
                    Case Contracts.Base.EMPressureUnit.Pa
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMPressureUnit.Kpa
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                End Select
            Case Contracts.Base.EMUnitClass.Length
                Select Case pUnit
                    Case Contracts.Base.EMLengthUnit.lMeter
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMLengthUnit.lMM
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMLengthUnit.lCM
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                End Select
            Case Contracts.Base.EMUnitClass.Density
                Select Case pUnit
                    Case Contracts.Base.EMDensityUnit.Kgm3
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Contracts.Base.EMDensityUnit.tm3
                        Return SuccessFailResult(Of Decimal).createSuccess(0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.WeightFlow
                ' Flow minimums mirror the maximum of 999999, so a flow value can be negative.
                Return SuccessFailResult(Of Decimal).createSuccess(-999999)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return SuccessFailResult(Of Decimal).createSuccess(-999999)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return SuccessFailResult(Of Decimal).createSuccess(-999999)
            Case Contracts.Base.EMUnitClass.Mol
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.VCF
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.DCF
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.Moisture,
                 Contracts.Base.EMUnitClass.Percentage
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

    ''' <summary>
    ''' Gives the smallest step for one unit of a class. Length uses 0.001 m, 1 mm or 10 cm. Density
    ''' uses 1 kg/m3 or 0.001 t/m3, which is the same step in either unit. VCF, DCF, Moisture,
    ''' Percentage, TimeSpan and GravitationalAcceleration give 0.
    ''' </summary>
    Private Function getUnitMinIntervalValue(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer) As ISuccessFailResult(Of Decimal)
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Weight   'Weight
                Select Case pUnit

                    Case Contracts.Base.EMWeightUnit.weTon
                        Return SuccessFailResult(Of Decimal).createSuccess(0.01D)
                    Case Contracts.Base.EMWeightUnit.wePound
                        Return SuccessFailResult(Of Decimal).createSuccess(10.0)
                    Case Contracts.Base.EMWeightUnit.weGram
                        Return SuccessFailResult(Of Decimal).createSuccess(10000.0)
                    Case Contracts.Base.EMWeightUnit.weKg
                        Return SuccessFailResult(Of Decimal).createSuccess(10.0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Volume   'Volume
                Select Case pUnit
                    Case Contracts.Base.EMVolumeUnit.Ukg
                        Return SuccessFailResult(Of Decimal).createSuccess(0.01D)
                    Case Contracts.Base.EMVolumeUnit.Lt
                        Return SuccessFailResult(Of Decimal).createSuccess(10)
                    Case Contracts.Base.EMVolumeUnit.M3f
                        Return SuccessFailResult(Of Decimal).createSuccess(10)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Temperature  'Temperature
                Select Case pUnit
                    Case Contracts.Base.EMTemperatureUnit.C
                        Return SuccessFailResult(Of Decimal).createSuccess(0.1D)
                    Case Contracts.Base.EMTemperatureUnit.C100
                        Return SuccessFailResult(Of Decimal).createSuccess(10.0)

                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Press    'Press
                Select Case pUnit
                    Case Contracts.Base.EMPressureUnit.Pa
                        Return SuccessFailResult(Of Decimal).createSuccess(100)
                    Case Contracts.Base.EMPressureUnit.Kpa
                        Return SuccessFailResult(Of Decimal).createSuccess(0.1D)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select
            Case Contracts.Base.EMUnitClass.Length   'Length
                Select Case pUnit
                    Case Contracts.Base.EMLengthUnit.lMeter
                        Return SuccessFailResult(Of Decimal).createSuccess(0.001D)
                    Case Contracts.Base.EMLengthUnit.lMM
                        Return SuccessFailResult(Of Decimal).createSuccess(1)
                    Case Contracts.Base.EMLengthUnit.lCM
                        Return SuccessFailResult(Of Decimal).createSuccess(10.0)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing

                End Select
            Case Contracts.Base.EMUnitClass.Density  'Density
                Select Case pUnit
                    Case Contracts.Base.EMDensityUnit.Kgm3
                        Return SuccessFailResult(Of Decimal).createSuccess(1)
                    Case Contracts.Base.EMDensityUnit.tm3
                        Return SuccessFailResult(Of Decimal).createSuccess(0.001D)
                    Case Else
                        Return SuccessFailResult(Of Decimal).mDoNothing
                End Select

            Case Contracts.Base.EMUnitClass.WeightFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.Mol
                Return SuccessFailResult(Of Decimal).createSuccess(1)
            Case Contracts.Base.EMUnitClass.VCF
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.DCF
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.Moisture,
                 Contracts.Base.EMUnitClass.Percentage
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return SuccessFailResult(Of Decimal).createSuccess(0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

#End Region
    ''' <summary>
    ''' Exposes the live UI configuration. After load this is the entity read from the store, so
    ''' changes made through it are what save writes.
    ''' </summary>
    Public ReadOnly Property mUIUnit As UnitConfigEntity
        Get
            Return _ConfigUI
        End Get
    End Property

#Region "Get UI Unit Text"
    ''' <summary>
    ''' Each of these shortcuts returns the symbol of the UI configuration's unit for one class
    ''' through getUIUnitText.
    ''' </summary>
    Public Function weightUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Weight)
    End Function

    Public Function volumeUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Volume)
    End Function


    Public Function lengthUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Length)
    End Function

    Public Function temperatureUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Temperature)
    End Function

    Public Function densityUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Density)
    End Function

    Public Function pressureUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.Press)
    End Function

    Public Function gravitationalAccelerationUIUnitText() As String
        Return getUIUnitText(Contracts.Base.EMUnitClass.GravitationalAcceleration)
    End Function

    ''' <summary>
    ''' Parses a unit class name or number, case-sensitively, into EMUnitClass and forwards it. A
    ''' name that matches no member makes Enum.Parse throw ArgumentException, and Nothing throws
    ''' ArgumentNullException.
    ''' </summary>
    Public Function getUIUnitText(pUnitFormat As String, Optional pDefaultUnitText As String = "") As String Implements Contracts.Base.IUnitManager.getUIUnitText
        Dim vUnitClass As Contracts.Base.EMUnitClass = Contracts.Base.EMUnitClass.UNDEFINED
        ' The Object from Enum.Parse is converted implicitly to the enum; a digit string that
        ' matches no member still parses and becomes that raw value.
        vUnitClass = [Enum].Parse(GetType(Contracts.Base.EMUnitClass), pUnitFormat)
        Return getUIUnitText(vUnitClass, pDefaultUnitText)
    End Function

    ''' <summary>
    ''' Parses the class as getUIUnitText does, then puts mValue1 in front of the symbol and mValue2
    ''' after it. A Nothing pair, or a character equal to Char.MinValue or Char.MaxValue, leaves
    ''' that side bare, so "(" and ")" around "M" give "(M)". The separators are added even when the
    ''' symbol is empty, giving "()".
    ''' </summary>
    Public Function getUIUnitTextWithSeparator(pUnitFormat As String, pSeparator As TwoParameter(Of Char, Char), Optional pDefaultUnitText As String = "") As String
        Dim vUnitClass As Contracts.Base.EMUnitClass = Contracts.Base.EMUnitClass.UNDEFINED
        vUnitClass = [Enum].Parse(GetType(Contracts.Base.EMUnitClass), pUnitFormat)
        Dim vResult = getUIUnitText(vUnitClass, pDefaultUnitText)
        If pSeparator IsNot Nothing Then
            ' Char.MinValue and Char.MaxValue both mean no separator, so a caller can set only one
            ' side.
            If Char.MaxValue <> pSeparator.mValue1 AndAlso pSeparator.mValue1 <> Char.MinValue Then
                vResult = pSeparator.mValue1 & vResult
            End If
            If Char.MaxValue <> pSeparator.mValue2 AndAlso pSeparator.mValue2 <> Char.MinValue Then
                vResult = vResult & pSeparator.mValue2
            End If
        End If
        Return vResult
    End Function

    ''' <summary>
    ''' Puts the UI symbol for the class into a control text that holds the {0} placeholder, so
    ''' "Level {0}" becomes "Level M". The text is replaced, so a second call finds no placeholder
    ''' and leaves it alone; other braces in the text would make String.Format throw
    ''' FormatException.
    ''' </summary>
    Public Sub showUIUnitTextWithMatch(pControl As Windows.Forms.Control, ByVal pUnit As Contracts.Base.EMUnitClass, Optional pDefaultUnitText As String = "")
        If pControl.Text.Contains("{0}") Then
            pControl.Text = String.Format(pControl.Text, getUIUnitText(pUnit, pDefaultUnitText))
        End If
    End Sub

    ''' <summary>
    ''' Returns the symbol of the UI configuration's unit for classes that have a selectable unit.
    ''' The remaining classes go to getUnitSymbol with unit 0, which yields their fixed symbol, such
    ''' as "%" for Moisture or "g/mol" for Mol, or an empty string.
    ''' </summary>
    Public Function getUIUnitText(pUnit As Contracts.Base.EMUnitClass, Optional pDefaultUnitText As String = "") As String Implements Contracts.Base.IUnitManager.getUIUnitText
        Select Case pUnit
            ' 0 is listed beside UNDEFINED so that a zero class value also gets the fallback text.
            Case 0, Contracts.Base.EMUnitClass.UNDEFINED
                Return pDefaultUnitText
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Density, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Length, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Press, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Temperature, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Volume, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitSymbol(Contracts.Base.EMUnitClass.Weight, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.VolumeFlow, _ConfigUI.fVolumeFlowUnit)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.WeightFlow, _ConfigUI.fWeightFlowUnit)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitSymbol(Contracts.Base.EMUnitClass.LevelFlow, _ConfigUI.fLevelFlowUnit)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitSymbol(Contracts.Base.EMUnitClass.TimeSpan, _ConfigUI.fTimeSpanUnit)
            Case Else
                Return getUnitSymbol(pUnit, 0)
        End Select
    End Function

    ''' <summary>
    ''' Always wraps, so an empty symbol gives "()", unlike getDefaultUnitTextWithBracket.
    ''' </summary>
    Public Function getUIUnitTextWithParenthesis(pUnit As Contracts.Base.EMUnitClass) As String
        Return String.Format("({0})", getUIUnitText(pUnit))
    End Function

    ''' <summary>
    ''' Builds a standard numeric format string from the UI places: 3 places give "F3", while 0 and
    ''' the -1 used for no configuration or an unlisted class give "F0".
    ''' </summary>
    Public Function getUIFormat(pUnitClass As Contracts.Base.EMUnitClass) As String Implements Contracts.Base.IUnitManager.getUIFormat
        Dim vDecimalPlace = getUIDecimalPlace(pUnitClass)
        If vDecimalPlace <= 0 Then
            Return "F" & 0
        Else
            Return "F" & vDecimalPlace
        End If
    End Function

    ''' <summary>
    ''' Formats a value already in UI units with the UI places of its class. When getUIDecimalPlace
    ''' returns -1, plain ToString is used and keeps every digit the Decimal carries.
    ''' </summary>
    Public Function formatUIValue(ByVal pUnitClass As DalnoLix.Contracts.Base.EMUnitClass, ByVal pValue As Decimal) As String
        Dim vDecimalPlace = getUIDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return pValue.ToString("F" & vDecimalPlace)
        Else
            Return pValue.ToString()
        End If
    End Function

#End Region
#Region "Weight"
    ''' <summary>
    ''' Converts a stored weight to the UI unit and formats it with the UI weight places. weightToUI
    ''' already rounds to the same places, so ToString only pads. Nothing prints "---", followed by
    ''' the UI symbol when pShowUnit is set. For example, 1.5 weTon with UI weKg and 2 places gives
    ''' "1500.00".
    ''' </summary>
    Public Function formatWeightToUI(pWeight As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatWeightToUI
        If pWeight Is Nothing Then
            If pShowUnit Then
                Return "---" & weightUIUnitText()
            Else
                Return "---"
            End If
        Else
            Dim vWeight = weightToUI(pWeight.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Weight)
            If vDecimalPlace >= 0 Then
                vResult = vWeight.ToString("F" & vDecimalPlace)
            Else
                vResult = vWeight.ToString()
            End If
            If pShowUnit Then
                Return vResult & weightUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function
#End Region


#Region "Volume"

    ''' <summary>
    ''' 将默认体积单位储存的体积数值格式化为UI上显示用的字符串
    ''' </summary>
    ''' <param name="pVolume">Double类型体积值</param>
    ''' <param name="pShowUnit">是否包含单位</param>
    ''' <returns>Null时返回(---)缺省单位</returns>
    Public Function formatVolumeDefaultToUI(pVolume As Double, Optional pShowUnit As Boolean = False) As String
        ' The Double converts implicitly to Decimal? here, so NaN or a value outside the Decimal
        ' range throws OverflowException before any formatting.
        Return formatVolumeToUI(pVolume, pShowUnit)
    End Function

    ''' <summary>
    ''' 将默认体积单位储存的体积数值格式化为UI上显示用的字符串
    ''' </summary>
    ''' <param name="pVolume">Nullable(decimal)类型体积值</param>
    ''' <param name="pShowUnit">是否包含单位</param>
    ''' <returns>Null时返回(---)缺省单位</returns>
    Public Function formatVolumeToUI(pVolume As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatVolumeToUI
        If pVolume Is Nothing Then
            ' IIf evaluates both branches, so the unit text is looked up even when pShowUnit is
            ' False; its Object result is joined to "---" as a string.
            Return "---" & IIf(pShowUnit, volumeUIUnitText(), "")
        Else
            ' The stored value is converted to the UI volume unit and rounded there before the F
            ' format pads it.
            Dim vVolume = volumeDefaultToUI(pVolume.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Volume)
            If vDecimalPlace >= 0 Then
                vResult = vVolume.ToString("F" & vDecimalPlace)
            Else
                vResult = vVolume.ToString()
            End If
            If pShowUnit Then
                Return vResult & volumeUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function

    ''' <summary>
    ''' 将UI单位的体积数值格式化为显示用的字符串
    ''' </summary>
    ''' <param name="pVolume">Nullable(Decimal)传入值，如果为NULL返回假值</param>
    ''' <param name="pShowUnit">是否显示单位,如果为真，则返回值包含单位，否则不包含</param>
    ''' <returns>返回显示用体积字符串</returns>
    Public Function formatUIVolume(pVolume As Decimal?, Optional pShowUnit As Boolean = False) As String
        If pVolume Is Nothing Then
            Return "---" & IIf(pShowUnit, volumeUIUnitText(), "")
        Else
            ' No unit change happens here, unlike formatVolumeToUI: the value is taken as already
            ' in the UI unit and is only formatted.
            Dim vVolume = pVolume.Value
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Volume)
            If vDecimalPlace >= 0 Then
                vResult = vVolume.ToString("F" & vDecimalPlace)
            Else
                vResult = vVolume.ToString()
            End If
            If pShowUnit Then
                Return vResult & volumeUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function
#End Region

#Region "Length"
    ''' <summary>
    ''' Converts a stored length with lengthToUI, which rounds to the UI places, then formats it
    ''' with the same places. 1.5 with default lMeter, UI lMM and 0 places gives "1500", or "1500㎜"
    ''' with pShowUnit.
    ''' </summary>
    Public Function formatLengthToUI(pLength As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatLengthToUI
        If pLength Is Nothing Then
            If (pShowUnit) Then
                Return "---" & lengthUIUnitText()
            Else
                Return "---"
            End If
        Else
            Dim vLength = lengthToUI(pLength.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Length)
            If vDecimalPlace >= 0 Then
                vResult = vLength.ToString("F" & vDecimalPlace)
            Else
                vResult = vLength.ToString()
            End If
            If pShowUnit Then
                Return vResult & lengthUIUnitText()
            Else
                Return vResult
            End If

        End If
    End Function

#End Region

#Region "Temperature"
    ''' <summary>
    ''' Converts with temperatureToUI and formats with the UI temperature places. 2550 stored in
    ''' C100 with UI C and 1 place gives "25.5", or "25.5℃" with pShowUnit; Nothing gives "---".
    ''' </summary>
    Public Function formatTemperatureToUI(pTemperature As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatTemperatureToUI
        If pTemperature Is Nothing Then
            If pShowUnit Then
                Return "---" & temperatureUIUnitText()
            Else
                Return "---"
            End If
        Else
            Dim vTemperature = temperatureToUI(pTemperature.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Temperature)
            If vDecimalPlace >= 0 Then
                vResult = vTemperature.ToString("F" & vDecimalPlace)
            Else
                vResult = vTemperature.ToString()
            End If
            If pShowUnit Then
                Return vResult & temperatureUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function
#End Region
#Region "Density"
    ''' <summary>
    ''' Converts with densityToUI and formats with the UI density places. 850 stored in Kgm3 with UI
    ''' tm3 and 4 places gives "0.8500"; Nothing gives "---", with the symbol when asked.
    ''' </summary>
    Public Function formatDensityToUI(pDensity As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatDensityToUI
        If pDensity Is Nothing Then
            If pShowUnit Then
                Return "---" & densityUIUnitText()
            Else
                Return "---"
            End If
        Else
            Dim vDensity = densityToUI(pDensity.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Density)
            If vDecimalPlace >= 0 Then
                vResult = vDensity.ToString("F" & vDecimalPlace)
            Else
                vResult = vDensity.ToString()
            End If
            If pShowUnit Then
                Return vResult & densityUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function

    ''' <summary>
    ''' Formats the value with the UI VCF places, with no unit conversion and no symbol; 0.98768
    ''' with 4 places gives "0.9877".
    ''' </summary>
    Public Function formatVCFToUI(pDensity As Decimal?) As String
        If pDensity Is Nothing Then
            Return "---"
        Else
            Dim vDensity = pDensity.Value
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.VCF)
            If vDecimalPlace >= 0 Then
                vResult = vDensity.ToString("F" & vDecimalPlace)
            Else
                vResult = vDensity.ToString()
            End If
            Return vResult
        End If
    End Function

#End Region

#Region "Pressure"
    ''' <summary>
    ''' Converts with pressureToUI and formats with the UI pressure places. 101325 stored in Pa with
    ''' UI Kpa and 1 place gives "101.3", or "101.3KPa" with pShowUnit.
    ''' </summary>
    Public Function formatPressureToUI(pPressure As Decimal?, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatPressureToUI
        If pPressure Is Nothing Then
            If pShowUnit Then
                Return "---" & pressureUIUnitText()
            Else
                Return "---"
            End If
        Else
            Dim vPressure = pressureToUI(pPressure.Value)
            Dim vResult As String
            Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Press)
            If vDecimalPlace >= 0 Then
                vResult = vPressure.ToString("F" & vDecimalPlace)
            Else
                vResult = vPressure.ToString()
            End If
            If pShowUnit Then
                Return vResult & pressureUIUnitText()
            Else
                Return vResult
            End If
        End If
    End Function
#End Region

#Region "Format to UI"
    ''' <summary>
    ''' Casts to Decimal? and forwards; Nothing stays Nothing, while NaN or an out-of-range Double
    ''' throws OverflowException during the cast.
    ''' </summary>
    Public Function formatToUIByUnitClass(pUnitClass As Contracts.Base.EMUnitClass,
                                          pValue As Double?,
                                          Optional pShowUnit As Boolean = False,
                                          Optional pTempDecimalPlace As Int32 = -1) As String
        Return formatToUIByUnitClass(pUnitClass, CType(pValue, Decimal?), pShowUnit, pTempDecimalPlace)
    End Function

    ''' <summary>
    ''' Routes the six classes that have their own formatters to them, and those ignore
    ''' pTempDecimalPlace. Other classes are converted by changeToUIByClass, which already rounds to
    ''' the UI places, then printed with pTempDecimalPlace when it is 0 or more. For VCF 0.98768
    ''' with 4 UI places, the default -1 prints "0.9877" and 2 prints "0.99"; 6 prints "0.987700",
    ''' because the value was rounded first.
    ''' </summary>
    Public Function formatToUIByUnitClass(pUnitClass As Contracts.Base.EMUnitClass,
                                          pValue As Decimal?,
                                          Optional pShowUnit As Boolean = False,
                                          Optional pTempDecimalPlace As Int32 = -1) As String Implements Contracts.Base.IUnitManager.formatToUIByUnitClass, Contracts.Base.IUnitManager.formatByUnitClass
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return formatDensityToUI(pValue, pShowUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return formatLengthToUI(pValue, pShowUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return formatPressureToUI(pValue, pShowUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return formatTemperatureToUI(pValue, pShowUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return formatVolumeToUI(pValue, pShowUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return formatWeightToUI(pValue, pShowUnit)
            Case Else

                If pValue Is Nothing Then
                    If pShowUnit Then
                        Return "---" & getUIUnitText(pUnitClass, "")
                    Else
                        Return "---"
                    End If
                Else
                    ' Calls the nullable overload of changeToUIByClass and unwraps its result;
                    ' Percentage and Moisture come back multiplied by 100, so 0.25 shows as 25.
                    Dim vValueDecimalPlace As Decimal = changeToUIByClass(pUnitClass, pValue)
                    Dim vDecimalPlace As Int32 = pTempDecimalPlace
                    If pTempDecimalPlace < 0 Then
                        vDecimalPlace = getUIDecimalPlace(pUnitClass)
                    End If
                    Dim vResult As String
                    If vDecimalPlace >= 0 Then
                        vResult = vValueDecimalPlace.ToString("F" & vDecimalPlace)
                    Else
                        vResult = vValueDecimalPlace.ToString()
                    End If
                    If pShowUnit Then
                        Return vResult & getUIUnitText(pUnitClass, "")
                    Else
                        Return vResult
                    End If
                End If

        End Select
    End Function

#End Region

#Region "UI Decimal Place"


    ''' <summary>
    ''' Each shortcut returns getUIDecimalPlace for one class, so it yields -1 when the UI
    ''' configuration is gone or the class has no case there.
    ''' </summary>
    Public Function densityUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Density)
    End Function

    Public Function lengthUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Length)
    End Function

    Public Function pressureUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Press)
    End Function

    Public Function temperatureUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Temperature)
    End Function

    Public Function volumeUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Volume)
    End Function

    Public Function weightUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Weight)
    End Function

    Public Function volumeFlowUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.VolumeFlow)
    End Function

    Public Function weightFlowUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.WeightFlow)
    End Function

    Public Function levelFlowUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.LevelFlow)
    End Function


    Public Function molUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Mol)
    End Function

    Public Function timeSpanUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.TimeSpan)
    End Function

    Public Function vcfUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.VCF)
    End Function

    Public Function dcfUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.DCF)
    End Function

    Public Function heatCoefficientUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.HeatCoefficient)
    End Function

    Public Function moistureCoefficientUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.Moisture)
    End Function
    Public Function gravitationalAccelerationUIDecimalPlace() As Integer
        Return getUIDecimalPlace(Contracts.Base.EMUnitClass.GravitationalAcceleration)
    End Function

#End Region

#Region "Get UI Max Value"
    ''' <summary>
    ''' Takes the unit of the class from the UI configuration and asks getUnitMaxValue for its
    ''' limit; classes without a selectable unit pass 0. It returns Nothing rather than a failure
    ''' result when the UI configuration has been cleared, so callers check for Nothing as well as
    ''' for success. Percentage has no case here and gets mDoNothing, as HeatCoefficient does inside
    ''' getUnitMaxValue.
    ''' </summary>
    Public Function getUIUnitMaxValue(pUnitClass As Contracts.Base.EMUnitClass) As ISuccessFailResult(Of Decimal) Implements Contracts.Base.V1.IUnitManagerV1.getUIUnitMaxValue
        If _ConfigUI Is Nothing Then
            Return Nothing
        End If
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Density, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Length, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Press, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Temperature, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Volume, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Weight, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.VolumeFlow, _ConfigUI.fVolumeFlowUnit)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.WeightFlow, _ConfigUI.fWeightFlowUnit)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.LevelFlow, _ConfigUI.fLevelFlowUnit)
            Case Contracts.Base.EMUnitClass.Mol
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Mol, 0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.TimeSpan, 0)
            Case Contracts.Base.EMUnitClass.VCF
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.VCF, 0)
            Case Contracts.Base.EMUnitClass.DCF
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.DCF, 0)
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.HeatCoefficient, 0)
            Case Contracts.Base.EMUnitClass.Moisture
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.Moisture, 0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return getUnitMaxValue(Contracts.Base.EMUnitClass.GravitationalAcceleration, 0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function
#End Region

#Region "Get UI Max interval Value"

    ''' <summary>
    ''' Same dispatch as getUIUnitMaxValue, for the largest step; with UI tm3 the Density step is
    ''' 0.3, and with Kgm3 it is 300.
    ''' </summary>
    Public Function getUIUnitMaxIntervalValue(pUnitClass As Contracts.Base.EMUnitClass) As ISuccessFailResult(Of Decimal) Implements Contracts.Base.V1.IUnitManagerV1.getUIUnitMaxIntervalValue
        If _ConfigUI Is Nothing Then
            Return Nothing
        End If
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Density, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Length, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Press, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Temperature, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Volume, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Weight, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.VolumeFlow, _ConfigUI.fVolumeFlowUnit)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.WeightFlow, _ConfigUI.fWeightFlowUnit)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.LevelFlow, _ConfigUI.fLevelFlowUnit)
            Case Contracts.Base.EMUnitClass.Mol
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Mol, 0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.TimeSpan, 0)
            Case Contracts.Base.EMUnitClass.VCF
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.VCF, 0)
            Case Contracts.Base.EMUnitClass.DCF
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.DCF, 0)
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.HeatCoefficient, 0)
            Case Contracts.Base.EMUnitClass.Moisture
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.Moisture, 0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return getUnitMaxIntervalValue(Contracts.Base.EMUnitClass.GravitationalAcceleration, 0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

#End Region

#Region "Get UI Min Value"
    ''' <summary>
    ''' Same dispatch, for the lowest value; with UI C100 the Temperature minimum is -20000, and
    ''' Weight, Volume, Press and Length give 0 whatever unit the UI uses.
    ''' </summary>
    Public Function getUIUnitMinValue(pUnitClass As Contracts.Base.EMUnitClass) As ISuccessFailResult(Of Decimal) Implements Contracts.Base.V1.IUnitManagerV1.getUIUnitMinValue
        If _ConfigUI Is Nothing Then
            Return Nothing
        End If
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Density, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Length, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Press, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Temperature, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Volume, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Weight, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitMinValue(Contracts.Base.EMUnitClass.VolumeFlow, _ConfigUI.fVolumeFlowUnit)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitMinValue(Contracts.Base.EMUnitClass.WeightFlow, _ConfigUI.fWeightFlowUnit)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitMinValue(Contracts.Base.EMUnitClass.LevelFlow, _ConfigUI.fLevelFlowUnit)
            Case Contracts.Base.EMUnitClass.Mol
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Mol, 0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitMinValue(Contracts.Base.EMUnitClass.TimeSpan, 0)
            Case Contracts.Base.EMUnitClass.VCF
                Return getUnitMinValue(Contracts.Base.EMUnitClass.VCF, 0)
            Case Contracts.Base.EMUnitClass.DCF
                Return getUnitMinValue(Contracts.Base.EMUnitClass.DCF, 0)
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return getUnitMinValue(Contracts.Base.EMUnitClass.HeatCoefficient, 0)
            Case Contracts.Base.EMUnitClass.Moisture
                Return getUnitMinValue(Contracts.Base.EMUnitClass.Moisture, 0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return getUnitMinValue(Contracts.Base.EMUnitClass.GravitationalAcceleration, 0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function
#End Region

#Region "Get UI min interval Value"

    ''' <summary>
    ''' Same dispatch, for the smallest step; with UI lMeter the Length step is 0.001, and with lMM
    ''' it is 1.
    ''' </summary>
    Public Function getUIUnitMinIntervalValue(pUnitClass As Contracts.Base.EMUnitClass) As ISuccessFailResult(Of Decimal) Implements Contracts.Base.V1.IUnitManagerV1.getUIUnitMinIntervalValue
        If _ConfigUI Is Nothing Then
            Return Nothing
        End If
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Density, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Length, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Press, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Temperature, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Volume, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Weight, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.VolumeFlow, _ConfigUI.fVolumeFlowUnit)
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.WeightFlow, _ConfigUI.fWeightFlowUnit)
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.LevelFlow, _ConfigUI.fLevelFlowUnit)
            Case Contracts.Base.EMUnitClass.Mol
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Mol, 0)
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.TimeSpan, 0)
            Case Contracts.Base.EMUnitClass.VCF
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.VCF, 0)
            Case Contracts.Base.EMUnitClass.DCF
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.DCF, 0)
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.HeatCoefficient, 0)
            Case Contracts.Base.EMUnitClass.Moisture
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.Moisture, 0)
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return getUnitMinIntervalValue(Contracts.Base.EMUnitClass.GravitationalAcceleration, 0)
            Case Else
                Return SuccessFailResult(Of Decimal).mDoNothing
        End Select
    End Function

#End Region

#Region "Get UI Round place"
    ''' <summary>
    ''' Reads the UI decimal places of a class from the UI configuration. It returns -1 both when
    ''' that configuration is Nothing and for classes without a case, such as Percentage; the round
    ''' and format helpers read any negative value as "keep every digit".
    ''' </summary>
    Public Function getUIDecimalPlace(pUnitClass As Contracts.Base.EMUnitClass) As Integer Implements Contracts.Base.IUnitManager.getUIDecimalPlace
        If _ConfigUI Is Nothing Then
            Return -1
        End If
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                Return _ConfigUI.fDensityDecimalPlace
            Case Contracts.Base.EMUnitClass.Length
                Return _ConfigUI.fLengthDecimalPlace
            Case Contracts.Base.EMUnitClass.Press
                Return _ConfigUI.fPressureDecimalPlace
            Case Contracts.Base.EMUnitClass.Temperature
                Return _ConfigUI.fTemperatureDecimalPlace
            Case Contracts.Base.EMUnitClass.Volume
                Return _ConfigUI.fVolumeDecimalPlace
            Case Contracts.Base.EMUnitClass.Weight
                Return _ConfigUI.fWeightDecimalPlace
            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return _ConfigUI.fVolumeFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return _ConfigUI.fWeightFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.LevelFlow
                Return _ConfigUI.fLevelFlowDecimalPlace
            Case Contracts.Base.EMUnitClass.Mol
                Return _ConfigUI.fMolDecimalPlace
            Case Contracts.Base.EMUnitClass.TimeSpan
                Return _ConfigUI.fTimeSpanDecimalPlace
            Case Contracts.Base.EMUnitClass.VCF
                Return _ConfigUI.fVCFDecimalPlace
            Case Contracts.Base.EMUnitClass.DCF
                Return _ConfigUI.fDCFDecimalPlace
            Case Contracts.Base.EMUnitClass.HeatCoefficient
                Return _ConfigUI.fHeatCoefficientDecimalPlace
            Case Contracts.Base.EMUnitClass.Moisture
                Return _ConfigUI.fMoistrueDecimalPlace
            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return _ConfigUI.fGravitationalAccelerationDecimalPlace
            Case Else
                Return -1
        End Select
    End Function
#End Region

#Region "Round according to Round decimal place"
    ''' <summary>
    ''' Rounds to the UI places of the class, with halves going to the even digit, so 2.345 at 2
    ''' places is 2.34; a negative count returns the value unchanged.
    ''' </summary>
    Public Function roundNumberByUIUnitClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.roundNumberByUIUnitClass
        Dim vDecimalPlace = getUIDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return Math.Round(pValue, vDecimalPlace)
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Math.Round runs on the Double, and the result is converted to Decimal on return; NaN or a
    ''' value outside the Decimal range throws OverflowException there.
    ''' </summary>
    Public Function roundNumberByUIUnitClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Double) As Decimal
        Dim vDecimalPlace = getUIDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return Math.Round(pValue, vDecimalPlace)
        Else
            Return pValue
        End If
    End Function

#End Region

#Region "Change to UI value"
    ''' <summary>
    ''' Nothing maps to Nothing; other values go through the Decimal overload.
    ''' </summary>
    Public Function changeToUIByClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal?) As Decimal? Implements Contracts.Base.IUnitManager.changeToUIByClass
        If pValue Is Nothing Then
            Return Nothing
        Else
            Return Me.changeToUIByClass(pUnitClass, pValue.Value)
        End If
    End Function

    ''' <summary>
    ''' Converts a stored value from the default unit of its class to the UI unit, then rounds it to
    ''' the UI places; classes with no unit change keep the value and are only rounded. Moisture and
    ''' Percentage return early. Moisture is multiplied by 100 and rounded by moistureToUI, and
    ''' Percentage is multiplied by 100 without rounding, so 0.1234 becomes 12.34. _ConfigUI fields
    ''' are read directly for the converted classes.
    ''' </summary>
    Public Function changeToUIByClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.changeToUIByClass
        Dim vResult As Decimal
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                vResult = changeDensityUnit(pValue, mDefaultDensityUnit, _ConfigUI.fDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                vResult = changeLengthUnit(pValue, mDefaultLengthUnit, _ConfigUI.fLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                vResult = changePressureUnit(pValue, mDefaultPressureUnit, _ConfigUI.fPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                vResult = changeTemperatureUnit(pValue, mDefaultTemperatureUnit, _ConfigUI.fTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                vResult = changeVolumeUnit(pValue, mDefaultVolumeUnit, _ConfigUI.fVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                vResult = changeWeightUnit(pValue, mDefaultWeightUnit, _ConfigUI.fWeightUnit)
            Case Contracts.Base.EMUnitClass.TimeSpan
                ' changeTimeSpanUnit takes a nullable value, so the Decimal is widened here; its
                ' zero shortcut means 0 comes back as 0 for any pair of units.
                vResult = changeTimeSpanUnit(CType(pValue, Decimal?), mDefaultTimeSpanUnit, _ConfigUI.fTimeSpanUnit)
            Case Contracts.Base.EMUnitClass.Moisture
                Return moistureToUI(pValue)
            Case Contracts.Base.EMUnitClass.Percentage
                Return changePercentDefaultToUI(pValue)
            Case Else
                vResult = pValue
        End Select
        ' Values converted above and values passed through are both rounded here with the UI
        ' places; a negative count returns them unchanged.
        Dim vDecimalPlace = getUIDecimalPlace(pUnitClass)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Default to UI weight unit, rounded to the UI weight places. Example: default weTon 1.5 with UI
    ''' weKg and 0 places gives 1500.
    ''' </summary>
    Public Function weightToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.weightToUI
        Dim vResult = changeWeightUnit(pValue, mDefaultWeightUnit, _ConfigUI.fWeightUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Weight)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Converts a stored time span to the UI unit, then rounds to the UI places; a zero value
    ''' returns 0 before any unit check.
    ''' </summary>
    Public Function timeSpanDefaultToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.timeSpanDefaultToUI
        Dim vResult = changeTimeSpanUnit(CType(pValue, Decimal?), mDefaultTimeSpanUnit, _ConfigUI.fTimeSpanUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.TimeSpan)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' 将默认体积单位储存的体积数值转换为UI上的体积数值
    ''' </summary>
    ''' <param name="pValue">默认单位体积数值</param>
    ''' <returns>UI上显示的体积数值</returns>
    Public Function volumeDefaultToUI(pValue As Double) As Decimal
        ' CType from Double throws OverflowException for NaN or values beyond the Decimal range;
        ' other values go through the Decimal overload.
        Return volumeDefaultToUI(CType(pValue, Decimal))
    End Function

    ''' <summary>
    ''' Converts from the default to the UI volume unit, then rounds to the UI places; 2500 Lt with
    ''' UI Ukg and 3 places gives 2.5.
    ''' </summary>
    Public Function volumeDefaultToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.volumeDefaultToUI
        Dim vResult = changeVolumeUnit(pValue, mDefaultVolumeUnit, _ConfigUI.fVolumeUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Volume)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' 将默认单位储存的长度数值转换为UI上的长度数值
    ''' </summary>
    ''' <param name="pValue">默认单位的长度</param>
    ''' <returns>UI上的长度</returns>
    Public Function lengthToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.lengthToUI
        ' The value is converted first and rounded after, so the places apply in the UI unit:
        ' 1.23456 m to lMM with 0 places gives 1235.
        Dim vResult = changeLengthUnit(pValue, mDefaultLengthUnit, _ConfigUI.fLengthUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Length)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Same result as lengthToUI, under a name that states the default-to-UI direction.
    ''' </summary>
    Public Function lengthDefaultToUI(pValue As Decimal) As Decimal
        Return lengthToUI(pValue)
    End Function

    ''' <summary>
    ''' Same conversion as lengthToUI without the final rounding, so the result keeps every digit of
    ''' the division; 1234.5 mm to lMeter gives 1.2345.
    ''' </summary>
    Public Function lengthDefaultToUINotRound(pValue As Decimal) As Decimal
        Return changeLengthUnit(pValue, mDefaultLengthUnit, _ConfigUI.fLengthUnit)
    End Function

    ''' <summary>
    ''' New Decimal(Double) keeps at most 15 significant digits of the Double and throws
    ''' OverflowException for NaN or out-of-range values.
    ''' </summary>
    Public Function lengthDefaultToUI(pValue As Double) As Decimal
        Return lengthToUI(New Decimal(pValue))
    End Function

    ''' <summary>
    ''' 将默认单位的温度数值变为UI上显示的温度数值
    ''' </summary>
    ''' <param name="pValue">数值</param>
    ''' <returns></returns>
    Public Function temperatureToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.temperatureToUI
        ' 2550 stored in C100 with UI C and 1 place gives 25.5. A default unit outside C and C100
        ' returns the value unchanged before rounding.
        Dim vResult = changeTemperatureUnit(pValue, mDefaultTemperatureUnit, _ConfigUI.fTemperatureUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Temperature)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Converts between kg/m3 and t/m3 from the default to the UI unit, then rounds. 850.25 Kgm3 to
    ''' tm3 with 4 places gives 0.8502, because Math.Round sends the half to the even digit.
    ''' </summary>
    Public Function densityToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.densityToUI
        Dim vResult = changeDensityUnit(pValue, Me.mDefaultDensityUnit, _ConfigUI.fDensityUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Density)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' The Double is turned into a Decimal of at most 15 significant digits before the Decimal
    ''' overload converts and rounds it.
    ''' </summary>
    Public Function densityToUI(pValue As Double) As Decimal
        Return densityToUI(New Decimal(pValue))
    End Function

    ''' <summary>
    ''' Multiplies by 100 through changePercentDefaultToUI, then rounds to the UI moisture places;
    ''' 0.1234 with 2 places gives 12.34.
    ''' </summary>
    Public Function moistureToUI(pValue As Decimal) As Decimal
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Moisture)
        Return Math.Round(changePercentDefaultToUI(pValue), vDecimalPlace)
    End Function

    ''' <summary>
    ''' Converts from the default to the UI pressure unit, then rounds; 250000 stored in Pa with UI
    ''' Kpa gives 250 before rounding to the UI pressure places.
    ''' </summary>
    Public Function pressureToUI(pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.pressureToUI
        Dim vResult = changePressureUnit(pValue, mDefaultPressureUnit, _ConfigUI.fPressureUnit)
        Dim vDecimalPlace = getUIDecimalPlace(Contracts.Base.EMUnitClass.Press)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
#End Region

#Region "Change UI value to default value"
    ''' <summary>
    ''' Double entry point; the CType to Decimal throws OverflowException for NaN or out-of-range
    ''' values.
    ''' </summary>
    Public Function pressUIToDefault(pValue As Double) As Decimal
        Return pressFromUI(CType(pValue, Decimal))
    End Function

    ''' <summary>
    ''' Converts a UI pressure back to the default unit and rounds to the default pressure places
    ''' from getDefaultDecimalPlace; 250 Kpa with default Pa gives 250000.
    ''' </summary>
    Public Function pressFromUI(pValue As Decimal) As Decimal
        Dim vResult = changePressureUnit(pValue, _ConfigUI.fPressureUnit, mDefaultPressureUnit)
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Press)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
    Public Function volumeUIToDefault(pValue As Double) As Decimal
        Return volumeUIToDefault(CType(pValue, Decimal))
    End Function
    ''' <summary>
    ''' 2.5 Ukg entered in the UI with default Lt gives 2500, which is then rounded to the default
    ''' volume places.
    ''' </summary>
    Public Function volumeUIToDefault(pValue As Decimal) As Decimal
        Dim vResult = changeVolumeUnit(pValue, _ConfigUI.fVolumeUnit, mDefaultVolumeUnit)
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Volume)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
    ''' <summary>
    ''' Zero returns 0 before any unit check. Example: 2000 weKg in the UI with default weTon gives 2.
    ''' </summary>
    Public Function weightUIToDefault(pValue As Decimal) As Decimal
        ' Rounding uses the default weight places, so a pound value converted to weTon keeps only
        ' that many digits; 1000 lb gives 0.4536 t before rounding.
        Dim vResult = changeWeightUnit(pValue, _ConfigUI.fWeightUnit, mDefaultWeightUnit)
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Weight)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function
    Public Function weightUIToDefault(pValue As Double) As Decimal
        Return weightUIToDefault(CType(pValue, Decimal))
    End Function

    ''' <summary>
    ''' 0.85 t/m3 from the UI with default Kgm3 gives 850, which is then rounded to the default
    ''' density places.
    ''' </summary>
    Public Function densityFromUI(pValue As Decimal) As Decimal
        Dim vResult = changeDensityUnit(pValue, _ConfigUI.fDensityUnit, mDefaultDensityUnit)
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Density)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    Public Function densityUIToDefault(pValue As Double) As Decimal
        Return densityFromUI(CType(pValue, Decimal))
    End Function

    ''' <summary>
    ''' Rounds with getDefaultLengthDecimalPlace, which follows the default length unit (3 for
    ''' lMeter, 1 for lCM, 0 for lMM) rather than the stored default places. 1234.5 mm with default
    ''' lMeter gives 1.2345, rounded to 1.234 because the half goes to the even digit. The Object
    ''' that method returns is resolved to an Integer for Math.Round at run time.
    ''' </summary>
    Public Function lengthUIToDefault(pValue As Decimal) As Decimal
        Dim vResult = changeLengthUnit(pValue, _ConfigUI.fLengthUnit, mDefaultLengthUnit)
        Return Math.Round(vResult, getDefaultLengthDecimalPlace())
    End Function

    Public Function lengthUIToDefault(pValue As Double) As Decimal
        Return lengthUIToDefault(CType(pValue, Decimal))
    End Function

    ''' <summary>
    ''' Same conversion without rounding, so every digit of the division is kept.
    ''' </summary>
    Public Function lengthUIToDefaultNotRound(pValue As Decimal) As Decimal
        Return changeLengthUnit(pValue, _ConfigUI.fLengthUnit, mDefaultLengthUnit)
    End Function

    Public Function volumeFlowUIToDefault(pValue As Double) As Decimal
        Return volumeFlowUIToDefault(CType(pValue, Decimal))
    End Function

    Public Function volumeFlowUIToDefault(pValue As Decimal) As Decimal
        Return Math.Round(changeVolumeFlowUnit(pValue, _ConfigUI.fVolumeFlowUnit, mDefaultVolumeFlowUnit), getDefaultDecimalPlace(Contracts.Base.EMUnitClass.VolumeFlow))
    End Function

    ''' <summary>
    ''' Divides by 100 through changePercentUIToDefault, then rounds to the default moisture places;
    ''' 12.34 entered in the UI with 4 places gives 0.1234.
    ''' </summary>
    Public Function moistureUIToDefault(pValue As Decimal) As Decimal
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Moisture)
        Return Math.Round(changePercentUIToDefault(pValue), vDecimalPlace)
    End Function
    ''' <summary>
    ''' Nothing stays Nothing; other values go through the Decimal overload below.
    ''' </summary>
    Public Function changeUIToDefaultByClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal?) As Decimal? Implements Contracts.Base.IUnitManager.changeUIToDefaultByClass
        If pValue Is Nothing Then
            Return Nothing
        Else
            Return Me.changeUIToDefaultByClass(pUnitClass, pValue.Value)
        End If
    End Function

    ''' <summary>
    ''' Percentage returns the value divided by 100, unrounded. Other classes are rounded with
    ''' getDefaultDecimalPlace without a negative check. Classes without a case there
    ''' get 0 places and come back as whole numbers. Moisture is rounded twice with the same places,
    ''' which changes nothing.
    ''' </summary>
    Public Function changeUIToDefaultByClass(pUnitClass As Contracts.Base.EMUnitClass, pValue As Decimal) As Decimal Implements Contracts.Base.IUnitManager.changeUIToDefaultByClass
        Dim vResult As Decimal
        ' Each converted class swaps the roles used in changeToUIByClass: the UI unit is the
        ' source and the default unit is the target.
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Density
                vResult = changeDensityUnit(pValue, _ConfigUI.fDensityUnit, mDefaultDensityUnit)
            Case Contracts.Base.EMUnitClass.Length
                vResult = changeLengthUnit(pValue, _ConfigUI.fLengthUnit, mDefaultLengthUnit)
            Case Contracts.Base.EMUnitClass.Press
                vResult = changePressureUnit(pValue, _ConfigUI.fPressureUnit, mDefaultPressureUnit)
            Case Contracts.Base.EMUnitClass.Temperature
                vResult = changeTemperatureUnit(pValue, _ConfigUI.fTemperatureUnit, mDefaultTemperatureUnit)
            Case Contracts.Base.EMUnitClass.Volume
                vResult = changeVolumeUnit(pValue, _ConfigUI.fVolumeUnit, mDefaultVolumeUnit)
            Case Contracts.Base.EMUnitClass.Weight
                vResult = changeWeightUnit(pValue, _ConfigUI.fWeightUnit, mDefaultWeightUnit)
            Case Contracts.Base.EMUnitClass.TimeSpan
                vResult = changeTimeSpanUnit(CType(pValue, Decimal?), _ConfigUI.fTimeSpanUnit, mDefaultTimeSpanUnit)
            Case Contracts.Base.EMUnitClass.Moisture
                vResult = moistureUIToDefault(pValue)
            Case Contracts.Base.EMUnitClass.Percentage
                Return changePercentUIToDefault(pValue)
            Case Else
                vResult = pValue
        End Select
        Dim vDecimalPlace = getDefaultDecimalPlace(pUnitClass)
        Return Math.Round(vResult, vDecimalPlace)
    End Function

    ''' <summary>
    ''' 25.5 entered in C with default C100 gives 2550, which is then rounded to the default
    ''' temperature places.
    ''' </summary>
    Public Function changTemperatureUIToDefault(pValue As Decimal) As Decimal
        Dim vResult = changeTemperatureUnit(pValue, _ConfigUI.fTemperatureUnit, mDefaultTemperatureUnit)
        Dim vDecimalPlace = getDefaultDecimalPlace(Contracts.Base.EMUnitClass.Temperature)
        If vDecimalPlace >= 0 Then
            Return Math.Round(vResult, vDecimalPlace)
        Else
            Return vResult
        End If
    End Function

    ''' <summary>
    ''' Double entry point; the cast to Decimal throws OverflowException for NaN or out-of-range
    ''' values.
    ''' </summary>
    Public Function changeTemperatureUIToDefault(pValue As Double) As Decimal
        Return changTemperatureUIToDefault(CType(pValue, Decimal))
    End Function
#End Region

End Class
