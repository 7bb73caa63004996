' Fills a Windows Forms list control (any ListControl, chosen by the type parameter) with choices.
' The choices are either fixed customer-type and status labels, held as ValueObject items in an
' ArrayList, or rows of ships, employees, providers or warehouses fetched by state through typed
' table adapters on the shared MyHub.mBase connection. Box binds a control and starts a new list.
' Each load method calls Box when handed a control; otherwise it reuses the control and list kept
' from the previous Box call, so Box must have run before a load made without a control.
Imports System.Windows.Forms

Public Class ClsLoadSelect(Of T As ListControl)
    ''' <summary>
    ''' Control that every load binds to; only Box sets it.
    ''' </summary>
    Private mySelectBox As T
    ''' <summary>
    ''' Items for the fixed lists. Only Box creates a new ArrayList, so a load called without a
    ''' control appends its items to whatever the previous load left here.
    ''' </summary>
    Private myDataList As ArrayList
    Public ReadOnly Property ClassName() As String
        Get
            Const cstrClassName = "ClsLoadSelect"
            Return cstrClassName
        End Get
    End Property
    ''' <summary>
    ''' Wraps a label and a value in a ValueObject and appends it to myDataList; the bound control
    ''' shows the label and yields the value.
    ''' </summary>
    Private Sub add(ByVal text As String, ByVal theValue As Object)
        myDataList.Add(New ValueObject(text, theValue))
    End Sub

    Public Sub Box(ByVal xSelect As T)
        mySelectBox = xSelect
        ' These member names are looked up on each ValueObject item once the ArrayList is bound,
        ' so they must match its label and value properties.
        mySelectBox.ValueMember = "theValue"
        mySelectBox.DisplayMember = "text"

        myDataList = New ArrayList
    End Sub

    ''' <summary>
    ''' Raises a COM-style error when no control is given. Otherwise it binds the three customer
    ''' types in a fixed order and selects the first.
    ''' </summary>
    Public Function loadCustomerType(ByVal xSelect As T) As Boolean
        If xSelect Is Nothing Then
            Err.Raise(-2147193503, _
                      My.Application.Info.AssemblyName & ".ClsLoadSelect", _
                      "传递的控件值为空,无法绑定值！")
        End If

        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        add("计划客户", weCustomerTypeEnum.weNormailCustomer)
        add("非计划客户", weCustomerTypeEnum.weSporadicCustomer)
        add("随机客户", weCustomerTypeEnum.randomCustomer)

        ' DataSource is assigned only after all three adds, so the control lists exactly these
        ' items.
        mySelectBox.DataSource = myDataList
        ' Index 0 is the weNormailCustomer entry, the first one added.
        xSelect.SelectedIndex = 0
    End Function

    ''' <summary>
    ''' Maps a customer type to the same label that loadCustomerType shows for it; any value outside
    ''' the three known ones yields the weNormailCustomer label.
    ''' </summary>
    Public Function getCustomerTypeString(ByVal type1 As weCustomerTypeEnum) As String
        Select Case type1
            Case weCustomerTypeEnum.weNormailCustomer
                Return "计划客户"
            Case weCustomerTypeEnum.weSporadicCustomer
                Return "非计划客户"
            Case weCustomerTypeEnum.randomCustomer
                Return "随机客户"
            Case Else
                Return "计划客户"
        End Select
    End Function


    Public Function LoadShip(ByVal sintState As StatusEnum, _
                             Optional ByVal xSelect As T = Nothing) As Boolean

        ' xSelect is Optional; without it the control from the last Box call is used.
        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        Dim dtb As New ArcShips.ArcShipsDataTable
        Dim objArcShips As New ArcShipsTableAdapters.ArcShipsTableAdapter
        objArcShips.Connection = MyHub.mBase.connection
        ' The adapter runs its by-state query on the shared connection, and the table it returns
        ' replaces the empty one created above.
        dtb = objArcShips.GetShipDataByState(sintState)
        ' Both members use ShipID, so the list shows and returns the ship ID itself.
        mySelectBox.ValueMember = "ShipID"
        mySelectBox.DisplayMember = "ShipID"
        mySelectBox.DataSource = dtb
    End Function

    Public Function LoadEmployee(ByVal sintState As StatusEnum, _
                                 Optional ByVal xSelect As T = Nothing) As Boolean
        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        Dim dtb As ArcEmployees.ArcEmployeesDataTable
        Dim objArcEmployees As New ArcEmployeesTableAdapters.ArcEmployeesTableAdapter
        objArcEmployees.Connection = MyHub.mBase.connection
        dtb = objArcEmployees.GetEmployeesDataByState(sintState)

        mySelectBox.DisplayMember = "EmployeeName"
        mySelectBox.ValueMember = "EmployeeID"
        mySelectBox.DataSource = dtb
    End Function

    Public Function LoadProvider(ByVal sintState As Integer, _
                                 Optional ByVal xSelect As T = Nothing) As Boolean

        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        Dim dtb As DSArcProviders.ArcProvidersDataTable
        Dim objArcProviders As New DSArcProvidersTableAdapters.ArcProvidersTableAdapter
        objArcProviders.Connection = MyHub.mBase.connection
        ' CByte throws OverflowException for a state outside 0 to 255, before any query runs.
        dtb = objArcProviders.GetDataByState(CByte(sintState))
        mySelectBox.ValueMember = "ProviderID"
        mySelectBox.DisplayMember = "ProviderName"
        mySelectBox.DataSource = dtb
    End Function

    Public Function LoadWarehouse(ByVal sintState As Integer, _
                                  Optional ByVal xSelect As T = Nothing) As Boolean

        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        Dim dtb As Soms_WarehouseDataSet1.ArcWarehousesDataTable
        Dim objArcWarehouse As New Soms_WarehouseDataSet1TableAdapters.ArcWarehousesTableAdapter
        objArcWarehouse.Connection = MyHub.mBase.connection
        dtb = objArcWarehouse.GetDataByState(sintState)
        mySelectBox.ValueMember = "warehouseID"
        ' As with ships, the warehouse ID is both shown and returned.
        mySelectBox.DisplayMember = "warehouseID"
        mySelectBox.DataSource = dtb
    End Function

    Public Function LoadState(ByVal sintState As StatusEnum, _
                              Optional ByVal xSelect As T = Nothing) As Boolean

        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        ' The control stays hidden while items are added and bound, and is shown again once
        ' DataSource is set.
        mySelectBox.Visible = False
        ' Four states in this order: invalid, cancellation, complete, natural. Each label comes
        ' from EnumProvider.getBaseDataStateText.
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid), StatusEnum.g_eInvalid)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eCancellation), StatusEnum.g_eCancellation)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eComplete), StatusEnum.g_eComplete)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eNatural), StatusEnum.g_eNatural)
        mySelectBox.DataSource = myDataList
        mySelectBox.Visible = True
    End Function

    Public Function LoadArcState(Optional ByVal xSelect As T = Nothing) As Boolean
        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        mySelectBox.Visible = False
        ' Only two states, natural first, then invalid.
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eNatural), StatusEnum.g_eNatural)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid), StatusEnum.g_eInvalid)
        mySelectBox.DataSource = myDataList
        mySelectBox.Visible = True
    End Function

    Public Function loadAllState(Optional ByVal xSelect As T = Nothing) As Boolean
        If xSelect IsNot Nothing Then
            Box(xSelect)
        End If

        mySelectBox.Visible = False
        ' All four states, ordered cancellation, complete, natural, invalid.
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eCancellation), StatusEnum.g_eCancellation)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eComplete), StatusEnum.g_eComplete)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eNatural), StatusEnum.g_eNatural)
        add(EnumProvider.getBaseDataStateText(StatusEnum.g_eInvalid), StatusEnum.g_eInvalid)
        mySelectBox.DataSource = myDataList
        mySelectBox.Visible = True
    End Function

    Public Function LoadPlanType(Optional ByVal xSelect As T = Nothing) As Boolean

    End Function


End Class
