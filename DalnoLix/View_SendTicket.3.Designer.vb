Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TempView_SendTicket1DataTable
        Inherits Global.System.Data.TypedTableBase(Of TempView_SendTicket1Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function AddTempView_SendTicket1Row( _
                    ByVal serialNo As String,  _
                    ByVal checkCode As String,  _
                    ByVal equipmentAddress As Integer,  _
                    ByVal bayCode As String,  _
                    ByVal transactionNumber As Integer,  _
                    ByVal conveyanceType As Integer,  _
                    ByVal conveyanceCode As String,  _
                    ByVal conveyanceDriver As String,  _
                    ByVal operatorUser As String,  _
                    ByVal beginValidDate As Date,  _
                    ByVal unitType As Integer,  _
                    ByVal endValidDate As Date,  _
                    ByVal blnPrinted As Boolean,  _
                    ByVal blnStock As Boolean,  _
                    ByVal mainShipped As Boolean,  _
                    ByVal mainErrIndex As Integer,  _
                    ByVal mainRemark As String,  _
                    ByVal State As Integer,  _
                    ByVal nvarMaker As String,  _
                    ByVal dtMake As Date,  _
                    ByVal updateUser As String,  _
                    ByVal mainUpdateStamp() As Byte,  _
                    ByVal updateTime As Date,  _
                    ByVal mainID As Integer,  _
                    ByVal planID As Integer,  _
                    ByVal bill_of_ladingCode As String,  _
                    ByVal goodsCode As String,  _
                    ByVal shipperCode As String,  _
                    ByVal customerCode As String,  _
                    ByVal cabinIndex As Integer,  _
                    ByVal cabinCode As String,  _
                    ByVal tankCode As String,  _
                    ByVal instrumentAddress As Integer,  _
                    ByVal armIndex As Integer,  _
                    ByVal slotID As String,  _
                    ByVal cabinMaxAmount As Decimal,  _
                    ByVal surplusAmount As Decimal,  _
                    ByVal presetAmount As Decimal,  _
                    ByVal realAmount As Decimal,  _
                    ByVal entryNumber As Integer,  _
                    ByVal grossAmount As Decimal,  _
                    ByVal netAmount As Decimal,  _
                    ByVal accumGrossBeforeAmount As Decimal,  _
                    ByVal accumGrossAfterAmount As Decimal,  _
                    ByVal accumNetBeforeAmount As Decimal,  _
                    ByVal accumNetAfterAmount As Decimal,  _
                    ByVal additiveAmount1 As Decimal,  _
                    ByVal additiveAmount2 As Decimal,  _
                    ByVal additiveAmount3 As Decimal,  _
                    ByVal additiveAmount4 As Decimal,  _
                    ByVal errIndex As Integer,  _
                    ByVal errInfo As String,  _
                    ByVal temperature As Single,  _
                    ByVal lastTemperature As Single,  _
                    ByVal density As Single,  _
                    ByVal remark As String,  _
                    ByVal shipped As Boolean,  _
                    ByVal intState As Integer,  _
                    ByVal beginFillTime As Date,  _
                    ByVal endFillTime As Date,  _
                    ByVal updateStamp() As Byte,  _
                    ByVal StateString As String,  _
                    ByVal unitTypeString As String,  _
                    ByVal conveyanceTypeString As String,  _
                    ByVal mainIDCount As Integer,  _
                    ByVal planID1 As String,  _
                    ByVal bill_of_ladingCode1 As String,  _
                    ByVal cabinIndex1 As String,  _
                    ByVal tankCode1 As String,  _
                    ByVal slotID1 As String,  _
                    ByVal instrumentAddress1 As String,  _
                    ByVal armIndex1 As String,  _
                    ByVal cabinMaxAmount1 As String,  _
                    ByVal surplusAmount1 As String,  _
                    ByVal presetAmount1 As String,  _
                    ByVal realAmount1 As String,  _
                    ByVal entryNumber1 As String,  _
                    ByVal grossAmount1 As String,  _
                    ByVal netAmount1 As String,  _
                    ByVal accumGrossBeforeAmount1 As String,  _
                    ByVal accumGrossAfterAmount1 As String,  _
                    ByVal accumNetBeforeAmount1 As String,  _
                    ByVal accumNetAfterAmount1 As String,  _
                    ByVal errIndex1 As String,  _
                    ByVal temperature1 As String,  _
                    ByVal lastTemperature1 As String,  _
                    ByVal density1 As String,  _
                    ByVal intState1 As String,  _
                    ByVal beginFillTime1 As String,  _
                    ByVal endFillTime1 As String) As TempView_SendTicket1Row
            Dim rowTempView_SendTicket1Row As TempView_SendTicket1Row = CType(Me.NewRow,TempView_SendTicket1Row)
            Dim columnValuesArray() As Object = New Object() {serialNo, checkCode, equipmentAddress, bayCode, transactionNumber, conveyanceType, conveyanceCode, conveyanceDriver, operatorUser, beginValidDate, unitType, endValidDate, blnPrinted, blnStock, mainShipped, mainErrIndex, mainRemark, State, nvarMaker, dtMake, updateUser, mainUpdateStamp, updateTime, mainID, planID, bill_of_ladingCode, goodsCode, shipperCode, customerCode, cabinIndex, cabinCode, tankCode, instrumentAddress, armIndex, slotID, cabinMaxAmount, surplusAmount, presetAmount, realAmount, entryNumber, grossAmount, netAmount, accumGrossBeforeAmount, accumGrossAfterAmount, accumNetBeforeAmount, accumNetAfterAmount, additiveAmount1, additiveAmount2, additiveAmount3, additiveAmount4, errIndex, errInfo, temperature, lastTemperature, density, remark, shipped, intState, beginFillTime, endFillTime, updateStamp, Nothing, StateString, unitTypeString, conveyanceTypeString, mainIDCount, planID1, bill_of_ladingCode1, cabinIndex1, tankCode1, slotID1, instrumentAddress1, armIndex1, cabinMaxAmount1, surplusAmount1, presetAmount1, realAmount1, entryNumber1, grossAmount1, netAmount1, accumGrossBeforeAmount1, accumGrossAfterAmount1, accumNetBeforeAmount1, accumNetAfterAmount1, errIndex1, temperature1, lastTemperature1, density1, intState1, beginFillTime1, endFillTime1}
            rowTempView_SendTicket1Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowTempView_SendTicket1Row)
            Return rowTempView_SendTicket1Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TempView_SendTicket1DataTable = CType(MyBase.Clone,TempView_SendTicket1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TempView_SendTicket1DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnserialNo = MyBase.Columns("serialNo")
            Me.columncheckCode = MyBase.Columns("checkCode")
            Me.columnequipmentAddress = MyBase.Columns("equipmentAddress")
            Me.columnbayCode = MyBase.Columns("bayCode")
            Me.columntransactionNumber = MyBase.Columns("transactionNumber")
            Me.columnconveyanceType = MyBase.Columns("conveyanceType")
            Me.columnconveyanceCode = MyBase.Columns("conveyanceCode")
            Me.columnconveyanceDriver = MyBase.Columns("conveyanceDriver")
            Me.columnoperatorUser = MyBase.Columns("operatorUser")
            Me.columnbeginValidDate = MyBase.Columns("beginValidDate")
            Me.columnunitType = MyBase.Columns("unitType")
            Me.columnendValidDate = MyBase.Columns("endValidDate")
            Me.columnblnPrinted = MyBase.Columns("blnPrinted")
            Me.columnblnStock = MyBase.Columns("blnStock")
            Me.columnmainShipped = MyBase.Columns("mainShipped")
            Me.columnmainErrIndex = MyBase.Columns("mainErrIndex")
            Me.columnmainRemark = MyBase.Columns("mainRemark")
            Me.columnState = MyBase.Columns("State")
            Me.columnnvarMaker = MyBase.Columns("nvarMaker")
            Me.columndtMake = MyBase.Columns("dtMake")
            Me.columnupdateUser = MyBase.Columns("updateUser")
            Me.columnmainUpdateStamp = MyBase.Columns("mainUpdateStamp")
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnmainID = MyBase.Columns("mainID")
            Me.columnplanID = MyBase.Columns("planID")
            Me.columnbill_of_ladingCode = MyBase.Columns("bill_of_ladingCode")
            Me.columngoodsCode = MyBase.Columns("goodsCode")
            Me.columnshipperCode = MyBase.Columns("shipperCode")
            Me.columncustomerCode = MyBase.Columns("customerCode")
            Me.columncabinIndex = MyBase.Columns("cabinIndex")
            Me.columncabinCode = MyBase.Columns("cabinCode")
            Me.columntankCode = MyBase.Columns("tankCode")
            Me.columninstrumentAddress = MyBase.Columns("instrumentAddress")
            Me.columnarmIndex = MyBase.Columns("armIndex")
            Me.columnslotID = MyBase.Columns("slotID")
            Me.columncabinMaxAmount = MyBase.Columns("cabinMaxAmount")
            Me.columnsurplusAmount = MyBase.Columns("surplusAmount")
            Me.columnpresetAmount = MyBase.Columns("presetAmount")
            Me.columnrealAmount = MyBase.Columns("realAmount")
            Me.columnentryNumber = MyBase.Columns("entryNumber")
            Me.columngrossAmount = MyBase.Columns("grossAmount")
            Me.columnnetAmount = MyBase.Columns("netAmount")
            Me.columnaccumGrossBeforeAmount = MyBase.Columns("accumGrossBeforeAmount")
            Me.columnaccumGrossAfterAmount = MyBase.Columns("accumGrossAfterAmount")
            Me.columnaccumNetBeforeAmount = MyBase.Columns("accumNetBeforeAmount")
            Me.columnaccumNetAfterAmount = MyBase.Columns("accumNetAfterAmount")
            Me.columnadditiveAmount1 = MyBase.Columns("additiveAmount1")
            Me.columnadditiveAmount2 = MyBase.Columns("additiveAmount2")
            Me.columnadditiveAmount3 = MyBase.Columns("additiveAmount3")
            Me.columnadditiveAmount4 = MyBase.Columns("additiveAmount4")
            Me.columnerrIndex = MyBase.Columns("errIndex")
            Me.columnerrInfo = MyBase.Columns("errInfo")
            Me.columntemperature = MyBase.Columns("temperature")
            Me.columnlastTemperature = MyBase.Columns("lastTemperature")
            Me.columndensity = MyBase.Columns("density")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnshipped = MyBase.Columns("shipped")
            Me.columnintState = MyBase.Columns("intState")
            Me.columnbeginFillTime = MyBase.Columns("beginFillTime")
            Me.columnendFillTime = MyBase.Columns("endFillTime")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnintID = MyBase.Columns("intID")
            Me.columnStateString = MyBase.Columns("StateString")
            Me.columnunitTypeString = MyBase.Columns("unitTypeString")
            Me.columnconveyanceTypeString = MyBase.Columns("conveyanceTypeString")
            Me.columnmainIDCount = MyBase.Columns("mainIDCount")
            Me.columnplanID1 = MyBase.Columns("planID1")
            Me.columnbill_of_ladingCode1 = MyBase.Columns("bill_of_ladingCode1")
            Me.columncabinIndex1 = MyBase.Columns("cabinIndex1")
            Me.columntankCode1 = MyBase.Columns("tankCode1")
            Me.columnslotID1 = MyBase.Columns("slotID1")
            Me.columninstrumentAddress1 = MyBase.Columns("instrumentAddress1")
            Me.columnarmIndex1 = MyBase.Columns("armIndex1")
            Me.columncabinMaxAmount1 = MyBase.Columns("cabinMaxAmount1")
            Me.columnsurplusAmount1 = MyBase.Columns("surplusAmount1")
            Me.columnpresetAmount1 = MyBase.Columns("presetAmount1")
            Me.columnrealAmount1 = MyBase.Columns("realAmount1")
            Me.columnentryNumber1 = MyBase.Columns("entryNumber1")
            Me.columngrossAmount1 = MyBase.Columns("grossAmount1")
            Me.columnnetAmount1 = MyBase.Columns("netAmount1")
            Me.columnaccumGrossBeforeAmount1 = MyBase.Columns("accumGrossBeforeAmount1")
            Me.columnaccumGrossAfterAmount1 = MyBase.Columns("accumGrossAfterAmount1")
            Me.columnaccumNetBeforeAmount1 = MyBase.Columns("accumNetBeforeAmount1")
            Me.columnaccumNetAfterAmount1 = MyBase.Columns("accumNetAfterAmount1")
            Me.columnerrIndex1 = MyBase.Columns("errIndex1")
            Me.columntemperature1 = MyBase.Columns("temperature1")
            Me.columnlastTemperature1 = MyBase.Columns("lastTemperature1")
            Me.columndensity1 = MyBase.Columns("density1")
            Me.columnintState1 = MyBase.Columns("intState1")
            Me.columnbeginFillTime1 = MyBase.Columns("beginFillTime1")
            Me.columnendFillTime1 = MyBase.Columns("endFillTime1")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnserialNo = New Global.System.Data.DataColumn("serialNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserialNo)
            Me.columncheckCode = New Global.System.Data.DataColumn("checkCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheckCode)
            Me.columnequipmentAddress = New Global.System.Data.DataColumn("equipmentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnequipmentAddress)
            Me.columnbayCode = New Global.System.Data.DataColumn("bayCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbayCode)
            Me.columntransactionNumber = New Global.System.Data.DataColumn("transactionNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransactionNumber)
            Me.columnconveyanceType = New Global.System.Data.DataColumn("conveyanceType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceType)
            Me.columnconveyanceCode = New Global.System.Data.DataColumn("conveyanceCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceCode)
            Me.columnconveyanceDriver = New Global.System.Data.DataColumn("conveyanceDriver", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceDriver)
            Me.columnoperatorUser = New Global.System.Data.DataColumn("operatorUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoperatorUser)
            Me.columnbeginValidDate = New Global.System.Data.DataColumn("beginValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginValidDate)
            Me.columnunitType = New Global.System.Data.DataColumn("unitType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunitType)
            Me.columnendValidDate = New Global.System.Data.DataColumn("endValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendValidDate)
            Me.columnblnPrinted = New Global.System.Data.DataColumn("blnPrinted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnPrinted)
            Me.columnblnStock = New Global.System.Data.DataColumn("blnStock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnStock)
            Me.columnmainShipped = New Global.System.Data.DataColumn("mainShipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainShipped)
            Me.columnmainErrIndex = New Global.System.Data.DataColumn("mainErrIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainErrIndex)
            Me.columnmainRemark = New Global.System.Data.DataColumn("mainRemark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainRemark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnnvarMaker = New Global.System.Data.DataColumn("nvarMaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnvarMaker)
            Me.columndtMake = New Global.System.Data.DataColumn("dtMake", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtMake)
            Me.columnupdateUser = New Global.System.Data.DataColumn("updateUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateUser)
            Me.columnmainUpdateStamp = New Global.System.Data.DataColumn("mainUpdateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainUpdateStamp)
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnmainID = New Global.System.Data.DataColumn("mainID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainID)
            Me.columnplanID = New Global.System.Data.DataColumn("planID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplanID)
            Me.columnbill_of_ladingCode = New Global.System.Data.DataColumn("bill_of_ladingCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_of_ladingCode)
            Me.columngoodsCode = New Global.System.Data.DataColumn("goodsCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoodsCode)
            Me.columnshipperCode = New Global.System.Data.DataColumn("shipperCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipperCode)
            Me.columncustomerCode = New Global.System.Data.DataColumn("customerCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomerCode)
            Me.columncabinIndex = New Global.System.Data.DataColumn("cabinIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinIndex)
            Me.columncabinCode = New Global.System.Data.DataColumn("cabinCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinCode)
            Me.columntankCode = New Global.System.Data.DataColumn("tankCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntankCode)
            Me.columninstrumentAddress = New Global.System.Data.DataColumn("instrumentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress)
            Me.columnarmIndex = New Global.System.Data.DataColumn("armIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex)
            Me.columnslotID = New Global.System.Data.DataColumn("slotID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslotID)
            Me.columncabinMaxAmount = New Global.System.Data.DataColumn("cabinMaxAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinMaxAmount)
            Me.columnsurplusAmount = New Global.System.Data.DataColumn("surplusAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsurplusAmount)
            Me.columnpresetAmount = New Global.System.Data.DataColumn("presetAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpresetAmount)
            Me.columnrealAmount = New Global.System.Data.DataColumn("realAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrealAmount)
            Me.columnentryNumber = New Global.System.Data.DataColumn("entryNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentryNumber)
            Me.columngrossAmount = New Global.System.Data.DataColumn("grossAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrossAmount)
            Me.columnnetAmount = New Global.System.Data.DataColumn("netAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnetAmount)
            Me.columnaccumGrossBeforeAmount = New Global.System.Data.DataColumn("accumGrossBeforeAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossBeforeAmount)
            Me.columnaccumGrossAfterAmount = New Global.System.Data.DataColumn("accumGrossAfterAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossAfterAmount)
            Me.columnaccumNetBeforeAmount = New Global.System.Data.DataColumn("accumNetBeforeAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetBeforeAmount)
            Me.columnaccumNetAfterAmount = New Global.System.Data.DataColumn("accumNetAfterAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetAfterAmount)
            Me.columnadditiveAmount1 = New Global.System.Data.DataColumn("additiveAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount1)
            Me.columnadditiveAmount2 = New Global.System.Data.DataColumn("additiveAmount2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount2)
            Me.columnadditiveAmount3 = New Global.System.Data.DataColumn("additiveAmount3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount3)
            Me.columnadditiveAmount4 = New Global.System.Data.DataColumn("additiveAmount4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount4)
            Me.columnerrIndex = New Global.System.Data.DataColumn("errIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex)
            Me.columnerrInfo = New Global.System.Data.DataColumn("errInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrInfo)
            Me.columntemperature = New Global.System.Data.DataColumn("temperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntemperature)
            Me.columnlastTemperature = New Global.System.Data.DataColumn("lastTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastTemperature)
            Me.columndensity = New Global.System.Data.DataColumn("density", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndensity)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnshipped = New Global.System.Data.DataColumn("shipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipped)
            Me.columnintState = New Global.System.Data.DataColumn("intState", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintState)
            Me.columnbeginFillTime = New Global.System.Data.DataColumn("beginFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginFillTime)
            Me.columnendFillTime = New Global.System.Data.DataColumn("endFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendFillTime)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnStateString = New Global.System.Data.DataColumn("StateString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStateString)
            Me.columnunitTypeString = New Global.System.Data.DataColumn("unitTypeString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunitTypeString)
            Me.columnconveyanceTypeString = New Global.System.Data.DataColumn("conveyanceTypeString", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceTypeString)
            Me.columnmainIDCount = New Global.System.Data.DataColumn("mainIDCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainIDCount)
            Me.columnplanID1 = New Global.System.Data.DataColumn("planID1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplanID1)
            Me.columnbill_of_ladingCode1 = New Global.System.Data.DataColumn("bill_of_ladingCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_of_ladingCode1)
            Me.columncabinIndex1 = New Global.System.Data.DataColumn("cabinIndex1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinIndex1)
            Me.columntankCode1 = New Global.System.Data.DataColumn("tankCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntankCode1)
            Me.columnslotID1 = New Global.System.Data.DataColumn("slotID1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslotID1)
            Me.columninstrumentAddress1 = New Global.System.Data.DataColumn("instrumentAddress1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress1)
            Me.columnarmIndex1 = New Global.System.Data.DataColumn("armIndex1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex1)
            Me.columncabinMaxAmount1 = New Global.System.Data.DataColumn("cabinMaxAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinMaxAmount1)
            Me.columnsurplusAmount1 = New Global.System.Data.DataColumn("surplusAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsurplusAmount1)
            Me.columnpresetAmount1 = New Global.System.Data.DataColumn("presetAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpresetAmount1)
            Me.columnrealAmount1 = New Global.System.Data.DataColumn("realAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrealAmount1)
            Me.columnentryNumber1 = New Global.System.Data.DataColumn("entryNumber1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentryNumber1)
            Me.columngrossAmount1 = New Global.System.Data.DataColumn("grossAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrossAmount1)
            Me.columnnetAmount1 = New Global.System.Data.DataColumn("netAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnetAmount1)
            Me.columnaccumGrossBeforeAmount1 = New Global.System.Data.DataColumn("accumGrossBeforeAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossBeforeAmount1)
            Me.columnaccumGrossAfterAmount1 = New Global.System.Data.DataColumn("accumGrossAfterAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossAfterAmount1)
            Me.columnaccumNetBeforeAmount1 = New Global.System.Data.DataColumn("accumNetBeforeAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetBeforeAmount1)
            Me.columnaccumNetAfterAmount1 = New Global.System.Data.DataColumn("accumNetAfterAmount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetAfterAmount1)
            Me.columnerrIndex1 = New Global.System.Data.DataColumn("errIndex1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex1)
            Me.columntemperature1 = New Global.System.Data.DataColumn("temperature1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntemperature1)
            Me.columnlastTemperature1 = New Global.System.Data.DataColumn("lastTemperature1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastTemperature1)
            Me.columndensity1 = New Global.System.Data.DataColumn("density1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndensity1)
            Me.columnintState1 = New Global.System.Data.DataColumn("intState1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintState1)
            Me.columnbeginFillTime1 = New Global.System.Data.DataColumn("beginFillTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginFillTime1)
            Me.columnendFillTime1 = New Global.System.Data.DataColumn("endFillTime1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendFillTime1)
            Me.columnserialNo.AllowDBNull = false
            Me.columnserialNo.MaxLength = 11
            Me.columncheckCode.AllowDBNull = false
            Me.columncheckCode.MaxLength = 6
            Me.columnbayCode.MaxLength = 50
            Me.columnconveyanceType.AllowDBNull = false
            Me.columnconveyanceCode.AllowDBNull = false
            Me.columnconveyanceCode.MaxLength = 20
            Me.columnconveyanceDriver.MaxLength = 20
            Me.columnoperatorUser.MaxLength = 20
            Me.columnbeginValidDate.AllowDBNull = false
            Me.columnunitType.AllowDBNull = false
            Me.columnendValidDate.AllowDBNull = false
            Me.columnblnPrinted.AllowDBNull = false
            Me.columnblnStock.AllowDBNull = false
            Me.columnmainShipped.AllowDBNull = false
            Me.columnmainRemark.AllowDBNull = false
            Me.columnmainRemark.Caption = "备注"
            Me.columnmainRemark.MaxLength = 250
            Me.columnState.AllowDBNull = false
            Me.columnState.Caption = "状态"
            Me.columnnvarMaker.AllowDBNull = false
            Me.columnnvarMaker.MaxLength = 20
            Me.columndtMake.AllowDBNull = false
            Me.columnupdateUser.AllowDBNull = false
            Me.columnupdateUser.MaxLength = 20
            Me.columnmainUpdateStamp.ReadOnly = true
            Me.columnupdateTime.AllowDBNull = false
            Me.columnbill_of_ladingCode.MaxLength = 50
            Me.columngoodsCode.MaxLength = 20
            Me.columnshipperCode.MaxLength = 20
            Me.columncustomerCode.MaxLength = 20
            Me.columncabinCode.MaxLength = 20
            Me.columntankCode.MaxLength = 20
            Me.columnslotID.MaxLength = 20
            Me.columnerrInfo.MaxLength = 100
            Me.columnremark.MaxLength = 250
            Me.columnupdateStamp.ReadOnly = true
            Me.columnintID.AutoIncrement = true
            Me.columnintID.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewTempView_SendTicket1Row() As TempView_SendTicket1Row
            Return CType(Me.NewRow,TempView_SendTicket1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TempView_SendTicket1Row(builder)
        End Function
        
    End Class
    
End Class
