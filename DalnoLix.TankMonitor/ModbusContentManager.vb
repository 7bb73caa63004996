' Keeps the ordered list of Modbus register items for one device, turns it into read and write
' request packets, and routes the replies back to gauges. After items are added, start (or
' startForProtocol) sorts the list by function code and address and creates the ModbusItemIndex
' cursor; start also expands repeated items first. getNextCommand moves that cursor through items
' with no execute command, while getNextCommandForName moves a caller-supplied index through items
' tagged with one command name; both merge adjacent items into a single request. The packet
' carries an index, and handlerReadCommandReturn later parses the same list range under that
' index's read lock. Write echoes and exception replies have their own handlers.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Public Class ModbusContentManager : Implements IDisposable

    ''' <summary>
    ''' ModbusItemIndex stores positions in this list as its begin and end indexes. Once requests
    ''' are in flight, the list must not be reordered and no item may be inserted before existing
    ''' ones, or replies would be parsed against the wrong items.
    ''' </summary>
    Public mModbusItemList As New List(Of ModbusItem)
    ''' <summary>
    ''' Polling cursor for getNextCommand. It is Nothing until start or startForProtocol runs, so
    ''' one of them must be called before polling, and each call replaces it with a new index.
    ''' </summary>
    Protected mItemIndex As ModbusItemIndex

    ''' <summary>
    ''' Set to True when exportModbusItems hands this list to another manager.
    ''' </summary>
    Public mDisableRead As Boolean

    '----------------------------------------
    Protected _ModbusDevice As IModbusDevice

    ''' <summary>
    ''' Only stores the device; items are added separately, and start must run before any polling
    ''' command is built.
    ''' </summary>
    Public Sub New(ByVal pModbusDevice As IModbusDevice)
        init(pModbusDevice)
    End Sub

    ''' <summary>
    ''' 添加一项ModbusItem
    ''' </summary>
    Public Sub addModbusItem(ByVal pModbusItems As List(Of ModbusItem))
        ' A Nothing or empty argument is ignored without an error. Items are appended unsorted;
        ' ordering happens later in start or startForProtocol.
        If Not pModbusItems Is Nothing AndAlso pModbusItems.Count > 0 Then
            Me.mModbusItemList.AddRange(pModbusItems)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the device that supplies the data type, the device address and empty commands; it
    ''' always reports success.
    ''' </summary>
    Public Function init(ByVal pModbusDevice As IModbusDevice) As SuccessFailResult
        _ModbusDevice = pModbusDevice
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function start() As SuccessFailResult
        ' The order matters: repeat settings are copied onto the configured items first,
        ' CreateDynamicModbusItem then clones the repeated ones, and only after that is the whole
        ' list sorted, so the clones land at their address positions.
        refreshModbusItemAttribute(_ModbusDevice.getDeviceDataType)
        CreateDynamicModbusItem(_ModbusDevice.getDeviceDataType)
        mModbusItemList.Sort(AddressOf compareModbusItem)

        ' The cursor is created after sorting, so its indexes refer to the sorted order.
        mItemIndex = New ModbusItemIndex

        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Prepares the list without the attribute refresh and repeat expansion that start does; it
    ''' only sorts and creates the cursor.
    ''' </summary>
    Public Function startForProtocol() As SuccessFailResult
        mModbusItemList.Sort(AddressOf compareModbusItem)
        mItemIndex = New ModbusItemIndex
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' 导入协议生成通信部分的ModbusItems
    ''' </summary>
    Public Function importModbusItems(ByVal pModbusContentManager As ModbusContentManager) As SuccessFailResult
        ' Rejects a missing source, or a source with no items, with a fail result instead of
        ' appending.
        If pModbusContentManager Is Nothing OrElse _
            pModbusContentManager.mModbusItemList Is Nothing OrElse _
            pModbusContentManager.mModbusItemList.Count <= 0 Then
            Return SuccessFailResult.createFailResult("要导入协议层的Modbus配置对像为空")
        Else
            ' exportModbusItems also sets the source manager's mDisableRead as a side effect.
            mModbusItemList.AddRange(pModbusContentManager.exportModbusItems)
            Return SuccessFailResult.mSuccessResult
        End If
    End Function


    ''' <summary>
    ''' 导出生成通讯配置中的ModbusItem
    ''' </summary>
    Public Function exportModbusItems() As List(Of ModbusItem)
        ' Returns the live list object itself, so a caller that changes it changes this manager's
        ' items.
        mDisableRead = True
        Return Me.mModbusItemList
    End Function

    ''' <summary>
    ''' 比较ModbusItem
    ''' </summary>
    Protected Function compareModbusItem(ByVal x As ModbusItem, ByVal y As ModbusItem) As Int32
        ' Orders items by function code, then by ascending register address within a function.
        ' Items that may share one request therefore sit next to each other when the following
        ' item is tested with isContinue.
        If x.mModbusFunction = y.mModbusFunction Then
            Return x.mValueAddress.CompareTo(y.mValueAddress)
        Else
            Return x.mModbusFunction.CompareTo(y.mModbusFunction)
        End If
    End Function

    ''' <summary>
    ''' 更新ModbusItem的属性
    ''' </summary>
    Protected Sub refreshModbusItemAttribute(ByVal pGaugeDataType As Type)
        ' For each item, the GaugeDataAttribute of the device data type whose name matches the
        ' item's field supplies the repeat flag, count and address increment. Items with no match
        ' keep their current values.
        For Each loItem As ModbusItem In mModbusItemList
            Dim loRet = getGaugeDataAttribute(pGaugeDataType, loItem.mModbusField)
            If loRet.mResult = EMSuccessFail.resultSuccess Then
                Dim loGaugeAttr = loRet.mValue
                If Not loGaugeAttr Is Nothing Then
                    loItem.mRepeatIncrement = loGaugeAttr.mRepeatIncrement
                    loItem.mRepeatNumber = loGaugeAttr.mRepeatNumber
                    loItem.mRepeat = loGaugeAttr.mRepeat
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 创建动态地址位,以提高存取速度
    ''' </summary>
    Protected Sub CreateDynamicModbusItem(ByVal pGaugeDataType As Type)
        If Me.mModbusItemList Is Nothing OrElse Me.mModbusItemList.Count <= 0 Then Return
        ' ToList takes a snapshot of the repeated items, so appending clones later does not
        ' disturb this loop, and clones are never expanded again.
        Dim loModbusItems = mModbusItemList.Where(Function(p As ModbusItem) p.mRepeat).ToList
        If loModbusItems.Count <= 0 Then Return
        Dim loItems As New List(Of ModbusItem)
        For Each loModbusItem In loModbusItems
            Dim loRet = getGaugeDataAttribute(pGaugeDataType, loModbusItem.mModbusField)
            If loRet.mResult = EMSuccessFail.resultSuccess Then
                Dim loGaugeAttr = loRet.mValue
                loModbusItem.mRepeatIncrement = loGaugeAttr.mRepeatIncrement
                loModbusItem.mRepeatNumber = loGaugeAttr.mRepeatNumber
                ' The original item stays as repeat index 0 at its own address.
                loModbusItem.mRepeatIndex = 0

                ' Example: an item at address 100 with increment 2 and repeat number 3 yields
                ' clones at 102, 104 and 106 with repeat indices 1, 2 and 3. A repeat number of 0
                ' adds no clones.
                For liCounter As Int32 = 1 To loModbusItem.mRepeatNumber
                    Dim loCloned As ModbusItem = loModbusItem.Clone()
                    ' Each clone gets a new GUID so it stays distinct from the original and from
                    ' the other clones.
                    loCloned.fGID = Guid.NewGuid
                    loCloned.mRepeatIndex = liCounter
                    loCloned.mValueAddress = loModbusItem.mValueAddress +
                        loModbusItem.mRepeatIncrement * liCounter

                    loItems.Add(loCloned)
                Next
            End If
        Next
        ' Clones are appended at the end; start sorts them into address order afterwards.
        Me.mModbusItemList.AddRange(loItems)
    End Sub

    Protected Function getGaugeDataAttribute(ByVal pGaugeDataType As Type, ByVal pModbusField As String) As SuccessFailResult(Of GaugeDataAttribute)
        ' Searches the attributes of the gauge data type with findGaugeDataAttribute as the
        ' callback. Callers read mValue of a successful result as the attribute that matches
        ' pModbusField.
        Return GaugeDataAttribute.searchAndHandleGaugeDataType(pGaugeDataType, New Object() {pModbusField}, _
            AddressOf findGaugeDataAttribute).getSelf
    End Function

    Private Function findGaugeDataAttribute(ByVal pType As Type, _
                                            ByVal p As System.Reflection.PropertyInfo, _
                                            ByVal pGaugeAttr As GaugeDataAttribute, _
                                            ByVal pValueObject() As Object) As ProcessResult
        Dim lsModbusField As String
        lsModbusField = Convert.ToString(pValueObject(0))
        ' The field name arrives as the first element of pValueObject. A case-insensitive name
        ' match ends the search, so only the first matching attribute is used; any other answer
        ' tells the search to keep going.
        If String.Compare(pGaugeAttr.getName(p), lsModbusField, True) = 0 Then Return ProcessResult.mEndResult '只处理一个
        Return ProcessResult.mContinueResult
    End Function


    ''' <summary>
    ''' 检查是否存在某一类型的仪表数据，如用于检查TC参数
    ''' </summary>
    Public Function haveGaugeValue(ByVal pGaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType) As Boolean
        ' Only writable properties are searched. Every attribute with the requested value type is
        ' tried until an item exists for its field.
        Dim loPropertyInfos() As Reflection.PropertyInfo = _ModbusDevice.getDeviceDataType.GetProperties()
        '查找所有添加特性为GaugeDataAttribute的属性
        For Each loPropertyInfo In loPropertyInfos
            If Not loPropertyInfo.CanWrite Then Continue For
            If loPropertyInfo.IsDefined(GetType(GaugeDataAttribute), True) Then
                '获取每一个属性的所有自定义特性
                Dim loGaugeAttrs() As Attribute
                loGaugeAttrs = Attribute.GetCustomAttributes(loPropertyInfo, GetType(GaugeDataAttribute))
                '搜索与传入类型相同的仪表数据特性
                If loGaugeAttrs.Length > 0 Then
                    For Each loGaugeAttr As GaugeDataAttribute In loGaugeAttrs
                        If Not loGaugeAttr Is Nothing AndAlso _
                           loGaugeAttr.mValueType = pGaugeValueType Then
                            ' The list lookup for this field name uses the = operator rather than
                            ' the case-insensitive compare in findGaugeDataAttribute.
                            Dim lsModbusField As String = loGaugeAttr.getName(loPropertyInfo)
                            If mModbusItemList.Exists(Function(p As ModbusItem) _
                                                        p.mModbusField = lsModbusField) Then Return True
                        End If
                    Next
                End If
            End If
        Next
        ' Also reached when the device data type has no writable property carrying a matching
        ' attribute.
        Return False
    End Function


    Public Function createWriteCommand(ByVal pModbusDevice As IModbusDevice, _
                                       ByVal pFunction As EMModbusFunction, _
                                       ByVal pField As String) As PacketModbusRequestBase
        ' Returns Nothing when the list is empty or no item has pField; only the first matching
        ' item is used.
        If mModbusItemList Is Nothing OrElse mModbusItemList.Count = 0 Then Return Nothing
        Dim loItems = mModbusItemList.Where(Function(p As ModbusItem) _
                                       p.mModbusField = pField).ToList
        If loItems Is Nothing OrElse loItems.Count = 0 Then Return Nothing

        Dim loModbusItem As ModbusItem = loItems(0)
        Dim loCommand As PacketModbusRequestBase
        ' The empty command comes from the manager's own device, but the address comes from
        ' pModbusDevice. The function code is the caller's pFunction rather than the item's; the
        ' item contributes only its data type and start address. No value is set here.
        loCommand = Me._ModbusDevice.getEmptyCommand
        With loCommand
            .mCommAddress = pModbusDevice.getDeviceAddress
            .mFunction = pFunction
            .mValueDataType = loModbusItem.mDataType
            .setBegin(loModbusItem.mValueAddress)

        End With
        Return loCommand
    End Function

    ''' <summary>
    ''' Builds the next request for items whose fExecuteCommand equals pCommandName, ignoring case,
    ''' and advances the caller-owned pItemIndex instead of the manager's cursor. pFirst and
    ''' pFirstBeginIndex report the begin index of the first packet built in a sequence. When
    ''' pReadItemCount is above zero, it caps the items counted in mModbusItemReadCounter.
    ''' </summary>
    Public Function getNextCommandForName(ByVal pCommandName As String,
                                          ByVal pItemIndex As ModbusItemIndex,
                                          ByRef pFirst As Boolean,
                                          ByRef pFirstBeginIndex As Integer,
                                          Optional ByVal pReadItemCount As Integer = 0) _
                                          As SuccessFailResult(Of PacketModbusRequestBase)
        If mModbusItemList Is Nothing OrElse mModbusItemList.Count = 0 Then Return SuccessFailResult(Of PacketModbusRequestBase).mDoNothingResult

        Dim loPacket As PacketModbusRequestBase = Nothing
        loPacket = Me._ModbusDevice.getEmptyCommand
        Dim lsCommandName = pCommandName
        Dim lbContinue As Boolean = True
        ' Waits up to 3000 ms for the index lock; on timeout it returns do-nothing and changes
        ' nothing. A Return inside Try still releases the lock in Finally.
        If (pItemIndex.mRWLockItemIndex.TryEnterWriteLock(3000)) Then
            Try
                ' With the end index at -1 and a name given, the scan jumps to the first item
                ' tagged with the command. Otherwise the index moves one past the last item sent,
                ' and running past the list end returns do-nothing without wrapping.
                If pItemIndex.mSendItemEndIndex = -1 AndAlso Not String.IsNullOrEmpty(lsCommandName) Then
                    pItemIndex.mSendItemEndIndex = mModbusItemList.FindIndex(Function(p As ModbusItem) _
                                                                             String.Equals(p.fExecuteCommand, lsCommandName, StringComparison.OrdinalIgnoreCase))
                    If pItemIndex.mSendItemEndIndex < 0 Then Return SuccessFailResult(Of PacketModbusRequestBase).mDoNothingResult
                Else
                    pItemIndex.mSendItemEndIndex += 1
                    If pItemIndex.mSendItemEndIndex >= mModbusItemList.Count Then Return SuccessFailResult(Of PacketModbusRequestBase).mDoNothingResult
                End If


                loPacket.mCommAddress = _ModbusDevice.getDeviceAddress
                For liCounter = pItemIndex.mSendItemEndIndex To mModbusItemList.Count - 1
                    Dim loModbusItem As ModbusItem = mModbusItemList(liCounter)
                    ' Untagged or differently tagged items are skipped until the first match and
                    ' end the packet after it, so one packet covers only a contiguous run of
                    ' tagged items. With an empty command name no item matches, and the call ends
                    ' in the fail result below.
                    If String.IsNullOrEmpty(loModbusItem.fExecuteCommand) OrElse Not String.Equals(loModbusItem.fExecuteCommand, lsCommandName, StringComparison.OrdinalIgnoreCase) Then
                        If Not lbContinue Then Exit For
                        Continue For
                    End If

                    pItemIndex.mSendItemEndIndex = liCounter
                    pItemIndex.mReceiveItemEndIndex = liCounter
                    ' The first match fixes the function code, start address and begin index;
                    ' later matches only extend the length.
                    If lbContinue Then
                        pItemIndex.mBeginItemIndex = pItemIndex.mSendItemEndIndex

                        loPacket.setFunctionCode(loModbusItem.mModbusFunction)
                        loPacket.setBegin(loModbusItem.mValueAddress)
                        loPacket.addValueLength(loModbusItem.mDataType)
                        lbContinue = False

                        If pFirst Then
                            pFirstBeginIndex = pItemIndex.mBeginItemIndex
                            pFirst = False

                        End If
                    Else
                        ' The packet stops growing when addValueLength refuses the item or, with a
                        ' limit set, once the read counter has reached pReadItemCount. The counter
                        ' is not reset here, so it accumulates across successive calls on the same
                        ' index.
                        If loPacket.addValueLength(loModbusItem.mDataType).mResult <> EMSuccessFail.resultSuccess Then
                            Exit For
                        Else
                            If pReadItemCount > 0 AndAlso pReadItemCount <= pItemIndex.mModbusItemReadCounter Then Exit For
                        End If
                    End If
                    pItemIndex.mModbusItemReadCounter += 1

                    If liCounter = mModbusItemList.Count - 1 Then Exit For
                    Dim loNextModbusItem As ModbusItem = mModbusItemList(liCounter + 1)
                    ' Merging stops at the list end or when isContinue rejects the next item.
                    If Not loPacket.isContinue(loNextModbusItem) Then Exit For
                Next
            Finally
                pItemIndex.mRWLockItemIndex.ExitWriteLock()
            End Try
        Else
            Return SuccessFailResult(Of PacketModbusRequestBase).createDoNothingResult("Modbus地址索引锁超时")
        End If
        ' lbContinue still True means no item was placed in the packet.
        If lbContinue Then
            Return SuccessFailResult(Of PacketModbusRequestBase).createFailResult("无法获取下一个命令队列")
        Else
            ' The packet carries pItemIndex.Clone, whereas getNextCommand attaches its cursor
            ' object itself.
            loPacket.mItemIndex = pItemIndex.Clone
            Return SuccessFailResult(Of PacketModbusRequestBase).createSuccessResult(loPacket)
        End If
    End Function


    Public Overridable Function getNextCommand(ByVal pPacket As PacketModbusRequestBase) As SuccessFailResult(Of PacketModbusRequestBase)
        ' Returns do-nothing while the shared hub is missing or halted.
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt Then Return SuccessFailResult(Of PacketModbusRequestBase).mDoNothingResult
        If mModbusItemList Is Nothing OrElse mModbusItemList.Count = 0 Then
            Return SuccessFailResult(Of PacketModbusRequestBase).createDoNothingResult("未配置Modbus通讯参数")
        End If
        Dim lbContinue As Boolean = True
        ' A lock timeout here yields a fail result, unlike the do-nothing result in
        ' getNextCommandForName.
        If (mItemIndex.mRWLockItemIndex.TryEnterWriteLock(3000)) Then
            Try
                ' Moves one past the previous packet's last item and wraps to 0 at the end, so
                ' polling cycles through the list. Example: with 10 items and an end index of 9,
                ' the next call starts at 0.
                mItemIndex.mSendItemEndIndex += 1
                If mItemIndex.mSendItemEndIndex >= mModbusItemList.Count Then mItemIndex.mSendItemEndIndex = 0

                pPacket.mCommAddress = _ModbusDevice.getDeviceAddress

                For liCounter = mItemIndex.mSendItemEndIndex To mModbusItemList.Count - 1
                    Dim loModbusItem As ModbusItem = mModbusItemList(liCounter)
                    mItemIndex.mSendItemEndIndex = liCounter

                    ' Items with an execute command are skipped before the packet starts and end
                    ' it once started. The send end index still moves over them, so the next call
                    ' resumes past them.
                    If Not String.IsNullOrEmpty(loModbusItem.fExecuteCommand) Then
                        If Not lbContinue Then Exit For

                        Continue For
                    End If

                    ' Only included items move the receive end index, which bounds the range the
                    ' read handler parses.
                    mItemIndex.mReceiveItemEndIndex = liCounter

                    If lbContinue Then
                        mItemIndex.mBeginItemIndex = mItemIndex.mSendItemEndIndex

                        pPacket.setFunctionCode(loModbusItem.mModbusFunction)
                        ' Priority comes from the first item only.
                        pPacket.mPriority = loModbusItem.mPriority
                        pPacket.setBegin(loModbusItem.mValueAddress)
                        pPacket.addValueLength(loModbusItem.mDataType)

                        lbContinue = False
                    Else
                        Dim loRet = pPacket.addValueLength(loModbusItem.mDataType)
                        If loRet.mResult <> EMSuccessFail.resultSuccess Then Exit For
                    End If
                    If liCounter = mModbusItemList.Count - 1 Then Exit For

                    Dim loNextModbusItem As ModbusItem = mModbusItemList(liCounter + 1)
                    If Not pPacket.isContinue(loNextModbusItem) Then Exit For
                Next
            Finally
                mItemIndex.mRWLockItemIndex.ExitWriteLock()
            End Try
        Else
            Return SuccessFailResult(Of PacketModbusRequestBase).createFailResult("Modbus地址索引锁超时")
        End If

        ' If the scan from the send index to the list end met only tagged items, no packet is
        ' built. The send index then sits on the last item, so the next call wraps to 0.
        If lbContinue Then
            Return SuccessFailResult(Of PacketModbusRequestBase).createDoNothingResult("")
        Else
            ' The packet holds the manager's cursor object itself, which the next getNextCommand
            ' call keeps changing.
            pPacket.mItemIndex = mItemIndex
            Return SuccessFailResult(Of PacketModbusRequestBase).createSuccessResult(pPacket)
        End If
    End Function

    ''' <summary>
    ''' 对读取回来的命令缓冲进行分析
    ''' </summary>
    Public Overridable Function handlerReadCommandReturn(ByVal pModbusDevice As IModbusDevice,
                                               ByVal pPacketResponse As PacketModbusResponseBase,
                                               ByVal pCallParse As Func(Of ModbusItem,
                                               SuccessFailResult(Of GaugeBase))) _
                                               As SuccessFailResult
        If (pPacketResponse Is Nothing) Then Return SuccessFailResult.mDoNothingResult

        Dim loItemIndex = pPacketResponse.mItemIndex
        ' Takes a read lock on the index carried by the response; on timeout it returns a fail
        ' result.
        If loItemIndex.mRWLockItemIndex.TryEnterReadLock(3000) Then
            Try
                ' Negative indexes and an end index beyond the item count are rejected before the
                ' list is indexed.
                If (loItemIndex.mSendItemEndIndex < 0 OrElse loItemIndex.mBeginItemIndex < 0) Then Return SuccessFailResult.createFailResult("Modbus索引地址位异常")
                If (loItemIndex.mSendItemEndIndex > mModbusItemList.Count) Then Return SuccessFailResult.createFailResult("Modbus索引地址位超过总数")
                ' The reader is reset, then items are read in list order from the begin index to
                ' the receive end index.
                pPacketResponse.initReader()

                Dim loGauge As GaugeBase = Nothing
                For liCounter = loItemIndex.mBeginItemIndex To loItemIndex.mReceiveItemEndIndex
                    Dim loModbusItem As ModbusItem = mModbusItemList(liCounter)
                    Dim loModbusResult = pPacketResponse.getValue(loModbusItem)
                    ' An item whose value can't be read or parsed is skipped without ending the
                    ' loop.
                    If loModbusResult.mResult <> EMSuccessFail.resultSuccess Then
                        Continue For
                    End If

                    Dim loResult = pCallParse(loModbusItem)
                    If loResult.mResult <> EMSuccessFail.resultSuccess Then
                        Continue For
                    End If
                    Dim loParsedGauge = loResult.mValue
                    If loParsedGauge Is Nothing Then Continue For
                    ' When the parse callback yields a different gauge than the previous item, the
                    ' previous gauge is finished (receive-end event and endWait) and the new one
                    ' is marked connected. Each gauge in the range is thus finished once its run
                    ' of items is done.
                    If Not loParsedGauge.Equals(loGauge) Then

                    If Not loGauge Is Nothing Then
                        loGauge.raiseEventReceiveEnd()
                        loGauge.endWait()
                    End If
                    loGauge = loParsedGauge
                    loGauge.gaugeCommConnected()
                    End If
                    ' The gauge of the last item in the range is finished here, since no later
                    ' item triggers the switch above.
                    If liCounter = loItemIndex.mReceiveItemEndIndex Then
                        loGauge.raiseEventReceiveEnd()
                        loGauge.endWait()
                    End If
                Next
            Finally
                loItemIndex.mRWLockItemIndex.ExitReadLock()
            End Try

            Return SuccessFailResult.mSuccessResult
        Else
            Return SuccessFailResult.mFailResult
        End If


    End Function

    ''' <summary>
    ''' 对写入的命令进行回确认
    ''' </summary>
    Public Function handlerWriteCommandReturn(ByVal pModbusDevice As IModbusDevice, ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult
        If pPacketResponse Is Nothing Then Return SuccessFailResult.mDoNothingResult

        '对于写入命令,如果所有缓冲都相同则成功写入,否则不是
        If pPacketResponse.mResponseBuffer.SequenceEqual(pPacketResponse.mRequest.mRequestBuffer) Then
            ' A byte-for-byte echo of the request counts as success. The debug write flag is
            ' cleared, the device is marked connected when it is a GaugeBase, and the request's
            ' completion handler runs.
            MyHub.mBase.mDebugLog.mRequestWrite = False
            Dim loGauge As GaugeBase = TryCast(pModbusDevice, GaugeBase)
            If Not loGauge Is Nothing Then
                loGauge.gaugeCommConnected()
                loGauge.endWait()
            End If
            '此处回调调用命令的客户回调函数
            Dim loRet = pPacketResponse.mRequest.callCompletedHandler(pModbusDevice)
            ' Only a Fail result from the completion handler is passed back; any other result
            ' becomes success.
            If loRet.mResult = EMSuccessFail.resultFail Then Return loRet.getSelf()

            Return SuccessFailResult.mSuccessResult
        Else
            ' Any difference between reply and request is reported as a plain fail.
            Return SuccessFailResult.mFailResult
        End If
    End Function

    ''' <summary>
    ''' Per-manager counter that throttles the exception message below.
    ''' </summary>
    Private pShowMessageCounter As Int32
    Public Function handlerExceptionReturn(ByVal pModbusDevice As IModbusDevice, ByVal pPacketResponse As PacketModbusResponseBase) As SuccessFailResult
        If pPacketResponse Is Nothing Then Return SuccessFailResult.mDoNothingResult
        If pPacketResponse.isExceptionFunction Then
            ' The task bar message shows only while the counter is 0. The counter then counts up
            ' to 51 and resets, so one message appears per 51 exception replies, while the comm
            ' message event below fires for every one.
            If pShowMessageCounter <= 0 Then
                MyHub.mBase.mMessageCenter.addMessage(pModbusDevice.getDeviceName + "地址位无法获取值,异常代码：" & pPacketResponse.mExceptionCode, EMMessageStatus.mFailed, EMGlobalMessageShowLocation.mTaskBar, EMImportanceDegree.mChance)
            End If
            pShowMessageCounter += 1
            If pShowMessageCounter > 50 Then pShowMessageCounter = 0
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(DalnoLix.Entity.ModShareDefind.EMCommMessageClass.mRecvData,
                pPacketResponse.mResponseBufferBytes, pModbusDevice.getCommConfig, "接收数据异常")
            Return SuccessFailResult.mSuccessResult
        End If
        ' Non-exception responses are not handled here and yield do-nothing.
        Return SuccessFailResult.mDoNothingResult
    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Items and the cursor are disposed only when disposing is True, but both references are
        ' cleared either way. The flag makes later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If Not mModbusItemList Is Nothing Then
                    mModbusItemList.ForEach(Sub(p As ModbusItem)
                                                p.Dispose()
                                            End Sub)
                    mModbusItemList.Clear()
                End If

                If Not mItemIndex Is Nothing Then
                    mItemIndex.Dispose()
                End If
            End If

            mItemIndex = Nothing
            mModbusItemList = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region
End Class
