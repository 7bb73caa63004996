' Decodes a received value into a gauge's data object by matching it to a property tagged with
' GaugeDataAttribute. parse validates the arguments, then parseValueForType hands the data
' object's type to GaugeDataAttribute.searchAndHandleGaugeDataType. With it goes an array holding
' the data object and the received value, and parseValueForTypeSecond as the handler. The handler
' reads that array back by position, so index 0 must be the data object and index 1 the value.
' Properties with a status binding are written through their DataStatusManage and the rest
' directly by reflection, while getGaugeDataAttribute offers a separate name lookup over the same
' attributes.
#Region "@ Imports"
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
#End Region '@ Imports

Public MustInherit Class GaugeDataReceiveBase
    Inherits ProtocolParseBase

#Region "公共函数"
    ''' <summary>
    ''' 根据传进来的Gauge和协议数据包,解读数据包并写入Gauge
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <param name="pReceiveValue"></param>
    ''' <returns></returns>
    Public Overridable Function parse(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        '基础检查
        Dim vCheck As SuccessFailResult = checkParameter(pGauge, pReceiveValue)
        ' A failed check ends here, so pGauge.mData is only read once both arguments are non-null.
        If vCheck.mResult <> EMSuccessFail.resultSuccess Then Return vCheck.getSelf()
        vCheck = Nothing

        ' Only the gauge's mData is passed on; pGauge itself is not used past this point.
        Return parseValueForType(pGauge.mData, pReceiveValue)
    End Function

    Protected Function parseValueForType(pData As GaugeData, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        '缺省先这么写,不合适就派生
        Return GaugeDataAttribute.searchAndHandleGaugeDataType(pData.GetType, New Object() {pData, pReceiveValue}, AddressOf parseValueForTypeSecond).toSuccessFailResult()
    End Function

    ''' <summary>
    ''' Names are compared ignoring case. A mismatch returns the continue result; every other path
    ''' returns an end result.
    ''' </summary>
    Protected Function parseValueForTypeSecond(pType As Type, pProperty As System.Reflection.PropertyInfo, pGaugeAttr As GaugeDataAttribute, pUserValue As Object()) As ProcessResult
        ' The name compared with the received item is the one the attribute gives for this
        ' property, which need not be the property name.
        Dim vFieldName = pGaugeAttr.getName(pProperty)
        '判断数据类型
        Dim vReceiveValue As ModbusItem = CType(pUserValue(1), ModbusItem)

        ' pUserValue(1) is cast to ModbusItem, and a null item ends the search with a failure
        ' rather than letting other properties be tried.
        If vReceiveValue Is Nothing Then
            Return ProcessResult.createEndResult(EMSuccessFail.resultFail, "传递数据对像为空")
        End If

        '名称不一样
        If String.Compare(vFieldName, vReceiveValue.getName, True) <> 0 Then Return ProcessResult.mContinueResult

        ' Index 0 is the data object placed there by parseValueForType, and every write below
        ' targets it.
        Dim vDataInstance As Object = pUserValue(0)

        Try
            '先尝试写入状态
            Dim vStatusX As DalnoLix.ShareModule.ATStatusXValueAttribute
            ' A property marked with ATStatusXValueAttribute is written through the
            ' DataStatusManage held in the named field, not written directly.
            If pProperty.IsDefined(GetType(DalnoLix.ShareModule.ATStatusXValueAttribute), True) Then
                vStatusX = CType(System.Attribute.GetCustomAttribute(pProperty, GetType(DalnoLix.ShareModule.ATStatusXValueAttribute)), DalnoLix.ShareModule.ATStatusXValueAttribute)
            End If

            If vStatusX IsNot Nothing Then
                ' The attribute names a public field on the data type; if that field is missing or
                ' holds null, the code falls through to the direct write below.
                Dim vStatusBinding As System.Reflection.FieldInfo = pType.GetField(vStatusX.mStatusXName)
                If vStatusBinding IsNot Nothing Then
                    Dim vStatusXValue As DalnoLix.ShareModule.DataStatusManage = vStatusBinding.GetValue(vDataInstance)
                    ' If the received value is not numeric, the status path is skipped and the
                    ' value goes to the direct write below.
                    If vStatusXValue IsNot Nothing Then
                        '状态值
                        If vReceiveValue IsNot Nothing AndAlso IsNumeric(vReceiveValue.getValue) Then
                            '判断状态
                            If vStatusXValue.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue) OrElse vStatusXValue.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
                                ' A manual or frozen status keeps the existing value, yet the
                                ' match still ends the search with success, so no other property
                                ' takes the value.
                                Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, "状态为手工或冻结")
                            Else
                                ' The status path uses the Decimal form of the value, while the
                                ' direct write below gets the raw getValue result.
                                Dim vValue As Decimal = vReceiveValue.getDecimalValue

                                vStatusXValue.setActiveAndValue(vDataInstance, pProperty, vValue)

                                ' The success info carries the attribute's value type name.
                                Return ProcessResult.createEndResult(EMSuccessFail.resultSuccess, pGaugeAttr.mValueType.ToString)
                            End If
                        End If
                    End If
                End If
            End If

            '再尝试写入数据
            Dim vItemIndex As Integer? = Nothing
            ' The index is passed only for array items and stays Nothing for scalar ones.
            If vReceiveValue.isArray Then vItemIndex = vReceiveValue.getArrayIndex

            ' For an array item, the index picks the element to write; for a scalar item it stays
            ' Nothing.
            Call PropertyInfoHelper.writePropertyValue(pProperty, vDataInstance, vReceiveValue.getValue, vItemIndex)

            Return ProcessResult.mEndResult
        Catch ex As Exception
            ' Errors are logged and returned as Fail, not thrown.
            Dim vResult As ProcessResult = ProcessResult.createEndResult(EMSuccessFail.resultFail, ex)
            ' The source is logged as the runtime type's full name, so a derived class shows up
            ' under its own name.
            MyHub.mBase.mDebugLog.writeOftenError(vResult.mInfo, Me.GetType.FullName + ".parseValueForTypeSecond")

            Return vResult.getSelf()
        End Try
    End Function
#End Region '公共函数


#Region "内部函数"
    Protected Function checkParameter(pGauge As GaugeBase, pReceiveValue As IGaugeDataReceiveValue) As SuccessFailResult
        ' The gauge is checked first, so a call with both arguments null reports the gauge.
        If pGauge Is Nothing Then Return SuccessFailResult.createFailResult("Gauge对像为空")

        If pReceiveValue Is Nothing Then Return SuccessFailResult.createFailResult("接收数据为空")

        Return SuccessFailResult.mSuccessResult
    End Function
#End Region '内部函数


    Protected Overrides Sub Dispose(disposing As Boolean)

    End Sub

    ''' <summary>
    ''' 按名称搜索GaugeAttr
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <param name="pFieldName"></param>
    ''' <returns></returns>
    Protected Function getGaugeDataAttribute(pGauge As GaugeBase, pFieldName As String) As SuccessFailResult(Of GaugeDataAttribute)
        ' pGauge itself is not checked here, so the caller must pass a non-null gauge.
        If pGauge.mData Is Nothing Then Return SuccessFailResult(Of GaugeDataAttribute).createFailResult("Gauge的Data对像为空")

        ' Public properties of the data object's runtime type are scanned, so properties declared
        ' on a derived data type are found too.
        For Each vPro In pGauge.mData.GetType().GetProperties
            If vPro.IsDefined(GetType(GaugeDataAttribute), True) Then
                Dim vAtts() As Attribute = System.Attribute.GetCustomAttributes(vPro, GetType(GaugeDataAttribute))
                If vAtts.Length > 0 Then
                    For Each vAtt As GaugeDataAttribute In vAtts
                        If vAtt IsNot Nothing Then
                            ' Names compare case-insensitively, and the first matching attribute
                            ' wins.
                            If String.Compare(vAtt.getName(vPro), pFieldName, True) = 0 Then
                                Return SuccessFailResult(Of GaugeDataAttribute).createSuccessResult(vAtt)
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The failure message appends the searched name, so the log shows which name had no match.
        Return SuccessFailResult(Of GaugeDataAttribute).createFailResult("未搜索到数据类型" + pFieldName)
    End Function

End Class
