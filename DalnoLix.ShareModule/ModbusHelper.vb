' Static lookups for Modbus point settings, each a Select or If over EMModbusDataType or
' EMModbusFunction: a display title, default minimum and maximum values, how far an address
' advances per value, and a default data type for a function. The title, minimum and maximum
' functions end in Case Else branches, so a type they do not list gets "Unknown Type" and the
' Int16 range instead of an error.
Imports DalnoLix.Contracts.Base

Public Class ModbusHelper

    Public Shared Function getModbusDataTypeTitle(ByVal pDataType As EMModbusDataType) As String
        Select Case pDataType
            Case EMModbusDataType.eBit
                Return "Bit"
            Case EMModbusDataType.eDoubleFloat
                Return "Double Float"
            Case EMModbusDataType.eswappedDoubleFloat
                Return "Swapped Double Float"
            Case EMModbusDataType.eInt16
                Return "Int16"
            Case EMModbusDataType.eInt32
                Return "Int32"
            Case EMModbusDataType.eSingleFloat
                Return "Single Float"
            Case EMModbusDataType.eswappedSingleFloat
                Return "Swapped Single Float"
            Case EMModbusDataType.eUInt16
                Return "UInt16"
            Case EMModbusDataType.eUInt32
                Return "UInt32"
            Case Else
                Return "Unknown Type"
        End Select
    End Function

    ''' <summary>
    ''' Bit gives 0 through Convert.ToDecimal(False); both float kinds, single and double, swapped
    ''' or not, use the Int32 range rather than a floating range; the unsigned types start at 0.
    ''' </summary>
    Public Shared Function getDefaultMinValueByType(ByVal pDataType As EMModbusDataType) As Decimal
        Select Case pDataType
            Case EMModbusDataType.eBit
                Return Convert.ToDecimal(False)
            Case EMModbusDataType.eDoubleFloat, EMModbusDataType.eswappedDoubleFloat
                Return Int32.MinValue
            Case EMModbusDataType.eInt16
                Return Int16.MinValue
            Case EMModbusDataType.eInt32
                Return Int32.MinValue
            Case EMModbusDataType.eSingleFloat, EMModbusDataType.eswappedSingleFloat
                Return Int32.MinValue
            Case EMModbusDataType.eUInt16
                Return UInt16.MinValue
            Case EMModbusDataType.eUInt32
                Return UInt32.MinValue
            Case Else
                Return Int16.MinValue
        End Select
    End Function

    ''' <summary>
    ''' Mirrors getDefaultMinValueByType branch for branch: Bit gives 1 from
    ''' Convert.ToDecimal(True), float kinds give Int32.MaxValue, and UInt32 gives 4294967295, which
    ''' Decimal holds exactly.
    ''' </summary>
    Public Shared Function getDefaultMaxValueByType(ByVal pDataType As EMModbusDataType) As Decimal
        Select Case pDataType
            Case EMModbusDataType.eBit
                Return Convert.ToDecimal(True)
            Case EMModbusDataType.eDoubleFloat, EMModbusDataType.eswappedDoubleFloat
                Return Int32.MaxValue
            Case EMModbusDataType.eInt16
                Return Int16.MaxValue
            Case EMModbusDataType.eInt32
                Return Int32.MaxValue
            Case EMModbusDataType.eSingleFloat, EMModbusDataType.eswappedSingleFloat
                Return Int32.MaxValue
            Case EMModbusDataType.eUInt16
                Return UInt16.MaxValue
            Case EMModbusDataType.eUInt32
                Return UInt32.MaxValue
            Case Else
                Return Int16.MaxValue
        End Select
    End Function

    ''' <summary>
    ''' Count of 16-bit Modbus registers one value takes: 32-bit integers and single floats take 2,
    ''' double floats 4, and Bit, Int16, UInt16 or any other type 1; e.g. three Int32 values from
    ''' address 100 sit at 100, 102 and 104.
    ''' </summary>
    Public Shared Function getAddressAddByModbusType(ByVal pDataType As EMModbusDataType) As Integer
        If pDataType = EMModbusDataType.eInt32 OrElse pDataType = EMModbusDataType.eUInt32 Then
            Return 2
        ElseIf pDataType = EMModbusDataType.eSingleFloat OrElse pDataType = EMModbusDataType.eswappedSingleFloat Then
            Return 2
        ElseIf pDataType = EMModbusDataType.eDoubleFloat OrElse pDataType = EMModbusDataType.eswappedDoubleFloat Then
            Return 4
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' The two state-read functions default to Bit; every other function value, listed or not,
    ''' defaults to Int16.
    ''' </summary>
    Public Shared Function getDefaultDataTypeByFunction(ByVal pFunction As EMModbusFunction) As EMModbusDataType
        Select Case pFunction
            Case EMModbusFunction.eReadOutState, EMModbusFunction.eReadInState
                Return EMModbusDataType.eBit
            Case Else
                Return EMModbusDataType.eInt16
        End Select
    End Function

End Class
