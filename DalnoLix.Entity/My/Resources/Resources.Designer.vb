Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  返回此类使用的缓存 ResourceManager 实例。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.Entity.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  使用此强类型资源类，为所有资源查找
        '''  重写当前线程的 CurrentUICulture 属性。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property rCannotDeserializedFmt() As String
            Get
                Return ResourceManager.GetString("rCannotDeserializedFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rCannotEmptyExtensionClass() As String
            Get
                Return ResourceManager.GetString("rCannotEmptyExtensionClass", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNotInheritClassFmt() As String
            Get
                Return ResourceManager.GetString("rNotInheritClassFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rObjectTypeErrorFmt() As String
            Get
                Return ResourceManager.GetString("rObjectTypeErrorFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rObjectTypeErrorWithErrCodeFmt() As String
            Get
                Return ResourceManager.GetString("rObjectTypeErrorWithErrCodeFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rParameterNotEnumTypeWithCodeFmt() As String
            Get
                Return ResourceManager.GetString("rParameterNotEnumTypeWithCodeFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsAll() As String
            Get
                Return ResourceManager.GetString("rsAll", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsBit7() As String
            Get
                Return ResourceManager.GetString("rsBit7", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsBit8() As String
            Get
                Return ResourceManager.GetString("rsBit8", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCancellation() As String
            Get
                Return ResourceManager.GetString("rsCancellation", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCannotEmptyObjectFmt() As String
            Get
                Return ResourceManager.GetString("rsCannotEmptyObjectFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCannotEmptyObjecWithErrCodetFmt() As String
            Get
                Return ResourceManager.GetString("rsCannotEmptyObjecWithErrCodetFmt", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCar() As String
            Get
                Return ResourceManager.GetString("rsCar", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsChemicals() As String
            Get
                Return ResourceManager.GetString("rsChemicals", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsComboxCannotEmpty() As String
            Get
                Return ResourceManager.GetString("rsComboxCannotEmpty", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsComplete() As String
            Get
                Return ResourceManager.GetString("rsComplete", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCompleteB() As String
            Get
                Return ResourceManager.GetString("rsCompleteB", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsConnected() As String
            Get
                Return ResourceManager.GetString("rsConnected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsCrude() As String
            Get
                Return ResourceManager.GetString("rsCrude", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsDeliveryMonitor() As String
            Get
                Return ResourceManager.GetString("rsDeliveryMonitor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsDisable() As String
            Get
                Return ResourceManager.GetString("rsDisable", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsDisconnected() As String
            Get
                Return ResourceManager.GetString("rsDisconnected", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsEMConveyanceType_car() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_car", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsEMConveyanceType_ship() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_ship", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsEMConveyanceType_train() As String
            Get
                Return ResourceManager.GetString("rsEMConveyanceType_train", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsEnd() As String
            Get
                Return ResourceManager.GetString("rsEnd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsESSManager() As String
            Get
                Return ResourceManager.GetString("rsESSManager", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsHighPriority() As String
            Get
                Return ResourceManager.GetString("rsHighPriority", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsInvalid() As String
            Get
                Return ResourceManager.GetString("rsInvalid", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLNG() As String
            Get
                Return ResourceManager.GetString("rsLNG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLNGTankMonitor() As String
            Get
                Return ResourceManager.GetString("rsLNGTankMonitor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLPG() As String
            Get
                Return ResourceManager.GetString("rsLPG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsLubricatingOil() As String
            Get
                Return ResourceManager.GetString("rsLubricatingOil", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNone() As String
            Get
                Return ResourceManager.GetString("rsNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNormal() As String
            Get
                Return ResourceManager.GetString("rsNormal", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsNotEnumType() As String
            Get
                Return ResourceManager.GetString("rsNotEnumType", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsOrdinaryGrade() As String
            Get
                Return ResourceManager.GetString("rsOrdinaryGrade", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsOther() As String
            Get
                Return ResourceManager.GetString("rsOther", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsParityEven() As String
            Get
                Return ResourceManager.GetString("rsParityEven", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsParityMark() As String
            Get
                Return ResourceManager.GetString("rsParityMark", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsParityNoCheck() As String
            Get
                Return ResourceManager.GetString("rsParityNoCheck", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsParityOdd() As String
            Get
                Return ResourceManager.GetString("rsParityOdd", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsParitySpace() As String
            Get
                Return ResourceManager.GetString("rsParitySpace", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsPause() As String
            Get
                Return ResourceManager.GetString("rsPause", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsPitch() As String
            Get
                Return ResourceManager.GetString("rsPitch", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsPriorityGrade() As String
            Get
                Return ResourceManager.GetString("rsPriorityGrade", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsProcessing() As String
            Get
                Return ResourceManager.GetString("rsProcessing", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsRealtimeGrade() As String
            Get
                Return ResourceManager.GetString("rsRealtimeGrade", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsRefinedPetroleum() As String
            Get
                Return ResourceManager.GetString("rsRefinedPetroleum", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsShip() As String
            Get
                Return ResourceManager.GetString("rsShip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsStopBitNone() As String
            Get
                Return ResourceManager.GetString("rsStopBitNone", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsStopBitOne() As String
            Get
                Return ResourceManager.GetString("rsStopBitOne", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsStopBitOnePointFive() As String
            Get
                Return ResourceManager.GetString("rsStopBitOnePointFive", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsStopBitTwo() As String
            Get
                Return ResourceManager.GetString("rsStopBitTwo", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsTankMonitor() As String
            Get
                Return ResourceManager.GetString("rsTankMonitor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsTankMonitorFacade() As String
            Get
                Return ResourceManager.GetString("rsTankMonitorFacade", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsUnitManagerCannotEmpty() As String
            Get
                Return ResourceManager.GetString("rsUnitManagerCannotEmpty", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rsUnknow() As String
            Get
                Return ResourceManager.GetString("rsUnknow", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
