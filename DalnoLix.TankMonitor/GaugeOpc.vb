' Applies values read from an OPC server to a gauge's data object. A changed item enters through
' handlerReadCommandReturn, which wraps the update in a beginEdit/endEdit pair and routes it
' through receiveValueCallCenter to receiveValueForType. That method searches the GaugeData type
' by the item's data field and calls receiveValueForTypeSecond back for each candidate property.
' The callback writes the value according to the property's value type (P1, P2, a status-managed
' field, or a plain property write) and raises a value-received event on success. Read errors are
' counted and, past a threshold, mark the gauge disconnected.
Imports Lorvinix.OpcClient
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class GaugeOpc
    Inherits GaugeBase

    ''' <summary>
    ''' Starts at 10, so the first read error after construction already goes past the threshold in
    ''' receiveValueErrorHandler and raises disconnect; after that reset each further disconnect
    ''' takes eleven more errors.
    ''' </summary>
    Protected _getValueErrorCount As Integer = 10
    Public Overrides Sub act()

    End Sub
    Public Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)
        MyBase.New(pConfig, pData)
    End Sub
    ''' <summary>
    ''' Checks every writable property whose GaugeData attribute has the requested value type.
    ''' Each such property's name is checked against the configured OPC items, and that comparison
    ''' is case-insensitive.
    ''' </summary>
    Public Overrides Function haveGaugeValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType) As Boolean
        Dim _properties = mData.GetType.GetProperties
        For Each rProperty As Reflection.PropertyInfo In _properties
            If rProperty.CanWrite AndAlso rProperty.IsDefined(GetType(GaugeDataAttribute), True) Then
                Dim _attrs = Attribute.GetCustomAttributes(rProperty, GetType(GaugeDataAttribute))
                If _attrs.Length > 0 Then
                    For Each _attr As GaugeDataAttribute In _attrs
                        If _attr IsNot Nothing AndAlso _attr.mValueType = pGaugeValueType Then
                            If mConfig.mOPCItems.Exists(Function(p) String.Compare(p.mDataField, rProperty.Name, True) = 0) Then Return True
                        End If
                    Next
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Edits are bracketed by beginEdit and by endEdit in the Finally, so the data object is closed
    ''' even when the update throws. The receive-end event and gaugeCommConnected run afterwards in
    ''' every case, including after an error.
    ''' </summary>
    Public Sub handlerReadCommandReturn(ByVal pResponseItem As OPCItemConfig)
        If pResponseItem Is Nothing Then Return
        mData.beginEdit()
        Try
            ' EnumGaugeValueType.None and a null value are passed because receiveValueCallCenter
            ' routes on the OPCItemConfig in the additional data, not on these arguments.
            If receiveValueCallCenter(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.None, Nothing, pResponseItem)).mResult = EMSuccessFail.resultSuccess Then
                ' Non-effective statuses are cleared and the common status change raised only
                ' after a successful write; a failed result leaves the status as it was.
                mData.fGaugeStatusX.removeNoneffectiveStatus(False)
                raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.commonStatus, mData.fGaugeStatusX)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "", "GaugeOpc.handlerReadCommandReturn")
            ' Each exception advances the error counter that can flag the gauge as disconnected.
            receiveValueErrorHandler(ex)
        Finally
            mData.endEdit(True)
        End Try
        raiseEventReceiveEnd()
        gaugeCommConnected()
    End Sub
    ''' <summary>
    ''' Arguments carrying an OPCItemConfig are resolved by reflection over the GaugeData type
    ''' itself, not the runtime type of mData; all other arguments go to the base class.
    ''' </summary>
    Public Overrides Function receiveValueCallCenter(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult
        If TypeOf e.mAdditionalData Is OPCItemConfig Then
            Dim _type As Type = GetType(GaugeData)
            Dim _v = DirectCast(e.mAdditionalData, OPCItemConfig)
            Return receiveValueForType(_type, _v)
        Else
            Return MyBase.receiveValueCallCenter(e)
        End If

    End Function
    Protected Function receiveValueForType(ByVal pType As Type, ByVal pResponseItem As OPCItemConfig) As SuccessFailResult


        If pResponseItem Is Nothing Then Return SuccessFailResult.createFailResult("OPC返回数据对像为空")

        ' The item is passed as the single element of the user-value array and comes back as
        ' pUserValue(0) in receiveValueForTypeSecond, which the search calls with each candidate
        ' property.
        Dim re = DalnoLix.Entity.GaugeDataAttribute.searchAndHandleGaugeDataType(pType, pResponseItem.mDataField, New Object() {pResponseItem}, AddressOf receiveValueForTypeSecond)

        ' The search's ProcessResult is reduced to its result and info to fit the
        ' SuccessFailResult return type.
        Return New SuccessFailResult(re.mResult, re.mInfo)
    End Function
    ''' <summary>
    ''' Callback for the property search: a continue result lets the search move on to the next
    ''' property, and an end result stops it with success or failure. The name comparison ignores
    ''' case, so a data field "level" matches a property Level.
    ''' </summary>
    Protected Function receiveValueForTypeSecond(ByVal pType As Type, ByVal pProperty As Reflection.PropertyInfo, ByVal pGaugeAttr As DalnoLix.Entity.GaugeDataAttribute, ByVal pUserValue() As Object) As ProcessResult
        Dim pResponseItem As OPCItemConfig
        pResponseItem = CType(pUserValue(0), OPCItemConfig)
        If pResponseItem Is Nothing Then Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "OPC返回数据对像为空")
        If pGaugeAttr Is Nothing Then Return ProcessResult.mContinueResult
        If String.Compare(pProperty.Name, pResponseItem.mDataField, True) <> 0 Then Return ProcessResult.mContinueResult

        Dim re As ProcessResult = ProcessResult.mContinueResult
        Try
            If pGaugeAttr.mValueType = DalnoLix.ShareModule.EnumGaugeValueType.PositionP1 Then
                ' Position values are converted to Double and written through setP1/setP2 rather
                ' than by reflection.
                setP1(Convert.ToDouble(pResponseItem.mValue), "", DalnoLix.ShareModule.EnumGaugeValueType.PositionP1)
                re = ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "P1")
            ElseIf pGaugeAttr.mValueType = DalnoLix.ShareModule.EnumGaugeValueType.PositionP2 Then
                setP2(Convert.ToDouble(pResponseItem.mValue), "", DalnoLix.ShareModule.EnumGaugeValueType.PositionP2)
                re = ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "P2")
            ElseIf pProperty.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
                Dim _attr = Attribute.GetCustomAttribute(pProperty, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute))
                Dim flagX = pType.GetField(DirectCast(_attr, DalnoLix.ShareModule.ATStatusXValueAttribute).mStatusXName)
                If flagX IsNot Nothing Then
                    Dim _flagXObject = flagX.GetValue(mData)
                    If _flagXObject IsNot Nothing Then
                        Dim _flagX = DirectCast(_flagXObject, DalnoLix.ShareModule.DataStatusManage)
                        If _flagX IsNot Nothing AndAlso pResponseItem.mValue IsNot Nothing AndAlso IsNumeric(pResponseItem.mValue) Then
                            ' A manual or fixed status keeps the current value. Returning here
                            ' still runs the Finally, and because re is a successful end result,
                            ' the value-received event is raised with the incoming value even
                            ' though nothing was written.
                            If _flagX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) OrElse _flagX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
                                re = ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "状态为手工或冻结")
                                Return re
                            End If
                            _flagX.setActiveAndValue(mData, pProperty, pResponseItem.mValue)
                            re = ProcessResult.createEndResult(EMSuccessFail.resultSuccess, pGaugeAttr.mValueType.ToString)
                        End If

                    End If
                End If
            Else
                ' Any other tagged property gets the raw OPC value written by reflection.
                setValue(pProperty, pResponseItem)
                setValueStaus(pGaugeAttr.mValueType)
                re = ProcessResult.createEndResult(EMSuccessFail.resultSuccess, pGaugeAttr.mValueType.ToString)
            End If

            Return re
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("", ex, "", "GaugeOpc.receiveValueForType")
            Return ProcessResult.createEndResult(EMSuccessFail.resultFail, ex)
        Finally
            ' The event fires only for a successful end result with a real value type. After an
            ' exception the result is still continue, so no event fires. The event carries the value
            ' as a decimal, as its arguments take it.
            If re IsNot Nothing AndAlso re.mResult = EMProcessResult.resultEnd AndAlso re.mStatus = EMSuccessFail.resultSuccess AndAlso pGaugeAttr.mValueType <> DalnoLix.ShareModule.EnumGaugeValueType.None Then
                raiseEventValueReceivedHandler(pGaugeAttr.mValueType, CDec(pResponseItem.mValue))
            End If
        End Try
    End Function
    Protected Sub setValue(ByVal pInfo As Reflection.PropertyInfo, ByVal pResponseItem As OPCItemConfig)
        PropertyInfoHelper.writePropertyValue(pInfo, mData, pResponseItem.mValue, Nothing)
    End Sub

    Protected Sub setValueStaus(ByVal pValueType As DalnoLix.ShareModule.EnumGaugeValueType)

    End Sub

    ''' <summary>
    ''' Once the count goes past 10, it resets to 0, adds the disConnect status and raises the
    ''' status change. Starting from 0, the eleventh error reaches 11 and triggers it.
    ''' </summary>
    Protected Sub receiveValueErrorHandler(ByVal pExp As Exception)

        _getValueErrorCount += 1
        If _getValueErrorCount > 10 Then
            _getValueErrorCount = 0
            mData.fGaugeStatusX.addMultiStatus(DalnoLix.Contracts.Base.EMDataStatus.disConnect)
            raiseEventStatusChanged(DalnoLix.Contracts.Base.EMDataStatus.disConnect, mData.fGaugeStatusX)
        End If

    End Sub

End Class
