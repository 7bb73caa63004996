''' <summary>
''' The resource strings of the tank and gauge entities (type anchor RSTankGaugeEntity, resources
''' DalnoLix.Entity.RSTankGaugeEntity): the keys of DalnoLix.ShareModule's RSTankGaugeEntityTemp, which it inherits, and
''' the keys only DalnoLix.Entity reads.
''' </summary>
Partial Public Class RSTankGaugeEntity
    Inherits Global.DalnoLix.ShareModule.My.Resources.RSTankGaugeEntityTemp

    ''' <summary>
    ''' Shared cache for the manager that reads this assembly's strings. It stays Nothing until
    ''' ResourceManager is first read; after that, every getter in this class shares the one
    ''' instance.
    ''' </summary>
    Private Shared resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Shadows hides the base class's manager rather than overriding it. Getters declared in this
    ''' class resolve ResourceManager here and read DalnoLix.Entity.RSTankGaugeEntity. Shared
    ''' members do not dispatch virtually, so any inherited base getter that reads ResourceManager
    ''' still gets the base class's own manager and the base resources. Code that asks
    ''' RSTankGaugeEntity for its ResourceManager directly gets this one.
    ''' </summary>
    Public Shared Shadows ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' The manager is built on the first read and reused on each later read.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' The base name must match the manifest name of the embedded .resources in this
                ' assembly. A wrong name does not fail here; the first GetString call throws
                ' MissingManifestResourceException instead.
                resourceMan = New Global.System.Resources.ResourceManager("DalnoLix.Entity.RSTankGaugeEntity", GetType(RSTankGaugeEntity).Assembly)
            End If
            Return resourceMan
        End Get
    End Property

    Public Shared ReadOnly Property CategoryForTankMonitor() As String
        Get
            ' Culture is not declared in this class and is read on every call, so changing it
            ' takes effect at the next lookup. When it is Nothing, GetString uses the current UI
            ' culture and falls back through parent cultures to the neutral resources. A key found
            ' in none of them gives Nothing, not an exception.
            Return ResourceManager.GetString("CategoryForTankMonitor", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rAirDensity() As String
        Get
            ' The key is a string literal that repeats the property name. Renaming the property
            ' does not rename the key, so the property, the literal and the resource entry have to
            ' change together.
            Return ResourceManager.GetString("rAirDensity", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rAutoChangeToStillWhenLongTimeNoFlow() As String
        Get
            ' ResourceManager matches keys case-sensitively unless IgnoreCase is set, and nothing
            ' here sets it. The casing of each literal must therefore match the resource entry
            ' exactly.
            Return ResourceManager.GetString("rAutoChangeToStillWhenLongTimeNoFlow", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rAutoConversion() As String
        Get
            Return ResourceManager.GetString("rAutoConversion", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rAvailableProductShort() As String
        Get
            ' The resource set for a culture is cached inside ResourceManager after its first use,
            ' so repeated reads of one getter do not reload resources.
            Return ResourceManager.GetString("rAvailableProductShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rBallTankRadii() As String
        Get
            Return ResourceManager.GetString("rBallTankRadii", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCalTankShell() As String
        Get
            ' Each getter looks its key up again on every read and keeps no string of its own, so
            ' a culture change is never masked by an earlier result.
            Return ResourceManager.GetString("rCalTankShell", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCalcByDCF() As String
        Get
            Return ResourceManager.GetString("rCalcByDCF", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCalcByVCF() As String
        Get
            Return ResourceManager.GetString("rCalcByVCF", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCalcVapour() As String
        Get
            Return ResourceManager.GetString("rCalcVapour", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rComputerWithTable() As String
        Get
            Return ResourceManager.GetString("rComputerWithTable", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCreateTime() As String
        Get
            Return ResourceManager.GetString("rCreateTime", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rCreator() As String
        Get
            Return ResourceManager.GetString("rCreator", Culture)
        End Get
    End Property

    ''' <summary>
    ''' Keys ending in Short are separate entries with their own text. Nothing in this class derives
    ''' one key from another.
    ''' </summary>
    Public Shared ReadOnly Property rDCFShort() As String
        Get
            Return ResourceManager.GetString("rDCFShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rEmptyVolume() As String
        Get
            Return ResourceManager.GetString("rEmptyVolume", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFloatTrayCalcByWeight() As String
        Get
            Return ResourceManager.GetString("rFloatTrayCalcByWeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFlowMinuteForInMonitor() As String
        Get
            Return ResourceManager.GetString("rFlowMinuteForInMonitor", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFlowMinuteForOutMonitor() As String
        Get
            Return ResourceManager.GetString("rFlowMinuteForOutMonitor", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFlowMonitorForInEnable() As String
        Get
            Return ResourceManager.GetString("rFlowMonitorForInEnable", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFlowMonitorForOutEnable() As String
        Get
            Return ResourceManager.GetString("rFlowMonitorForOutEnable", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFuDingBeginHeight() As String
        Get
            Return ResourceManager.GetString("rFuDingBeginHeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rFuDingWeight() As String
        Get
            Return ResourceManager.GetString("rFuDingWeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rGSVShort() As String
        Get
            ' As in every getter, the result can be Nothing when the key is missing for every
            ' culture. Callers that concatenate or measure the text should allow for that.
            Return ResourceManager.GetString("rGSVShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rGTOVShort() As String
        Get
            Return ResourceManager.GetString("rGTOVShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rGroup() As String
        Get
            Return ResourceManager.GetString("rGroup", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rGuanBiTemperatureRevise() As String
        Get
            ' A key that exists only in a culture-specific resource file returns Nothing for other
            ' cultures, because the fallback ends at the neutral resources.
            Return ResourceManager.GetString("rGuanBiTemperatureRevise", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rHIMSFilterScale() As String
        Get
            Return ResourceManager.GetString("rHIMSFilterScale", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rHasRunStateSet() As String
        Get
            Return ResourceManager.GetString("rHasRunStateSet", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rHaveWater() As String
        Get
            Return ResourceManager.GetString("rHaveWater", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rHeatExpansionCoefficient() As String
        Get
            Return ResourceManager.GetString("rHeatExpansionCoefficient", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rImpurityRate() As String
        Get
            Return ResourceManager.GetString("rImpurityRate", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rInRepair() As String
        Get
            ' Keys are resolved at run time, so a misspelled literal still compiles and only shows
            ' up as a Nothing result.
            Return ResourceManager.GetString("rInRepair", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMaterial() As String
        Get
            Return ResourceManager.GetString("rMaterial", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMaxSafeHeight() As String
        Get
            Return ResourceManager.GetString("rMaxSafeHeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMaxSafeVolume() As String
        Get
            Return ResourceManager.GetString("rMaxSafeVolume", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMaxTemperature() As String
        Get
            Return ResourceManager.GetString("rMaxTemperature", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMinSafeHeight() As String
        Get
            Return ResourceManager.GetString("rMinSafeHeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMinSafeVolume() As String
        Get
            Return ResourceManager.GetString("rMinSafeVolume", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMinTemperature() As String
        Get
            Return ResourceManager.GetString("rMinTemperature", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rMixedDensityAmendType() As String
        Get
            Return ResourceManager.GetString("rMixedDensityAmendType", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rNotHeatInsulation() As String
        Get
            Return ResourceManager.GetString("rNotHeatInsulation", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rNotMeasure1H() As String
        Get
            ' The four rNotMeasure keys differ only in their last two characters. A mistyped
            ' suffix reads the wrong entry or Nothing, with no compile-time check.
            Return ResourceManager.GetString("rNotMeasure1H", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rNotMeasure1L() As String
        Get
            Return ResourceManager.GetString("rNotMeasure1L", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rNotMeasure2H() As String
        Get
            Return ResourceManager.GetString("rNotMeasure2H", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rNotMeasure2L() As String
        Get
            Return ResourceManager.GetString("rNotMeasure2L", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rPressShort() As String
        Get
            Return ResourceManager.GetString("rPressShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rProductInfo() As String
        Get
            Return ResourceManager.GetString("rProductInfo", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rRefDensityShort() As String
        Get
            ' Each getter is Shared and needs no instance. It can be read before any entity
            ' exists, as long as Culture is set the way the caller wants.
            Return ResourceManager.GetString("rRefDensityShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rStillMonitorEnable() As String
        Get
            Return ResourceManager.GetString("rStillMonitorEnable", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTOVShort() As String
        Get
            Return ResourceManager.GetString("rTOVShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTankHIMSFluctuationFilter() As String
        Get
            ' The lookup goes through the shadowed ResourceManager of this class, so the entry
            ' must live in this assembly's resources and not only in the base ones.
            Return ResourceManager.GetString("rTankHIMSFluctuationFilter", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTankIndex() As String
        Get
            Return ResourceManager.GetString("rTankIndex", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTankName() As String
        Get
            Return ResourceManager.GetString("rTankName", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTankShowName() As String
        Get
            Return ResourceManager.GetString("rTankShowName", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTankStatus() As String
        Get
            Return ResourceManager.GetString("rTankStatus", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTempHidden() As String
        Get
            Return ResourceManager.GetString("rTempHidden", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTemperature() As String
        Get
            ' rTemperature and rTemperatureShort are looked up independently. Editing one entry
            ' leaves the other unchanged.
            Return ResourceManager.GetString("rTemperature", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rTemperatureShort() As String
        Get
            Return ResourceManager.GetString("rTemperatureShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rUpdateTime() As String
        Get
            Return ResourceManager.GetString("rUpdateTime", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rUpdator() As String
        Get
            Return ResourceManager.GetString("rUpdator", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rUseAmbientTem() As String
        Get
            Return ResourceManager.GetString("rUseAmbientTem", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rUseServoDensityLevel() As String
        Get
            Return ResourceManager.GetString("rUseServoDensityLevel", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rUseShellTem() As String
        Get
            Return ResourceManager.GetString("rUseShellTem", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rVCFShort() As String
        Get
            ' A culture-specific entry with an empty value is returned as it stands. The fallback
            ' to the neutral resources happens only when the key is absent.
            Return ResourceManager.GetString("rVCFShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rVaporWeightInAirShort() As String
        Get
            Return ResourceManager.GetString("rVaporWeightInAirShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rVaporWeightShort() As String
        Get
            Return ResourceManager.GetString("rVaporWeightShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rVolume() As String
        Get
            Return ResourceManager.GetString("rVolume", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rWarehouse() As String
        Get
            Return ResourceManager.GetString("rWarehouse", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rWaterAbove() As String
        Get
            Return ResourceManager.GetString("rWaterAbove", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rWaterVolumeShort() As String
        Get
            Return ResourceManager.GetString("rWaterVolumeShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rWeightInAirShort() As String
        Get
            Return ResourceManager.GetString("rWeightInAirShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rWeightInVacuumShort() As String
        Get
            ' Getters here follow the literal order of their keys. The order has no effect on
            ' lookup, so new keys can be added anywhere.
            Return ResourceManager.GetString("rWeightInVacuumShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rZeroLocation() As String
        Get
            Return ResourceManager.GetString("rZeroLocation", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rZhiChengHeight() As String
        Get
            Return ResourceManager.GetString("rZhiChengHeight", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsAvailableEmptyCapacityShort() As String
        Get
            ' Keys with the rs prefix are looked up exactly as spelled, lowercase s included. An
            ' entry saved with the plain r prefix would not be found.
            Return ResourceManager.GetString("rsAvailableEmptyCapacityShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsMultipointDensityIndexCannotLess0() As String
        Get
            ' The three rsMultipointDensity keys are separate entries. Each one needs its own
            ' translation in every culture file, or readers in that culture get the neutral text.
            Return ResourceManager.GetString("rsMultipointDensityIndexCannotLess0", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsMultipointDensityIndexOutRange() As String
        Get
            Return ResourceManager.GetString("rsMultipointDensityIndexOutRange", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsMultipointDensityListCannotEmpty() As String
        Get
            Return ResourceManager.GetString("rsMultipointDensityListCannotEmpty", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsObsDensityShort() As String
        Get
            Return ResourceManager.GetString("rsObsDensityShort", Culture)
        End Get
    End Property

    Public Shared ReadOnly Property rsProperty() As String
        Get
            ' This is the last key declared in this class. My.Resources.RSTankGaugeEntity inherits
            ' it and declares nothing of its own, so reads through that name return the same
            ' strings.
            Return ResourceManager.GetString("rsProperty", Culture)
        End Get
    End Property
End Class

Namespace My.Resources
    ''' <summary>
    ''' My.Resources.RSTankGaugeEntity: the same strings as DalnoLix.Entity.RSTankGaugeEntity.
    ''' </summary>
    Friend Class RSTankGaugeEntity
        Inherits Global.DalnoLix.Entity.RSTankGaugeEntity
    End Class
End Namespace
